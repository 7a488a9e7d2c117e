' Builds a cashier payment summary for the current branch and shows it in a grid, then can print
' it and email it. FillGrid calls SumTotalInvoice, which runs three aggregate queries (cash sales
' and returns, booking entries, credit sales) under the same user, salesman, cost-center and date
' filters and stores the totals in the form's string fields. FillGrid then turns those fields into
' labelled rows of the PaymentCashier table in Tb. SUMTotal adds up those rows for the final line.
' Printing and email both read that last result, Tb and the grid, rather than querying again, so
' FillGrid must run first.
Imports System.Data.SqlClient

Public Class FrmReportOfSalesInvoicesTotalPayment
    '   Run F4 Print
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    ''' <summary>
    ''' Tb is shared by FillGrid, SUMTotal and BTNPRINTEDC, and its PaymentCashier table is the
    ''' grid's data source. It keeps the last result until the next FillGrid.
    ''' </summary>
    Dim Tb As New DataSet, Ad As SqlDataAdapter, cmd As SqlCommandBuilder
    ''' <summary>
    ''' These fields carry the totals from SumTotalInvoice to FillGrid. They hold numbers as text,
    ''' and Val turns them back into numbers when the rows are built.
    ''' </summary>
    Dim CashSal As String = "", CashBookCash As String = "", CashRet As String = "", ReCashBook As String = "", RoundAmount As String = "",
        JobOrderAmount As String = "", CashNot As String = "", CashBookBank As String = "", CashRepl As String = "", CashPoint As String = "",
        CashRemain As String = "", CreditSales As String = "", TabbyTamaraSales As String = ""


    Private Sub FrmReportOfSalesInvoicesTotalPayment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The permission string has to be loaded before FillComboBoxes, because that method checks
        ' permission 134 to decide whether the user combo stays editable.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        FillComboBoxes()
        ' Index 0 is the choice that adds the credit-sales row and uses the shorter row height in
        ' FillGrid. Load runs before Shown, so the first automatic FillGrid already sees this
        ' selection.
        CmbTypeInvoice.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills the user, salesman and cost-center combos for the current branch, with the same
    ''' DataSet reused for all three. A selected value of 0 means no filter on that field in
    ''' SumTotalInvoice, and each combo starts there unless it is locked to a fixed value.
    ''' </summary>
    Sub FillComboBoxes()
        Dim Str As String
        Dim DS As New DataSet

        Str = "SELECT UserID,UserName,UserName FROM ViewUsersBranch where BranchID= " & BranchID & ""
        Clsmain.filldataset(CmbUserName, DS, Str, "1")
        CmbUserName.SelectedValue = 0
        ' Without permission 134 the report is forced to the logged-in user, and the combo is
        ' disabled so that choice cannot be changed.
        If Not ClsPer.HasPermission(PermissionString, 134) Then CmbUserName.Enabled = False : CmbUserName.SelectedValue = UserLoginID

        Str = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, DS, Str, "1")
        CmbNameSalesman.SelectedValue = 0
        ' A nonzero SalesmanPosID pins the salesman filter to that code. The same pattern is used
        ' for the cost center below.
        If SalesmanPosID <> "0" Then CmbNameSalesman.Enabled = False : CmbNameSalesman.SelectedValue = SalesmanPosID

        Str = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, DS, Str, "1")
        CmbCostCenter.SelectedValue = 0
        If CostCenterPosID <> "0" Then CmbCostCenter.Enabled = False : CmbCostCenter.SelectedValue = CostCenterPosID
    End Sub

    ''' <summary>
    ''' Recalculates the totals and rebuilds the summary grid. Any failure clears the rows,
    ''' re-enables the Show button and shows the message.
    ''' </summary>
    Private Sub FillGrid()
        Dim FrmPleaseWait As Classes.FrmPleaseWait = New Classes.FrmPleaseWait
        FrmPleaseWait.Show()
        Application.DoEvents()
        Try
            If CmbTypeInvoice.SelectedIndex = 0 Then
                DGVINVOICE.RowTemplate.Height = 28
            Else
                DGVINVOICE.RowTemplate.Height = 30
            End If
            ' This must run before the rows are built, because every Amount below is read from the
            ' fields it fills. If it throws, the catch below handles the error.
            SumTotalInvoice()
            ' The button is disabled while the report runs. F7 in ProcessCmdKey checks this flag,
            ' so pressing the key again meanwhile does nothing.
            BtnShow.Enabled = False
            ' This query is only used to shape the PaymentCashier table with Details, FrmValue and
            ' Amount columns. All the summary rows are then added by hand below.
            Ad = New SqlDataAdapter("Select '' as Details ,0 as FrmValue,0.00 as Amount from AllInvoices where InID =0", SqlConstring)
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing first stops a second run from appending its rows to the previous result.
            Tb.Clear()
            Ad.Fill(Tb, "PaymentCashier")
            Dim NewRowAll As DataRow = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = Clsmain.GetMsg("TotalSalesCash")
            ' FrmValue tags each row for SUMTotal: 2 is subtracted, 0 is skipped (separators, net
            ' cash and the final total), and every other value is added.
            NewRowAll("FrmValue") = 1
            NewRowAll("Amount") = Math.Round(Val(CashSal) + Val(CashBookCash), 2)
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = Clsmain.GetMsg("TotalSalesRCash")
            NewRowAll("FrmValue") = 2
            NewRowAll("Amount") = Math.Round(Val(CashRet) + Val(ReCashBook), 2)
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = Clsmain.GetMsg("TotalSalesRound")
            NewRowAll("FrmValue") = 3
            NewRowAll("Amount") = RoundAmount
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = "========"
            NewRowAll("FrmValue") = 0
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = Clsmain.GetMsg("NetSalesCash")
            NewRowAll("FrmValue") = 0
            ' Net cash equals cash sales plus rounding plus booking cash, minus cash returns and
            ' booking returns. For example, 100 + 0.5 + 20 − 10 − 0 gives 110.5. This row is
            ' tagged 0 so SUMTotal does not count its parts twice.
            NewRowAll("Amount") = Math.Round(Val(CashSal) + Val(RoundAmount) + Val(CashBookCash) - Val(CashRet) - Val(ReCashBook), 2)
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            ' The credit row appears only for type index 0, so SUMTotal includes credit sales only
            ' in that mode.
            If CmbTypeInvoice.SelectedIndex = 0 Then
                NewRowAll = Tb.Tables("PaymentCashier").NewRow
                NewRowAll("Details") = Clsmain.GetMsg("NetSalesCredit")
                NewRowAll("FrmValue") = 9
                NewRowAll("Amount") = Math.Round(Val(CreditSales), 2)
                Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            End If
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = "========"
            NewRowAll("FrmValue") = 0
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = Clsmain.GetMsg("TotalSalesNetwork")
            NewRowAll("FrmValue") = 4
            NewRowAll("Amount") = Math.Round(Val(CashNot) + Val(CashBookBank), 2)
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = Clsmain.GetMsg("TotalSalesTabbyTamara")
            NewRowAll("FrmValue") = 10
            NewRowAll("Amount") = Math.Round(Val(TabbyTamaraSales), 2)
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = Clsmain.GetMsg("TotalSalesChange")
            NewRowAll("FrmValue") = 5
            NewRowAll("Amount") = CashRepl
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = Clsmain.GetMsg("TotalSalesPoint")
            NewRowAll("FrmValue") = 6
            NewRowAll("Amount") = CashPoint
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = Clsmain.GetMsg("TotalJobOrder")
            NewRowAll("FrmValue") = 7
            NewRowAll("Amount") = JobOrderAmount
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = Clsmain.GetMsg("TotalSalesRemain")
            NewRowAll("FrmValue") = 8
            NewRowAll("Amount") = Math.Round(Val(CashRemain), 2)
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = "========"
            NewRowAll("FrmValue") = 0
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            NewRowAll = Tb.Tables("PaymentCashier").NewRow
            NewRowAll("Details") = Clsmain.GetMsg("TotalFinalN")
            NewRowAll("FrmValue") = 0
            ' SUMTotal runs before this row is added, so it totals only the rows above. Example:
            ' 120 cash − 10 returns + 0.5 rounding + 50 credit + 30 network + 5 TabbyTamara + 2
            ' change + 1 points + 3 job order + 4 remain gives 205.5.
            NewRowAll("Amount") = SUMTotal()
            Tb.Tables("PaymentCashier").Rows.Add(NewRowAll)
            DGVINVOICE.DataSource = Tb.Tables("PaymentCashier")
            BtnShow.Enabled = True
        Catch exp As Exception
            Tb.Clear()
            BtnShow.Enabled = True
            MsgBox(exp.Message, MsgBoxStyle.Exclamation)
        End Try
        ' This runs on both the success path and the error path, before the wait form closes.
        Clsmain.DBOperation()
        FrmPleaseWait.Close()
    End Sub
    ''' <summary>
    ''' Fills the total fields from three queries that share one filter. Pass 1 covers cash-type
    ''' sales and returns (FrmValue 9/10, PayType 0). Pass 2 covers booking entries (FrmValue 30/31,
    ''' PayType 0). Pass 3 covers credit (FrmValue 9/10, PayType 1).
    ''' </summary>
    Sub SumTotalInvoice()
        ' Every total is reset first, so a pass that fails or finds no row leaves zero rather than
        ' the previous run's figure. The catch below passes the error on to the caller.
        Try
            CashSal = "0"
            CashBookCash = "0"
            CashRet = "0"
            ReCashBook = "0"
            RoundAmount = "0"
            JobOrderAmount = "0"
            CashNot = "0"
            CashBookBank = "0"
            CashRepl = "0"
            CashPoint = "0"
            CashRemain = "0"
            CreditSales = "0"
            TabbyTamaraSales = "0"
            For I = 1 To 3
                Dim WhereStr As String = ""
                Dim DateFrom As String = "", DateTo As String = ""
                ' If the masked date plus time does not parse, the parameter becomes an empty
                ' string. Otherwise it is text in yyyy/MM/dd HH:mm form, which is compared with
                ' the DateGr and TimeIN text built in the query.
                DateFrom = If(IsDate(DTFrom.Text & " " & FromTime.Text), Format(CDate(DTFrom.Text & " " & FromTime.Text), "yyyy/MM/dd HH:mm"), "")
                DateTo = If(IsDate(DTTo.Text & " " & ToTime.Text), Format(CDate(DTTo.Text & " " & ToTime.Text), "yyyy/MM/dd HH:mm"), "")
                ' "/  /" is what a masked date box shows when it is empty. The date range is
                ' applied only when both boxes are filled in.
                If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then WhereStr = WhereStr & " And DateGr +' '+ TimeIN " & " BETWEEN @DateFrom AND @DateTo"
                If CmbUserName.SelectedValue = 0 Then
                Else
                    WhereStr = WhereStr & "  And UserID = @UserID"
                End If
                If CmbNameSalesman.SelectedValue = 0 Then
                Else
                    WhereStr = WhereStr & "  And SalesManCode= @SalesManCode"
                End If
                If CmbCostCenter.SelectedValue = "0" Then
                Else
                    ' The returned text is placed directly inside an IN (...) clause, so it must
                    ' be a list that SQL accepts there.
                    Dim TreeCostCentersStr As String = Clsmain.LoadTreeCostCenter(CmbCostCenter.SelectedValue, "")
                    Dim AndCostCenterIn As String = " And CostCenterID  in (" & TreeCostCentersStr & ") "
                    WhereStr = WhereStr & AndCostCenterIn
                End If
                '''''''''''''''''''''''
                Dim cn As New SqlClient.SqlConnection
                cn.ConnectionString = SqlConstring
                If cn.State = ConnectionState.Closed Then cn.Open()
                Dim cmdAdd As New SqlClient.SqlCommand
                cmdAdd.Connection = cn
                If I = 1 Then
                    ' Pass 1, per invoice. CashSal takes AmountCash when UpdatePrice is 3 and
                    ' NetInv otherwise. Bank amounts with card type 8 or 9 go to TabbyTamara
                    ' instead of CashNot. CashRepl subtracts NetInv for FrmValue 10 with
                    ' TypeReturn 1 and adds ChangeAmount for every other row. CashRet counts only
                    ' FrmValue 10 with TypeReturn 0.
                    cmdAdd.CommandText = "Select sum(Case When FrmValue=9 then  (Case When UpdatePrice=3 then isnull((AmountCash),0) else NetInv End) else 0 end) as CashSal,sum(Case When FrmValue=9 and isnull(BankCardTypeID,0) in (8,9) then 0 When FrmValue=9 then AmountVBank else 0 end) as CashNot,sum(Case When FrmValue=9 and isnull(BankCardTypeID,0) in (8,9) then AmountVBank else 0 end) as TabbyTamara,sum(Case When FrmValue=10 and TypeReturn=1 then -1*NetInv else ChangeAmount end) as CashRepl,sum(Case When FrmValue=9 then PointAmount else 0 end) as CashPoint,sum(Case When FrmValue=9 then RemainInv else 0 end) as CashRemain,sum(Case When FrmValue=9 then RoundAmount else 0 end) as RoundAmount,sum(Case When FrmValue=9 then BookingAmount else 0 end) as JobOrderAmount,sum(Case When FrmValue=10 and TypeReturn=0 then NetInv else 0 End ) as CashRet from ViewAllInvoice where  FrmValue in (9,10) And PayType=0 and BranchID =@BranchID " & "" & WhereStr & ""
                ElseIf I = 2 Then
                    ' Pass 2 applies the same card-type split to booking bank amounts. ReCashBook
                    ' sums DiscountInv from the FrmValue 31 rows only, because the filter admits
                    ' just 30 and 31.
                    cmdAdd.CommandText = "Select sum(case When FrmValue=30 then AmountCash else 0 end) as CashBookCash,sum(case when FrmValue=30 and isnull(BankCardTypeID,0) in (8,9) then 0 when FrmValue =30 then AmountVBank else 0 end) as CashBookBank,sum(case when FrmValue=30 and isnull(BankCardTypeID,0) in (8,9) then AmountVBank else 0 end) as TabbyTamaraBook, sum(case when FrmValue=30 then 0 else DiscountInv end) as ReCashBook from ViewAllInvoice where  FrmValue in (30,31) And PayType=0 and BranchID =@BranchID " & "" & WhereStr & ""
                ElseIf I = 3 Then
                    ' Pass 3 gives the credit total as sales minus returns. For example, 80 in
                    ' FrmValue 9 and 30 in FrmValue 10 gives 50.
                    cmdAdd.CommandText = "Select sum(Case When FrmValue=9 then NetInv else -1*NetInv end) as CreditSales from ViewAllInvoice where  FrmValue in (9,10) And PayType=1 and BranchID =@BranchID " & "" & WhereStr & ""
                End If
                cmdAdd.Parameters.AddWithValue("@BranchID", BranchID)
                cmdAdd.Parameters.AddWithValue("@DateFrom", DateFrom)
                cmdAdd.Parameters.AddWithValue("@DateTo", DateTo)
                ' All five parameters are added on every pass even when WhereStr does not use
                ' them. A Nothing SelectedValue is sent as DBNull.
                cmdAdd.Parameters.AddWithValue("@UserID", If(CmbUserName.SelectedValue, DBNull.Value))
                cmdAdd.Parameters.AddWithValue("@SalesManCode", If(CmbNameSalesman.SelectedValue, DBNull.Value))
                Dim dr As SqlClient.SqlDataReader
                dr = cmdAdd.ExecuteReader
                ' An aggregate with no GROUP BY returns one row even when nothing matches. Its
                ' SUMs are then NULL, and Val of the empty text gives 0.
                If dr.Read = True Then
                    If I = 1 Then
                        CashSal = Val(dr.Item("CashSal").ToString)
                        RoundAmount = Val(dr.Item("RoundAmount").ToString)
                        CashNot = Val(dr.Item("CashNot").ToString)
                        CashRepl = Val(dr.Item("CashRepl").ToString)
                        CashPoint = Val(dr.Item("CashPoint").ToString)
                        CashRemain = Val(dr.Item("CashRemain").ToString)
                        CashRet = Val(dr.Item("CashRet").ToString)
                        JobOrderAmount = Val(dr.Item("JobOrderAmount").ToString)
                        TabbyTamaraSales = Val(dr.Item("TabbyTamara").ToString)
                    ElseIf I = 2 Then
                        CashBookCash = Val(dr.Item("CashBookCash").ToString)
                        CashBookBank = Val(dr.Item("CashBookBank").ToString)
                        ReCashBook = Val(dr.Item("ReCashBook").ToString)
                        ' This adds the booking amount on top of the pass-1 value. It relies on
                        ' pass 1 running first, since pass 1 overwrites TabbyTamaraSales instead
                        ' of adding to it.
                        TabbyTamaraSales = Val(TabbyTamaraSales) + Val(dr.Item("TabbyTamaraBook").ToString)
                    ElseIf I = 3 Then
                        CreditSales = Val(dr.Item("CreditSales").ToString)
                    End If
                End If
                dr.Close()
                cn.Dispose()
                cn.Close()
            Next
        Catch exp As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Renumbers the Sr column from 1 across all real rows each time rows are added, skipping the
    ''' new-row placeholder. Errors are ignored.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            'Add Sr Here.
            Dim I As Integer = 1
            For Each row As DataGridViewRow In Me.DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    row.Cells("Sr").Value = I
                    I += 1
                End If
            Next
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the total of the PaymentCashier rows built so far, using the FrmValue tags.
    ''' Separator rows have no Amount but are tagged 0, so they are skipped.
    ''' </summary>
    Function SUMTotal()
        SUMTotal = 0
        For I = 0 To Tb.Tables("PaymentCashier").Rows.Count - 1
            If Val(Tb.Tables("PaymentCashier").Rows(I)("FrmValue")) = 2 Then
                SUMTotal = Val(SUMTotal) - Val(Tb.Tables("PaymentCashier").Rows(I)("Amount"))
            ElseIf Val(Tb.Tables("PaymentCashier").Rows(I)("FrmValue")) <> 0 Then
                SUMTotal = Val(SUMTotal) + Val(Tb.Tables("PaymentCashier").Rows(I)("Amount"))
            End If
        Next
    End Function
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F7 runs the report, F4 prints and Escape closes the form. Each key runs only if its button
    ''' is enabled. The function returns the default False, so the key still goes through normal
    ''' processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnShow.Enabled Then
                FillGrid()
            End If
        End If
        If keyData = Keys.F4 Then
            If btnPrintCashier.Enabled Then
                BTNPRINTEDC()
            End If
        End If

        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
            'نن قمنت ذلك وذلك لمنع الخطأ لما المستخدم يدوس علي سطر فاضي تحت الجريد ويبدأ يكتب
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGrid()
    End Sub

    Private Sub FrmReportOfSalesInvoicesTotalPayment_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        FillGrid()
    End Sub

    Private Sub btnPrintCashier_Click(sender As Object, e As EventArgs) Handles btnPrintCashier.Click
        BTNPRINTEDC()
    End Sub

    ''' <summary>
    ''' Sends the current Tb to the report viewer, choosing the report file and the heading text by
    ''' current language, then calls SendEmails. With any language other than the two listed,
    ''' ReportName stays empty. Any error is swallowed.
    ''' </summary>
    Function BTNPRINTEDC()
        Try
            Dim DateFrom As String = "", DateTo As String = ""
            DateFrom = If(IsDate(DTFrom.Text & " " & FromTime.Text), Format(CDate(DTFrom.Text & " " & FromTime.Text), "yyyy/MM/dd HH:mm"), "")
            DateTo = If(IsDate(DTTo.Text & " " & ToTime.Text), Format(CDate(DTTo.Text & " " & ToTime.Text), "yyyy/MM/dd HH:mm"), "")
            Dim Str As String = ""
            Dim ReportName As String = "", Title As String = "", CompanyData As String = ""
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\SalesInvoicesCashierPaymentTotal.rpt"
                CompanyData = Clsmain.GetEnter2("CompanyInformation", "CINameArb") & vbNewLine & Clsmain.GetEnter4("BranchsAndWarehouse", "BWBrWaName", "BWCode", BranchID)
                ' The heading shows the parsed date range, which may be empty, and the text of the
                ' three filter combos.
                Title = " كشف مجمع مبيعات الكاشير تجميعي  " & vbNewLine & DateFrom & " - " & DateTo
                Title = Title & vbNewLine & "البائع : " & Me.CmbNameSalesman.Text & ", المستخدم :" & Me.CmbUserName.Text & ", مركز تكلفة :" & CmbCostCenter.Text
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\SalesInvoicesCashierPaymentTotalEng.rpt"
                CompanyData = Clsmain.GetEnter2("CompanyInformation", "CINameEng") & vbNewLine & Clsmain.GetEnter4("BranchsAndWarehouse", "BWBrWaName", "BWCode", BranchID)
                Title = " Report Of Sales Invoice Cashier Summary  " & vbNewLine & DateFrom & " - " & DateTo
                Title = Title & vbNewLine & "Salesman : " & Me.CmbNameSalesman.Text & ", User :" & Me.CmbUserName.Text & ", Cost Center :" & CmbCostCenter.Text
            End If
            Dim ClsRep As New Reports.ClsReport
            ' The report reads the PaymentCashier table from the last FillGrid, so what it prints
            ' matches the grid and is not queried again.
            ClsRep.SetvaluesForReport(Str, Tb, ReportName, "PaymentCashier")

            Dim FrmMainRep As New Reports.FrmMainReport
            FrmMainRep.GetValue(11, CompanyData, Title, "", "")
            FrmMainRep.Show()
            SendEmails()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Emails the current grid contents as an HTML notice to the branch's email address, but only
    ''' when email sending is enabled. Failures are ignored, so printing is not interrupted.
    ''' </summary>
    Sub SendEmails()
        Try
            If Not Clsmain.IsEmailSenderEnabled() Then Return
            Dim clsBranch As New Classes.ClsBranchData()
            clsBranch.GetBranchData(BranchID)
            Dim mail As New System.Net.Mail.MailMessage()
            mail.Subject = "إجمالي حركة المبيعات النقدية"
            Dim bodyHtml As String = Clsmain.NoticeEmailStart("تقرير المبيعات النقدية", "إشعار إجمالي حركة المبيعات النقدية", "#1e3a5f")
            bodyHtml &= Clsmain.NoticeEmailLine("اسم الفرع", clsBranch.BWBrWaName)
            bodyHtml &= Clsmain.NoticeEmailLine("مركز التكلفة", CmbCostCenter.Text)
            bodyHtml &= Clsmain.NoticeEmailLine("الفترة", DTFrom.Text & " - " & FromTime.Text & " إلى " & DTTo.Text & " - " & ToTime.Text)
            bodyHtml &= Clsmain.NoticeEmailSection("تفاصيل الحركة")
            For Each row As DataGridViewRow In Me.DGVINVOICE.Rows
                If row.IsNewRow Then Continue For
                ' Separator rows have no amount. Val of their empty text gives 0, so they are
                ' listed as 0.00 next to the "========" label.
                bodyHtml &= Clsmain.NoticeEmailLine(row.Cells("Details").Value.ToString(), Math.Round(Val(row.Cells("Amount").Value.ToString()), 2).ToString("N2"))
            Next
            bodyHtml &= Clsmain.NoticeEmailEnd()
            Dim view As System.Net.Mail.AlternateView = System.Net.Mail.AlternateView.CreateAlternateViewFromString(bodyHtml, Nothing, System.Net.Mime.MediaTypeNames.Text.Html)
            mail.AlternateViews.Add(view)
            ' The message has no recipients set here. The branch email is passed separately to
            ' SendGoogleEmailAsync.
            Clsmain.SendGoogleEmailAsync(mail, clsBranch.BWEmail)
        Catch exp As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Pressing Ctrl in the combo opens the search dialog for code "24". A returned NOR of "0"
    ''' means nothing was picked, and the current selection is kept.
    ''' </summary>
    Private Sub CmbUserName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUserName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearchData As New BasicData.FrmSearchData
                FrmSearchData.Frm = "24"
                FrmSearchData.ShowDialog()
                If FrmSearchData.NOR <> "0" Then
                    CmbUserName.SelectedValue = FrmSearchData.NOR
                End If
        End Select
    End Sub
    ''' <summary>
    ''' This is the same Ctrl search pattern as the user combo, using dialog code "26" for salesmen.
    ''' </summary>
    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearchData As New BasicData.FrmSearchData
                FrmSearchData.Frm = "26"
                FrmSearchData.ShowDialog()
                If FrmSearchData.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = FrmSearchData.NOR
                End If
        End Select
    End Sub

    ''' <summary>
    ''' This search uses code "1" and always returns focus to the cost-center combo, whether or not
    ''' anything was chosen.
    ''' </summary>
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearchData As New BasicData.FrmSearchData
                FrmSearchData.Frm = "1"
                FrmSearchData.ShowDialog()
                If FrmSearchData.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = FrmSearchData.NOR
                End If
                CmbCostCenter.Focus()
        End Select
    End Sub
End Class
