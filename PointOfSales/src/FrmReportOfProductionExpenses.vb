' Loads the current branch's production-expense distribution records into a grid, filtered by
' invoice number range, date range, expense type and note text, then appends a separator row and a
' total row. FillGridSearch builds the filter, fills the shared DataSet Tb through the adapter and
' binds it to the grid. It then calls ADDTotal and MoveRow, so the cursor lands on the total row.
' Printing hands that same Tb, total rows included, to the report, so a printout reflects the last
' search.
Imports System.Data.SqlClient
Public Class FrmReportOfProductionExpenses
    Dim Clsmain As New Classes.ClsClasses
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder

    Private Sub FrmReportOfProductionExpenses_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Only the start date is preset, from setting "D"; the first search on Shown uses it with
        ' expense type index 0.
        DTFrom.Text = Clsmain.GetSetting("D")
        CmbStats.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Sums column T with DataTable.Compute and rounds to two places. Val turns an empty result
    ''' into 0, and any exception also yields 0.
    ''' </summary>
    Function SumTotal(ByVal T As String)
        Try
            SumTotal = Math.Round(Val(Tb.Tables("DistributionExpenses").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            SumTotal = 0
        End Try

    End Function
    ''' <summary>
    ''' Appends two local rows that are never saved: a separator and a row carrying the total cost.
    ''' Any failure is silently ignored.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim r As DataRow = Tb.Tables("DistributionExpenses").NewRow
            r("DateGr") = "========"
            r("Note") = "============"
            Tb.Tables("DistributionExpenses").Rows.Add(r)
            r = Tb.Tables("DistributionExpenses").NewRow
            r("Note") = Clsmain.GetMsg("TotalN")
            ' The separator row added just before has no CostAmount, so Sum skips it and the total
            ' covers only fetched rows.
            r("CostAmount") = SumTotal("CostAmount")
            Tb.Tables("DistributionExpenses").Rows.Add(r)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub FillGridSearch()

        Dim F As New Classes.FrmPleaseWait
        F.Show()
        Application.DoEvents()
        Try
            Dim S$ = ""
            ' Both numbers give an inclusive range and only a From number gives an exact match. A
            ' To number alone adds no filter.
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                S = " And InvoiceCode  BETWEEN @FromNo AND @ToNo"
            ElseIf TxtFromNo.Text <> "" Then
                S = " And InvoiceCode  =@FromNo"
            End If

            ' "/  /" is the text of an empty masked date box, so the date filter applies only when
            ' both dates are filled.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                S += " And DateGr  BETWEEN @DateFrom AND @DateTo"
            End If
            If CmbStats.SelectedIndex <> 0 Then
                ' Index 0 means all types. Any other index is compared directly with DisType, so
                ' the combo order must match the stored codes.
                S += " And DisType  =" & CmbStats.SelectedIndex & ""
            End If
            If TxtNotes.Text.Trim <> "" Then
                S = S & " And Note  like N'%' + @Note + N'%' "
            End If

            ' Grouping yields one line per invoice with its summed cost. InvoiceCode comes back as
            ' the branch code, a hyphen and the number, which is why the double-click handler
            ' passes it through GetInvoiceRef.
            Ad = New SqlDataAdapter("Select  ROW_NUMBER() OVER(ORDER BY InvoiceCode) as Sr,'" & BranchCodeNo & "'+N'-'+Cast(InvoiceCode As Nvarchar) as InvoiceCode,DateGr,Note,Case when DisType=1 then N'" & Clsmain.GetMsg("Valueofmaterials") & "' else N'" & Clsmain.GetMsg("Timeofproduction") & "' End as BranchTo, sum(CostAmount) as CostAmount from DistributionExpenses where BranchID =" & BranchID & S & " Group By InvoiceCode,DateGr,Note,DisType ORDER BY Cast(InvoiceCode as int)", SqlConstring)
            ' All five parameters are always added. Those the built clause does not reference are
            ' simply unused by the query.
            Ad.SelectCommand.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@Note", TxtNotes.Text)

            cmd = New SqlCommandBuilder(Ad)
            ' Clearing first stops earlier results and earlier total rows from mixing with the new
            ' fill.
            Tb.Clear()
            Ad.Fill(Tb, "DistributionExpenses")
            DGVINVOICE.DataSource = Tb.Tables("DistributionExpenses")
            ADDTotal()

            MoveRow()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Runs after both success and failure, before the wait form closes.
        Clsmain.DBOperation()
        F.Close()
    End Sub
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                ' After ADDTotal the last row is the total row.
                DGVINVOICE.CurrentCell = DGVINVOICE.Item("InvoiceCode", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F7 searches and F4 prints, each only while its button is enabled; Escape closes. The
    ''' function returns False, so keys keep their normal handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                Call FillGridSearch()
            Else
                Exit Function
            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                Call BTNPRINTED()
            Else
                Exit Function
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            ' Separator and total rows have no InvoiceCode, so double-clicking them opens nothing.
            If DGVINVOICE.CurrentRow.Cells("InvoiceCode").Value.ToString <> "" Then
                Dim F As New FrmProductionExpenses
                F.GetTypeAddj(0, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceCode").Value.ToString))
                F.MdiParent = Me.MdiParent
                F.Show()
            End If

        Catch ex As Exception
        End Try
    End Sub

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
    ''' Chooses the report file and title by current language. For any other language both stay
    ''' empty.
    ''' </summary>
    Public Function BTNPRINTED() As Object
        Try
            Dim S$ = ""

            Dim WHER$ = ""

            Dim RptPath$ = ""
            Dim X$ = ""

            If currentLanguage = "ar-Sa" Then
                RptPath = Application.StartupPath & "\ReportOfProductionExpenses.rpt"
                X = "تقرير توزيع مصاريف الانتاج من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                RptPath = Application.StartupPath & "\ReportOfProductionExpensesEng.rpt"
                X = " Report Of Distribution Production Expenses From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If

            Dim Rpt As New Reports.ClsReport
            ' Passes the whole Tb, total rows included, with an empty WHER string.
            Rpt.SetvaluesForReport(WHER, Tb, RptPath, "DistributionExpenses")
            Dim V As New Reports.FrmMainReport
            V.GetValue(2, X$, "", "", "")
            V.Show()

        Catch ex As Exception
        End Try

    End Function


    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress
        ' Lets through Enter (13), the null character (0), Backspace (8) and digits. Every other
        ' key is discarded.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub FrmReportOfProductionExpenses_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FillGridSearch()
    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub TxtFromNo_TextChanged(sender As Object, e As EventArgs) Handles TxtFromNo.TextChanged

    End Sub
End Class
