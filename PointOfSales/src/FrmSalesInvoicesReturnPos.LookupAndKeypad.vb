' Handles item entry on the sales-return point-of-sale form: an item is found by ID, name, unit
' barcode or scale barcode, then its units, warehouse, quantity and price are loaded before it is
' optionally added at once. CmbItemNo_Leave tries the ID, then the unit-barcode lookups, and hands
' any unmatched text to GetItemWeight. GetItemWeight splits a scale barcode into code, price and
' weight parts using shared position settings, and writes the results to form-level fields and
' boxes. The file also has the on-screen quantity keypad, the customer details dialog, the
' discount-percent calculation, paged panel scrolling and the loyalty-points figure.
Imports Classes

Partial Public Class FrmSalesInvoicesReturnPos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each configured position (POSFlag, PosCode, TotalPriceCategory, Weight, CheckDigit) is a
    ''' character count from the barcode start, and a "." is placed after that character so Split
    ''' can cut the parts. Example: "2101234500150" with POSFlag=2, PosCode=7, TotalPriceCategory=12
    ''' becomes "21.01234.50015.0", giving flag "21", item code "01234", price part "50015" and "0"
    ''' in WeightValue. Only one dot is added when two settings share a position, because the checks
    ''' are an ElseIf chain.
    ''' </summary>
    Public Sub GetItemWeight(ByVal BarCode As String)
        Try
            Dim str As String = ""
            WeightValue = 0
            Dim index As Integer = 0
            Dim counter As Integer = BarCode.Length
            For index = 1 To counter
                str &= (BarCode(index - 1))
                If index = Val(POSFlag) And Val(POSFlag) > 0 Then
                    str &= "."

                ElseIf index = Val(PosCode) And Val(PosCode) > 0 Then
                    str &= "."

                ElseIf index = Val(TotalPriceCategory) And Val(TotalPriceCategory) > 0 Then
                    str &= "."

                ElseIf index = Val(Weight) And Val(Weight) > 0 Then
                    str &= "."

                ElseIf index = Val(CheckDigit) And Val(CheckDigit) > 0 Then
                    str &= "."

                End If
            Next
            ' Reset before the split so a barcode with too few parts leaves no price from an
            ' earlier scan.
            TotalPriceCategoryValue = 0
            Dim deliminator As Char = "."
            Dim words As String() = str.Split(deliminator)
            ' Segments are taken in order. When a flag position is set, the first segment is the
            ' flag and is skipped; the next is the item code, then the embedded price or weight digits.
            Dim FlagShift As Integer = If(Val(POSFlag) > 0, 1, 0)
            If words.Length > FlagShift Then PosCodeValue = words(FlagShift)
            If words.Length > 1 + FlagShift Then TotalPriceCategoryValue = words(1 + FlagShift)
            If words.Length > 2 + FlagShift Then WeightValue = words(2 + FlagShift)
            If words.Length > 3 + FlagShift Then CheckDigitValue = words(3 + FlagShift)
            CmbItemNo.Text = PosCodeValue
            Dim ItemName As String = ""
            If currentLanguage = "ar-Sa" Then
                ItemName = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
            ElseIf currentLanguage = "en-Us" Then
                ItemName = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
            End If
            ' An unknown item code clears both boxes and returns focus so the cashier can scan
            ' again.
            If ItemName = "" Then
                PlayBackgroundSoundFile()
                MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
                CmbItemNo.Text = ""
                CmbItemName.Text = ""
                CmbItemNo.Focus()
            Else
                CmbItemName.Text = ItemName
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                End If
                'LOAD WARHOUSE
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If
                FillUnitPrice()
                Dim Pr
                Dim StrSS As String = ""
                ' Price-embedded barcode: the first three digits are whole units and the next two
                ' are decimals, so "50015" becomes "500.15". The quantity is that amount divided
                ' by the unit price. When WeightTax is "True", the price includes tax first, e.g.
                ' 100 at 15% gives 115 and a quantity of 500.15 / 115 = 4.3491.
                If Val(TotalPriceCategory) > 0 Then
                    StrSS = TotalPriceCategoryValue.Substring(0, 3)
                    StrSS += "." & TotalPriceCategoryValue.Substring(3, StrSS.Length - 1)
                    TotalPriceCategoryValue = StrSS

                    WeightValue = "0"
                    If WeightTax = "True" Then
                        Pr = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                        Pr = Math.Round(Val(Pr) + (Val(Pr) * Val(TxtTaxPerItem.Text) * 0.01), 4)
                    Else
                        Pr = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                    End If
                    If Pr > 0 Then
                        WeightValue = TotalPriceCategoryValue / Pr
                    End If
                    If Val(WeightValue) > 0 Then
                        TxtQty.Text = Math.Round(Val(WeightValue), 4)
                    Else
                        TxtQty.Text = 1
                    End If
                    ' With tax-inclusive pricing the line total is fixed to the scanned amount.
                    ' The tax share is backed out of it (500.15 - 500.15 / 1.15 = 65.237), and the
                    ' net with discount added back is divided by the quantity, giving about 100
                    ' per unit in the example above.
                    If WeightTax = "True" Then
                        TxtNetItems.Text = TotalPriceCategoryValue
                        If Val(TxtQty.Text) > 0 Then

                            Dim TxtTaxPerItemValue As String = Math.Round(Val(TxtNetItems.Text) - (Val(TxtNetItems.Text) / ((Val(TxtTaxPerItem.Text) * 0.01) + 1)), 4)
                            TxtPrice.Text = Math.Round((Val(TxtNetItems.Text) + Val(TxtDiscountItems.Text) - Val(TxtTaxPerItemValue)) / Val(TxtQty.Text), 4)
                        Else
                            TxtPrice.Text = 0
                        End If
                    Else
                        TxtPrice.Text = Pr
                    End If

                ElseIf Val(Weight) > 0 Then
                    StrSS = TotalPriceCategoryValue.Substring(0, 2)
                    StrSS += "." & TotalPriceCategoryValue.Substring(2, StrSS.Length + 1)
                    TotalPriceCategoryValue = StrSS

                    WeightValue = "0"
                    Pr = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                    If Val(TotalPriceCategoryValue) > 0 Then
                        TxtQty.Text = Math.Round(Val(TotalPriceCategoryValue), 4)
                    Else
                        TxtQty.Text = 1
                    End If
                    TxtPrice.Text = Pr
                End If
                ' When BarCodeAdd is "True" the line is added at once and the code box is cleared,
                ' ready for the next scan.
                If BarCodeAdd = "True" Then
                    BtnAddItem()
                    CmbItemNo.Focus()
                    CmbItemNo.Text = ""
                End If
            End If
        Catch ex As Exception
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            CmbItemNo.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the typed text in order: as an item ID, then as a unit barcode, and finally as a
    ''' scale barcode. An error in the lookup is shown to the cashier.
    ''' </summary>
    Private Sub CmbItemNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.Leave
        Try
            If CmbItemNo.Text.Trim <> "" Then
                Dim ItemName As String = ""
                If currentLanguage = "ar-Sa" Then
                    ItemName = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    ItemName = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If
                If ItemName = "" Then
                    ' When GetUnitBarcode returns 1, the unit-barcode load runs with "0".
                    ' Otherwise a second attempt with "1" decides whether the text is a unit
                    ' barcode at all; if not, it is treated as a scale barcode.
                    If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            GetItemWeight(CmbItemNo.Text)
                            ' GetItemWeight does its own BarCodeAdd handling, so leaving here
                            ' stops the line from being added a second time below.
                            Exit Sub
                        End If
                    End If
                Else
                    CmbItemName.Text = ItemName
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    'LOAD WARHOUSE
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    ' The quantity is reset to 1 before CmbUnitName_SelectionChangeCommitted runs
                    ' for the first unit.
                    TxtQty.Text = 1
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                End If
                If BarCodeAdd = "True" Then
                    BtnAddItem()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' Reverse lookup: finds the item ID from the name typed in the current language. An unknown
    ''' name clears both boxes without a message, and any exception is ignored.
    ''' </summary>
    Private Sub CmbItemName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text.Trim <> "" Then
                Dim ItemNo As String = ""
                If currentLanguage = "ar-Sa" Then
                    ItemNo = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    ItemNo = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If
                If ItemNo = "" Then
                    PlayBackgroundSoundFile()
                    CmbItemNo.Text = ""
                    CmbItemName.Text = ""
                    CmbItemName.Focus()
                Else
                    CmbItemNo.Text = ItemNo
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)

                    End If
                    ' Here the warehouse box is locked to WarehousePosID whatever its value,
                    ' unlike the ID path, which skips this when it is "0".
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                    TxtQty.Text = 1
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each digit button C0 to C9 appends its own caption to the quantity box and returns focus
    ''' there. CC empties the box.
    ''' </summary>
    Private Sub C9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C9.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C9.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C8.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C8.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C7.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C7.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C6.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C6.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C5.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C5.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C4.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C4.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C3.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C3.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C2.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C2.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub BtnBrowseCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowseCustomer.Click
        ShowCustomer()
    End Sub

    ''' <summary>
    ''' Opens the customer details dialog filled from this form's boxes. Empty or non-numeric
    ''' country, city and identity-type boxes are passed as 0.
    ''' </summary>
    Sub ShowCustomer()
        Dim frm As New FrmDetailCustomer
        frm.LoadFromParent(TxtCustomerName.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text, TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text, CInt(Val(TxtCountryID.Text)), CInt(Val(TxtCityID.Text)), CInt(Val(TxtTypeIdnitityNo.Text)), TxtWaybillNo.Text)
        ' TSave is False while BtnSave is enabled and True otherwise. After the dialog closes,
        ' values are copied back only while BtnSave is enabled.
        If BtnSave.Enabled = True Then
            frm.TSave = False
        Else
            frm.TSave = True
        End If

        frm.ShowDialog()
        If BtnSave.Enabled = True Then
            ' The waybill number goes through a local variable, whose value is then written back
            ' to its text box.
            Dim WaybillNo As String = TxtWaybillNo.Text
            frm.SaveToParent(TxtCustomerName.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text, TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text, TxtCountryID.Text, TxtCityID.Text, TxtTypeIdnitityNo.Text, WaybillNo)
            TxtWaybillNo.Text = WaybillNo
        End If


    End Sub

    Private Sub C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C1.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub C0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C0.Click
        TxtQtyNo.Text = TxtQtyNo.Text & C0.Text
        TxtQtyNo.Focus()
    End Sub

    Private Sub CC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CC.Click
        TxtQtyNo.Text = ""
        TxtQtyNo.Focus()
    End Sub

    Private Sub TxtDiscountPer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountPer.Leave
        ' The percentage is applied only when the box is editable.
        If TxtDiscountPer.ReadOnly = False Then
            GetDiscountPer()
        End If
    End Sub

    ''' <summary>
    ''' Discount amount = totals × percent / 100, rounded to 4 places (250 at 10% gives 25), and
    ''' GetDiscountAmount then works from that amount. Errors are ignored and leave the boxes as
    ''' they were.
    ''' </summary>
    Sub GetDiscountPer()
        Try
            TxtDiscountAmount.Text = Math.Round(Val(Clsmain.GetDisNo(TxtTotals.Text)) * Val(TxtDiscountPer.Text) * 0.01, 4)
            GetDiscountAmount()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Group panel paging keeps separate running offsets for down (RWG) and up (RUG) and moves them
    ''' by 570 pixels per click. Each panel's Text is set to the Y position that results.
    ''' </summary>
    Private Sub BtnDown_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RWG += 570
        PanelGroup.AutoScrollPosition = New Drawing.Point(0, RWG)
        PanelGroup.Text = PanelGroup.AutoScrollPosition.Y.ToString()
    End Sub

    Private Sub BtnUp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RUG -= 570
        PanelGroup.AutoScrollPosition = New Drawing.Point(0, RUG)
        PanelGroup.Text = PanelGroup.AutoScrollPosition.Y.ToString()
    End Sub

    Private Sub BtnIDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnIDown.Click
        ' AutoScrollPosition.Y reads back as a negative value, so it is negated to get the current
        ' offset before adding a page. Scrolled 1140 down, it reads -1140 and the new target is
        ' 1710.
        RWI = -PanelItem.AutoScrollPosition.Y + 570
        PanelItem.AutoScrollPosition = New Drawing.Point(0, RWI)
        PanelItem.Text = PanelItem.AutoScrollPosition.Y.ToString()
    End Sub

    Private Sub BtnIUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnIUp.Click
        RUI = -PanelItem.AutoScrollPosition.Y - 570
        PanelItem.AutoScrollPosition = New Drawing.Point(0, RUI)
        PanelItem.Text = PanelItem.AutoScrollPosition.Y.ToString()
    End Sub

    ''' <summary>
    ''' Loyalty points = (net - tax total) × PointPerDiscount, rounded to 2 places, and only when a
    ''' card number is entered. Example: net 115, tax 15 and a rate of 0.1 give 10. The result is 0
    ''' without a card, and stays 0 if the calculation throws, since it is set before the risky
    ''' step.
    ''' </summary>
    Function GetPointCustomer()
        Dim Cust As Object
        Try
            Cust = 0
            If TxtCardNo.Text.Trim <> "" Then
                Cust = Math.Round((Clsmain.GetDisNo(TxtNet.Text) - Clsmain.GetDisNo(TxtTaxTotal.Text)) * Val(PointPerDiscount), 2)
            End If
        Catch ex As Exception

        End Try
        Return Cust
    End Function
End Class
