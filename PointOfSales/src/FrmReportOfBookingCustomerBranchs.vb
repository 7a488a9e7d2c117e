' Lets the user filter rows of ViewAllInvoice by date ranges, customer name or mobile, branch,
' cost center, user and two status selectors, then shows them in DGVINVOICE followed by a divider
' row and a totals row. Load sets the default selections and dates. Shown runs a first search and
' then applies the permission to BtnShow; BtnShow or F7 reruns FillGridSearch. FillGridSearch
' fills the shared DataSet Tb, then calls ADDTotal and MoveRow on the same table. Double-clicking
' a row stores its branch and invoice reference in the public fields and closes the form.
Imports BasicData
Imports Classes

Public Class FrmReportOfBookingCustomerBranchs
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Tb is cleared and refilled on every search; ADDTotal and SumTotal both work on its table
    ''' named ViewAllInvoice.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlClient.SqlDataAdapter
    Dim cmd As SqlClient.SqlCommandBuilder
    ''' <summary>
    ''' BrJOBID and InJOBID stay "0" until a row is double-clicked, so "0" means no row was chosen.
    ''' </summary>
    Public BrJOBID As String = "0"
    Public InJOBID As String = "0"
    Private Sub FrmReportOfBookingCustomerBranchs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setting the status raises SelectedIndexChanged, which enables CmbBookingType for index 1
        ' and resets it to 0 before the next line sets it again.
        CmbStatsBooking.SelectedIndex = 1
        CmbBookingType.SelectedIndex = 0

        FillComboBoxes()
        ' SelectionChangeCommitted does not fire for values set in code, so it is called directly
        ' to fill the cost centers for the branch preselected in FillComboBoxes.
        CmbBranchName_SelectionChangeCommitted(sender, e)
        DUOrder.SelectedIndex = 1
        Try
            ' The order-date range starts at the current financial year's start; any failure in
            ' this block is swallowed and leaves the remaining dates as they were.
            DTFrom.Text = Clsmain.GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID)

            DTFromEnd.Text = DTFrom.Text

            Dim bookingDayString As String = Clsmain.GetEnter2("SettingSystem", "BookingDay")

            ' The delivery range ends BookingDay days from now, written as yyyy/MM/dd; e.g. a
            ' setting of "7" gives seven days ahead, and Val turns an empty or non-numeric setting
            ' into 0, so the range then ends today.
            DTToEnd.Text = Format(DateAdd("d", Val(bookingDayString), Now), "yyyy/MM/dd")

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Both combos are filled through Clsmain.filldataset with one shared DataSet and then set to
    ''' value 0, which FillGridSearch treats as no filter.
    ''' </summary>
    Sub FillComboBoxes()

        Dim StrSql As String
        Dim da As New DataSet
        StrSql = "SELECT BWCode,BWBrWaName,BWBrWaNameEng FROM BranchsAndWarehouse where BWType=0"
        Clsmain.filldataset(CmbBranchName, da, StrSql, "1")
        CmbBranchName.SelectedValue = 0

        StrSql = "SELECT UserID,UserName,UserName FROM UsersData "
        Clsmain.filldataset(CmbUserName, da, StrSql, "1")
        CmbUserName.SelectedValue = 0

    End Sub
    ''' <summary>
    ''' Lists MainData rows with MFrmValue=5, narrowed to the selected branch unless the branch
    ''' value is 0.
    ''' </summary>
    Sub FillCostCenter()
        Dim StrSql As String
        Dim da As New DataSet

        If CmbBranchName.SelectedValue = 0 Then
            StrSql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5"
        Else
            StrSql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & CmbBranchName.SelectedValue & ""
        End If

        Clsmain.filldataset(CmbCostCenter, da, StrSql, "1")
        CmbCostCenter.SelectedValue = 0

        ' When CostCenterPosID is not "0" the combo is locked to that cost center, so searches
        ' cannot choose another.
        If CostCenterPosID <> "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        End If
    End Sub
    Private Sub SetThisFormPermissions()

        Dim clsPerm As New ClsPermissions()

        ' F7 checks this same button state, so permission 561 also governs the keyboard shortcut.
        BtnShow.Enabled = clsPerm.HasPermission(PermissionString, 561)


    End Sub

    ''' <summary>
    ''' Builds SqlDet as a chain of " And ..." clauses appended after the FinancialID condition,
    ''' ending with one ORDER BY; OrderBy holds the ordering separately for the ROW_NUMBER window,
    ''' so Sr follows the row order.
    ''' </summary>
    Private Sub FillGridSearch()
        Dim _Wait As New FrmPleaseWait()
        _Wait.Show()
        ' DoEvents lets the wait form paint before the blocking query runs.
        Application.DoEvents()

        Try
            Dim SqlDet As String = ""
            Dim OrderBy As String = ""

            ' A blank masked date box reads "/  /"; a range is added only when both of its ends
            ' are filled, so a single filled end is ignored.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                SqlDet += " And DateGr  BETWEEN @DateFrom AND @DateTo"
            End If
            If DTFromEnd.Text.Trim <> "/  /" And DTToEnd.Text.Trim <> "/  /" Then
                SqlDet += " And DateDelivery  BETWEEN @DateFromEnd AND @DateToEnd"
            End If
            SqlDet += "  And FrmValue=" & 30 & ""


            If TxtCustomerName.Text.Trim = "" Then

            Else
                SqlDet += "  And (PCName like @CustomerName OR PCNameEng like @CustomerName)"
            End If
            ' Value "0" means all branches, matching the value preselected in FillComboBoxes.
            If CmbBranchName.SelectedValue = "0" Then

            Else
                SqlDet += "  And BranchID=" & CmbBranchName.SelectedValue & ""
            End If
            If TxtMobileCustomer.Text.Trim = "" Then

            Else
                SqlDet += "  And (MobileCustomer =@Mobile OR Mobile=@Mobile)"
            End If
            If CmbCostCenter.SelectedValue = "0" Then


            Else
                Dim CostCenterID As String = CmbCostCenter.SelectedValue
                Dim strCostID, ResultSearch As String
                strCostID = ""

                ' LoadTreeCostCenter gets the chosen ID and an empty accumulator, and its result
                ' is pasted straight into an IN list, so it has to come back as comma-separated
                ' IDs.
                strCostID = Clsmain.LoadTreeCostCenter(CostCenterID, strCostID)
                ResultSearch = " And CostCenterID  in (" & strCostID & ") "
                SqlDet += ResultSearch
            End If

            If CmbUserName.SelectedValue = 0 Then

            Else
                SqlDet += "  And UserID = " & CmbUserName.SelectedValue & ""
            End If
            ' Status 1 keeps invoices whose summed (Quantity-OtherPrice)*QuantityFull under
            ' FrmValue 30 exceeds the summed Quantity*QuantityFull of FrmValue 9 rows linked by
            ' BookingID (filtered on the global BranchID); e.g. 10 against 4 is kept, while status
            ' 2 keeps 10 against 10 or more. Both drop invoices named as ReturnInvoiceID by a
            ' FrmValue 31 row, status 3 keeps only those, and index 0 adds no status clause.
            If CmbStatsBooking.SelectedIndex = 1 Then
                SqlDet += "  And (isnull((Select Sum((Quantity-OtherPrice)*(QuantityFull)) from ViewAllInvoice_InvoiceDetails where BranchID=ViewAllInvoice.BranchID and FinancialID=" _
        & FinancialID & " and FrmValue=30 and InvoiceID=ViewAllInvoice.InvoiceID),0)>isnull((Select Sum(Quantity*QuantityFull) from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID _
            & " and FinancialID=" & FinancialID & " and FrmValue=9 and BookingID=ViewAllInvoice.InvoiceID),0))"
                SqlDet += "  And InvoiceID  not in  (select ReturnInvoiceID from AllInvoices where BranchID =ViewAllInvoice.BranchID And FinancialID= " & FinancialID & " and FrmValue=31) "

            ElseIf CmbStatsBooking.SelectedIndex = 2 Then
                SqlDet += "  And (isnull((Select Sum((Quantity-OtherPrice)*(QuantityFull)) from ViewAllInvoice_InvoiceDetails where BranchID =ViewAllInvoice.BranchID and FinancialID=" _
  & FinancialID & " and FrmValue=30 and InvoiceID=ViewAllInvoice.InvoiceID),0)<=isnull((Select Sum(Quantity*QuantityFull) from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID _
      & " and FinancialID=" & FinancialID & " and FrmValue=9 and BookingID=ViewAllInvoice.InvoiceID),0))"
                SqlDet += "  And InvoiceID  not in  (select ReturnInvoiceID from AllInvoices where BranchID =ViewAllInvoice.BranchID And FinancialID= " & FinancialID & " and FrmValue=31) "

            ElseIf CmbStatsBooking.SelectedIndex = 3 Then
                SqlDet += "  And InvoiceID  in (select ReturnInvoiceID from AllInvoices where BranchID =ViewAllInvoice.BranchID And FinancialID= " & FinancialID & " and FrmValue=31) "
            End If
            ' Type 1 keeps invoices not referenced by BookingID of a FrmValue 23 row; types 2 and
            ' 3 keep referenced ones, split by whether that row is a ReturnInvoiceID of a FrmValue
            ' 24 row, with 3 also dropping those referenced by FrmValue 5. Types 4 and 5 make the
            ' same split for FrmValue 5 against FrmValue 6, and index 0 adds nothing.
            If CmbBookingType.SelectedIndex = 1 Then
                SqlDet += "  And InvoiceID  not in (select BookingID from AllInvoices where OrderPurchase =ViewAllInvoice.BranchID And FinancialID= " & FinancialID & " and FrmValue=23) "

            ElseIf CmbBookingType.SelectedIndex = 2 Then
                SqlDet += "  And InvoiceID  in     (select BookingID from AllInvoices where OrderPurchase =ViewAllInvoice.BranchID And FinancialID= " & FinancialID & " and FrmValue=23 and InvoiceID not in (Select ReturnInvoiceID   from AllInvoices as AllInvoices1 where AllInvoices1.FrmValue=24 and AllInvoices1.BranchID=BranchID)) "
            ElseIf CmbBookingType.SelectedIndex = 3 Then
                SqlDet += "  And InvoiceID  in     (select BookingID from AllInvoices where OrderPurchase =ViewAllInvoice.BranchID And FinancialID= " & FinancialID & " and FrmValue=23 and InvoiceID in     (Select ReturnInvoiceID   from AllInvoices as AllInvoices1 where AllInvoices1.FrmValue=24 and AllInvoices1.BranchID=BranchID)) " _
                    & " And InvoiceID  not in (select BookingID from AllInvoices where QutationID =ViewAllInvoice.BranchID  And FinancialID= " & FinancialID & " and FrmValue=5) "
            ElseIf CmbBookingType.SelectedIndex = 4 Then
                SqlDet += "  And InvoiceID  in     (select BookingID from AllInvoices where QutationID =ViewAllInvoice.BranchID And FinancialID= " & FinancialID & " and FrmValue=5 " _
                           & " and InvoiceID not in (Select ReturnInvoiceID   from AllInvoices as AllInvoices1 where AllInvoices1.FrmValue=6  and AllInvoices1.BranchID=ViewAllInvoice.BranchID and AllInvoices1.QutationID=QutationID)) "
            ElseIf CmbBookingType.SelectedIndex = 5 Then
                SqlDet += "  And InvoiceID  in     (select BookingID from AllInvoices where QutationID =ViewAllInvoice.BranchID And FinancialID= " & FinancialID & " and FrmValue=5 " _
                      & " and InvoiceID     in (Select ReturnInvoiceID   from AllInvoices as AllInvoices1 where AllInvoices1.FrmValue=6  and AllInvoices1.BranchID=ViewAllInvoice.BranchID and AllInvoices1.QutationID=QutationID)) "
            End If
            ' The ORDER BY must be the last thing appended to SqlDet. Name order depends on
            ' currentLanguage; with any other language value no order is added and OrderBy stays
            ' empty.
            If DUOrder.SelectedIndex = 0 Then
                If currentLanguage = "ar-Sa" Then
                    SqlDet += " Order By PCName"
                    OrderBy = " Order By PCName"
                ElseIf currentLanguage = "en-Us" Then
                    SqlDet += " Order By PCNameEng"
                    OrderBy = " Order By PCNameEng"
                End If
            ElseIf DUOrder.SelectedIndex = 1 Then
                ' The outer sort casts InvoiceID to int, so 10 follows 9 instead of 1, while the
                ' ROW_NUMBER window sorts by the raw InvoiceID.
                SqlDet += " Order By Cast(InvoiceID as int)"
                OrderBy = " Order By InvoiceID"
            ElseIf DUOrder.SelectedIndex = 2 Then

                SqlDet += " Order By DateGr,TimeIN"
                OrderBy = " Order By DateGr,TimeIN"

            ElseIf DUOrder.SelectedIndex = 3 Then

                SqlDet += " Order By DateDelivery,TimeDelivery"
                OrderBy = " Order By DateDelivery,TimeDelivery"

            End If

            Dim NameF = ""
            ' The result's PCName column is this branch name in the UI language, not a customer
            ' name.
            If currentLanguage = "ar-Sa" Then
                NameF = "BWBrWaName"
            ElseIf currentLanguage = "en-Us" Then

                NameF = "BWBrWaNameEng"
            End If
            ' InvNo is exposed as InvoiceID and BranchID as BraID, the two columns the
            ' double-click handler reads.
            Ad = New SqlClient.SqlDataAdapter("Select ROW_NUMBER() OVER(" & OrderBy & ") as Sr,InvoiceCode,InvNo as InvoiceID,(Select " & NameF & " from BranchsAndWarehouse where BWCode=BranchID) as PCName,DateGr,DateDelivery,TimeDelivery,DiscountInv,NetInv,BranchID as BraID from dbo.ViewAllInvoice" _
       & " where  FinancialID= " & FinancialID & " " & SqlDet & " ", SqlConstring)
            ' All six parameters are added whether or not their clause was appended; dates go in
            ' as the text shown in the boxes.
            Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateFromEnd", DTFromEnd.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateToEnd", DTToEnd.Text)
            ' The name is passed as typed, so LIKE matches the whole value unless the user types %
            ' or _ wildcards.
            Ad.SelectCommand.Parameters.AddWithValue("@CustomerName", TxtCustomerName.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@Mobile", TxtMobileCustomer.Text)

            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clearing first keeps old rows out of the new results and out of the totals.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
            Me.DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")
            ' ADDTotal needs the filled table because it appends its rows to it, and MoveRow then
            ' jumps to the last row.
            ADDTotal()
            MoveRow()
        Catch ex As Exception

        End Try
        ' This runs after the Try, so it runs and the wait form closes even when the query or fill
        ' failed.
        Clsmain.DBOperation()
        _Wait.Close()
    End Sub

    ''' <summary>
    ''' Places the current cell in the InvoiceID column of the last grid row, scrolling it into
    ''' view; an empty grid is left alone.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Me.DGVINVOICE.CurrentCell = Me.DGVINVOICE.Item("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sums column T with DataTable.Compute over every row, including the zero-amount divider; Val
    ''' turns an empty result (no rows or all null) into 0, then rounds to 2 places, e.g. 10.456 and
    ''' 2.1 give 12.56. Any error, such as a missing column, returns 0.
    ''' </summary>
    Function SumTotal(ByVal T As String)
        Try

            Return Math.Round(Val(Tb.Tables("ViewAllInvoice").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            Return 0

        End Try

    End Function
    Private Sub ADDTotal()
        Try
            Dim Row As DataRow
            ' The divider row carries zero amounts so it adds nothing to the sums taken next.
            Row = Tb.Tables("ViewAllInvoice").NewRow

            Row("InvoiceID") = DBNull.Value
            Row("DateGr") = "========"
            Row("PCName") = "================"
            Row("DiscountInv") = 0
            Row("TotalInv") = 0
            Row("NetInv") = 0
            Row("BonusPercent") = 0
            Row("TaxAmount") = 0
            Tb.Tables("ViewAllInvoice").Rows.Add(Row)
            '=======================================

            Row = Tb.Tables("ViewAllInvoice").NewRow
            ' The totals row gets the localized label from GetMsg and the sums of every row, the
            ' divider included.
            Row("PCName") = Clsmain.GetMsg("TotalN") '"الكلي"
            Row("NetInv") = SumTotal("NetInv")

            Row("DiscountInv") = SumTotal("DiscountInv")
            Row("TotalInv") = SumTotal("TotalInv")
            Row("BonusPercent") = SumTotal("BonusPercent")
            Row("TaxAmount") = SumTotal("TaxAmount")
            Tb.Tables("ViewAllInvoice").Rows.Add(Row)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' F7 reruns the search only while BtnShow is enabled; Escape closes the form.
    ''' </summary>
    Protected Overloads Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                FillGridSearch()
            Else
            End If
        End If
        If keyData = Keys.Escape Then

            Me.Close()
        End If
    End Function
    ''' <summary>
    ''' Returns True, and shows and raises the child, when an MDI child with the given name,
    ''' compared case-insensitively, is already open.
    ''' </summary>
    Private Function NOtOpen(ByVal frm As String) As Boolean
        NOtOpen = False
        For Each childform As Form In Me.MdiChildren
            If UCase(childform.Name) = UCase(frm) Then
                NOtOpen = True
                childform.Show()
                childform.BringToFront()
                Exit For
            End If
        Next childform
    End Function

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            ' The branch ID is stored as is, while the displayed InvoiceID (InvNo) goes through
            ' GetInvoiceRef before being stored; the form closes only if both steps succeed.
            BrJOBID = DGVINVOICE.CurrentRow.Cells("BraID").Value.ToString
            InJOBID = Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString)
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handling DataError stops the grid from showing its default error dialog for cell values it
    ''' cannot display.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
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
    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Lets through Enter (13), 0, Backspace (8) and digits; every other key is marked handled
        ' and discarded.
        If (Asc(e.KeyChar) <> 13) AndAlso (Asc(e.KeyChar) <> 0) AndAlso (Asc(e.KeyChar) <> 8) AndAlso (Not IsNumeric(e.KeyChar)) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TxtFromNo_TextChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The first search runs here unconditionally; the permission string is loaded afterward, so
    ''' SetThisFormPermissions only governs later searches through BtnShow and F7.
    ''' </summary>
    Private Sub FrmReportOfBookingCustomerBranchs_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        FillGridSearch()
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)

        SetThisFormPermissions()
    End Sub
    ''' <summary>
    ''' Booking-type filters only make sense under status 1; any other status disables the combo and
    ''' resets it to 0, so FillGridSearch adds no booking-type clause.
    ''' </summary>
    Private Sub CmbStatsBooking_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbStatsBooking.SelectedIndexChanged
        If CmbStatsBooking.SelectedIndex = 1 Then
            CmbBookingType.Enabled = True
            CmbBookingType.SelectedIndex = 0

        Else
            CmbBookingType.Enabled = False
            CmbBookingType.SelectedIndex = 0

        End If
    End Sub

    ''' <summary>
    ''' Ctrl opens FrmSearchData with Frm "16" and selects the returned NOR unless it is "0"; On
    ''' Error Resume Next hides a failed assignment.
    ''' </summary>
    Private Sub CmbBranchName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBranchName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frmSearchData As New FrmSearchData
                frmSearchData.Frm = "16"
                frmSearchData.ShowDialog()

                If (frmSearchData.NOR <> "0") Then
                    CmbBranchName.SelectedValue = frmSearchData.NOR

                Else

                End If

        End Select
    End Sub
    ''' <summary>
    ''' Same Ctrl lookup as the branch combo, with Frm "24", for the user filter.
    ''' </summary>
    Private Sub CmbUserName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUserName.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frmSearchData As New FrmSearchData
                frmSearchData.Frm = "24"
                frmSearchData.ShowDialog()

                If (frmSearchData.NOR <> "0") Then
                    CmbUserName.SelectedValue = frmSearchData.NOR

                Else

                End If

        End Select
    End Sub
    ''' <summary>
    ''' Same Ctrl lookup with Frm "1"; focus is put back on the combo afterward whether or not a
    ''' value came back.
    ''' </summary>
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frmSearchData As New FrmSearchData
                frmSearchData.Frm = "1"
                frmSearchData.ShowDialog()

                If (frmSearchData.NOR <> "0") Then
                    CmbCostCenter.SelectedValue = frmSearchData.NOR

                Else

                End If
                CmbCostCenter.Focus()

        End Select
    End Sub
    ''' <summary>
    ''' Refills the cost centers for the new branch, which resets the selection to 0 unless
    ''' CostCenterPosID locks it.
    ''' </summary>
    Private Sub CmbBranchName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbBranchName.SelectionChangeCommitted
        FillCostCenter()
    End Sub
End Class
