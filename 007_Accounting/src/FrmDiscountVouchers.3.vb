Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports BasicData.ClsBasicData
Imports System.Drawing.Printing
Imports Classes

Partial Public Class FrmDiscountVouchers
    Inherits System.Windows.Forms.Form

#Region "Navigation Buttons"
    Private Sub BTNLASTRECORD()
        ' On an empty list this sets SelectedIndex to -1, which clears the selection.
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub
    Private Sub RecordCount()
        Try
            Dim TotalRecordNo As Integer
            Dim CurRecordNo As Integer
            Dim HasPrevious As Boolean = False
            Dim HasNext As Boolean = False
            TotalRecordNo = LisNo.Items.Count
            ' With no selection this gives 0, so the label reads 0 of the total.
            CurRecordNo = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") & CurRecordNo.ToString & Clsmain.GetMsg("ToN") & TotalRecordNo.ToString
            If LisNo.SelectedIndex > 0 Then
                HasPrevious = True
            End If
            ' On an empty list the index is -1 and Count - 1 is -1, so every navigation button
            ' ends up disabled.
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
#End Region

#Region "Form Permission Control"
    Private Sub SetThisFormPermissions()
        Dim ClsPermissions As New ClsPermissions
        BtnNew.Enabled = ClsPermissions.HasPermission(PermissionString, 314)
        BtnEdit.Enabled = ClsPermissions.HasPermission(PermissionString, 315)
        BtnDelete.Enabled = ClsPermissions.HasPermission(PermissionString, 316)
        BtnPrint.Enabled = ClsPermissions.HasPermission(PermissionString, 317)
        BtnArchive.Enabled = ClsPermissions.HasPermission(PermissionString, 695)
        BtnFind.Enabled = ClsPermissions.HasPermission(PermissionString, 318)
        ' Without permission 791, a voucher can be printed only while its copy count is 0.
        If Not ClsPermissions.HasPermission(PermissionString, 791) Then
            If Val(LblCopyNo.Text) > 0 Then ' عدد مرات الطباعة
                BtnPrint.Enabled = False
            End If
        End If
    End Sub
#End Region

    Public Function GetTypeAddj(Addj As String, DocNo As String)
        adjuR = Addj
        DocNoR = DocNo
    End Function

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' Check if the message is a keydown event
        If msg.Msg = 256 OrElse msg.Msg = 260 Then ' WM_KEYDOWN or WM_SYSKEYDOWN
            Select Case keyData
                Case Keys.F2
                    If BtnNew.Enabled Then
                        NEWRECORD()
                    End If
                    ' Handled keys return True even when their button is disabled, so the key
                    ' never reaches the focused control. F9 and F10 fall through to the base
                    ' handler.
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
                Case Keys.Escape
                    If BtnSave.Enabled = True Or BtnExit.Enabled Then
                        ' Escape also closes the form while a record is being edited (Save
                        ' enabled).
                        Me.Close()
                    End If
                    Return True
                Case Keys.F9

                Case Keys.F10


            End Select
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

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
        ' Must run after the buttons are enabled above, so it can disable the ones the user lacks
        ' permission for.
        SetThisFormPermissions()
        TxtTime.Enabled = False
        ' The entry number stays read-only even though the recursive pass above only changes
        ' Enabled.
        TxtEntryNo.ReadOnly = True
        Panel2.Enabled = False
        BtnBrowseAcc.Enabled = False
        BtnBrowse.Enabled = False
    End Sub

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
        ' All text and combo boxes are enabled first; the lines below then re-restrict the time,
        ' the date and the fixed salesman and cost center.
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        'SET YOUR NAVIGATION BUTTON RULES'
        TxtAccountNo.NoSearch = False
        DTInvoice.Enabled = (ClsPer.HasPermission(PermissionString, 697))
        TxtTime.Enabled = False
        Panel2.Enabled = True
        If BtnSave.Enabled = True Then
            ' A nonzero SalesmanPosID forces that salesman and locks the combo.
            If SalesmanPosID <> "0" Then
                CmbNameSalesman.SelectedValue = (SalesmanPosID)
                CmbNameSalesman.Enabled = False
            End If
        End If
        If CostCenterPosID <> "0" Then
            ' X is False for a new record, so only new records get the preset cost center. A
            ' loaded record keeps its own.
            If Not X Then
                CmbCostCenter.SelectedValue = CostCenterPosID
            End If
            CmbCostCenter.Enabled = False
            ' Account browsing is blocked while the cost center is fixed.
            BtnBrowseAcc.Enabled = False
        Else
            If Not X Then
                CmbCostCenter.SelectedValue() = 0
            End If
        End If
    End Sub

    Public Sub EnableFalseTextBox(ByVal root As Control) ' CONVERT ALL TEXTBOX TO ENABLE FALSE 
        ' Recurses first so that controls inside panels and group boxes are reached as well.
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

    Public Sub PostDone()
        LblCountNo.Text = 2
        Dim TODATY As String = Format(Now, "yyyy/MM/dd")
        Dim DateDocAdd As String = Format(DateAdd(DateInterval.Day, CInt(PostDayNo), CType(DTInvoice.Text, Date)), "yyy/MM/dd")
        ' Both dates are formatted year-first with zero padding, so comparing them as strings
        ' gives date order. For example, with PostDayNo = 3, edit and delete lock from the fourth
        ' day after the invoice date.
        If TODATY > DateDocAdd Then
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
        ' Permission 342 skips the posted-entry lock. Without it, any nonzero posting for type 17
        ' blocks edit and delete.
        If Not ClsPer.HasPermission(PermissionString, 342) Then
            If Clsmain.DocmentPost(BranchID, FinancialID, TxtEntryNo.Text, 17) <> 0 Then
                BtnEdit.Enabled = False
                BtnDelete.Enabled = False
            End If
        End If
        ' Pink means delete is still allowed, khaki means only edit is, and green-yellow means
        ' neither is.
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

    Private Sub NEWRECORD()
        Try
            X = False
            CLEARDATA()
            ' Clears the form fields first, then the rows in Tb.
            Tb.Clear()
            ' VoucherID is taken across all AllVouchers rows. VoucherCode is taken within this
            ' branch, financial year and FrmValueVoucher 2.
            TxtID.Text = Clsmain.MaxRecord2("AllVouchers", "VoucherID")
            TxtEntryNo.Text = Clsmain.MaxRecord8("AllVouchers", "VoucherCode", "BranchID", BranchID, "FinancialID", FinancialID, "FrmValueVoucher", 2)
            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            DTSalesman.Text = Format(Now, "yyyy/MM/dd")
            BtnEnableFalse()
            TxtID.Focus()
            TxtBalanceFrom.Text = 0
            TxtEntryNo.SelectAll()
            ChAddTax.Checked = False
            CmbTypeDoc.SelectedIndex = 0
            TypeDoc()
            ' Must follow the entry number assignment, because PostGaid does nothing while
            ' TxtEntryNo is empty.
            PostGaid(UserLoginID)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub PostGaid(ByVal UserIDR As String)
        Try
            ' With no entry number, the title, labels and Gaid browse button are left unchanged.
            If TxtEntryNo.Text = "" Then
            Else
                Dim DocmentPost As String = Clsmain.DocmentPost(BranchID, FinancialID, TxtEntryNo.Text, 17)
                ' The posting value is a string compared numerically here; "0" means the voucher
                ' is not posted.
                If DocmentPost <> CDbl(0) Then
                    Me.Text = Clsmain.GetMsg("VochersDiscount") & " | " & Clsmain.GetMsg("PostVochers") & " : " & DocmentPost & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = True
                Else
                    Me.Text = Clsmain.GetMsg("VochersDiscount") & " | " & Clsmain.GetMsg("NotPostVochers") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = False
                End If
                LblGaidNo.Text = DocmentPost
                LblUserNo.Text = UserIDR
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub CLEARDATA()
        ' Only direct children of the form are cleared, not controls inside containers.
        ' TxtAccountNo is cleared explicitly below.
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

    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            SaveRecord()
        End If
    End Sub

    Private Sub DELETERECORDmESSGE()
        If TxtID.Text <> "" Then
            ' Vouchers that are both cleared and uploaded cannot be deleted, and the user is told
            ' why.
            If Clsmain.MaxAccount("Select Count(*) from AllVouchers Where FrmValueVoucher=2 and BranchID=" & BranchID & " and VoucherCode=" & Val(TxtEntryNo.Text) & " and ClearanceStatus='True' and UploadGAZT='True'") > 0 Then
                MessageBox.Show(Clsmain.GetMsg("ApprovedZacat"), Clsmain.GetMsg("HeaderRepN"))
                Return
            Else
                If MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                    ' Users without permission 581 must pass the PIN dialog. When Fr.P is 0
                    ' nothing is deleted.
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
    ''' Looks up the ledger entry and its line count before the connection opens, so both reads
    ''' happen outside the transaction that follows.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim MoveID As String = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtEntryNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 17).ToString
        Dim CountGaid As String = CStr(Clsmain.GetCountGaid(MoveID, BranchID, FinancialID, TxtEntryNo.Text, 17))
        Using con As New SqlConnection(SqlConstring)
            con.Open()
            Using sqltrans = con.BeginTransaction()
                Using cmd As New SqlCommand
                    cmd.Connection = con
                    cmd.Transaction = sqltrans
                    cmd.CommandType = CommandType.StoredProcedure
                    Try
                        Dim iNumberOfRecordAffected As Integer
                        'START WITH STRORED PROCDURE
                        cmd.Parameters.Clear()
                        cmd.CommandText = "Delete_Vouchaers"
                        cmd.Parameters.Add("@VoucherID", SqlDbType.Int).Direction = ParameterDirection.Input
                        cmd.Parameters(0).Value = CInt(TxtID.Text)
                        iNumberOfRecordAffected = cmd.ExecuteNonQuery()
                        ' An empty MoveID means the voucher has no ledger entry. Only the voucher
                        ' row is deleted in that case.
                        If MoveID <> "" Then
                            ' When CountGaid is "0", the whole entry is removed. Otherwise only
                            ' this voucher's lines (DocNo, type 17) are removed from the shared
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
                                cmd.Parameters(2).Value = 17
                                iNumberOfRecordAffected = cmd.ExecuteNonQuery()
                            End If
                        End If
                        ' The debit/credit recalculation below runs after Commit, so it is not
                        ' part of the transaction. If it fails, the deletes stay in place.
                        sqltrans.Commit()
                        If MoveID <> "" Then
                            If CountGaid <> "0" Then
                                ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(MoveID, BranchID)
                            End If
                        End If
                        ' The transfer log and list refresh run only after a successful commit.
                        Clsmain.SaveAllTransferDoc("حذف سند خصم", 34, 2, TxtEntryNo.Text, BranchID, Clsmain.GetDisNo(TxtNet.Text), 0, 2, 0, DTInvoice.Text, "")
                        Clsmain.FILLCOMBOBOXUSER8("AllVouchers", "VoucherCode", "VoucherID", "BranchID", BranchID, "FrmValueVoucher", "2", CType(LisNo, Object), "", PermissionString)
                        BTNLASTRECORD()
                        Beep()

                    Catch ex As Exception
                        ' Any failure rolls back all the deletes and shows no message to the user.
                        sqltrans.Rollback()
                    End Try
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Builds a one-row table holding the single discount line for this voucher; ItemID is left
    ''' empty.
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
        ' Quantity 1 with no discount makes the line total equal to Price.
        dr("Quantity") = 1
        ' Price is net minus tax, so it is the pre-tax amount. For example, net 115 with tax 15
        ' gives a price of 100.
        dr("Price") = Clsmain.GetDisNo(TxtNet.Text) - Clsmain.GetDisNo(TxtNetTax.Text)
        dr("DiscountDetails") = 0
        dr("TaxPerItem") = TxtPerTax.Text
        ' Tax code "S" when tax is added, otherwise "O".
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

End Class
