' Purchase-invoice form logic that spreads the header discount over the item rows, converts prices
' between the local and the selected currency, and updates item cost prices from invoice expenses.
' It also moves focus between fields on Enter, opens provider lookups, and opens quotation, sales,
' branch-transfer and stock-intake forms with this invoice's ID. Whether BtnSave is enabled
' decides whether many handlers may change values, so most recalculations only run while it is.
' GetDiscountAmount rewrites each row's discount, tax and net cells and then calls SUMTotal to
' refresh the totals. TxtPriceTransfer holds the rate that the price and net conversions read.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Purchases.ClsMain
Imports Purchases.ModPurchasesvb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports BasicData
Imports PointOfSales
Imports Inventory_Stocks

Partial Public Class FrmPurchaseInvoices : Inherits Form
    ''' <summary>
    ''' Splits the header discount across rows in proportion to each row's total. For example,
    ''' totals 1000, discount 50, row total 200 and tax 15% give a row discount of 50/1000*200 = 10,
    ''' tax (200-10)*15*0.01 = 28.5 and net 218.5.
    ''' </summary>
    Private Sub GetDiscountAmount()
        Dim DiscountPRe As Double

        Try
            If BtnSave.Enabled Then
                ' A zero total clears both discount fields. A discount larger than the total is
                ' rejected with a message and reset to zero.
                DiscountPRe = Val(ClsMain.GetDisNo(TxtTotals.Text))
                If DiscountPRe = 0 Then
                    TxtDiscountAmount.Text = 0
                    TxtDiscountPer.Text = 0
                ElseIf Val(TxtDiscountAmount.Text) > DiscountPRe Then
                    MessageBox.Show(ClsMain.GetMsg("MaxDiscN"), ClsMain.GetMsg("HeaderRepN"))
                    TxtDiscountAmount.Text = 0
                    TxtDiscountPer.Text = 0
                End If

                ' The zero check below keeps the proportional split from dividing by a zero total.
                DiscountPRe = Val(ClsMain.GetDisNo(TxtTotals.Text))
                For Each RROW As DataGridViewRow In DGVINVOICE.Rows
                    ' The grid's placeholder row for new entries has no item data, so it is
                    ' skipped.
                    If RROW.IsNewRow Then Continue For
                    If DiscountPRe = 0 Then
                        RROW.Cells("DiscountDetails").Value = 0
                    Else
                        RROW.Cells("DiscountDetails").Value = Math.Round((Val(TxtDiscountAmount.Text) / DiscountPRe) * (Val(RROW.Cells("TotalDetails").Value)), 4)
                    End If
                    RROW.Cells("TaxDetails").Value = Math.Round((Val(RROW.Cells("TotalDetails").Value) - Val(RROW.Cells("DiscountDetails").Value)) * Val(RROW.Cells("TaxPerItem").Value) * 0.01, 4)

                    RROW.Cells("NetDetails").Value = Math.Round(Val(RROW.Cells("TotalDetails").Value) - Val(RROW.Cells("DiscountDetails").Value) + Val(RROW.Cells("TaxDetails").Value), 4)
                Next
            End If
        Catch ex As Exception

        End Try
        ' Runs after the try block whether or not the form is in edit mode, and whether or not an
        ' exception was swallowed, so the totals always reflect the current cells.
        SUMTotal()

    End Sub
    ''' <summary>
    ''' Enter moves focus to the cost center when that combo is enabled and to the reference number
    ''' otherwise. The Control key reloads the fund list in the current language and then restores
    ''' the previous selection.
    ''' </summary>
    Private Sub CmbFund_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbFund.KeyUp

        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Not CmbCostCenter.Enabled Then
                    TxtRefNo.Focus()
                Else
                    CmbCostCenter.Focus()
                End If
            Case Keys.ControlKey
                Dim CostCenterCode As Integer
                CostCenterCode = CmbFund.SelectedValue
                ' Only the "ar-Sa" and "en-Us" strings reload the list; any other language value
                ' leaves it unchanged.
                If currentLanguage = "ar-Sa" Then
                    ClsMain.FILLCOMBOBOX8("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
                ElseIf currentLanguage = "en-Us" Then
                    ClsMain.FILLCOMBOBOX8("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
                End If

                CmbFund.SelectedValue = CostCenterCode
        End Select
    End Sub
    ''' <summary>
    ''' Opens the item card for the current row, but only outside edit mode and only when permission
    ''' 22 is granted. The form shares the MDI parent.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        If Not BtnSave.Enabled Then
            If ClsPer.HasPermission(PermissionString, 22) = True Then 'ADD Items
                Dim frm As New FrmItems
                frm.MdiParent = Me.MdiParent
                frm.GetItemNo(DGVINVOICE.CurrentRow.Cells("ItemID").Value)
                frm.Show()
            End If
        End If

    End Sub
    Private Sub TxtID_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtID.KeyUp

        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceNo.Focus()

        End Select

    End Sub
    Private Sub BtnNew_MouseClick(sender As Object, e As MouseEventArgs) Handles BtnNew.MouseClick
        TxtInvoiceNo.Focus()
    End Sub
    ''' <summary>
    ''' Sets the currency combo, the rounded transfer rate and the price caption from the first
    ''' Currency row with LocalOrForiegn = 0. If no row matches, nothing changes, and errors are
    ''' ignored.
    ''' </summary>
    Public Sub GetCurrencyDefult()
        Try
            Using conn As New SqlConnection(SqlConstring)
                conn.Open()

                Using command As New SqlCommand("Select * from Currency  where  LocalOrForiegn=0", conn)

                    Using reader As SqlDataReader = command.ExecuteReader()
                        If reader.Read() Then
                            CmbCurr.SelectedValue = reader("CurrencyID").ToString()
                            TxtPriceTransfer.Text = Math.Round(Val(reader("TransferRateGeneral").ToString()), 4)
                            Label9.Text = GetMsg("Price") & reader("CurrencyCode").ToString()
                            ' The grid's Price column header reuses the label text, so it carries
                            ' the same currency code.
                            DGVINVOICE.Columns("Price").HeaderText = Label9.Text
                        End If

                    End Using
                End Using
            End Using

        Catch ex As Exception

        End Try

    End Sub
    Private Sub CmbPayments_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbPayments.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbNameProvider.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Payment-type changes affect the check fields only in edit mode.
    ''' </summary>
    Private Sub CmbPayments_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPayments.SelectedIndexChanged
        If BtnSave.Enabled Then
            TypePayment()
        End If
    End Sub
    ''' <summary>
    ''' Payment index 0 disables the check number and check date; any other index enables them.
    ''' </summary>
    Public Sub TypePayment()
        If BtnSave.Enabled Then
            If CmbPayments.SelectedIndex = 0 Then
                TxtCheckNo.Enabled = False
                DtCheck.Enabled = False
            Else
                TxtCheckNo.Enabled = True
                DtCheck.Enabled = True
            End If
        End If

    End Sub
    Private Sub TxtCheckNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtCheckNo.KeyUp

        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DtCheck.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Invoice type index 1 opens the registered-provider card. Any other type opens a detail form
    ''' for a provider entered by hand.
    ''' </summary>
    Public Sub ShowProvider()
        If CmbTypeInvoice.SelectedIndex = 1 Then
            Dim PR As String = ""
            Dim FRM As New FrmProviders
            FRM.GetC(CmbNameProvider.SelectedValue)
            ' The typed provider text is kept because the combo is refilled below, and the text is
            ' put back afterwards.
            PR = CmbNameProvider.Text
            FRM.ShowDialog()
            FRM.Dispose()
            If BtnSave.Enabled Then
                If currentLanguage = "ar-Sa" Then
                    ClsMain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 1, CmbNameProvider)
                ElseIf currentLanguage = "en-Us" Then
                    ClsMain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 1, CmbNameProvider)
                End If
                CmbNameProvider.Text = PR
                If CmbPayments.SelectedIndex = 0 Then
                    TxtProvNo.Focus()
                Else
                    TxtCheckNo.Focus()
                End If
                ' Earlier Focus calls are overridden by this one, so focus ends on the provider
                ' combo.
                CmbNameProvider.Focus()

            End If
        Else
            Dim FRM2 As New FrmDetailProvider
            FRM2.TxtCustomerName.Text = CmbNameProvider.Text
            FRM2.TxtCardNo.Text = TxtCardNo.Text
            FRM2.TxtMobileNo.Text = TxtMobielNo.Text
            FRM2.TxtTaxNo.Text = TxtTaxNo.Text
            FRM2.TxtAddressCus.Text = TxtAddress.Text
            ' TSave is false while the invoice is being edited and true otherwise.
            If BtnSave.Enabled Then
                FRM2.TSave = False
            Else
                FRM2.TSave = True
            End If
            FRM2.ShowDialog()
            If BtnSave.Enabled Then
                ' A hand-entered provider is recorded with SelectedValue 0 and the name and
                ' contact fields returned by the detail form.
                CmbNameProvider.SelectedValue = 0
                CmbNameProvider.Text = FRM2.TxtCustomerName.Text
                TxtCardNo.Text = FRM2.TxtCardNo.Text
                TxtMobielNo.Text = FRM2.TxtMobileNo.Text
                TxtTaxNo.Text = FRM2.TxtTaxNo.Text
                TxtAddress.Text = FRM2.TxtAddressCus.Text
                CmbNameProvider.Focus()
            End If
        End If
    End Sub
    Private Sub BtnBrows_Click(sender As Object, e As EventArgs) Handles BtnBrows.Click
        ShowProvider()
    End Sub
    ''' <summary>
    ''' Update-price index 0 enables the edit-price button; any other index disables it.
    ''' </summary>
    Public Sub UpdatePrice()
        If CmbUpdatePrice.SelectedIndex = 0 Then
            BtnEditPrice.Enabled = True
        Else
            BtnEditPrice.Enabled = False
        End If

    End Sub
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtRefNo.Focus()
            Case Keys.ControlKey
                ' Opens the search dialog in mode "1". A returned NOR of "0" means nothing was
                ' chosen, so the cost center stays as it was.
                Dim DG As New FrmSearchData
                DG.Frm = "1"
                DG.ShowDialog()


                If Not DG.NOR = "0" Then
                    CmbCostCenter.SelectedValue = DG.NOR

                End If
        End Select

    End Sub
    ''' <summary>
    ''' Any error raised while updating prices is shown to the user instead of being swallowed.
    ''' </summary>
    Private Sub BtnEditPrice_Click(sender As Object, e As EventArgs) Handles BtnEditPrice.Click
        Try
            UpdatePriceItems()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Prices are not changed when stock receipts already exist, either for this invoice or for its
    ''' linked purchase order (order number above zero). The invoice must also be saved (non-empty
    ''' ID) with update-price index 0. When UpdatePr is "True", the update runs without the
    ''' confirmation prompt.
    ''' </summary>
    Public Sub UpdatePriceItems()
        If HasInStockReceiptPurchaseOrder Then Return
        If Val(TxtOrderNo.Text) > 0 Then
            If HasInStockReceiptsForPurchaseOrder(CInt(Val(TxtOrderNo.Text))) Then Return
        End If
        If Not TxtID.Text = "" Then
            If CmbUpdatePrice.SelectedIndex = 0 Then
                If UpdatePr = "True" Then
                    UpdateCostPriceItems()
                Else
                    If MessageBox.Show(GetMsg("UpdatePriceItems"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                        UpdateCostPriceItems()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Spreads expenses over cost as a ratio of expenses to net minus tax, then passes that ratio
    ''' to the three item-price updates before updating the invoice. For example, expenses 100, net
    ''' 1150 and tax 150 give 100/1000 = 0.1.
    ''' </summary>
    Public Sub UpdateCostPriceItems()
        LoadDisplayExp("1")
        Dim PriceAfterTax As Double
        PriceAfterTax = Val(GetDisNo(TxtExAmount.Text) / (GetDisNo(TxtNet.Text) - GetDisNo(TxtTaxTotal.Text)))
        UpdateAllPrice(PriceAfterTax)
        UpdatePriceAverAge(PriceAfterTax)
        UpdatePriceCostOnly(PriceAfterTax)
        UpdatePriceInvoice()
        ' Disabling the button and switching the combo to index 1 marks prices as already updated,
        ' which blocks a second pass.
        BtnEditPrice.Enabled = False
        CmbUpdatePrice.SelectedIndex = 1
        For Each RROW As DataGridViewRow In DGVINVOICE.Rows
            If Not RROW.IsNewRow Then
                ' Writes one log entry with code 63 for each item row affected by the price
                ' update.
                SaveAllTransfer("تحديث أسعار الاصناف / فاتورة مشتريات", 63, 1, (RROW.Cells("ItemID").Value.ToString), BranchID)
            End If
        Next

        ' The LoadDisplayExp("1") and LoadDisplayExp("0") calls wrap the whole update.
        LoadDisplayExp("0")

    End Sub
    Private Sub TxtPriceTransfer_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPriceTransfer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
        End Select
    End Sub

    Private Sub CmbCurr_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCurr.KeyUp

        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtPriceTransfer.Focus()
        End Select

    End Sub
    ''' <summary>
    ''' Captions and the PriceF header always follow the selected currency. The rate is reloaded
    ''' from the Currency table only in edit mode. Currency value 1 hides the foreign-price field
    ''' and the PriceF column and allows only vertical scrolling; other currencies show them and
    ''' allow scrolling in both directions.
    ''' </summary>
    Private Sub CmbCurr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCurr.SelectedIndexChanged

        Try
            Label26.Text = GetMsg("Price") & CmbCurr.Text
            Label8.Text = GetMsg("Net") & CmbCurr.Text
            DGVINVOICE.Columns("PriceF").HeaderText = Label26.Text
            If BtnSave.Enabled Then
                TxtPriceTransfer.Text = Math.Round(Val(GetEnter4("Currency", "TransferRateGeneral", "CurrencyID", CmbCurr.SelectedValue)), 4)
                If CmbCurr.SelectedValue = 1 Then
                    Label26.Visible = False
                    TxtPriceCurr.Visible = False
                Else
                    Label26.Visible = True
                    TxtPriceCurr.Visible = True
                End If
            End If
            If CmbCurr.SelectedValue = 1 Then
                DGVINVOICE.Columns("PriceF").Visible = False
                DGVINVOICE.ScrollBars = ScrollBars.Vertical
            Else
                DGVINVOICE.Columns("PriceF").Visible = True
                DGVINVOICE.ScrollBars = ScrollBars.Both
            End If
        Catch ex As Exception
            ' Any failure here falls back to a transfer rate of 1.
            TxtPriceTransfer.Text = 1

        End Try

    End Sub
    Private Sub TxtPriceCurr_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPriceCurr.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtPrice.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The local price is the foreign price times the rate; for example, rate 3.75 and foreign
    ''' price 10 give 37.5. Empty or non-numeric text makes CDbl throw, and the price becomes 0.
    ''' </summary>
    Private Sub TxtPriceCurr_TextChanged(sender As Object, e As EventArgs) Handles TxtPriceCurr.TextChanged

        Try
            TxtPrice.Text = Math.Round(Val(CDbl(TxtPriceTransfer.Text) * CDbl(TxtPriceCurr.Text)), 4)
        Catch ex As Exception
            TxtPrice.Text = 0

        End Try

    End Sub
    ''' <summary>
    ''' The foreign-currency net is the net divided by the rate, rounded to 2 places; net 375 at
    ''' rate 3.75 gives 100. A zero rate, or text that cannot be converted, gives 0.
    ''' </summary>
    Private Sub TxtNet_TextChanged(sender As Object, e As EventArgs) Handles TxtNet.TextChanged

        Try
            If Val(TxtPriceTransfer.Text) = 0 Then
                TxtNetCurr.Text = 0
            Else
                TxtNetCurr.Text = GetDis(Math.Round(Val(CDbl(TxtNet.Text) / CDbl(TxtPriceTransfer.Text)), 2))
            End If
        Catch ex As Exception
            TxtNetCurr.Text = 0

        End Try

    End Sub
    ''' <summary>
    ''' When the foreign-price label is visible (a non-local currency), Enter goes to the foreign
    ''' price; otherwise it goes to the local price.
    ''' </summary>
    Private Sub TxtBounsQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtBounsQty.KeyUp

        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Label26.Visible Then
                    TxtPriceCurr.Focus()
                Else
                    TxtPrice.Focus()
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Enter moves to the per-item tax when it is visible, otherwise to the net field if it is
    ''' editable, otherwise to the add button. In edit mode, the Control key shows or hides the
    ''' per-item tax field and its label.
    ''' </summary>
    Private Sub TxtTax_KeyUp(sender As Object, e As KeyEventArgs)

        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtTaxPerItem.Visible Then
                    TxtTaxPerItem.Focus()
                Else
                    If Not TxtNetItems.ReadOnly = True Then
                        TxtNetItems.Focus()
                    Else
                        BtnAddItem.Focus()
                    End If

                End If
            Case Keys.ControlKey
                If BtnSave.Enabled Then
                    If TxtTaxPerItem.Visible Then
                        LblPerTax.Visible = False
                        TxtTaxPerItem.Visible = False
                    Else
                        LblPerTax.Visible = True
                        TxtTaxPerItem.Visible = True
                    End If
                End If
        End Select

    End Sub
    Private Sub TxtTaxPerItem_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTaxPerItem.KeyUp

        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Not TxtNetItems.ReadOnly = True Then
                    TxtNetItems.Focus()
                Else
                    BtnAddItem.Focus()
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Opens the document-scanner dialog for this invoice number with FrmR 5. It does nothing while
    ''' the invoice number is empty.
    ''' </summary>
    Public Sub BTNARCHIVERECORED()

        If Not TxtInvoiceNo.Text = "" Then

            Dim frm As New FrmScanerDoc()
            frm.DocNoR = TxtInvoiceNo.Text
            frm.FrmR = 5
            frm.ShowDialog()
        End If

    End Sub

    Private Sub TxtNetItems_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNetItems.KeyUp

        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddItem.Focus()
        End Select

    End Sub

    ''' <summary>
    ''' Works out the unit price from a typed net amount. Tax is removed as net - net/(1+rate), and
    ''' the discount is added back. For example, net 115, tax 15%, discount 5 and quantity 2 give
    ''' tax 15 and price (115+5-15)/2 = 52.5, which reproduces 115 exactly.
    ''' </summary>
    Private Sub TxtNetItems_Leave(sender As Object, e As EventArgs) Handles TxtNetItems.Leave

        If Not TxtNetItems.ReadOnly Then
            If Val(TxtQty.Text) > 0 Then
                ShowAmountPercent(TxtDiscountItems.Text)

                Dim NewNet As String = Math.Round(Val(TxtNetItems.Text), 4)
                Dim TaxItems As String = Math.Round(Val(NewNet) - (Val(NewNet) / ((Val(TxtTaxPerItem.Text) * 0.01) + 1)), 4)
                Dim DisItems As String = Math.Round(Val(TxtDiscountItems.Text), 4)
                Dim NewPrice As String = Math.Round((Val(NewNet) + Val(DisItems) - Val(TaxItems)) / Val(TxtQty.Text), 4)

                Dim NewPriceS As String = "0"
                Dim NewDisS As String = "0"

                ' When rounding stops the price from reproducing the net, the discount is dropped
                ' and the price is rebuilt. The price then rises by 0.0001 until the implied
                ' discount is positive. For example, net 100, no tax and quantity 3 start at
                ' 33.3333, whose discount is -0.0001, so the loop settles on 33.3334 with a
                ' discount of 0.0002.
                If Val(NewNet) <> Math.Round((Val(NewPrice) * Val(TxtQty.Text)) - Val(DisItems) + Val(TaxItems), 4) Then
                    DisItems = 0
                    NewPrice = Math.Round((Val(NewNet) + Val(DisItems) - Val(TaxItems)) / Val(TxtQty.Text), 4)

                    Do
                        NewDisS = Math.Round((Val(NewPrice) * Val(TxtQty.Text)) - Val(NewNet) + Val(TaxItems), 4)

                        If Val(NewDisS) > 0 Then
                            TxtPrice.Text = Math.Round(Val(NewPrice), 4)
                            TxtDiscountItems.Text = Math.Round(Val(NewDisS), 4)

                            Exit Do
                        Else
                            NewPrice = (Math.Round((Val(NewPrice) + 0.0001), 4))
                        End If
                    Loop
                Else

                    TxtPrice.Text = Math.Round(Val(NewPrice), 4)
                End If
            Else
                ' A quantity of zero or less leaves nothing to divide by, so the price is set to
                ' 0.
                TxtPrice.Text = 0
            End If

        End If


    End Sub
    ''' <summary>
    ''' Opens a quotation in the same MDI parent, built from this invoice's ID. The saved "Quot"
    ''' width is applied unless it is "0", and nothing opens for an unsaved invoice.
    ''' </summary>
    Public Function TrasferToQuotation()

        Try
            If Not TxtID.Text = "" Then
                Dim FRM As New FrmQuotations()
                If Not GetSizeWForm("Quot") = "0" Then
                    FRM.Width = GetSizeWForm("Quot")
                End If
                FRM.MdiParent = Me.MdiParent
                FRM.GetOrderID(TxtID.Text)


                FRM.Show()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try

    End Function
    ''' <summary>
    ''' Works the same way as the quotation transfer, but opens a sales invoice with the "Sales"
    ''' width setting.
    ''' </summary>
    Public Function TrasferToSales()

        Try
            If Not TxtID.Text = "" Then
                Dim FRM As New FrmSalesInvoices()
                If Not GetSizeWForm("Sales") = "0" Then
                    FRM.Width = GetSizeWForm("Sales")
                End If
                FRM.MdiParent = Me.MdiParent
                FRM.GetOrderID(TxtID.Text)


                FRM.Show()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try

    End Function
    Public Sub TrasferToBranch()
        Try
            If Not TxtID.Text = "" Then
                If Not TxtID.Text = "" Then

                    ' Looks for an AllInvoices record in this branch with TypeReturn 4, FrmValue 5
                    ' and this invoice number as DeliveryID. Any non-zero ID means the invoice was
                    ' already transferred; the user is told that ID and the transfer stops.
                    Dim GetID As String = Val(GetEnter10("AllInvoices", "InvoiceID", "BranchID", BranchID, "TypeReturn", 4, "FrmValue", 5, "DeliveryID", TxtInvoiceNo.Text))
                    If Not GetID = "0" Then
                        MessageBox.Show(GetMsg("PurchaseInvoiceNoAlreadyTransfer") & GetID, GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Exit Sub
                    End If
                    Dim FRM As New FrmTransferBranches()
                    If Not GetSizeWForm("TrRe") = "0" Then
                        FRM.Width = GetSizeWForm("TrRe")
                    End If
                    FRM.MdiParent = Me.MdiParent
                    FRM.GetOrderID(TxtID.Text)


                    FRM.Show()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try

    End Sub

    ''' <summary>
    ''' Opens the incoming-stock form for this invoice with the "TrRe" width setting. Unlike the
    ''' other transfers, errors here are ignored without a message.
    ''' </summary>
    Public Function TrasferToOutStock()

        Try
            If Not TxtID.Text = "" Then
                Dim FRM As New FrmSalemanIncomingStocks()
                If Not GetSizeWForm("TrRe") = "0" Then
                    FRM.Width = GetSizeWForm("TrRe")
                End If
                FRM.MdiParent = Me.MdiParent
                FRM.GetOrderID(TxtID.Text)


                FRM.Show()
            End If
        Catch ex As Exception

        End Try

    End Function
End Class
