' Shows the rebuilt running average cost of one item picked on a FrmManCostPriceItems summary, row
' by row, with before and after deviation cards for inventory and sales, and lets a permitted user
' write the rebuilt cost back into invoice detail rows. ShowDetail must run first, because Load
' and every later step read the parent form, item id and summary row that it stores. Filtering,
' document type lookup, the cost calculation and deviation scoring all belong to the parent form.
' This form only loads rows, formats them, opens source documents on double click and commits the
' cost update in one transaction before reloading.
Imports System.Data.SqlClient
Imports System.Globalization
Public Class FrmManCostPriceItemsDetail
    Dim ClsMain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    ''' <summary>
    ''' Set only by ShowDetail and read by every data method for the branch, the option flags and
    ''' the calculation functions, so the form must be opened through ShowDetail.
    ''' </summary>
    Dim _parent As FrmManCostPriceItems
    Dim _itemId As String
    ''' <summary>
    ''' Row of the parent's summary grid; its CostPriceOld cell is the current average fed to the
    ''' deviation cards, and its ItemName cell goes into the window title.
    ''' </summary>
    Dim _summaryRow As DataGridViewRow

    ''' <summary>
    ''' Fields are assigned before Show because Show raises Load, which calls FillDataGridView and
    ''' dereferences all three fields. Sharing the parent's MdiParent opens the detail inside the
    ''' same MDI container.
    ''' </summary>
    Public Sub ShowDetail(parent As FrmManCostPriceItems, itemId As String, summaryRow As DataGridViewRow)
        _parent = parent
        _itemId = itemId
        _summaryRow = summaryRow
        Me.MdiParent = parent.MdiParent
        Me.Show()
        Me.BringToFront()
    End Sub

    Private Sub FrmManCostPriceItemsDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' PermissionString is shared state, refreshed here for the current user and branch, and
        ' later reused by OpenSelectedDocument and the update button.
        PermissionString = ClsMain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        ' The button is hidden without permission 141, and the click handler checks the same
        ' permission again before doing anything.
        BtnUpdateSalesCost.Visible = ClsPer.HasPermission(PermissionString, 141)
        FillDataGridView()
    End Sub

    ''' <summary>
    ''' Rebuilds the step-by-step average for one item. The opening balance comes from ViewItems,
    ''' the current period's movements are passed through the parent's default filters, and the
    ''' parent does the calculation. Any error is shown to the user and the grid keeps its previous data.
    ''' </summary>
    Sub FillDataGridView()
        Dim FrmPleaseWait As New Classes.FrmPleaseWait
        FrmPleaseWait.Show()
        ' DoEvents lets the wait form paint before the blocking queries run on the UI thread.
        Application.DoEvents()
        Try
            ' The branch is read from the parent's combo box at each refresh rather than stored in
            ' ShowDetail, so a reload after the user changes the parent's branch queries the new
            ' branch.
            Dim BranchValue As String = _parent.CmbBranchName.SelectedValue.ToString()
            Dim ItemValue As String = _itemId
            Dim OpeningQty As Double = 0
            Dim OpeningCost As Decimal = 0D
            Dim MovementRows As New List(Of DataRow)()
            Dim MovementTable As New DataTable()

            Using MainConnection As New SqlConnection(SqlConstring)
                MainConnection.Open()
                ' An aggregate query without GROUP BY returns one row even when nothing matches;
                ' the Sum and Max are then NULL, ToString gives an empty string and Val turns it
                ' into 0, so the opening quantity and cost both start at zero. Rows with a null or
                ' zero WareHouseID are left out here and in the movement query alike.
                Using OpeningCommand As New SqlCommand("Select Sum(IsNull(QuantityIn,0)) as QtyOpen, Max(UnitPriceCostOpen) as UnitPriceCostOpen From ViewItems Where BranchID=@BranchID And ItemID=@ItemID And isnull(WareHouseID,0)<>0", MainConnection)
                    OpeningCommand.Parameters.AddWithValue("@BranchID", BranchValue)
                    OpeningCommand.Parameters.AddWithValue("@ItemID", ItemValue)
                    Using OpeningReader As SqlDataReader = OpeningCommand.ExecuteReader()
                        If OpeningReader.Read() Then
                            OpeningQty = Val(OpeningReader("QtyOpen").ToString())
                            ' The opening cost goes through the parent's NormalizeCost, the same
                            ' function the update uses when it compares costs.
                            OpeningCost = _parent.NormalizeCost(Val(OpeningReader("UnitPriceCostOpen").ToString()))
                        End If
                    End Using
                End Using

                ' Movements are restricted to the current FinancialID and to rows that have a
                ' warehouse. FrmValue and InvoiceID are selected so that the calculation table can
                ' carry them for document navigation.
                Dim SqlText As String = "Select ID, ItemID, FrmValue, WarehouseID, Quantity, QuantityBouns, QuantityFull, NetDetails, TaxDetails, TotalDetails, NetInv, TaxAmount, Amount, Price, CostPrice, DateGr, TimeIn, InvoiceID, InvNo, ProductItem, OfferItem From ViewAllInvoice_InvoiceDetails Where BranchID=@BranchID And FinancialID=@FinancialID And ItemID=@ItemID And isnull(WarehouseID,0)<>0"
                Using MovementAdapter As New SqlDataAdapter(SqlText, MainConnection)
                    MovementAdapter.SelectCommand.Parameters.AddWithValue("@BranchID", BranchValue)
                    MovementAdapter.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
                    MovementAdapter.SelectCommand.Parameters.AddWithValue("@ItemID", ItemValue)
                    MovementAdapter.Fill(MovementTable)
                End Using
            End Using

            ' Rows failing the parent's default filters are dropped before both the grid
            ' calculation and the deviation cards, so both see the same movement set.
            For Each MovementRow As DataRow In MovementTable.Rows
                If _parent.MovementMatchesDefaultFilters(MovementRow) Then
                    MovementRows.Add(MovementRow)
                End If
            Next

            Dim DocumentTypes As Dictionary(Of Integer, String) = _parent.LoadDocumentTypes()
            ' BuildCalculationDetail and CalculateDeviationCards get the same opening values,
            ' filtered rows and option flags. If one argument list is changed without the other,
            ' the grid and the cards stop describing the same recalculation.
            Dim DataCalculation As DataTable = _parent.BuildCalculationDetail(
                OpeningQty,
                OpeningCost,
                MovementRows,
                DocumentTypes,
                _parent.OptAddExpenssPurchase,
                _parent.OptReceiveBranach,
                _parent.OptAddIncome,
                _parent.OptReceiveProduction,
                _parent.OptRevalueNegativeInventory)

            Dim CurrentAverageCost As Decimal = Val(_summaryRow.Cells("CostPriceOld").Value.ToString())
            Me.Text = ClsMain.GetMsg("RecalculationReport") & " | " & _itemId & " | " & _summaryRow.Cells("ItemName").Value.ToString()
            ' Array layout as consumed below: 0 and 1 are inventory before and after totals, 4 and
            ' 5 inventory unit values, 2 and 3 sales before and after totals, 6 and 7 sales unit
            ' values.
            Dim DeviationValues() As Decimal = _parent.CalculateDeviationCards(
                OpeningQty,
                OpeningCost,
                CurrentAverageCost,
                MovementRows,
                _parent.OptAddExpenssPurchase,
                _parent.OptReceiveBranach,
                _parent.OptAddIncome,
                _parent.OptReceiveProduction,
                _parent.OptRevalueNegativeInventory)

            FillDeviationCard(LblInvBeforeValue, LblInvAfterValue, LblInvDiffValue, DeviationValues(0), DeviationValues(1), DeviationValues(4), DeviationValues(5))
            FillDeviationCard(LblSalesBeforeValue, LblSalesAfterValue, LblSalesDiffValue, DeviationValues(2), DeviationValues(3), DeviationValues(6), DeviationValues(7))

            DGVINVOICE.DataSource = DataCalculation
            ' Columns are generated by binding, so they can only be hidden after DataSource is
            ' set. FrmValue and InvoiceID stay in the grid because OpenSelectedDocument reads
            ' them.
            HideColumn("FrmValue")
            HideColumn("InvoiceID")
        Catch ex As Exception
            MessageBox.Show(ex.Message, ClsMain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The wait form is closed whether loading succeeded or failed.
            FrmPleaseWait.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Changes the header only when the bound table produced that column, so an absent column is
    ''' silently ignored.
    ''' </summary>
    Private Sub SetColumnHeader(columnName As String, headerText As String)
        If DGVINVOICE.Columns.Contains(columnName) Then
            DGVINVOICE.Columns(columnName).HeaderText = headerText
        End If
    End Sub

    Private Sub HideColumn(columnName As String)
        If DGVINVOICE.Columns.Contains(columnName) Then
            DGVINVOICE.Columns(columnName).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Example: totals 1000 to 1200 with unit values 10 to 12 show "1,000.00 / 10.00", "1,200.00 /
    ''' 12.00" and a difference of "+200.00 / +2.00". The percentage is (12 - 10) / 10 * 100 = 20,
    ''' and the parent turns unit values plus percentage into a status code that picks the label
    ''' colours.
    ''' </summary>
    Private Sub FillDeviationCard(beforeLabel As Label, afterLabel As Label, diffLabel As Label, beforeValue As Decimal, afterValue As Decimal, unitBeforeValue As Decimal, unitAfterValue As Decimal)
        beforeLabel.Text = FormatAmountWithUnit(beforeValue, unitBeforeValue)
        afterLabel.Text = FormatAmountWithUnit(afterValue, unitAfterValue)
        Dim diff As Decimal = afterValue - beforeValue
        Dim unitDiff As Decimal = unitAfterValue - unitBeforeValue
        diffLabel.Text = FormatLtrText(FormatSignedAmount(diff) & " / " & FormatSignedAmount(unitDiff))
        Dim deviationPercent As Decimal = 0D
        ' A zero starting unit value can't be divided by, so no change counts as 0% and any change
        ' counts as 100%.
        If unitBeforeValue = 0D Then
            deviationPercent = If(unitAfterValue = 0D, 0D, 100D)
        Else
            ' Rounded to two decimals with midpoints away from zero, e.g. 12.345 becomes 12.35.
            deviationPercent = Math.Round(((unitAfterValue - unitBeforeValue) / unitBeforeValue) * 100D, 2, MidpointRounding.AwayFromZero)
        End If
        ApplyDeviationStatusStyle(diffLabel, _parent.GetDeviationStatus(unitBeforeValue, unitAfterValue, deviationPercent))
    End Sub

    ''' <summary>
    ''' Status 0 is green, 1 is yellow and any other value is red. CellFormatting uses the same
    ''' palette for DeviationStatusText, so cards and rows match.
    ''' </summary>
    Private Sub ApplyDeviationStatusStyle(targetLabel As Label, status As Integer)
        Select Case status
            Case 0
                targetLabel.BackColor = Color.FromArgb(192, 255, 192)
                targetLabel.ForeColor = Color.FromArgb(0, 100, 0)
            Case 1
                targetLabel.BackColor = Color.FromArgb(255, 255, 128)
                targetLabel.ForeColor = Color.FromArgb(128, 96, 0)
            Case Else
                targetLabel.BackColor = Color.FromArgb(255, 192, 192)
                targetLabel.ForeColor = Color.FromArgb(150, 0, 0)
        End Select
    End Sub

    Private Function FormatAmountWithUnit(amount As Decimal, unitPrice As Decimal) As String
        Return FormatLtrText(amount.ToString("N2") & " / " & unitPrice.ToString("N2"))
    End Function

    Private Function FormatSignedAmount(amount As Decimal) As String
        ' Zero counts as non-negative and shows as "+0.00"; -3.456 shows as "-3.46".
        Return If(amount >= 0D, "+", "-") & Math.Abs(amount).ToString("N2")
    End Function

    Private Function FormatLtrText(text As String) As String
        ' Prefixes U+200E, the left-to-right mark, so numbers joined with "/" and a leading sign
        ' keep their order when shown in a right-to-left layout.
        Return ChrW(&H200E) & text
    End Function

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ' Header cells report row index -1 and are ignored.
        If e.RowIndex < 0 Then Return
        OpenSelectedDocument()
    End Sub

    Private Sub OpenSelectedDocument()
        Try
            ' The opening balance row has no source document, so double-clicking it does nothing.
            If DGVINVOICE.CurrentRow Is Nothing OrElse DGVINVOICE.CurrentRow.IsNewRow Then Return
            If DGVINVOICE.Columns.Contains("IsOpeningBalance") AndAlso Not IsDBNull(DGVINVOICE.CurrentRow.Cells("IsOpeningBalance").Value) Then
                If CBool(DGVINVOICE.CurrentRow.Cells("IsOpeningBalance").Value) Then
                    Return
                End If
            End If

            If Not DGVINVOICE.Columns.Contains("FrmValue") OrElse Not DGVINVOICE.Columns.Contains("InvoiceID") Then Return
            If IsDBNull(DGVINVOICE.CurrentRow.Cells("FrmValue").Value) OrElse IsDBNull(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value) Then Return

            Dim FrmValue As String = DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString()
            Dim InvoiceID As String = DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString()
            ' A FrmValue of "0" or a blank InvoiceID means there is no document to open.
            If FrmValue = "0" OrElse InvoiceID.Trim() = "" Then Return

            ' Each target form is opened by the reference GetInvoiceRef returns for the InvoiceID,
            ' passed through GetTypeAddj.
            Dim InvNo As String = ClsMain.GetInvoiceRef(InvoiceID)

            ' Each FrmValue code maps to one document form and one permission. Without the
            ' permission, or for an unlisted code, nothing opens and no message is shown. A stored
            ' width of "0" keeps the form's default width.
            If FrmValue = "9" Then
                If ClsPer.HasPermission(PermissionString, 34) Then
                    Dim Frm As New PointOfSales.FrmSalesInvoices()
                    If ClsMain.GetSizeWForm("Sales") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("Sales")
                    Frm.GetTypeAddj("", InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            ElseIf FrmValue = "10" Then
                If ClsPer.HasPermission(PermissionString, 35) Then
                    Dim Frm As New PointOfSales.FrmReturnSalesInvoices()
                    If ClsMain.GetSizeWForm("Sales") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("Sales")
                    Frm.GetTypeAddj("", InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            ElseIf FrmValue = "12" Then
                If ClsPer.HasPermission(PermissionString, 39) Then
                    Dim Frm As New Purchases.FrmPurchaseInvoices()
                    If ClsMain.GetSizeWForm("Purch") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("Purch")
                    Frm.GetTypeAddj("", InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            ElseIf FrmValue = "13" Then
                If ClsPer.HasPermission(PermissionString, 40) Then
                    Dim Frm As New Purchases.FrmReturnPurchasesInvoices()
                    If ClsMain.GetSizeWForm("RPurch") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("RPurch")
                    Frm.GetTypeAddj("", InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            ElseIf FrmValue = "1" Then
                If ClsPer.HasPermission(PermissionString, 27) Then
                    ' Codes 1 and 2 open the same adjustment form and differ only in the first
                    ' GetTypeAddj argument, 0 or 1.
                    Dim Frm As New FrmEditAdjustment()
                    If ClsMain.GetSizeWForm("SoEd") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("SoEd")
                    Frm.GetTypeAddj(0, InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            ElseIf FrmValue = "2" Then
                If ClsPer.HasPermission(PermissionString, 28) Then
                    Dim Frm As New FrmEditAdjustment()
                    If ClsMain.GetSizeWForm("SoEd") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("SoEd")
                    Frm.GetTypeAddj(1, InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            ElseIf FrmValue = "7" Then
                If ClsPer.HasPermission(PermissionString, 25) Then
                    Dim Frm As New FrmInventoryStocks()
                    If ClsMain.GetSizeWForm("Dif") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("Dif")
                    Frm.GetTypeAddj("", InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            ElseIf FrmValue = "5" Then
                If ClsPer.HasPermission(PermissionString, 31) Then
                    Dim Frm As New FrmTransferBranches()
                    If ClsMain.GetSizeWForm("TrRe") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("TrRe")
                    Frm.GetTypeAddj("", InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            ElseIf FrmValue = "6" Then
                If ClsPer.HasPermission(PermissionString, 32) Then
                    Dim Frm As New FrmReceivesBranches()
                    If ClsMain.GetSizeWForm("TrRe") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("TrRe")
                    Frm.GetTypeAddj("", InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            ElseIf FrmValue = "3" Then
                If ClsPer.HasPermission(PermissionString, 29) Then
                    Dim Frm As New FrmSalemanOutStocks()
                    If ClsMain.GetSizeWForm("TrRe") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("TrRe")
                    Frm.GetTypeAddj("", InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            ElseIf FrmValue = "4" Then
                If ClsPer.HasPermission(PermissionString, 30) Then
                    Dim Frm As New FrmSalemanIncomingStocks()
                    If ClsMain.GetSizeWForm("TrRe") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("TrRe")
                    Frm.GetTypeAddj("", InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            ElseIf FrmValue = "30" Then
                If ClsPer.HasPermission(PermissionString, 555) Then
                    Dim Frm As New PointOfSales.FrmInvoiceJobOrder()
                    If ClsMain.GetSizeWForm("Book") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("Book")
                    Frm.GetTypeAddj("", InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            ElseIf FrmValue = "31" Then
                If ClsPer.HasPermission(PermissionString, 600) Then
                    Dim Frm As New PointOfSales.FrmReturnInvoiceJobOrder()
                    If ClsMain.GetSizeWForm("RBook") <> "0" Then Frm.Width = ClsMain.GetSizeWForm("RBook")
                    Frm.GetTypeAddj("", InvNo)
                    Frm.MdiParent = MdiParent
                    Frm.Show()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, ClsMain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BtnUpdateSalesCost_Click(sender As Object, e As EventArgs) Handles BtnUpdateSalesCost.Click
        If Not ClsPer.HasPermission(PermissionString, 141) Then Exit Sub

        Dim ConfirmMessage As String = ClsMain.GetMsg("UpdateSalesInvoicesCostWarning")
        ' Falls back to a built-in confirmation text when the message lookup returns blank.
        If String.IsNullOrWhiteSpace(ConfirmMessage) Then ConfirmMessage = "لا يمكن التراجع عن هذا الإجراء. هل أنت متأكد أنك تريد متابعة تحديث تكلفة المبيعات حسب متوسط التكلفة المعاد احتسابه؟"
        Dim Answer As DialogResult = MessageBox.Show(ConfirmMessage, ClsMain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ' Only an explicit Yes continues; any other answer leaves the database untouched.
        If Answer <> DialogResult.Yes Then Exit Sub

        Try
            Dim ItemValue As String = _itemId
            Dim IsModified As Boolean = False

            Using MainConnectionI As New SqlConnection(SqlConstring)
                MainConnectionI.Open()
                ' All updates share one transaction. Any failure rolls them all back and is
                ' rethrown to the outer handler, which shows it and skips the reload.
                Using MainTransactionI = MainConnectionI.BeginTransaction()
                    Try
                        Using SqlComI As New SqlCommand()
                            SqlComI.Connection = MainConnectionI
                            SqlComI.Transaction = MainTransactionI
                            SqlComI.CommandType = CommandType.Text

                            ' Works from the grid as last loaded by FillDataGridView, so it writes
                            ' the costs the user is looking at.
                            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                                If Row.IsNewRow Then Continue For
                                If DGVINVOICE.Columns.Contains("IsOpeningBalance") AndAlso Not IsDBNull(Row.Cells("IsOpeningBalance").Value) Then
                                    If CBool(Row.Cells("IsOpeningBalance").Value) Then Continue For
                                End If

                                Dim docType As Integer = CInt(Val(Row.Cells("FrmValue").Value.ToString()))
                                ' Only codes 9, 10 and 5 are rewritten, the codes that open the
                                ' sales invoice, sales return and branch transfer forms.
                                If docType <> 9 AndAlso docType <> 10 AndAlso docType <> 5 Then Continue For

                                ' DetailID is read from the bound DataRowView rather than a grid
                                ' cell; rows without a bound row or with a DetailID of 0 or less
                                ' are skipped.
                                Dim DataView As DataRowView = TryCast(Row.DataBoundItem, DataRowView)
                                If DataView Is Nothing Then Continue For
                                Dim DetailID As Integer = CInt(Val(DataView("DetailID").ToString()))
                                If DetailID <= 0 Then Continue For

                                If IsDBNull(Row.Cells("SystemCostAtMovement").Value) OrElse IsDBNull(Row.Cells("AverageCost").Value) Then Continue For

                                Dim CurrentCost As Decimal = CDec(Val(Row.Cells("SystemCostAtMovement").Value.ToString()))
                                Dim NewCost As Decimal = CDec(Val(Row.Cells("AverageCost").Value.ToString()))
                                ' Rows whose stored and rebuilt costs are equal after
                                ' NormalizeCost are skipped, so they issue no UPDATE and don't set
                                ' IsModified.
                                If _parent.NormalizeCost(CurrentCost) = _parent.NormalizeCost(NewCost) Then Continue For

                                ' The rebuilt cost is multiplied by QuantityFull; a missing, zero
                                ' or negative factor counts as 1. Example: AverageCost 2.5 with
                                ' QuantityFull 12 stores 30.
                                Dim ConversionFactor As Decimal = 1D
                                If Not IsDBNull(DataView("QuantityFull")) Then ConversionFactor = CDec(Val(DataView("QuantityFull").ToString()))
                                If ConversionFactor <= 0D Then ConversionFactor = 1D

                                Dim NewUnitCost As Decimal = _parent.NormalizeCost(NewCost * ConversionFactor)
                                ' Rounds to four decimals through invariant-culture text, so the
                                ' current culture's decimal separator can't change the parsed
                                ' value; e.g. 30.12341 becomes 30.1234.
                                Dim NewUnitCostText As String = NewUnitCost.ToString("0.0000", CultureInfo.InvariantCulture)
                                ' The ItemID condition also keeps the update confined to this
                                ' form's item even if a DetailID belongs to another item.
                                SqlComI.CommandText = "Update AllInvoicesDetails set CostPrice=@CostPrice where ID=@ID and ItemID=@ItemID"
                                ' The command object is reused for every row, so its parameters
                                ' must be cleared before each row's values are added.
                                SqlComI.Parameters.Clear()
                                SqlComI.Parameters.AddWithValue("@CostPrice", Decimal.Parse(NewUnitCostText, CultureInfo.InvariantCulture))
                                SqlComI.Parameters.AddWithValue("@ID", DetailID)
                                SqlComI.Parameters.AddWithValue("@ItemID", ItemValue)
                                SqlComI.ExecuteNonQuery()
                                IsModified = True
                            Next
                        End Using

                        MainTransactionI.Commit()
                    Catch ex As Exception
                        MainTransactionI.Rollback()
                        Throw
                    End Try
                End Using
            End Using

            ' The SaveAllTransfer call is made only when at least one detail row was actually
            ' updated.
            If IsModified Then
                ClsMain.SaveAllTransfer("تحديث تكلفة المبيعات", 9, 1, _itemId, _parent.CmbBranchName.SelectedValue)
            End If

            ' Reloads after the commit so the grid and deviation cards are rebuilt from the
            ' database.
            FillDataGridView()
        Catch ex As Exception
            MessageBox.Show(ex.Message, ClsMain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes the form; returning True stops the key from being processed further.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        If e.RowIndex < 0 Then Exit Sub
        Try
            If e.ColumnIndex < 0 Then Exit Sub
            Dim ColumnName As String = DGVINVOICE.Columns(e.ColumnIndex).Name
            ' Blank numeric cells are displayed as 0 instead of empty.
            If e.Value Is Nothing OrElse IsDBNull(e.Value) OrElse e.Value.ToString().Trim = "" Then
                If ColumnName = "DocumentQty" OrElse ColumnName = "DocumentCost" _
                    OrElse ColumnName = "QtyBalance" OrElse ColumnName = "TotalCost" _
                    OrElse ColumnName = "AverageCost" OrElse ColumnName = "SystemCostAtMovement" Then
                    e.Value = 0
                End If
            End If

            Dim Row As DataGridViewRow = DGVINVOICE.Rows(e.RowIndex)
            If Row.IsNewRow Then Exit Sub
            Dim DocumentQty As Double = 0
            If DGVINVOICE.Columns.Contains("DocumentQty") AndAlso Not IsDBNull(Row.Cells("DocumentQty").Value) Then DocumentQty = Val(Row.Cells("DocumentQty").Value.ToString())
            ' For rows with zero or positive DocumentQty, the deviation columns show a dash line
            ' and get no colouring, so deviation appears only on rows with negative quantity.
            If DocumentQty >= 0 AndAlso (ColumnName = "AverageCostDiff" OrElse ColumnName = "DeviationStatusText") Then
                e.Value = "ـــــــــ"
                Exit Sub
            End If

            If ColumnName = "DeviationStatusText" AndAlso DGVINVOICE.Columns.Contains("DeviationStatus") Then
                ' Same status palette as ApplyDeviationStatusStyle, read from the hidden-or-shown
                ' DeviationStatus column of the same row.
                Select Case CInt(Val(Row.Cells("DeviationStatus").Value.ToString()))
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

            If ColumnName = "DocumentQty" Then
                ' Positive quantities turn green and negative ones red; zero keeps the default
                ' colour.
                If DocumentQty > 0 Then e.CellStyle.ForeColor = Color.FromArgb(0, 128, 0) Else If DocumentQty < 0 Then e.CellStyle.ForeColor = Color.FromArgb(192, 0, 0)
            End If

            If ColumnName = "DocumentCost" AndAlso DGVINVOICE.Columns.Contains("DocumentCost") AndAlso Not IsDBNull(Row.Cells("DocumentCost").Value) Then
                Dim DocumentCost As Decimal = CDec(Val(Row.Cells("DocumentCost").Value.ToString()))
                If DocumentCost > 0D Then e.CellStyle.ForeColor = Color.FromArgb(0, 128, 0) Else If DocumentCost < 0D Then e.CellStyle.ForeColor = Color.FromArgb(192, 0, 0)
            End If

            If ColumnName = "QtyBalance" OrElse ColumnName = "TotalCost" Then
                e.CellStyle.ForeColor = Color.Navy
            End If
            If ColumnName = "SystemCostAtMovement" Then
                e.CellStyle.ForeColor = Color.DarkSlateGray
            End If
            If ColumnName = "AverageCost" Then
                e.CellStyle.ForeColor = Color.RoyalBlue
            End If
            If ColumnName = "AverageCostDiff" Then
                ' A blank difference is shown as 0 and then coloured by sign: maroon below zero,
                ' navy above, default at zero.
                If e.Value Is Nothing OrElse IsDBNull(e.Value) OrElse e.Value.ToString().Trim = "" Then e.Value = 0
                Dim UnitDiff As Decimal = CDec(Val(e.Value.ToString()))
                If UnitDiff < 0D Then e.CellStyle.ForeColor = Color.Maroon Else If UnitDiff > 0D Then e.CellStyle.ForeColor = Color.Navy
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PanelSalesCard_Paint(sender As Object, e As PaintEventArgs) Handles PanelSalesCard.Paint

    End Sub
End Class
