' Event handlers for the job-order invoice form: they drive the material grid (DGVINVOICER), the
' quantity boxes, Enter-key navigation between entry controls, warehouse and batch lookups, a
' guard on changing the salesman, and the customer, item-search, contract and lookup dialogs.
' BtnSave.Enabled serves throughout as the edit-mode flag: most handlers only write data back when
' it is True and open dialogs read-only otherwise. Form fields DeleteROW, SerialNoR, NotesItemR,
' SaID and EmpID carry state between handlers and the child dialogs. Selection and Leave handlers
' are often called directly because setting Text or SelectedValue in code does not raise Leave or
' SelectionChangeCommitted.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic
Partial Public Class FrmInvoiceJobOrder
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Val returns 0 for empty or non-numeric text, so Enter moves on to TxtQtyJob only for a
    ''' quantity above zero; otherwise focus stays here.
    ''' </summary>
    Private Sub TxtQtymr_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQtymr.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtQtymr.Text) <= 0 Then
                    TxtQtymr.Focus()
                    Exit Sub
                End If
                TxtQtyJob.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Edit and delete work only in edit mode and on rows whose ItemIDR is not empty. Clicks on the
    ''' serial column are handled further down in every mode. Any exception ends up in the empty
    ''' Catch, so failures are silent.
    ''' </summary>
    Private Sub DGVINVOICER_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICER.CellClick
        Try
            If BtnSave.Enabled = True Then
                If DGVINVOICER.CurrentRow.Cells("ItemIDR").Value.ToString <> "" Then

                    DeleteROW = ""
                    ' The row index is kept as text. Rows() gets it back by implicit conversion
                    ' to Integer.
                    DeleteROW = e.RowIndex.ToString
                    ' The delete column asks for confirmation first. Any other column loads the
                    ' row back into the entry controls so the line can be edited and re-added.
                    If e.ColumnIndex = DGVINVOICER.Columns.Item("DeleteMr").Index Then
                        If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                            ' The grid is bound to TbR: the line goes from TbR (Mono's RemoveAt drops only the grid's row).
                            CType(DGVINVOICER.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                            ' The row is deleted before FillData runs. Then DeleteROW is reset and
                            ' the entry controls are cleared, so no stale index or values remain.
                            FillData()
                            DeleteROW = ""
                            ClearText()
                            CmbItemNoMr.Focus()
                        End If
                    Else
                        ' The order is required. The item must be set and its Leave handler run
                        ' before the unit is chosen, and the unit handler runs before the
                        ' warehouse is set. GetBatchNo must fill CmbBatchNoR for this item and
                        ' warehouse before BatchNoR can be selected from it.
                        CmbItemNoMr.Text = DGVINVOICER.CurrentRow.Cells("ItemIDR").Value.ToString
                        CmbItemNoMr_Leave(sender, e)
                        CmbUnitNameMr.SelectedValue = DGVINVOICER.CurrentRow.Cells("UnitIDR").Value.ToString
                        CmbUnitNameMr_SelectionChangeCommitted(sender, e)
                        CmbWarehoseNameMr.SelectedValue = DGVINVOICER.CurrentRow.Cells("WarehouseIDR").Value.ToString
                        Clsmain.GetBatchNo(CmbItemNoMr.Text, BranchID, CmbWarehoseNameMr.SelectedValue, CmbBatchNoR)
                        CmbBatchNoR.SelectedValue = DGVINVOICER.CurrentRow.Cells("BatchNoR").Value.ToString
                        ' Both quantities are rounded to two places, so a stored 3.456 shows as
                        ' 3.46. OtherPriceR is the column that feeds TxtQtyJob. These assignments
                        ' raise the TextChanged handlers below, which clamp the job quantity and
                        ' recompute the remainder.
                        TxtQtymr.Text = Math.Round(Val(DGVINVOICER.CurrentRow.Cells("QuantityR").Value.ToString), 2)
                        TxtQtyJob.Text = Math.Round(Val(DGVINVOICER.CurrentRow.Cells("OtherPriceR").Value.ToString), 2)
                        ' The row's serial numbers and notes are kept in the form fields so they
                        ' stay with the line when it is added again.
                        SerialNoR = DGVINVOICER.CurrentRow.Cells("SerialNoRe").Value.ToString
                        NotesItemR = DGVINVOICER.CurrentRow.Cells("NotesItemRe").Value.ToString
                        CmbItemNoMr.Focus()
                    End If
                End If
            End If
            ' The serial dialog opens in any mode. It exchanges data through SerialNoR, NotesItemR
            ' and EmpID: the first two are loaded from the row before ShowDialog, and EmpID is
            ' reset to 0.
            If e.ColumnIndex = DGVINVOICER.Columns.Item("BrSer1").Index Then
                SerialNoR = DGVINVOICER.CurrentRow.Cells("SerialNoRe").Value.ToString
                NotesItemR = DGVINVOICER.CurrentRow.Cells("NotesItemRe").Value.ToString
                EmpID = 0
                Dim frbrowser As New FrmInvoiceSerialNo
                ' The dialog's grid, note box, save button and employee combo are editable only
                ' when this form is in edit mode.
                If BtnSave.Enabled Then
                    frbrowser.DGVINVOICE.ReadOnly = False
                    frbrowser.TxtNote.ReadOnly = False
                    frbrowser.BtnSave.Enabled = True
                    frbrowser.CmbEmpName.Enabled = True
                    frbrowser.DGVINVOICE.AllowUserToAddRows = True
                Else
                    frbrowser.DGVINVOICE.ReadOnly = True
                    frbrowser.TxtNote.ReadOnly = True
                    frbrowser.BtnSave.Enabled = False
                    frbrowser.CmbEmpName.Enabled = False
                    frbrowser.DGVINVOICE.AllowUserToAddRows = False
                End If
                frbrowser.ShowDialog()
                frbrowser.Dispose()
                ' After the modal dialog closes, the values it left in SerialNoR and NotesItemR
                ' are written back into the clicked row.
                DGVINVOICER.CurrentRow.Cells("SerialNoRe").Value = SerialNoR
                DGVINVOICER.CurrentRow.Cells("NotesItemRe").Value = NotesItemR
                ClearText()
                CmbItemNo.Focus()
                DeleteROW = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enter on the job quantity goes straight to the add-material button.
    ''' </summary>
    Private Sub TxtQtyJob_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQtyJob.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddMt.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Clamps the job quantity to the material quantity. For example, 7 against 5 becomes 5. The
    ''' reassignment raises TextChanged again, but then the values are equal and nothing more
    ''' changes.
    ''' </summary>
    Private Sub TxtQtyJob_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQtyJob.TextChanged
        If Val(TxtQtyJob.Text) > Val(TxtQtymr.Text) Then
            TxtQtyJob.Text = Val(TxtQtymr.Text)
        End If
    End Sub

    ''' <summary>
    ''' Bound to both boxes, so either edit recomputes the remainder, rounded to two places. For
    ''' example, 10 and 3.5 give 6.5. After a clamp, the re-raised event recomputes it from the
    ''' clamped value.
    ''' </summary>
    Private Sub TxtQtymr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtQtymr.TextChanged, TxtQtyJob.TextChanged
        TxtQtyRemin.Text = Math.Round(Val(TxtQtymr.Text) - Val(TxtQtyJob.Text), 2)
    End Sub

    ''' <summary>
    ''' Each time rows are added, the SR column is renumbered 1, 2, 3… in grid order, skipping the
    ''' new-row placeholder.
    ''' </summary>
    Private Sub DGVINVOICER_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICER.RowsAdded
        Dim Systems As Integer
        Try
            Systems = 1
            For Each r As DataGridViewRow In DGVINVOICER.Rows
                If Not r.IsNewRow Then
                    r.Cells("SR").Value = Systems
                    Systems = Systems + 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the tab control while the second tab (index 1) is selected clears the material item
    ''' number and name.
    ''' </summary>
    Private Sub TabControl1_Click(sender As System.Object, e As System.EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedIndex = 1 Then
            CmbItemNameMr.Text = ""
            CmbItemNoMr.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter shows and focuses the batch combo only when the selected batch value is not empty;
    ''' otherwise the batch controls are hidden and focus jumps to the quantity. Ctrl toggles the
    ''' batch controls' visibility.
    ''' </summary>
    Private Sub CmbWarehoseNameMr_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehoseNameMr.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbBatchNoR.SelectedValue = "" Then
                    LblBatchNoR.Visible = False
                    CmbBatchNoR.Visible = False
                    TxtQtymr.Focus()
                Else
                    LblBatchNoR.Visible = True
                    CmbBatchNoR.Visible = True
                    CmbBatchNoR.Focus()
                End If
            Case Keys.ControlKey
                If LblBatchNoR.Visible = True Then
                    LblBatchNoR.Visible = False
                    CmbBatchNoR.Visible = False
                Else
                    LblBatchNoR.Visible = True
                    CmbBatchNoR.Visible = True
                    CmbBatchNoR.Focus()
                End If

        End Select
    End Sub

    Private Sub CmbWarehoseNameMr_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbWarehoseNameMr.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter chain on the items tab: batch leads to quantity.
    ''' </summary>
    Private Sub CmbBatchNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter chain on the materials tab: batch leads to quantity.
    ''' </summary>
    Private Sub CmbBatchNoR_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBatchNoR.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQtymr.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Refills the items-tab batch list for the current item, branch and chosen warehouse.
    ''' SelectionChangeCommitted fires only for user changes, so code elsewhere calls GetBatchNo
    ''' itself.
    ''' </summary>
    Private Sub CmbWarehoseName_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub

    ''' <summary>
    ''' Same as above for the materials tab, using CmbItemNoMr and CmbBatchNoR.
    ''' </summary>
    Private Sub CmbWarehoseNameMr_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbWarehoseNameMr.SelectionChangeCommitted
        Clsmain.GetBatchNo(CmbItemNoMr.Text, BranchID, CmbWarehoseNameMr.SelectedValue, CmbBatchNoR)
    End Sub

    Private Sub DGVINVOICER_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICER.CellContentClick

    End Sub

    ''' <summary>
    ''' Records the salesman selected when the combo gains focus, so SelectedIndexChanged can put it
    ''' back.
    ''' </summary>
    Private Sub CmbNameSalesman_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.GotFocus
        SaID = CmbNameSalesman.SelectedValue
    End Sub

    ''' <summary>
    ''' The guard applies only in edit mode with invoice lines present. The change is reverted to
    ''' SaID if any line has warehouse 0, or if the new salesman's HisWarhouse value from
    ''' SalesManInfo is non-zero; it is accepted only when that value is 0.
    ''' </summary>
    Private Sub CmbNameSalesman_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.SelectedIndexChanged
        If BtnSave.Enabled = True Then
            If DGVINVOICE.Rows.Count > 0 Then
                If GetWareHouseT() = True Then
                    CmbNameSalesman.SelectedValue = SaID
                Else
                    If Clsmain.MaxAccount("SELECT HisWarhouse FROM SalesManInfo where  BranchID=" & BranchID & " and SalesManCode=" & CmbNameSalesman.SelectedValue & "") = 0 Then
                    Else
                        CmbNameSalesman.SelectedValue = SaID

                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns True as soon as any invoice line's WarehouseID cell equals 0. It returns False when
    ''' no line matches or when an exception occurs before a match.
    ''' </summary>
    Function GetWareHouseT() As Boolean
        GetWareHouseT = False
        Try
            Dim RowW As DataGridViewRow
            For Each RowW In DGVINVOICE.Rows
                If RowW.Cells("WarehouseID").Value = 0 Then
                    GetWareHouseT = True
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Double-clicking a row with an invoice ID opens that sales invoice as a non-modal MDI
    ''' sibling. The saved "Sales" width is applied unless it is "0", and the reference comes from
    ''' GetInvoiceRef.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Try
            If DataGridView1.CurrentRow.Cells("InvoiceID1").Value.ToString <> "" Then
                Dim Frinv As New FrmSalesInvoices
                If Clsmain.GetSizeWForm("Sales") <> "0" Then
                    Frinv.Width = Clsmain.GetSizeWForm("Sales")
                End If
                Frinv.GetTypeAddj("", Clsmain.GetInvoiceRef(DataGridView1.CurrentRow.Cells("InvoiceID1").Value.ToString))
                Frinv.MdiParent = Me.MdiParent

                Frinv.Show()
            End If
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' The browse button reuses the label's click handler.
    ''' </summary>
    Private Sub BtnBrowseGaid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowseGaid.Click
        LblGaidNo_Click(sender, e)
    End Sub
    Private Sub BtnBrows_Click(sender As System.Object, e As System.EventArgs) Handles BtnBrows.Click
        ShowCustomer()
    End Sub

    ''' <summary>
    ''' Invoice type index 1 uses a registered customer through FrmCustomers. Any other type edits
    ''' the free-text customer details through FrmDetailCustomer. In both cases nothing is written
    ''' back unless the form is in edit mode.
    ''' </summary>
    Sub ShowCustomer()
        If CmbTypeInvoice.SelectedIndex = 1 Then
            Dim Cust As String = ""
            Dim FrmC As New BasicData.FrmCustomers
            FrmC.GetC(CmbNameCustomers.SelectedValue)
            ' The shown customer text is saved before the dialog so it can be restored after the
            ' combo is refilled.
            Cust = CmbNameCustomers.Text
            FrmC.ShowDialog()
            If BtnSave.Enabled = True Then
                ' Only "ar-Sa" and "en-Us" refill the combo, with the Arabic or English name
                ' column. Any other language leaves the list as it was.
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                Else
                    If currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                    End If
                End If
                CmbNameCustomers.Text = Cust
                CmbNameCustomers.Focus()
            End If
        Else
            Dim FrmM As New FrmDetailCustomer

            ' The dialog is loaded from this form's customer text boxes. The country, city and
            ' identity-type IDs go in as numbers through Val, so empty text becomes 0.
            FrmM.LoadFromParent(CmbNameCustomers.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text, TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text, Val(TxtCountryID.Text), Val(TxtCityID.Text), Val(TxtTypeIdnitityNo.Text), Nothing)

            FrmM.CmbCarName.SelectedValue = CmbCarName.SelectedValue

            If BtnSave.Enabled = True Then
                ' TSave is the inverse of BtnSave.Enabled: False in edit mode and True in view
                ' mode.
                FrmM.TSave = False
            Else
                FrmM.TSave = True
            End If

            FrmM.ShowDialog()

            If BtnSave.Enabled = True Then
                ' In edit mode the details are copied back from the dialog and the combo value is
                ' set to 0, marking a customer that is not in the list. The car choice made in the
                ' dialog is carried back too.
                FrmM.SaveToParent(CmbNameCustomers.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text, TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text, TxtCountryID.Text, TxtCityID.Text, TxtTypeIdnitityNo.Text, Nothing)
                CmbNameCustomers.SelectedValue = 0

                CmbCarName.SelectedValue = FrmM.CmbCarName.SelectedValue

                CmbNameCustomers.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the item search, whose add-only button follows the edit mode. In edit mode each row
    ''' the search returns in TbI table "T" is replayed through the entry controls and
    ''' BtnAddItem_Click, so several items are added in order. In view mode the chosen item is only
    ''' looked up with SearchAutoItem and then cleared.
    ''' </summary>
    Private Sub PBS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBS.Click
        Try
            Dim FrmS As New BasicData.FrmSearchItemsAll
            FrmS.GETITEMSNO("", CmbItemNo.Text)
            FrmS.BInAddOnly.Enabled = BtnSave.Enabled
            FrmS.ShowDialog()
            If BtnSave.Enabled = True Then
                If FrmS.TbI.Tables("T").Rows.Count > 0 Then
                    For Row = 0 To FrmS.TbI.Tables("T").Rows.Count - 1
                        CmbItemNo.Text = FrmS.TbI.Tables("T").Rows(Row)("ItemIDI").ToString
                        ' The Leave and SelectionChangeCommitted handlers are called directly
                        ' because setting the values in code does not raise them.
                        CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = FrmS.TbI.Tables("T").Rows(Row)("UnitIDI").ToString
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                        CmbWarehoseName.SelectedValue = FrmS.TbI.Tables("T").Rows(Row)("WarehouseIDI").ToString
                        CmbBatchNo.Text = FrmS.TbI.Tables("T").Rows(Row)("BatchNoI").ToString
                        ' Val turns a missing or non-numeric QtyI into 0.
                        TxtQty.Text = Val(FrmS.TbI.Tables("T").Rows(Row)("QtyI").ToString)
                        BtnAddItem_Click(sender, e)
                    Next
                Else
                    ' When no rows come back, a single picked item (if any) fills the entry
                    ' controls without being added.
                    If FrmS.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbItemNo.Text = FrmS.ItemSearchNo
                        CmbItemName.Text = FrmS.ItemSearchName

                        ' Moving focus from CmbItemNo to CmbUnitName makes the item combo raise
                        ' its Leave event before the warehouse and batch are set.
                        CmbItemNo.Focus()
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = FrmS.WareSearchNo
                        CmbBatchNo.SelectedValue = FrmS.BacthSearchNo
                    End If
                End If
            Else
                CmbItemNo.Text = FrmS.ItemSearchNo
                SearchAutoItem()
                CmbItemNo.Text = ""
            End If
            FrmS.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub


    ''' <summary>
    ''' The contract dialog gets the edit mode and current contract text. The edited text is copied
    ''' back only in edit mode.
    ''' </summary>
    Private Sub BtnAddContract_Click(sender As System.Object, e As System.EventArgs) Handles BtnAddContract.Click
        Dim FrmS As New Purchases.FrmInvoiceContract
        FrmS.TypeSave = BtnSave.Enabled
        FrmS.ContAll = TxtContractDetail.Text
        FrmS.ShowDialog()
        If BtnSave.Enabled = True Then
            TxtContractDetail.Text = FrmS.ContAll
            CmbItemNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter chain: contract number leads to policy, then to item number.
    ''' </summary>
    Private Sub TxtContractNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtContractNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbPolicy.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves to the car combo. Ctrl opens lookup "1" and applies the chosen NOR as the cost
    ''' center; a NOR of "0" leaves the current value.
    ''' </summary>
    Private Sub CmbCostCenter_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbCarName.Focus()
            Case Keys.ControlKey
                Dim FrmS As New BasicData.FrmSearchData
                FrmS.Frm = "1"
                FrmS.ShowDialog()
                If FrmS.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = FrmS.NOR
                End If
                FrmS.Dispose()
        End Select
    End Sub


    Private Sub CmbCostCenter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbCostCenter.SelectedIndexChanged
    End Sub


    Private Sub TxtContractNo_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtContractNo.TextChanged

    End Sub

    Private Sub TIBook_ValueChanged(sender As System.Object, e As System.EventArgs) Handles TIBook.ValueChanged

    End Sub

    Private Sub CmbPolicy_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbPolicy.SelectedIndexChanged

    End Sub

    Private Sub CmbPolicy_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbPolicy.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
        End Select
    End Sub

    Private Sub TxtInvoiceNo_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtInvoiceNo.TextChanged

    End Sub

    Private Sub TxtSalesmanNo_TextChanged(sender As System.Object, e As System.EventArgs) Handles TxtSalesmanNo.TextChanged

    End Sub

    Private Sub CmbItemNo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbItemNo.SelectedIndexChanged

    End Sub

    Private Sub DTSalesman_Load(sender As System.Object, e As System.EventArgs) Handles DTSalesman.Load

    End Sub

    Private Sub CmbCarName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbCarName.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Enter moves to the item number. Ctrl opens lookup "8" and applies its NOR to the car combo
    ''' unless it is "0".
    ''' </summary>
    Private Sub CmbCarName_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbCarName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
            Case Keys.ControlKey
                Dim FrmS As New BasicData.FrmSearchData
                FrmS.Frm = "8"
                FrmS.ShowDialog()
                If FrmS.NOR <> "0" Then
                    CmbCarName.SelectedValue = FrmS.NOR
                End If
        End Select
    End Sub
End Class
