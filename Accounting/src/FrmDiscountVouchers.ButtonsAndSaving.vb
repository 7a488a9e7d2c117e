' Handles the discount voucher screen's toolbar and saving: moving through the voucher list LisNo,
' button states driven by permissions, function keys, new, edit and undo, delete with its journal
' entry, print, and checking and storing a voucher. The form has two modes. In browse mode, set by
' BTNENABLEDTRUE, fields are disabled and the record buttons follow permissions. In edit mode, set
' by BtnEnableFalse, only Save and Undo work. The shared flag X tells SaveRecord whether the
' voucher is new (False, so fresh numbers are taken) or being edited (True, so the stored one is
' replaced); NEWRECORD and BTNUNDORECORD clear it and BTNEDITRECORD sets it. After a save or
' delete, LisNo is refilled and a voucher is shown through GetInvoiceShow.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports BasicData.ClsBasicData
Imports System.Drawing.Printing
Imports Classes

Partial Public Class FrmDiscountVouchers
    Inherits System.Windows.Forms.Form

#Region "Navigation Buttons"
    ''' <summary>
    ''' Selects the last entry of LisNo and shows it. With an empty list the index set is -1,
    ''' meaning no selection.
    ''' </summary>
    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' Builds the position label from the FromN and ToN messages, the 1-based position and the
    ''' count. First and Previous are enabled only past the first item, Next and Last only before
    ''' the last. For example, with 5 items at index 0 the label carries 1 and 5, First and Previous
    ''' are off and Next and Last are on; at index 4 it is the reverse. An empty list has index -1,
    ''' so the position is 0, all four buttons are off and the fields are cleared. Any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim TotalRecordNo As Integer
            Dim CurRecordNo As Integer
            Dim HasPrevious As Boolean = False
            Dim HasNext As Boolean = False
            TotalRecordNo = LisNo.Items.Count
            CurRecordNo = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") & CurRecordNo.ToString & Clsmain.GetMsg("ToN") & TotalRecordNo.ToString
            If LisNo.SelectedIndex > 0 Then
                HasPrevious = True
            End If
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then
                HasNext = True
            End If
            BtnFirst.Enabled = HasPrevious
            BtnPrevious.Enabled = HasPrevious
            BtnNext.Enabled = HasNext
            BtnLast.Enabled = HasNext
            If TotalRecordNo = 0 Then
                CLEARDATA()
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Locks all four navigation buttons; BtnEnableFalse uses this so the user cannot move off the
    ''' voucher being entered.
    ''' </summary>
    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    ''' <summary>
    ''' Enables all four navigation buttons regardless of position, unlike RecordCount, which
    ''' enables them according to where the selection is.
    ''' </summary>
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub
#End Region

#Region "Form Permission Control"
    ''' <summary>
    ''' Sets each record button from its own permission number in PermissionString: New 314, Edit
    ''' 315, Delete 316, Print 317, Archive 695, Find 318. It runs at the end of BTNENABLEDTRUE and
    ''' after each print, so it overrides the blanket enables made there.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        Dim ClsPermissions As New ClsPermissions
        BtnNew.Enabled = ClsPermissions.HasPermission(PermissionString, 314)
        BtnEdit.Enabled = ClsPermissions.HasPermission(PermissionString, 315)
        BtnDelete.Enabled = ClsPermissions.HasPermission(PermissionString, 316)
        BtnPrint.Enabled = ClsPermissions.HasPermission(PermissionString, 317)
        BtnArchive.Enabled = ClsPermissions.HasPermission(PermissionString, 695)
        BtnFind.Enabled = ClsPermissions.HasPermission(PermissionString, 318)
        If Not ClsPermissions.HasPermission(PermissionString, 791) Then
            ' Without permission 791, a voucher printed at least once (LblCopyNo above 0) cannot
            ' be printed again.
            If Val(LblCopyNo.Text) > 0 Then ' عدد مرات الطباعة
                BtnPrint.Enabled = False
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Only stores the two arguments in the form-level adjuR and DocNoR for other code of the form
    ''' to read.
    ''' </summary>
    Public Function GetTypeAddj(Addj As String, DocNo As String)
        adjuR = Addj
        DocNoR = DocNo
    End Function

    ''' <summary>
    ''' Maps function keys to the toolbar actions. Each key runs its action only when the matching
    ''' button is enabled, so key presses follow the same mode and permission state as the buttons.
    ''' A handled key returns True whether or not the action ran, which keeps it from reaching the
    ''' focused control.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' Check if the message is a keydown event
        If msg.Msg = 256 OrElse msg.Msg = 260 Then ' WM_KEYDOWN or WM_SYSKEYDOWN
            Select Case keyData
                Case Keys.F2
                    If BtnNew.Enabled Then
                        NEWRECORD()
                    End If
                    Return True
                Case Keys.F3
                    If BtnEdit.Enabled Then
                        BTNEDITRECORD()
                    End If
                    Return True
                Case Keys.F4
                    If BtnPrint.Enabled Then
                        BTNPRINTED()
                    End If
                    Return True
                Case Keys.F5
                    If BtnSave.Enabled Then
                        BTNSAVEANDUPDATERECORD()
                    End If
                    Return True
                Case Keys.F6
                    If BtnUndo.Enabled Then
                        BTNUNDORECORD()
                    End If
                    Return True
                Case Keys.F7
                    If BtnFind.Enabled Then
                        BTNFINDRECORD()
                    End If
                    Return True
                Case Keys.F8
                    If BtnDelete.Enabled Then
                        DELETERECORDmESSGE()
                    End If
                    Return True
                Case Keys.F11
                    If BtnArchive.Enabled Then
                        BTNARCHIVERECORED()
                    End If
                    Return True
                ' Escape closes the form when Save is enabled (edit mode) or Exit is enabled
                ' (browse mode).
                Case Keys.Escape
                    If BtnSave.Enabled = True Or BtnExit.Enabled Then
                        Me.Close()
                    End If
                    Return True
                ' F9 and F10 do nothing here and fall through to the base handling below.
                Case Keys.F9

                Case Keys.F10


            End Select
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Puts the form in browse mode: Save and Undo off, record buttons on, and every text and combo
    ''' box disabled through the recursive walk. Order matters here. The buttons are first enabled
    ''' wholesale, and SetThisFormPermissions then switches off those the user lacks; calling it
    ''' earlier would have its result overwritten. The entry number, time, Panel2 and both browse
    ''' buttons are locked last, after the blanket disable.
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
        BtnArchive.Enabled = True
        EnableFalseTextBox(Me)
        BTNCONTRALTRUE()
        'ٍSET YOUR NAVIGATION BUTTON RULES'
        TxtAccountNo.NoSearch = True
        SetThisFormPermissions()
        TxtTime.Enabled = False
        TxtEntryNo.ReadOnly = True
        Panel2.Enabled = False
        BtnBrowseAcc.Enabled = False
        BtnBrowse.Enabled = False
    End Sub

    ''' <summary>
    ''' Puts the form in edit mode: only Save and Undo stay on, every text and combo box is enabled,
    ''' and navigation is locked. The invoice date is editable only with permission 697, and the
    ''' time is never editable.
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
        BtnBrowseAcc.Enabled = True
        BtnBrowse.Enabled = True
        BtnArchive.Enabled = False
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        'SET YOUR NAVIGATION BUTTON RULES'
        TxtAccountNo.NoSearch = False
        DTInvoice.Enabled = (ClsPer.HasPermission(PermissionString, 697))
        TxtTime.Enabled = False
        Panel2.Enabled = True
        If BtnSave.Enabled = True Then
            ' A salesman tied to the point of sale (SalesmanPosID other than "0") is preselected
            ' and its combo locked.
            If SalesmanPosID <> "0" Then
                CmbNameSalesman.SelectedValue = (SalesmanPosID)
                CmbNameSalesman.Enabled = False
            End If
        End If
        ' A fixed cost center locks its combo and the account browse button. It is preset only for
        ' a new voucher (X False), so an edit keeps its stored cost center. With no fixed cost
        ' center, a new voucher's combo is reset to 0.
        If CostCenterPosID <> "0" Then
            If Not X Then
                CmbCostCenter.SelectedValue = CostCenterPosID
            End If
            CmbCostCenter.Enabled = False
            BtnBrowseAcc.Enabled = False
        Else
            If Not X Then
                CmbCostCenter.SelectedValue() = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, so text and combo boxes inside panels and group boxes
    ''' are disabled as well as the form's direct children.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control) ' CONVERT ALL TEXTBOX TO ENABLE FALSE 
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl) ' recursive
            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = False 'Combo Box
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mirror of EnableFalseTextBox that enables every nested text and combo box. Fields that must
    ''' stay locked have to be disabled again afterwards, as BtnEnableFalse does for the time box.
    ''' </summary>
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl) ' recursive
            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = True
            End If
        Next
    End Sub

    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub

    ''' <summary>
    ''' Sets the lock level of the shown voucher. Edit and delete are turned off once today is later
    ''' than the voucher date plus PostDayNo days; both dates are compared as formatted text.
    ''' </summary>
    Public Sub PostDone()
        LblCountNo.Text = 2
        Dim TODATY As String = Format(Now, "yyyy/MM/dd")
        Dim DateDocAdd As String = Format(DateAdd(DateInterval.Day, CInt(PostDayNo), CType(DTInvoice.Text, Date)), "yyy/MM/dd")
        If TODATY > DateDocAdd Then
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
        ' Permission 342 skips the posted-entry lock. Without it, any nonzero posting of the
        ' voucher's type (KindGaid) blocks edit and delete.
        If Not ClsPer.HasPermission(PermissionString, 342) Then
            If Clsmain.DocmentPost(BranchID, FinancialID, TxtEntryNo.Text, KindGaid) <> 0 Then
                BtnEdit.Enabled = False
                BtnDelete.Enabled = False
            End If
        End If
        ' The label shows the LewSe message on pink while delete is still allowed, MidSe on khaki
        ' when only edit is, and HiSe on green-yellow when neither is.
        If BtnDelete.Enabled = True Then
            LblSecurityInNo.Text = Clsmain.GetMsg("LewSe")
            LblSecurityInNo.BackColor = Color.Pink
        ElseIf BtnEdit.Enabled = True Then
            LblSecurityInNo.Text = Clsmain.GetMsg("MidSe")
            LblSecurityInNo.BackColor = Color.Khaki
        Else
            LblSecurityInNo.Text = Clsmain.GetMsg("HiSe")
            LblSecurityInNo.BackColor = Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' Starts a new voucher. It clears the edit flag, the fields and Tb, takes the next numbers,
    ''' stamps the current time and dates, and switches to edit mode. Any error is shown, and the
    ''' form stays as far as it got.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            X = False
            CLEARDATA()
            Tb.Clear()
            ' VoucherID is taken across all AllVouchers rows. VoucherCode is taken within this
            ' branch, financial year and the screen's FrmValueVoucher (KindVoucher).
            TxtID.Text = Clsmain.MaxRecord2("AllVouchers", "VoucherID")
            TxtEntryNo.Text = Clsmain.MaxRecord8("AllVouchers", "VoucherCode", "BranchID", BranchID, "FinancialID", FinancialID, "FrmValueVoucher", KindVoucher)
            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            DTSalesman.Text = Format(Now, "yyyy/MM/dd")
            BtnEnableFalse()
            TxtID.Focus()
            TxtBalanceFrom.Text = 0
            TxtEntryNo.SelectAll()
            ChAddTax.Checked = False
            ' The type combo goes back to its first entry and TypeDoc applies that type. PostGaid
            ' then refreshes the title bar for the new entry number.
            CmbTypeDoc.SelectedIndex = 0
            TypeDoc()
            PostGaid(UserLoginID)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' Shows in the title bar whether the voucher's journal entry is posted, with its posted
    ''' number, and the name of the given user looked up in UsersData. The browse-entry button is
    ''' enabled only for a posted voucher. LblGaidNo and LblUserNo keep the posted number and user
    ''' id. With no entry number nothing changes, and errors are ignored.
    ''' </summary>
    Public Sub PostGaid(ByVal UserIDR As String)
        Try
            If TxtEntryNo.Text = "" Then
            Else
                Dim DocmentPost As String = Clsmain.DocmentPost(BranchID, FinancialID, TxtEntryNo.Text, KindGaid)
                ' The returned text is compared as a number, so "0" counts as not posted.
                If DocmentPost <> CDbl(0) Then
                    Me.Text = Clsmain.GetMsg(KindTitle) & " | " & Clsmain.GetMsg("PostVochers") & " : " & DocmentPost & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = True
                Else
                    Me.Text = Clsmain.GetMsg(KindTitle) & " | " & Clsmain.GetMsg("NotPostVochers") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = False
                End If
                LblGaidNo.Text = DocmentPost
                LblUserNo.Text = UserIDR
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Empties only the form's direct text and combo boxes, not those nested in panels. It then
    ''' resets the account box and the id, count and print-copy labels to 0. With LblCopyNo at 0,
    ''' SetThisFormPermissions applies no print lock to a new voucher.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Then
                ctrl.Text = ""
            End If
        Next
        TxtAccountNo.Text = ""
        LblID.Text = 0
        LblCountNo.Text = 0
        LblCopyNo.Text = 0
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub

    ''' <summary>
    ''' Saving goes ahead only when Validations passes. Each failing check shows its own message,
    ''' except the date check, and focuses the field.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            SaveRecord()
        End If
    End Sub

    ''' <summary>
    ''' Deleting needs a shown voucher. There must be no AllVouchers row for this type, branch and
    ''' code with ClearanceStatus and UploadGAZT both 'True', and the user must confirm. A user
    ''' without permission 581 must also get a nonzero P from the PIN dialog; a P of 0 cancels.
    ''' </summary>
    Private Sub DELETERECORDmESSGE()
        If TxtID.Text <> "" Then
            If Clsmain.MaxAccount("Select Count(*) from AllVouchers Where FrmValueVoucher=" & KindVoucher & " and BranchID=" & BranchID & " and VoucherCode=" & Val(TxtEntryNo.Text) & " and ClearanceStatus='True' and UploadGAZT='True'") > 0 Then
                MessageBox.Show(Clsmain.GetMsg("ApprovedZacat"), Clsmain.GetMsg("HeaderRepN"))
                Return
            Else
                If MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                    If Not ClsPer.HasPermission(PermissionString, 581) Then
                        Dim Fr As New FrmConfimPasswordPIN
                        Fr.ShowDialog()
                        If Fr.P = 0 Then
                            Return
                        End If
                    End If
                    DeleteRecord()
                End If
            End If
        Else
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub

    ''' <summary>
    ''' Looks up the voucher's journal entry (MoveID) and GetCountGaid's count before opening the
    ''' transaction. It then deletes the voucher and its entry or entry lines as one unit. After the
    ''' commit it rebalances a kept shared entry, logs the deletion, refills LisNo and shows the
    ''' last voucher.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim MoveID As String = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtEntryNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", KindGaid).ToString
        Dim CountGaid As String = CStr(Clsmain.GetCountGaid(MoveID, BranchID, FinancialID, TxtEntryNo.Text, KindGaid))
        Using con As New SqlConnection(SqlConstring)
            con.Open()
            Using sqltrans = con.BeginTransaction()
                Using cmd As New SqlCommand
                    cmd.Connection = con
                    cmd.Transaction = sqltrans
                    cmd.CommandType = CommandType.StoredProcedure
                    ' Committed guards the catch: a failure in the steps after the commit
                    ' (rebalance, log, refill) must not try to roll back a finished transaction.
                    Dim Committed As Boolean = False
                    Try
                        Dim iNumberOfRecordAffected As Integer
                        'START WITH STRORED PROCDURE
                        cmd.Parameters.Clear()
                        cmd.CommandText = "Delete_Vouchaers"
                        cmd.Parameters.Add("@VoucherID", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters(0).Value = CInt(TxtID.Text)
                        iNumberOfRecordAffected = cmd.ExecuteNonQuery()
                        ' An empty MoveID means the voucher has no entry, so only the voucher
                        ' itself is deleted.
                        If MoveID <> "" Then
                            ' When CountGaid is "0", the whole entry is removed. Otherwise only
                            ' this voucher's lines (DocNo, its type) are removed from the shared
                            ' entry.
                            If CountGaid = "0" Then
                                cmd.Parameters.Clear()
                                cmd.CommandText = "Delete_MoveGaid"
                                cmd.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                                cmd.Parameters(0).Value = CInt(MoveID)
                                iNumberOfRecordAffected = cmd.ExecuteNonQuery()
                            Else
                                cmd.Parameters.Clear()
                                cmd.CommandText = "Delete_MoveGaidDetail"
                                cmd.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                                cmd.Parameters.Add("@DocNo ", SqlDbType.Int).Direction = ParameterDirection.Input
                                cmd.Parameters.Add("@GT ", SqlDbType.Int).Direction = ParameterDirection.Input
                                cmd.Parameters(0).Value = CInt(MoveID)
                                cmd.Parameters(1).Value = TxtEntryNo.Text
                                cmd.Parameters(2).Value = KindGaid
                                iNumberOfRecordAffected = cmd.ExecuteNonQuery()
                            End If
                        End If
                        sqltrans.Commit()
                        Committed = True
                        ' Rebalancing runs after the commit, outside the transaction, and only for
                        ' an entry that still holds lines of other documents.
                        If MoveID <> "" Then
                            If CountGaid <> "0" Then
                                ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(MoveID, BranchID)
                            End If
                        End If
                        ' The third argument is 0 for add, 1 for edit and 2 for delete, as the
                        ' other log calls in this file use it. The net amount is logged as the old
                        ' value and 0 as the new one.
                        Clsmain.SaveAllTransferDoc("حذف سند خصم", 34, 2, TxtEntryNo.Text, BranchID, Clsmain.GetDisNo(TxtNet.Text), 0, 2, 0, DTInvoice.Text, "")
                        Clsmain.FILLCOMBOBOXUSER8("AllVouchers", "VoucherCode", "VoucherID", "BranchID", BranchID, "FrmValueVoucher", KindVoucher, CType(LisNo, Object), "", PermissionString)
                        BTNLASTRECORD()
                        Beep()

                    Catch ex As Exception
                        ' A failure before the commit rolls back all the deletes; the error is shown to the user.
                        If Not Committed Then
                            sqltrans.Rollback()
                        End If
                        MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                    End Try
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Builds a one-row table that presents the voucher as a single item, 'Credit Notes Discount',
    ''' with quantity 1. The price is the net amount less its tax; for example, net 115 with tax 15
    ''' gives a price of 100. The tax code is S when ChAddTax is checked and O otherwise. ItemID is
    ''' empty, and InvCountType comes from TxtCountNo.
    ''' </summary>
    Public Function AddData()
        Dim dt As New DataTable
        dt.Columns.Add("CmbItemNameD", GetType(String))
        dt.Columns.Add("Quantity", GetType(Double))
        dt.Columns.Add("Price", GetType(Decimal))
        dt.Columns.Add("DiscountDetails", GetType(Decimal))
        dt.Columns.Add("TaxPerItem", GetType(Double))
        dt.Columns.Add("TaxCode", GetType(String))
        dt.Columns.Add("ItemID", GetType(String))
        dt.Columns.Add("InvCountType", GetType(String))
        Dim dr As DataRow = dt.NewRow()
        dr("CmbItemNameD") = "Credit Notes Discount"
        dr("Quantity") = 1
        dr("Price") = Clsmain.GetDisNo(TxtNet.Text) - Clsmain.GetDisNo(TxtNetTax.Text)
        dr("DiscountDetails") = 0
        dr("TaxPerItem") = TxtPerTax.Text
        If ChAddTax.Checked = True Then
            dr("TaxCode") = "S"
        Else
            dr("TaxCode") = "O"
        End If
        dr("ItemID") = ""
        dr("InvCountType") = TxtCountNo.Text
        dt.Rows.Add(dr)
        Return dt
    End Function

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Editing needs a shown voucher, checked by its entry number.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtEntryNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("GaidEditN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' Editing needs permission 581, or a confirmed PIN, as deleting does.
        If Not ClsPer.HasPermission(PermissionString, 581) Then
            Dim Fr As New FrmConfimPasswordPIN
            Fr.ShowDialog()
            If Fr.P = 0 Then
                Exit Sub
            End If
        End If
        ' X = True makes SaveRecord replace the stored voucher under the same VoucherID.
        X = True
        BtnEnableFalse()
        ' The date and amount before the edit are kept so that SaveRecord can log the old values
        ' against the new ones through SaveAllTransferDoc.
        DateBefer = DTInvoice.Text
        AmountBefer = TxtNet.Text
        RecordBefer = 1
    End Sub

    ''' <summary>
    ''' After confirmation, leaves edit mode without saving and discards the entered values by
    ''' reloading the last voucher in the list, not necessarily the one that was being edited.
    ''' </summary>
    Private Sub BTNUNDORECORD()
        If MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
        End If
    End Sub

    Public Sub BTNFINDRECORD()
        ' Receipts are found in the receipts' list, discount vouchers in theirs; payments have no list.
        If KindVoucher = 0 Then Exit Sub
        ' The report form takes this form's place under the same MDI parent.
        Dim FREP As Form = If(KindVoucher = 1, New FrmReportOfVouchersReceipt, New FrmReportOfVouchersDiscount)
        FREP.MdiParent = Me.MdiParent
        ' Close runs before Show. The report form was already created and given its parent, so it
        ' still opens.
        Me.Close()
        FREP.Show()
    End Sub

    ''' <summary>
    ''' Prints the voucher on screen with the discount voucher report, as FrmPostDocumnets prints
    ''' one (BTNPRINTEDDISCOUNT), and counts the copy in AllVouchers.PrintCopyNo.
    ''' </summary>
    Sub BTNPRINTED()
        ' Any error ends printing silently. If the update fails after the preview has opened, the
        ' copy count is not raised.
        Try
            If TxtID.Text = "" Then Exit Sub
            Dim DS As New DSReport
            ' VouNo is returned a second time under the name VoucherCode, along with every column
            ' of the view, for the one voucher.
            Using Ad As New SqlDataAdapter("Select  VouNo as VoucherCode ,* from ViewAllVouchers_VouchersDetails where VoucherID=@VoucherID", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@VoucherID", TxtID.Text)
                Ad.Fill(DS, "ViewAllVouchers_VouchersDetails")
            End Using
            Dim ReportName As String = ""
            ' English selects the file with the Eng suffix, KindReport followed by Eng.rpt beside
            ' the executable; any other language uses KindReport.rpt.
            If currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\" & KindReport & "Eng.rpt"
            Else
                ReportName = Application.StartupPath & "\" & KindReport & ".rpt"
            End If
            Dim Rep As New Reports.ClsReport
            Call Rep.SetvaluesForReport("", DS, ReportName, "ViewAllVouchers_VouchersDetails")
            Dim FR As New FrmMainReport
            ' The net amount is passed through tafketEng with CurrName and PartCurr.
            Call FR.GetValue(13, Clsmain.tafketEng(Val(Clsmain.GetDisNo(TxtNet.Text)), CurrName, PartCurr), "", "", "")
            FR.Perview = 1
            FR.Show()
            ' The copy count is raised after the preview opens, both in AllVouchers and on screen.
            ' SetThisFormPermissions then re-applies the print lock for users without permission
            ' 791.
            Using cn As New SqlConnection(SqlConstring)
                cn.Open()
                Using cmd As New SqlCommand("Update AllVouchers set PrintCopyNo=isnull(PrintCopyNo,0)+1 where VoucherID=@VoucherID", cn)
                    cmd.Parameters.AddWithValue("@VoucherID", TxtID.Text)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            LblCopyNo.Text = Val(LblCopyNo.Text) + 1
            SetThisFormPermissions()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, focusing that field. The checks are
    ''' a numeric entry number, a valid date, a date inside the financial year, a sub account, a
    ''' selected fund when the form has one, and a positive net amount. An invalid date returns
    ''' False without a message.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True
        If Not IsNumeric(TxtEntryNo.Text) Then
            MessageBox.Show(Clsmain.GetMsg("GaidNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtEntryNo.Focus()
            Return False
        End If
        If Not IsDate(DTInvoice.Text) Then
            DTInvoice.Focus()
            Return False
        End If
        ' The voucher date must lie within the financial year.
        Call CLsYear.GetFinancialYear(FinancialID)
        ' CLsYear must be filled by GetFinancialYear just before this line, so that the bounds
        ' belong to the current FinancialID.
        If DTInvoice.Text > CLsYear.DateEndYear Or DTInvoice.Text < CLsYear.DateStartYear Then
            MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN"))
            DTInvoice.Focus()
            Return False
        End If
        ' The customer or supplier account must be a sub account of the chart.
        If TxtAccountNo.Text = "" OrElse Clsmain.GetEnter4("TreeAccount", "MainOrSub", "AccID", TxtAccountNo.Text) <> "1" Then
            MessageBox.Show(Clsmain.GetMsg("NotInsertAccN"), Clsmain.GetMsg("HeaderRepN"))
            TxtAccountNo.Focus()
            Return False
        End If
        ' A receipt or payment takes its fund's account (FromAccID).
        If CmbFund IsNot Nothing AndAlso Val(If(CmbFund.SelectedValue, "").ToString) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CashFundN"), Clsmain.GetMsg("HeaderRepN"))
            CmbFund.Focus()
            Return False
        End If
        ' GetDisNo turns the displayed net into a number. Zero or a negative amount is rejected.
        If Val(Clsmain.GetDisNo(TxtNet.Text)) <= 0 Then
            MessageBox.Show(Clsmain.GetMsg("AccLessNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtNet.Focus()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Stores the voucher: the header in AllVouchers (FrmValueVoucher KindVoucher) and its one line
    ''' in AllVouchersDetails, in one transaction. In edit mode (X) the stored voucher is deleted and
    ''' written again under the same VoucherID. The discount side (FromAccID) is the company's
    ''' discount account: 17 for a sales document, 18 for a purchase document (MainAccCompany); a
    ''' receipt's or payment's is its fund's account. It is then posted (journal type KindGaid) when
    ''' its type posts as it is saved (MainDataDefault.PostAuto) or its entry is there already.
    ''' </summary>
    Sub SaveRecord()
        ' With nothing chosen, SelectedIndex is -1 and would give 0, so the type is raised to 1.
        Dim TypeDocNo As Integer = CmbTypeDoc.SelectedIndex + 1
        If TypeDocNo < 1 Then TypeDocNo = 1
        Dim FromAcc As String
        If CmbFund Is Nothing Then
            FromAcc = Clsmain.GetEnter4("MainAccCompany", "AccountID", "AccountValue", If(TypeDocNo = 1, "17", "18")).ToString
        Else
            FromAcc = CmbFund.SelectedValue.ToString
        End If
        Dim DateHi As String
        If CalnderID = 0 Then
            DateHi = Clsmain.ConvertDateCalendarH(DTInvoice.Text)
        Else
            DateHi = Clsmain.ConvertDateCalendarG(DTInvoice.Text)
        End If
        Using con As New SqlConnection(SqlConstring)
            con.Open()
            Using sqlTran As SqlTransaction = con.BeginTransaction
                Using cmd As New SqlCommand
                    cmd.Connection = con
                    cmd.Transaction = sqlTran
                    Try
                        ' For an edit, the old voucher is deleted inside the same transaction, so
                        ' a failed insert brings it back on rollback.
                        If X = True Then
                            cmd.CommandType = CommandType.StoredProcedure
                            cmd.CommandText = "Delete_Vouchaers"
                            cmd.Parameters.AddWithValue("@VoucherID", CInt(TxtID.Text))
                            cmd.ExecuteNonQuery()
                        Else
                            ' Numbers are taken again just before inserting, as another user may
                            ' have saved a voucher since New was pressed.
                            TxtID.Text = Clsmain.MaxRecord2("AllVouchers", "VoucherID")
                            TxtEntryNo.Text = Clsmain.MaxRecord8("AllVouchers", "VoucherCode", "BranchID", BranchID, "FinancialID", FinancialID, "FrmValueVoucher", KindVoucher)
                        End If
                        cmd.CommandType = CommandType.Text
                        ' Clearing is needed because the delete branch left @VoucherID on the
                        ' command.
                        cmd.Parameters.Clear()
                        ' Done, ClearanceStatus and UploadGAZT start as 'False' on every save,
                        ' edits included, so an edited voucher is stored as not cleared.
                        cmd.CommandText = "Insert into AllVouchers (VoucherID,VoucherCode,BranchID,UserID,FrmValueVoucher,DateGr,DateHi,DateVoucher,FromAccID,VoucherDetails,Done,VoucherTotal,RefDocNo,RefDocDate,FinancialID,SalesManCode,PrintCopyNo,ClearanceStatus,UploadGAZT,UUID,InvCountType,InvoiceTypeTax) " &
                                          "Values (@VoucherID,@VoucherCode,@BranchID,@UserID,@FrmValueVoucher,@DateGr,@DateHi,@DateVoucher,@FromAccID,@VoucherDetails,'False',@VoucherTotal,@RefDocNo,@RefDocDate,@FinancialID,@SalesManCode,@PrintCopyNo,'False','False',@UUID,@InvCountType,@InvoiceTypeTax)"
                        cmd.Parameters.AddWithValue("@VoucherID", TxtID.Text)
                        cmd.Parameters.AddWithValue("@VoucherCode", TxtEntryNo.Text)
                        cmd.Parameters.AddWithValue("@BranchID", BranchID)
                        cmd.Parameters.AddWithValue("@FrmValueVoucher", KindVoucher)
                        ' An edit keeps the voucher's first user when ChangeUserDoc is set.
                        cmd.Parameters.AddWithValue("@UserID", If(X AndAlso ChangeUserNo = "True", UserOldNo, UserLoginID))
                        cmd.Parameters.AddWithValue("@DateGr", DTInvoice.Text)
                        cmd.Parameters.AddWithValue("@DateHi", DateHi)
                        cmd.Parameters.AddWithValue("@DateVoucher", TxtTime.Text)
                        cmd.Parameters.AddWithValue("@FromAccID", FromAcc)
                        cmd.Parameters.AddWithValue("@VoucherDetails", TxtNote.Text)
                        cmd.Parameters.AddWithValue("@VoucherTotal", Val(Clsmain.GetDisNo(TxtNet.Text)))
                        cmd.Parameters.AddWithValue("@RefDocNo", Val(TxtSalesmanNo.Text))
                        cmd.Parameters.AddWithValue("@RefDocDate", DTSalesman.Text)
                        cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                        cmd.Parameters.AddWithValue("@SalesManCode", Val(If(CmbNameSalesman.SelectedValue, 0).ToString))
                        ' The shown print count is written back, so an edit keeps it, and a new
                        ' voucher stores the 0 set by CLEARDATA.
                        cmd.Parameters.AddWithValue("@PrintCopyNo", Val(LblCopyNo.Text))
                        ' A new voucher always gets a new UUID. An edit keeps the shown one unless
                        ' it is empty.
                        If LblUUID.Text = "" Or Not X Then LblUUID.Text = Guid.NewGuid.ToString
                        cmd.Parameters.AddWithValue("@UUID", LblUUID.Text)
                        cmd.Parameters.AddWithValue("@InvCountType", Val(TxtCountNo.Text))
                        cmd.Parameters.AddWithValue("@InvoiceTypeTax", If(CmbTypeInvoiceVat.SelectedValue, "").ToString)
                        cmd.ExecuteNonQuery()

                        cmd.Parameters.Clear()
                        ' The single detail line carries the counter account (ToAccID), the net
                        ' amount, the type, the cost center and the tax data under the same
                        ' VoucherID.
                        cmd.CommandText = "Insert into AllVouchersDetails (VoucherID,ToAccID,VoucherDescriptions,VoucherAmount,TypeDoc,InvoiceNo,CostCenterID,PerTaxExp,TaxAmountExp,TaxNo,ReferenceNo) " &
                                          "Values (@VoucherID,@ToAccID,@VoucherDescriptions,@VoucherAmount,@TypeDoc,@InvoiceNo,@CostCenterID,@PerTaxExp,@TaxAmountExp,@TaxNo,@ReferenceNo)"
                        cmd.Parameters.AddWithValue("@VoucherID", TxtID.Text)
                        cmd.Parameters.AddWithValue("@ToAccID", TxtAccountNo.Text)
                        cmd.Parameters.AddWithValue("@VoucherDescriptions", TxtNote.Text)
                        cmd.Parameters.AddWithValue("@VoucherAmount", Val(Clsmain.GetDisNo(TxtNet.Text)))
                        cmd.Parameters.AddWithValue("@TypeDoc", TypeDocNo)
                        cmd.Parameters.AddWithValue("@InvoiceNo", Val(TxtInvoiceNo.Text))
                        cmd.Parameters.AddWithValue("@CostCenterID", Val(If(CmbCostCenter.SelectedValue, 0).ToString))
                        cmd.Parameters.AddWithValue("@PerTaxExp", Val(TxtPerTax.Text))
                        cmd.Parameters.AddWithValue("@TaxAmountExp", Val(Clsmain.GetDisNo(TxtNetTax.Text)))
                        cmd.Parameters.AddWithValue("@TaxNo", TxtTaxNo.Text)
                        cmd.Parameters.AddWithValue("@ReferenceNo", TxtRefNo.Text)
                        cmd.ExecuteNonQuery()
                        sqlTran.Commit()
                    Catch ex As Exception
                        sqlTran.Rollback()
                        MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                        Exit Sub
                    End Try
                End Using
            End Using
        End Using
        ' Logging runs only after a successful commit. An edit logs the old and new amounts and
        ' dates taken in BTNEDITRECORD.
        If X = False Then
            Clsmain.SaveAllTransfer("إضافة سند خصم", 34, 0, TxtEntryNo.Text, BranchID)
        Else
            Clsmain.SaveAllTransferDoc("تعديل سند خصم", 34, 1, TxtEntryNo.Text, BranchID, Clsmain.GetDisNo(AmountBefer), Clsmain.GetDisNo(TxtNet.Text), RecordBefer, 1, DateBefer, DTInvoice.Text)
        End If
        ' Posting runs when the type posts on save or an entry already exists for the number, so
        ' an edited voucher that was posted goes through ValdationPostDoc again.
        If Clsmain.GetPostDoc(KindGaid) OrElse Clsmain.DocmentPost(BranchID, FinancialID, TxtEntryNo.Text, KindGaid) <> 0 Then
            ClsPoAcc.ValdationPostDoc(KindGaid, TxtID.Text, Clsmain.GetDisNo(TxtNet.Text), BranchID)
        End If
        ' The edit flag is cleared before browse mode is restored. The list is then refilled, and
        ' the saved voucher is selected by its code and shown.
        X = False
        BTNENABLEDTRUE()
        Clsmain.FILLCOMBOBOXUSER8("AllVouchers", "VoucherCode", "VoucherID", "BranchID", BranchID, "FrmValueVoucher", KindVoucher, LisNo, TxtEntryNo.Text, PermissionString)
        LisNo.Text = TxtEntryNo.Text
        GetInvoiceShow()
        Beep()
    End Sub

End Class
