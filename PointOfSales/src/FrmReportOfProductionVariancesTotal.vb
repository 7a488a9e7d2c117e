' Builds a summary report of production quantity variances per item from invoice detail rows. The
' filters on the form become a grouped SQL query, and its result fills a shared DataSet. Total
' rows are then appended to that DataSet, and the same DataSet feeds both the grid and the printed
' report. The query runs automatically once the form is shown, again on the Show button or F7, and
' printing (button or F4) reuses whatever the last query left in the DataSet.
Imports System.Data.SqlClient
Public Class FrmReportOfProductionVariancesTotal
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Tb holds the single table "ViewAllInvoice_InvoiceDetailsProductionVarinaces": FillGridSearch
    ''' clears and refills it, ADDTotal appends summary rows to it, the grid binds to it and
    ''' BTNPRINTED hands it to the report.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Private Sub FrmReportOfProductionVariancesTotal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' FillComboBoxes must run before the SelectedIndex assignments so the lists exist;
        ' permissions are applied before the Shown event triggers the first query.
        DTFrom.Text = Clsmain.GetSetting("D")
        Call SetThisFormPermissions()
        Call FillComboBoxes()
        CmbType.SelectedIndex = 0
        DUOrder.SelectedIndex = 0
    End Sub

    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FR As New BasicData.FrmSearchData With {
                    .Frm = "1"}
                FR.ShowDialog()
                ' A result of "0" from the search dialog means nothing was picked, so the current
                ' cost center is kept.
                If FR.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = FR.NOR
                End If
                CmbCostCenter.Focus()
        End Select
    End Sub

#Region "Support Mod Code & No..."
    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus
        Try
            Call Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FR As New BasicData.FrmSearchData With {
                   .Frm = "5"}
                FR.ShowDialog()
                ' Unlike the cost center and customer searches, the item number and name are
                ' copied back even when the dialog returns nothing.
                CmbItemNo.Text = FR.NOR
                CmbItemName.Text = FR.NAMER
        End Select
    End Sub
    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FR As New BasicData.FrmSearchData With {
                   .Frm = "5"}
                FR.ShowDialog()
                CmbItemNo.Text = FR.NOR
                CmbItemName.Text = FR.NAMER
        End Select
    End Sub
    Public Sub FillComboBoxes()
        Dim DS As DataSet = New DataSet
        Dim sqlSt As String
        ' Links the item number and item name combos for autocomplete; the Leave handlers below
        ' keep the two in sync afterwards.
        Call Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, "")
        sqlSt = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=12"
        Call Clsmain.filldataset(CmbStats, DS, sqlSt, "1")
        ' Selecting value 0 leaves the filter at its "all" state; FillGridSearch skips any combo
        ' whose SelectedValue is 0.
        CmbStats.SelectedValue = 0
        sqlSt = "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where BranchID=" & BranchID & " and FrmValueCust=" & 0 & ""
        Call Clsmain.filldataset(CmbNameCustomers, DS, sqlSt, "1")
        CmbNameCustomers.SelectedValue = 0
        sqlSt = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Call Clsmain.filldataset(CmbCostCenter, DS, sqlSt, "1")
        CmbCostCenter.SelectedValue = 0
        ' When a POS cost center is configured, the combo is locked to it, so every query on this
        ' form is limited to that cost center tree.
        If CostCenterPosID <> "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        End If
    End Sub

    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Call Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Call Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    Private Sub SetThisFormPermissions()
        Dim Permissions As New Classes.ClsPermissions
        ' Show and Print availability come from the user's permission string; ProcessCmdKey checks
        ' these same Enabled flags so F7 and F4 cannot bypass them.
        BtnShow.Enabled = Permissions.HasPermission(PermissionString, 504)
        BtnPrint.Enabled = Permissions.HasPermission(PermissionString, 505)
    End Sub

    ''' <summary>
    ''' Adds the named column over every grid row, skipping DBNull cells, and rounds to 2 decimals;
    ''' it must run before ADDTotal appends its own rows so totals cover data rows only.
    ''' </summary>
    Public Function SUMTotal(TN As String)
        Dim TOTALB As Object = 0
        For Each Row As DataGridViewRow In DGVINVOICE.Rows
            If IsDBNull(Row.Cells(TN & "").Value) Then Continue For
            TOTALB = Val(Row.Cells(TN & "").Value) + Val(TOTALB)
        Next
        TOTALB = Math.Round(Val(TOTALB), 2)
        Return TOTALB
    End Function
    ''' <summary>
    ''' Sums column TN only over rows whose QtyDiff is positive (T = "0") or negative (T = "1");
    ''' rows with QtyDiff zero count in neither. Example: QtyDiff values 3, -2, 4 give 7 for T = "0"
    ''' and -2 for T = "1". The result is not rounded.
    ''' </summary>
    Public Function SUMTotalWHERE(TN As String, T As String)
        Dim TOTALB As Object = 0
        For Each Row As DataGridViewRow In DGVINVOICE.Rows
            If IsDBNull(Row.Cells(TN & "").Value) Then Continue For
            If T = "0" Then
                If Row.Cells("QtyDiff").Value > 0 Then TOTALB = Val(Row.Cells(TN & "").Value) + Val(TOTALB)
            ElseIf T = "1" Then
                If Row.Cells("QtyDiff").Value < 0 Then TOTALB = Val(Row.Cells(TN & "").Value) + Val(TOTALB)
            End If
        Next
        TOTALB = TOTALB
        Return TOTALB
    End Function
    ''' <summary>
    ''' Appends four rows after the query result: a "========" separator, the positive-variance
    ''' total, the negative-variance total and the overall total. Any exception is swallowed, which
    ''' leaves the grid without totals.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            ' Every sum is taken before the first row is added, because adding rows to the bound
            ' table also adds grid rows that would otherwise enter the sums.
            Dim A As String = SUMTotal("Quantity")
            Dim A1 As String = SUMTotal("QuantityS")
            Dim B As String = SUMTotalWHERE("QtyDiff", "0")
            Dim B1 As String = SUMTotalWHERE("NetInv", "0")
            Dim C As String = SUMTotalWHERE("QtyDiff", "1")
            Dim C1 As String = SUMTotalWHERE("NetInv", "1")
            Dim D As String = SUMTotal("QtyDiff")
            Dim D1 As String = SUMTotal("NetInv")
            Dim Trow As DataRow = Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").NewRow
            ' The separator text is also the marker DGVINVOICE_RowsAdded uses to stop numbering
            ' rows.
            Trow("ItemName") = "========"
            Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").Rows.Add(Trow)
            Trow = Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").NewRow
            Trow("ItemName") = Clsmain.GetMsg("TotalMaxQty")
            Trow("QtyDiff") = Val(B)
            Trow("NetInv") = Val(B1)
            ' The percentage is relative to the total QuantityS, guarded against division by zero.
            ' Example: B = 5 and A1 = 200 give 5 / 200 * 100 = 2.5.
            If Val(A1) = 0 Then
                Trow("DiffPer") = 0
            Else
                Trow("DiffPer") = Math.Round(Val(B) / Val(A1) * 100, 1)
            End If
            Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").Rows.Add(Trow)
            Trow = Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").NewRow
            Trow("ItemName") = Clsmain.GetMsg("TotalMinQty")
            Trow("QtyDiff") = Val(C)
            Trow("NetInv") = Val(C1)
            If Val(A1) = 0 Then
                Trow("DiffPer") = 0
            Else
                Trow("DiffPer") = Math.Round(Val(C) / Val(A1) * 100, 1)
            End If
            Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").Rows.Add(Trow)
            Trow = Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").NewRow
            ' Only the overall row carries Quantity and QuantityS; the two directional rows leave
            ' them empty.
            Trow("ItemName") = Clsmain.GetMsg("TotalFinalN")
            Trow("Quantity") = Val(A)
            Trow("QuantityS") = Val(A1)
            Trow("QtyDiff") = Val(D)
            Trow("NetInv") = Val(D1)
            If Val(A1) = 0 Then
                Trow("DiffPer") = 0
            Else
                Trow("DiffPer") = Math.Round(Val(D) / Val(A1) * 100, 1)
            End If
            Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").Rows.Add(Trow)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the item name for the typed ID in the column matching the UI language; with any
    ''' other language setting the name is left unchanged.
    ''' </summary>
    Private Sub CmbItemNo_Leave(sender As Object, e As EventArgs) Handles CmbItemNo.Leave
        If currentLanguage = "ar-Sa" Then
            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
        ElseIf currentLanguage = "en-Us" Then
            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
        End If
    End Sub
    Private Sub CmbItemName_Leave(sender As Object, e As EventArgs) Handles CmbItemName.Leave
        If currentLanguage = "ar-Sa" Then
            CmbItemNo.Text = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
        ElseIf currentLanguage = "en-Us" Then
            CmbItemNo.Text = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
        End If
    End Sub
#End Region

    'Fill Grid
    Private Sub FillGridSearch()
        ' The wait form is shown and DoEvents lets it paint before the blocking database call.
        Dim FrmPX As New Classes.FrmPleaseWait
        FrmPX.Show()
        Application.DoEvents()
        Try
            Dim SqlStr As String = ""
            Dim SqlOrder As String = ""
            Dim SqlParams As New List(Of SqlParameter)
            ' The invoice number filter needs From alone or both From and To; a To value without
            ' From adds no invoice condition.
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                SqlStr = "And InvoiceID  BETWEEN @FromNo AND @ToNo"
                SqlParams.Add(New SqlParameter("@FromNo", TxtFromNo.Text))
                SqlParams.Add(New SqlParameter("@ToNo", TxtToNo.Text))
            ElseIf TxtFromNo.Text <> "" Then
                SqlStr = "And InvoiceID  =@FromNo"
                SqlParams.Add(New SqlParameter("@FromNo", TxtFromNo.Text))
            End If
            ' "/  /" is the masked text of an empty date box, so both dates must be filled for the
            ' date range to apply.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                SqlStr = SqlStr & " And DateGr  BETWEEN @FromDate AND @ToDate"
                SqlParams.Add(New SqlParameter("@FromDate", DTFrom.Text))
                SqlParams.Add(New SqlParameter("@ToDate", DTTo.Text))
            End If
            ' FrmValue 23 is always applied, so only that invoice kind is reported regardless of
            ' the other filters.
            SqlStr = SqlStr & "  And FrmValue=23"
            If CmbNameCustomers.SelectedValue <> 0 Then
                SqlStr = SqlStr & "  And PrCuID=" & CmbNameCustomers.SelectedValue & ""
            End If
            ' A chosen cost center expands through LoadTreeCostCenter into an ID list for an IN
            ' clause, so its child centers are included too.
            If CmbCostCenter.SelectedValue = "0" Then
            Else
                Dim strID As String = Clsmain.LoadTreeCostCenter(CmbCostCenter.SelectedValue, "")
                Dim strIDC = " And CostCenterID  in (" & strID & ") "
                SqlStr = SqlStr & strIDC
            End If
            If CmbStats.SelectedValue <> 0 Then
                SqlStr = SqlStr & "  And UpdatePrice=" & CmbStats.SelectedValue & ""
            End If
            ' Matches the item either as ItemID on rows whose ProductItem is '0' or as the
            ' ProductItem itself.
            If CmbItemNo.Text.Trim <> ("") Then
                SqlStr = SqlStr & "  And ((ItemID=@ItemNo and ProductItem='0') or (ProductItem=@ItemNo))"
                SqlParams.Add(New SqlParameter("@ItemNo", CmbItemNo.Text))
            End If
            If TxtPatch.Text.Trim <> "" Then
                SqlStr = SqlStr & " And ProvInvNo  =@Patch"
                SqlParams.Add(New SqlParameter("@Patch", TxtPatch.Text))
            End If
            ' Index 0 of CmbType means no PayType filter; 1 and 2 map to PayType 0 and 1.
            If CmbType.SelectedIndex = 1 Then
                SqlStr = SqlStr & " And PayType  =0 "
            ElseIf CmbType.SelectedIndex = 2 Then
                SqlStr = SqlStr & " And PayType  =1 "
            End If
            Dim ItemColumnName = ""
            Dim UnitColumnName = ""
            If currentLanguage = "ar-Sa" Then
                ItemColumnName = "ItemName"
                UnitColumnName = "Unit"
            ElseIf currentLanguage = "en-Us" Then
                ItemColumnName = "ItemNameEng"
                UnitColumnName = "UnitEng"
            End If
            ' Ordering by name uses the language-specific column chosen above; if currentLanguage
            ' matches neither value, ItemColumnName stays empty and the built SQL has no valid
            ' column.
            If DUOrder.SelectedIndex = 0 Then
                SqlOrder = SqlOrder & " Order By ItemID"
            ElseIf DUOrder.SelectedIndex = 1 Then
                SqlOrder = SqlOrder & " Order By " & ItemColumnName & ""
            End If
            ' Rows are grouped per item and unit. QtyDiff = sum(OtherPrice - Quantity), DiffPer =
            ' that difference over sum(OtherPrice) * 100 (0 when the sum is 0), and NetInv weights
            ' each row's difference by Price. Example: OtherPrice 100 and Quantity 90 at Price 2
            ' give QtyDiff 10, DiffPer 10 and NetInv 20.
            Ad = New SqlClient.SqlDataAdapter("Select ItemID," & ItemColumnName & " as ItemName," & UnitColumnName & " as Unit,sum(OtherPrice) as QuantityS,sum(Quantity) as Quantity,Round(sum(OtherPrice-Quantity),2) as QtyDiff,Case when Sum(OtherPrice) =0 then 0 else Round((Sum(OtherPrice-Quantity)/Sum(OtherPrice))*(100),2) end  as DiffPer,Round(sum((OtherPrice-Quantity)*(Price)),2) as NetInv from dbo.ViewAllInvoice_InvoiceDetails where  FinancialID= " & FinancialID & " and BranchID=" & BranchID & " " & SqlStr & " and ProductItem<>'0' Group By ItemID," & ItemColumnName & "," & UnitColumnName & " " & SqlOrder & "", SqlConstring)
            Ad.SelectCommand.Parameters.AddRange(SqlParams.ToArray())
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clearing before Fill drops the previous result and its appended total rows, so
            ' repeated queries do not stack up.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice_InvoiceDetailsProductionVarinaces")
            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces")
            ' ADDTotal must follow the Fill and the binding, since it reads the grid and writes to
            ' the bound table; MoveRow then moves to the last row, the overall total.
            ADDTotal()
            Call MoveRow()
        Catch ex As Exception
        End Try
        ' Runs after the try block, so it executes even when the query or the totals failed.
        Clsmain.DBOperation()
        FrmPX.Close()
    End Sub
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                ' The current cell is placed on the last row's ItemID cell, which scrolls the grid
                ' to the totals.
                DGVINVOICE.CurrentCell = DGVINVOICE("ItemID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' F7 and F4 act only when the matching button is enabled; Escape closes the form.
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                FillGridSearch()
            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                Call BTNPRINTED()
            End If
        End If
        If keyData = (Keys.Escape) Then
            Me.Close()
        End If
    End Function

    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub


    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
            Call FillGridSearch()
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Call BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Picks the Arabic or English report file and title, then passes the current Tb (data rows
    ''' plus total rows) to the report viewer; nothing is printed if currentLanguage matches neither
    ''' value.
    ''' </summary>
    Public Function BTNPRINTED()
        Try
            Dim Rpath As String = ""
            Dim RepTitle As String = ""
            If currentLanguage = "ar-Sa" Then
                Rpath = Application.StartupPath & "\ReportPlanProductionVariancesTotal.rpt"
                RepTitle = " تقرير إنحراف كميات إلانتاج تجميعي من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                Rpath = Application.StartupPath & "\ReportPlanProductionVariancesTotalEng.rpt"
                RepTitle = " Report Of Variances Quantity Production Summary From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If
            Dim Rptm As New Reports.ClsReport
            ' The report is bound to the same table name that FillGridSearch fills, so the names
            ' must stay identical.
            Call Rptm.SetvaluesForReport("", Tb, Rpath, "ViewAllInvoice_InvoiceDetailsProductionVarinaces")
            Dim F = New Reports.FrmMainReport
            F.GetValue(2, RepTitle, "", "", "")
            F.Show()
        Catch ex As Exception

        End Try
    End Function

    Private Sub TxtFromNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress
        ' Lets through Enter, NUL, backspace (8) and digits; every other character is blocked in
        ' both invoice number boxes.
        If Asc(e.KeyChar) <> Keys.Enter Then
            If Asc(e.KeyChar) <> 0 Then
                If Asc(e.KeyChar) <> 8 Then
                    If Not IsNumeric(e.KeyChar) Then
                        e.Handled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Renumbers column S from 1 on each row addition, stopping at the "========" separator so the
    ''' total rows stay unnumbered.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    ' The comparison fails for a DBNull name, and the Catch then ends the
                    ' numbering early.
                    If row.Cells("ItemName").Value <> "========" Then
                        row.Cells("S").Value = i
                        i += 1
                    Else : Exit For
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FrmReportOfProductionVariancesTotal_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Running the query on Shown rather than Load lets the form appear before the wait form
        ' and the first query.
        Call FillGridSearch()
    End Sub

    Private Sub CmbCustomerName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameCustomers.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FR As New BasicData.FrmSearchData With {
                    .Frm = "20"}
                FR.ShowDialog()
                ' As with the cost center, "0" from the customer search keeps the current
                ' selection.
                If FR.NOR <> "0" Then
                    CmbNameCustomers.SelectedValue = FR.NOR
                End If
        End Select
    End Sub

End Class
