' Checks a cashier's sales-return invoice before it is saved, and answers questions about the rows
' in the invoice grid DGVINVOICE. Validations runs a fixed chain of checks. At the first failure
' it shows a message, usually focuses the control at fault and returns False; when every check
' passes it calls SUMTotal. The offer checks treat grid rows with a nonzero SNo as priced-offer
' lines and rows with a zero SNo as free-quantity lines, grouped by the St column. The other
' helpers clear the item-entry fields, colour rows by kind, and find or total rows that match on
' item, unit, warehouse and batch.
Imports System.Data.SqlClient
Imports PointOfSale.ClsReportSales
Imports zatca_integration_sdk
Imports SpanAPIWrapper

Partial Public Class FrmReturnSalesInvoicesCashier
    Inherits Form

    ''' <summary>
    ''' Returns 0 when no card number is entered. Otherwise it returns (net minus tax) times
    ''' PointPerDiscount, rounded to two places: net 115, tax 15 and a rate of 0.5 give 50. The
    ''' result is set to 0 before the Try, so an exception also yields 0.
    ''' </summary>
    Function GetPointCustomer()
        Try
            GetPointCustomer = 0
            If TxtCardNo.Text.Trim <> "" Then
                GetPointCustomer = Math.Round((GetDisNo(TxtNet.Text) - GetDisNo(TxtTaxTotal.Text)) * Val(PointPerDiscount), 2)
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' When Enter is pressed on type index 0, focus goes to the cash fund combo if it is enabled,
    ''' else to the item number. Any other index sends focus to the customer combo. On Error Resume
    ''' Next hides any focus error.
    ''' </summary>
    Private Sub CmbTypeInvoice_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        If CmbTypeInvoice.SelectedIndex = 0 Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    If CmbFund.Enabled = True Then
                        CmbFund.Focus()
                    Else
                        CmbItemNo.Focus()
                    End If
            End Select
        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    CmbNameCustomers.Focus()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The order of the checks matters, because only the first failing check's message is shown.
    ''' The date, cost-center and CSID-date checks fail without moving focus.
    ''' </summary>
    Function Validations() As Boolean
        Validations = True
        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(GetMsg("SelectDocNoN"), GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            Validations = False
            Exit Function
        End If
        If Not IsDate(DTInvoice.Text) Then
            DTInvoice.Focus()
            Validations = False
            Exit Function
        End If
        ' A salesman value of 0 is accepted only when the user holds permission 499.
        If CmbNameSalesman.SelectedValue = 0 Then
            If ClsPer.HasPermission(PermissionString, 499) = False Then
                MessageBox.Show(GetMsg("SelectSalesmanN"), GetMsg("HeaderRepN"))
                CmbNameSalesman.Focus()
                Validations = False
                Exit Function
            End If
        End If
        If SelectCostCenterID = "True" And CostCenterPosID = "0" Then
            MessageBox.Show(GetMsg("SelectCostCenter"), GetMsg("HeaderRepN"))
            Validations = False
            Exit Function
        End If
        ' Invoice type index 1 needs a customer, and index 0 needs a cash fund.
        If (CmbNameCustomers.SelectedValue = "0") And CmbTypeInvoice.SelectedIndex = 1 Then
            MessageBox.Show(GetMsg("CmbCustomerN"), GetMsg("HeaderRepN"))
            CmbNameCustomers.Focus()
            Validations = False
            Exit Function
        End If
        If CmbFund.Text.Trim = "" And CmbTypeInvoice.SelectedIndex = 0 Then
            MessageBox.Show(GetMsg("CashFundN"), GetMsg("HeaderRepN"))
            CmbFund.Focus()
            Validations = False
            Exit Function
        End If
        ' When a customer is loaded, its stored tax number replaces whatever was typed, before the
        ' format checks below run.
        If ClsCust.CustomerID <> 0 Then
            TxtTaxNo.Text = ClsCust.CustomerTaxNo
        End If
        ' A blank tax number skips the checks. A non-blank one must be exactly 15 characters and
        ' start and end with 3. Val of a non-digit character gives 0, so a letter at either end
        ' fails.
        If TxtTaxNo.Text.Trim <> "" Then
            If Len(TxtTaxNo.Text.Trim) <> 15 Then
                MessageBox.Show(GetMsg("TaxVat15"), GetMsg("HeaderRepN"))
                TxtTaxNo.Focus()
                Validations = False
                Exit Function
            End If
            Dim FD, SD As String
            FD = TxtTaxNo.Text.Trim.Substring(0, 1)
            SD = TxtTaxNo.Text.Trim.Substring(Len(TxtTaxNo.Text.Trim) - 1, 1)
            If Val(FD) <> 3 Or Val(SD) <> 3 Then
                MessageBox.Show(GetMsg("TaxNoStartEnd"), GetMsg("HeaderRepN"))
                TxtTaxNo.Focus()
                Validations = False
                Exit Function
            End If
        End If
        If CheckOfferQtyPrice() Then
            MessageBox.Show(GetMsg("SpecialOffer"), GetMsg("HeaderRepN"))
            Validations = False
            CmbItemNo.Focus()
            Exit Function
        End If
        If CheckOfferQtyFree() Then
            MessageBox.Show(GetMsg("SpecialOffer"), GetMsg("HeaderRepN"))
            Validations = False
            CmbItemNo.Focus()
            Exit Function
        End If
        ' Loads the current financial year's bounds, and the invoice date must fall between them.
        CLsYear.GetFinancialYear(FinancialID)
        If DTInvoice.Text > CLsYear.DateEndYear Or DTInvoice.Text < CLsYear.DateStartYear Then
            MessageBox.Show(GetMsg("DateNotInYearN"), GetMsg("HeaderRepN"))
            DTInvoice.Focus()
            Validations = False
            Exit Function
        End If
        ' The certificate-date, company-address and buyer checks below run only when the year's
        ' clearance flag is "True" and the branch has a non-empty production onboarding token.
        ClsZCsr.GetSettingZacat(BranchID)
        If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
            If DTInvoice.Text > ClsZCsr.CerExpiredDate Or DTInvoice.Text < ClsZCsr.CerStartedDate Then
                MessageBox.Show(GetMsg("CsidExpired"), GetMsg("HeaderRepN"))
                Validations = False
                Exit Function
            End If
            If ClsCom.CompanyName = "" Or ClsCom.CompStreet = "" Or ClsCom.CompBuildingNo = "" Or ClsCom.CompPlotIdNo = "" Or ClsCom.CompCitySubName = "" Or ClsCom.CompCityName = "" Or ClsCom.CompPostalZone = "" Or ClsCom.CompVatNo = "" Or ClsCom.CompCRNNo = "" Then
                MessageBox.Show(GetMsg("CompanyData") & vbNewLine & GetMsg("AllDataCompany"), GetMsg("HeaderRepN"))
                CmbNameCustomers.Focus()
                Validations = False
                Exit Function
            End If
            ' For the type code "010000", buyer data is required. A saved customer (nonzero value)
            ' is checked through ClsCust fields, while an unsaved one (value 0) is checked through
            ' the address and tax text boxes. In both cases the buyer's VAT number must differ
            ' from the company's.
            If CmbTypeInvoiceVat.SelectedValue = "010000" Then
                If CmbNameCustomers.Text.Trim = "" Then
                    MessageBox.Show(GetMsg("CustomerData") & vbNewLine & GetMsg("CmbCustomerN"), GetMsg("HeaderRepN"))
                    CmbNameCustomers.Focus()
                    Validations = False
                    Exit Function
                End If
                If CmbNameCustomers.SelectedValue <> 0 Then
                    If ClsCust.CustomerAddress = "" Then
                        MessageBox.Show(GetMsg("CustomerData") & vbNewLine & GetMsg("Address"), GetMsg("HeaderRepN"))
                        CmbNameCustomers.Focus()
                        Validations = False
                        Exit Function
                    End If
                    If (ClsCust.CustomerTaxNo = ClsCom.CompVatNo) Then
                        MessageBox.Show(GetMsg("CustomerData") & vbNewLine & GetMsg("SameVatNo"), GetMsg("HeaderRepN"))
                        CmbNameCustomers.Focus()
                        Validations = False
                        Exit Function
                    End If
                    If ClsCust.CustomerTypeCodeNo = "---" Or ClsCust.CustomerIdnNo = "" Then
                        MessageBox.Show(GetMsg("EnterIndentifyCustomer"), GetMsg("HeaderRepN"))
                        CmbNameCustomers.Focus()
                        Validations = False
                        Exit Function
                    End If
                Else
                    If TxtAddress.Text = "" Then
                        MessageBox.Show(GetMsg("Address"), GetMsg("HeaderRepN"))
                        CmbNameCustomers.Focus()
                        Validations = False
                        Exit Function
                    End If
                    If (TxtTaxNo.Text = ClsCom.CompVatNo) Then
                        MessageBox.Show(GetMsg("SameVatNo"), GetMsg("HeaderRepN"))
                        CmbNameCustomers.Focus()
                        Validations = False
                        Exit Function
                    End If
                End If
            End If
        End If
        ' When RetSMS is on, a mobile number must be entered.
        If RetSMS = True And TxtMobileNo.Text.Trim = "" Then
            MessageBox.Show(GetMsg("MobileNoPoint"), GetMsg("HeaderRepN"))
            Validations = False
            TxtMobileNo.Focus()
            Exit Function
        End If
        ' Recalculates totals only after every check has passed.
        SUMTotal()
    End Function
    ''' <summary>
    ''' Returns True if any priced-offer row's group total, from CheckOfferQtyPriceSum, differs from
    ''' that row's required bundle size in QuantityS.
    ''' </summary>
    Function CheckOfferQtyPrice() As Boolean
        CheckOfferQtyPrice = False
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Val(row.Cells("SNo").Value) <> 0 Then
                If row.Cells("St").Value <> "" Then
                    If Val(CheckOfferQtyPriceSum(row.Cells("St").Value)) <> Val(row.Cells("QuantityS").Value) Then
                        CheckOfferQtyPrice = True
                    End If
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Looks only at free-quantity rows that are not offer items (OfferItem "0"). It flags the
    ''' invoice when the ratio from CheckOfferQtySumFree is below the row's QuantityS.
    ''' </summary>
    Function CheckOfferQtyFree() As Boolean
        CheckOfferQtyFree = False
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Val(row.Cells("SNo").Value) = 0 Then
                If row.Cells("St").Value <> "" And row.Cells("OfferItem").Value = "0" Then
                    Dim SUMType As String
                    SUMType = Val(CheckOfferQtySumFree(row.Cells("St").Value, row.Cells("Quantity").Value, row.Cells("ItemID").Value))
                    If Val(SUMType) < Val(row.Cells("QuantityS").Value) Then
                        CheckOfferQtyFree = True
                    End If
                End If
            End If
        Next
    End Function
    ''' <summary>
    ''' Builds a group total for the St value Ty over the priced-offer rows. A row at or below
    ''' QuantityS adds its Quantity to the total. A larger row replaces the total: with QuantityS
    ''' equal to the bundle size if Quantity is an exact multiple, else with -1. With QuantityS 3,
    ''' Quantity 6 gives 6-floor(6/3)*3=0, so the total becomes 3, a match. Quantity 7 leaves a
    ''' remainder of 1, giving -1, a mismatch. Rows of 1 and 2 add up to 3, a match.
    ''' </summary>
    Function CheckOfferQtyPriceSum(Ty As String)
        Dim Sum As String = "0"
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Val(row.Cells("SNo").Value) <> 0 Then
                If row.Cells("St").Value = Ty Then
                    If Val(row.Cells("Quantity").Value) > Val(row.Cells("QuantityS").Value) Then
                        Sum = Math.Floor(Val(row.Cells("Quantity").Value / row.Cells("QuantityS").Value)) * Val(row.Cells("QuantityS").Value)
                        Sum = Val(row.Cells("Quantity").Value) - Val(Sum)
                        If Val(Sum) = 0 Then
                            Sum = Val(row.Cells("QuantityS").Value)
                        Else
                            Sum = -1
                        End If
                    Else
                        Sum = Val(Sum) + Val(row.Cells("Quantity").Value)
                    End If
                End If
            End If
        Next
        CheckOfferQtyPriceSum = Val(Sum)
    End Function
    ''' <summary>
    ''' Finds the first free-quantity offer row (OfferItem not "0") in group Ty and returns QtyR
    ''' divided by that row's Quantity. A returned quantity of 10 against an offer row of 2 gives 5,
    ''' and a QuantityS of 6 would then be flagged. It returns "0" when no offer row exists.
    ''' </summary>
    Function CheckOfferQtySumFree(Ty As String, QtyR As String, ItemNo As String)
        Dim Sum As String = "0"
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Val(row.Cells("SNo").Value) = 0 Then
                If row.Cells("St").Value = Ty And row.Cells("OfferItem").Value <> "0" Then
                    Sum = Val(QtyR) / Val(row.Cells("Quantity").Value)
                    Exit For
                End If
            End If
        Next
        CheckOfferQtySumFree = Sum
    End Function
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Resets the item-entry boxes and the per-item state (serial, notes, employee, previous tax
    ''' rate), so the next item starts from defaults.
    ''' </summary>
    Sub ClearText()
        TxtQty.Text = ""
        TxtPrice.Text = "0"
        TxtDiscountItems.Text = "0"
        TxtNetItems.Text = "0"
        TxtTaxItem.Text = ""
        TxtTaxPerItem.Text = ""
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        TxtCostPrice.Text = ""
        TxtPriceSalsman.Text = ""
        TxtTaxCode.Text = ""
        SerialNoR = ""
        NotesItemR = ""
        EmpID = 0
        TaxPerOld = 0
    End Sub
    ''' <summary>
    ''' Copies the stored unit and warehouse IDs into the combo columns so they show the saved
    ''' choices. Offer rows get the delete image and turn light green, product rows turn pink, and
    ''' all other rows turn white. The new-row placeholder is skipped.
    ''' </summary>
    Private Sub FillData()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If row.IsNewRow = False Then
                row.Cells("CmbUnitD").Value = row.Cells("UnitID").Value
                row.Cells("CmbWare").Value = row.Cells("WarehouseID").Value
                If row.Cells("OfferItem").Value <> "0" Then
                    row.Cells("Delete").Value = ImageList1.Images(0)
                    row.DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    If row.Cells("ProductItem").Value <> "0" Then
                        row.DefaultCellStyle.BackColor = Color.Pink
                    Else
                        row.DefaultCellStyle.BackColor = Color.White
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns, as a string, the index of the first row matching all six keys, or "" when none
    ''' match. Exceptions are swallowed, which also gives "".
    ''' </summary>
    Function IsValis(It As String, Un As String, Wa As String, Ba As String, Off As String, Pr As String)
        Try
            IsValis = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ItemID").Value = It And row.Cells("UnitID").Value = Un And row.Cells("WareHouseID").Value = Wa And row.Cells("BatchNo").Value = Ba And row.Cells("OfferItem").Value = Off And row.Cells("ProductItem").Value = Pr Then
                    IsValis = row.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Totals Quantity times QuantityFull over the rows that match the item, warehouse, unit, batch
    ''' and product keys, skipping the row whose index equals DeleteROW. Rows of 2 x 12 and 1 x 1
    ''' give 25.
    ''' </summary>
    Function SumQty(It As String, Wa As String, Un As String, Ba As String, ItemJoID As String)
        Try
            SumQty = 0
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If DeleteROW <> row.Cells("ItemID").RowIndex.ToString Then
                    If row.Cells("ItemID").Value = It And row.Cells("WareHouseID").Value = Wa And row.Cells("UnitID").Value = Un And row.Cells("BatchNo").Value = Ba And row.Cells("ProductItem").Value = ItemJoID Then
                        SumQty = ((Val(row.Cells("Quantity").Value) * Val(row.Cells("QuantityFull").Value)) + Val(SumQty))
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Adds up the Quantity of non-offer rows that match item, unit, warehouse and batch. It stays
    ''' "" when no row matches, so callers see an empty string rather than 0.
    ''' </summary>
    Function SumQtyOfferFree(It As String, Un As String, Wr As String, Ba As String) As String
        Try
            SumQtyOfferFree = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("OfferItem").Value = "0" Then
                    If row.Cells("ItemID").Value = It And row.Cells("UnitID").Value = Un And row.Cells("WareHouseID").Value = Wr And row.Cells("BatchNo").Value = Ba Then
                        SumQtyOfferFree = Val(row.Cells("Quantity").Value) + Val(SumQtyOfferFree)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
End Class
