' Compares each item's stored average cost in one branch with an average rebuilt by replaying the
' current financial period's stock movements, shows the gaps in a grid and can write the rebuilt
' averages back. FillGridAccount loads opening balances and movement lines, groups the movements
' by item, and passes each item through CalculateSequentialAverage; HasCostDeviation,
' CalculateDeviationMetric and GetDeviationStatus then classify the gap for filtering and
' colouring. The five Opt flags, toggled through the report-options combo, decide which inbound
' costs count. The Friend functions BuildCalculationDetail and CalculateDeviationCards replay one
' item with the same helpers and flags, returning per-step rows or summary totals. GridBranchID
' records the branch the grid was built for, so the update writes to that branch even if the combo
' changes later, and a successful update reloads the grid.
Imports BasicData
Imports System.Windows.Forms
Imports System.Math
Imports System.Globalization
Imports Classes
Imports System.Data.SqlClient
Public Class FrmManCostPriceItems
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Holds the PurchaseCosyPrice table that the grid is bound to. The table is created once by
    ''' EnsureReportDataTable and then cleared and refilled on every refresh.
    ''' </summary>
    Dim Tb As New DataSet
    ''' <summary>
    ''' Each option flag starts on and is flipped by CmbReportOptions_SelectedIndexChanged.
    ''' FillGridAccount reads all five on every refresh, so a change shows in the grid only after
    ''' the next Show.
    ''' </summary>
    Friend OptAddExpenssPurchase As Boolean = True
    Friend OptReceiveBranach As Boolean = True
    Friend OptReceiveProduction As Boolean = True
    Friend OptAddIncome As Boolean = True
    Friend OptRevalueNegativeInventory As Boolean = True
    ''' <summary>
    ''' Raised while the options combo is rebuilt or reset to index 0, so that the
    ''' SelectedIndexChanged handler ignores those programmatic changes instead of toggling an
    ''' option a second time.
    ''' </summary>
    Private UpdatingReportOptions As Boolean = False
    ''' <summary>
    ''' Branch whose items the grid rows were calculated for.
    ''' </summary>
    Private GridBranchID As Object = Nothing
    ''' <summary>
    ''' Precision used by NormalizeCost. Two costs count as equal only when they agree to four
    ''' decimals, and HasCostDeviation depends on that.
    ''' </summary>
    Private Const CostPriceDecimalPlaces As Integer = 4
    ''' <summary>
    ''' Fills the branch combo in the UI language, selects the logged-in branch and sets default
    ''' filters: hide index 1 (FillGridAccount then keeps only deviating items), all types, all
    ''' states, order by name. The grid is first filled in the Shown handler, after permissions are
    ''' read.
    ''' </summary>
    Private Sub FrmManCostPriceItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only these two exact language strings fill the branch combo; any other value leaves it
        ' without items.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", "0", CmbBranchName)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", "0", CmbBranchName)
        End If
        Details.Text = Clsmain.GetMsg("Show")
        CmbBranchName.SelectedValue = CInt(BranchID)
        CmbHideItems.SelectedIndex = 1
        CmbType.SelectedIndex = 0
        CmbStats.SelectedIndex = 0
        CmbOrder.SelectedIndex = 1
        Call FillComboBoxes()
        FillReportOptionsCombo()
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds extra clauses, each starting with And, that are appended after the fixed Where of the
    ''' opening-balance query. The result is an empty string when no filter is set. A group or
    ''' company value of "0" means no filter; other values are expanded by LoadTreeGroup into a list
    ''' for an In clause.
    ''' </summary>
    Private Function BuildItemFilterSql() As String
        Dim Sql As String = ""
        If CmbGroups.SelectedValue <> "0" Then
            Dim Itemsgroup As String = Clsmain.LoadTreeGroup(CmbGroups.SelectedValue, "", 2)
            Sql &= " And MDCodeGroup in (" & Itemsgroup & ") "
        End If
        If CmbCompany.SelectedValue <> "0" Then
            Dim Itemscompany As String = Clsmain.LoadTreeGroup(CmbCompany.SelectedValue, "", 6)
            Sql &= " And MDCodeGroup1 in (" & Itemscompany & ") "
        End If
        If CmbClass.SelectedValue <> 0 Then Sql &= " And MDCodeGroup2=" & CmbClass.SelectedValue
        ' When both numbers are filled they form a Between range on ItemID; when only one is
        ' filled, that single ItemID is matched exactly. Single quotes are doubled so the typed
        ' text stays inside the N'...' literal.
        If CmbItemFromNo.Text.Trim <> "" AndAlso CmbItemToNo.Text.Trim <> "" Then
            Sql &= " And ItemID Between N'" & CmbItemFromNo.Text.Replace("'", "''") & "' and N'" & CmbItemToNo.Text.Replace("'", "''") & "'"
        ElseIf CmbItemFromNo.Text.Trim <> "" Then
            Sql &= " And ItemID = N'" & CmbItemFromNo.Text.Replace("'", "''") & "'"
        ElseIf CmbItemToNo.Text.Trim <> "" Then
            Sql &= " And ItemID = N'" & CmbItemToNo.Text.Replace("'", "''") & "'"
        End If
        ' The typed text is matched as a substring of either ItemName or ItemNameEng, whatever the
        ' UI language.
        If CmbItemName.Text.Trim <> "" Then
            Sql &= " And (ItemName like N'%" & CmbItemName.Text.Replace("'", "''") & "%' or ItemNameEng like N'%" & CmbItemName.Text.Replace("'", "''") & "%')"
        End If
        ' Index 0 means all types, and index n maps to TypeItems = n - 1, so index 2 gives
        ' TypeItems=1. The combo items must therefore stay in TypeItems order.
        If CmbType.SelectedIndex > 0 Then
            Sql &= " And TypeItems=" & (CmbType.SelectedIndex - 1)
        End If
        ' Index 1 selects StatsItems 0, index 2 selects StatsItems 1, and index 0 adds no clause.
        If CmbStats.SelectedIndex = 1 Then
            Sql &= " And StatsItems = 0"
        ElseIf CmbStats.SelectedIndex = 2 Then
            Sql &= " And StatsItems = 1"
        End If
        Return Sql
    End Function
    ''' <summary>
    ''' Rebuilds the grid. It runs two queries on one connection, recalculates each item's average
    ''' in memory and adds only the rows that pass the hide filter. The wait form is shown and
    ''' DoEvents lets it paint before the blocking queries run; Finally closes it even when an error
    ''' message is shown.
    ''' </summary>
    Private Sub FillGridAccount()
        Dim View As New FrmPleaseWait
        View.Show()
        Application.DoEvents()
        Try
            ' This local string shadows the global BranchID that Load used, so both queries take
            ' the combo's current value.
            Dim BranchID As String = CmbBranchName.SelectedValue.ToString()
            Dim ItemFilter = BuildItemFilterSql()
            Dim Item As String = If(currentLanguage = "en-Us", "ItemNameEng", "ItemName")
            Dim Unit As String = If(currentLanguage = "en-Us", "UnitsEng", "Units")
            Dim Ord As String = If(CmbOrder.SelectedIndex = 1, " Order By ItemName", " Order By ItemID")
            ' Returns one row per item. Max picks the single name, unit, stored average and
            ' opening cost, and QtyOpen sums QuantityIn over the branch's warehouse rows. The item
            ' filters apply only to this query: movements are loaded for the whole branch and
            ' joined to items by ItemID in memory.
            Dim SqlOpen As String = "Select ItemID, Max(" & Item & ") as ItemName, Max(" & Unit & ") as UnitName, Max(PriceAverage) as PriceAverage, Max(UnitPriceCostOpen) as UnitPriceCostOpen, Sum(IsNull(QuantityIn,0)) as QtyOpen" & _
                                        " From ViewItems Where BranchID=@BranchID And isnull(WareHouseID,0)<>0" & ItemFilter & " Group By ItemID" & Ord
            ' Loads every movement line of the branch in the current FinancialID, unsorted;
            ' CompareMovementRows orders each item's list during the replay.
            Dim SqlMovements As String = "Select ID, ItemID, FrmValue, WarehouseID, Quantity, QuantityBouns, QuantityFull, NetDetails, TaxDetails, TotalDetails, NetInv, TaxAmount, Amount, Price, CostPrice, DateGr, TimeIn, InvoiceID, InvNo, ProductItem, OfferItem" & _
                                         " From ViewAllInvoice_InvoiceDetails Where BranchID=@BranchID And FinancialID=@FinancialID And isnull(WarehouseID,0)<>0"
            Dim DtOpen As New DataTable
            Dim DtMovements As New DataTable
            Using Conn As New SqlConnection(SqlConstring)
                Conn.Open()
                Using Da As New SqlDataAdapter(SqlOpen, Conn)
                    Da.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                    Da.Fill(DtOpen)
                End Using
                Using Da As New SqlDataAdapter(SqlMovements, Conn)
                    Da.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                    Da.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
                    Da.Fill(DtMovements)
                End Using
            End Using
            ' Rows rejected by MovementMatchesDefaultFilters are dropped before grouping, so an
            ' item whose movements are all excluded gets no list. This dictionary compares ItemID
            ' keys case-sensitively.
            Dim MovementsByItem As New Dictionary(Of String, List(Of DataRow))
            For Each Row As DataRow In DtMovements.Rows
                If Not MovementMatchesDefaultFilters(Row) Then Continue For
                Dim ItemIDValue As String = Row("ItemID").ToString()
                If Not MovementsByItem.ContainsKey(ItemIDValue) Then
                    MovementsByItem.Add(ItemIDValue, New List(Of DataRow))
                End If
                MovementsByItem(ItemIDValue).Add(Row)
            Next
            ' Holds the items that have at least one qualifying movement, compared without regard
            ' to case. The skip test below keeps an item if it is in this set or has a positive
            ' opening quantity.
            Dim ItemsWithModifiedMovements As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)
            For Each ItemIDValue As String In MovementsByItem.Keys
                ItemsWithModifiedMovements(ItemIDValue) = True
            Next
            ' EnsureReportDataTable must run before the table is read, because it creates
            ' PurchaseCosyPrice on first use. Clear keeps the columns and drops only the previous
            ' rows.
            EnsureReportDataTable()
            Dim DT = Tb.Tables("PurchaseCosyPrice")
            DT.Clear()
            ' Captured together with the rows, so the later update writes to the branch these
            ' costs were calculated for.
            GridBranchID = CmbBranchName.SelectedValue
            For Each RowOpen As DataRow In DtOpen.Rows
                Dim ItemIDValue As String = RowOpen("ItemID").ToString()
                Dim NewQtyOpen As Double = Val(RowOpen("QtyOpen").ToString())
                ' An item with no qualifying movement and a zero or negative opening quantity is
                ' left out entirely.
                If Not ItemsWithModifiedMovements.ContainsKey(ItemIDValue) AndAlso NewQtyOpen <= 0 Then Continue For
                ' Both costs are rounded to four places before any comparison, so extra stored
                ' digits can't create a false deviation.
                Dim OpeningUnitCost As Decimal = NormalizeCost(Val(RowOpen("UnitPriceCostOpen").ToString()))
                Dim SystemAvgCostRaw As Decimal = NormalizeCost(Val(RowOpen("PriceAverage").ToString()))
                Dim Movements As New List(Of DataRow)
                ' An item without movements keeps an empty list, and the replay then returns the
                ' normalized opening cost unchanged.
                If MovementsByItem.ContainsKey(ItemIDValue) Then Movements = MovementsByItem(ItemIDValue)
                Dim RecalculatedAvg As Decimal = CalculateSequentialAverage(NewQtyOpen, OpeningUnitCost, Movements, OptAddExpenssPurchase, OptReceiveBranach, OptAddIncome, OptReceiveProduction, OptRevalueNegativeInventory)
                Dim DeviationExists = HasCostDeviation(SystemAvgCostRaw, RecalculatedAvg)
                Dim DeviationMetric = CalculateDeviationMetric(SystemAvgCostRaw, RecalculatedAvg)
                Dim DeviationStatus = GetDeviationStatus(SystemAvgCostRaw, RecalculatedAvg, DeviationMetric)
                ' Hide index 1 keeps only deviating items, index 2 keeps only matching items, and
                ' index 0 keeps all. The metric and status are computed first so that kept rows
                ' can store them.
                If CmbHideItems.SelectedIndex = 1 AndAlso Not DeviationExists Then Continue For
                If CmbHideItems.SelectedIndex = 2 AndAlso DeviationExists Then Continue For
                Dim NewRow = DT.NewRow()
                NewRow("ItemID") = ItemIDValue
                NewRow("ItemName") = RowOpen("ItemName").ToString()
                NewRow("UnitName") = RowOpen("UnitName").ToString()
                NewRow("DeviationRatio") = DeviationMetric
                NewRow("DeviationStats") = GetDeviationStatusText(DeviationStatus)
                NewRow("CostPriceNew") = RecalculatedAvg
                NewRow("CostPriceDeff") = CalculateVariance(SystemAvgCostRaw, RecalculatedAvg)
                NewRow("CostPriceOld") = SystemAvgCostRaw
                DT.Rows.Add(NewRow)
            Next
            DGVINVOICE.DataSource = DT
            ' Selects the last row so that the grid scrolls to the end of the fresh list.
            Call MoveRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            View.Close()
        End Try
        Call Clsmain.DBOperation()
    End Sub
    ''' <summary>
    ''' Maps the 0/1/2 codes from GetDeviationStatus to localized text; any other code reads as a
    ''' large variance.
    ''' </summary>
    Private Function GetDeviationStatusText(ByVal status As Integer) As String
        Select Case status
            Case 0
                Return Clsmain.GetMsg("Match")
            Case 1
                Return Clsmain.GetMsg("SlightVariance")
            Case Else
                Return Clsmain.GetMsg("LargeVariance")
        End Select
    End Function
    ''' <summary>
    ''' Makes the last row current so the view shows the end of the list. Any error is ignored and
    ''' leaves the current cell as it was.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Me.DGVINVOICE.CurrentCell = Me.DGVINVOICE.Item("ItemID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The item number is passed to FrmMovementItems only through ModInventory.ItemNo, so it is set
    ''' before Show. The form opens as a child of the same MDI parent.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            If e.RowIndex >= 0 AndAlso DGVINVOICE.CurrentRow IsNot Nothing AndAlso Not DGVINVOICE.CurrentRow.IsNewRow Then
                Dim ItemNo As String = DGVINVOICE.CurrentRow.Cells.Item("ItemID").Value.ToString()
                If ItemNo <> "" Then
                    ModInventory.ItemNo = ItemNo
                    Dim Frm As New FrmMovementItems
                    Frm.MdiParent = Me.MdiParent
                    Frm.Show()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Creates or reuses PurchaseCosyPrice and adds one column per bound grid column, named by its
    ''' DataPropertyName and typed by GetReportColumnType. Button columns and unbound columns are
    ''' skipped, and existing columns are kept, so repeated calls add nothing. FillGridAccount
    ''' writes ItemID, ItemName, UnitName, DeviationRatio, DeviationStats, CostPriceNew,
    ''' CostPriceDeff and CostPriceOld by name, so the grid needs bound columns with those names.
    ''' </summary>
    Private Sub EnsureReportDataTable()
        Dim DT As DataTable = Nothing
        If Tb.Tables.Contains("PurchaseCosyPrice") Then
            DT = Tb.Tables("PurchaseCosyPrice")
        Else
            DT = New DataTable("PurchaseCosyPrice")
            Tb.Tables.Add(DT)
        End If
        For Each Col As DataGridViewColumn In DGVINVOICE.Columns
            If TypeOf Col Is DataGridViewButtonColumn Then Continue For
            Dim ColName As String = Col.DataPropertyName
            If ColName = "" OrElse DT.Columns.Contains(ColName) Then Continue For
            DT.Columns.Add(ColName, GetReportColumnType(ColName))
        Next
    End Sub
    ''' <summary>
    ''' S is the row-number column filled by the RowsAdded handler. The ratio and three cost columns
    ''' are Decimal so they sort and format as numbers; all other columns are text.
    ''' </summary>
    Private Function GetReportColumnType(ByVal columnName As String) As System.Type
        Select Case columnName
            Case "S"
                Return GetType(Integer)
            Case "DeviationRatio", "CostPriceDeff", "CostPriceNew", "CostPriceOld"
                Return GetType(Decimal)
            Case Else
                Return GetType(String)
        End Select
    End Function
    ''' <summary>
    ''' Uses the message-table text when GetMsg returns something non-empty. Otherwise it returns
    ''' the built-in fallback, and any language other than en-Us gets the first fallback.
    ''' </summary>
    Private Function GetReportOptionText(ByVal msgKey As String, ByVal arabicFallback As String, ByVal englishFallback As String) As String
        Dim MsgText = Clsmain.GetMsg(msgKey)
        If String.IsNullOrEmpty(MsgText) Then
            Return If(currentLanguage = "en-Us", englishFallback, arabicFallback)
        End If
        Return MsgText
    End Function
    ''' <summary>
    ''' Item 0 is a caption and items 1 to 5 are toggles. Their order must match the Select Case in
    ''' the change handler and the index writes in RefreshReportOptionsCombo. The flag stops the
    ''' change handler from reacting while the items are added and index 0 is selected.
    ''' </summary>
    Private Sub FillReportOptionsCombo()
        UpdatingReportOptions = True

        CmbReportOptions.Items.Clear()
        CmbReportOptions.Items.Add(GetReportOptionText("ReportOptions", "خيارات التقرير الإضافية", "Additional Report Options"))
        CmbReportOptions.Items.Add(GetReportOptionText("AddExpenssPurchase", "تضمين مصروفات فواتير المشتريات", "Include Purchase Invoice Expenses"))
        CmbReportOptions.Items.Add(GetReportOptionText("AddReceiveBranach", "تضمين فواتير إستلامات بين الفروع", "Include Inter-Branch Receipts"))
        CmbReportOptions.Items.Add(GetReportOptionText("AddReceiveProduction", "تضمين فواتير إستلامات إلانتاج", "Include Production Receipts"))
        CmbReportOptions.Items.Add(GetReportOptionText("AddIncomeStock", "تضمين اوامــر التوريد المخزني", "Include Stock In Orders"))
        CmbReportOptions.Items.Add(GetReportOptionText("RevalueBalance", "إعادة تقييم الرصيد السالب", "Revalue Negative Balance"))
        RefreshReportOptionsCombo()
        CmbReportOptions.SelectedIndex = 0
        UpdatingReportOptions = False
    End Sub
    ''' <summary>
    ''' Rewrites items 1 to 5 with a state prefix. It needs all six items, so it does nothing if
    ''' called before FillReportOptionsCombo has added them.
    ''' </summary>
    Private Sub RefreshReportOptionsCombo()
        If CmbReportOptions.Items.Count < 6 Then Return
        ' Both prefixes are three characters long, so the labels stay aligned whether an option is
        ' on or off; only CheckRun shows a visible mark.
        Dim CheckRun As String = ChrW(&H20) & ChrW(&H221A) & ChrW(&H20)
        Dim CheckStop As String = ChrW(&H20) & ChrW(&H20) & ChrW(&H20)
        CmbReportOptions.Items(1) = If(OptAddExpenssPurchase, CheckRun, CheckStop) & GetReportOptionText("AddExpenssPurchase", "تضمين مصروفات فواتير المشتريات", "Include Purchase Invoice Expenses")
        CmbReportOptions.Items(2) = If(OptReceiveBranach, CheckRun, CheckStop) & GetReportOptionText("AddReceiveBranach", "تضمين فواتير إستلامات بين الفروع", "Include Inter-Branch Receipts")
        CmbReportOptions.Items(3) = If(OptReceiveProduction, CheckRun, CheckStop) & GetReportOptionText("AddReceiveProduction", "تضمين فواتير إستلامات إلانتاج", "Include Production Receipts")
        CmbReportOptions.Items(4) = If(OptAddIncome, CheckRun, CheckStop) & GetReportOptionText("AddIncomeStock", "تضمين اوامــر التوريد المخزني", "Include Stock In Orders")
        CmbReportOptions.Items(5) = If(OptRevalueNegativeInventory, CheckRun, CheckStop) & GetReportOptionText("RevalueBalance", "إعادة تقييم الرصيد السالب", "Revalue Negative Balance")
    End Sub
    ''' <summary>
    ''' The combo works as a menu. Picking item 1 to 5 flips the matching flag, redraws the labels
    ''' and jumps back to the caption. Resetting the index fires this handler again, so the flag is
    ''' raised around that step. Index 0, or any change made while the flag is set, does nothing.
    ''' </summary>
    Private Sub CmbReportOptions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbReportOptions.SelectedIndexChanged
        If UpdatingReportOptions OrElse CmbReportOptions.SelectedIndex <= 0 Then Return
        Select Case CmbReportOptions.SelectedIndex
            Case 1
                OptAddExpenssPurchase = Not OptAddExpenssPurchase
            Case 2
                OptReceiveBranach = Not OptReceiveBranach
            Case 3
                OptReceiveProduction = Not OptReceiveProduction
            Case 4
                OptAddIncome = Not OptAddIncome
            Case 5
                OptRevalueNegativeInventory = Not OptRevalueNegativeInventory
        End Select
        UpdatingReportOptions = True
        RefreshReportOptionsCombo()
        CmbReportOptions.SelectedIndex = 0
        UpdatingReportOptions = False
    End Sub
    ''' <summary>
    ''' Loads the group, class and company lists from MainData, each selected by its own MFrmValue,
    ''' and sets each list to value 0, which BuildItemFilterSql treats as no filter.
    ''' </summary>
    Sub FillComboBoxes()
        Clsmain.SetAutoComplete(CmbItemFromNo, CmbItemToNo, CmbItemName, "")
        Dim DsGroupItem As New DataSet
        Dim sSql As String = ""
        sSql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=2"
        Clsmain.filldataset(CmbGroups, DsGroupItem, sSql, "1")
        CmbGroups.SelectedValue = 0

        Dim DsClassItem As New DataSet
        sSql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=17"
        Clsmain.filldataset(CmbClass, DsClassItem, sSql, "1")
        CmbClass.SelectedValue = 0

        Dim DsBrand As New DataSet
        sSql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=6"
        Clsmain.filldataset(CmbCompany, DsBrand, sSql, "1")
        CmbCompany.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Pressing Ctrl opens the item search dialog modally and copies its selected number into the
    ''' field. On Error Resume Next makes any runtime error in this handler pass silently.
    ''' </summary>
    Private Sub CmbItemFromNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemFromNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New FrmSearchData
                Frm.Frm = "4"
                Frm.ShowDialog()
                CmbItemFromNo.Text = Frm.NOR
        End Select
    End Sub
    ''' <summary>
    ''' Works the same way as the from-number search, but fills the upper end of the item range.
    ''' </summary>
    Private Sub CmbItemToNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemToNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New FrmSearchData
                Frm.Frm = "4"
                Frm.ShowDialog()
                CmbItemToNo.Text = Frm.NOR

        End Select
    End Sub
    ''' <summary>
    ''' Ctrl opens the branch search. A result of "0" leaves the current branch selected.
    ''' </summary>
    Private Sub CmbBranchName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBranchName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New FrmSearchData
                Frm.Frm = "16"
                Frm.ShowDialog()
                If frm.NOR <> "0" Then
                    CmbBranchName.SelectedValue = frm.NOR
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Ctrl opens the item search and copies the selected item's name rather than its number, which
    ''' BuildItemFilterSql then matches as a substring.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New FrmSearchData
                Frm.Frm = "4"
                Frm.ShowDialog()
                CmbItemName.Text = frm.NAMER

        End Select
    End Sub
    ''' <summary>
    ''' Ctrl opens the group search; a result of "0" keeps the current group.
    ''' </summary>
    Private Sub CmbGroups_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbGroups.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New FrmSearchData
                Frm.Frm = "10"
                Frm.ShowDialog()
                If Frm.NOR <> "0" Then
                    CmbGroups.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Ctrl opens the class search; a result of "0" keeps the current class.
    ''' </summary>
    Private Sub CmbClass_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbClass.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New FrmSearchData
                Frm.Frm = "11"
                Frm.ShowDialog()
                If Frm.NOR <> "0" Then
                    CmbClass.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Ctrl opens the company search; a result of "0" keeps the current company.
    ''' </summary>
    Private Sub CmbCompany_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbCompany.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New FrmSearchData
                Frm.Frm = "13"
                Frm.ShowDialog()
                If Frm.NOR <> "0" Then
                    CmbCompany.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Enables the maintenance button only when PermissionString grants permission 478. F9 checks
    ''' this button state, and the update method repeats the permission check itself.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnManten.Enabled = ClsPer.HasPermission(PermissionString, 478)
    End Sub
    ''' <summary>
    ''' Handles key-down and system key-down window messages before the focused control sees them.
    ''' Enter moves focus like Tab, F7 refreshes if Show is enabled, F9 runs the update if
    ''' maintenance is enabled, and Escape closes the form. These keys return True even when no
    ''' action ran, so they never reach the control; other keys go to the base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If (msg.Msg = 256 OrElse msg.Msg = 260) Then
            Select Case (keyData)
                Case Keys.Enter
                    SendKeys.Send("{TAB}")
                    Return True
                Case Keys.F7
                    If BtnShow.Enabled Then
                        FillGridAccount()
                    End If
                    Return True
                Case Keys.F9
                    If BtnManten.Enabled Then
                        Call UPDATARECORDBALANCECARDACCOUNT()
                    End If
                    Return True
                Case Keys.Escape
                    Me.Close()
                    Return True
            End Select
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' Colours only the DeviationStats cell: green for status 0, yellow for 1 and red for 2. The
    ''' status is recomputed from the row's stored old cost, new cost and ratio rather than read
    ''' from the text. Any error, such as a cell whose Value is Nothing, leaves the default style.
    ''' </summary>
    Private Sub DGVINVOICE_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        If e.RowIndex < 0 Then Return
        Try
            Dim DelRow As DataGridViewRow = DGVINVOICE.Rows(e.RowIndex)
            If DelRow.IsNewRow Then Return
            Dim ItemNo As String = DelRow.Cells("ItemID").Value.ToString()
            If ItemNo = "" Then Return
            Dim CostPriceOldRaw As Decimal = Val(DelRow.Cells("CostPriceOld").Value.ToString())
            Dim CostPriceNewRaw As Decimal = Val(DelRow.Cells("CostPriceNew").Value.ToString())
            Dim DeviationMetric As Decimal = Val(DelRow.Cells("DeviationRatio").Value.ToString())
            Dim DeviationStatus As Integer = GetDeviationStatus(CostPriceOldRaw, CostPriceNewRaw, DeviationMetric)
            If DGVINVOICE.Columns.Contains("DeviationStats") AndAlso DGVINVOICE.Columns(e.ColumnIndex).Name = "DeviationStats" Then
                Select Case DeviationStatus
                    Case 0
                        e.CellStyle.BackColor = Color.FromArgb(192, 255, 192)
                        e.CellStyle.ForeColor = Color.FromArgb(0, 100, 0)
                    Case 1
                        e.CellStyle.BackColor = Color.FromArgb(255, 255, 128)
                        e.CellStyle.ForeColor = Color.FromArgb(128, 96, 0)
                    Case Else
                        e.CellStyle.BackColor = Color.FromArgb(255, 192, 192)
                        e.CellStyle.ForeColor = Color.FromArgb(150, 0, 0)
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        FillGridAccount()
    End Sub
    ''' <summary>
    ''' Only a click in the Details column of a real row that has an ItemID opens the detail form.
    ''' ShowDetail receives this form together with the grid row.
    ''' </summary>
    Private Sub DGVINVOICE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
        Try
            If e.RowIndex < 0 Then Exit Sub
            If e.ColumnIndex <> Details.Index Then Exit Sub
            Dim DelRow As DataGridViewRow = DGVINVOICE.Rows(e.RowIndex)
            If DelRow.IsNewRow Then Exit Sub ' Guard against the auto-generated empty row.
            Dim ItemNo As String = DelRow.Cells("ItemID").Value.ToString()
            If ItemNo = "" Then Exit Sub
            Dim Frm As New FrmManCostPriceItemsDetail
            Frm.ShowDetail(Me, ItemNo, DelRow)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Writes the recalculated average back for every grid row whose old and new costs still differ
    ''' at four decimals, all in one transaction. Any failure rolls back every update and shows the
    ''' error. Only rows currently in the grid are written, so hidden items are left alone.
    ''' GridBranchID, not the combo's current value, selects the branch.
    ''' </summary>
    Private Sub UPDATARECORDBALANCECARDACCOUNT()
        If Not ClsPer.HasPermission(PermissionString, 478) Then Exit Sub
        If MessageBox.Show(Clsmain.GetMsg("UpdatePriceItems"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Try
            Using conn As New SqlConnection(SqlConstring)
                conn.Open()
                Using transaction As SqlTransaction = conn.BeginTransaction()
                    Try
                        Using cmd As New SqlCommand()
                            cmd.Connection = conn
                            cmd.Transaction = transaction
                            cmd.CommandType = CommandType.Text
                            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                                If Row.IsNewRow Then Continue For
                                Dim ItemNo As String = Row.Cells("ItemID").Value.ToString()
                                If ItemNo = "" Then Continue For
                                Dim CostPriceOldRaw As Decimal = Val(Row.Cells("CostPriceOld").Value.ToString())
                                Dim CostPriceNewRaw As Decimal = Val(Row.Cells("CostPriceNew").Value.ToString())
                                If Not HasCostDeviation(CostPriceOldRaw, CostPriceNewRaw) Then Continue For
                                ' The invariant culture with four decimals keeps the decimal
                                ' separator in the SQL text a dot whatever the UI culture.
                                ' UnitPriceAverage becomes the cost times each unit row's Qty, so
                                ' 2.5000 with Qty 12 stores 30.0000.
                                Dim CostPriceNewValue As String = CostPriceNewRaw.ToString("0.0000", CultureInfo.InvariantCulture)
                                cmd.CommandText = "Update UnitsItems set UnitPriceAverage=Round(" & CostPriceNewValue & "*Qty,4) where ItemID=@ItemID and BranchID=@BranchID"
                                ' The same command is reused for every row, so the previous row's
                                ' parameters are cleared first.
                                cmd.Parameters.Clear()
                                cmd.Parameters.AddWithValue("@ItemID", ItemNo)
                                cmd.Parameters.AddWithValue("@BranchID", GridBranchID)
                                cmd.ExecuteNonQuery()
                                ' Runs inside the loop after each row's update. If it throws, the
                                ' Catch below rolls back the updates already made through this
                                ' transaction.
                                Clsmain.SaveAllTransfer("تحديث أسعار الاصناف", 14, 1, Row.Cells("ItemID").Value.ToString, GridBranchID)
                            Next
                        End Using
                        ' The commit runs only after every row has been processed, so the updates
                        ' are applied together or not at all.
                        transaction.Commit()
                    Catch
                        transaction.Rollback()
                        ' Rethrows so that the outer Catch shows the message; the grid is then not
                        ' reloaded.
                        Throw
                    End Try
                End Using
            End Using
            ' Runs only after a commit. Under the default hide filter, the items just updated now
            ' match and drop out of the list.
            FillGridAccount()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Permissions are read here, once the form is visible, and then the grid is filled
    ''' automatically with the defaults set in Load.
    ''' </summary>
    Private Sub FrmManCostPriceItems_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        Call SetThisFormPermissions()
        FillGridAccount()
    End Sub
    ''' <summary>
    ''' Renumbers the S column from 1 across all rows except the new row each time rows are added,
    ''' so the numbers follow the current grid order after each binding.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Dim RowNumber As Integer = 1
        For Each Row As DataGridViewRow In DGVINVOICE.Rows
            If Not Row.IsNewRow Then
                Row.Cells("S").Value = RowNumber
                RowNumber += 1
            End If
        Next
    End Sub
    Private Sub BtnManten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnManten.Click
        Call UPDATARECORDBALANCECARDACCOUNT()
    End Sub
    ''' <summary>
    ''' Item numbers are typed with the English keyboard layout whatever the UI language.
    ''' </summary>
    Private Sub CmbItemFromNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemFromNo.GotFocus, CmbItemToNo.GotFocus
        Try
            Call Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The keyboard layout for the name field follows the UI language.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Rounds to four places with halves going away from zero rather than to even: 1.23445 becomes
    ''' 1.2345 and -1.23445 becomes -1.2345.
    ''' </summary>
    Friend Function NormalizeCost(ByVal value As Decimal) As Decimal
        Return Math.Round(value, CostPriceDecimalPlaces, MidpointRounding.AwayFromZero)
    End Function
    ''' <summary>
    ''' Returns the line's factor to base units. Zero, empty or non-numeric values count as 1, so
    ''' dividing or multiplying by the factor never fails.
    ''' </summary>
    Private Function GetQuantityFull(ByVal row As DataRow) As Decimal
        Dim qtyFull As Decimal = Val(GetRowStr(row, "QuantityFull"))
        If qtyFull = 0 Then Return 1D
        Return qtyFull
    End Function
    ''' <summary>
    ''' Converts a recorded cost into a per-base-unit cost. For example, CostPrice 24 on a line with
    ''' QuantityFull 12 gives 2.0000.
    ''' </summary>
    Private Function GetRecordedCostPerBaseUnit(ByVal row As DataRow, ByVal columnName As String) As Decimal
        Dim recordedCost As Decimal = Val(GetRowStr(row, columnName))
        Dim qtyFull As Decimal = GetQuantityFull(row)
        Return NormalizeCost(recordedCost / qtyFull)
    End Function
    ''' <summary>
    ''' Compares the two costs at four decimals, so 1.23451 and 1.23449 both become 1.2345 and count
    ''' as equal.
    ''' </summary>
    Private Function HasCostDeviation(ByVal systemAvgCost As Decimal, ByVal recalculatedAvgCost As Decimal) As Boolean
        Return NormalizeCost(systemAvgCost) <> NormalizeCost(recalculatedAvgCost)
    End Function
    ''' <summary>
    ''' Returns the percentage change of the recalculated cost over the stored one, rounded to two
    ''' places. Stored 8 and recalculated 9 gives 12.5; stored 10 and recalculated 9.5 gives -5. A
    ''' stored cost of zero can't be divided by, so the result is 0 when both are zero and 100
    ''' otherwise, even for a negative recalculated cost.
    ''' </summary>
    Private Function CalculateDeviationMetric(ByVal systemAvgCost As Decimal, ByVal recalculatedAvgCost As Decimal) As Decimal
        If systemAvgCost = 0 Then
            Return If(recalculatedAvgCost = 0, 0D, 100D)
        End If
        Return Math.Round(((recalculatedAvgCost - systemAvgCost) / systemAvgCost) * 100D, 2, MidpointRounding.AwayFromZero)
    End Function
    ''' <summary>
    ''' Returns the signed difference, new minus stored, to four places; a positive value means the
    ''' recalculated cost is higher.
    ''' </summary>
    Private Function CalculateVariance(ByVal systemAvgCost As Decimal, ByVal recalculatedAvgCost As Decimal) As Decimal
        Return Math.Round(recalculatedAvgCost - systemAvgCost, 4, MidpointRounding.AwayFromZero)
    End Function
    Private Const SlightDeviationThresholdPercent As Decimal = 10D
    ''' <summary>
    ''' Returns 0 when the costs agree at four decimals, 1 when they differ and the metric's
    ''' absolute value is at most 10 percent, and 2 above that. Stored 8 with recalculated 9 gives
    ''' metric 12.5 and status 2; stored 10 with recalculated 9.5 gives -5 and status 1. The metric
    ''' is passed in rather than recomputed, so callers must build it from the same two costs.
    ''' </summary>
    Friend Function GetDeviationStatus(ByVal systemAvgCost As Decimal, ByVal recalculatedAvgCost As Decimal, ByVal deviationMetricPercent As Decimal) As Integer
        If Not HasCostDeviation(systemAvgCost, recalculatedAvgCost) Then Return 0
        If Math.Abs(deviationMetricPercent) <= SlightDeviationThresholdPercent Then Return 1
        Return 2
    End Function
    ''' <summary>
    ''' Performs a plain linear search; an empty array gives False.
    ''' </summary>
    Private Function FrmValueInList(ByVal frmValue As Integer, ByVal values() As Integer) As Boolean
        For Each value As Integer In values
            If value = frmValue Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Keeps a movement only if its WarehouseID is nonzero (when that column exists) and its
    ''' FrmValue is in the allowed list. For FrmValue 23, 30 and 31, the ProductItem or OfferItem
    ''' flag must also not be "0"; an empty or missing flag reads as "" and passes. A Nothing row
    ''' reads FrmValue 0, which is not allowed, so the result is False.
    ''' </summary>
    Friend Function MovementMatchesDefaultFilters(ByVal row As DataRow) As Boolean
        If row IsNot Nothing AndAlso row.Table.Columns.Contains("WarehouseID") AndAlso Val(GetRowStr(row, "WarehouseID")) = 0 Then Return False
        Dim FrmValue As Integer = CInt(Val(GetRowStr(row, "FrmValue")))
        Dim AllowedMovementTypes() As Integer = {1, 2, 3, 4, 5, 6, 7, 9, 10, 12, 13, 23, 24, 25, 26, 28, 30, 31}
        If Not FrmValueInList(FrmValue, AllowedMovementTypes) Then Return False
        If FrmValue = 23 AndAlso GetRowStr(row, "ProductItem") = "0" Then Return False
        If FrmValue = 30 AndAlso GetRowStr(row, "OfferItem") = "0" Then Return False
        If FrmValue = 31 AndAlso GetRowStr(row, "OfferItem") = "0" Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Replays an item's movements in date, time and ID order and returns the moving average after
    ''' the last one. Inbound quantity is added at its line unit cost, and the average becomes total
    ''' cost over balance. Outbound quantity leaves at the current average, which keeps the average
    ''' unchanged while the balance stays positive. Example: opening 10 at 5 gives total 50; buying
    ''' 10 at 8 gives 130 over 20, average 6.5; selling 5 removes 32.5, leaving 97.5 over 15, still
    ''' 6.5.
    ''' </summary>
    Private Function CalculateSequentialAverage(ByVal openingQty As Double, ByVal openingUnitCost As Decimal, ByVal movements As List(Of DataRow), ByVal includeExp As Boolean, ByVal includeBra As Boolean, ByVal includeInc As Boolean, ByVal includePro As Boolean, ByVal revalueNegativeInventory As Boolean) As Decimal
        Dim orderedMovements As New List(Of DataRow)
        ' The replay sorts a copy, so the caller's list keeps its order; a Nothing list is treated
        ' as empty.
        If movements IsNot Nothing Then orderedMovements.AddRange(movements)
        orderedMovements.Sort(AddressOf CompareMovementRows)

        ' With revaluation on, a negative opening balance starts from zero total cost instead of a
        ' negative value.
        Dim totalCost As Decimal = If(revalueNegativeInventory AndAlso openingQty < 0, 0D, CDec(openingQty) * openingUnitCost)
        Dim currentQtyBase As Double = openingQty
        Dim avgCost As Decimal = openingUnitCost

        For Each Row As DataRow In orderedMovements
            Dim qtyInBase As Double = 0
            Dim qtyOutBase As Double = 0
            GetMovementQuantities(Row, qtyInBase, qtyOutBase)
            ' Lines that move nothing, because of an unclassified FrmValue or a zero quantity,
            ' leave the running values untouched.
            If qtyInBase <= 0 AndAlso qtyOutBase <= 0 Then Continue For

            Dim frmValue As Integer = CInt(Val(GetRowStr(Row, "FrmValue")))
            Dim lineUnitCost As Decimal = ResolveStepLineUnitCost(Row, qtyInBase, qtyOutBase, avgCost, includeExp, includeBra, includeInc, includePro)

            If qtyInBase > 0 Then
                Dim balanceBeforeIn As Double = currentQtyBase
                ' FrmValue 10 inbound lines enter at their recorded CostPrice per base unit. Other
                ' inbound lines use the line amount over the quantity, or 0 when their type is
                ' switched off by the options.
                Dim unitCostForBalance As Decimal = If(frmValue = 10, GetRecordedCostPerBaseUnit(Row, "CostPrice"), lineUnitCost)
                Dim inValue As Decimal = unitCostForBalance * CDec(qtyInBase)
                currentQtyBase += qtyInBase
                ' If the balance was negative before this receipt and revaluation is on, the old
                ' total is discarded and the whole new balance is valued at the receipt's unit
                ' cost. Balance -4 followed by a receipt of 10 at 7 gives balance 6, average 7 and
                ' total 42.
                If revalueNegativeInventory AndAlso balanceBeforeIn < 0 Then
                    totalCost = inValue
                    avgCost = unitCostForBalance
                    totalCost = If(currentQtyBase > 0, avgCost * CDec(currentQtyBase), 0D)
                Else
                    totalCost += inValue
                    ' While the balance stays at zero or below, the average keeps its previous
                    ' value.
                    If currentQtyBase > 0 Then avgCost = totalCost / CDec(currentQtyBase)
                End If
            End If

            If qtyOutBase > 0 Then
                ' When the balance drops to zero or below, the total is reset to zero but the
                ' average is kept, so later outbound lines still leave at the last known average.
                totalCost -= avgCost * CDec(qtyOutBase)
                currentQtyBase -= qtyOutBase
                If currentQtyBase > 0 Then
                    avgCost = totalCost / CDec(currentQtyBase)
                Else
                    totalCost = 0D
                End If
            End If
        Next
        Return avgCost
    End Function
    ''' <summary>
    ''' Runs the same replay and returns eight values by position: stored average times final
    ''' balance, recalculated total, return cost at recorded CostPrice, return value at the running
    ''' average, stored average, recalculated average (0 unless the final balance is positive), and
    ''' the two return totals divided by the net return quantity. FrmValue 9 outbound lines add to
    ''' the return sums and FrmValue 10 inbound lines subtract from them.
    ''' </summary>
    Friend Function CalculateDeviationCards(ByVal openingQty As Double, ByVal openingUnitCost As Decimal, ByVal systemAvgCost As Decimal, ByVal movements As List(Of DataRow), ByVal includeExp As Boolean, ByVal includeBra As Boolean, ByVal includeInc As Boolean, ByVal includePro As Boolean, ByVal revalueNegativeInventory As Boolean) As Decimal()
        Dim orderedMovements As New List(Of DataRow)
        If movements IsNot Nothing Then orderedMovements.AddRange(movements)
        orderedMovements.Sort(AddressOf CompareMovementRows)

        Dim totalCost As Decimal = If(revalueNegativeInventory AndAlso openingQty < 0, 0D, CDec(openingQty) * openingUnitCost)
        Dim currentQtyBase As Double = openingQty
        Dim avgCost As Decimal = openingUnitCost
        Dim returnTotalQty As Decimal = 0D
        Dim returnTotalCost As Decimal = 0D
        Dim returnQty As Double = 0D
        For Each Row As DataRow In orderedMovements
            Dim qtyInBase As Double = 0
            Dim qtyOutBase As Double = 0
            GetMovementQuantities(Row, qtyInBase, qtyOutBase)
            If qtyInBase <= 0 AndAlso qtyOutBase <= 0 Then Continue For

            Dim frmValue As Integer = CInt(Val(GetRowStr(Row, "FrmValue")))
            Dim lineUnitCost As Decimal = ResolveStepLineUnitCost(Row, qtyInBase, qtyOutBase, avgCost, includeExp, includeBra, includeInc, includePro)
            ' Recorded CostPrice per base unit times whichever quantity this line moves; only the
            ' return accumulators use it.
            Dim lineCostValue As Decimal = GetRecordedCostPerBaseUnit(Row, "CostPrice") * If(qtyInBase > 0, CDec(qtyInBase), CDec(qtyOutBase))

            If qtyInBase > 0 Then
                Dim balanceBeforeIn As Double = currentQtyBase
                Dim unitCostForBalance As Decimal = If(frmValue = 10, GetRecordedCostPerBaseUnit(Row, "CostPrice"), lineUnitCost)
                Dim inValue As Decimal = unitCostForBalance * CDec(qtyInBase)
                If frmValue = 10 Then
                    returnTotalCost -= lineCostValue
                    returnTotalQty -= inValue
                    returnQty -= qtyInBase
                End If
                currentQtyBase += qtyInBase
                If revalueNegativeInventory AndAlso balanceBeforeIn < 0 Then
                    totalCost = inValue
                    avgCost = unitCostForBalance
                    totalCost = If(currentQtyBase > 0, avgCost * CDec(currentQtyBase), 0D)
                Else
                    totalCost += inValue
                    If currentQtyBase > 0 Then avgCost = totalCost / CDec(currentQtyBase)
                End If
            End If

            If qtyOutBase > 0 Then
                Dim qtyOutValue As Decimal = avgCost * CDec(qtyOutBase)
                If frmValue = 9 Then
                    returnTotalCost += lineCostValue
                    returnTotalQty += qtyOutValue
                    returnQty += qtyOutBase
                End If
                totalCost -= qtyOutValue
                currentQtyBase -= qtyOutBase
                If currentQtyBase > 0 Then avgCost = totalCost / CDec(currentQtyBase) Else totalCost = 0D
            End If
        Next
        Dim grandTotalCost As Decimal = totalCost
        Dim systemTotalCost As Decimal = CDec(currentQtyBase) * systemAvgCost
        Dim systemAvg As Decimal = systemAvgCost
        Dim avgGrand As Decimal = If(currentQtyBase > 0, grandTotalCost / CDec(currentQtyBase), 0D)
        ' A zero net return quantity, including when the FrmValue 9 and 10 quantities cancel out,
        ' yields 0 for both return averages instead of a division by zero.
        Dim avgReturns As Decimal = If(returnQty <> 0, returnTotalCost / CDec(returnQty), 0D)
        Dim avgTotal As Decimal = If(returnQty <> 0, returnTotalQty / CDec(returnQty), 0D)
        Return {systemTotalCost, grandTotalCost, returnTotalCost, returnTotalQty, systemAvg, avgGrand, avgReturns, avgTotal}
    End Function
    ''' <summary>
    ''' Splits a line into base-unit in or out quantity by FrmValue. The fixed lists count Quantity
    ''' plus QuantityBouns. FrmValue 7 nets the two: bonus 12 with quantity 5 gives 7 in, the
    ''' reverse gives 7 out, and equal values give nothing. FrmValue 25 is inbound when ProductItem
    ''' is "0" and 26/28 when it is not, otherwise outbound, and all three use Quantity only. Both
    ''' results are scaled by QuantityFull, and unlisted types yield zero.
    ''' </summary>
    Private Sub GetMovementQuantities(ByVal row As DataRow, ByRef qtyIn As Double, ByRef qtyOut As Double)
        Dim FrmValue As Integer = CInt(Val(GetRowStr(row, "FrmValue")))
        Dim QtyFull As Double = If(CDbl(Val(GetRowStr(row, "QuantityFull"))) = 0.0, 1.0, CDbl(Val(GetRowStr(row, "QuantityFull"))))
        Dim Qty As Double = CDbl(Val(GetRowStr(row, "Quantity")))
        Dim Bouns As Double = CDbl(Val(GetRowStr(row, "QuantityBouns")))
        Dim AllQty As Double = Qty + Bouns
        qtyIn = 0
        qtyOut = 0
        If FrmValueInList(FrmValue, {10, 12, 30, 1, 3, 6, 24}) Then
            qtyIn = AllQty
        ElseIf FrmValueInList(FrmValue, {13, 9, 31, 2, 4, 5, 23}) Then
            qtyOut = AllQty
        ElseIf FrmValue = 7 Then
            If Bouns > Qty Then
                qtyIn = Bouns - Qty
            ElseIf Bouns < Qty Then
                qtyOut = Qty - Bouns
            End If
        ElseIf FrmValue = 25 Then
            If GetRowStr(row, "ProductItem") = "0" Then
                qtyIn = Qty
            Else
                qtyOut = Qty
            End If
        ElseIf FrmValue = 26 OrElse FrmValue = 28 Then
            If GetRowStr(row, "ProductItem") <> "0" Then
                qtyIn = Qty
            Else
                qtyOut = Qty
            End If
        End If
        qtyIn = qtyIn * QtyFull
        qtyOut = qtyOut * QtyFull
    End Sub
    ''' <summary>
    ''' GetMovementQuantities never sets both quantities, so at most one branch applies. A pure
    ''' outbound line takes the average in effect before it.
    ''' </summary>
    Private Function ResolveStepLineUnitCost(ByVal row As DataRow, ByVal qtyIn As Double, ByVal qtyOut As Double, ByVal runningAvgCost As Decimal, ByVal includeExp As Boolean, ByVal includeBra As Boolean, ByVal includeInc As Boolean, ByVal includePro As Boolean) As Decimal
        If qtyIn > 0 Then Return GetLineUnitCost(row, qtyIn, qtyOut, includeExp, includeBra, includeInc, includePro)
        If qtyOut > 0 Then Return runningAvgCost
        Return 0D
    End Function
    ''' <summary>
    ''' Returns the unit cost of an inbound line: the tax-exclusive line amount plus any allocated
    ''' purchase expense, divided by the base quantity. Net 110, tax 10 and allocation 20 over 24
    ''' units gives 5. It returns 0 when the options switch off the line's type, so the receipt adds
    ''' quantity at no cost.
    ''' </summary>
    Private Function GetLineUnitCost(ByVal row As DataRow, ByVal qtyInBase As Double, ByVal qtyOutBase As Double, ByVal includeExp As Boolean, ByVal includeBra As Boolean, ByVal includeInc As Boolean, ByVal includePro As Boolean) As Decimal
        If qtyInBase > 0 AndAlso Not ShouldIncludeMovementCost(row, includeBra, includeInc, includePro) Then Return 0D
        Dim LineCostValue As Decimal = GetMovementNetAmount(row) + GetPurchaseExpenseAllocation(row, includeExp)
        If qtyInBase > 0 Then Return LineCostValue / CDec(qtyInBase)
        If qtyOutBase > 0 Then Return LineCostValue / CDec(qtyOutBase)
        Return 0D
    End Function
    ''' <summary>
    ''' FrmValue 6, 3 and 24 follow includeBra, includeInc and includePro, which FillGridAccount
    ''' fills from OptReceiveBranach, OptAddIncome and OptReceiveProduction. Every other type always
    ''' counts.
    ''' </summary>
    Private Function ShouldIncludeMovementCost(ByVal row As DataRow, ByVal includeBra As Boolean, ByVal includeInc As Boolean, ByVal includePro As Boolean) As Boolean
        Select Case CInt(Val(GetRowStr(row, "FrmValue")))
            Case 6
                Return includeBra
            Case 3
                Return includeInc
            Case 24
                Return includePro
            Case Else
                Return True
        End Select
    End Function
    ''' <summary>
    ''' FrmValue 23 starts from TotalDetails and every other type from NetDetails, and TaxDetails is
    ''' subtracted in both cases. Missing values read as 0.
    ''' </summary>
    Private Function GetMovementNetAmount(ByVal row As DataRow) As Decimal
        If CInt(Val(GetRowStr(row, "FrmValue"))) = 23 Then
            Return CDec(Val(GetRowStr(row, "TotalDetails"))) - CDec(Val(GetRowStr(row, "TaxDetails")))
        End If
        Return CDec(Val(GetRowStr(row, "NetDetails"))) - CDec(Val(GetRowStr(row, "TaxDetails")))
    End Function
    ''' <summary>
    ''' Only FrmValue 12 with the expense option on gets a share. The share is Amount times the
    ''' line's tax-exclusive net over the invoice's tax-exclusive net, so Amount 50, invoice net
    ''' 1000 with no tax and line net 200 gives 10. It returns 0 when the invoice net or Amount is
    ''' zero. The arithmetic runs in Double and is converted back to Decimal.
    ''' </summary>
    Private Function GetPurchaseExpenseAllocation(ByVal row As DataRow, ByVal includeExp As Boolean) As Decimal
        If Not includeExp OrElse CInt(Val(GetRowStr(row, "FrmValue"))) <> 12 Then Return 0D
        Dim TotalNet As Decimal = CDec(Val(GetRowStr(row, "NetInv"))) - CDec(Val(GetRowStr(row, "TaxAmount")))
        Dim LineAmount As Decimal = CDec(Val(GetRowStr(row, "Amount")))
        If TotalNet = 0 OrElse LineAmount = 0 Then Return 0D
        Return CDec(Val(GetRowStr(row, "Amount")) / CDbl(TotalNet) * CDbl(CDec(Val(GetRowStr(row, "NetDetails"))) - CDec(Val(GetRowStr(row, "TaxDetails")))))
    End Function
    ''' <summary>
    ''' Orders movements by DateGr, then TimeIn, then numeric ID. The first two are compared
    ''' ordinally as text, so the sequence follows their string form, and lines with the same date
    ''' and time keep ID order.
    ''' </summary>
    Private Function CompareMovementRows(ByVal x As DataRow, ByVal y As DataRow) As Integer
        Dim dateCompareResult As Integer = String.Compare(GetRowStr(x, "DateGr"), GetRowStr(y, "DateGr"), StringComparison.Ordinal)
        If dateCompareResult <> 0 Then Return dateCompareResult
        Dim timeCompareResult As Integer = String.Compare(GetRowStr(x, "TimeIn"), GetRowStr(y, "TimeIn"), StringComparison.Ordinal)
        If timeCompareResult <> 0 Then Return timeCompareResult
        Return CInt(Val(GetRowStr(x, "ID"))).CompareTo(CInt(Val(GetRowStr(y, "ID"))))
    End Function
    ''' <summary>
    ''' Returns "" for a Nothing row, a missing column or DBNull, so callers can read optional
    ''' columns and get 0 through Val.
    ''' </summary>
    Private Function GetRowStr(ByVal row As DataRow, ByVal column As String) As String
        If row Is Nothing OrElse Not row.Table.Columns.Contains(column) OrElse IsDBNull(row(column)) Then Return ""
        Return row(column).ToString()
    End Function
    ''' <summary>
    ''' Maps MDDValueNo to a document name in the UI language, taken from the MainDataDefault rows
    ''' with MDDFrmValue 4. The first name read for a number wins. On a database error, whatever was
    ''' read so far is returned, possibly an empty map.
    ''' </summary>
    Friend Function LoadDocumentTypes() As Dictionary(Of Integer, String)
        Dim Result As New Dictionary(Of Integer, String)
        Dim NameCol As String = If(currentLanguage = "en-Us", "MDDNameEng", "MDDName")
        Try
            Using Conn As New SqlConnection(SqlConstring)
                Conn.Open()
                Using Cmd As New SqlCommand("Select MDDValueNo, " & NameCol & " as DocName From MainDataDefault Where MDDFrmValue=4", Conn)
                    Using Rdr As SqlDataReader = Cmd.ExecuteReader()
                        While Rdr.Read()
                            Dim ValueNo As Integer = CInt(Val(Rdr("MDDValueNo").ToString()))
                            If Not Result.ContainsKey(ValueNo) Then Result.Add(ValueNo, Rdr("DocName").ToString())
                        End While
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Falls back to the FrmValue number as text when no non-blank name is known for it.
    ''' </summary>
    Private Function ResolveDocumentType(ByVal docTypes As Dictionary(Of Integer, String), ByVal frmValue As Integer) As String
        If docTypes.ContainsKey(frmValue) AndAlso docTypes(frmValue).Trim() <> "" Then Return docTypes(frmValue)
        Return frmValue.ToString()
    End Function
    ''' <summary>
    ''' Returns the per-base-unit cost recorded for a step. The opening row uses the opening unit
    ''' cost. Outbound lines use recorded Price for FrmValue 13 and recorded CostPrice otherwise.
    ''' Inbound lines use recorded CostPrice for FrmValue 10 and the recalculated display cost
    ''' otherwise. A non-opening call with no row, or with nothing moved, gets DBNull.
    ''' </summary>
    Private Function ResolveSystemCostAtMovement(ByVal row As DataRow, ByVal frmValue As Integer, ByVal qtyIn As Double, ByVal qtyOut As Double, ByVal openingUnitCost As Decimal, ByVal lineUnitCostDisplay As Decimal, ByVal isOpeningBalance As Boolean) As Object
        If isOpeningBalance Then
            Return NormalizeCost(openingUnitCost)
        End If
        If row Is Nothing Then Return DBNull.Value
        If qtyOut > 0 Then
            If frmValue = 13 Then Return GetRecordedCostPerBaseUnit(row, "Price")
            Return GetRecordedCostPerBaseUnit(row, "CostPrice")
        End If
        If qtyIn > 0 Then
            If FrmValueInList(frmValue, {1, 3, 6, 12, 24}) Then
                Return NormalizeCost(lineUnitCostDisplay)
            End If
            If frmValue = 10 Then
                Return GetRecordedCostPerBaseUnit(row, "CostPrice")
            End If
            Return NormalizeCost(lineUnitCostDisplay)
        End If
        Return DBNull.Value
    End Function
    'Calculates the deviation status for one step by comparing the recorded
    '  system cost against the recalculated line cost for the same step.
    '  GetDeviationStatus uses the same highlight and filter thresholds as the maintenance report.
    Private Function GetStepDeviationStatus(ByVal systemCostObj As Object, ByVal lineUnitCost As Decimal) As Integer
        If systemCostObj Is Nothing OrElse IsDBNull(systemCostObj) Then Return 0
        Dim systemCost As Decimal = CDec(systemCostObj)
        Dim deviationMetric As Decimal = CalculateDeviationMetric(systemCost, lineUnitCost)
        Return GetDeviationStatus(systemCost, lineUnitCost, deviationMetric)
    End Function
    ' BuildCalculationDetail, the main function returning a DataTable with one row per specific movement.
    '  Row 0 = opening balance. Rows 1..N = one per qualifying movement,
    '  numbered with a sequential StepNo. Deviation status is computed per step.
    'Creates and returns the empty DataTable structure used for the detail stepped report.
    Private Function CreateDetailStepsTable() As DataTable
        ' DocumentQty and DocumentCost hold DBNull on the opening row when the opening quantity is
        ' zero. SystemCostAtMovement and AverageCostDiff hold DBNull whenever no system cost
        ' applies to a step.
        Dim Dt As New DataTable("CostDetailSteps")
        Dt.Columns.Add("StepNo", GetType(Integer))
        Dt.Columns.Add("DateDoc", GetType(String))
        Dt.Columns.Add("DocNo", GetType(String))
        Dt.Columns.Add("DocumentType", GetType(String))
        Dt.Columns.Add("DocumentQty", GetType(Double))
        Dt.Columns.Add("DocumentCost", GetType(Decimal))
        Dt.Columns.Add("QtyBalance", GetType(Double))
        Dt.Columns.Add("TotalCost", GetType(Decimal))
        Dt.Columns.Add("AverageCost", GetType(Decimal))
        Dt.Columns.Add("SystemCostAtMovement", GetType(Decimal))
        Dt.Columns.Add("AverageCostDiff", GetType(Decimal))
        Dt.Columns.Add("DeviationStatus", GetType(Integer))
        Dt.Columns.Add("DeviationStatusText", GetType(String))
        Dt.Columns.Add("IsOpeningBalance", GetType(Boolean))
        Dt.Columns.Add("CostIncluded", GetType(Boolean))
        Dt.Columns.Add("FrmValue", GetType(Integer))
        Dt.Columns.Add("InvoiceID", GetType(String))
        Dt.Columns.Add("DetailID", GetType(Integer))
        Dt.Columns.Add("QuantityFull", GetType(Decimal))

        Return Dt
    End Function
    ''' <summary>
    ''' Writes DBNull instead of the value when hasValue is False, so a zero opening quantity shows
    ''' as blank rather than 0.
    ''' </summary>
    Private Sub SetNullableDouble(ByVal row As DataRow, ByVal columnName As String, ByVal value As Double, ByVal hasValue As Boolean)
        If hasValue Then
            row(columnName) = value
        Else
            row(columnName) = DBNull.Value
        End If
    End Sub
    ''' <summary>
    ''' Decimal counterpart of SetNullableDouble, with the same DBNull rule.
    ''' </summary>
    Private Sub SetNullableDecimal(ByVal row As DataRow, ByVal columnName As String, ByVal value As Decimal, ByVal hasValue As Boolean)
        If hasValue Then
            row(columnName) = value
        Else
            row(columnName) = DBNull.Value
        End If
    End Sub
    ''' <summary>
    ''' Performs the same replay as CalculateSequentialAverage, adding a row after each step, so
    ''' with the same inputs and options the last AverageCost equals the grid's new cost. Row 0 is
    ''' the opening balance, and the later rows carry the running balance, total and average. The
    ''' status and difference columns show how the recorded system cost compares with each step.
    ''' </summary>
    Friend Function BuildCalculationDetail(ByVal openingQty As Double, ByVal openingUnitCost As Decimal, ByVal movements As List(Of DataRow), ByVal docTypes As Dictionary(Of Integer, String), ByVal includeExp As Boolean, ByVal includeBra As Boolean, ByVal includeInc As Boolean, ByVal includePro As Boolean, ByVal revalueNegativeInventory As Boolean) As DataTable
        Dim Dt = CreateDetailStepsTable()
        ' Sort a local copy of the movements so the original list is not modified.
        Dim SortedMovements As New List(Of DataRow)
        If movements IsNot Nothing Then SortedMovements.AddRange(movements)
        SortedMovements.Sort(AddressOf CompareMovementRows)

        ' Initialize the running totals with the opening balance quantity, cost, and average.
        Dim TotalCost As Decimal = If(revalueNegativeInventory AndAlso openingQty < 0, 0D, CDec(openingQty) * openingUnitCost)
        Dim CurrentQtyBase As Double = openingQty
        Dim AvgCost As Decimal = openingUnitCost
        Dim StepCounter As Integer = 1  ' Step counter for numbering the movement rows.

        ' Capture the system average cost for the opening/first row.
        Dim OpeningSystemCost = ResolveSystemCostAtMovement(Nothing, 0, openingQty, 0, openingUnitCost, openingUnitCost, True)
        ' Classify the opening balance row's deviation status from the cost values.
        Dim OpeningDeviationStatus As Integer = GetStepDeviationStatus(OpeningSystemCost, openingUnitCost)

        ' Build the opening balance row.
        Dim OpeningRow = Dt.NewRow()
        OpeningRow("StepNo") = StepCounter
        OpeningRow("DateDoc") = "-"  ' No date for the opening balance.
        OpeningRow("DocNo") = "-"    ' No document number.
        OpeningRow("DocumentType") = Clsmain.GetMsg("QtyOpen")
        SetNullableDouble(OpeningRow, "DocumentQty", openingQty, openingQty <> 0)
        ' DocumentCost keeps the plain opening value even when revaluation starts TotalCost at
        ' zero for a negative opening quantity, so the two columns can differ on this row.
        Dim OpeningDocumentCost As Decimal = CDec(openingQty) * openingUnitCost
        SetNullableDecimal(OpeningRow, "DocumentCost", OpeningDocumentCost, openingQty <> 0)
        OpeningRow("QtyBalance") = CurrentQtyBase
        OpeningRow("TotalCost") = TotalCost
        OpeningRow("AverageCost") = AvgCost
        If OpeningSystemCost Is DBNull.Value Then
            OpeningRow("SystemCostAtMovement") = DBNull.Value
            OpeningRow("AverageCostDiff") = DBNull.Value
        Else
            OpeningRow("SystemCostAtMovement") = CDec(OpeningSystemCost)
            OpeningRow("AverageCostDiff") = CalculateVariance(CDec(OpeningSystemCost), AvgCost)
        End If
        OpeningRow("DeviationStatus") = OpeningDeviationStatus
        OpeningRow("DeviationStatusText") = GetDeviationStatusText(OpeningDeviationStatus)
        OpeningRow("IsOpeningBalance") = True
        OpeningRow("CostIncluded") = True
        OpeningRow("FrmValue") = 0
        OpeningRow("InvoiceID") = ""
        OpeningRow("DetailID") = 0
        OpeningRow("QuantityFull") = 1D
        Dt.Rows.Add(OpeningRow)

        ' Build one step row per qualifying movement.
        For Each Row As DataRow In SortedMovements
            Dim qtyInBase As Double = 0
            Dim qtyOutBase As Double = 0
            GetMovementQuantities(Row, qtyInBase, qtyOutBase)
            ' Lines that move nothing are skipped before the counter advances, so StepNo stays
            ' contiguous.
            If qtyInBase <= 0 AndAlso qtyOutBase <= 0 Then Continue For
            StepCounter += 1

            ' Read the movement type for this row.
            Dim frmValue As Integer = CInt(Val(GetRowStr(Row, "FrmValue")))
            Dim lineUnitCost As Decimal = ResolveStepLineUnitCost(Row, qtyInBase, qtyOutBase, AvgCost, includeExp, includeBra, includeInc, includePro)
            Dim stepRecordedUnitCost As Decimal
            ' Matches the cost that ResolveSystemCostAtMovement picks for FrmValue 13 outbound and
            ' FrmValue 10 inbound lines. For other lines it is the recalculated cost, which for
            ' pure outbound lines is the average before the line.
            If frmValue = 13 AndAlso qtyOutBase > 0 Then
                stepRecordedUnitCost = GetRecordedCostPerBaseUnit(Row, "Price")
            ElseIf frmValue = 10 AndAlso qtyInBase > 0 Then
                stepRecordedUnitCost = GetRecordedCostPerBaseUnit(Row, "CostPrice")
            Else
                stepRecordedUnitCost = lineUnitCost
            End If
            ' Outbound lines always count as included. Inbound lines follow the option flags, so a
            ' receipt entered at zero cost is marked False.
            Dim includeCost As Boolean = (qtyInBase <= 0 OrElse ShouldIncludeMovementCost(Row, includeBra, includeInc, includePro))

            ' Record the regular document cost totals for this step.
            Dim stepDocumentCostIn As Decimal = 0D
            Dim stepDocumentCostOut As Decimal = 0D
            Dim stepHasIn As Boolean = False
            Dim stepHasOut As Boolean = False

            ' Apply the quantity IN movement and refresh the running average.
            If qtyInBase > 0 Then
                Dim balanceBeforeIn As Double = CurrentQtyBase
                Dim unitCostForBalance As Decimal = If(frmValue = 10, GetRecordedCostPerBaseUnit(Row, "CostPrice"), lineUnitCost)
                stepDocumentCostIn = unitCostForBalance * CDec(qtyInBase)
                stepHasIn = True

                CurrentQtyBase += qtyInBase
                If revalueNegativeInventory AndAlso balanceBeforeIn < 0 Then
                    TotalCost = stepDocumentCostIn
                    AvgCost = unitCostForBalance
                    TotalCost = If(CurrentQtyBase > 0, AvgCost * CDec(CurrentQtyBase), 0D)
                Else
                    TotalCost += stepDocumentCostIn
                    If CurrentQtyBase > 0 Then AvgCost = TotalCost / CDec(CurrentQtyBase)
                End If
            End If

            ' Apply the quantity OUT at the current average cost.
            If qtyOutBase > 0 Then
                stepDocumentCostOut = AvgCost * CDec(qtyOutBase)
                stepHasOut = True

                TotalCost -= stepDocumentCostOut
                CurrentQtyBase -= qtyOutBase
                If CurrentQtyBase > 0 Then
                    AvgCost = TotalCost / CDec(CurrentQtyBase)
                Else
                    TotalCost = 0D
                End If
            End If

            ' Capture the system average cost that would apply at this movement step,
            ' then classify the stored system value against the recalculated step cost.
            Dim systemCostAtMovement = ResolveSystemCostAtMovement(Row, frmValue, qtyInBase, qtyOutBase, openingUnitCost, stepRecordedUnitCost, False)
            ' Tracing the two costs: inbound lines, FrmValue 13 outbound lines and the opening row
            ' pass equal values once rounded, so they get status 0. Only other outbound lines
            ' compare recorded CostPrice with the running average. Recorded 6 against average 6.5
            ' gives metric 8.33 and status 1.
            Dim deviationStatus As Integer = GetStepDeviationStatus(systemCostAtMovement, stepRecordedUnitCost)

            ' Resolve the invoice number to display; fall back to the internal InvoiceID or "-" when missing.
            Dim invNo As String = GetRowStr(Row, "InvNo")
            If invNo.Trim() = "" Then invNo = GetRowStr(Row, "InvoiceID")
            If invNo.Trim() = "" Then invNo = "-"

            ' Resolve the display date from the GR date, appended with the time when available.
            Dim dateDoc As String = GetRowStr(Row, "DateGr")
            ' The time is appended only when TimeIn is non-blank, so the date alone shows
            ' otherwise.
            If GetRowStr(Row, "TimeIn").Trim() <> "" Then dateDoc = (dateDoc & " " & GetRowStr(Row, "TimeIn")).Trim()

            Dim NewRow = Dt.NewRow()

            ' StepNo, DateDoc, DocNo, and resolve the document type name.
            ' DocumentQty is stored as IN positive and OUT negative for display.
            ' DocumentCost shows the regular raw document cost total.
            ' QtyBalance, TotalCost, and AverageCost are the accumulated running totals/average.
            NewRow("StepNo") = StepCounter
            NewRow("DateDoc") = dateDoc
            NewRow("DocNo") = invNo
            NewRow("DocumentType") = ResolveDocumentType(docTypes, frmValue)
            ' The quantity is signed: 24 in shows 24 and 6 out shows -6.
            Dim stepDocumentQty As Double = qtyInBase - qtyOutBase
            SetNullableDouble(NewRow, "DocumentQty", stepDocumentQty, qtyInBase > 0 OrElse qtyOutBase > 0)
            Dim stepDocumentCost As Decimal = stepDocumentCostIn - stepDocumentCostOut
            ' Skipped lines never reach this point, so one of the flags is set and the cost always
            ' gets a value on these rows.
            SetNullableDecimal(NewRow, "DocumentCost", stepDocumentCost, If(stepHasIn, True, stepHasOut))
            NewRow("QtyBalance") = CurrentQtyBase
            NewRow("TotalCost") = TotalCost
            NewRow("AverageCost") = AvgCost
            If systemCostAtMovement Is DBNull.Value Then
                NewRow("SystemCostAtMovement") = DBNull.Value
                NewRow("AverageCostDiff") = DBNull.Value
            Else
                NewRow("SystemCostAtMovement") = CDec(systemCostAtMovement)
                ' The difference is taken against the running average after this step, not against
                ' the step's own line cost.
                NewRow("AverageCostDiff") = CalculateVariance(CDec(systemCostAtMovement), AvgCost)
            End If
            NewRow("DeviationStatus") = deviationStatus
            NewRow("DeviationStatusText") = GetDeviationStatusText(deviationStatus)
            NewRow("IsOpeningBalance") = False
            NewRow("CostIncluded") = includeCost
            NewRow("FrmValue") = frmValue
            NewRow("InvoiceID") = GetRowStr(Row, "InvoiceID")
            NewRow("DetailID") = CInt(Val(GetRowStr(Row, "ID")))
            ' A zero QuantityFull is stored as 1, matching the factor used for this step's
            ' quantities and costs.
            NewRow("QuantityFull") = GetQuantityFull(Row)
            Dt.Rows.Add(NewRow)
        Next

        Return Dt
    End Function
    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

End Class
