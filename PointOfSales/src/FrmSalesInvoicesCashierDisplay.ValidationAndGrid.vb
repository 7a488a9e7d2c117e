' Validates a cashier invoice before it is saved, computes customer cashback and points, and
' maintains the invoice grid rows. Validations runs the checks in sequence and finishes by
' recalculating totals through SUMTotal. IsValis, IsValisOfferFree and IsValisJoin each look for
' an existing row of one kind in DGVINVOICE and return its index as text, or "" when there is
' none. EditInvoice writes the entry fields into a row given by such an index, ClearText resets
' those fields, and FillData recolours both grids by row kind. These methods share form fields
' such as DeleteROW, TaxPerOld and the loaded customer, year and company objects.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports BasicData.BasicClasses
Imports Purchases.PurClasses
Imports Accounting.AcountClass
Imports BasicData
Imports CrystalDecisions.Shared
Imports System.Drawing.Text
Imports Inventory_Stocks
Partial Public Class FrmSalesInvoicesCashierDisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0 unless a cashback percent is set and the invoice total reaches MinInvoiceDiscount.
    ''' Any other T also returns 0. The return type is unspecified, so the result is an Object.
    ''' Errors are swallowed and leave whatever value was already assigned.
    ''' </summary>
    Public Function GetPointCustomer(ByVal T As String)
        Try
            GetPointCustomer = 0
            If Not Val(TxtDiscountCashBack.Text) = 0 And Val(GetDisNo(TxtTotals.Text)) >= Val(MinInvoiceDiscount) Then
                If T = "Di" Then
                    ' Cashback is taken on net minus tax. For example, net 115, tax 15 and 5% give
                    ' 100 × 5 / 100 = 5.00.
                    GetPointCustomer = Math.Round(((GetDisNo(TxtNet.Text) - GetDisNo(TxtTaxTotal.Text)) * Val(TxtDiscountCashBack.Text)) / 100, 2)
                ElseIf T = "Po" Then
                    GetPointCustomer = Math.Round(((GetDisNo(TxtNet.Text) - GetDisNo(TxtTaxTotal.Text)) * Val(TxtDiscountCashBack.Text)) / 100, 2)
                    ' Points scale the same cashback by PointInvoiceDiscount. For example, 5.00
                    ' with a factor of 10 gives 50.00.
                    GetPointCustomer = Math.Round(Val(GetPointCustomer) * Val(PointInvoiceDiscount), 2)
                End If
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Returns True unless a check fails. The first checks return False at once with focus on the
    ''' field. Later checks (offer, cost centre, mobile) only set False and let the remaining steps
    ''' run.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True

        ' This ElseIf chain reports only the first of its three failures. Credit invoices (index
        ' 1) need a customer, cash invoices (index 0) need a fund. An unparsable date fails
        ' silently, with no message.
        If CmbNameCustomers.SelectedValue = "0" And CmbTypeInvoice.SelectedIndex = 1 Then
            MessageBox.Show(GetMsg("CmbCustomerN"), GetMsg("HeaderRepN"))
            CmbNameCustomers.Focus()
            Return False
        ElseIf CmbFund.Text.Trim = "" And CmbTypeInvoice.SelectedIndex = 0 Then
            MessageBox.Show(GetMsg("CashFundN"), GetMsg("HeaderRepN"))
            CmbFund.Focus()
            Return False
        ElseIf IsDate(DTInvoice.Text) = False Then
            DTInvoice.Focus()
            Return False
        End If
        ' A missing salesman is accepted only when permission 499 is granted.
        If CmbNameSalesman.SelectedValue = 0 Then
            If ClsPer.HasPermission(PermissionString, 499) = False Then
                MessageBox.Show(GetMsg("SelectSalesmanN"), GetMsg("HeaderRepN"))
                CmbNameSalesman.Focus()
                Return False
            End If
        End If
        ' When a customer is loaded, its stored tax number overwrites whatever was typed.
        If ClsCust.CustomerID <> 0 Then
            TxtTaxNo.Text = ClsCust.CustomerTaxNo
        End If
        ' A non-empty tax number must be exactly 15 characters and begin and end with the digit 3.
        ' "300000000000003" passes, while "310000000000002" fails because its last character is
        ' not 3.
        If TxtTaxNo.Text.Trim <> "" Then
            If Not Len(TxtTaxNo.Text.Trim) = 15 Then
                MessageBox.Show(GetMsg("TaxVat15"), GetMsg("HeaderRepN"))
                TxtTaxNo.Focus()
                Return False
            End If
            Dim FT As String = TxtTaxNo.Text.Trim.Substring(0, 1)
            Dim ET As String = TxtTaxNo.Text.Trim.Substring(Len(TxtTaxNo.Text.Trim) - 1, 1)
            ' Val of a non-digit character is 0, so a letter at either end also fails.
            If Not Val(FT) = 3 Or Not Val(ET) = 3 Then
                MessageBox.Show(GetMsg("TaxNoStartEnd"), GetMsg("HeaderRepN"))
                TxtTaxNo.Focus()
                Return False
            End If
        End If
        ' SelectOfferCustomer returning True marks the invoice invalid without a message here, and
        ' the checks continue.
        If SelectOfferCustomer() = True Then
            Validations = False
        End If
        ' When a cost centre is required but none is chosen, the year, certificate and mobile
        ' checks and SUMTotal are all skipped.
        If SelectCostCenterID = "True" And CostCenterPosID = "0" Then
            MessageBox.Show(GetMsg("SelectCostCenter"), GetMsg("HeaderRepN"))
            Validations = False
        Else
            ' Loads the start and end dates of FinancialID, and the invoice date must fall between
            ' them.
            CLsYear.GetFinancialYear(FinancialID)
            If DTInvoice.Text > CLsYear.DateEndYear Or DTInvoice.Text < CLsYear.DateStartYear Then
                MessageBox.Show(GetMsg("DateNotInYearN"), GetMsg("HeaderRepN"))
                DTInvoice.Focus()
                Validations = False
            Else

                ' Loads the settings for BranchID. The certificate window and company data are
                ' checked only when the year's clearance flag is "True" and a production token
                ' exists.
                ClsZCsr.GetSettingZacat(BranchID)
                If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                    If DTInvoice.Text > ClsZCsr.CerExpiredDate Or DTInvoice.Text < ClsZCsr.CerStartedDate Then
                        MessageBox.Show(GetMsg("CsidExpired"), GetMsg("HeaderRepN"))
                        Return False
                    Else
                        ' All nine company fields must be non-empty, otherwise saving is refused.
                        If ClsCom.CompanyName = "" Or ClsCom.CompStreet = "" Or ClsCom.CompBuildingNo = "" Or ClsCom.CompPlotIdNo = "" Or ClsCom.CompCitySubName = "" Or ClsCom.CompCityName = "" Or ClsCom.CompPostalZone = "" Or ClsCom.CompVatNo = "" Or ClsCom.CompCRNNo = "" Then
                            MessageBox.Show(GetMsg("CompanyData") + vbNewLine + GetMsg("AllDataCompany"), GetMsg("HeaderRepN"))
                            CmbNameCustomers.Focus()
                            Return False
                        End If
                    End If
                End If
                ' For cash invoices with mobile entry required, an empty mobile opens ShowCustomer
                ' to collect it. If the number is still empty afterwards, the invoice is invalid.
                If SelectMobile = "True" Then
                    If CmbTypeInvoice.SelectedIndex = 0 Then
                        If TxtMobielNo.Text = "" Then
                            ShowCustomer()
                            If TxtMobielNo.Text = "" Then
                                Validations = False
                            End If
                        End If
                    End If
                End If
                ' Reached even when the offer check has already set the result to False, so totals
                ' are recalculated in that case too.
                SUMTotal()
            End If
        End If
    End Function
    ''' <summary>
    ''' Asks for confirmation, and only a Yes answer discards the current document through
    ''' NEWRECORD.
    ''' </summary>
    Private Sub BTNUNDORECORD()
        If MessageBox.Show(GetMsg("UndoDocNo"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        NEWRECORD()
    End Sub
    Private Sub BtnUndo_Click(sender As System.Object, e As EventArgs)
        BTNUNDORECORD()
    End Sub

    Private Sub BtnExit_Click(sender As System.Object, e As EventArgs) Handles BtnExit.Click
        Close()
    End Sub
    ''' <summary>
    ''' Copies the entry fields into row ROW. When DeleteROW is non-empty, quantity, discount and
    ''' tax are replaced by the entered values. When it is empty, quantity and discount are added to
    ''' the row's existing values and tax is recomputed from the percent. Errors are swallowed, so a
    ''' failure part-way through leaves the earlier cells already changed.
    ''' </summary>
    Public Function EditInvoice(ROW As Integer)
        Try
            DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
            ' A chosen batch is appended to the displayed name after " # ".
            If CmbBatchNo.SelectedValue = "" Then
                DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text
            Else
                DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
            End If
            DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("Price").Value = Math.Round(Val(TxtPrice.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("TaxPerItem").Value = Math.Round(Val(TxtTaxPerItem.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = (Val(TxtQtyFill.Text)).ToString

            DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = Math.Round(Val(TxtCostPrice.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("OtherPrice").Value = Math.Round(Val(TxtPriceSalsman.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("TaxCode").Value = TxtTaxCode.Text
            ' AmountVan keeps the TaxPerOld value, which ClearText resets to 0.
            DGVINVOICE.Rows(ROW).Cells("AmountVan").Value = Val(TaxPerOld)
            If DeleteROW <> "" Then
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = (Val(TxtQty.Text)).ToString
                ' In replace mode the entered tax amount is used as given rather than recomputed
                ' from the percent.
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountItems.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round(Val(TxtTaxItem.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round((Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            Else
                ' Merge example: an existing row with quantity 2, price 10 and discount 1, plus 3
                ' units, 0.5 discount and 15%, gives quantity 5, total 50, discount 1.5, tax 48.5
                ' × 15 × 0.01 = 7.275 and net 55.775.
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) + Val(TxtQty.Text), 3)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(TxtDiscountItems.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)) * Val(TxtTaxPerItem.Text) * 0.01, 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round((Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            End If
            ' Sends the row's new net amount to the customer display, then reloads the join items
            ' for the updated quantity.
            DisplayLEDCustomerWelcome("P", DGVINVOICE.Rows(ROW).Cells("NetDetails").Value)
            loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value), CmbWarehoseName.SelectedValue, "1", CmbBatchNo.SelectedValue)
            Dim colIndex As Integer = 0
            Dim rowIndex As Integer = ROW
            ' Selects column 0 of the same index in both grids. This needs DataGridViewD to have a
            ' row at ROW, otherwise the swallowed exception skips the refresh.
            DGVINVOICE.CurrentCell = DGVINVOICE.Item(colIndex, rowIndex)

            Dim colIndexD As Integer = 0
            Dim rowIndexD As Integer = ROW
            DataGridViewD.CurrentCell = DataGridViewD.Item(colIndexD, rowIndexD)
            DataGridViewD.Refresh()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Resets the entry fields so the next item starts clean. Price, discount and tax fields become
    ''' "0", while quantity, cost and item fields become empty, and serial, notes and the old tax
    ''' value are cleared as well.
    ''' </summary>
    Public Sub ClearText()
        TxtQty.Text = ""
        TxtPrice.Text = "0"
        TxtDiscountItems.Text = "0"
        TxtNetItems.Text = "0"
        TxtTaxItem.Text = "0"
        TxtTaxPerItem.Text = "0"
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        TxtCostPrice.Text = ""
        TxtPriceSalsman.Text = ""
        TxtTaxCode.Text = ""
        SerialNoR = ""
        NotesItemR = ""
        TaxPerOld = 0
    End Sub
    ''' <summary>
    ''' Copies UnitID into the unit combo column and colours rows by kind. Offer rows are light
    ''' green with image 0 in the delete column, product rows are pink, and all others are white. In
    ''' DGVINVOICE the delete image is set only for offer rows.
    ''' </summary>
    Private Sub FillData()
        For Each ROW As DataGridViewRow In DGVINVOICE.Rows
            If ROW.IsNewRow = False Then
                ROW.Cells("CmbUnitD").Value = ROW.Cells("UnitID").Value
                If ROW.Cells("OfferItem").Value <> "0" Then
                    ROW.Cells("Delete").Value = ImageList1.Images(0)
                    ROW.DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    If ROW.Cells("ProductItem").Value <> "0" Then
                        ROW.DefaultCellStyle.BackColor = Color.Pink
                    Else
                        ROW.DefaultCellStyle.BackColor = Color.White
                    End If
                End If
            End If
        Next
        ' The detail grid follows the same rule but always sets the delete image: image 0 for
        ' offer rows and image 1 otherwise.
        For Each ROW As DataGridViewRow In DataGridViewD.Rows
            If ROW.IsNewRow = False Then
                ROW.Cells("CmbUnitDD").Value = ROW.Cells("UnitIDD").Value
                If ROW.Cells("OfferItemD").Value <> "0" Then
                    ROW.DefaultCellStyle.BackColor = Color.LightGreen
                    ROW.Cells("DeleteD").Value = ImageList1.Images(0)
                Else
                    ROW.DefaultCellStyle.BackColor = Color.White
                    ROW.Cells("DeleteD").Value = ImageList1.Images(1)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Finds the first ordinary row (not an offer, not a product, St not "1", SNo "0") with the
    ''' same item, unit, warehouse and batch. Returns its index as text, or "" when none matches or
    ''' an error occurs.
    ''' </summary>
    Public Function IsValis(ByVal It As String, ByVal Un As String, ByVal Wr As String, ByVal Ba As String) As String
        Try
            IsValis = ""
            For Each ROW As DataGridViewRow In DGVINVOICE.Rows
                If ROW.Cells("OfferItem").Value = "0" And ROW.Cells("ProductItem").Value = "0" And ROW.Cells("St").Value <> "1" And ROW.Cells("SNo").Value = "0" Then
                    If ROW.Cells("ItemID").Value = It And ROW.Cells("UnitID").Value = Un And ROW.Cells("WareHouseID").Value = Wr And ROW.Cells("BatchNo").Value = Ba Then
                        IsValis = ROW.Cells("ItemID").RowIndex.ToString
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Considers only offer rows, and they must also match the offer id Off and the ItemSpID given
    ''' in ItSp. Returns "" when none matches.
    ''' </summary>
    Public Function IsValisOfferFree(ByVal It As String, ByVal Un As String, ByVal Wa As String, ByVal Ba As String, ByVal Off As String, ByVal ItSp As String) As String
        Try
            IsValisOfferFree = ""
            For Each ROW As DataGridViewRow In DGVINVOICE.Rows
                If ROW.Cells("OfferItem").Value <> "0" Then
                    If ROW.Cells("ItemID").Value = It And ROW.Cells("UnitID").Value = Un And ROW.Cells("WareHouseID").Value = Wa And ROW.Cells("BatchNo").Value = Ba And ROW.Cells("OfferItem").Value = Off And ROW.Cells("ItemSpID").Value = ItSp Then
                        IsValisOfferFree = ROW.Cells("ItemID").RowIndex.ToString
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Considers only product rows, matching ItemSpID to PrBa, ProductItem to Pr and UnitSpID to
    ''' UnitJoID as well as item, unit, warehouse and batch.
    ''' </summary>
    Public Function IsValisJoin(ByVal It As String, ByVal Un As String, ByVal Wr As String, ByVal Ba As String, ByVal PrBa As String, ByVal Pr As String, ByVal UnitJoID As String) As String
        Try
            IsValisJoin = ""
            For Each ROW As DataGridViewRow In DGVINVOICE.Rows
                If ROW.Cells("ProductItem").Value <> "0" Then
                    If ROW.Cells("ItemID").Value = It And ROW.Cells("UnitID").Value = Un And ROW.Cells("WareHouseID").Value = Wr And ROW.Cells("BatchNo").Value = Ba And ROW.Cells("ItemSpID").Value = PrBa And ROW.Cells("ProductItem").Value = Pr And ROW.Cells("UnitSpID").Value = UnitJoID Then
                        IsValisJoin = ROW.Cells("ItemID").RowIndex.ToString
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception

        End Try
    End Function

End Class
