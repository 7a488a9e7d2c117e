' Builds a grid that lists each FrmValue 11 document for the current branch and financial year
' that matches the filters, totals its per-item quantities from three other queries, and gives
' each row a cycle status. FillGridSearch drives the work. It fills the shared DataSet Tb with
' header rows, then loads three quantity maps through LoadQtyMap, each keyed "id|item".
' AddKeysToPo merges their keys, and each row is then filled in or deleted. Finally the search
' appends totals, colors the status cells and moves to the last row. BTNPRINTED sends the same Tb
' to the report, so printing shows whatever the last search left.
Imports System.Data.SqlClient
Imports Classes
Public Class FrmReportOfPurchaseCycleTracking

    ''' <summary>
    ''' Tb is shared by FillGridSearch, ADDTotal, SumTotal and BTNPRINTED. Its "ViewCycleTracking"
    ''' table is both the grid's data source and the report's data.
    ''' </summary>
    Dim Clsmain As New ClsClasses, Tb As New DataSet

    Private Sub FrmReportOfPurchaseCycleTracking_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DTFrom.Text = Clsmain.GetSetting("D")
        FillComboBoxes()
        ' Index 0 of DUOrder gives the InvoiceID ordering, and index 0 of CmbStatsus turns the
        ' status filter off, because FillGridSearch filters only when that index is above 0.
        DUOrder.SelectedIndex = 0
        CmbStatsus.SelectedIndex = 0
    End Sub
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New BasicData.FrmSearchData
                Frm.Frm = "1" : Frm.ShowDialog()
                ' A NOR of "0" means the search dialog returned no choice, so the current
                ' selection is kept. On Error Resume Next lets any failure in this block pass
                ' without a message.
                If Frm.NOR <> "0" Then CmbCostCenter.SelectedValue = Frm.NOR
                CmbCostCenter.Focus()
        End Select
    End Sub
    Sub FillComboBoxes()
        Dim str As String
        Dim DT As New DataSet
        str = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, DT, str, "1")
        ' A selected value of 0 means "all cost centers", because FillGridSearch skips the cost
        ' center filter when the value is "0".
        CmbCostCenter.SelectedValue = 0
        ' When CostCenterPosID is set, the combo is locked to that center, so every search is
        ' limited to it.
        If CostCenterPosID <> "0" Then CmbCostCenter.Enabled = False : CmbCostCenter.SelectedValue = CostCenterPosID
    End Sub
    Private Sub SetThisFormPermissions()
        Dim Prm As New ClsPermissions
        ' These permissions decide whether searching and printing are possible from the buttons,
        ' from F7 and F4, and from the first automatic search in the Shown handler.
        BtnShow.Enabled = Prm.HasPermission(PermissionString, 947)
        BtnPrint.Enabled = Prm.HasPermission(PermissionString, 948)
    End Sub
    ''' <summary>
    ''' The checks must run in this order. With received 0 the result is 1 whatever the other values
    ''' are. Received 5 of 10 requested gives 2. Received 10 of 10 with 6 invoiced gives 3, and 10
    ''' invoiced gives 4. Receiving more than requested skips straight to the invoicing check.
    ''' FillGridSearch compares these codes with the CmbStatsus index, so the combo's item order
    ''' must match codes 1 to 4.
    ''' </summary>
    Private Function BuildCycleStatus(received As Decimal, requested As Decimal, invoiced As Decimal) As Integer
        If received <= 0 Then Return 1
        If received < requested Then Return 2
        If invoiced < received Then Return 3
        Return 4
    End Function
    ''' <summary>
    ''' Any code outside 1 to 4 returns an empty string, so the status cell stays blank.
    ''' </summary>
    Private Function CycleStatusText(code As Integer) As String
        Select Case code
            Case 1 : Return Clsmain.GetMsg("NotReceived")
            Case 2 : Return Clsmain.GetMsg("PartialReceipt")
            Case 3 : Return Clsmain.GetMsg("PartialInvoicing")
            Case 4 : Return Clsmain.GetMsg("CompleteSet")
            Case Else : Return ""
        End Select
    End Function
    ''' <summary>
    ''' Only the StatusOrder cell gets this color. ColorRows calls this only for codes above 0, so
    ''' the White branch is a fallback.
    ''' </summary>
    Private Function CycleStatusColor(code As Integer) As Color
        Select Case code
            Case 1 : Return Color.Gainsboro
            Case 2 : Return Color.Khaki
            Case 3 : Return Color.LightBlue
            Case 4 : Return Color.LightGreen
            Case Else : Return Color.White
        End Select
    End Function
    ''' <summary>
    ''' Opens its own connection for each call. The key is the text of key1 and key2 joined by "|".
    ''' Rows that produce the same key have their quantities added together: rows (5, 7, 3) and (5,
    ''' 7, 2) give "5|7" = 5. Val turns a non-numeric quantity into 0.
    ''' </summary>
    Private Function LoadQtyMap(sql As String, key1 As String, key2 As String) As Dictionary(Of String, Decimal)
        Dim map As New Dictionary(Of String, Decimal)
        Try
            Using cn As New SqlConnection(SqlConstring)
                cn.Open()
                Using DTAT2 As New SqlCommand(sql, cn)
                    Using DRSP2 As SqlDataReader = DTAT2.ExecuteReader
                        While DRSP2.Read
                            Dim kk As String = DRSP2(key1).ToString & "|" & DRSP2(key2).ToString
                            Dim ss As Decimal = Val(DRSP2("Quantity").ToString)
                            If map.ContainsKey(kk) Then
                                map(kk) = map(kk) + ss
                            Else
                                map.Add(kk, ss)
                            End If
                        End While
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try
        ' If reading fails, the error is passed on to the caller.
        Return map
    End Function

    ''' <summary>
    ''' Compute sums the column over every row currently in the table, and null cells are not
    ''' counted. The result is rounded to 2 places. Any failure, such as a missing column, returns
    ''' 0. Without an As clause the function returns Object.
    ''' </summary>
    Function SumTotal(T As String)
        Try
            SumTotal = Math.Round(Val(Tb.Tables("ViewCycleTracking").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            SumTotal = 0
        End Try
    End Function
    ''' <summary>
    ''' The separator row is added before the sums are taken. Its quantity columns are empty, so it
    ''' adds nothing to the totals. Both new rows go into the table the grid is bound to, so they
    ''' appear in the grid at once.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim row As DataRow = Tb.Tables("ViewCycleTracking").NewRow
            row("DateGr") = "========"
            row("PCName") = "================="
            row("StatusOrder") = "======="
            Tb.Tables("ViewCycleTracking").Rows.Add(row)
            Dim totReq As Decimal = SumTotal("RequestedQuantity")
            Dim totDis As Decimal = SumTotal("DisbursedQuantity")
            Dim totInv As Decimal = SumTotal("InvoicedQuantity")
            Dim dPct As Decimal = 0
            Dim iPct As Decimal = 0
            ' The percentages are recomputed from the summed quantities, not averaged from the
            ' rows. Example: 150 disbursed of 200 requested gives 75.
            If totReq > 0 Then dPct = Math.Round((totDis / totReq) * 100, 0, MidpointRounding.AwayFromZero)
            ' Invoicing is measured against the disbursed amount, or against the requested amount
            ' when nothing was disbursed. Example: 100 invoiced of 150 disbursed is 66.67, which
            ' rounds to 67.
            If totDis > 0 Then
                iPct = Math.Round((totInv / totDis) * 100, 0, MidpointRounding.AwayFromZero)
            ElseIf totReq > 0 Then
                iPct = Math.Round((totInv / totReq) * 100, 0, MidpointRounding.AwayFromZero)
            End If

            row = Tb.Tables("ViewCycleTracking").NewRow
            row("PCName") = Clsmain.GetMsg("TotalN")
            row("ItemsCount") = SumTotal("ItemsCount")
            row("RequestedQuantity") = totReq
            row("DisbursedQuantity") = totDis
            row("InvoicedQuantity") = totInv
            row("RemainingToDisburse") = SumTotal("RemainingToDisburse")
            row("RemainingToInvoice") = SumTotal("RemainingToInvoice")
            row("DisbursingPercent") = dPct
            row("InvoicingPercent") = iPct
            Tb.Tables("ViewCycleTracking").Rows.Add(row)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The please-wait form is shown and DoEvents paints it before the queries block the UI thread.
    ''' It is closed after both the success path and the error path.
    ''' </summary>
    Private Sub FillGridSearch()
        Dim FrmPleaseWait As New FrmPleaseWait
        FrmPleaseWait.Show()
        Application.DoEvents()
        Try
            Dim WhereStr As String = ""
            Dim SqlCostCenter As String = ""
            Dim DFrom As String = ""
            Dim DTo As String = ""
            DFrom = DTFrom.Text + " " + FromTime.Text
            DTo = DTTo.Text + " " + ToTime.Text
            ' Both numbers filled gives a range, and only the From number gives an exact match.
            ' Only a To number applies no number filter.
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                WhereStr = " And InvoiceID  BETWEEN @FromNo AND @ToNo"
            ElseIf TxtFromNo.Text <> "" Then
                WhereStr = " And InvoiceID  =@FromNoValue"
            End If

            ' The date range applies only when neither date box shows just its mask separators.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then WhereStr += " And DateGr +' '+ TimeIN  BETWEEN '" & DFrom & "' AND '" & DTo & "'"

            If CmbCostCenter.SelectedValue IsNot Nothing Then
                If CmbCostCenter.SelectedValue.ToString <> "0" Then
                    Dim TreeStr As String = ""
                    ' The id list returned here is inserted straight into an IN clause.
                    SqlCostCenter = Clsmain.LoadTreeCostCenter(CStr(CmbCostCenter.SelectedValue), TreeStr)
                    WhereStr += " And CostCenterID  in (" & SqlCostCenter & ") "
                End If
            End If
            WhereStr += "  And FrmValue=11"
            ' The customer text is matched as a substring of PCName, PCNameEng or Note through the
            ' @CustomerName parameter.
            If TxtCustomerName.Text.Trim <> "" Then WhereStr += "  And (PCName like N'%' + @CustomerName + N'%' OR PCNameEng like N'%' + @CustomerName + N'%' OR Note like N'%' + @CustomerName + N'%')"
            Dim Toitm As String = "PCName"
            If currentLanguage = "en-Us" Then Toitm = "PCNameEng"
            ' Index 0 orders numerically by InvoiceID, index 1 by date then time, and index 2 by
            ' the name column of the current language.
            Dim OrderByStr As String = " Order By Cast(InvoiceID as int)"
            If (DUOrder.SelectedIndex = 1) Then OrderByStr = " Order By DateGr,TimeIN"
            If (DUOrder.SelectedIndex = 2) Then OrderByStr = " Order By " + Toitm
            ' The zero and empty placeholder columns create the table's schema, and the loop below
            ' fills them. When Customer is not empty it is appended to the name after " | ".
            Dim DAGrid As New SqlDataAdapter("Select 0 as Sr,InvoiceCode,InvoiceID,DateGr,Case When Customer ='' then " + Toitm + " else " + Toitm + " + ' | ' + Customer End as PCName,0 as ItemsCount,Cast(0 as decimal(18,4)) as RequestedQuantity,Cast(0 as decimal(18,4)) as DisbursedQuantity,Cast(0 as decimal(18,4)) as InvoicedQuantity,Cast(0 as decimal(18,4)) as RemainingToDisburse,Cast(0 as decimal(18,4)) as RemainingToInvoice,Cast(0 as decimal(18,4)) as DisbursingPercent,Cast(0 as decimal(18,4)) as InvoicingPercent,'' as StatusOrder,0 as CycleStatusCode from dbo.ViewAllInvoice where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " " & WhereStr & OrderByStr, SqlConstring)
            ' All four parameters are added every time, whether or not WhereStr refers to them.
            DAGrid.SelectCommand.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
            DAGrid.SelectCommand.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
            DAGrid.SelectCommand.Parameters.AddWithValue("@FromNoValue", Val(TxtFromNo.Text))
            DAGrid.SelectCommand.Parameters.AddWithValue("@CustomerName", TxtCustomerName.Text)
            ' Clear removes the rows of every table but keeps the schema. Without it, Fill would
            ' add the new rows to the previous results.
            Tb.Clear()
            DAGrid.Fill(Tb, "ViewCycleTracking")
            If Tb.Tables("ViewCycleTracking").Rows.Count > 0 Then
                Dim uniquePIDs As New List(Of String)
                For Each prow As DataRow In Tb.Tables("ViewCycleTracking").Rows
                    ' The id passes through Val and CInt, so "012" and "12" both become "12". The
                    ' same form is used for the IN list and for the map lookups below.
                    Dim pid As String = CInt(Val(prow("InvoiceID").ToString)).ToString
                    If Not uniquePIDs.Contains(pid) Then uniquePIDs.Add(pid)
                Next
                ' Gives a list such as "12,15,20". It is built only when at least one row exists,
                ' so the IN list is never empty.
                Dim idStr As String = String.Join(",", uniquePIDs.ToArray)

                Dim reqMap As Dictionary(Of String, Decimal) = LoadQtyMap("Select h.InvoiceID as PoId,d.ItemID,Sum(d.Quantity) as Quantity from AllInvoicesDetails d inner join AllInvoices h on h.InvoiceCode=d.InvoiceCode where h.FrmValue=11 and h.BranchID=" & BranchID & " and h.FinancialID=" & FinancialID & " and h.InvoiceID in (" & idStr & ") Group By h.InvoiceID,d.ItemID", "PoId", "ItemID")
                ' Quantities from FrmValue 3 documents with PayType 2 are tied back through
                ' OrderPurchase and fill DisbursedQuantity. Those from FrmValue 12 documents, tied
                ' the same way, fill InvoicedQuantity.
                Dim issMap As Dictionary(Of String, Decimal) = LoadQtyMap("Select h.OrderPurchase as PoId,d.ItemID,Sum(d.Quantity) as Quantity from AllInvoicesDetails d inner join AllInvoices h on h.InvoiceCode=d.InvoiceCode where h.FrmValue=3 and h.PayType=2 and h.BranchID=" & BranchID & " and h.FinancialID=" & FinancialID & " and h.OrderPurchase in (" & idStr & ") Group By h.OrderPurchase,d.ItemID", "PoId", "ItemID")
                Dim invMap As Dictionary(Of String, Decimal) = LoadQtyMap("Select h.OrderPurchase as PoId,d.ItemID,Sum(d.Quantity) as Quantity from AllInvoicesDetails d inner join AllInvoices h on h.InvoiceCode=d.InvoiceCode where h.FrmValue=12 and h.BranchID=" & BranchID & " and h.FinancialID=" & FinancialID & " and h.OrderPurchase in (" & idStr & ") Group By h.OrderPurchase,d.ItemID", "PoId", "ItemID")

                ' Each id gets the union of item ids from all three maps. An item that appears
                ' only in the invoiced map still counts, with a requested quantity of 0.
                Dim itemsByPo As New Dictionary(Of String, List(Of String))
                AddKeysToPo(itemsByPo, reqMap)
                AddKeysToPo(itemsByPo, issMap)
                AddKeysToPo(itemsByPo, invMap)

                Dim SerialNo As Integer = 0
                Dim filterCode As Integer = CmbStatsus.SelectedIndex
                Dim DeleteRows As New List(Of DataRow)
                For Each viewrow As DataRow In Tb.Tables("ViewCycleTracking").Rows
                    Dim pid As Integer = CInt(Val(viewrow("InvoiceID").ToString))
                    Dim pidKey As String = pid.ToString
                    ' A row with no items in any map is marked for removal.
                    If Not itemsByPo.ContainsKey(pidKey) Then
                        DeleteRows.Add(viewrow)
                    Else
                        Dim totReq As Decimal = 0
                        Dim totDis As Decimal = 0
                        Dim totInv As Decimal = 0
                        Dim totDisRemaining As Decimal = 0
                        Dim totInvRemaining As Decimal = 0
                        Dim itemCount As Integer = 0
                        For Each itmStr As String In itemsByPo(pidKey)
                            Dim k As String = pidKey & "|" & itmStr
                            Dim ReqQty As Decimal = 0
                            Dim issQty As Decimal = 0
                            Dim invQty As Decimal = 0
                            If reqMap.ContainsKey(k) Then ReqQty = reqMap(k)
                            If issMap.ContainsKey(k) Then issQty = issMap(k)
                            If invMap.ContainsKey(k) Then invQty = invMap(k)
                            totReq = totReq + ReqQty
                            totDis = totDis + issQty
                            totInv = totInv + invQty
                            ' Each item's remainder is clamped at 0. If one item has 10 requested
                            ' and 12 issued, it adds 0, not -2, so an excess on one item cannot
                            ' hide a shortfall on another.
                            totDisRemaining = totDisRemaining + Math.Max(0, ReqQty - issQty)
                            ' The amount left to invoice is measured against the requested
                            ' quantity, not the disbursed one.
                            totInvRemaining = totInvRemaining + Math.Max(0, ReqQty - invQty)
                            itemCount = itemCount + 1
                        Next

                        Dim cs As Integer = BuildCycleStatus(totDis, totReq, totInv)
                        ' Rows whose status differs from the chosen filter are removed. They are
                        ' not numbered and do not count toward the totals.
                        If filterCode > 0 AndAlso cs <> filterCode Then
                            DeleteRows.Add(viewrow)
                        Else
                            Dim DisbursingPercent As Decimal = 0
                            If totReq > 0 Then DisbursingPercent = Math.Round((totDis / totReq) * 100, 0, MidpointRounding.AwayFromZero)
                            Dim InvoicingPercent As Decimal = 0
                            If totDis > 0 Then
                                InvoicingPercent = Math.Round((totInv / totDis) * 100, 0, MidpointRounding.AwayFromZero)
                            ElseIf totReq > 0 Then
                                InvoicingPercent = Math.Round((totInv / totReq) * 100, 0, MidpointRounding.AwayFromZero)
                            End If
                            ' SerialNo counts only the rows that are kept, so Sr runs 1..n with no
                            ' gaps.
                            SerialNo = SerialNo + 1
                            viewrow("Sr") = SerialNo
                            viewrow("ItemsCount") = itemCount
                            viewrow("RequestedQuantity") = totReq
                            viewrow("DisbursedQuantity") = totDis
                            viewrow("InvoicedQuantity") = totInv
                            viewrow("RemainingToDisburse") = totDisRemaining
                            viewrow("RemainingToInvoice") = totInvRemaining
                            viewrow("DisbursingPercent") = DisbursingPercent
                            viewrow("InvoicingPercent") = InvoicingPercent
                            viewrow("StatusOrder") = CycleStatusText(cs)
                            viewrow("CycleStatusCode") = cs
                        End If
                    End If
                Next
                ' Rows are removed only after the loop, because removing rows from a
                ' DataRowCollection during For Each would throw.
                For Each dr As DataRow In DeleteRows
                    Tb.Tables("ViewCycleTracking").Rows.Remove(dr)
                Next
            End If
            DGVINVOICE.DataSource = Tb.Tables("ViewCycleTracking")
            ADDTotal()
            ColorRows()
            MoveRow()
        Catch ex As Exception
            ' On any error the rows are cleared, so neither the grid nor a later print shows
            ' partial results.
            Tb.Clear()
            MessageBox.Show(ex.Message)
        End Try
        Clsmain.DBOperation()
        FrmPleaseWait.Close()
    End Sub
    ''' <summary>
    ''' Splits each "id|item" key back into its parts. A key without a "|" is skipped, and an item
    ''' is added to an id's list only once.
    ''' </summary>
    Private Sub AddKeysToPo(ByVal itemsByPo As Dictionary(Of String, List(Of String)), ByVal qtyMap As Dictionary(Of String, Decimal))
        For Each k As String In qtyMap.Keys
            Dim p() As String = k.Split("|"c)
            If p.Length < 2 Then Continue For
            Dim pidKey As String = p(0)
            Dim itmStr As String = p(1)
            If Not itemsByPo.ContainsKey(pidKey) Then itemsByPo.Add(pidKey, New List(Of String))
            If Not itemsByPo(pidKey).Contains(itmStr) Then itemsByPo(pidKey).Add(itmStr)
        Next
    End Sub
    Private Sub ColorRows()
        Try
            For Each R As DataGridViewRow In Me.DGVINVOICE.Rows
                If R.IsNewRow Then Continue For
                ' Only rows with a positive status code get a status color. Any other row is drawn
                ' in bold.
                Dim cs As Integer = CInt(Val(R.Cells("CycleStatusCode").Value))
                If cs > 0 Then
                    R.Cells("StatusOrder").Style.BackColor = CycleStatusColor(cs)
                    ' The selection colors are reset to the grid's defaults, so a selected status
                    ' cell is highlighted like the rest of the grid instead of keeping its status
                    ' color.
                    R.Cells("StatusOrder").Style.SelectionBackColor = DGVINVOICE.DefaultCellStyle.SelectionBackColor
                    R.Cells("StatusOrder").Style.SelectionForeColor = DGVINVOICE.DefaultCellStyle.SelectionForeColor
                Else
                    R.DefaultCellStyle.Font = New Font(Me.DGVINVOICE.Font, FontStyle.Bold)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub MoveRow()
        Try
            If ((Me.DGVINVOICE.Rows.Count > 0)) Then
                ' Moves to the last grid row, which after ADDTotal is the totals row.
                Me.DGVINVOICE.CurrentCell = Me.DGVINVOICE("InvoiceID", (Me.DGVINVOICE.Rows.Count - 1))
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' The shortcuts check whether each button is enabled, so F7 and F4 follow the same
        ' permissions as the buttons. The key is still passed to the base method afterwards.
        If keyData = Keys.F7 Then If BtnShow.Enabled = True Then Call FillGridSearch()
        If keyData = Keys.F4 Then If BtnPrint.Enabled = True Then Call BTNPRINTED()
        If keyData = (Keys.Escape) Then Me.Close()
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            If e.RowIndex < 0 Then Exit Sub
            ' Rows whose InvoiceID evaluates to 0 do not open the detail form.
            If Val(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value) = 0 Then Exit Sub
            Dim FrmX As New FrmReportOfPurchaseCycleTrackingDetails
            FrmX.LoadDetails(CInt(Val(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value)), DGVINVOICE.CurrentRow.Cells("PCName").Value.ToString)
            FrmX.MdiParent = Me.MdiParent
            FrmX.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Handling this event with an empty body stops the grid from showing its default error dialog
    ''' for cell errors.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        Call FillGridSearch()
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' The report file and header language follow currentLanguage: "ar-Sa" uses the Arabic file and
    ''' header, and any other value uses the English ones. Tb is passed as it is, including the
    ''' separator and totals rows.
    ''' </summary>
    Public Function BTNPRINTED()
        Try
            Dim DFrom As String = DTFrom.Text + " " + FromTime.Text
            Dim DTo As String = DTTo.Text + " " + ToTime.Text
            Dim RPTNAME As String = ""
            Dim Header1 As String = ""
            If currentLanguage = "ar-Sa" Then
                RPTNAME = Application.StartupPath & "\ReportOfPurchaseCycleTracking.rpt"
                Header1 = "تقرير متابعة دورة المشتريات من تاريخ : " & DFrom & " إلى تاريخ : " & DTo
            Else
                RPTNAME = Application.StartupPath & "\ReportOfPurchaseCycleTrackingEng.rpt"
                Header1 = "Report Of Purchase Cycle Tracking From Date : " & DFrom & " To Date : " & DTo
            End If

            Dim RP As New Reports.ClsReport
            RP.SetvaluesForReport("", Tb, RPTNAME, "ViewCycleTracking")
            Dim FRM As New Reports.FrmMainReport
            FRM.GetValue(2, Header1, "", "", "")
            FRM.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function


    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress
        ' Digits, Enter (13), Backspace (8) and character 0 pass through, and every other key is
        ' swallowed.
        If (Asc(e.KeyChar) <> 13) AndAlso (Asc(e.KeyChar) <> 0) AndAlso (Asc(e.KeyChar) <> 8) AndAlso Not IsNumeric(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub FrmReportOfPurchaseCycleTracking_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The permission string is loaded first. The first search runs only when the show
        ' permission is granted.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()

        If BtnShow.Enabled Then FillGridSearch()
    End Sub

End Class
