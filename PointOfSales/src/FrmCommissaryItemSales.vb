' Builds a summary of salesman commissions on item sales for a date range, shown in a grid with a
' totals row. On load the customer, salesman and cost-center lists are filled for the current
' branch, and a POS-level salesman or cost center locks its combo box. The Shown event, the Show
' button or F7 runs FillGridSearch, which builds a grouped query from the chosen filters and fills
' the shared DataSet. ADDTotal then appends a separator and a totals row, and printing hands that
' same DataSet, extra rows included, to the report form.
Imports Classes
Imports System.Data.SqlClient
Imports BasicData

Public Class FrmCommissaryItemSales

    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Shared result set: filled by FillGridSearch, summed by SumTotal and ADDTotal, and passed
    ''' whole to the report by BTNPRINTED.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder


    Private Sub FrmCommissaryItemSales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The start date comes from a stored setting, while the end date keeps its designer value.
        DTFrom.Text = Clsmain.GetSetting("D")
        FillComboBoxes()
        ' Index 0 in these combos means no salesman-type filter and ordering by salesman code in
        ' FillGridSearch.
        CmbTypeSalesman.SelectedIndex = 0
        CmbOrder.SelectedIndex = 0
        CmbTypeInvoice.SelectedIndex = 0
    End Sub

    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        ' Pressing Ctrl opens the lookup dialog; any error during the lookup or the assignment is
        ' skipped by On Error Resume Next.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Fr As New FrmSearchData
                Fr.Frm = "1"
                Fr.ShowDialog()
                ' A dialog result of "0" means nothing was picked, so the current selection is
                ' kept.
                If Fr.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = Fr.NOR
                End If
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Each list is limited to the current BranchID, and SelectedValue 0 is the state
    ''' FillGridSearch reads as no filter.
    ''' </summary>
    Sub FillComboBoxes()

        Dim DsC As New DataSet
        Dim SqlT As String

        SqlT = "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where BranchID=" & BranchID & " and FrmValueCust=0"
        Clsmain.filldataset(CmbCustomerName, DsC, SqlT, 1)

        CmbCustomerName.SelectedValue = 0

        SqlT = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & " "
        Clsmain.filldataset(CmbNameSalesman, DsC, SqlT, 1)

        CmbNameSalesman.SelectedValue = 0

        ' With a POS salesman set, the combo is locked to that salesman, so every report run is
        ' filtered to that salesman's code.
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If

        SqlT = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, DsC, SqlT, 1)

        CmbCostCenter.SelectedValue = 0

        If CostCenterPosID <> "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        End If
    End Sub

    ''' <summary>
    ''' Appends optional WHERE conditions to SqlStr, then GROUP BY and ORDER BY, and splices SqlStr
    ''' onto the fixed SELECT so all conditions land after the base WHERE.
    ''' </summary>
    Private Sub FillGridSearch()
        Dim Frmwait As New FrmPleaseWait
        Frmwait.Show()
        Application.DoEvents()

        Try


            Dim SqlStr As String = ""

            ' Customer and salesman use SQL parameters whose values are bound further down under
            ' the same "0" test, so the placeholder and its value stay in step.
            If CmbCustomerName.SelectedValue = "0" Then
            Else
                SqlStr += " and PrCuID=@PrCuID"
            End If

            If CmbNameSalesman.SelectedValue = "0" Then
            Else
                SqlStr += "  and SalesManCode = @SalesManCode"
            End If

            If CmbTypeSalesman.SelectedIndex = "0" Then
            Else
                ' The combo index maps to SalType by subtracting one, e.g. index 1 gives SalType =
                ' 0 and index 2 gives SalType = 1.
                SqlStr += "  and SalType  = " & CmbTypeSalesman.SelectedIndex - 1 & ""
            End If

            If CmbCostCenter.SelectedValue = "0" Then
            Else
                Dim siSQL As String
                Dim siName As String
                Dim strtjar As String = CmbCostCenter.SelectedValue


                Dim strTreeLoad As String = ""
                ' The string returned here goes inside an IN clause, so the filter matches every
                ' ID in that list rather than only the selected cost center.
                siSQL = Clsmain.LoadTreeCostCenter(strtjar, strTreeLoad)

                siName = " and CostCenterID  in (" & siSQL & ") "

                SqlStr = SqlStr & siName
            End If
            ' GROUP BY has to follow all filter conditions, because SqlStr is appended right after
            ' the base WHERE clause.
            SqlStr = SqlStr & " Group By SalesManCode,SalName,SalNameEng"
            If CmbOrder.SelectedIndex = "0" Then
                SqlStr += "  Order by SalesManCode"

            ElseIf CmbOrder.SelectedIndex = "1" Then
                ' For any other language no ORDER BY is added, so row order is left to the server.
                If currentLanguage = "ar-Sa" Then
                    SqlStr += "  Order by SalName"

                ElseIf currentLanguage = "en-Us" Then
                    SqlStr += "  Order by SalNameEng"

                End If
            End If
            Dim SalName As String = ""
            If currentLanguage = "ar-Sa" Then
                SalName = "SalName"
            ElseIf currentLanguage = "en-Us" Then
                SalName = "SalNameEng"
            End If

            ' Rows with FrmValue 9 count positive and FrmValue 10 negative, e.g. 500 under 9 and
            ' 120 under 10 net to 380. Net holds TotalQty, SalesCash holds ComTotalSales,
            ' SalesCredit holds ComTotalQty, and CommisAmount is the sum of those last two.
            Ad = New SqlClient.SqlDataAdapter("Select SalesManCode," & SalName & " as SalName,Sum(Case When FrmValue=9 then TotalSales else -1*TotalSales End) as TotalSales,Sum(Case When FrmValue=9 then TotalQty else -1*TotalQty End) as Net,Sum(Case When FrmValue=9 then ComTotalSales else -1*ComTotalSales End) as SalesCash,Sum(Case When FrmValue=9 then ComTotalQty else -1*ComTotalQty End) as SalesCredit,Sum(Case When FrmValue=9 then  ComTotalSales else -1*ComTotalSales End)+Sum(Case When FrmValue=9 then  ComTotalQty else -1*ComTotalQty End) as CommisAmount from View_ReportSalesComissionItems where  BranchID=" & BranchID & " and DateGr>=@DateFrom and DateGr<=@DateTo and FrmValue in (9,10)" & SqlStr & "", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)
            If CmbCustomerName.SelectedValue <> "0" Then
                Ad.SelectCommand.Parameters.AddWithValue("@PrCuID", CmbCustomerName.SelectedValue)
            End If
            If CmbNameSalesman.SelectedValue <> "0" Then
                Ad.SelectCommand.Parameters.AddWithValue("@SalesManCode", CStr(CmbNameSalesman.SelectedValue))
            End If
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing first keeps repeated runs from piling rows onto the previous result.
            Tb.Clear()
            Ad.Fill(Tb, "SalesmanMovementSales")
            DGVINVOICE.DataSource = Tb.Tables("SalesmanMovementSales")

            ' Totals are appended after the fill, and MoveRow then moves the current cell to the
            ' last row, which is the totals row.
            ADDTotal()
            MoveRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

        Clsmain.DBOperation()
        Frmwait.Close()

    End Sub
    Private Sub MoveRow()
        Try
            ' Any failure while selecting the cell is ignored.
            If DGVINVOICE.Rows.Count > 0 Then DGVINVOICE.CurrentCell = DGVINVOICE("SalName", DGVINVOICE.Rows.Count - 1)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Sums a column with DataTable.Compute, reads the text back with Val and rounds to two places,
    ''' e.g. 10.25 and 2.5 give 12.75. Any error returns 0.
    ''' </summary>
    Function SumTotal(ByVal T As String) As Object
        Try
            SumTotal = Math.Round(Val(Tb.Tables("SalesmanMovementSales").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            SumTotal = 0
        End Try
    End Function

    Private Sub ADDTotal()
        Try
            ' The separator has empty numeric columns, which Compute's Sum skips. Its "----------"
            ' text is also where RowsAdded stops numbering.
            Dim r As DataRow = Tb.Tables("SalesmanMovementSales").NewRow
            r("SalName") = "----------"
            Tb.Tables("SalesmanMovementSales").Rows.Add(r)

            ' The totals row is computed before it is added, so its own values are not counted in
            ' the sums.
            r = Tb.Tables("SalesmanMovementSales").NewRow
            r("SalName") = Clsmain.GetMsg("TotalN")
            r("TotalSales") = SumTotal("TotalSales")
            r("Net") = SumTotal("Net")
            r("SalesCash") = SumTotal("SalesCash")
            r("SalesCredit") = SumTotal("SalesCredit")
            r("CommisAmount") = SumTotal("CommisAmount")
            Tb.Tables("SalesmanMovementSales").Rows.Add(r)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' F7 and F4 act only when the matching button is enabled. The function returns the default
    ''' False, so the key still goes through normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                FillGridSearch()
            Else

            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else

            End If
        End If
        If keyData = Keys.Escape Then Me.Close()
    End Function

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ' Separator and totals rows have no salesman code, so double-clicking them opens nothing.
        If DGVINVOICE.CurrentRow.Cells("SalesManCode").Value.ToString = "" Then
        Else
            Dim Fgr As New FrmCommissaryItemSalesDetails
            Fgr.DF = DTFrom.Text
            Fgr.DT = DTTo.Text

            Fgr.SalesmanID = DGVINVOICE.CurrentRow.Cells("SalesManCode").Value.ToString
            ' The detail form opens as a child of this form's MDI parent and gets the same date
            ' range.
            Fgr.MdiParent = Me.MdiParent
            Fgr.Show()
        End If
    End Sub

    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        ' Handling this event keeps the grid from showing its default data-error dialog.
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
    ''' Picks the report file and header text by UI language and passes the current DataSet,
    ''' separator and totals rows included, to the report.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim RPPath As String = ""
            Dim Headers As String = ""
            If currentLanguage = "ar-Sa" Then

                RPPath = Application.StartupPath & "\ReportOfSalesmanSalesCom.rpt"
                Headers = " تقرير عمولات مبيعات المندوبين / حسب عمولة الأصناف تجميعي" & " من تاريخ : " & DTFrom.Text & "" & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then

                RPPath = Application.StartupPath & "\ReportOfSalesmanSalesComEng.rpt"
                Headers = " Report Of Sales Commissions Salesman By Items Summary" & " From Date : " & DTFrom.Text & "" & " To Date : " & DTTo.Text & ""
            End If

            Dim clss As New Reports.ClsReport
            clss.SetvaluesForReport("", Tb, RPPath, "View_ReportSalesComissionItems")

            Dim frs As New Reports.FrmMainReport
            frs.GetValue(2, Headers, CmbOrder.Text, "", "")
            frs.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try


    End Function

    ''' <summary>
    ''' The query runs once the form is visible, so the wait form shows above it.
    ''' </summary>
    Private Sub FrmCommissaryItemSales_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        FillGridSearch()

    End Sub
    ''' <summary>
    ''' Renumbers the Sr column from 1 on every add, stopping at the separator so the separator and
    ''' totals rows get no number.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Dim ID As Integer = 1
        For Each dr As DataGridViewRow In DGVINVOICE.Rows
            If Not dr.IsNewRow Then
                If Convert.ToString(dr.Cells("SalName").Value) = "----------" Then
                    Exit For
                Else
                    dr.Cells("Sr").Value = ID
                    ID = ID + 1
                End If
            End If
        Next
    End Sub

    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        ' Same Ctrl lookup as the cost center combo, here with search mode "26" for salesmen.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Fr As New FrmSearchData
                Fr.Frm = "26"
                Fr.ShowDialog()
                If Fr.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = Fr.NOR
                End If
            Case Else
        End Select
    End Sub

    Private Sub CmbCustomerName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCustomerName.KeyUp
        ' Same Ctrl lookup pattern, with search mode "20" for customers.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Fr As New FrmSearchData
                Fr.Frm = "20"
                Fr.ShowDialog()
                If Fr.NOR <> "0" Then
                    CmbCustomerName.SelectedValue = Fr.NOR
                End If
            Case Else
        End Select
    End Sub


    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
End Class
