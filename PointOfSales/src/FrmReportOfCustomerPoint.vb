' Lists loyalty-point customers from the CustomersPoints table in a grid, with a separator row and
' a totals row, and lets the user print the list, export names and mobiles, send SMS messages and
' bulk-update rates. FillGridSearch turns the filter controls into a condition in the shared Sql
' field and copies the mobile and card filters into FilterMobile and FilterCardNo.
' AddFilterParameters binds those two values both for the grid query and for
' UpadteCustomerDiscount, which reuses the same condition so the update reaches the rows of the
' last search. The SMS, export and edit code skip or stop at the two extra rows that ADDTotal
' appends.
Imports Classes
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D

Public Class FrmReportOfCustomerPoint
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Holds the "CustomersPoints" table bound to the grid and handed to the report; each search
    ''' clears and refills it.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlClient.SqlDataAdapter
    Dim cmd As SqlClient.SqlCommandBuilder
    ''' <summary>
    ''' Condition from the last search, without the WHERE keyword; UpadteCustomerDiscount reuses it,
    ''' so changing the filters without searching again leaves the update on the previous condition.
    ''' </summary>
    Dim Sql As String = ""
    ''' <summary>
    ''' Filter values are captured at search time so the bound parameters always match the condition
    ''' held in Sql.
    ''' </summary>
    Dim FilterMobile As String = ""
    Dim FilterCardNo As String = ""


    ''' <summary>
    ''' fillCombox must run before FillGridSearch, because the search reads
    ''' CmbCustomerGroup.SelectedValue.
    ''' </summary>
    Private Sub FrmReportOfCustomerPoint_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CmbType.SelectedIndex = 0
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()

        CmbQtyBalance.SelectedIndex = 0
        fillCombox()
        FillGridSearch()
    End Sub

    Private Sub SetThisFormPermissions()

        ' Only the SMS and rate-edit buttons depend on PermissionString here.
        BtnSendSms.Enabled = ClsPer.HasPermission(PermissionString, 883)
        BtnEditRate.Enabled = ClsPer.HasPermission(PermissionString, 884)


    End Sub
    Public Sub fillCombox()
        Dim groupSql As String = ""
        Dim groupData As New DataSet
        groupSql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=7"
        Clsmain.filldataset(CmbCustomerGroup, groupData, groupSql, "1")
        ' Value 0 is what FillGridSearch treats as "no group filter", since it compares
        ' SelectedValue with "0".
        CmbCustomerGroup.SelectedValue = 0
    End Sub

    Private Sub FillGridSearch()
        ' The wait form is shown and DoEvents lets it paint before the blocking query; it is
        ' closed after the Try, even when the query fails.
        Dim obj As New FrmPleaseWait
        obj.Show()
        Application.DoEvents()
        Try

            ' Starting with PoCustomerNo<>0 lets every later clause begin with And.
            Sql = " PoCustomerNo<>0"
            FilterMobile = TxtMobileCustomer.Text
            FilterCardNo = TxtCardNo.Text
            If TxtMobileCustomer.Text.Trim <> "" Then Sql = Sql & " And PoCustomerMobile =@Mobile"
            If TxtCardNo.Text.Trim <> "" Then Sql = Sql & "  And PoCustomerCardNo  =@CardNo"

            ' Index 0 adds no type clause; index 1 selects PoCustomerType 0 and index 2 selects
            ' PoCustomerType 1.
            If CmbType.SelectedIndex = 0 Then
            ElseIf CmbType.SelectedIndex = 1 Then
                Sql = Sql & "  And PoCustomerType =0"
            ElseIf CmbType.SelectedIndex = 2 Then
                Sql = Sql & "  And PoCustomerType =1"
            End If
            If CmbCustomerGroup.SelectedValue <> "0" Then Sql = Sql & "  And GroupNo = " & CmbCustomerGroup.SelectedValue & ""
            ' Val reads the leading number, so "5%" gives 5 and adds PoRateCash = 5; an empty or
            ' zero box adds no clause.
            If Val(TxtPerCash.Text) <> 0 Then Sql = Sql & "  And PoRateCash = " & Val(TxtPerCash.Text) & ""
            If Val(TxtPerCashBack.Text) <> 0 Then Sql = Sql & "  And PoRateCashBack = " & Val(TxtPerCashBack.Text) & ""
            ' Only the month is used, e.g. any date in March adds MONTH(PoDateBirth)='3', matching
            ' birthdays on any day and year.
            If DtFrom.Checked = True Then Sql = Sql & " And MONTH(PoDateBirth)='" & DtFrom.Value.Month & "' "
            ' Index 1 keeps positive, 2 negative and 3 zero balances, where the balance is opening
            ' plus movement.
            If CmbQtyBalance.SelectedIndex = 1 Then
                Sql = Sql & "  And PoOpenBalance+PoMoveBalance > 0"
            ElseIf CmbQtyBalance.SelectedIndex = 2 Then
                Sql = Sql & "  And PoOpenBalance+PoMoveBalance < 0"
            ElseIf CmbQtyBalance.SelectedIndex = 3 Then
                Sql = Sql & "  And PoOpenBalance+PoMoveBalance = 0"
            End If
            ' Sr numbers rows by ID. CurrentPoint is the DisPoint setting (0 when null) times the
            ' current balance, rounded to 2; e.g. DisPoint 0.5 with opening 100 and movement 20
            ' gives balance 120 and 60 points.
            Ad = New SqlClient.SqlDataAdapter("Select  ROW_NUMBER() OVER(ORDER BY ID) as Sr,PoCustomerNo,PoCustomerName,PoDateCreate,TaxNo,PoCustomerMobile,PoCustomerCardNo,PoRateCash,PoRateCashBack,Round(PoMoveBalance,2) as PoMoveBalance ,Round(PoOpenBalance,2) as PoOpenBalance,Round(PoOpenBalance+PoMoveBalance,2) as PoCurrentBalance,Round(((Select isnull(DisPoint,0) from SettingSystem) * (PoOpenBalance+PoMoveBalance)),2) as CurrentPoint " _
                                              & "from CustomersPoints where " & Sql & " ", SqlConstring)
            AddFilterParameters(Ad.SelectCommand)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Rows are cleared before Fill so results do not pile up across searches.
            Tb.Clear()
            Ad.Fill(Tb, "CustomersPoints")
            DGVINVOICE.DataSource = Tb.Tables("CustomersPoints")
            ' The extra rows are added after binding and appear in the grid because it shows the
            ' table itself; MoveRow runs afterwards so the selection lands on the totals row.
            ADDTotal()
            MoveRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        ' Runs whether the query succeeded or not.
        Clsmain.DBOperation()
        obj.Close()

    End Sub
    Private Sub AddFilterParameters(command As SqlClient.SqlCommand)
        command.Parameters.AddWithValue("@Mobile", FilterMobile)
        command.Parameters.AddWithValue("@CardNo", FilterCardNo)
    End Sub
    ''' <summary>
    ''' Moves the current cell to the last row, normally the totals row; any error is ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE("PoCustomerName", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sums column T with DataTable.Compute, passes the result through Val and rounds to 2 places,
    ''' e.g. 10.126 and 4 give 14.13; any failure returns 0. The separator row holds zeros, so it
    ''' does not change the sums taken before the totals row is added.
    ''' </summary>
    Function SumTotal(T As String)
        Try
            SumTotal = Math.Round(Val(Tb.Tables("CustomersPoints").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            SumTotal = 0
        End Try
    End Function
    Private Sub ADDTotal()
        Try
            ' Separator row: "=" text in text columns and zeros in numeric ones.
            ' ExportMobileCustomer stops when it meets its mobile text "===========".
            Dim row = Tb.Tables("CustomersPoints").NewRow
            row("PoCustomerName") = "=============="
            row("PoCustomerMobile") = "==========="
            row("PoCustomerCardNo") = "======="
            row("TaxNo") = "=========="
            row("PoDateCreate") = "========"
            row("PoOpenBalance") = 0
            row("PoMoveBalance") = 0
            row("CurrentPoint") = 0
            row("PoCurrentBalance") = 0
            Tb.Tables("CustomersPoints").Rows.Add(row)
            ' Totals row: the label comes from GetMsg, and only the four balance and point columns
            ' are filled.
            row = Tb.Tables("CustomersPoints").NewRow
            row("PoCustomerName") = Clsmain.GetMsg("TotalN")
            row("PoOpenBalance") = SumTotal("PoOpenBalance")
            row("PoMoveBalance") = SumTotal("PoMoveBalance")
            row("CurrentPoint") = SumTotal("CurrentPoint")
            row("PoCurrentBalance") = SumTotal("PoCurrentBalance")
            Tb.Tables("CustomersPoints").Rows.Add(row)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F7 searches and F4 prints, each only when its button is enabled; Escape closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                Call FillGridSearch()
            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                Call BTNPRINTED()
            End If
        End If
        If keyData = Keys.Escape Then

            Close()
        End If

    End Function

    ''' <summary>
    ''' Opens the movement form for the card number of the current row; errors, such as a row
    ''' without a card value, are swallowed.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            Dim FrmMovCust As New FrmMovementCustomerPoint
            FrmMovCust.MdiParent = MdiParent
            FrmMovCust.CardNo = DGVINVOICE.CurrentRow.Cells("PoCustomerCardNo").Value
            FrmMovCust.Show()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Handling DataError stops the grid from showing its default error dialog for cell format
    ''' errors.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        Call FillGridSearch()

    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Call BTNPRINTED()

    End Sub


    ''' <summary>
    ''' Chooses the report file by currentLanguage; for any other language the path stays empty. The
    ''' whole dataset is passed, separator and totals rows included.
    ''' </summary>
    Function BTNPRINTED()
        Try

            If DGVINVOICE.Rows.Count > 0 Then

                Dim FileReport As String = ""
                If currentLanguage = "ar-Sa" Then
                    FileReport = Application.StartupPath & "\CustomerDataPoint.rpt"
                ElseIf currentLanguage = "en-Us" Then
                    FileReport = Application.StartupPath & "\CustomerDataPointEng.rpt"
                End If
                Dim CrReport As New Reports.ClsReport
                Call CrReport.SetvaluesForReport("", Tb, FileReport, "CustomersPoints")
                Dim ShowReport As New Reports.FrmMainReport
                ShowReport.Show()


            End If
        Catch ex As Exception

        End Try

    End Function

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    ''' <summary>
    ''' Allows digits, Enter (13), backspace (8) and character code 0 in the card and mobile boxes.
    ''' </summary>
    Private Sub TxtCardNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCardNo.KeyPress, TxtMobileCustomer.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then e.Handled = True

    End Sub
    ''' <summary>
    ''' Requires more than two grid rows, that is, at least one customer besides the separator and
    ''' totals rows. The text typed in FrmEnterMsg is sent to every row that has a mobile and a
    ''' positive balance. The totals row has no mobile, and the separator has a zero balance, so
    ''' both are skipped. The success and failure counts are shown, then the text is saved.
    ''' </summary>
    Public Sub BtnSendSmsCustomer()
        Dim Type As String
        Type = Clsmain.GetEnter2("SMSSettings", "TypeID")
        Dim JD As Integer = 0
        Dim JN As Integer = 0
        If DGVINVOICE.Rows.Count - 2 > 0 Then
            If Clsmain.ConnectToInternet Then

                Dim FrmEnter As New Classes.FrmEnterMsg
                FrmEnter.TyMSG = "P"
                FrmEnter.ShowDialog()
                Dim MSGL As String = FrmEnter.MSGL
                If MSGL = "" Then Exit Sub
                Dim MsgCust As String = ""
                For Each MMR As DataGridViewRow In DGVINVOICE.Rows
                    If MMR.IsNewRow = False Then

                        If MMR.Cells("PoCustomerMobile").Value.ToString <> "" Then
                            If Val(MMR.Cells("PoCurrentBalance").Value.ToString) > 0 Then


                                ' Appends fixed labels with CurrentPoint and PoCurrentBalance
                                ' rounded to whole numbers.
                                MsgCust = MSGL & vbCrLf & " إجمال عدد النقاط : " & Math.Round(Val(MMR.Cells("CurrentPoint").Value.ToString), 0) & " نقطة " & vbCrLf & " إجمال قيمة النقاط : " & Math.Round(Val(MMR.Cells("PoCurrentBalance").Value.ToString), 0) & " ريـال "
                                Dim SendCust As String = Clsmain.SendMobile(Clsmain.CheckMobileCustomer(MMR.Cells("PoCustomerMobile").Value.ToString), MsgCust, "C")
                                ' The success reply depends on the SMS type: "1" for type "0", and
                                ' "100" for types "2" and "4"; with any other type a send is
                                ' counted as neither success nor failure.
                                If Type = "0" Then
                                    If SendCust = "1" Then
                                        JD += 1
                                    Else
                                        JN += 1
                                    End If
                                ElseIf Type = "2" Or Type = "4" Then
                                    If SendCust = "100" Then
                                        JD += 1
                                    Else
                                        JN += 1
                                    End If
                                End If
                            End If
                        End If
                    End If

                Next
                MessageBox.Show(Clsmain.GetMsg("DoneSendSMS") & " = " & JD & vbCr & Clsmain.GetMsg("NoDoneSendSMS") & " = " & JN, Clsmain.GetMsg("HeaderRepN"))
                SaveLetterSMS(MSGL)
            Else
                MessageBox.Show(Clsmain.GetMsg("InterntNotfoundN"), Clsmain.GetMsg("HeaderRepN"))
            End If

        End If
    End Sub
    ''' <summary>
    ''' Stores the last message under the current user's "LastLetterPoint" setting.
    ''' </summary>
    Public Sub SaveLetterSMS(MSG As String)
        Clsmain.SetCommCurrentUserVar(Clsmain.GetApplicationName, "LastLetterPoint", MSG)
    End Sub
    Private Sub ExportMobile_Click(sender As Object, e As EventArgs) Handles ExportMobile.Click
        ExportMobileCustomer()

    End Sub
    ''' <summary>
    ''' Writes one "name,mobile" line per customer to MobileCustomerPoint.txt in the chosen folder,
    ''' replacing any existing file.
    ''' </summary>
    Public Sub ExportMobileCustomer()

        If DGVINVOICE.RowCount = 0 Then
            Exit Sub
        End If
        Dim folderDialog As New FolderBrowserDialog
        folderDialog.Description = Clsmain.GetMsg("SelectfolderN")

        If folderDialog.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        Dim filePath As String = System.IO.Path.Combine(folderDialog.SelectedPath, "MobileCustomerPoint.txt")
        Dim originalCursor As Cursor = Me.Cursor
        Try
            Me.Cursor = Cursors.WaitCursor

            Using writer As New System.IO.StreamWriter(filePath, False)
                For Each row As DataGridViewRow In DGVINVOICE.Rows
                    If row.IsNewRow Then Continue For
                    Dim custMobile As String = Convert.ToString(row.Cells("PoCustomerMobile").Value)
                    If custMobile = "" Then Continue For
                    ' The separator marks the end of the customer rows, so stopping here also
                    ' leaves out the totals row.
                    If custMobile = "===========" Then Exit For
                    writer.WriteLine(Convert.ToString(row.Cells("PoCustomerName").Value) & "," & custMobile)
                Next
            End Using

            MessageBox.Show(Clsmain.GetMsg("FinishedExport"), Clsmain.GetMsg("HeaderRepN"))
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        Finally
            Me.Cursor = originalCursor
        End Try
    End Sub


    ''' <summary>
    ''' Accepts digits, '.', backspace and '%'; Val later ignores everything from the '%' onward.
    ''' </summary>
    Private Sub TxtPerCash_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPerCash.KeyPress, TxtPerCashBack.KeyPress
        Select Case Asc(e.KeyChar)
            Case 48 To 57 '(0-9)
            Case 46, 8 '(.)
            Case 37 '(%)
            Case Else : e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Values above 100 reset to 0; other values are normalised through Val and rounding, e.g.
    ''' "150" becomes 0 and "7.5%" becomes 7.5.
    ''' </summary>
    Private Sub TxtPerCash_Leave(sender As Object, e As EventArgs) Handles TxtPerCash.Leave
        If Val(TxtPerCash.Text) > 100 Then
            TxtPerCash.Text = 0
        Else
            TxtPerCash.Text = Math.Round(Val(TxtPerCash.Text), 2)
        End If

    End Sub
    Private Sub TxtPerCashBack_Leave(sender As Object, e As EventArgs) Handles TxtPerCashBack.Leave
        If Val(TxtPerCashBack.Text) > 100 Then
            TxtPerCashBack.Text = 0
        Else
            TxtPerCashBack.Text = Math.Round(Val(TxtPerCashBack.Text), 2)
        End If

    End Sub

    Private Sub TxtPerCash_TextChanged(sender As Object, e As EventArgs) Handles TxtPerCash.TextChanged

    End Sub

    Private Sub BtnSendSms_Click(sender As Object, e As EventArgs) Handles BtnSendSms.Click
        Call BtnSendSmsCustomer()
    End Sub

    Private Sub BtnEditRate_Click(sender As Object, e As EventArgs) Handles BtnEditRate.Click
        Call BtnEditDiscountCustomer()

    End Sub
    ''' <summary>
    ''' Needs at least one customer row. TypeSave holds the SET clause built in the edit form; an
    ''' empty value means nothing is updated, otherwise the grid is reloaded to show the new rates.
    ''' </summary>
    Public Sub BtnEditDiscountCustomer()
        If DGVINVOICE.Rows.Count - 2 > 0 Then
            Dim Frm As New FrmCustomersPointEditDiscount
            Frm.ShowDialog()
            Dim FB = Frm.TypeSave
            If FB <> "" Then
                Call UpadteCustomerDiscount(FB)
                Call FillGridSearch()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Updates every row that matches the last search condition in Sql, binding the same mobile and
    ''' card parameters. TypeUpdateFileds is inserted as the SET clause exactly as received.
    ''' </summary>
    Public Sub UpadteCustomerDiscount(TypeUpdateFileds As String)
        Try
            Using Sqlconnaction As New SqlClient.SqlConnection
            Sqlconnaction.ConnectionString = SqlConstring
            If Sqlconnaction.State = ConnectionState.Closed Then Sqlconnaction.Open()

            Using cmd As New SqlClient.SqlCommand
            cmd.Connection = Sqlconnaction
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Clear()
            AddFilterParameters(cmd)
            cmd.CommandText = "Update CustomersPoints Set " & TypeUpdateFileds & " Where " & Sql & ""
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Sqlconnaction.Close()
            End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

    End Sub


End Class
