' Manages the materials lines of a job-order invoice and sends the closing-order SMS to the
' customer. The user picks an item by code or name. The two boxes resolve each other through
' GetEnter4, which loads the item's units and warehouses for the branch. When there is no exact
' match, FrmSearchItemsAll opens, and each row it returns is pushed through the same entry path
' and added. BtnAddItemsMr validates the entry with ValidationsDataMr. It then overwrites the row
' in DeleteROW, overwrites a matching row found by IsValis1, or appends a new row to TbR behind
' DGVINVOICER, and finally calls FillData.
Imports System.Data.SqlClient
Imports BasicData
Imports EInvoiceZatca.ZatcaEnumrations
Imports Reports
Partial Public Class FrmInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends CloseOrder to the customer's mobile. This needs an internet connection, a non-blank
    ''' mobile number and a non-empty CloseOrder. When GetDataSendSMS returns text, the user must
    ''' answer Yes before anything is sent. Only a "1" reply from Clsmain.SendMobile is logged
    ''' through SaveAllTransfer with code 219.
    ''' </summary>
    Private Sub BtnSendSMS_Click(sender As Object, e As EventArgs) Handles BtnSendSMS.Click
        If ConnectToInternet() = True Then
            If TxtMobielNo.Text.Trim <> "" Then
                If CloseOrder <> "" Then
                    Dim DDTC As String = GetDataSendSMS()
                    If DDTC <> "" Then
                        If MessageBox.Show(GetMsg("SendSMS") & vbCrLf & DDTC & vbCrLf & GetMsg("ConN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> Windows.Forms.DialogResult.Yes Then
                            Exit Sub
                        End If
                    End If
                    ' The button stays disabled while the send is in progress, so a second click
                    ' cannot start another send. It is re-enabled whatever reply comes back.
                    BtnSendSMS.Enabled = False
                    ' The message body is CloseOrder, a new line, an order-number label and
                    ' TxtInvoiceNo. The number passes through CheckMobileCustomer first.
                    Dim MSGJOB As String = Clsmain.SendMobile(CheckMobileCustomer(TxtMobielNo.Text), CloseOrder & vbCrLf & "رقم الطلب :" & TxtInvoiceNo.Text, "C")
                    If MSGJOB = "1" Then
                        SaveAllTransfer("إرسال رسالة للعميل أمر عمل", 219, 0, TxtInvoiceNo.Text, BranchID)
                    End If
                    BtnSendSMS.Enabled = True
                End If
            End If
        Else
            ' Only a missing connection gets a message. A blank mobile number or an empty
            ' CloseOrder returns silently.
            MessageBox.Show(GetMsg("InterntNotfoundN"), GetMsg("HeaderRepN"))
        End If
    End Sub

    Private Sub CmbFund_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbFund.SelectionChangeCommitted

    End Sub

    Private Sub CmbNameCustomers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameCustomers.SelectedIndexChanged

    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens the item card for the current row's ItemID as an MDI child of the same parent. This
    ''' only happens while BtnSave is disabled and the user holds permission 22.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        If BtnSave.Enabled = True Then
            Exit Sub
        End If
        If ClsPer.HasPermission(PermissionString, 22) Then
            Dim FRM As New FrmItems
            FRM.MdiParent = Me.MdiParent
            FRM.GetItemNo(DGVINVOICE.CurrentRow.Cells("ItemID").Value)
            FRM.Show()
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub


    ''' <summary>
    ''' Enter moves focus to the unit box when a code is typed and keeps it on the code box
    ''' otherwise. Ctrl opens the item search with the typed text as the code argument of
    ''' GETITEMSNO. Because of On Error Resume Next, a failing line is skipped and the handler
    ''' continues.
    ''' </summary>
    Private Sub CmbItemNoMr_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNoMr.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemNoMr.Text.Trim = "" Then
                    CmbItemNoMr.Focus()
                Else
                    CmbUnitNameMr.Focus()
                End If
            Case Keys.ControlKey
                If CmbItemNoMr.Text.Trim <> "" Then
                    Dim FRM As New FrmSearchItemsAll
                    FRM.GETITEMSNO("", CmbItemNoMr.Text)
                    FRM.ShowDialog()
                    ' Table "T" of TbI holds the rows chosen in the search form. Each row is
                    ' loaded into the entry boxes and added through BtnAddItemsMr, so three
                    ' returned rows produce three add attempts, each validated on its own.
                    If FRM.TbI.Tables("T").Rows.Count > 0 Then
                        For ik As Integer = 0 To FRM.TbI.Tables("T").Rows.Count - 1
                            CmbItemNoMr.Text = FRM.TbI.Tables("T").Rows(ik)("ItemIDI").ToString
                            ' Calling the Leave handler first fills the unit and warehouse lists
                            ' for this item. Without it, the SelectedValue assignments below could
                            ' name values that are not in the lists yet.
                            CmbItemNoMr_Leave(sender, e)
                            CmbUnitNameMr.SelectedValue = FRM.TbI.Tables("T").Rows(ik)("UnitIDI").ToString
                            ' Setting SelectedValue in code does not raise
                            ' SelectionChangeCommitted, so the handler is called directly to
                            ' refresh TxtQtyFillMr for the chosen unit.
                            CmbUnitNameMr_SelectionChangeCommitted(sender, e)
                            CmbWarehoseNameMr.SelectedValue = FRM.TbI.Tables("T").Rows(ik)("WarehouseIDI").ToString
                            CmbBatchNoR.Text = FRM.TbI.Tables("T").Rows(ik)("BatchNoI").ToString
                            ' Val turns a non-numeric quantity into 0, which ValidationsDataMr
                            ' then rejects.
                            TxtQtymr.Text = Val(FRM.TbI.Tables("T").Rows(ik)("QtyI").ToString)
                            BtnAddItemsMr()
                        Next
                    Else
                        ' With no rows returned, a single pick comes back through ItemSearchNo and
                        ' the related properties. An empty ItemSearchNo means nothing was chosen,
                        ' so focus returns to the code box.
                        If FRM.ItemSearchNo.Trim = "" Then
                            CmbItemNoMr.Focus()
                        Else
                            CmbItemNoMr.Text = FRM.ItemSearchNo
                            CmbItemNameMr.Text = FRM.ItemSearchName
                            CmbUnitNameMr.Focus()
                            CmbWarehoseNameMr.SelectedValue = FRM.WareSearchNo
                            CmbBatchNoR.SelectedValue = FRM.BacthSearchNo

                        End If
                    End If

                End If
        End Select
    End Sub
    ''' <summary>
    ''' Looks up the item name for the typed code, using the name column that matches
    ''' currentLanguage. Only "ar-Sa" and "en-Us" are handled; any other language leaves RPCODE1
    ''' empty, which opens the search form. On a match, it fills the unit and warehouse lists
    ''' filtered by item and BranchID. Any exception is swallowed.
    ''' </summary>
    Private Sub CmbItemNoMr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNoMr.Leave
        Try
            If CmbItemNoMr.Text.Trim <> "" Then
                Dim RPCODE1 As String = ""
                If currentLanguage = "ar-Sa" Then
                    RPCODE1 = GetEnter4("Items", "ItemName", "ItemID", CmbItemNoMr.Text)
                ElseIf currentLanguage = "en-Us" Then
                    RPCODE1 = GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNoMr.Text)
                End If
                If RPCODE1 = "" Then
                    Dim FRM As New FrmSearchItemsAll
                    FRM.GETITEMSNO("", CmbItemNoMr.Text)
                    FRM.ShowDialog()
                    If FRM.TbI.Tables("T").Rows.Count > 0 Then
                        For ik As Integer = 0 To FRM.TbI.Tables("T").Rows.Count - 1
                            CmbItemNoMr.Text = FRM.TbI.Tables("T").Rows(ik)("ItemIDI").ToString
                            ' This recursive call resolves the ID returned by the search. If
                            ' GetEnter4 now finds it, the call takes the found branch and fills
                            ' the lists. If not, the search form opens again.
                            CmbItemNoMr_Leave(sender, e)
                            CmbUnitNameMr.SelectedValue = FRM.TbI.Tables("T").Rows(ik)("UnitIDI").ToString
                            CmbUnitNameMr_SelectionChangeCommitted(sender, e)
                            CmbWarehoseNameMr.SelectedValue = FRM.TbI.Tables("T").Rows(ik)("WarehouseIDI").ToString
                            CmbBatchNoR.Text = FRM.TbI.Tables("T").Rows(ik)("BatchNoI").ToString
                            TxtQtymr.Text = Val(FRM.TbI.Tables("T").Rows(ik)("QtyI").ToString)
                            BtnAddItemsMr()
                        Next
                    Else
                        If FRM.ItemSearchNo.Trim = "" Then
                            CmbItemNoMr.Focus()
                        Else
                            CmbItemNoMr.Text = FRM.ItemSearchNo
                            CmbItemNameMr.Text = FRM.ItemSearchName
                            CmbItemNoMr.Focus()
                            CmbUnitNameMr.Focus()
                            CmbWarehoseNameMr.SelectedValue = FRM.WareSearchNo
                            CmbBatchNoR.SelectedValue = FRM.BacthSearchNo

                        End If
                    End If
                Else
                    ' A matched code fills the name box, so code and name stay in step before
                    ' validation.
                    CmbItemNameMr.Text = RPCODE1
                    If currentLanguage = "ar-Sa" Then
                        FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, "Qty", CmbUnitNameMr)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, CmbWarehoseNameMr)
                    ElseIf currentLanguage = "en-Us" Then
                        FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, "Qty", CmbUnitNameMr)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, CmbWarehoseNameMr)
                    End If

                    ' A WarehousePosID other than "0" locks the warehouse box to that warehouse.
                    ' The user cannot then choose another warehouse for this line.
                    If WarehousePosID <> "0" Then
                        CmbWarehoseNameMr.Enabled = False
                        CmbWarehoseNameMr.SelectedValue = WarehousePosID
                    End If

                    ' Both commit handlers are called by hand because the lists were refilled in
                    ' code. This sets the unit factor and runs the warehouse follow-up for the new
                    ' defaults.
                    CmbUnitNameMr_SelectionChangeCommitted(sender, e)
                    CmbWarehoseNameMr_SelectionChangeCommitted(sender, e)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Works like the code box's KeyUp but searches by name, passing the typed text as the first
    ''' argument to GETITEMSNO. An empty pick keeps focus on the name box.
    ''' </summary>
    Private Sub CmbItemNameMr_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNameMr.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemNameMr.Text.Trim = "" Then
                    CmbItemNameMr.Focus()
                Else
                    CmbUnitNameMr.Focus()
                End If
            Case Keys.ControlKey
                If CmbItemNameMr.Text.Trim <> "" Then
                    Dim FRM As New FrmSearchItemsAll
                    FRM.GETITEMSNO(CmbItemNameMr.Text, "")
                    FRM.ShowDialog()
                    If FRM.TbI.Tables("T").Rows.Count > 0 Then
                        For ik As Integer = 0 To FRM.TbI.Tables("T").Rows.Count - 1
                            CmbItemNoMr.Text = FRM.TbI.Tables("T").Rows(ik)("ItemIDI").ToString
                            CmbItemNoMr_Leave(sender, e)
                            CmbUnitNameMr.SelectedValue = FRM.TbI.Tables("T").Rows(ik)("UnitIDI").ToString
                            CmbUnitNameMr_SelectionChangeCommitted(sender, e)
                            CmbWarehoseNameMr.SelectedValue = FRM.TbI.Tables("T").Rows(ik)("WarehouseIDI").ToString
                            CmbBatchNoR.Text = FRM.TbI.Tables("T").Rows(ik)("BatchNoI").ToString
                            TxtQtymr.Text = Val(FRM.TbI.Tables("T").Rows(ik)("QtyI").ToString)
                            BtnAddItemsMr()
                        Next
                    Else
                        If FRM.ItemSearchNo.Trim = "" Then
                            CmbItemNameMr.Focus()
                        Else
                            CmbItemNoMr.Text = FRM.ItemSearchNo
                            CmbItemNameMr.Text = FRM.ItemSearchName
                            CmbUnitNameMr.Focus()
                            CmbWarehoseNameMr.SelectedValue = FRM.WareSearchNo
                            CmbBatchNoR.SelectedValue = FRM.BacthSearchNo

                        End If
                    End If

                End If
        End Select
    End Sub
    ''' <summary>
    ''' Does the reverse lookup: it finds the ItemID for the typed name in the language's name
    ''' column and writes it into CmbItemNoMr. After that, it fills the lists and locks the
    ''' warehouse exactly as the code box's Leave does. An unmatched name opens the search form
    ''' instead.
    ''' </summary>
    Private Sub CmbItemNameMr_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNameMr.Leave
        Try
            If CmbItemNameMr.Text.Trim <> "" Then
                Dim RPCODE1 As String = ""
                If currentLanguage = "ar-Sa" Then
                    RPCODE1 = GetEnter4("Items", "ItemID", "ItemName", CmbItemNameMr.Text)
                ElseIf currentLanguage = "en-Us" Then
                    RPCODE1 = GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemNameMr.Text)
                End If
                If RPCODE1 = "" Then
                    Dim FRM As New FrmSearchItemsAll
                    FRM.GETITEMSNO(CmbItemNameMr.Text, "")
                    FRM.ShowDialog()
                    If FRM.TbI.Tables("T").Rows.Count > 0 Then
                        For ik As Integer = 0 To FRM.TbI.Tables("T").Rows.Count - 1
                            CmbItemNoMr.Text = FRM.TbI.Tables("T").Rows(ik)("ItemIDI").ToString
                            CmbItemNoMr_Leave(sender, e)
                            CmbUnitNameMr.SelectedValue = FRM.TbI.Tables("T").Rows(ik)("UnitIDI").ToString
                            CmbUnitNameMr_SelectionChangeCommitted(sender, e)
                            CmbWarehoseNameMr.SelectedValue = FRM.TbI.Tables("T").Rows(ik)("WarehouseIDI").ToString
                            CmbBatchNoR.Text = FRM.TbI.Tables("T").Rows(ik)("BatchNoI").ToString
                            TxtQtymr.Text = Val(FRM.TbI.Tables("T").Rows(ik)("QtyI").ToString)
                            BtnAddItemsMr()
                        Next
                    Else
                        If FRM.ItemSearchNo.Trim = "" Then
                            CmbItemNameMr.Focus()
                        Else
                            CmbItemNoMr.Text = FRM.ItemSearchNo
                            CmbItemNameMr.Text = FRM.ItemSearchName
                            CmbItemNoMr.Focus()
                            CmbUnitNameMr.Focus()
                            CmbWarehoseNameMr.SelectedValue = FRM.WareSearchNo
                            CmbBatchNoR.SelectedValue = FRM.BacthSearchNo

                        End If
                    End If
                Else
                    CmbItemNoMr.Text = RPCODE1
                    If currentLanguage = "ar-Sa" Then
                        FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, "Qty", CmbUnitNameMr)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, CmbWarehoseNameMr)
                    ElseIf currentLanguage = "en-Us" Then
                        FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, "Qty", CmbUnitNameMr)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, CmbWarehoseNameMr)
                    End If

                    If WarehousePosID <> "0" Then
                        CmbWarehoseNameMr.Enabled = False
                        CmbWarehoseNameMr.SelectedValue = WarehousePosID
                    End If

                    CmbUnitNameMr_SelectionChangeCommitted(sender, e)
                    CmbWarehoseNameMr_SelectionChangeCommitted(sender, e)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Enter skips the warehouse box when WarehousePosID has disabled it and goes straight to the
    ''' quantity.
    ''' </summary>
    Private Sub CmbUnitNameMr_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitNameMr.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbWarehoseNameMr.Enabled = True Then
                    CmbWarehoseNameMr.Focus()
                Else
                    TxtQtymr.Focus()
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Works on CmbWarehoseName and CmbBatchNo rather than the Mr controls. On Enter, a batch list
    ''' with exactly one entry stays hidden and focus goes to TxtQty; any other count shows the
    ''' batch box. Ctrl toggles the batch box's visibility.
    ''' </summary>
    Private Sub CmbWarehoseName_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                If CmbBatchNo.Items.Count = 1 Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                    TxtQty.Focus()
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If

            Case Keys.ControlKey

                If LblBatchNo.Visible = True Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False

                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If

        End Select
    End Sub
    Private Sub BtnAddMt_Click(sender As Object, e As EventArgs) Handles BtnAddMt.Click
        BtnAddItemsMr()
    End Sub
    ''' <summary>
    ''' Runs the checks in a fixed order and stops at the first failure, which shows a message and
    ''' focuses the offending control. GetItemsUintPrice runs first and overwrites CmbItemNoMr with
    ''' ClsItem.ItemCodeID. An unknown code therefore empties the box and fails the first check.
    ''' </summary>
    Function ValidationsDataMr() As Boolean
        Dim chk As Boolean = True
        ClsItem.GetItemsUintPrice(CmbItemNoMr.Text, CmbUnitNameMr.SelectedValue, BranchID, 0, "5")
        CmbItemNoMr.Text = ClsItem.ItemCodeID
        If ClsItem.ItemCodeID = "" Then
            MessageBox.Show(GetMsg("CmbItemNameNotN"), GetMsg("HeaderRepN"))
            CmbItemNoMr.Focus()
            chk = False
        ElseIf ClsItem.ItemStats = "1" Then
            MessageBox.Show(GetMsg("NotActive"), GetMsg("HeaderRepN"))
            CmbItemNoMr.Focus()
            chk = False
        ElseIf Len(CmbItemNameMr.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbItemNameN"), GetMsg("HeaderRepN"))
            CmbItemNameMr.Focus()
            chk = False
        ElseIf Len(CmbUnitNameMr.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbUnitN"), GetMsg("HeaderRepN"))
            CmbUnitNameMr.Focus()
            chk = False
        ElseIf CmbWarehoseNameMr.Text.Trim = "" Then
            MessageBox.Show(GetMsg("CmbWareN"), GetMsg("HeaderRepN"))
            CmbWarehoseNameMr.Focus()
            chk = False
        ElseIf Val(TxtQtymr.Text) = 0 Then
            MessageBox.Show(GetMsg("EnterQunatityN"), GetMsg("HeaderRepN"))
            TxtQtymr.Focus()
            chk = False
        ElseIf GetActiveItemsW(CmbItemNoMr.Text, CmbWarehoseNameMr.SelectedValue, BranchID, CmbBatchNoR.SelectedValue) = "1" Then
            MessageBox.Show(GetMsg("ItemStop"), GetMsg("HeaderRepN"))
            CmbItemNoMr.Focus()
            chk = False
        ElseIf Val(TxtQtyFillMr.Text) = 0 Then
            MessageBox.Show(GetMsg("NotAddQuelZeroN"), GetMsg("HeaderRepN"))
            TxtQtyFillMr.Focus()
            chk = False
        End If
        Return chk
    End Function
    ''' <summary>
    ''' Adds or updates one materials line. For example, DeleteROW "3" overwrites grid row 3. With
    ''' DeleteROW "" and IsValis1 returning "5", row 5 is overwritten with the current values;
    ''' quantities are replaced, not summed. With IsValis1 returning "", a new TbR row is appended.
    ''' </summary>
    Sub BtnAddItemsMr()
        Dim CountData As Integer = 0


        ' A blank code leaves without validating or showing any message.
        If CmbItemNoMr.Text.Trim = "" Then
            CmbItemNoMr.Focus()
            Exit Sub
        End If
        Try
            If ValidationsDataMr() = True Then
                ' DeleteROW is a string that VB converts to the integer row index when passing it
                ' to EditInvoiceMr.
                If DeleteROW <> "" Then
                    EditInvoiceMr(DeleteROW)
                End If
                If DeleteROW = "" Then
                    Dim EDIT As String = IsValis1(CmbItemNoMr.Text, CmbUnitNameMr.SelectedValue, CmbWarehoseNameMr.SelectedValue, CmbBatchNoR.SelectedValue)

                    If EDIT = "" Then

                        Dim row = TbR.NewRow
                        row("ItemIDR") = CmbItemNoMr.Text
                        ' When a batch is chosen, it is added to the displayed name after " # ",
                        ' so the same item in two batches shows as two distinct lines.
                        If CmbBatchNoR.SelectedValue = "" Then
                            row("ItemName") = CmbItemNameMr.Text
                        Else
                            row("ItemName") = CmbItemNameMr.Text & " # " & CmbBatchNoR.SelectedValue
                        End If
                        row("UnitIDR") = CmbUnitNameMr.SelectedValue
                        row("Unit") = CmbUnitNameMr.Text
                        row("WarehouseIDR") = CmbWarehoseNameMr.SelectedValue
                        row("Warehouse") = CmbWarehoseNameMr.Text
                        row("QuantityR") = Val(TxtQtymr.Text)
                        row("QuantityBounsR") = 0
                        row("QuantityFullR") = Val(TxtQtyFillMr.Text)
                        row("OtherPriceR") = Val(TxtQtyJob.Text)
                        row("QtyRemainR") = Val(TxtQtyRemin.Text)
                        row("SerialNoRe") = SerialNoR
                        row("NotesItemRe") = NotesItemR

                        row("BatchNoR") = CmbBatchNoR.SelectedValue

                        TbR.Rows.Add(row)
                        ' The grid is rebound to TbR after the row is added. ClearText then
                        ' empties the entry boxes for the next item.
                        DGVINVOICER.DataSource = TbR
                        ClearText()
                        MoveRow1(1)
                    Else
                        EditInvoiceMr(IsValis1(CmbItemNoMr.Text, CmbUnitNameMr.SelectedValue, CmbWarehoseNameMr.SelectedValue, CmbBatchNoR.SelectedValue))
                    End If
                End If

                ' FillData runs after every successful add or edit. DeleteROW is then reset, so
                ' the next add appends unless another row is selected for editing.
                FillData()

                DeleteROW = ""
                LblBatchNoR.Visible = False
                CmbBatchNoR.Visible = False
            End If

            CmbItemNoMr.Focus()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Overwrites each column of grid row ROW with the current entry values. Quantities are parsed
    ''' with Val, so blank text becomes 0, and the bonus quantity is always reset to 0. An
    ''' out-of-range ROW throws inside the Try and is swallowed. In that case ClearText is not
    ''' reached and the entry boxes keep their values.
    ''' </summary>
    Public Function EditInvoiceMr(ROW As Integer)

        Try
            DGVINVOICER.Rows(ROW).Cells("ItemIDR").Value = CmbItemNoMr.Text
            If CmbBatchNoR.SelectedValue = "" Then
                DGVINVOICER.Rows(ROW).Cells("ItemName").Value = CmbItemNameMr.Text
            Else
                DGVINVOICER.Rows(ROW).Cells("ItemName").Value = CmbItemNameMr.Text & " # " & CmbBatchNoR.SelectedValue
            End If
            DGVINVOICER.Rows(ROW).Cells("UnitIDR").Value = CmbUnitNameMr.SelectedValue
            DGVINVOICER.Rows(ROW).Cells("Unit").Value = CmbUnitNameMr.Text
            DGVINVOICER.Rows(ROW).Cells("WarehouseIDR").Value = CmbWarehoseNameMr.SelectedValue
            DGVINVOICER.Rows(ROW).Cells("Warehouse").Value = CmbWarehoseNameMr.Text
            DGVINVOICER.Rows(ROW).Cells("BatchNoR").Value = CmbBatchNoR.SelectedValue
            DGVINVOICER.Rows(ROW).Cells("QuantityR").Value = Val(TxtQtymr.Text)
            DGVINVOICER.Rows(ROW).Cells("QuantityBounsR").Value = 0
            DGVINVOICER.Rows(ROW).Cells("OtherPriceR").Value = Val(TxtQtyJob.Text)
            DGVINVOICER.Rows(ROW).Cells("QtyRemainR").Value = Val(TxtQtyRemin.Text)
            DGVINVOICER.Rows(ROW).Cells("QuantityFullR").Value = Val(TxtQtyFillMr.Text)
            DGVINVOICER.Rows(ROW).Cells("SerialNoRe").Value = SerialNoR
            DGVINVOICER.Rows(ROW).Cells("NotesItemRe").Value = NotesItemR
            ClearText()
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Reads the Qty of the chosen unit for this item and branch from UnitsItems into TxtQtyFillMr.
    ''' When no row matches, Val gives 0, which ValidationsDataMr then rejects.
    ''' </summary>
    Private Sub CmbUnitNameMr_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitNameMr.SelectionChangeCommitted
        TxtQtyFillMr.Text = Val(GetEnter8("UnitsItems", "Qty", "ItemID", CmbItemNoMr.Text, "UnitID", CmbUnitNameMr.SelectedValue, "BranchID", BranchID))
    End Sub
End Class
