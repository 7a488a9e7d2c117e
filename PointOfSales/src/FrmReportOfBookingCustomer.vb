' Builds a filtered, sorted list of invoice rows from ViewAllInvoice for the current branch and
' financial year, shows it in a grid followed by a separator row and a totals row, and can pass
' the same data to a report viewer. Load reads the user's permission string and sets up the combo
' boxes and default dates. Shown applies the button permissions and runs the first search.
' FillGridSearch builds SQL clauses from the filter controls and fills the shared Tb DataSet,
' which ADDTotal, SumTotal, the double-click handler and BTNPRINTED all read afterwards. F7, F4
' and Escape do the same as the Show, Print and Exit buttons.
Imports Classes.ClsClasses

Public Class FrmReportOfBookingCustomer
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    ''' <summary>
    ''' Tb is shared state. FillGridSearch fills it, ADDTotal appends to it, SumTotal reads it, and
    ''' BTNPRINTED hands the whole DataSet to the report.
    ''' </summary>
    Dim Tb As New DataSet
    ''' <summary>
    ''' Ad is created again on every search. cmd is a command builder created from it.
    ''' </summary>
    Dim Ad As SqlClient.SqlDataAdapter
    Dim cmd As SqlClient.SqlCommandBuilder
    '//////////////////////////////////////////////////////////////////////////////
    Private Sub FrmReportOfBookingCustomer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' PermissionString must be loaded before FillComboBoxes, because that method checks
        ' permission 134 against it. The Shown handler later reads it for the buttons.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        CmbTypeInvoice.SelectedIndex = 0
        ' When this changes the selected index, it raises CmbStatsBooking_SelectedIndexChanged,
        ' which enables CmbBookingType and resets it to 0.
        CmbStatsBooking.SelectedIndex = 1
        CmbBookingType.SelectedIndex = 0
        FillComboBoxes()
        ' Index 5 makes the default sort DateGr then TimeIN in FillGridSearch.
        DUOrder.SelectedIndex = 5
        Try
            ' The purchase date range starts at the start of the financial year, and the delivery
            ' range starts on the same date. DTTo is not set here. Any failure in these lookups is
            ' swallowed and the date boxes keep their previous text.
            DTFrom.Text = Clsmain.GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID)
            DTFromEnd.Text = DTFrom.Text
            Dim bookingday As String = Clsmain.GetEnter2("SettingSystem", "BookingDay")
            ' The end of the delivery range is today plus the BookingDay setting, in days. For
            ' example, "7" gives the date seven days from today. Val turns a non-numeric setting
            ' into 0, which gives today.
            DTToEnd.Text = Format(DateAdd("d", Val(bookingday), Format(Now, "yyyy/MM/dd")), "yyyy/MM/dd")
        Catch ex As Exception

        End Try
    End Sub
    '/////////////////////////////////////////////////////////////////////////////
    Public Sub FillComboBoxes()
        ' The same DT is passed to all four combo fills.
        Dim DT As New DataSet
        Dim sql As String
        'Fund
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MBranchID=" & BranchID & " AND MFrmValue=0"
        Clsmain.filldataset(CmbFund, DT, sql, "1")
        ' FillGridSearch treats a value of 0 in each of these combos as "no filter".
        CmbFund.SelectedValue = 0
        '  UserName 
        sql = "SELECT UserID,UserName,UserName FROM UsersData "
        Clsmain.filldataset(CmbUserName, DT, sql, "1")
        CmbUserName.SelectedValue = 0

        ' Without permission 134 the user combo is locked to the logged-in user, so every search
        ' gets a UserID filter for that user.
        If ClsPer.HasPermission(PermissionString, 134) = False Then
            CmbUserName.Enabled = False
            CmbUserName.SelectedValue = UserLoginID
        End If
        '  NameSalesman
        sql = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, DT, sql, "1")
        CmbNameSalesman.SelectedValue = 0
        ' A SalesmanPosID other than "0" locks the salesman filter to that code. "0" leaves the
        ' combo free. The cost center block below works the same way with CostCenterPosID.
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If

        'Cost Center
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, DT, sql, "1")
        CmbCostCenter.SelectedValue = 0
        If CostCenterPosID <> "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        End If
    End Sub

    '/////////////////////////////////////////////////////////////////////////////
    Private Sub SetThisFormPermissions()
        ' ProcessCmdKey checks these same Enabled flags, so F7 and F4 obey permissions 561 and
        ' 562.
        BtnShow.Enabled = ClsPer.HasPermission(PermissionString, 561)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 562)
    End Sub
    '/////////////////////////////////////////////////////////////////////////////
    Private Sub FillGridSearch()
        ' DoEvents lets the wait form paint before the blocking query runs. The form is closed
        ' after the Try block, so it also closes when the query fails.
        Dim f As New Classes.FrmPleaseWait
        f.Show()
        Application.DoEvents()
        Try

            ' wherecaluse is placed inside the CTE after the branch and year conditions, so each
            ' piece starts with "And". WhereNO is added after "Select * from MYDATA" and can hold
            ' a Where on cost center plus an Order By. Sor is the order used by ROW_NUMBER for the
            ' Sr column.
            Dim wherecaluse As String = ""
            Dim WhereNO As String = ""
            Dim Sor As String = ""
            '/////////////////
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                wherecaluse = "And InvoiceID  BETWEEN @FromNo AND @ToNo "
            ElseIf TxtFromNo.Text <> "" Then
                wherecaluse = "And InvoiceID  =@FromNoValue "
            End If
            'Date Gregorian Buy
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                wherecaluse = wherecaluse & "And DateGr  BETWEEN @DateFrom AND @DateTo "
            End If
            'Date Gregorian End
            If DTFromEnd.Text.Trim <> "/  /" And DTToEnd.Text.Trim <> "/  /" Then
                wherecaluse = wherecaluse & "And DateDelivery  BETWEEN @DateFromEnd AND @DateToEnd "
            End If


            ' The cost center filter goes into WhereNO, so it is applied to the CTE result, which
            ' includes CostCenterID. It uses the list string returned by LoadTreeCostCenter inside
            ' IN (...).
            If CmbCostCenter.SelectedValue = "0" Then
            Else
                Dim str As String = Clsmain.LoadTreeCostCenter(CmbCostCenter.SelectedValue, "")
                Dim costcent As String = " Where " & "CostCenterID" & "  in (" & str & ") "
                WhereNO = WhereNO & costcent
            End If
            If CmbNameSalesman.SelectedValue = 0 Then
            Else
                wherecaluse = wherecaluse & "  And SalesManCode= " & CmbNameSalesman.SelectedValue & ""
            End If
            If CmbFund.SelectedValue = 0 Then
            Else
                ' One fund code matches a row if it appears in any of the three account columns.
                wherecaluse = wherecaluse & "  And (AccCheckID =" & CmbFund.SelectedValue & " or AccCashID=" & CmbFund.SelectedValue & " or CashierID =" & CmbFund.SelectedValue & ")"
            End If
            ' This condition is added on every search, whatever the other filters are.
            wherecaluse = wherecaluse & "  And FrmValue=30"
            If TxtCustomerName.Text.Trim = "" Then
            Else
                ' The name is bound as typed, so LIKE matches only the wildcards the user types.
                wherecaluse = wherecaluse & "  And (PCName like @CustomerName OR PCNameEng like @CustomerName)"
            End If
            If CmbUserName.SelectedValue = 0 Then
            Else
                wherecaluse = wherecaluse & "  And UserID = " & CmbUserName.SelectedValue & ""
            End If
            If TxtMobileCustomer.Text.Trim <> "" Then
                wherecaluse = wherecaluse & "  And (MobileCustomer =@Mobile OR Mobile=@Mobile)"
            End If

            If CmbTypeInvoice.SelectedIndex = 1 Then
                wherecaluse = wherecaluse & "  And PayType=0"
            ElseIf CmbTypeInvoice.SelectedIndex = 2 Then
                wherecaluse = wherecaluse & "  And PayType=1"
            End If
            ' Index 1 keeps an invoice when the sum of (Quantity-OtherPrice)*QuantityFull over its
            ' own FrmValue 30 detail lines is greater than the sum of Quantity*QuantityFull over
            ' FrmValue 9 lines whose BookingID points to it. isnull counts a missing side as 0.
            ' For example, 8 against 5 is kept by index 1 and dropped by index 2. Both indexes
            ' also exclude invoices listed as ReturnInvoiceID on FrmValue 31 rows. Index 3 keeps
            ' only those, and index 0 adds nothing.
            If CmbStatsBooking.SelectedIndex = 1 Then
                wherecaluse = wherecaluse & "  And (isnull((Select Sum((Quantity-OtherPrice)*(QuantityFull)) from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=30 and InvoiceID=ViewAllInvoice.InvoiceID),0)>isnull((Select Sum(Quantity*QuantityFull) from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=9 and BookingID=ViewAllInvoice.InvoiceID),0))"
                wherecaluse = wherecaluse & "  And InvoiceID  not in  (select ReturnInvoiceID from AllInvoices where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " and FrmValue=31) "
            ElseIf CmbStatsBooking.SelectedIndex = 2 Then
                wherecaluse = wherecaluse & "  And (isnull((Select Sum((Quantity-OtherPrice)*(QuantityFull)) from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=30 and InvoiceID=ViewAllInvoice.InvoiceID),0)<=isnull((Select Sum(Quantity*QuantityFull) from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=9 and BookingID=ViewAllInvoice.InvoiceID),0))"
                wherecaluse = wherecaluse & "  And InvoiceID  not in  (select ReturnInvoiceID from AllInvoices where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " and FrmValue=31) "
            ElseIf CmbStatsBooking.SelectedIndex = 3 Then
                wherecaluse = wherecaluse & "  And InvoiceID  in (select ReturnInvoiceID from AllInvoices where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " and FrmValue=31) "
            End If
            ' These filters check AllInvoices rows with FrmValue 23 or 5 whose BookingID points to
            ' this invoice, with OrderPurchase or QutationID compared to BranchID as written.
            ' Indexes 2 to 5 also check whether those rows appear as ReturnInvoiceID on FrmValue
            ' 24 or 6 rows. CmbBookingType is only enabled when the status index is 1.
            If CmbBookingType.SelectedIndex = 1 Then
                wherecaluse = wherecaluse & "  And InvoiceID  not in (select BookingID from AllInvoices where OrderPurchase =" & BranchID & " And FinancialID= " & FinancialID & " and FrmValue=23) "
            ElseIf CmbBookingType.SelectedIndex = 2 Then
                wherecaluse = wherecaluse & "  And InvoiceID  in     (select BookingID from AllInvoices where OrderPurchase =" & BranchID & " And FinancialID= " & FinancialID & " and FrmValue=23 and InvoiceID not in (Select ReturnInvoiceID   from AllInvoices as AllInvoices1 where AllInvoices1.FrmValue=24 and AllInvoices1.BranchID=BranchID)) "
            ElseIf CmbBookingType.SelectedIndex = 3 Then
                wherecaluse = wherecaluse & "  And InvoiceID  in     (select BookingID from AllInvoices where OrderPurchase =" & BranchID & " And FinancialID= " & FinancialID & " and FrmValue=23 and InvoiceID in     (Select ReturnInvoiceID   from AllInvoices as AllInvoices1 where AllInvoices1.FrmValue=24 and AllInvoices1.BranchID=BranchID))  And InvoiceID  not in (select BookingID from AllInvoices where QutationID =" & BranchID & "  And FinancialID= " & FinancialID & " and FrmValue=5) "
            ElseIf CmbBookingType.SelectedIndex = 4 Then
                wherecaluse = wherecaluse & "  And InvoiceID  in     (select BookingID from AllInvoices where QutationID =" & BranchID & "    And FinancialID= " & FinancialID & " and FrmValue=5  and InvoiceID not in (Select ReturnInvoiceID   from AllInvoices as AllInvoices1 where AllInvoices1.FrmValue=6  and AllInvoices1.BranchID=" & BranchID & " and AllInvoices1.QutationID=QutationID)) "
            ElseIf CmbBookingType.SelectedIndex = 5 Then
                wherecaluse = wherecaluse & "  And InvoiceID  in     (select BookingID from AllInvoices where QutationID =" & BranchID & "    And FinancialID= " & FinancialID & " and FrmValue=5  and InvoiceID     in (Select ReturnInvoiceID   from AllInvoices as AllInvoices1 where AllInvoices1.FrmValue=6  and AllInvoices1.BranchID=" & BranchID & " and AllInvoices1.QutationID=QutationID)) "
            End If
            ' Each option sets both WhereNO and Sor, so the Sr numbering follows the displayed
            ' order. Option 4 numbers rows by the view's InvoiceID and sorts the output by the
            ' same column, aliased InvID, cast to int.
            If DUOrder.SelectedIndex = 0 Then
                WhereNO = WhereNO & " Order By PrCuID"
                Sor = " Order By PrCuID"
            ElseIf DUOrder.SelectedIndex = 1 Then
                If currentLanguage = "ar-Sa" Then
                    WhereNO = WhereNO & " Order By PCName"
                    Sor = " Order By PCName"
                ElseIf currentLanguage = "en-Us" Then
                    WhereNO = WhereNO & " Order By PCNameEng"
                    Sor = " Order By PCNameEng"
                End If

            ElseIf DUOrder.SelectedIndex = 2 Then
                WhereNO = WhereNO & " ORDER BY NetInv DESC "
                Sor = " ORDER BY NetInv  DESC "
            ElseIf DUOrder.SelectedIndex = 3 Then
                WhereNO = WhereNO & " Order By NetInv ASC"
                Sor = " Order By NetInv ASC"
            ElseIf DUOrder.SelectedIndex = 4 Then
                WhereNO = WhereNO & " Order By Cast(InvID as int)"
                Sor = " Order By InvoiceID"
            ElseIf DUOrder.SelectedIndex = 5 Then
                WhereNO = WhereNO & " Order By DateGr,TimeIN"
                Sor = " Order By DateGr,TimeIN"
            End If
            Dim NamePC As String = ""
            ' NamePC picks the name column for the current language and is aliased PCName, so the
            ' grid and ADDTotal use one column name in either language.
            If currentLanguage = "ar-Sa" Then
                NamePC = "PCName"
            ElseIf currentLanguage = "en-Us" Then
                NamePC = "PCNameEng"
            End If
            ' The CTE returns InvNo under the name InvoiceID and the view's InvoiceID as InvID.
            ' The grid's "InvoiceID" column, used by MoveRow and the double-click handler,
            ' therefore holds InvNo.
            Ad = New SqlClient.SqlDataAdapter("With MYDATA As (Select ROW_NUMBER() OVER(" & Sor & ") as Sr,InvoiceCode,InvNo as InvoiceID,InvoiceID as InvID,PrCuID," & NamePC & " as PCName,DateGr,TimeIN,DateDelivery,TimeDelivery,TotalInv,TaxAmount,BonusPercent,DiscountInv,NetInv,CostCenterID from dbo.ViewAllInvoice where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " " & wherecaluse & ") " & _
                           " Select  * from MYDATA " & WhereNO & " ", SqlConstring)
            ' All nine parameters are added on every run, including those the assembled SQL does
            ' not reference.
            Ad.SelectCommand.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@FromNoValue", Val(TxtFromNo.Text))
            Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateFromEnd", DTFromEnd.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateToEnd", DTToEnd.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@CustomerName", TxtCustomerName.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@Mobile", TxtMobileCustomer.Text)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clear removes the rows but keeps the table, so Fill loads into the same table, and
            ' the separator and totals rows from the previous search are removed as well.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")
            ' ADDTotal must run after Fill so that it sums the fresh rows. MoveRow then selects
            ' the last row, which is the totals row when ADDTotal succeeded.
            ADDTotal()
            MoveRow()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' DBOperation runs after both success and failure, because the Catch only shows the
        ' message.
        Clsmain.DBOperation()
        f.Close()

    End Sub
    '/////////////////////////////////////////////////////////////////////////////
    Private Sub MoveRow()
        Try

            If DGVINVOICE.Rows.Count > 0 Then
                ' Moves the current cell to the last row, which scrolls the grid to the bottom.
                DGVINVOICE.CurrentCell = DGVINVOICE("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If

        Catch ex As Exception
        End Try
    End Sub
    '/////////////////////////////////////////////////////////////////////////////
    Public Function SumTotal(T As String)
        Try
            ' Compute sums column T over the rows currently in the table. ADDTotal calls this
            ' after adding the separator, whose numeric fields are 0, and before adding the totals
            ' row, so neither changes the sum. For example, 10.126 and 5 give 15.13. A missing
            ' table or column, or any other error, returns 0.
            Return Math.Round(Val(Tb.Tables("ViewAllInvoice").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    '/////////////////////////////////////////////////////////////////////////////
    Private Sub ADDTotal()
        Try
            ' The separator's InvoiceID is null, so the double-click handler ignores it. The
            ' totals row below is left null in that column too.
            Dim R As DataRow = Tb.Tables("ViewAllInvoice").NewRow
            R("InvoiceID") = System.DBNull.Value
            R("DateGr") = "========"
            R("PCName") = "================"
            R("DiscountInv") = 0
            R("TotalInv") = 0
            R("NetInv") = 0
            R("BonusPercent") = 0
            R("TaxAmount") = 0
            Tb.Tables("ViewAllInvoice").Rows.Add(R)

            Dim N As DataRow = Tb.Tables("ViewAllInvoice").NewRow
            ' The label comes from the message store, so it follows the user's language.
            N("PCName") = Clsmain.GetMsg("TotalN")
            N("NetInv") = SumTotal("NetInv")
            N("DiscountInv") = SumTotal("DiscountInv")
            N("TotalInv") = SumTotal("TotalInv")
            N("BonusPercent") = SumTotal("BonusPercent")
            N("TaxAmount") = SumTotal("TaxAmount")
            Tb.Tables("ViewAllInvoice").Rows.Add(N)
        Catch ex As Exception

        End Try
    End Sub
    '//////////////////////////////////////////////////////////////////////////////
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    '//////////////////////////////////////////////////////////////////////////////
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' F7 and F4 do nothing when the matching button is disabled, so the shortcuts obey the
        ' same permissions as the buttons.
        If (keyData = Windows.Forms.Keys.F7) Then
            If BtnShow.Enabled = True Then
                FillGridSearch()
            Else
            End If
        End If
        If (keyData = Windows.Forms.Keys.F4) Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
            End If
        End If
        If (keyData = Windows.Forms.Keys.Escape) Then
            Me.Close()
        End If
    End Function
    '//////////////////////////////////////////////////////////////////////////
    Private Function NOtOpen(ByVal frm As String) As Boolean
        ' Searches this form's own MdiChildren for a form with the given name, ignoring case. If
        ' one is found, it is shown, brought to the front, and True is returned.
        Dim NotOpens As Boolean = False
        For Each ChildForm As Form In Me.MdiChildren
            If UCase(ChildForm.Name) = UCase(frm) Then
                NotOpens = True
                ChildForm.Show()
                ChildForm.BringToFront()
                Exit For
            End If
        Next
        Return NotOpens
    End Function
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            ' For separator and totals rows, InvoiceID is DBNull, whose ToString is "", so they
            ' open nothing. For data rows the cell holds InvNo, which is passed through
            ' GetInvoiceRef before it reaches GetTypeAddj.
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString = "" Then Exit Sub
            Dim FrmSales = New FrmInvoiceJobOrder
            ' A stored width of "0" keeps the designer width of the opened form.
            If Clsmain.GetSizeWForm("Book") <> "0" Then
                FrmSales.Width = Clsmain.GetSizeWForm("Book")
            End If
            FrmSales.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
            FrmSales.MdiParent = Me.MdiParent
            FrmSales.Show()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Because this event is handled, the grid does not show its default error dialog for cell
    ''' values it cannot display.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            Dim msg As String = ex.ToString
        End Try

    End Sub


    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
    End Sub
    '''''''''''
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click

        BTNPRINTED()

    End Sub
    Public Function BTNPRINTED()
        Try
            ' The report receives Tb exactly as last filled, including the separator and totals
            ' rows. WhereNO is passed empty.
            Dim WhereNO As String = ""
            Dim PathAr As String = ""
            Dim Ttitle As String = ""
            If currentLanguage = "ar-Sa" Then
                ' The report file is chosen by language from the application's startup folder. The
                ' title shows the DTFrom and DTTo text as entered, even when the range was left
                ' empty.
                PathAr = Application.StartupPath & "\ReportOfBookingInvoice.rpt"
                Ttitle = "كشف فواتير أوامر العمل من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                PathAr = Application.StartupPath & "\ReportOfBookingInvoiceEng.rpt"
                Ttitle = "Report Of Job Order Invoice From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If
            Dim rptH As New Reports.ClsReport
            rptH.SetvaluesForReport(WhereNO, Tb, PathAr, "ViewAllInvoice")
            Dim obj As New Reports.FrmMainReport
            obj.GetValue(2, Ttitle, "", "", "")
            obj.Show()

        Catch ex As Exception

        End Try

    End Function

    Private Sub TxtFromNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtToNo.KeyPress, TxtFromNo.KeyPress
        ' Only Enter (13), the null character (0), Backspace (8) and digit keys are accepted. Any
        ' other key press is marked handled and dropped.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TxtFromNo_TextChanged(sender As Object, e As EventArgs) Handles TxtFromNo.TextChanged
    End Sub

    ''' <summary>
    ''' The first fill runs after SetThisFormPermissions, and only when BtnShow ends up enabled.
    ''' </summary>
    Private Sub FrmReportOfBookingCustomer_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        SetThisFormPermissions()
        If BtnShow.Enabled Then FillGridSearch()
    End Sub

    Private Sub CmbStatsBooking_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbStatsBooking.SelectedIndexChanged
        ' Only status index 1 enables the booking type filter. Every change resets it to 0, so
        ' other statuses add no link filter in FillGridSearch.
        If CmbStatsBooking.SelectedIndex = 1 Then
            CmbBookingType.Enabled = True
            CmbBookingType.SelectedIndex = 0
        Else
            CmbBookingType.Enabled = False
            CmbBookingType.SelectedIndex = 0
        End If

    End Sub

    Private Sub CmbUserName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUserName.KeyUp
        ' Releasing Ctrl opens the search dialog with code "24". A returned NOR of "0" leaves the
        ' selection unchanged. Any error in the dialog or in the assignment is ignored.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearch As New BasicData.FrmSearchData
                FrmSearch.Frm = "24"
                FrmSearch.ShowDialog()
                If FrmSearch.NOR <> "0" Then
                    CmbUserName.SelectedValue = FrmSearch.NOR
                End If
        End Select
    End Sub

    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearch As New BasicData.FrmSearchData
                ' Same pattern with search code "1". Focus then returns to the cost center combo.
                FrmSearch.Frm = "1"
                FrmSearch.ShowDialog()
                If FrmSearch.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = FrmSearch.NOR
                End If
                CmbCostCenter.Focus()
        End Select
    End Sub

    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearch As New BasicData.FrmSearchData
                ' Same pattern with search code "26" for the salesman combo.
                FrmSearch.Frm = "26"
                FrmSearch.ShowDialog()
                If FrmSearch.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = FrmSearch.NOR
                End If
        End Select
    End Sub

    Private Sub CmbUserName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbUserName.SelectedIndexChanged

    End Sub

End Class
