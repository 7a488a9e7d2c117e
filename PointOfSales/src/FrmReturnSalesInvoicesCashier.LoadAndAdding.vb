Imports Classes

Partial Public Class FrmReturnSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Accepts a plain amount or a percentage ending in "%". With price 20, quantity 3 and "10%",
    ''' the discount becomes 60 * 0.10 = 6. A plain amount is only rounded to four places.
    ''' </summary>
    Public Sub ShowAmountPercent(ByVal S As String)
        Try
            ' Only the presence of "%" picks the mode. "10%" and "10 %" both work, since the sign
            ' is removed and the rest trimmed before Val.
            Dim Amount As Boolean = S.Contains("%")
            Dim NetAmount As String
            ' The gross amount is built before the discount is known, so the percentage always
            ' applies to price times quantity as they stand on leaving the box.
            NetAmount = Val(TxtPrice.Text) * Val(TxtQty.Text)
            If Amount = True Then
                Dim Resultdiscount As String = S.Replace("%", "").Trim()
                TxtDiscountItems.Text = Math.Round(Val(NetAmount) * (Val(Resultdiscount) * 0.01), 4)
            Else
                ' This branch does not read S. It rounds TxtDiscountItems itself, which matches S
                ' only when the caller passes that box's text, as TxtDiscountItems_Leave does.
                TxtDiscountItems.Text = Math.Round(Val(TxtDiscountItems.Text), 4)
            End If
        Catch ex As Exception
        End Try
    End Sub
#Region "TxtQty_Leave"
    Private Sub TxtQty_Leave(sender As Object, e As EventArgs) Handles TxtQty.Leave
        ' Quantity keeps six decimals, while price and discount are kept to four.
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
        ' With no original invoice number the discount is forced to 0. It is only taken from the
        ' invoice when one is linked.
        If TxtInvoiceSalesNo.Text = "" Then
            TxtDiscountItems.Text = 0
        Else
            ' The GetPriceReturn value is applied as a percentage of quantity times price: 10 with
            ' quantity 3 and price 5 gives 1.5.
            TxtDiscountItems.Text = Math.Round(Val(Clsmain.GetPriceReturn(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, BranchID, TxtInvoiceSalesNo.Text, FinancialID, "9", "DR")) * (Val(TxtQty.Text) * Val(TxtPrice.Text) * 0.01), 4)
        End If
    End Sub
#End Region

#Region "TxtPrice_Leave"
    Private Sub TxtPrice_Leave(sender As Object, e As EventArgs) Handles TxtPrice.Leave
        ' Val turns non-numeric text into 0, so a bad price becomes 0 rather than an error.
        TxtPrice.Text = Math.Round(Val(TxtPrice.Text), 4)
    End Sub

#End Region

#Region "TxtDiscountItems_Leave"
    Private Sub TxtDiscountItems_Leave(sender As Object, e As EventArgs) Handles TxtDiscountItems.Leave
        ' Leaving the box turns a typed percentage into an amount. TxtQty_TextChanged can then
        ' read a plain number.
        ShowAmountPercent(TxtDiscountItems.Text)
    End Sub
#End Region
#Region "TxtQty_TextChanged"
    Private Sub TxtQty_TextChanged(sender As Object, e As EventArgs) Handles TxtQty.TextChanged
        ' This runs on every change to the quantity text, including changes made in code. Line tax
        ' and net therefore follow each keystroke.
        Try
            ' Tax rates above 100 are reset to 0 before totals are worked out.
            If Val(TxtTaxPerItem.Text) > 100 Then
                TxtTaxPerItem.Text = "0"
                TxtTaxPerItem.Focus()
            End If
            Dim Net As String
            ' The net is held as a string and read back through Val, like the other amounts here.
            Net = Val(TxtPrice.Text) * Val(TxtQty.Text)
            Dim StrDisc As String = TxtDiscountItems.Text
            Dim Amount As Boolean = StrDisc.Contains("%")
            If Amount = True Then
                Dim Resultdiscount As String = StrDisc.Replace("%", "").Trim()
                ' The percentage is converted only in a local copy. The discount box keeps its "%"
                ' text until it is left.
                StrDisc = Val(Net) * (Val(Resultdiscount) * 0.01)
            End If
            ' Tax is charged after discount, and net reads back the rounded tax. Net 60, discount
            ' 6, rate 15 gives tax 8.1 and net 62.1.
            TxtTaxItem.Text = Math.Round((Val(Net) - Val(StrDisc)) * (Val(TxtTaxPerItem.Text) * 0.01), 4)
            TxtNetItems.Text = Math.Round(Val(Net) - Val(StrDisc) + Val(TxtTaxItem.Text), 4)
        Catch ex As Exception
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Fills the lookup combos and the print header in the current language, then reads the system
    ''' settings and the branch's salesmen and customers.
    ''' </summary>
    Private Sub FrmReturnSalesInvoicesCashier_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblBrCode.Text = BranchCodeNo
        ClsCom.GetCompanyInfo(BranchID)
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOXIN10("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", "2", CmbFund)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatArb", "TypeInvoiceCode", CmbTypeInvoiceVat)
            ' NameComPrint is the multi-line header passed as report parameter Per1 by BTNPRINTED.
            NameComPrint = ClsCom.CompNameArb + vbNewLine + (ClsCom.ComBranchNameArb) + vbNewLine + (ClsCom.ComBranchAddress) + vbNewLine + "رقم السجل الضريبي : " + ClsCom.CompVatNo
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOXIN10("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", "2", CmbFund)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatEng", "TypeInvoiceCode", CmbTypeInvoiceVat)
            NameComPrint = ClsCom.CompNameEng + vbNewLine + ClsCom.ComBranchNameEng + vbNewLine + ClsCom.ComBranchAddress + vbNewLine + "VAT No : " + ClsCom.CompVatNo
        End If
        ' BranchProTax becomes 0 only when the lookup returns the string "false". Any other
        ' result, including empty, gives 1. FillUnitPrice multiplies it into each item's tax rate.
        If Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", BranchID) = "false" Then BranchProTax = 0 Else BranchProTax = 1
        Using Con As New SqlClient.SqlConnection(SqlConstring)
            Con.Open()
            Using cm As New SqlClient.SqlCommand("SELECT * FROM SettingSystem", Con)
                Using dr As SqlClient.SqlDataReader = cm.ExecuteReader()
                    ' Only the first SettingSystem row is read. With no rows, the setting fields
                    ' keep the values they already had.
                    If dr.Read Then
                        Price3 = dr("PriceDeci").ToString
                        ' Price3D is the text length of PriceDeci minus 2. For "0.000" that is 5 -
                        ' 2 = 3.
                        Price3D = Val(Len(Price3)) - 2
                        PriceSalesman = dr("SalesmanPrice").ToString
                        ' BarCodeAdd decides whether item lookups add the line at once.
                        BarCodeAdd = dr("BarcodeInvoice").ToString
                        PrintInvoice = dr("ChSelectPrint").ToString
                        ' A return needs the customer's mobile when RerturnInvoiceMobile is on.
                        RetSMS = dr("RerturnInvoiceMobile").ToString
                        SelectCostCenterID = dr("ChCostCenter").ToString
                        ZacatApprovedInvoice = dr("ZacatApproved").ToString
                        ' Val makes a blank or non-numeric setting 0.
                        ZacatApprovedTypeInvoice = Val(dr("ZacatTypeApproved").ToString)
                    End If
                End Using
            End Using
        End Using
        Dim Ds3 As New DataSet
        ' Only this branch's salesmen with HisWarhouse = 0 are listed.
        Clsmain.filldataset(CmbNameSalesman, Ds3, "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where  BranchID=" & BranchID & " and HisWarhouse=0", "2")
        CmbNameSalesman.SelectedValue = 0
        Dim DsCust As New DataSet
        ' Only this branch's customers with FrmValueCust = 0 are listed.
        Clsmain.filldataset(CmbNameCustomers, DsCust, "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where  BranchID=" & BranchID & " and FrmValueCust=0", "4")
        CmbNameCustomers.SelectedValue = 0
    End Sub

    Private Sub FrmReturnSalesInvoicesCashier_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The permission string must be loaded before any HasPermission call of this form.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        ' NEWRECORD runs on Shown, after Load has filled the combos it resets.
        NEWRECORD()
    End Sub

    Private Sub FrmReturnSalesInvoicesCashier_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A return with unsaved lines closes only after a confirmation.
        If BtnSave.Enabled = True AndAlso DGVINVOICE.Rows.Count > 0 Then
            If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then e.Cancel = True
        End If
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' SaveRecord runs only when Validations returns True.
        If Validations() = True Then SaveRecord()
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        NEWRECORD()
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub

    ''' <summary>
    ''' Resets the form to an empty return: fields, linked invoice, grid, next number, date and
    ''' buttons. Errors are swallowed, so a failure partway leaves the reset incomplete.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            ClearText()
            TxtID.Text = ""
            TxtInvoiceSalesNo.Text = ""
            SalesInvoicePreparationID = 0
            ' Reloading with "0" empties the grid of lines from any previous invoice.
            FillGridAdjuReturn("0")
            ' The next number is taken within FrmValue 10, branch and financial year.
            ' ReturnInvoice uses the same scope when it looks for an existing return.
            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 10, "BranchID", BranchID, "FinancialID", FinancialID)
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            TxtTime.Text = Format(Now, "HH:mm")
            CmbTypeInvoice.SelectedIndex = 0
            ' Setting SelectedIndex to 0 on an empty combo throws, so the count is checked first.
            If CmbTypePay.Items.Count > 0 Then CmbTypePay.SelectedIndex = 0
            CmbNameCustomers.SelectedValue = 0
            TxtCardNo.Text = ""
            BtnAdd.Visible = False
            BtnFav.Visible = True
            TxtInvoiceSalesNo.Enabled = True
            ' Save and Delete follow the grid that was just reloaded.
            DeletePermission()
            GetDeflutCustomer()
            ' The footer totals are recomputed from the now empty grid.
            SUMTotal()
            TxtInvoiceSalesNo.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BTNENABLEDTRUE()
        ' After a save the return is shown read only until a new one is started.
        BtnAdd.Visible = True
        BtnFav.Visible = False
        BtnDelete.Enabled = False
        BtnSave.Enabled = False
        TxtInvoiceSalesNo.Enabled = False
    End Sub

    ''' <summary>
    ''' Save and Delete are enabled only while the grid has rows. This is called after lines are
    ''' added and after an invoice is loaded.
    ''' </summary>
    Public Sub DeletePermission()
        If DGVINVOICE.Rows.Count > 0 Then
            BtnSave.Enabled = True
            BtnDelete.Enabled = True
        Else
            BtnSave.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every footer total from the grid rows, so the grid stays the only source of the
    ''' totals. Each sum is kept as text and added up through Val.
    ''' </summary>
    Private Sub SUMTotal()
        TxtTotals.Text = "0"
        TxtDiscountAmount.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtNet.Text = "0"
        TxtQtyTotal.Text = "0"
        TxtVat0.Text = "0"
        TxtVat1.Text = "0"
        T0 = "0"
        T1 = "0"
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            TxtTotals.Text = Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value) + Val(TxtTotals.Text)
            TxtDiscountAmount.Text = Val(row.Cells("DiscountDetails").Value) + Val(TxtDiscountAmount.Text)
            TxtTaxTotal.Text = Val(row.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            TxtNet.Text = Val(row.Cells("NetDetails").Value) + Val(TxtNet.Text)
            TxtQtyTotal.Text = Val(row.Cells("Quantity").Value) + Val(TxtQtyTotal.Text)
            ' Rows are split by whether their tax rate is 0. T0 and T1 hold the amount after
            ' discount, while TxtVat0 and TxtVat1 hold the gross amount.
            If Val(row.Cells("TaxPerItem").Value) = 0 Then
                T0 = Val(T0) + Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value) - Val(row.Cells("DiscountDetails").Value)
                TxtVat0.Text = Val(TxtVat0.Text) + Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value)
            Else
                T1 = Val(T1) + Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value) - Val(row.Cells("DiscountDetails").Value)
                TxtVat1.Text = Val(TxtVat1.Text) + Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value)
            End If
        Next
        ' The discount percent is taken over the gross total, e.g. 6 on 60 = 10.
        If Val(TxtTotals.Text) = 0 Then TxtDiscountPer.Text = 0 Else TxtDiscountPer.Text = Math.Round(Val(TxtDiscountAmount.Text) * 100 / Val(TxtTotals.Text), 2)
        ' The tax percent is taken over the taxable amount after discount, e.g. 8.1 over 54 =
        ' 15.0. A zero T1 gives 0 instead of dividing.
        If Val(T1) = 0 Then TxtTaxPer.Text = 0 Else TxtTaxPer.Text = Math.Round(Val(TxtTaxTotal.Text) * 100 / Val(T1), 1)
        TxtQtyTotal.Text = GetDis(Math.Round(Val(TxtQtyTotal.Text), 2))
        TxtTotals.Text = GetDis(Math.Round(Val(TxtTotals.Text), 2))
        TxtDiscountAmount.Text = Math.Round(Val(TxtDiscountAmount.Text), 2)
        TxtTaxTotal.Text = GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))
        TxtNet.Text = GetDis(Math.Round(Val(TxtNet.Text), 2))
    End Sub

    Private Sub CmbUnitName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        ' Changing the unit reloads price, cost, stock quantity and tax for that unit.
        FillUnitPrice()
    End Sub

    Public Sub FillUnitPrice()
        ' The call fills ClsItem's fields, which the following lines read back. It must therefore
        ' run first.
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, PriceSalesman)
        TxtQtyFill.Text = Val(ClsItem.ItemQtyFill)
        TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesPrics), 4)
        TxtCostPrice.Text = Math.Round(Val(ClsItem.ItemCostPrice), 4)
        TxtTaxCode.Text = ClsItem.ItemTaxCode
        ' TaxPerOld keeps the item's own rate before the global and branch factors. BtnAddItems
        ' stores it in AmountVan.
        TaxPerOld = Val(ClsItem.ItemTaxPer)
        TxtPriceSalsman.Text = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
        ' The effective rate is the item rate times ProTax times BranchProTax. For example, 15 × 1
        ' × 0 = 0 on a non-taxable branch.
        TxtTaxPerItem.Text = (Val(ClsItem.ItemTaxPer) * Val(ProTax) * Val(BranchProTax))
        ' The warehouse choice is reapplied after each price refresh.
        ApplyReturnWarehouseToCombo()
    End Sub

    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        BtnAddItems()
    End Sub

    ''' <summary>
    ''' Adds the item in the entry fields as a return line, or adds its quantity to the line of
    ''' the same item, unit, warehouse and batch.
    ''' </summary>
    Public Sub BtnAddItems()
        ' The checks run in a fixed order, and the first failure shows its message, focuses the
        ' field and stops.
        If CmbItemNo.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            Exit Sub
        End If
        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQty.Focus()
            Exit Sub
        End If
        If GetComboUnitValue() = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            CmbUnitName.Focus()
            Exit Sub
        End If
        ' An unselected warehouse gives "", which Val turns into 0, so it fails here like
        ' warehouse 0.
        If Val(GetComboWarehouseValue()) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            Exit Sub
        End If
        ' More than the invoice still holds for return is refused with its message.
        If CheckQty() = True Then Exit Sub
        ' IsValis returns the index of a matching row as text, or "" when none matches.
        Dim Ix As String = IsValis(CmbItemNo.Text, GetComboUnitValue(), GetComboWarehouseValue(), GetComboBatchValue(), "0", "0")
        Dim Qty As Double = Val(TxtQty.Text)
        Dim R As DataRow
        ' Only a new row gets the descriptive fields. A merged row keeps its original cost, tax
        ' code, serial, notes and employee.
        If Ix = "" Then
            R = TbD.NewRow
            R("ItemID") = CmbItemNo.Text
            R("CmbItemNameD") = If(GetComboBatchValue() = "", CmbItemName.Text, CmbItemName.Text & " # " & GetComboBatchValue())
            R("UnitID") = GetComboUnitValue()
            R("WarehouseID") = Val(GetComboWarehouseValue())
            R("BatchNo") = GetComboBatchValue()
            R("QuantityBouns") = 0
            R("QuantityFull") = Val(TxtQtyFill.Text)
            R("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
            R("OtherPrice") = Math.Round(Val(TxtPriceSalsman.Text), 4)
            R("OfferItem") = 0
            R("ProductItem") = 0
            R("SerialNo") = SerialNoR
            R("NotesItem") = NotesItemR
            R("EmployeeID") = EmpID
            R("ItemSpID") = ""
            R("SNo") = 0
            R("QuantityS") = 0
            R("PriceS") = 0
            R("St") = "0"
            R("TaxCode") = TxtTaxCode.Text
            R("AmountVan") = Val(TaxPerOld)
        Else
            R = TbD.Rows(CInt(Ix))
            ' Quantities are merged, e.g. an existing 2 plus an entered 3 gives 5.
            Qty += Val(R("Quantity").ToString)
        End If
        ' Price, discount and tax rate come from the entry fields and replace the row's values.
        ' The discount is not added to the old one.
        Dim Price As Double = Math.Round(Val(TxtPrice.Text), 4)
        Dim Disc As Double = Math.Round(Val(TxtDiscountItems.Text), 4)
        ' Tax is worked out on the merged quantity after discount. Qty 5, price 10, discount 5 and
        ' rate 15 give (50 - 5) × 0.15 = 6.75, and the net is 51.75.
        Dim Tax As Double = Math.Round((Qty * Price - Disc) * Val(TxtTaxPerItem.Text) / 100, 4)
        R("Quantity") = Qty
        R("Price") = Price
        R("TotalDetails") = Math.Round(Qty * Price, 4)
        R("DiscountDetails") = Disc
        R("TaxPerItem") = Val(TxtTaxPerItem.Text)
        R("TaxDetails") = Tax
        R("NetDetails") = Math.Round(Qty * Price - Disc + Tax, 4)
        ' Only a new row is added. A merged row was changed in place.
        If Ix = "" Then TbD.Rows.Add(R)
        DGVINVOICE.DataSource = TbD
        ' Totals are summed after the row is written, and the entry fields are cleared only after
        ' their values have been used.
        FillData()
        SUMTotal()
        ClearText()
        DeletePermission()
        CmbItemNo.Focus()
    End Sub

    Function GetComboUnitValue() As String
        ' These helpers return "" instead of failing when a combo has no selection.
        If CmbUnitName.SelectedValue Is Nothing Then Return ""
        Return CmbUnitName.SelectedValue.ToString
    End Function

    Function GetComboWarehouseValue() As String
        If CmbWarehoseName.SelectedValue Is Nothing Then Return ""
        Return CmbWarehoseName.SelectedValue.ToString
    End Function

    Function GetComboBatchValue() As String
        If CmbBatchNo.SelectedValue Is Nothing Then Return ""
        Return CmbBatchNo.SelectedValue.ToString
    End Function

    ''' <summary>
    ''' True when the chosen salesman sells from his own warehouse; then the warehouse is not
    ''' changed from the invoice or the user's default.
    ''' </summary>
    Function SalesmanUsesOwnWarehouse() As Boolean
        Try
            ' Any nonzero result counts as selling from the salesman's own warehouse. Any error
            ' gives False.
            Return Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) <> 0
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Prints the saved return (lines and company data) on the cashier printer.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim DSReport As DSReport = New DSReport
            Using ConnAr = New SqlClient.SqlConnection(SqlConstring)
                ' The lines are chosen by TxtID, so it must hold the saved return's code. The
                ' branch is joined into the SQL text, while the code goes in as a parameter.
                Dim Ad As New SqlClient.SqlDataAdapter("Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=" & BranchID, ConnAr)
                Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                ' Fill opens and closes the connection itself when it is closed.
                Ad.Fill(DSReport, "ViewAllInvoice_InvoiceDetails")
                Dim AdC As New SqlClient.SqlDataAdapter("SELECT * FROM ViewCompanyData", ConnAr)
                AdC.Fill(DSReport, "ViewCompanyData")
            End Using
            ' Any language other than "en-Us" prints the Arabic layout.
            If currentLanguage = "en-Us" Then
                Report.Load(Application.StartupPath & "\SalesInvoicesReturnCashEng.rpt")
            Else
                Report.Load(Application.StartupPath & "\SalesInvoicesReturnCash.rpt")
            End If
            Report.SetDataSource(DSReport)
            paramFields = Report.DataDefinition.ParameterFields
            SetParameter(paramFields, "Per", 0)
            SetParameter(paramFields, "Per1", NameComPrint)
            ' The footer text and the printer name are read from registry values under the
            ' application name.
            SetParameter(paramFields, "Per2", GetRegValue(GetApplicationName, "CashierFooter"))
            Report.PrintOptions.NoPrinter = False
            Report.PrintOptions.PrinterName = GetRegValue(GetApplicationName, "printcashier")
            ' Prints one collated copy. Start and end pages of 0 print all pages.
            Report.PrintToPrinter(1, True, 0, 0)
        Catch ex As Exception
            ' Any failure while loading or printing is shown as the exception's message.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function

End Class
