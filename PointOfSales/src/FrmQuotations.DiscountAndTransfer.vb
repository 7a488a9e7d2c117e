' Handles discount spreading, customer and salesman lookups, bulk item entry and the hand-off of a
' quotation to a sales invoice or preparation order. Header fields feed GetDiscountAmount and
' TaxTypeAmount, which rewrite the DiscountDetails, TaxDetails and NetDetails cells of every
' DGVINVOICE row and then call SUMTotal. Device-file and search-dialog imports load each item into
' the entry controls and add it through BtnAddItem_Click. Most edits act only while BtnSave is
' enabled. Fields such as SaID, QuotNo and PurchNo carry state between handlers and the forms
' these handlers open.
Imports Purchases.FrmCalc
Imports Inventory_Stocks

Partial Public Class FrmQuotations
    Inherits System.Windows.Forms.Form

    Private Sub TxtDiscountAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountAmount.Leave
        GetDiscountAmount()
    End Sub
    ''' <summary>
    ''' Spreads the header discount over the rows in proportion to each row's total. Any exception
    ''' is ignored, and SUMTotal still runs afterwards.
    ''' </summary>
    Private Sub GetDiscountAmount()
        Try
            Dim Dis As Double
            ' Rows are rewritten only while the form is editable; otherwise only SUMTotal runs.
            If BtnSave.Enabled = True Then
                Dis = Val(Clsmain.GetDisNo(TxtTotals.Text))
                If Dis = 0 Then
                    TxtDiscountAmount.Text = 0
                    TxtDiscountPer.Text = 0
                Else
                    ' A discount larger than Dis is rejected: a message is shown and both the
                    ' amount and the percent are reset to 0.
                    If Val(TxtDiscountAmount.Text) > Dis Then
                        MessageBox.Show(Clsmain.GetMsg("MaxDiscN"), Clsmain.GetMsg("HeaderRepN"))
                        TxtDiscountAmount.Text = 0
                        TxtDiscountPer.Text = 0
                    Else
                    End If
                End If
                ' Dis is read again after any reset above, and it is the divisor for each row's
                ' share.
                Dis = Val(Clsmain.GetDisNo(TxtTotals.Text))
                For Each Row As DataGridViewRow In Me.DGVINVOICE.Rows
                    ' The grid's blank new-entry row is skipped, so it gets no computed values.
                    If Row.IsNewRow Then
                    Else
                        If Dis = 0 Then
                            Row.Cells("DiscountDetails").Value = 0
                        Else
                            ' Example: Dis 1000, discount 100 and a row total of 250 give a row
                            ' discount of 100 / 1000 * 250 = 25.
                            Row.Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountAmount.Text) / Dis * Val(Row.Cells("TotalDetails").Value), 4)
                        End If
                        ' Tax is charged on the row total after its discount. With a total of 250,
                        ' discount 25 and TaxPerItem 15, tax is (250 - 25) * 15 * 0.01 = 33.75.
                        Row.Cells("TaxDetails").Value = Math.Round(((Val(Row.Cells("TotalDetails").Value) - Val(Row.Cells("DiscountDetails").Value)) * Val(Row.Cells("TaxPerItem").Value)) * 0.01, 4)
                        ' Continuing the example, net = (250 - 25) + 33.75 = 258.75.
                        Row.Cells("NetDetails").Value = Math.Round((Val(Row.Cells("TotalDetails").Value) - Val(Row.Cells("DiscountDetails").Value)) + Val(Row.Cells("TaxDetails").Value), 4)
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
        SUMTotal()
    End Sub
    Private Sub CmbNameSalesman_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbNameSalesman.SelectedValue <> 0 Then
                    TxtSalesmanNo.Focus()
                Else
                    CmbItemNo.Focus()
                End If
                TxtContractNo.Focus()
            ' Ctrl opens FrmSearchData in mode "26", and any result other than "0" becomes the
            ' selected salesman.
            Case Keys.ControlKey
                Dim Ch As New BasicData.FrmSearchData
                Ch.Frm = "26"
                Ch.ShowDialog()
                If Not Ch.NOR = "0" Then
                    CmbNameSalesman.SelectedValue = Ch.NOR
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Only stores IDR in PurchNo; no value is returned.
    ''' </summary>
    Function GetOrderID(ByVal IDR As String)
        PurchNo = IDR
    End Function


    Private Sub BtnBrows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBrows.Click
        ShowCustomer()
    End Sub
    ''' <summary>
    ''' Index 1 of the invoice type opens the full customer form; any other index edits the customer
    ''' details held in this form's own text boxes.
    ''' </summary>
    Public Sub ShowCustomer()
        If CmbTypeInvoice.SelectedIndex = 1 Then
            Dim StName  As String =""
            Dim Custo As New BasicData.FrmCustomers
            Custo.GetC(CmbNameCustomers.SelectedValue)
            ' The typed name is saved before the dialog so it can be restored after the combo is
            ' refilled.
            StName =CmbNameCustomers.Text 
            Custo.ShowDialog()
            If BtnSave.Enabled = True Then
                ' The combo is refilled with the Arabic or the English name column depending on
                ' currentLanguage; for any other language it is left unchanged.
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                End If
                CmbNameCustomers.Text = StName 
                CmbNameCustomers.Focus()
            End If
        Else
            Dim DetailCust As New FrmDetailCustomer
            DetailCust.LoadFromParent(CmbNameCustomers.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text, TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text, Val(TxtCountryID.Text), Val(TxtCityID.Text), Val(TxtTypeIdnitityNo.Text), Nothing)
            ' TSave is the inverse of BtnSave.Enabled.
            If BtnSave.Enabled Then
                DetailCust.TSave = False
            Else
                DetailCust.TSave = True
            End If
            DetailCust.ShowDialog()
            If BtnSave.Enabled Then
                ' The same fields are passed again only when the form is editable, and the
                ' customer combo is then reset to 0.
                DetailCust.SaveToParent(CmbNameCustomers.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text, TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text, TxtCountryID.Text, TxtCityID.Text, TxtTypeIdnitityNo.Text, Nothing)
                CmbNameCustomers.SelectedValue = 0
                CmbNameCustomers.Focus()
            End If
        End If
    End Sub

    Private Sub BtnCashier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnTransfer.Click
        TrasferToInvoice()
    End Sub
    ''' <summary>
    ''' Opens a sales invoice from this quotation unless one already exists or the quotation has
    ''' expired. Errors are shown in a message box.
    ''' </summary>
    Public Function TrasferToInvoice()
        Try
            If TxtID.Text = "" Then
                Exit Try
            End If
            ' Looks up an invoice of FrmValue "9" in this branch and financial year that refers to
            ' TxtInvoiceNo. A result other than "0" is the existing invoice ID, which is then
            ' shown to the user.
            Dim InvID As String = Val(Clsmain.GetEnter10("AllInvoices", "InvoiceID", "BranchID", BranchID, "FinancialID", FinancialID, "FrmValue", "9", "QutationID", TxtInvoiceNo.Text))
            If Not InvID = "0" Then
                MessageBox.Show(Clsmain.GetMsg("QuTrnsfer") & InvID, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Try
            End If
            ' Compares text, not dates: the transfer is refused once today's date formatted as
            ' yyyy/MM/dd sorts after DTEndDate.Text.
            If Format(Now, "yyyy/MM/dd") > DTEndDate.Text Then
                MessageBox.Show(Clsmain.GetMsg("NotQuTrnsfer"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Try
            End If
            ' QuotNo is set to TxtID before FrmSalesInvoices is constructed and shown.
            QuotNo = TxtID.Text
            Dim Ch As New FrmSalesInvoices
            ' A stored width of "0" keeps the form's designed width.
            If Clsmain.GetSizeWForm("Sales") <> "0" Then
                Ch.Width = Clsmain.GetSizeWForm("Sales")
            End If
            Ch.MdiParent = Me.MdiParent
            Ch.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Function
    ''' <summary>
    ''' Works like TrasferToInvoice but checks FrmValue "38" and opens FrmPreparationOrder. It has
    ''' no end-date check, and exceptions are ignored.
    ''' </summary>
    Public Function TrasferToPreparation()
        Try
            If TxtID.Text = "" Then
                Exit Try
            End If
            Dim InvID As String = Val(Clsmain.GetEnter10("AllInvoices", "InvoiceID", "BranchID", BranchID, "FinancialID", FinancialID, "FrmValue", "38", "QutationID", TxtInvoiceNo.Text))
            If Not InvID = "0" Then
                MessageBox.Show(Clsmain.GetMsg("PrTrnsfer") & InvID, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Exit Try
            End If
            QuotNo = TxtID.Text
            Dim Ch As New FrmPreparationOrder
            If Clsmain.GetSizeWForm("Sales") <> "0" Then
                Ch.Width = Clsmain.GetSizeWForm("Sales")
            End If
            Ch.MdiParent = Me.MdiParent
            Ch.Show()
        Catch ex As Exception

        End Try
    End Function

    Private Sub CmbPrice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbPrice.SelectedIndexChanged
        PriceType()
    End Sub

    Private Sub TxtNetItems_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNetItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddItem.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Imports a device file line by line. The dialog's objRe(0) is the file path, objRe(1) the
    ''' warehouse and objRe(2) the field separator.
    ''' </summary>
    Private Sub BtnInventoryDevice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnInventoryDevice.Click
        Dim Chml As New BasicData.FrmDeviceInventory
        Chml.ShowDialog()
        If Chml.objRe(0) <> "" Then
            Using stre As IO.StreamReader = IO.File.OpenText(Chml.objRe(0))
            Dim Stringarr As String()
            Dim readText As String
            Dim cont As Integer = 1
            ' The final ReadLine returns Nothing, which is skipped by the IsNothing check and ends
            ' the loop.
            Do
                readText = stre.ReadLine()
                Try
                    If Not IsNothing(readText) Then
                        Stringarr = readText.Split("" & Chml.objRe(2) & "")
                        ' A one-field line becomes the note. Two fields give item and quantity,
                        ' and three add a price. With a comma separator, "A100,5,12.5" adds item
                        ' A100, quantity 5 and price 12.5.
                        If Stringarr.Length = 1 Then
                            TxtNote.Text = Stringarr(0)
                        Else
                            CmbItemNo.Text = Stringarr(0)
                            ' The item lookup runs before the warehouse, quantity and price are
                            ' set, so these values are applied after it.
                            Call CmbItemNo_Leave(sender, e)
                            CmbWarehoseName.SelectedValue = Chml.objRe(1)
                            TxtQty.Text = Math.Round(Val(Stringarr(1)), 3)
                            If Stringarr.Length = 3 Then
                                TxtPrice.Text = Math.Round(Val(Stringarr(2)), 4)
                            End If
                            Call BtnAddItem_Click(sender, e)
                        End If
                    End If
                Catch ex As Exception
                    ' A failing line is reported with its text, and reading continues with the
                    ' next line.
                    MessageBox.Show(readText & vbNewLine & ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                End Try
            Loop While readText IsNot Nothing
            End Using
        End If
    End Sub


    Private Sub CmbWarehoseName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        ' Refills the batch list for the current item, branch and chosen warehouse.
        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub
    Private Sub CmbNameSalesman_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.GotFocus
        ' Remembers the salesman on entry so SelectedIndexChanged can revert to it.
        SaID = CmbNameSalesman.SelectedValue
    End Sub
    ''' <summary>
    ''' With rows in the grid, a salesman change is undone if any row has warehouse 0. It is also
    ''' undone if the new salesman's HisWarhouse value is not 0.
    ''' </summary>
    Private Sub CmbNameSalesman_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.SelectedIndexChanged
        If BtnSave.Enabled Then
            If DGVINVOICE.Rows.Count > 0 Then
                If GetWareHouseT() Then
                    CmbNameSalesman.SelectedValue = SaID
                Else
                    If Clsmain.MaxAccount("SELECT HisWarhouse FROM SalesManInfo where  BranchID=" & BranchID & " and SalesManCode=" & Val(CmbNameSalesman.SelectedValue) & "") = 0 Then
                    Else
                        CmbNameSalesman.SelectedValue = SaID
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True at the first row whose WarehouseID equals 0, and False otherwise. An exception
    ''' leaves the result as set so far.
    ''' </summary>
    Public Function GetWareHouseT() As Boolean
        GetWareHouseT = False
        Try
            For Each Row As DataGridViewRow In Me.DGVINVOICE.Rows
                If Row.Cells("WarehouseID").Value = 0 Then
                    GetWareHouseT = True
                    Exit Try
                End If
            Next
        Catch ex As Exception

        End Try
    End Function

    Private Sub Label7_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label7.MouseHover
        ' Shows the taxed and untaxed VAT bases from TxtVat1 and TxtVat0, rounded to 2 places.
        ToolTip1.Show(Clsmain.GetMsg("WithTax") & Clsmain.GetDis(Math.Round(Val(TxtVat1.Text), 2)) & vbNewLine & Clsmain.GetMsg("NotWithTax") & Clsmain.GetDis(Math.Round(Val(TxtVat0.Text), 2)), Label7)
    End Sub

    Private Sub Label23_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label23.MouseHover
        ' Same tooltip, but it uses the T1 and T0 fields instead of the text boxes.
        ToolTip1.Show(Clsmain.GetMsg("WithTax") & Clsmain.GetDis(Math.Round(Val(T1), 2)) & vbNewLine & Clsmain.GetMsg("NotWithTax") & Clsmain.GetDis(Math.Round(Val(T0), 2)), Label23)
    End Sub
    Private Sub TxtContractNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtContractNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbPolicy.Focus()
        End Select
    End Sub

    Private Sub TxtRefNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtRefNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Not CmbNameSalesman.Enabled Then
                    CmbItemNo.Focus()
                Else
                    TabControl1.SelectedIndex = 0
                    CmbNameSalesman.Focus()
                End If
        End Select
    End Sub

    Private Sub CmbPolicy_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbPolicy.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
        End Select
    End Sub

    Private Sub BtnAddContract_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAddContract.Click
        Dim Ch As New Purchases.FrmInvoiceContract
        Ch.TypeSave = BtnSave.Enabled
        Ch.ContAll = TxtContractDetail.Text
        Ch.ShowDialog()
        If BtnSave.Enabled Then
            TxtContractDetail.Text = Ch.ContAll
            CmbItemNo.Focus()
        End If
    End Sub

    Private Sub PBS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBS.Click
        Try
            Dim FrmS As New BasicData.FrmSearchItemsAll
            FrmS.GETITEMSNO("", CmbItemNo.Text)
            FrmS.BInAddOnly.Enabled = BtnSave.Enabled
            FrmS.ShowDialog()
            If BtnSave.Enabled = True Then
                If FrmS.TbI.Tables("T").Rows.Count > 0 Then
                    For III1 As Int32 = 0 To FrmS.TbI.Tables("T").Rows.Count - 1
                        CmbItemNo.Text = FrmS.TbI.Tables("T").Rows(III1).Item("ItemIDI").ToString
                        Call CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = FrmS.TbI.Tables("T").Rows(III1).Item("UnitIDI").ToString
                        CmbWarehoseName.SelectedValue = FrmS.TbI.Tables("T").Rows(III1).Item("WarehouseIDI").ToString
                        CmbBatchNo.Text = FrmS.TbI.Tables("T").Rows(III1).Item("BatchNoI").ToString
                        TxtQty.Text = Val(FrmS.TbI.Tables("T").Rows(III1).Item("QtyI").ToString)
                        Call BtnAddItem_Click(sender, e)
                    Next
                Else
                    If FrmS.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbItemNo.Text = FrmS.ItemSearchNo
                        CmbItemName.Text = FrmS.ItemSearchName
                        CmbItemNo.Focus()
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = FrmS.WareSearchNo
                        CmbBatchNo.SelectedValue = FrmS.BacthSearchNo
                    End If
                End If
            Else
                CmbItemNo.Text = FrmS.ItemSearchNo
                SearchAutoItem()
                CmbItemNo.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmbCostCenter_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtRefNo.Focus()
            Case Keys.ControlKey
                Dim Ch As New BasicData.FrmSearchData
                Ch.Frm = "1"
                Ch.ShowDialog()
                If Not Ch.NOR = "0" Then
                    CmbCostCenter.SelectedValue = Ch.NOR
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Reapplies item tax to every row. When ProTax or BranchProTax is 0, every row is zero-rated
    ''' with tax code "Z".
    ''' </summary>
    Public Sub TaxTypeAmount()
        If BtnSave.Enabled = True Then
            For Each Row As DataGridViewRow In Me.DGVINVOICE.Rows
                If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                    Row.Cells("TaxDetails").Value = 0
                    Row.Cells("TaxPerItem").Value = 0
                    Row.Cells("TaxCode").Value = "Z"
                Else
                    Row.Cells("TaxCode").Value = Row.Cells("ItemTaxCode").Value
                    Row.Cells("TaxPerItem").Value = Row.Cells("AmountVan").Value
                    ' Tax is charged on quantity * price less discount. Qty 2, price 50, discount
                    ' 10 and rate 15 give (100 - 10) * 15 * 0.01 = 13.5.
                    Row.Cells("TaxDetails").Value = Math.Round(((Val(Row.Cells("Quantity").Value) * Val(Row.Cells("Price").Value) - Val(Row.Cells("DiscountDetails").Value))) * Val(Row.Cells("TaxPerItem").Value) * 0.01, 4)
                End If
                ' Net still uses the TotalDetails cell, not quantity * price.
                Row.Cells("NetDetails").Value = Math.Round((Val(Row.Cells("TotalDetails").Value) - Val(Row.Cells("DiscountDetails").Value)) + Val(Row.Cells("TaxDetails").Value), 4)
            Next
        End If
        SUMTotal()
    End Sub
    Private Sub TxtSalesmanNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSalesmanNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DTSalesman.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Loads the chosen customer's branches into CmbBranchCustomer and then clears the selection to
    ''' 0. Val turns a non-numeric CustID into 0.
    ''' </summary>
    Public Sub FillCustomerBranch(ByVal CustID As String)
        Dim ds As New DataSet
        Dim str As String
        str = "SELECT ID,PCName,PCName FROM CustomersBranch where  BranchID=" + BranchID + " and CustomerID=" & Val(CustID) & ""
        Call Clsmain.filldataset(CmbBranchCustomer, ds, str, "2")
        CmbBranchCustomer.SelectedValue = 0
    End Sub

    Private Sub CmbBranchCustomer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBranchCustomer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves to the price list if it is enabled, else to the cost center, else to
                ' the reference number.
                If Not CmbPrice.Enabled Then
                    If Not CmbCostCenter.Enabled Then
                        TxtRefNo.Focus()
                    Else
                        CmbCostCenter.Focus()
                    End If
                Else
                    CmbPrice.Focus()
                End If
            Case Keys.ControlKey
                Dim Ch As New BasicData.FrmSearchData
                ' Search mode "7" is limited to the selected customer through CutID.
                Ch.Frm = "7"
                Ch.CutID = CmbNameCustomers.SelectedValue
                Ch.ShowDialog()
                ' The search result is assigned only when it is not "0".
                If Ch.NOR <> "0" Then CmbBranchCustomer.SelectedValue = Ch.NOR
        End Select
    End Sub

    Private Sub DGVINVOICE_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
    Private Sub LblProfit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblProfit.MouseHover
        ' The tooltip is skipped while the profit label is masked as "****".
        If LblProfit.Text <> "****" Then
            ToolTip1.Show(ProfitAllItems, LblProfit)
        End If
    End Sub

    Private Sub TxtBounsQty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBounsQty.Leave
        ' Rounds to 6 decimals, so "1.23456789" becomes 1.234568; text that is not a number
        ' becomes 0 through Val.
        TxtBounsQty.Text = Math.Round(Val(TxtBounsQty.Text), 6)
    End Sub
End Class
