' Builds a filtered list of sales invoices for the current branch and financial period and shows
' it in a grid that ends with a separator row and a totals row. Both print routines send that same
' dataset to a report. Load reads the user's permission string and fills the filter combos. Shown
' runs the first search and only then sets the button permissions. FillGridSearch turns the filter
' controls into a WHERE fragment and two ORDER BY clauses, refills the shared Tb dataset, then
' adds the summary rows through ADDTotal and SumTotal. Double-clicking an invoice row opens it in
' the sales invoice form.
Imports System.Data.SqlClient
Public Class FrmReportOfSalesInvoices
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    ''' <summary>
    ''' The dataset shared by the whole form. FillGridSearch clears and refills its "ViewAllInvoice"
    ''' table, SumTotal sums over it, and BTNPRINTED and BTNPRINTEDC pass it to the report as it
    ''' stands, summary rows included.
    ''' </summary>
    Dim Tb As New DataSet
    ''' <summary>
    ''' A new adapter replaces this field on each search. It keeps the last query and its
    ''' parameters.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder


    Private Sub FrmReportOfSalesInvoices_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' PermissionString is loaded for this user and branch before anything else, because the
        ' HasPermission calls below, in FillComboBoxes and in SetThisFormPermissions, all read it.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)

        ' When codes 874 and 875 give the same answer (both granted or both denied), index 0 is
        ' selected and the combo stays editable. When only one is granted, the combo is locked on
        ' index 1 or 2. FillGridSearch maps index 1 to PayType=0 and index 2 to PayType=1.
        If ClsPer.HasPermission(PermissionString, 874) = ClsPer.HasPermission(PermissionString, 875) Then
            Me.CmbTypeInvoice.SelectedIndex = 0
        ElseIf ClsPer.HasPermission(PermissionString, 874) Then
            Me.CmbTypeInvoice.SelectedIndex = 1
            Me.CmbTypeInvoice.Enabled = False
        ElseIf ClsPer.HasPermission(PermissionString, 875) Then
            Me.CmbTypeInvoice.SelectedIndex = 2
            Me.CmbTypeInvoice.Enabled = False
        End If

        DTFrom.Text = Clsmain.GetSetting("D")
        ' Index 5 is the default sort: branch, then date, then time.
        DUOrder.SelectedIndex = 5
        FillComboBoxes()
    End Sub
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        ' On Error Resume Next means a failure while opening the search dialog or assigning its
        ' result is ignored and the combo keeps its value.
        On Error Resume Next
        Select Case (e.KeyCode)
            Case Keys.ControlKey
                Dim frmSearchType As New BasicData.FrmSearchData
                frmSearchType.Frm = "1"
                frmSearchType.ShowDialog()
                ' An NOR of "0" means the dialog returned no choice, so the current selection is
                ' kept.
                If frmSearchType.NOR <> "0" Then
                    Me.CmbCostCenter.SelectedValue = frmSearchType.NOR
                End If
                Me.CmbCostCenter.Focus()
        End Select
    End Sub
    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case (e.KeyCode)
            Case Keys.ControlKey
                Dim FrmSear As New BasicData.FrmSearchData
                FrmSear.Frm = "26"
                FrmSear.ShowDialog()
                If FrmSear.NOR <> "0" Then
                    Me.CmbNameSalesman.SelectedValue = FrmSear.NOR
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Despite its name, this handler is wired to the car combo. Pressing Ctrl opens the search
    ''' dialog with Frm "8" and copies its choice into CmbCarName.
    ''' </summary>
    Private Sub CmbEmpName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCarName.KeyUp
        On Error Resume Next
        Select Case (e.KeyCode)
            Case Keys.ControlKey
                Dim FrmSear As New BasicData.FrmSearchData
                FrmSear.Frm = "8"
                FrmSear.ShowDialog()
                If FrmSear.NOR <> "0" Then
                    Me.CmbCarName.SelectedValue = FrmSear.NOR
                End If
        End Select
    End Sub
    Private Sub CmbUserName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUserName.KeyUp
        On Error Resume Next
        Select Case (e.KeyCode)
            Case Keys.ControlKey
                Dim FrmSear As New BasicData.FrmSearchData
                FrmSear.Frm = "24"
                FrmSear.ShowDialog()
                If FrmSear.NOR <> "0" Then
                    Me.CmbUserName.SelectedValue = FrmSear.NOR
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Each query returns a key column followed by two name columns, and all of them reuse DT with
    ''' the argument "1". Every combo is then set to 0, which FillGridSearch reads as "no filter on
    ''' this field".
    ''' </summary>
    Public Sub FillComboBoxes()

        Dim Qr As String
        Dim DT As New DataSet



        Qr = "SELECT MDCode,MName,MNameEng FROM MainData where MBranchID=" & BranchID & " AND MFrmValue=0"
        Clsmain.filldataset(CmbFund, DT, Qr, "1")
        Me.CmbFund.SelectedValue = 0


        Qr = "SELECT ID,PCName,PCName FROM CustomersBranch where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCusomerBranch, DT, Qr, "1")
        Me.CmbCusomerBranch.SelectedValue = 0

        ' The car and user lists are not limited by branch, unlike the fund, customer branch,
        ' salesman and cost center lists.
        Qr = "SELECT NoID,TypeCar + ' | ' + PlantNo as MA,TypeCar + ' | ' + PlantNo as ME FROM CarsData"
        Clsmain.filldataset(CmbCarName, DT, Qr, "1")
        Me.CmbCarName.SelectedValue = 0

        Qr = "SELECT UserID,UserName,UserName FROM UsersData "
        Clsmain.filldataset(CmbUserName, DT, Qr, "1")
        Me.CmbUserName.SelectedValue = 0

        ' Without permission 134, the user combo is locked on the logged-in user, so every search
        ' returns only that user's invoices.
        If Not ClsPer.HasPermission(PermissionString, 134) Then
            Me.CmbUserName.Enabled = False
            Me.CmbUserName.SelectedValue = UserLoginID
        End If

        Qr = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, DT, Qr, "1")
        Me.CmbNameSalesman.SelectedValue = 0
        ' A SalesmanPosID other than "0" pins the salesman filter to that value and disables the
        ' combo. CostCenterPosID works the same way below.
        If SalesmanPosID <> "0" Then
            Me.CmbNameSalesman.Enabled = False
            Me.CmbNameSalesman.SelectedValue = SalesmanPosID
        End If


        Qr = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, DT, Qr, "1")

        Me.CmbCostCenter.SelectedValue = 0
        If CostCenterPosID <> "0" Then
            Me.CmbCostCenter.Enabled = False
            Me.CmbCostCenter.SelectedValue = CostCenterPosID
        End If
    End Sub

    ''' <summary>
    ''' Called from Shown after the first search. ProcessCmdKey checks these same Enabled flags
    ''' before it handles F7 and F4.
    ''' </summary>
    Private Sub SetThisFormPermissions()

        BtnShow.Enabled = ClsPer.HasPermission(PermissionString, 244)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 245)

    End Sub


    ''' <summary>
    ''' Assembles strFiter, which is appended after the FinancialID condition and ends with an ORDER
    ''' BY. It also assembles strFiterR, which goes inside ROW_NUMBER() to number the rows.
    ''' Free-text filters are bound as parameters, while combo values are concatenated into the
    ''' text. The grid is then refilled from the result.
    ''' </summary>
    Private Sub FillGridSearch()
        Dim F As New Classes.FrmPleaseWait
        F.Show()
        ' DoEvents lets the wait form paint before the blocking query takes over the UI thread.
        Application.DoEvents()
        Try
            Dim strFiter As String = ""
            Dim strFiterR As String = ""
            Dim fromDate As String = ""
            Dim toDate As String = ""

            ' DateText gives "yyyy/MM/dd HH:mm" when the date and time parse. Otherwise the raw
            ' masked text goes through unchanged.
            fromDate = DateText(DTFrom.Text & " " & FromTime.Text)
            toDate = DateText(DTTo.Text & " " & ToTime.Text)

            ' Every fragment starts with " And" because it is appended after "where FinancialID=
            ' ...". The FrmValue and branch conditions are always applied.
            strFiter = " And FrmValue=9 And BranchID=" & BranchID & ""

            ' With both numbers filled in, the filter is a range. With only From, it is an exact
            ' match. A To number on its own adds no condition.
            If (Me.TxtFromNo.Text <> "" And Me.TxtToNo.Text <> "") Then
                strFiter = strFiter & " And InvoiceID  BETWEEN @FromNo AND @ToNo"
            ElseIf (Me.TxtFromNo.Text <> "") Then
                strFiter = strFiter & " And InvoiceID  =@FromNo"
            End If

            ' "/  /" is the text of an empty date mask, so the date filter applies only when both
            ' dates are filled. The match compares DateGr and TimeIN as concatenated text against
            ' the DateText strings, so it depends on them forming the same yyyy/MM/dd HH:mm shape.
            If (Me.DTFrom.Text.Trim <> "/  /" And Me.DTTo.Text.Trim <> "/  /") Then
                strFiter = strFiter & " And DateGr +' '+ TimeIN  BETWEEN @FromDate AND @ToDate"
            End If

            ' For a chosen cost center, LoadTreeCostCenter returns a list that goes inside IN
            ' (...). Invoices under any listed center therefore match, not only the selected one.
            If Me.CmbCostCenter.SelectedValue = "0" Then
            Else
                Dim CostCETree, TreeCost As String
                Dim strError As String = ""
                CostCETree = Clsmain.LoadTreeCostCenter(Me.CmbCostCenter.SelectedValue, strError)
                TreeCost = " And CostCenterID  in (" & CostCETree & ") "
                strFiter += TreeCost
            End If

            If Me.TxtCustomerName.Text.Trim = "" Then
            Else
                ' @CustomerName is bound exactly as typed, with no % added. LIKE therefore acts as
                ' an exact match on either name unless the text itself contains wildcards.
                strFiter = strFiter & "  And (PCName like @CustomerName OR PCNameEng like @CustomerName)"
            End If


            If Me.CmbCusomerBranch.SelectedValue = 0 Then
            Else
                strFiter = strFiter & "  And CustomerBranchID =" & Me.CmbCusomerBranch.SelectedValue & ""
            End If

            If Me.CmbFund.SelectedValue = 0 Then
            Else
                ' A fund matches when it appears in any of the four account columns of the
                ' invoice.
                strFiter = strFiter & "  And (AccCheckID =" & Me.CmbFund.SelectedValue & " or AccCashID=" & Me.CmbFund.SelectedValue & " or CashierID =" & Me.CmbFund.SelectedValue & " or AccChangeID=" & Me.CmbFund.SelectedValue & ")"
            End If

            If Me.CmbCarName.SelectedValue = 0 Then
            Else
                strFiter = strFiter & "  And CarID = " & Me.CmbCarName.SelectedValue & ""
            End If

            If Me.CmbUserName.SelectedValue = 0 Then
            Else
                strFiter = strFiter & "  And UserID = " & Me.CmbUserName.SelectedValue & ""
            End If


            ' Index 0 adds no PayType condition, so it lists both kinds.
            If CmbTypeInvoice.SelectedIndex = 1 Then
                strFiter = strFiter & "  And PayType=0"
            ElseIf CmbTypeInvoice.SelectedIndex = 2 Then
                strFiter = strFiter & "  And PayType=1"
            End If

            If Me.CmbNameSalesman.SelectedValue = 0 Then
            Else
                strFiter = strFiter & "  And SalesManCode= " & Me.CmbNameSalesman.SelectedValue & ""
            End If

            If Me.TxtMobileCustomer.Text.Trim <> "" Then
                strFiter = strFiter & "  And (MobileCustomer =@Mobile" & " OR " & "Mobile=@Mobile)"
            End If

            If Me.TxtCardNo.Text.Trim <> "" Then
                ' Card and waybill numbers match as substrings, because % is added on both sides
                ' inside SQL.
                strFiter = strFiter & "  And CardNoCustomer  LIKE N'%' + @CardNo + N'%'"
            End If

            If Me.TxtWaybillNo.Text.Trim <> "" Then
                strFiter = strFiter & "  And WaybillNo  LIKE N'%' + @WaybillNo + N'%'"
            End If

            ' strFiter sorts the visible rows, and strFiterR sorts the Sr numbering. They differ
            ' for index 2 and 3, where the numbering ignores BranchCode. They also differ for
            ' index 4, where the rows sort by InvoiceID cast to int but Sr follows InvoiceID as
            ' stored.
            If Me.DUOrder.SelectedIndex = 0 Then
                strFiter = strFiter & " Order By BranchCode,PrCuID"
                strFiterR = " Order By BranchCode,PrCuID"
            ElseIf Me.DUOrder.SelectedIndex = 1 Then
                If currentLanguage = "ar-Sa" Then
                    strFiter = strFiter & " Order By BranchCode,PCName"
                    strFiterR = " Order By BranchCode,PCName"
                ElseIf currentLanguage = "en-Us" Then
                    strFiter = strFiter & " Order By BranchCode,PCNameEng"
                    strFiterR = " Order By BranchCode,PCNameEng"
                End If

            ElseIf Me.DUOrder.SelectedIndex = 2 Then
                strFiter = strFiter & " ORDER BY BranchCode,NetInv  DESC "
                strFiterR = " ORDER BY NetInv  DESC "

            ElseIf Me.DUOrder.SelectedIndex = 3 Then
                strFiter = strFiter & " Order By BranchCode,NetInv ASC"
                strFiterR = " Order By NetInv ASC"

            ElseIf Me.DUOrder.SelectedIndex = 4 Then
                strFiter = strFiter & " Order By BranchCode,Cast(InvoiceID as int)"
                strFiterR = " Order By InvoiceID"

            ElseIf Me.DUOrder.SelectedIndex = 5 Then
                strFiter = strFiter & " Order By BranchCode,DateGr,TimeIN"
                strFiterR = " Order By BranchCode,DateGr,TimeIN"

            ElseIf Me.DUOrder.SelectedIndex = 6 Then
                strFiter = strFiter & " Order By BranchCode,ProvInvNo"
                strFiterR = " Order By BranchCode,ProvInvNo"

            ElseIf Me.DUOrder.SelectedIndex = 7 Then
                strFiter = strFiter & " Order By BranchCode,ProvInvDate"
                strFiterR = " Order By BranchCode,ProvInvDate"

            End If

            ' These pick the Arabic or English name columns that the query below selects and
            ' aliases to fixed names.
            Dim PCName = ""
            Dim SalName = ""
            If currentLanguage = "ar-Sa" Then
                PCName = "PCName"
                SalName = "SalName"
            ElseIf currentLanguage = "en-Us" Then
                PCName = "PCNameEng"
                SalName = "SalNameEng"

            End If


            ' PCName becomes "name | Customer" whenever Customer is not empty. Type is a localized
            ' Cash or Credit label taken from PayType. InvNo is aliased to InvoiceID, which the
            ' grid, MoveRow and the double-click handler all use.
            Ad = New SqlClient.SqlDataAdapter("Select  ROW_NUMBER() OVER(" & strFiterR & ") as Sr,InvoiceCode,InvNo as InvoiceID,Case When Customer ='' then " & PCName & " else " & PCName & " + ' | ' + Customer End as PCName, PayType,Note,Case when PayType =0 then N'" + Clsmain.GetMsg("Cash") + "'else N'" + Clsmain.GetMsg("Credit") + "' End Type ,Customer," & SalName & " as SalName,DateGr,TotalInv,DiscountInv,TaxAmount,NetInv,TimeIN,WaybillNo,CouponNo,CardNoCustomer from dbo.ViewAllInvoice where FinancialID= " & FinancialID & " " & strFiter & " ", SqlConstring)
            ' All eight parameters are always added. Those whose placeholders were not placed into
            ' strFiter are simply not referenced by the query.
            Ad.SelectCommand.Parameters.AddWithValue("@FromNo", Me.TxtFromNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ToNo", Me.TxtToNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@FromDate", fromDate)
            Ad.SelectCommand.Parameters.AddWithValue("@ToDate", toDate)
            Ad.SelectCommand.Parameters.AddWithValue("@CustomerName", Me.TxtCustomerName.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@Mobile", Me.TxtMobileCustomer.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@CardNo", Me.TxtCardNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@WaybillNo", Me.TxtWaybillNo.Text)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clearing first removes the previous search's rows, including its separator and
            ' totals rows, so the summary rows do not pile up.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
            Me.DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")
            ' Must run after Fill so the sums cover the loaded invoices. The separator row it adds
            ' first has no amounts, and Sum ignores nulls.
            ADDTotal()
            ' Runs after ADDTotal, so the selection lands on the totals row.
            MoveRow()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        ' Runs whether the query succeeded or failed.
        Clsmain.DBOperation()
        F.Close()
    End Sub


    ''' <summary>
    ''' Sets the current cell to the InvoiceID column of the last row, which scrolls the grid to the
    ''' bottom. Any failure, such as a missing or hidden column, is ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Compute returns DBNull over an empty table. Its ToString is then empty and Val turns it into
    ''' 0. Example: 12.5 and 7.254 sum to 19.754 and are returned as 19.75. A bad column name also
    ''' yields 0.
    ''' </summary>
    Public Function SumTotal(ByVal T As String)
        Try
            Return Math.Round(Val(Tb.Tables("ViewAllInvoice").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Appends a separator row of "=" marks and then a totals row. Only TotalInv, DiscountInv,
    ''' TaxAmount and NetInv are summed. Any error leaves whatever rows were already added.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim Rowt As DataRow
            Rowt = Tb.Tables("ViewAllInvoice").NewRow()
            Rowt("InvoiceID") = DBNull.Value
            Rowt("DateGr") = "========"
            Rowt("PCName") = "================="
            Rowt("Type") = "======="
            Rowt("Customer") = "=========="
            Rowt("SalName") = "=========="
            Rowt("InvoiceID") = 0
            Tb.Tables("ViewAllInvoice").Rows.Add(Rowt)

            Rowt = Tb.Tables("ViewAllInvoice").NewRow()
            ' The "TotalN" label goes in the customer-name column, so the totals row reads as a
            ' named line.
            Rowt("PCName") = Clsmain.GetMsg("TotalN")
            Rowt("TaxAmount") = SumTotal("TaxAmount")
            Rowt("NetInv") = SumTotal("NetInv")
            Rowt("DiscountInv") = SumTotal("DiscountInv")
            Rowt("TotalInv") = SumTotal("TotalInv")
            Tb.Tables("ViewAllInvoice").Rows.Add(Rowt)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Only text that IsDate accepts is reformatted. Anything else, such as an empty mask followed
    ''' by a time, is returned unchanged.
    ''' </summary>
    Private Function DateText(ByVal s As String) As String
        If IsDate(s) Then Return Format(CDate(s), "yyyy/MM/dd HH:mm")
        Return s
    End Function

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F7 searches and F4 prints, each only while its button is enabled. Escape closes the form. No
    ''' return value is set, so the function returns False and every key still goes through normal
    ''' processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then FillGridSearch() Else Exit Function
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then BTNPRINTED() Else Exit Function
        End If
        If keyData = Keys.Escape Then Me.Close()
    End Function
    ''' <summary>
    ''' Compares names case-insensitively against this form's MdiChildren. On the first match it
    ''' shows that form, brings it to the front and returns True. Otherwise it returns False.
    ''' </summary>
    Private Function NOtOpen(ByVal frm As String) As Boolean
        Dim s As Boolean = False

        For Each fr As Form In MdiChildren
            If UCase(fr.Name) = UCase(frm) Then
                s = True
                fr.Show()
                fr.BringToFront()
                Return s
            Else
                s = False
            End If
        Next
        Return s
    End Function
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            ' The totals row has a null InvoiceID whose text is empty and the separator row has 0,
            ' so double-clicking either opens nothing. A missing CurrentRow throws and is swallowed.
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString <> "" AndAlso DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString <> "0" Then
                Dim frm As New FrmSalesInvoices

                ' A stored width of "0" means the invoice form keeps its designed width.
                If Clsmain.GetSizeWForm("Sales") <> "0" Then frm.Width = Clsmain.GetSizeWForm("Sales")
                ' The grid's InvoiceID cell holds InvNo, the alias set in the query. GetInvoiceRef
                ' turns that number into the reference the invoice form loads.
                frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                frm.MdiParent = MdiParent
                frm.Show()

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handling DataError stops the grid from showing its default error dialog for cells it cannot
    ''' format.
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

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Prints whatever the last search put in Tb, summary rows included. The title's dates are read
    ''' from the controls at print time, so if they were changed after the search, the title and the
    ''' data can disagree. The report file is chosen by language from the startup folder.
    ''' </summary>
    Function BTNPRINTED()
        Try


            Dim FromDate = ""
            Dim ToDate = ""

            FromDate = DateText(DTFrom.Text & " " & FromTime.Text)
            ToDate = DateText(DTTo.Text & " " & ToTime.Text)

            Dim Title = ""
            Dim ReportName = ""
            Dim RepTitle = ""

            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\ReportOfSalesInvoice.rpt"
                RepTitle = "كشف فواتير المبيعات من تاريخ : " & FromDate & " إلى تاريخ : " & ToDate & ""
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\ReportOfSalesInvoiceEng.rpt"
                RepTitle = "Report Of Sales Invoice From Date : " & FromDate & " To Date : " & ToDate & ""
            End If

            Dim DS As New Reports.ClsReport
            DS.SetvaluesForReport(Title, Tb, ReportName, "ViewAllInvoice")
            Dim vFrmMainReport As New Reports.FrmMainReport()
            vFrmMainReport.GetValue(2, RepTitle, "", "", "")
            vFrmMainReport.Show()

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Shared by the two number boxes and the mobile box. Only digits, Enter (13), NUL (0) and
    ''' Backspace (8) get through, and every other key is swallowed.
    ''' </summary>
    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress, TxtMobileCustomer.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 _
             AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' The first search runs before SetThisFormPermissions, so the initial list appears even when
    ''' BtnShow will then be disabled.
    ''' </summary>
    Private Sub FrmReportOfSalesInvoices_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FillGridSearch()
        SetThisFormPermissions()

    End Sub

    Private Sub btnPrintCashier_Click(sender As Object, e As EventArgs) Handles btnPrintCashier.Click
        BTNPRINTEDC()
    End Sub

    ''' <summary>
    ''' Sends the same Tb to the cashier-style report. The title is the company name and the branch
    ''' name on two lines, and the date range goes into the subtitle.
    ''' </summary>
    Function BTNPRINTEDC()
        Try
            Dim FromDate = ""
            Dim ToDate = ""

            FromDate = DateText(DTFrom.Text & " " & FromTime.Text)
            ToDate = DateText(DTTo.Text & " " & ToTime.Text)

            Dim Title = ""
            Dim ReportName = ""
            Dim RepTitle = ""
            Dim subRepTitle = ""
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\SalesInvoicesCashAll.rpt"
                subRepTitle = "كشف فواتير المبيعات من  : " & vbNewLine & FromDate & " إلى : " & ToDate
                RepTitle = Clsmain.GetEnter2("CompanyInformation", "CINameArb") & vbNewLine & Clsmain.GetEnter4("BranchsAndWarehouse", "BWBrWaName", "BWCode", BranchID)
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\SalesInvoicesCashAllEng.rpt"
                subRepTitle = " Report Of Sales Invoice From : " & vbNewLine & FromDate & " To : " & ToDate
                RepTitle = Clsmain.GetEnter2("CompanyInformation", "CINameEng") & vbNewLine & Clsmain.GetEnter4("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", BranchID)
            End If

            Dim DS As New Reports.ClsReport
            DS.SetvaluesForReport(Title, Tb, ReportName, "ViewAllInvoice")
            Dim vFrmMainReport As New Reports.FrmMainReport()
            vFrmMainReport.GetValue(11, RepTitle, subRepTitle, "", "")
            vFrmMainReport.Show()

        Catch ex As Exception
        End Try
    End Function

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click

    End Sub

    ''' <summary>
    ''' When a name is entered, the customer branch list narrows to branches of customers whose
    ''' PCName equals it exactly, with single quotes doubled. An empty name restores the full branch
    ''' list. Either way the selection goes back to 0, meaning no branch filter.
    ''' </summary>
    Private Sub TxtCustomerName_Leave(sender As Object, e As EventArgs) Handles TxtCustomerName.Leave
        Try

            Dim Qr As String
            Dim DT As New DataSet
            If TxtCustomerName.Text.Trim <> "" Then
                Qr = "SELECT ID,PCName,PCName FROM CustomersBranch where BranchID=" & BranchID & " and CustomerID in (Select ProviderCustomerID from ProviderCustomers where BranchID=" & BranchID & " and FrmValueCust=0 and PCName=N'" & TxtCustomerName.Text.Replace("'", "''") & "')"
                Clsmain.filldataset(CmbCusomerBranch, DT, Qr, "1")
                Me.CmbCusomerBranch.SelectedValue = 0
            Else
                Qr = "SELECT ID,PCName,PCName FROM CustomersBranch where BranchID=" & BranchID & ""
                Clsmain.filldataset(CmbCusomerBranch, DT, Qr, "1")
                Me.CmbCusomerBranch.SelectedValue = 0
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub TxtCustomerName_Load(sender As Object, e As EventArgs) Handles TxtCustomerName.Load

    End Sub

    ''' <summary>
    ''' Accepts only digits (48 to 57), the period (46) and Backspace (8).
    ''' </summary>
    Private Sub TxtBalance_KeyPress(sender As Object, e As KeyPressEventArgs)
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then

        ElseIf (Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8) Then

        Else

            e.Handled = True


        End If
    End Sub

    ''' <summary>
    ''' The handler flips Checked itself and sets the waybill column to match, so the menu tick and
    ''' the column visibility stay in step. The card and coupon handlers below do the same.
    ''' </summary>
    Private Sub ShowPolicy_Click(sender As Object, e As EventArgs) Handles ShowPolicy.Click
        If ShowPolicy.Checked = True Then
            ShowPolicy.Checked = False
            DGVINVOICE.Columns.Item("WaybillNo").Visible = False
        Else
            ShowPolicy.Checked = True
            DGVINVOICE.Columns.Item("WaybillNo").Visible = True
        End If
    End Sub

    Private Sub ShowCardNo_Click(sender As Object, e As EventArgs) Handles ShowCardNo.Click
        If ShowCardNo.Checked = True Then
            ShowCardNo.Checked = False
            DGVINVOICE.Columns.Item("CardNoCustomer").Visible = False
        Else
            ShowCardNo.Checked = True
            DGVINVOICE.Columns.Item("CardNoCustomer").Visible = True
        End If
    End Sub

    Private Sub ShowCoponNo_Click(sender As Object, e As EventArgs) Handles ShowCoponNo.Click
        If ShowCoponNo.Checked = True Then
            ShowCoponNo.Checked = False
            DGVINVOICE.Columns.Item("CouponNo").Visible = False
        Else
            ShowCoponNo.Checked = True
            DGVINVOICE.Columns.Item("CouponNo").Visible = True
        End If
    End Sub

    Private Sub CmbNameSalesman_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameSalesman.SelectedIndexChanged

    End Sub

    Private Sub CmbCostCenter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCostCenter.SelectedIndexChanged

    End Sub

    Private Sub TxtMobileCustomer_TextChanged(sender As Object, e As EventArgs) Handles TxtMobileCustomer.TextChanged

    End Sub

    ''' <summary>The screen that opened the report (1: the cashier display).</summary>
    Dim adjuR As String = ""
    ''' <summary>
    ''' Stores the argument in adjuR and returns it unchanged.
    ''' </summary>
    Public Function GetTypeAddjR(ByVal Addj As String)
        adjuR = Addj
        Return Addj
    End Function
End Class
