Imports System.Data.SqlClient
''' <summary>
''' Lists customer coupons from CustomerCoupon using optional filters, prints the listed rows as a
''' report, and can send an SMS to customers chosen through a search dialog.
''' </summary>
Public Class FrmReportOfCustomerCoupon
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    ''' <summary>
    ''' Holds the last search result. BTNPRINTED passes this same DataSet to the report, so printing
    ''' shows whatever the grid last loaded.
    ''' </summary>
    Dim Tb As New DataSet
    ''' <summary>
    ''' Holds the SMS recipients. It is cleared and refilled each time BtnSendSMSCopoun runs.
    ''' </summary>
    Dim TbSMS As New DataTable
    ''' <summary>
    ''' Shared by the grid search and the SMS recipient query; each one replaces it with a new
    ''' adapter.
    ''' </summary>
    Dim Ad As SqlClient.SqlDataAdapter
    Dim cmd As SqlClient.SqlCommandBuilder

    Private Sub FrmReportOfCustomerCoupon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' SetThisFormPermissions reads PermissionString later, from the Shown handler, so it must
        ' be loaded here first.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        DTFrom.Text = Clsmain.GetSetting("D")
        ' Index 0 adds no TypeCoupon condition in FillGridSearch, so coupons of both types are
        ' listed.
        CmbTypeInvoice.SelectedIndex = 0
        ' Any language other than "en-Us" gets the Arabic caption on the send button column.
        If currentLanguage = "en-Us" Then
            DGVINVOICE.Columns("BtnSendSMS").HeaderText = "Send"
            CType(DGVINVOICE.Columns("BtnSendSMS"), DataGridViewButtonColumn).Text = "Send"
        Else
            DGVINVOICE.Columns("BtnSendSMS").HeaderText = "إرسال"
            CType(DGVINVOICE.Columns("BtnSendSMS"), DataGridViewButtonColumn).Text = "إرسال"

        End If
    End Sub
    ''' <summary>
    ''' The F7 and F4 shortcuts in ProcessCmdKey check these Enabled flags, so the permission codes
    ''' also govern the keys.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnShow.Enabled = ClsPer.HasPermission(PermissionString, 937)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 938)
    End Sub
    Private Sub FillGridSearch()
        Dim FrmP As New Classes.FrmPleaseWait
        FrmP.Show()
        Application.DoEvents()
        Try
            Dim sqlsearch As String = ""
            ' With From 5 and To 9 this gives InvoiceID BETWEEN 5 AND 9. With only From it matches
            ' 5 exactly. With only To, invoice number is not filtered.
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                sqlsearch = "And InvoiceID  BETWEEN @FromNo AND @ToNo"
            ElseIf TxtFromNo.Text <> "" Then
                sqlsearch = "And InvoiceID  = @FromNo"
            End If
            ' "/  /" is the empty text of the masked date boxes; the date range applies only when
            ' both dates are filled.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                sqlsearch = sqlsearch & " And DateFromGr  BETWEEN @DateFrom AND @DateTo"
            End If
            If TxtNote.Text <> "" Then
                ' The server builds the pattern around @Note, so any CouponCode containing the
                ' typed text matches.
                sqlsearch = sqlsearch & "  And CouponCode like N'%' + @Note + N'%'"
            End If
            ' Index 1 keeps TypeCoupon 0, index 2 keeps TypeCoupon 1, and index 0 keeps both.
            If CmbTypeInvoice.SelectedIndex = 1 Then
                sqlsearch = sqlsearch & "  And TypeCoupon = 0"
            ElseIf CmbTypeInvoice.SelectedIndex = 2 Then
                sqlsearch = sqlsearch & "  And TypeCoupon = 1"
            End If
            ' "BranchID >0" is always true here and lets every optional clause begin with "And".
            ' The Type column shows the localized percentage label when TypeCoupon is 0 and the
            ' amount label otherwise. Sr numbers rows in InvoiceID order.
            Ad = New SqlClient.SqlDataAdapter("Select ROW_NUMBER() OVER(ORDER BY InvoiceID) as Sr,InvoiceID,DateFromGr,DateToGr,TypeCoupon,Case when TypeCoupon =0 then @DisPer else @DisAmount End Type ,CouponCode,CouponCountNo from CustomerCoupon where BranchID >0 " & sqlsearch & " ", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@DisPer", CStr(Clsmain.GetMsg("DisPer")))
            Ad.SelectCommand.Parameters.AddWithValue("@DisAmount", CStr(Clsmain.GetMsg("DisAmount")))
            ' All parameters are added on every search, whether or not sqlsearch references them.
            Ad.SelectCommand.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@Note", TxtNote.Text)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clearing first stops Fill from adding the new rows to the previous result.
            Tb.Clear()
            Ad.Fill(Tb, "CustomerCoupon")
            DGVINVOICE.DataSource = Tb.Tables("CustomerCoupon")
            MoveRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        ' Runs after both success and failure, before the wait form is closed.
        Clsmain.DBOperation()
        FrmP.Close()
    End Sub
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                ' Selecting the InvoiceID cell of the last row scrolls the grid to the highest
                ' invoice.
                DGVINVOICE.CurrentCell = DGVINVOICE.Item("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F7 and F4 act only while the matching button is enabled, and Escape closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                FillGridSearch()
            Else
                Exit Function
            End If
        End If

        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
                Exit Function
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If

    End Function
    ''' <summary>
    ''' Compares names case-insensitively and shows and raises the first matching MDI child. It
    ''' returns whether one was found.
    ''' </summary>
    Private Function NOtOpen(ByVal frm As String) As Boolean
        Dim iExists As Boolean = False
        For Each f As Form In Me.MdiChildren
            If (UCase(f.Name) = UCase(frm)) Then
                iExists = True
                f.Show()
                f.BringToFront()
                Exit For
            End If
        Next
        Return iExists
    End Function

    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick

        Try
            ' Clicks on the header row arrive with RowIndex -1 and are ignored.
            If e.RowIndex < 0 Then
                Exit Sub
            End If

            ' Only the button column sends. The check reads CurrentRow, which the click has
            ' already moved to the clicked row.
            If e.ColumnIndex = DGVINVOICE.Columns("BtnSendSMS").Index Then
                If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString <> "" Then
                    BtnSendSMSCopoun()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The recipient list comes from the WHERE text returned by the customer search dialog, not
    ''' from the clicked coupon row. An empty SqlSearch means the dialog gave no criteria, and
    ''' nothing is sent.
    ''' </summary>
    Public Sub BtnSendSMSCopoun()
        Try
            Dim Frm As New FrmCustomersPointSearch
            Frm.ShowDialog()
            If Frm.SqlSearch = "" Then Exit Sub
            Ad = New SqlClient.SqlDataAdapter("Select  PoCustomerCardNo,PoCustomerMobile from CustomersPoints where " & Frm.SqlSearch & "", SqlConstring)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            TbSMS.Clear()
            Ad.Fill(TbSMS)
            ' With no matching customers it stops without a message.
            If TbSMS.Rows.Count = 0 Then Exit Sub

            ' The SMS provider type decides the success code: type "0" expects "1", and types "2"
            ' or "4" expect "100". Other types count a send as neither done nor failed.
            Dim TypeSettingSMS As String = Clsmain.GetEnter2("SMSSettings", "TypeID")
            Dim CountDone As Integer = 0
            Dim CountNoDone As Integer = 0
            If Clsmain.ConnectToInternet = True Then
                Dim FrmM As New Classes.FrmEnterMsg
                FrmM.TyMSG = "C"
                FrmM.ShowDialog()
                Dim MSGletter As String = FrmM.MSGL
                ' An empty message from the entry form cancels the whole send.
                If MSGletter = "" Then
                    Exit Sub
                End If
                For I As Integer = 0 To TbSMS.Rows.Count - 1
                    ' Rows with a blank mobile are skipped and are not counted.
                    If TbSMS.Rows(I).Item("PoCustomerMobile").ToString <> "" Then
                        Dim MobileRespon As String = Clsmain.SendMobile(Clsmain.CheckMobileCustomer(TbSMS.Rows(I).Item("PoCustomerMobile").ToString), MSGletter, "C")
                        If TypeSettingSMS = "0" Then
                            If MobileRespon = "1" Then
                                CountDone = CountDone + 1
                            Else
                                CountNoDone = CountNoDone + 1
                            End If
                        ElseIf TypeSettingSMS = "2" Or TypeSettingSMS = "4" Then
                            If MobileRespon = "100" Then
                                CountDone = CountDone + 1
                            Else
                                CountNoDone = CountNoDone + 1
                            End If
                        End If
                    End If
                Next
                ' Example: three customers, one with a blank mobile, under type "0" with responses
                ' "1" and "0". The result shows done = 1 and not done = 1.
                MessageBox.Show(Clsmain.GetMsg("DoneSendSMS") & " = " & CountDone & Chr(13) & Clsmain.GetMsg("NoDoneSendSMS") & " = " & CountNoDone, Clsmain.GetMsg("HeaderRepN"))
                ' Saves the sent text as LastLetterCoupon for the current user after the loop
                ' finishes.
                Call Clsmain.SetCommCurrentUserVar(Clsmain.GetApplicationName, "LastLetterCoupon", MSGletter)
            Else
                MessageBox.Show(Clsmain.GetMsg("InterntNotfoundN"), Clsmain.GetMsg("HeaderRepN"))
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub


    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            ' Opens the coupon form for the selected InvoiceID as a child of this form's MDI
            ' parent.
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString <> "" Then
                Dim Frm As New FrmCustomerCoupon
                Frm.GetTypeAddj(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString)
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handling DataError keeps the grid's default error dialog from appearing for cell formatting
    ''' failures.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click

        FillGridSearch()
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Uses the report file that matches the language, and TitleReport stays empty. For a language
    ''' that is neither "ar-Sa" nor "en-Us", PathReport remains empty.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim TitleReport As String = ""
            Dim PathReport As String = ""
            Dim SelectionString As String = ""

            If currentLanguage = "ar-Sa" Then
                PathReport = Application.StartupPath & "\ReportOfCustomerCoupon.rpt"
                SelectionString = "كشف عروض قسائم الخصم من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                PathReport = Application.StartupPath & "\ReportOfCustomerCouponEng.rpt"
                SelectionString = "Report Of Special Customer Coupon From Date : " & DTFrom.Text & " Date To : " & DTTo.Text & ""
            End If
            Dim ObjRpt As New Reports.ClsReport
            ' Hands over the DataSet last filled by FillGridSearch, under the same
            ' "CustomerCoupon" table name.
            ObjRpt.SetvaluesForReport(TitleReport, Tb, PathReport, "CustomerCoupon")
            Dim Frm As New Reports.FrmMainReport
            Frm.GetValue(2, SelectionString, "", "", "")
            Frm.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function

    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress
        ' Lets through Enter (13), null (0), Backspace (8) and digits, and blocks every other key
        ' in both invoice number boxes.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The first search runs before permissions are applied, so the initial list loads even when
    ''' BtnShow ends up disabled.
    ''' </summary>
    Private Sub FrmReportOfCustomerCoupon_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FillGridSearch()
        SetThisFormPermissions()
    End Sub
End Class
