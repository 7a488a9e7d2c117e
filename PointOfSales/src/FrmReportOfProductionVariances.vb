' Builds a production-variance report from invoice detail rows, comparing the planned quantity
' (OtherPrice, shown as QuantityS) with the actual Quantity for each line. Load fills the filter
' combos and applies permissions. Shown, the Show button or F7 runs FillGridSearch, which turns
' the filters into a WHERE suffix, fills the shared DataSet Tb, binds it to the grid and appends
' total rows through ADDTotal. Printing through BtnPrint or F4 hands that same Tb to the report
' viewer, so the printout shows whatever the last search and its totals left there.
Imports Reports.clsReport
Imports Classes.ClsMain
Imports BasicData.ClsSearchDataGrid
Imports Classes.CLS

Public Class FrmReportOfProductionVariances
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Holds the single table "ViewAllInvoice_InvoiceDetailsProductionVarinaces" that
    ''' FillGridSearch fills, ADDTotal extends and BTNPRINTED passes to the report.
    ''' </summary>
    Dim Tb As DataSet = New DataSet
    ''' <summary>
    ''' A new adapter is created on every search.
    ''' </summary>
    Dim Ad As SqlClient.SqlDataAdapter
    Dim cmd As SqlClient.SqlCommandBuilder
    Private Sub FrmReportOfProductionVariances_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The start date comes from the setting "D", while the end date keeps whatever the control
        ' starts with.
        DTFrom.Text = Clsmain.GetSetting("D")
        FillComboBoxes()
        ' Index 0 adds no PayType filter, because FillGridSearch filters only for indexes 1 and 2.
        CmbType.SelectedIndex = 0
        ' PermissionString has to be loaded before SetThisFormPermissions, which reads it.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()
    End Sub

    ''' <summary>
    ''' The Ctrl key opens the search dialog with Frm "20". A NOR of "0" means nothing was chosen,
    ''' so the current selection is kept.
    ''' </summary>
    Private Sub CmbCustomerName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameCustomers.KeyUp
        On Error Resume Next
        Select Case (e.KeyCode)
            Case Keys.ControlKey
                Dim bas As New BasicData.FrmSearchData
                bas.Frm = "20"
                bas.ShowDialog()
                If bas.NOR <> "0" Then
                    CmbNameCustomers.SelectedValue = bas.NOR
                End If
        End Select
    End Sub
    Private Sub CmbCostCenter_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case (e.KeyCode)
            Case Keys.ControlKey
                Dim bas As New BasicData.FrmSearchData
                bas.Frm = "1"
                bas.ShowDialog()
                If bas.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = bas.NOR
                End If
                ' Focus goes back to the combo after the modal dialog closes.
                CmbCostCenter.Focus()
        End Select
    End Sub
    Private Sub CmbItemNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.GotFocus
        Try
            ' Item numbers are typed with the English layout, and any failure to switch layouts is
            ' ignored.
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Searches with the same Frm "5" as CmbItemName_KeyUp and fills both the number and the name,
    ''' so the two fields stay paired.
    ''' </summary>
    Private Sub CmbItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case (e.KeyCode)
            Case Keys.ControlKey
                Dim bas As New BasicData.FrmSearchData
                bas.Frm = "5"
                bas.ShowDialog()
                ' As with the combo searches, the result is copied only when an item was picked.
                If bas.NOR <> "0" Then
                    CmbItemNo.Text = bas.NOR
                    CmbItemName.Text = bas.NAMER
                End If
        End Select
    End Sub
    Private Sub CmbItemName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case (e.KeyCode)
            Case Keys.ControlKey
                Dim bas As New BasicData.FrmSearchData
                bas.Frm = "5"
                bas.ShowDialog()
                If bas.NOR <> "0" Then
                    CmbItemNo.Text = bas.NOR
                    CmbItemName.Text = bas.NAMER
                End If
        End Select
    End Sub
    ''' <summary>
    ''' One DataSet, TbCmb, is reused for all three queries. Each combo is preset to 0, which
    ''' FillGridSearch treats as no filter.
    ''' </summary>
    Sub FillComboBoxes()
        Dim QStr As String
        Dim TbCmb As New DataSet
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, "")
        QStr = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=12"
        Clsmain.filldataset(CmbStats, TbCmb, QStr, "1")
        CmbStats.SelectedValue = 0
        '''''''''''Provide Suppliers'
        QStr = "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where BranchID=" & BranchID & " and FrmValueCust=0"
        Clsmain.filldataset(CmbNameCustomers, TbCmb, QStr, "1")
        CmbNameCustomers.SelectedValue = 0
        ''''''''''''CostCenter''''''''''''''''''''''''''''''''''''
        QStr = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, TbCmb, QStr, "1")
        CmbCostCenter.SelectedValue = 0
        ' When a POS cost center is set, the combo is locked to it, so every search is limited to
        ' that cost center's tree.
        If CostCenterPosID <> "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        End If
    End Sub
    ''' <summary>
    ''' BtnShow and BtnPrint are enabled by permission codes 504 and 505. ProcessCmdKey checks these
    ''' Enabled flags, so F7 and F4 obey the same permissions.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        Dim perm As New Classes.ClsPermissions
        'ADD BUTTON
        BtnShow.Enabled = perm.HasPermission((PermissionString), 504)
        'DELETE BUTTON
        BtnPrint.Enabled = perm.HasPermission((PermissionString), 505)
    End Sub

    ''' <summary>
    ''' Adds up column TN over the grid rows. It skips DBNull cells and rows whose ProductItem is
    ''' "0", so only component rows are counted, not the finished-item rows. Example: QtyDiff values
    ''' 1.234 and 2.5 give 3.734, rounded to 3.73.
    ''' </summary>
    Function SUMTotal(ByVal TN As String)
        Dim MSUM As Object = 0
        For Each Row As System.Windows.Forms.DataGridViewRow In DGVINVOICE.Rows
            If IsDBNull(Row.Cells((TN & "")).Value) Then
                Continue For
            Else
                If Row.Cells("ProductItem").Value <> "0" Then
                    MSUM = Val(Row.Cells((TN & "")).Value) + Val(MSUM)
                End If
            End If
        Next
        MSUM = Math.Round(MSUM, 2)
        Return MSUM
    End Function
    ''' <summary>
    ''' Works like SUMTotal, but with T "0" it counts only rows with a positive QtyDiff and with T
    ''' "1" only rows with a negative one. Rows with a zero difference fall in neither group, any
    ''' other T returns 0, and the result is not rounded.
    ''' </summary>
    Function SUMTotalWHERE(ByVal TN As String, T As String)
        Dim MSUM As Object = 0
        For Each Row As System.Windows.Forms.DataGridViewRow In DGVINVOICE.Rows
            If IsDBNull(Row.Cells((TN & "")).Value) Then
                Continue For
            Else
                If T = "0" Then
                    If Row.Cells("ProductItem").Value <> "0" And Row.Cells("QtyDiff").Value > 0 Then
                        MSUM = Val(Row.Cells((TN & "")).Value) + Val(MSUM)
                    End If
                ElseIf T = "1" Then
                    If Row.Cells("ProductItem").Value <> "0" And Row.Cells("QtyDiff").Value < 0 Then
                        MSUM = Val(Row.Cells((TN & "")).Value) + Val(MSUM)
                    End If
                End If
            End If
        Next
        MSUM = MSUM
        Return MSUM
    End Function
    ''' <summary>
    ''' All eight sums are read from the grid before any row is added, so the appended rows never
    ''' count towards the totals. It then appends a separator row, a row for positive differences
    ''' (label "TotalMaxQty"), a row for negative differences (label "TotalMinQty") and an overall
    ''' row.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim SumQty As String = SUMTotal("Quantity")
            Dim SumQtyStock As String = SUMTotal("QuantityS")
            ' QtyDiff is OtherPrice minus Quantity, so T "0" picks the rows where the planned
            ' quantity exceeds the actual one.
            Dim SumMinDiffQty As String = SUMTotalWHERE("QtyDiff", "0")
            Dim SumNetInv As String = SUMTotalWHERE("NetInv", "0")
            Dim SumMaxDiffQty As String = SUMTotalWHERE("QtyDiff", "1")
            Dim SumNetInv1 As String = SUMTotalWHERE("NetInv", "1")
            Dim SumAllDiffQty As String = SUMTotal("QtyDiff")
            Dim SumAllNetInv As String = SUMTotal("NetInv")
            Dim newRow As DataRow
            newRow = Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").NewRow()
            ' The "========" marker is what DGVINVOICE_RowsAdded checks to leave this row without
            ' a serial number.
            newRow.Item("ItemName") = "========"
            newRow.Item("DateGr") = "========"
            Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").Rows().Add(newRow)
            newRow = Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").NewRow()
            newRow.Item("ItemName") = Clsmain.GetMsg("TotalMaxQty")
            newRow.Item("SerialNo") = ""
            newRow.Item("QtyDiff") = Val(SumMinDiffQty)
            newRow.Item("NetInv") = Val(SumNetInv)
            If Val(SumQtyStock) = 0 Then
                newRow.Item("DiffPer") = 0
            Else
                ' The percentage is taken against the total stock quantity, not per row. Example:
                ' a difference of 5 over a QuantityS total of 200 gives 2.5. A zero total gives 0
                ' and avoids dividing by zero.
                newRow.Item("DiffPer") = Math.Round(Val(SumMinDiffQty) / Val(SumQtyStock) * 100, 1)
            End If
            Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").Rows().Add(newRow)
            newRow = Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").NewRow()
            newRow.Item("ItemName") = Clsmain.GetMsg("TotalMinQty")
            newRow.Item("SerialNo") = ""
            newRow.Item("QtyDiff") = Val(SumMaxDiffQty)
            newRow.Item("NetInv") = Val(SumNetInv1)
            If Val(SumQtyStock) = 0 Then
                newRow.Item("DiffPer") = 0
            Else
                newRow.Item("DiffPer") = Math.Round(Val(SumMaxDiffQty) / Val(SumQtyStock) * 100, 1)
            End If
            Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").Rows().Add(newRow)
            newRow = Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").NewRow()
            newRow.Item("ItemName") = Clsmain.GetMsg("TotalFinalN")
            newRow.Item("SerialNo") = ""
            newRow.Item("Quantity") = Val(SumQty)
            newRow.Item("QuantityS") = Val(SumQtyStock)
            newRow.Item("QtyDiff") = Val(SumAllDiffQty)
            newRow.Item("NetInv") = Val(SumAllNetInv)
            If Val(SumQtyStock) = 0 Then
                newRow.Item("DiffPer") = 0
            Else
                newRow.Item("DiffPer") = Math.Round(Val(SumAllDiffQty) / Val(SumQtyStock) * 100, 1)
            End If
            Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces").Rows().Add(newRow)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the name for the typed item number in the column that matches the current language.
    ''' For any other language the name is left as it is.
    ''' </summary>
    Private Sub CmbItemNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.Leave
        If currentLanguage = "ar-Sa" Then
            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
        ElseIf currentLanguage = "en-Us" Then
            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
        End If
    End Sub
    ''' <summary>
    ''' The reverse lookup: the typed name, in the current language's column, sets the item number.
    ''' </summary>
    Private Sub CmbItemName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.Leave
        If currentLanguage = "ar-Sa" Then
            CmbItemNo.Text = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
        ElseIf currentLanguage = "en-Us" Then
            CmbItemNo.Text = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
        End If
    End Sub

    ''' <summary>
    ''' User-typed values go in as SQL parameters. The combo values, the cost center list and the
    ''' session IDs are written directly into the query text. A wait form stays visible until the
    ''' query and the totals are done.
    ''' </summary>
    Private Sub FillGridSearch()
        Dim FrmPleaseWait As New Classes.FrmPleaseWait
        FrmPleaseWait.Show()
        Application.DoEvents()
        Try
            Dim SearchCmd As New SqlClient.SqlCommand
            Dim ShearhN As String = ""
            ' A to-number on its own is ignored. Example: From 10 and To 20 gives BETWEEN 10 AND
            ' 20, while From 10 alone gives InvoiceID = 10.
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                ShearhN = "And InvoiceID  BETWEEN @FromNo AND @ToNo "
                SearchCmd.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
                SearchCmd.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
            ElseIf TxtFromNo.Text <> "" Then
                ShearhN = "And InvoiceID  =@FromNo "
                SearchCmd.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
            End If
            ' "/  /" is the text of an empty masked date, so the date range is applied only when
            ' both dates are filled in.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                ShearhN = ShearhN & "And DateGr  BETWEEN @DateFrom AND @DateTo "
                SearchCmd.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
                SearchCmd.Parameters.AddWithValue("@DateTo", DTTo.Text)
            End If

            ' FrmValue=23 is always added, which limits results to that invoice type whatever the
            ' other filters are.
            ShearhN = ShearhN & "  And FrmValue=23"
            If CmbNameCustomers.SelectedValue <> 0 Then
                ShearhN = ShearhN & "  And PrCuID=" & CmbNameCustomers.SelectedValue & ""
            End If
            If CmbStats.SelectedValue <> 0 Then
                ShearhN = ShearhN & "  And UpdatePrice=" & CmbStats.SelectedValue & ""
            End If
            'COST CENTERS
            If CmbCostCenter.SelectedValue = "0" Then
            Else
                Dim MValue As String = CmbCostCenter.SelectedValue
                Dim ChL As String
                Dim ChL2 As String
                Dim Prev = ""
                ' The text returned here is placed inside IN (...), so it must be a
                ' comma-separated list of cost center IDs.
                ChL = Clsmain.LoadTreeCostCenter(MValue, Prev)
                ChL2 = " And CostCenterID  in (" & ChL & ") "
                ShearhN = ShearhN & ChL2
            End If
            If CmbItemNo.Text.Trim = "" Then
            Else
                ' Matches both the finished-item row itself (its ItemID, with ProductItem '0') and
                ' every row whose ProductItem is that item, so a product comes back together with
                ' its components.
                ShearhN = ShearhN & "  And ((ItemID=@ItemNo and ProductItem='0') or (ProductItem=@ItemNo))"
                SearchCmd.Parameters.AddWithValue("@ItemNo", CmbItemNo.Text)
            End If
            If TxtPatch.Text.Trim <> "" Then
                ShearhN = ShearhN & " And ProvInvNo  =@Patch"
                SearchCmd.Parameters.AddWithValue("@Patch", TxtPatch.Text)
            End If
            If TxtTimeProd.Text.Trim <> "" Then
                ShearhN = ShearhN & " And BonusPercent  =@TimeProd"
                SearchCmd.Parameters.AddWithValue("@TimeProd", TxtTimeProd.Text)
            End If
            If CmbType.SelectedIndex = 1 Then
                ShearhN = ShearhN & " And PayType  =0 "
            ElseIf CmbType.SelectedIndex = 2 Then
                ShearhN = ShearhN & " And PayType  =1 "
            End If
            ' Only "ar-Sa" and "en-Us" set these column names, and the SELECT below needs one of
            ' them.
            Dim ItN As String = ""
            Dim Unn As String = ""
            If (currentLanguage = "ar-Sa") Then
                ItN = "ItemName"
                Unn = "Unit"
            ElseIf (currentLanguage = "en-Us") Then
                ItN = "ItemNameEng"
                Unn = "UnitEng"
            End If
            ' QtyDiff = OtherPrice - Quantity, DiffPer is that difference as a percentage of
            ' OtherPrice (0 when OtherPrice is 0), and NetInv = QtyDiff * Price. Example:
            ' OtherPrice 50, Quantity 48, Price 3 gives QtyDiff 2, DiffPer 4 and NetInv 6.
            SearchCmd.CommandText = "Select InvoiceCode,InvNo as InvoiceID,DateGr,ItemID," & ItN & " as ItemName," & Unn & " as Unit,OtherPrice as QuantityS,Quantity,Round(OtherPrice-Quantity,2) as QtyDiff,Case when OtherPrice =0 then 0 else Round(((OtherPrice-Quantity)/OtherPrice)*(100),2) end as DiffPer,Round((OtherPrice-Quantity)*(Price),2) as NetInv,ProductItem,OfferItem,SerialNo from dbo.ViewAllInvoice_InvoiceDetails where  FinancialID= " & FinancialID & " and BranchID=" & BranchID & " " & ShearhN & " Order By Cast(InvoiceID as int),OfferItem,ProductItem "
            SearchCmd.Connection = New SqlClient.SqlConnection(SqlConstring)
            Ad = New SqlClient.SqlDataAdapter(SearchCmd)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clearing first stops repeated searches from stacking rows, including the total rows
            ' added by the previous run.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice_InvoiceDetailsProductionVarinaces")
            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice_InvoiceDetailsProductionVarinaces")
            ' Totals are added only after binding, because ADDTotal sums the grid rows rather than
            ' the table.
            ADDTotal()
            ' Selects the last row, which after ADDTotal is the overall total row.
            MoveRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Runs whether or not the query succeeded, and the wait form is closed after it in both
        ' cases.
        Clsmain.DBOperation()
        FrmPleaseWait.Close()
    End Sub
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F7 searches, F4 prints and Escape closes the form. The function never sets a return value,
    ''' so it returns False and the key is still processed as usual.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                FillGridSearch()
            Else
                Exit Function
            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
                Exit Function
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    ''' <summary>
    ''' Having a handler stops the grid from showing its default error dialog for data errors.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub
    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
    End Sub
    Private Sub CmbItemName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Picks the Arabic or English report file and header by language, then hands over Tb under the
    ''' same table name used by FillGridSearch. The report therefore shows the current grid data,
    ''' totals included, rather than running a new query.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim ReportPath As String = ""
            Dim HeaderN As String = ""
            If currentLanguage = "ar-Sa" Then
                ReportPath = Application.StartupPath + "\ReportPlanProductionVariances.rpt"
                HeaderN = " تقرير إنحراف كميات إلانتاج تفصيلي من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                ReportPath = Application.StartupPath + "\ReportPlanProductionVariancesEng.rpt"
                HeaderN = " Report Of Variances Quantity Production Details From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If

            Dim obj As New Reports.ClsReport

            obj.SetvaluesForReport("", Tb, ReportPath, "ViewAllInvoice_InvoiceDetailsProductionVarinaces")
            Dim FrmObj As New Reports.FrmMainReport
            FrmObj.GetValue(2, HeaderN, "", "", "")
            FrmObj.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Allows Enter (13), 0, Backspace (8) and digits in both invoice-number boxes and drops any
    ''' other key.
    ''' </summary>
    Private Sub TxtFromNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Every time a row is added, all rows are recoloured and renumbered: red for finished-item
    ''' rows (ProductItem "0") and green for the others. The separator row gets no number in S, so
    ''' the numbering carries on across it.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim Cc As Integer = 1
            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                If Row.IsNewRow Then Continue For
                If Row.Cells("ProductItem").Value = "0" Then
                    Row.DefaultCellStyle.BackColor = Color.FromArgb(255, 129, 129)
                Else
                    Row.DefaultCellStyle.BackColor = Color.FromArgb(192, 255, 192)
                End If
                If Row.Cells("ItemName").Value <> "========" Then
                    Row.Cells("S").Value = Cc
                    Cc = Cc + 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs the first search once the form is visible, after Load has set the default filters.
    ''' </summary>
    Private Sub FrmReportOfProductionVariances_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        FillGridSearch()
    End Sub

End Class
