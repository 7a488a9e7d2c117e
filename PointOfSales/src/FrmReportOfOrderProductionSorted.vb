' Lists records from the ViewAllInvoice view whose FrmValue is 28, for the current branch and
' financial year, adds a totals row, and can print the result. Load fills the filter combos, and
' Shown runs the first search. FillGridSearch builds a WHERE suffix from the number, date,
' customer and cost-center filters and fills the form-level dataset Tb. It binds the grid, then
' ADDTotal appends a separator row and a totals row. BTNPRINTED passes that same Tb to the report,
' so printing shows whatever the last search loaded, totals rows included.
Imports System.Data.SqlClient
Public Class FrmReportOfOrderProductionSorted
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Report dataset shared by FillGridSearch, SumTotal, ADDTotal and BTNPRINTED. Its table is
    ''' always named "ViewAllInvoice".
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Private Sub FrmReportOfOrderProductionSorted_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DTFrom.Text = Clsmain.GetSetting("D")

        FillComboBoxes()
    End Sub
    Sub FillComboBoxes()
        Dim T As String
        ' This local Tb hides the form-level field, so loading the combos never touches the report
        ' dataset.
        Dim Tb As New DataSet
        T = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, Tb, T, "1")
        ' A selected value of 0 means no filter; FillGridSearch skips the cost-center condition
        ' when it sees "0".
        CmbCostCenter.SelectedValue = 0
        ' When a position cost center is set, the combo is locked to it, so every search is
        ' limited to that center.
        If CostCenterPosID <> "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        End If

        T = "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where BranchID=" & BranchID & " and FrmValueCust=1"
        Clsmain.filldataset(CmbNameProvider, Tb, T, "1")
        ' Starts with no customer filter; see the three-way customer test in FillGridSearch.
        CmbNameProvider.SelectedValue = 0

    End Sub
    Private Sub SetThisFormPermissions()


    End Sub
    ''' <summary>
    ''' Sums one column of the loaded rows with DataTable.Compute, which skips null cells, and
    ''' rounds to 2 places. Example: 1.234 and 2.5 give 3.734, returned as 3.73. An all-null column
    ''' gives DBNull, whose text is "" and Val turns into 0. Any exception also returns 0.
    ''' </summary>
    Public Function SumTotal(ByVal T As String)
        Try
            SumTotal = Math.Round(Val(Tb.Tables("ViewAllInvoice").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Must run after the fill, and before anything else is added, so the sums cover only the
    ''' fetched rows.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim rowdr As DataRow
            rowdr = Tb.Tables("ViewAllInvoice").NewRow()
            ' The separator row sets no numeric columns, so its nulls do not change the sums taken
            ' next.
            rowdr("DateGr") = "========"
            rowdr("PCName") = "============"

            Tb.Tables("ViewAllInvoice").Rows.Add(rowdr)

            rowdr = Tb.Tables("ViewAllInvoice").NewRow()
            ' The totals row leaves InvoiceID null. CellDoubleClick then sees "" and does not try
            ' to open it.
            rowdr("PCName") = Clsmain.GetMsg("TotalN")
            rowdr("Quantity") = SumTotal("Quantity")
            rowdr("Quantity1") = SumTotal("Quantity1")
            rowdr("NetInv") = SumTotal("NetInv")
            rowdr("BonusPercent") = SumTotal("BonusPercent")
            Tb.Tables("ViewAllInvoice").Rows.Add(rowdr)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FillGridSearch()

        Dim frm As New Classes.FrmPleaseWait
        frm.Show()
        Application.DoEvents()
        Try
            Dim S As String = ""
            ' Both numbers give a range. From alone gives an exact match. To alone is ignored.
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                S = " And InvoiceID  BETWEEN @FromNo AND @ToNo"
            Else
                If TxtFromNo.Text <> "" Then
                    S = " And InvoiceID  =@FromNo"

                End If
            End If
            ' "/  /" is the trimmed text of an empty date box. The date range applies only when
            ' both boxes hold a date.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                S = S & " And DateGr  BETWEEN @DateFrom AND @DateTo"
            End If


            ' "0" adds no filter. Any other selected ID filters on PrCuID. With no selection, the
            ' typed text is matched as a substring of either the Arabic or the English name.
            If CmbNameProvider.SelectedValue = "0" Then
            ElseIf CmbNameProvider.SelectedValue <> 0 Then
                S = S & "  And PrCuID=" & CmbNameProvider.SelectedValue & ""
            ElseIf CmbNameProvider.Text.Trim <> "" Then
                S = S & "  And (PCName like N'%' + @ProviderName + N'%' Or PCNameEng like N'%' + @ProviderName + N'%')"
            End If
            If CmbCostCenter.SelectedValue = "0" Then
            Else
                Dim NameEnter As String = ""
                Dim CostCenterStr As String
                Dim SQLFilter As String
                ' The string LoadTreeCostCenter returns is put inside IN (...) as it stands.
                CostCenterStr = Clsmain.LoadTreeCostCenter(CmbCostCenter.SelectedValue, NameEnter)
                SQLFilter = " And CostCenterID  in (" & CostCenterStr & ") "
                S = S & SQLFilter
            End If
            S = S & "  And FrmValue=28"
            Dim CulName As String = ""
            ' Picks the name column by UI language. Only ar-Sa and en-Us set it.
            If currentLanguage = "ar-Sa" Then
                CulName = "PCName"

            ElseIf currentLanguage = "en-Us" Then
                CulName = "PCNameEng"
            End If
            ' The two subqueries sum Quantity and QuantityBouns over detail rows with ProductItem
            ' '0' that match the header on branch, financial year, invoice code and FrmValue.
            ' Ordering by Cast(InvoiceID as int) sorts numerically, so 9 comes before 10.
            ' ROW_NUMBER supplies the Sr column.
            Dim SelectCommand As New SqlCommand("Select ROW_NUMBER() OVER(ORDER BY InvoiceID) as Sr,InvoiceCode,InvNo as InvoiceID,DateGr,Note," & CulName & " as PCName,(Select Sum(Quantity) from dbo.ViewAllInvoice_InvoiceDetails where dbo.ViewAllInvoice_InvoiceDetails.BranchID=dbo.ViewAllInvoice.BranchID and dbo.ViewAllInvoice_InvoiceDetails.FinancialID=dbo.ViewAllInvoice.FinancialID and dbo.ViewAllInvoice_InvoiceDetails.InvoiceCode=dbo.ViewAllInvoice.InvoiceCode and dbo.ViewAllInvoice_InvoiceDetails.FrmValue=dbo.ViewAllInvoice.FrmValue and dbo.ViewAllInvoice_InvoiceDetails.ProductItem='0') As Quantity,(Select Sum(QuantityBouns) from dbo.ViewAllInvoice_InvoiceDetails where dbo.ViewAllInvoice_InvoiceDetails.BranchID=dbo.ViewAllInvoice.BranchID and dbo.ViewAllInvoice_InvoiceDetails.FinancialID=dbo.ViewAllInvoice.FinancialID and dbo.ViewAllInvoice_InvoiceDetails.InvoiceCode=dbo.ViewAllInvoice.InvoiceCode and dbo.ViewAllInvoice_InvoiceDetails.FrmValue=dbo.ViewAllInvoice.FrmValue and dbo.ViewAllInvoice_InvoiceDetails.ProductItem='0') As Quantity1,NetInv,BonusPercent from dbo.ViewAllInvoice where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " " & S & " ORDER BY Cast(InvoiceID as int)", New SqlConnection(SqlConstring))
            ' All five parameters are always added. SqlCommand accepts parameters that the query
            ' text does not use.
            SelectCommand.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
            SelectCommand.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
            SelectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)
            SelectCommand.Parameters.AddWithValue("@ProviderName", CmbNameProvider.Text)
            Ad = New SqlDataAdapter(SelectCommand)
            cmd = New SqlCommandBuilder(Ad)

            ' Clearing removes the previous rows and totals rows, so repeated searches do not pile
            ' up separator and total lines.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")


            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")

            ' Totals are added after binding, and then MoveRow selects the last row, which is the
            ' totals row when ADDTotal succeeds.
            ADDTotal()
            MoveRow()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        ' Runs whether the search succeeded or showed an error, and the wait window is closed in
        ' both cases.
        Clsmain.DBOperation()
        frm.Close()
    End Sub
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                ' Rows.Count - 1 is the last grid row. Selecting its InvoiceID cell scrolls it
                ' into view.
                DGVINVOICE.CurrentCell = DGVINVOICE.Item("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F7 searches and F4 prints, each only while its button is enabled, so the button permissions
    ''' also govern the keys. Escape closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = System.Windows.Forms.Keys.F7 Then

            If BtnShow.Enabled = True Then
                FillGridSearch()

            End If
        End If
        If keyData = System.Windows.Forms.Keys.F4 Then

            If BtnPrint.Enabled = True Then
                BTNPRINTED()

            End If
        End If


        If keyData = System.Windows.Forms.Keys.Escape Then

            Me.Close()
        End If


    End Function

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            ' Separator and totals rows have a null InvoiceID, whose text is "", so they open
            ' nothing.
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString <> "" Then
                Dim BILL As New FrmOrderProductionSort
                ' A stored width of "0" keeps the order form's own width.
                If Clsmain.GetSizeWForm("SoEd") <> "0" Then BILL.Width = Clsmain.GetSizeWForm("SoEd")
                BILL.GetTypeAddj(0, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                BILL.MdiParent = Me.MdiParent
                BILL.Show()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        ' Handling DataError at all stops the grid's default error dialog for cells it cannot
        ' format.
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
    ''' Chooses the report file and title by language and hands it the current Tb. An empty SQL
    ''' string is passed, so no new query is run. Errors are dropped silently.
    ''' </summary>
    Public Function BTNPRINTED()
        Try


            Dim Sqlstring As String = ""
            Dim AccountName As String = ""

            Dim Header As String = ""
            Dim Msg As String = ""
            If currentLanguage = "ar-Sa" Then
                Header = Application.StartupPath & "\ReportOfProductionOrderSorted.rpt"
                Msg = " كشف أوامر فـرز الاصناف تجميعي من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                Header = Application.StartupPath & "\ReportOfProductionOrderSortedEng.rpt"
                Msg = " Report Of Sort Items Order Summary From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If
            Dim Cl As New Reports.ClsReport
            Cl.SetvaluesForReport(Sqlstring, Tb, Header, "ViewAllInvoice")
            Dim Con As New Reports.FrmMainReport
            Con.GetValue(2, Msg, "", "", "")
            Con.Show()
        Catch ex As Exception

        End Try
    End Function

    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtToNo.KeyPress, TxtFromNo.KeyPress
        ' Allows Enter (13), code 0, Backspace (8) and digits, and blocks every other key in both
        ' number boxes.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub FrmReportOfOrderProductionSorted_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' The first search runs once the form is visible, so the wait window appears over it.
        ' Permissions are loaded afterwards.
        FillGridSearch()
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)

        SetThisFormPermissions()

    End Sub
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        ' If the dialog or the assignment fails, the error is skipped and the combo keeps its
        ' value. A returned "0" resets the cost center to no filter.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "1"
                frm.ShowDialog()
                CmbCostCenter.SelectedValue = frm.NOR
                CmbCostCenter.Focus()
        End Select
    End Sub

    Private Sub CmbNameProvider_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameProvider.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "21"
                frm.ShowDialog()
                ' Unlike the cost-center lookup, a "0" result here keeps the current customer
                ' selection.
                If frm.NOR <> "0" Then
                    CmbNameProvider.SelectedValue = frm.NOR
                End If
        End Select
    End Sub

    Private Sub TxtFromNo_TextChanged(sender As Object, e As EventArgs) Handles TxtFromNo.TextChanged

    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
End Class
