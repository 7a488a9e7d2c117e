' Part of the composite-order form that handles record navigation, browse versus edit mode, the
' invoice line grid and material lookups. The LisNo list holds the saved invoices: each navigation
' routine moves its selection and then calls GetInvoiceShow, and RecordCount turns that selection
' into the position label and the enabled state of the arrow buttons. BTNENABLEDTRUE puts the form
' into browse mode and BtnEnableFalse into edit mode, and most handlers check BtnSave.Enabled or
' another button's state to decide whether they may act. Invoice lines live in TbD, shown in
' DGVINVOICE, while materials expanded from each composite item go into TbR, shown in DGVINVOICER,
' which SUMTotal and ADDTotal total.
Imports System.Data.SqlClient
Partial Public Class FrmComplexOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the bill of materials for one composite item, unit and warehouse in the current branch
    ''' and appends one row per material to TbR. It never clears TbR, so callers must clear it first
    ''' (NEWRECORD does) or the materials of earlier items stay in the grid. Any exception ends the
    ''' load, is shown, and keeps only the rows already added.
    ''' </summary>
    Public Sub GetMatrialsItems(IteID As String, UniID As String, Qty As String, WareID As String)
        Try
            Dim Mes As String = ""
            ' The Using block closes the connection even when a read or conversion throws, so the
            ' Catch below only has to report the message.
            Using CONBOM As New SqlConnection With {
                .ConnectionString = SqlConstring
            }
            CONBOM.Open()

            Dim cmdBOM As New SqlCommand With {
                .Connection = CONBOM
            }

            cmdBOM.CommandText = "Select * from View_Complex where JoinItem=@JoinItem " _
                                            & "and JoinUnitID=@JoinUnitID and " _
                                            & "BranchID=@BranchID and " _
                                            & "WareHouseID=@WareHouseID"
            ' A Nothing item, unit or warehouse is sent as an empty string rather than a null
            ' parameter, so the query simply matches no rows.
            cmdBOM.Parameters.AddWithValue("@JoinItem", If(IteID, ""))
            cmdBOM.Parameters.AddWithValue("@JoinUnitID", If(UniID, ""))
            cmdBOM.Parameters.AddWithValue("@BranchID", BranchID)
            cmdBOM.Parameters.AddWithValue("@WareHouseID", If(WareID, ""))

            Dim READBOM As SqlDataReader = cmdBOM.ExecuteReader()

            While READBOM.Read
                Dim ROWBOM As DataRow = TbR.NewRow
                ROWBOM("ItemIDR") = READBOM("ItemID").ToString

                ' Only these two culture names are handled; under any other language the name,
                ' unit and warehouse columns of the new row stay empty.
                If currentLanguage = "ar-Sa" Then
                    ' When the material has a batch, its number is appended to the display name so
                    ' different batches of one item are told apart in the grid.
                    If READBOM("BatchNo").ToString = "" Then
                        ROWBOM("ItemName") = READBOM("ItemName").ToString
                    Else
                        ROWBOM("ItemName") = READBOM("ItemName").ToString & " # " & READBOM("BatchNo").ToString
                    End If
                    ROWBOM("Unit") = READBOM("MName").ToString
                    ROWBOM("Warehouse") = READBOM("BWBrWaName").ToString
                ElseIf currentLanguage = "en-Us" Then
                    If READBOM("BatchNo").ToString = "" Then
                        ROWBOM("ItemName") = READBOM("ItemNameEng").ToString
                    Else
                        ROWBOM("ItemName") = READBOM("ItemNameEng").ToString & " # " & READBOM("BatchNo").ToString
                    End If
                    ROWBOM("Unit") = READBOM("MNameEng").ToString
                    ROWBOM("Warehouse") = READBOM("BWBrWaNameEng").ToString
                End If

                ROWBOM("UnitIDR") = READBOM("UnitID").ToString
                ' The warehouse comes from the argument, not the reader, so every material row
                ' takes the warehouse chosen for the composite item.
                ROWBOM("WarehouseIDR") = WareID
                ' The required quantity is the per-unit amount scaled by the ordered quantity,
                ' e.g. Quantity 0.125 with Qty "3" gives 0.375; Val turns a non-numeric Qty into
                ' 0, which zeroes the line.
                ROWBOM("QuantityR") = Math.Round((CDbl(READBOM("Quantity").ToString) * Val(Qty)), 4)
                ROWBOM("QuantityFullR") = Val(READBOM("Qty").ToString)
                ROWBOM("ProductItemR") = IteID
                ' Both the product and offer columns point back to the composite item, which ties
                ' each material row to the item that produced it.
                ROWBOM("OfferItemR") = IteID
                ROWBOM("BatchNoR") = READBOM("BatchNo").ToString
                TbR.Rows.Add(ROWBOM)
                ' The grid is rebound to TbR on every row added; when the query returns no rows,
                ' the grid's binding is left untouched.
                DGVINVOICER.DataSource = TbR
            End While
            READBOM.Close()
            CONBOM.Close()
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub


    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()
    End Sub
    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub
    Private Sub BTNFIRSTRECORD()
        ' Each navigation routine only moves the LisNo selection; GetInvoiceShow then loads
        ' whatever invoice that selection points to.
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub
    Private Sub BTNPREVIETRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub
    Private Sub RecordCount()
        Try
            Dim FindP As Boolean = False
            Dim FindLast As Boolean = False
            Dim TotalNumberofRecords As Integer = LisNo.Items.Count
            ' The label shows a 1-based position, e.g. SelectedIndex 0 out of 5 items reads as 1
            ' of 5, with First/Previous disabled and Next/Last enabled.
            Dim Index As Integer = LisNo.SelectedIndex + 1

            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") + Index.ToString + Clsmain.GetMsg("ToN") +
                                                                        TotalNumberofRecords.ToString

            ' If Index is not 1 then the First and Previous button will be enabled.

            If LisNo.SelectedIndex > 0 Then
                FindP = True
            End If

            ' If Index is less than total number of records, then only Next and Last
            ' button will be enabled

            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then
                FindLast = True
            End If

            BtnFirst.Enabled = FindP
            BtnPrevious.Enabled = FindP
            BtnNext.Enabled = FindLast
            BtnLast.Enabled = FindLast

            ' With an empty list SelectedIndex is -1, so the label shows 0, all four arrows are
            ' disabled and the top-level fields are cleared.
            If TotalNumberofRecords = 0 Then
                CLEARDATA()
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub
    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub
    Private Sub TxtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtQty.KeyPress
        ' Only digits (48 to 57), the decimal point (46) and Backspace (8) reach the box; every
        ' other key is marked handled and is dropped.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        ' Reads the Qty stored for this item, unit and branch in UnitsItems; Val turns an empty or
        ' non-numeric lookup result into 0.
        TxtQtyFill.Text = Val(Clsmain.GetEnter8("UnitsItems", "Qty", "ItemID",
                                                CmbItemNo.Text, "UnitID",
                                                CmbUnitName.SelectedValue, "BranchID", BranchID))
    End Sub
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            ' Grid clicks are only acted on in edit mode, which BtnEnableFalse marks by enabling
            ' Save.
            If BtnSave.Enabled Then
                DeleteROW = ""
                DeleteROW = e.RowIndex.ToString
                If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                    Dim YR As String
                    ' The second button (No) is the default, so pressing Enter does not delete the
                    ' line.
                    YR = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"),
                                         MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                         MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                    If YR = vbYes Then
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        ' After the line is removed the totals and the material prices are rebuilt
                        ' from what remains, and the entry fields are cleared for the next item.
                        FillData()
                        DeleteROW = ""
                        ClearText()
                        CmbItemNo.Focus()
                        FillPriceMatrila()
                    End If
                Else
                    ' Loads the clicked line back into the entry controls for editing. The order
                    ' matters: the item's Leave handler runs before the unit is chosen, the unit's
                    ' quantity is fetched next, and the batch list is filled for the item and
                    ' warehouse before its batch is selected.
                    TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                    CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                    CmbItemNo_Leave(sender, e)
                    CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                    Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                    CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                    TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
                    TxtQty.Focus()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handling this event at all stops the grid from showing its default error dialog for bad cell
    ''' values; the body does nothing with the error.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try

    End Sub
    ''' <summary>
    ''' Maps function keys to toolbar actions, each gated on the matching button being enabled, so
    ''' shortcuts follow the same browse or edit mode as the buttons.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If (keyData = (Keys.F8)) Then
            If BtnDelete.Enabled Then
                DELETERECORDmESSGE()
            Else
            End If
        End If
        If (keyData = (Keys.F2)) Then
            If BtnNew.Enabled Then
                NEWRECORD()
            Else
            End If
        End If
        If (keyData = (Keys.F6)) Then
            If BtnUndo.Enabled Then
                BTNUNDORECORD()
            Else
            End If
        End If
        If (keyData = (Keys.F7)) Then
            If BtnFind.Enabled Then
                BTNFINDRECORD()
            Else
            End If
        End If
        If (keyData = (Keys.F3)) Then
            If BtnEdit.Enabled Then
                BTNEDITRECORD()
            Else
            End If
        End If
        If (keyData = (Keys.F4)) Then
            If BtnPrint.Enabled Then
                BTNPRINTED()
            Else
            End If
        End If
        If (keyData = (Keys.F5)) Then
            If BtnSave.Enabled Then
                BTNSAVEANDUPDATERECORD()
            Else
            End If
        End If
        If (keyData = (Keys.Escape)) Then
            If BtnExit.Enabled Then
                Me.Close()
            Else
            End If
        End If
    End Function
    ''' <summary>
    ''' Browse mode: Save and Undo off, the other commands on, the grid filling the form with
    ''' headers shown, and inputs disabled before form permissions are applied on top.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnFind.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        BtnPrintDe.Enabled = True
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        BTNCONTRALTRUE()
        EnableFalseTextBox(Me)
        SetThisFormPermissions()
        TxtTime.Enabled = False
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        CmbTypeInvoice.SelectedIndex = 0
        CmbTypeInvoice.Enabled = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
    End Sub
    ''' <summary>
    ''' Edit mode: Save and Undo on, other commands and the navigation arrows off, the grid docked
    ''' at the bottom without headers, and inputs enabled.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnFind.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        BtnPrintDe.Enabled = False
        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        ' This check runs after NEWRECORD has made the invoice number editable, so a user without
        ' permission 735 gets it locked again.
        If ClsPer.HasPermission(PermissionString, 735) = "False" Then
            TxtInvoiceNo.ReadOnly = True
        End If
        ' The invoice date can be changed only with permission 736.
        DTInvoice.Enabled = ClsPer.HasPermission(PermissionString, 736)
        TxtTime.Enabled = False
        ClearText()
        CmbTypeInvoice.SelectedIndex = 0
        CmbTypeInvoice.Enabled = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
    End Sub
    ''' <summary>
    ''' Recurses first so controls nested inside panels and tab pages are reached, then disables the
    ''' control itself if it is a TextBox or ComboBox.
    ''' </summary>
    Public Sub EnableFalseTextBox(root As Control)

        For Each ctl As Control In root.Controls
            EnableFalseTextBox(ctl)
            If TypeOf ctl Is TextBox Then
                CType(ctl, TextBox).Enabled = False
            End If
            If TypeOf ctl Is ComboBox Then
                CType(ctl, ComboBox).Enabled = False
            End If
        Next

    End Sub
    ''' <summary>
    ''' Mirror of EnableFalseTextBox: walks the whole control tree and enables every TextBox and
    ''' ComboBox.
    ''' </summary>
    Public Sub EnableTrueTextBox(root As Control)

        For Each ctl As Control In root.Controls
            EnableTrueTextBox(ctl)
            If TypeOf ctl Is TextBox Then
                CType(ctl, TextBox).Enabled = True
            End If
            If TypeOf ctl Is ComboBox Then
                CType(ctl, ComboBox).Enabled = True
            End If
        Next
    End Sub
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub
    Private Sub NEWRECORD()
        Try
            ' Both tables are emptied here because GetMatrialsItems only appends to TbR and would
            ' otherwise mix in materials from the previous invoice.
            X = False
            CLEARDATA()
            TbD.Clear()
            TbR.Clear()
            ' The internal code and the visible invoice number are drawn separately; the number is
            ' scoped to form value 25, the current branch and the financial year.
            TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 25, "BranchID", BranchID, "FinancialID", FinancialID)
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            TxtTime.Text = Format(Now, "HH:mm")
            TxtInvoiceNo.ReadOnly = False
            ' BtnEnableFalse runs after the invoice number is unlocked, so its permission check
            ' has the final say on whether the number stays editable.
            BtnEnableFalse()
            TabControl1.SelectedIndex = 0
            TxtInvoiceNo.Focus()
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            TxtInvoiceNo.SelectAll()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub CLEARDATA()
        ' Unlike EnableFalseTextBox this loop is not recursive: it clears only text boxes and
        ' combo boxes placed directly on the form.
        For Each CTR As Control In Controls
            If TypeOf CTR Is TextBox Or TypeOf CTR Is ComboBox Then
                CTR.Text = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds up column T over the material grid, e.g. rows of 2.5 and 1.25 give 3.75. Rows with a
    ''' null ItemIDR, such as the separator and total rows ADDTotal writes, are skipped, so they
    ''' never count toward the sum.
    ''' </summary>
    Public Function SUMTotal(T As String)
        Dim K As Object = 0
        For Each row As DataGridViewRow In DGVINVOICER.Rows
            If IsDBNull(row.Cells("ItemIDR").Value) Then
            Else
                K = Val(row.Cells(T).Value) + Val(K)
            End If
        Next
        Return K
    End Function
    Private Sub ADDTotal()
        Try
            ' Appends a separator row and then a total row; neither sets ItemIDR, which keeps both
            ' out of later SUMTotal calls.
            Dim Tota As DataRow = TbR.NewRow
            Tota("ItemName") = "================"
            Tota("Unit") = "====="
            TbR.Rows.Add(Tota)
            Tota = TbR.NewRow
            Tota("ItemName") = Clsmain.GetMsg("TotalN")
            ' The total is rounded to 2 decimals, while each material quantity was stored with 4.
            Tota("QuantityR") = Math.Round(CDbl(Val(SUMTotal("QuantityR"))), 2)
            TbR.Rows.Add(Tota)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    Private Sub BTNSAVEANDUPDATERECORD()

        If Validations() Then
            ' Saving needs the fields to pass Validations and at least one line in the invoice
            ' grid.
            If DGVINVOICE.Rows.Count > 0 Then
                SaveRecord()
            Else
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If
    End Sub
    Private Sub DELETERECORDmESSGE()
        If BtnDelete.Enabled Then
            If TxtID.Text <> "" Then
                Dim YB As String
                YB = MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"),
                                                 MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                                 MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                If YB = vbYes Then
                    ' Users without permission 581 must confirm with a PIN dialog, and a P value
                    ' of 0 from it cancels the delete.
                    If Not ClsPer.HasPermission(PermissionString, 581) Then
                        Using P As New Classes.FrmConfimPasswordPIN

                            P.ShowDialog()
                            If P.P = 0 Then
                                Exit Sub
                            End If
                        End Using
                    End If
                    DeleteRecord()
                Else
                    Exit Sub
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        Else
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub
    Private Sub DeleteRecord()
        Dim I As Integer

        ' The connection is opened before the Try, so a failure to connect is not caught here.
        Dim conInvoice As New SqlConnection With {
                .ConnectionString = SqlConstring
                }
        conInvoice.Open()
        Dim cmdInvoice As New SqlCommand With {
                .Connection = conInvoice,
                .CommandType = CommandType.StoredProcedure
            }
        Try

            cmdInvoice.Parameters.Clear()
            cmdInvoice.CommandText = "Delete_AllInvioces"
            cmdInvoice.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            ' The invoice is removed by its internal code from TxtID; a non-numeric value makes
            ' CInt throw, and the Catch reports it.
            cmdInvoice.Parameters(0).Value = CInt(TxtID.Text)
            I = cmdInvoice.ExecuteNonQuery
            ' Logs the deletion as a transfer document of type 97, action 2, with the invoice
            ' number, branch, date and line count.
            Clsmain.SaveAllTransferDoc("حذف تجميع اصناف", 97, 2,
                                   TxtInvoiceNo.Text, BranchID,
                                    0, 0, DGVINVOICE.Rows.Count, 0,
                                   DTInvoice.Text, "")
            ' LisNo is refilled so the deleted invoice leaves the list, and the form then moves to
            ' the last remaining record.
            Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode",
                                       "BranchID", BranchID, "FrmValue", "25",
                                       LisNo, "", PermissionString)
            BTNLASTRECORD()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        cmdInvoice.Dispose()
        conInvoice.Close()
    End Sub

End Class
