' Builds and reprices the line grid of a point-of-sale return invoice and applies item offers to
' it. An item button or a typed code fills the entry controls. BtnAddItem validates them and
' either adds a TbD row or merges the entry into a matching line. It then runs the bundle
' (GetOffer), discount (GetOfferDiscount) and free-item (GetOfferFree) lookups, and GetOfferPrice
' reprices grouped offer lines. The entry text boxes, ObOffer and DeleteROW are shared scratch
' state between these calls, so ClearText must run after the last reader of the controls.
Imports Classes

Partial Public Class FrmSalesInvoicesReturnPos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Clsmain As New ClsClasses
    Private ClsPer As New ClsPermissions
    Private ClsTlv As New Classes.ClsTLV
    Private ClsItem As New ClsItemsUnitPrice
    Private CLsYear As New ClsFinancialYear
    Private ClsCom As New ClsCompanyInfo

    Private ClsReturn As New ClsInvoiceReturnItems
    Private ClsPoAcc As New ClsPostingAcc
    Private ClsXml As New ClsInvoiceXml
    Private ClsZCsr As New ClsSettingZacat
    Private ClsCust As New ClsCustomerData

    Private ClsZactSend As New ClsSendDataToZacat


    ''' <summary>
    ''' Row source of DGVINVOICE. New lines, including generated free-offer lines, are added here
    ''' and the grid is rebound after each add. Changes to existing lines go through the grid cells
    ''' instead.
    ''' </summary>
    Private TbD As New DataTable
    Private TbG As New DataTable

    Private TbU As New DataTable

    Private TbI As New DataTable

    Private Report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' Holds the "ViewQuantityProdectN" table that loadDispalyItemJoin fills with component rows.
    ''' </summary>
    Private DSJ As New DataSet

    ''' <summary>
    ''' When "True", ValidationsData still rejects bad input but leaves focus where it is instead of
    ''' moving it to the control that failed.
    ''' </summary>
    Private BarCodeAdd As String = ""
    Private RoomNo As String = "False"
    Private SMSSend As String = "False"
    ''' <summary>
    ''' Multiplier on the tax of generated free lines and of lines reset in GetOfferPrice. At 1 the
    ''' computed tax is kept; at 0 it would become zero.
    ''' </summary>
    Private BranchProTax As Integer = 1

    Private PointPerDiscount As String = ""


    ''' <summary>
    ''' Filled by GetOffer. Index 0 holds the offer's InvoiceID, 1 its quantity and 2 its price or
    ''' 0. BtnAddItem copies these into a new line's SNo, QuantityS and PriceS.
    ''' </summary>
    Private ObOffer(5) As Object

    Private CloseOrder As String = ""
    Private PrintAuto As String = ""

    Private NameComPrint As String = ""
    ''' <summary>
    ''' An empty string means normal adding: EditInvoice adds quantities onto the matched line and
    ''' SumQtyOfferFree counts only lines at St "0". Any other value makes EditInvoice replace the
    ''' line's figures and makes SumQtyOfferFree count every non-offer line. BtnAddItem sets it back
    ''' to empty after each add.
    ''' </summary>
    Private DeleteROW As String = ""
    Private CloseOrderPos As String = "False"

    Private TxtCountryID As New TextBox With {.Text = "0"}
    Private TxtCityID As New TextBox With {.Text = "0"}
    Private TxtDist As New TextBox
    Private TxtBulidNo As New TextBox
    Private TxtSubNo As New TextBox

    Private TxtZip As New TextBox

    Private TxtTypeIdnitityNo As New TextBox With {.Text = "0"}

    Private WareID As String = ""
    Private RWG As Integer = 0
    Private RUG As Integer = 0
    Private RWI As Integer = 0
    Private RUI As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are disposed only on an explicit Dispose. The base Dispose in
        ' Finally runs even if that throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Extra tax multiplier, applied together with BranchProTax, only when GetOfferPrice resets
    ''' lines in its "D" pass.
    ''' </summary>
    Dim ProTax As Integer = 1
    ''' <summary>
    ''' A value of "1" or "2" makes GetOfferDiscount and GetOfferPrice return at once, so no
    ''' discount or price offers are applied.
    ''' </summary>
    Dim CustOffer As String = "0"

    ''' <summary>
    ''' Save is allowed only while ValdtionData("0") finds at least one line whose ProductItem is 0.
    ''' Even then it also needs permission 564; otherwise the button is disabled.
    ''' </summary>
    Sub EnbledDG()
        If ValdtionData("0") = True Then
            BtnSave.Enabled = ClsPer.HasPermission(PermissionString, 564)
            ArchiveFiles()
        Else
            BtnSave.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Returns True unless a check fails. Each failing check returns False at once, so later checks
    ''' are skipped, while a table or person number already chosen stays in its text box.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True
        'Check if there is not table no has selected
        If TxtTableNo.Text.Trim() = "" Or TxtTableNo.Text.Trim() = "0" Then
            Dim Frm As New FrmRoomsMap()
            Frm.FrmTy = "A"
            Frm.WindowState = FormWindowState.Maximized
            Frm.ShowDialog()
            ' TabNo is read after the modal room map closes. A value of "0" means no table was
            ' returned, and validation stops there.
            If TabNo <> "0" Then
                TxtTableNo.Text = TabNo
            Else
                Validations = False
                Return Validations
            End If
        End If

        'Check if there is not person no has selected
        If TxtPersonNo.Text.Trim() = "" Or TxtPersonNo.Text.Trim() = "0" Then
            Dim F As New FrmNumbersAll()
            F.TritleNumber = "PersonNo"
            F.ShowDialog()
            ' Whatever the number dialog left in TabNo is copied, with no test for "0" as there is
            ' for the table.
            TxtPersonNo.Text = TabNo
        End If

        'Check in fininacal year
        CLsYear.GetFinancialYear(FinancialID)
        If DTInvoice.Text > CLsYear.DateEndYear Or DTInvoice.Text < CLsYear.DateStartYear Then
            MessageBox.Show(GetMsg("DateNotInYearN"), GetMsg("HeaderRepN"))
            DTInvoice.Focus()
            Return False
        End If
        If TxtTableNo.Text.Trim() = "" Then
            TxtTableNo.Text = "0"
        End If

        ' When the settings require a cost centre, a CostCenterPosID of "0" counts as none chosen.
        If SelectCostCenterID = "True" And CostCenterPosID = "0" Then
            MessageBox.Show(GetMsg("SelectCostCenter"), GetMsg("HeaderRepN"))
            Return False
        End If

    End Function

    'Edit Item quantity in Invoice Update Row 
    Public Function EditInvoice(ROW As Integer)

        ' Copies the entry controls onto the line at index ROW and recomputes its amounts. With
        ' DeleteROW set, the entered quantity, discount and tax replace the line's. Otherwise they
        ' are added to it and tax is recomputed at TxtTaxPerItem percent. Example: quantity 2 plus
        ' 3 at price 10 gives 5 and a total of 50. A discount of 4 plus 1 gives 5, and at 15
        ' percent the tax is (50 - 5) x 0.15 = 6.75, for a net of 51.75. Any exception is
        ' swallowed.
        Try
            DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
            DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("Price").Value = Math.Round(Val(TxtPrice.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("TaxPerItem").Value = Math.Round(Val(TxtTaxPerItem.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text).ToString()
            DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = Math.Round(Val(TxtCostPrice.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("TaxCode").Value = TxtTaxCode.Text

            If DeleteROW <> "" Then
                ' Replace mode takes quantity, discount and tax from the text boxes as they stand,
                ' so those boxes must already hold the whole line's figures.
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(TxtQty.Text).ToString()
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountItems.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round(Val(TxtTaxItem.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            Else
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) + Val(TxtQty.Text), 3)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                ' In accumulate mode, GetOfferDiscount sized TxtDiscountItems for the added
                ' quantity only, so it is added to the line's existing discount.
                DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(TxtDiscountItems.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)) * Val(TxtTaxPerItem.Text) * 0.01, 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            End If

            ' Called with the line's new net only after every cell has been updated.
            DisplayLEDCustomerWelcome("P", DGVINVOICE.Rows(ROW).Cells("NetDetails").Value)

            Dim I As Integer = ROW
            ' Moving the current cell to the first column of the edited row selects that row in
            ' the grid.
            DGVINVOICE.CurrentCell = DGVINVOICE(0, I)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Empties the item entry controls and the SerialNoR and NotesItemR values so the next item
    ''' starts fresh. The unit and warehouse combos and TxtQtyFill keep their values. Anything that
    ''' still reads CmbItemNo, such as GetOfferFree, must run before this.
    ''' </summary>
    Public Sub ClearText()
        TxtQty.Text = ""
        TxtPrice.Text = ""
        TxtDiscountItems.Text = ""
        TxtNetItems.Text = ""
        TxtTaxItem.Text = ""
        TxtTaxPerItem.Text = ""
        TxtQtyNo.Text = ""
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        TxtCostPrice.Text = ""
        TxtTaxCode.Text = ""
        SerialNoR = ""
        NotesItemR = ""
    End Sub

    ''' <summary>
    ''' Colours every data row by kind after the grid is rebound. Lines with a nonzero ProductItem
    ''' turn pink. Free-offer lines, with a nonzero OfferItem, turn light green and get the first
    ''' ImageList1 image in the Delete column. All other lines turn white. UnitID is also copied
    ''' into the CmbUnitD column so the unit combo shows the stored unit.
    ''' </summary>
    Private Sub FillData()
        For Each Row As DataGridViewRow In DGVINVOICE.Rows
            If Not Row.IsNewRow Then
                Row.Cells("CmbUnitD").Value = Row.Cells("UnitID").Value
                If Row.Cells("ProductItem").Value <> "0" Then
                    Row.DefaultCellStyle.BackColor = Color.Pink
                Else
                    If Row.Cells("OfferItem").Value <> "0" Then
                        Row.Cells("Delete").Value = ImageList1.Images(0)
                        Row.DefaultCellStyle.BackColor = Color.LightGreen
                    Else
                        Row.DefaultCellStyle.BackColor = Color.White
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds the first ordinary line a new entry can merge into. The line must not be an offer or
    ''' product line, must not already be priced by an offer (St "1") and must not be linked to one
    ''' (SNo "0"). It must also match item, unit, warehouse and batch. Returns its row index as
    ''' text, or "" when nothing matches or an exception is thrown.
    ''' </summary>
    Public Function IsValis(It As String, Un As String, Wr As String, Ba As String) As String
        Try
            IsValis = ""
            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                If Row.Cells("OfferItem").Value = "0" And Row.Cells("ProductItem").Value = "0" And Row.Cells("St").Value <> "1" And Row.Cells("SNo").Value = "0" Then
                    If Row.Cells("ItemID").Value = It And Row.Cells("UnitID").Value = Un And Row.Cells("WareHouseID").Value = Wr And Row.Cells("BatchNo").Value = Ba Then
                        Return Row.Cells("ItemID").RowIndex.ToString()
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Checks the entry controls in order and stops at the first failure, showing its message.
    ''' Quantity must be nonzero, though a negative one passes. Price may be zero but not negative.
    ''' The fill quantity must be nonzero and the net must not be negative. Returns True only when
    ''' every check passes.
    ''' </summary>
    Public Function ValidationsData() As Boolean
        ValidationsData = True
        If Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbItemNameN"), GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbItemName.Focus()
            End If

            Return False
        End If

        If Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbUnitN"), GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbUnitName.Focus()
            End If

            Return False
        End If

        If CmbWarehoseName.Text.Trim() = "" Then
            MessageBox.Show(GetMsg("CmbWareN"), GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbWarehoseName.Focus()
            End If

            Return False
        End If

        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(GetMsg("EnterQunatityN"), GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtQty.Focus()
            End If

            Return False
        End If
        If Val(TxtPrice.Text) < 0 Then
            MessageBox.Show(GetMsg("EnterPriceItemN"), GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtPrice.Focus()
            End If

            Return False
        End If
        If Val(TxtQtyFill.Text) = 0 Then
            MessageBox.Show(GetMsg("NotAddQuelZeroN"), GetMsg("HeaderRepN"))
            TxtQtyFill.Focus()
            Return False
        End If
        If Val(TxtNetItems.Text) < 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(GetMsg("ItemTotalLessThanZero"), GetMsg("HeaderRepN"))
            TxtNetItems.Focus()
            Return False
        End If
        ' ClsItem holds whichever item was last loaded into it, and GetOfferFree also loads free
        ' items into it. Items with tax code "Z" or "E" must carry an exemption reason code before
        ' they can be added.
        If ClsItem.ItemTaxCode = "Z" Or ClsItem.ItemTaxCode = "E" Then
            If ClsItem.ItemReasonCode = "" Then
                PlayBackgroundSoundFile()
                MessageBox.Show(GetMsg("SelectExempReason"), GetMsg("HeaderRepN"))
                CmbItemNo.Focus()
                Return False
            Else
            End If

        Else
        End If
    End Function

    ''' <summary>
    ''' Finds the first free-offer line whose ProductItem is 0 and which matches item, unit,
    ''' warehouse and batch. OfferItem must equal Off, and ItemSpID must equal ItSp. GetOfferFree
    ''' stores its BatchNo argument in a free line's ItemSpID, so ItSp is matched against that.
    ''' Returns the row index as text, or "" when nothing matches or an exception is thrown.
    ''' </summary>
    Public Function IsValisOfferFree(It As String, Un As String, Wa As String, Ba As String, Off As String, ItSp As String) As String
        Try
            IsValisOfferFree = ""
            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                If Row.Cells("OfferItem").Value <> "0" And Row.Cells("ProductItem").Value = "0" Then
                    If Row.Cells("ItemID").Value = It And Row.Cells("UnitID").Value = Un And
                Row.Cells("WareHouseID").Value = Wa And Row.Cells("BatchNo").Value = Ba And
                Row.Cells("OfferItem").Value = Off And Row.Cells("ItemSpID").Value = ItSp Then
                        Return Row.Cells("ItemID").RowIndex.ToString()
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Totals Quantity over matching lines and returns it as text, or "" when none match, which Val
    ''' reads as 0. In normal mode only St "0" lines count. That includes a same-item free line made
    ''' by GetOfferFree, so the total covers paid and free units together. With DeleteROW set, every
    ''' non-offer line counts whatever its St.
    ''' </summary>
    Function SumQtyOfferFree(It As String, Un As String, Wr As String, Ba As String) As String
        Dim Sum As String = ""
        Try
            If DeleteROW = "" Then
                For Each Row As DataGridViewRow In DGVINVOICE.Rows
                    If Row.Cells("ItemID").Value = It And Row.Cells("UnitID").Value = Un And Row.Cells("WareHouseID").Value = Wr And Row.Cells("BatchNo").Value = Ba And Row.Cells("St").Value = "0" Then
                        Sum = Val(Row.Cells("Quantity").Value) + Val(Sum)
                    End If
                Next
            Else
                For Each Row As DataGridViewRow In DGVINVOICE.Rows
                    If Row.Cells("OfferItem").Value = "0" Then
                        If Row.Cells("ItemID").Value = It And Row.Cells("UnitID").Value = Un And Row.Cells("WareHouseID").Value = Wr And Row.Cells("BatchNo").Value = Ba Then
                            Sum = Val(Row.Cells("Quantity").Value) + Val(Sum)
                        End If
                    End If

                Next
            End If

        Catch ex As Exception
        End Try

        Return Sum

    End Function

    ''' <summary>
    ''' Click handler for an item button whose Name carries the item ID. It resolves the item, fills
    ''' the unit and warehouse choices and sets the quantity. When DataGridView2 is hidden it also
    ''' adds the line through BtnAddItem. On success the button stays light green; on an exception
    ''' its first colour is restored and the message is shown.
    ''' </summary>
    Private Sub CmbItemNoAdd(sender As Object, e As EventArgs)

        Dim PickBtn As Button = TryCast(sender, Button)
        Dim PickBtnColor As Color = If(PickBtn IsNot Nothing, PickBtn.BackColor, Color.Empty)

        Try
            Dim btn As New Button()
            btn = DirectCast(sender, Button)
            Dim value As String = btn.Name
            CmbItemNo.Text = value

            btn.BackColor = Color.LightGreen


            If Not CmbItemNo.Text.Trim() = "" Then


                Dim ItemNameLang = ""
                ' Only "ar-Sa" and "en-Us" choose a name column. With any other language the name
                ' stays "" and the code is handled as a barcode.
                If currentLanguage = "ar-Sa" Then
                    ItemNameLang = GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    ItemNameLang = GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If

                ' With no item name found, the text is handled as a unit barcode. If the second
                ' barcode lookup fails, GetItemWeight runs and the rest of this handler, including
                ' the add, is skipped.
                If ItemNameLang = "" Then
                    If GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        If GetBarcodeUnitItems("0") = True Then

                        End If
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") = True Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            GetItemWeight(CmbItemNo.Text)
                            Exit Sub
                        End If
                    End If
                Else
                    CmbItemName.Text = ItemNameLang
                    If currentLanguage = "ar-Sa" Then
                        'Fill data for unit number
                        FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        'Fill Data Warehouse Name
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        'Fill data for unit number
                        FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        'Fill Data Warehouse Name
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    ' A configured POS warehouse other than "0" is preselected in the warehouse
                    ' combo.
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If


                    CmbUnitName_SelectionChangeCommitted(sender, e)

                End If

                'Fill Qty By No
                If Val(TxtQtyNo.Text) = 0 Then
                    ' A quantity typed beforehand in TxtQtyNo is used; a blank or zero entry means
                    ' 1.
                    TxtQty.Text = 1
                Else
                    TxtQty.Text = Val(TxtQtyNo.Text)
                End If

                LoadDisplaySalesDateialsUnit(CmbItemNo.Text)

                ' While DataGridView2 is showing, the line is not added here and is left to the
                ' user. Otherwise it is added and the code box is cleared for the next item.
                If DataGridView2.Visible = False Then
                    BtnAddItem()
                    CmbItemNo.Focus()
                    CmbItemNo.Text = ""
                End If
            End If

        Catch ex As Exception
            If PickBtn IsNot Nothing Then
                PickBtn.BackColor = PickBtnColor
            End If
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try

    End Sub

    ''' <summary>
    ''' Applies the free-goods offer (PayType 1) active now for the item and unit. Totals and
    ''' lookups read CmbItemNo, CmbUnitName and CmbWarehoseName rather than ItemsID and UnitID. It
    ''' must therefore run while those controls still hold the line just added. With one matching
    ''' offer, the free line is created, resized or removed automatically; with several, the user
    ''' picks one in FrmShowOffersItems.
    ''' </summary>
    Sub GetOfferFree(ByVal ItemsID As String, ByVal UnitID As String, ByVal BatchNo As String)
        ' Every error is shown. Changes already made to TbD or the grid before a failure stay
        ' in place.
        Try

            Dim Language As String = ""
            If currentLanguage = "ar-Sa" Then
                Language = "ItemNameSp"
            ElseIf currentLanguage = "en-Us" Then
                Language = "ItemNameSpEng"
            End If
            Dim Str As String = ""
            Dim QtySelc As String = ""
            Dim FreeQty As String = ""
            Dim QtyTotal As String = ""
            Dim IndexSearch As Integer = 0
            Dim IndexOfferFree As Integer = 0
            If OfferItems = "0" Then
                Exit Sub
            End If
            Dim ItemSpID As String = ""
            Dim AmountVan As Int16 = 0
            Dim tbOffers As New DataTable
            ' The current time, formatted yyyy/MM/dd HH:mm, is compared as text with the offer's
            ' start and end date-and-time strings. It therefore matches only when the stored
            ' values use the same layout.
            Ad = New SqlClient.SqlDataAdapter("Select InvoiceID,ItemID,ItemName,UnitID,ItemSpID," + Language + " as ItemNameSp,UnitSpID,Quantity,QuantityBouns,Price,DiscountDetails,NetDetails,AmountVan,BatchNo,TaxCode,ItemTaxCode,PayType,Note from ViewAllInvoice_InvoiceDetails where BranchID=" + BranchID + " and FinancialID=" + FinancialID + " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" + Format(Now, "yyyy/MM/dd HH:mm") + "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=1", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", If(ItemsID, ""))
            Ad.SelectCommand.Parameters.AddWithValue("@UnitID", If(UnitID, ""))
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            tbOffers.Clear()
            Ad.Fill(tbOffers)
            If tbOffers.Rows.Count > 0 Then

                ' For a single offer, the filter on its own ItemSpID returns that row, and the
                ' Exit Sub after the first pass ends the method.
                If tbOffers.Rows.Count = 1 Then
                    Str = "ItemSpID='" + tbOffers.Rows(0)("ItemSpID").ToString + "'"
                    Dim FoundRows() As DataRow = tbOffers.Select(Str)
                    For Each Drow In FoundRows
                        ' This branch handles the free goods being the bought item itself, in the
                        ' same unit and batch. The Else branch handles a different free item.
                        If Drow("ItemID").ToString = Drow("ItemSpID").ToString And Drow("UnitID").ToString = Drow("UnitSpID").ToString And Drow("BatchNo").ToString = BatchNo Then

                            ' Offers that give more free units than must be bought are skipped.
                            If Val(Drow("QuantityBouns").ToString) <= Val(Drow("Quantity").ToString) Then

                                QtyTotal = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")), 2)
                                ' The total includes any existing free line, so it is split into
                                ' whole bundles of Quantity + QuantityBouns. Example: buy 3 get 1
                                ' with 8 units gives 8 \ 4 = 2 bundles, so 2 free and 6 paid. One
                                ' more unit later gives 9 \ 4 = 2, so 2 free and 7 paid.
                                FreeQty = Math.Round(Val(QtyTotal) \ (Val(Drow("Quantity").ToString) + Val(Drow("QuantityBouns").ToString)), 0) * Val(Drow("QuantityBouns").ToString)
                                QtySelc = Math.Round(Val(QtyTotal) - Val(FreeQty), 2)
                                ' IndexSearch is the paid line, and its index text converts to an
                                ' Integer. The free-line lookup passes BatchNo as ItSp because
                                ' free lines store it in ItemSpID.
                                IndexSearch = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")
                                If IsValisOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "", CmbItemNo.Text, BatchNo) = "" Then
                                    If FreeQty <> 0 Then
                                        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, PriceSalesman)
                                        Dim drNew As DataRow
                                        ' A new free line is priced at the offer's Price, with the
                                        ' offer's per-unit discount times the free quantity. It is
                                        ' taxed at AmountVan percent times BranchProTax. Its
                                        ' OfferItem names the paid item, and its SGroNo "FR" plus
                                        ' the paid line's index ties the two lines together.
                                        drNew = TbD.NewRow()
                                        drNew("ItemID") = CmbItemNo.Text
                                        drNew("CmbItemNameD") = CmbItemName.Text
                                        drNew("UnitID") = CmbUnitName.SelectedValue
                                        drNew("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                        drNew("Quantity") = Val(FreeQty)
                                        drNew("QuantityBouns") = 0
                                        drNew("Price") = Math.Round(Val(Drow("Price").ToString), 4)
                                        drNew("TotalDetails") = Math.Round((Val(drNew("Quantity"))) * Val(drNew("Price")), 4)
                                        drNew("DiscountDetails") = Math.Round((Val(drNew("Quantity"))) * Val(Drow("DiscountDetails").ToString), 4)
                                        ' Example: 2 free units at price 5 with a discount of 0.5
                                        ' each give a total of 10 and a discount of 1. At 15
                                        ' percent the tax is (10 - 1) x 0.15 = 1.35, for a net of
                                        ' 10.35.
                                        drNew("TaxDetails") = Math.Round((((Val(drNew("TotalDetails") - Val(drNew("DiscountDetails"))))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        drNew("TaxPerItem") = Math.Round((Val(Drow("AmountVan").ToString())), 4) * Val(BranchProTax)
                                        drNew("NetDetails") = Math.Round(Val(drNew("TotalDetails")) - Val(drNew("DiscountDetails")) + Val(drNew("TaxDetails")), 4)
                                        drNew("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                        drNew("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                                        drNew("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                        drNew("OfferItem") = drNew("ItemID")
                                        drNew("ProductItem") = 0
                                        drNew("NotesItem") = ""
                                        drNew("BatchNo") = ""
                                        drNew("ItemSpID") = BatchNo
                                        drNew("SNo") = 0
                                        drNew("QuantityS") = Val(Drow("QuantityBouns").ToString)
                                        drNew("PriceS") = 0
                                        drNew("St") = "0"
                                        drNew("SGroNo") = "FR" & IndexSearch
                                        drNew("TaxCode") = ClsItem.ItemTaxCode
                                        drNew("AmountVan") = Math.Round(Val(Drow("AmountVan").ToString()), 2)
                                        TbD.Rows.Add(drNew)
                                        DGVINVOICE.DataSource = TbD

                                        ' The paid line shrinks to QtySelc and keeps a
                                        ' proportional share of its discount, discount x QtySelc /
                                        ' QtyTotal. For example, a discount of 8 over 8 units cut
                                        ' to 6 paid units becomes 6. Tax and net are then
                                        ' recomputed from the new total.
                                        If QtySelc <> 0 Then
                                            DGVINVOICE.Rows(IndexSearch).Cells("Quantity").Value = Val(QtySelc)

                                            DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexSearch).Cells("Quantity").Value)) * Val(DGVINVOICE.Rows(IndexSearch).Cells("Price").Value), 4)
                                            DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value = Math.Round(((Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value) * Val(QtySelc)) / Val(QtyTotal)), 4)
                                            DGVINVOICE.Rows(IndexSearch).Cells("TaxDetails").Value = Math.Round((((Val(DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                            DGVINVOICE.Rows(IndexSearch).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexSearch).Cells("TaxDetails").Value), 4)
                                            DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = "FR" & IndexSearch
                                            DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 0
                                            DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = Val(Drow("Quantity").ToString)
                                        End If
                                    End If
                                Else


                                    ' A free line already exists, so the paid line is resized the
                                    ' same way. The free line is then set to the new free
                                    ' quantity, or removed when no whole bundle remains.
                                    If QtySelc <> 0 Then
                                        DGVINVOICE.Rows(IndexSearch).Cells("Quantity").Value = Val(QtySelc)

                                        DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexSearch).Cells("Quantity").Value)) * Val(DGVINVOICE.Rows(IndexSearch).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value) * Val(QtySelc)) / Val(QtyTotal), 4)
                                        DGVINVOICE.Rows(IndexSearch).Cells("TaxDetails").Value = Math.Round((((Val(DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexSearch).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexSearch).Cells("TaxDetails").Value), 4)
                                    End If
                                    IndexOfferFree = IsValisOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "", CmbItemNo.Text, BatchNo)
                                    If FreeQty <> 0 Then
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value = Val(FreeQty)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("Price").Value = Math.Round(Val(Drow("Price").ToString), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value)) * Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value)) * Val(Drow("DiscountDetails").ToString), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("TaxDetails").Value = Math.Round((((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TaxDetails").Value), 4)
                                    Else
                                        ' The total has fallen below one bundle, so the free line
                                        ' is removed and the paid line's link fields are cleared.
                                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                                        CType(DGVINVOICE.Rows(IndexOfferFree).DataBoundItem, DataRowView).Delete()
                                        DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = ""
                                        DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 0
                                        DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = 0
                                    End If
                                    ClearText()
                                End If
                            End If
                        Else
                            Dim Totalofferfree As String = 0
                            If Val(Drow("QuantityBouns").ToString) <= Val(Drow("Quantity").ToString) Then
                                ' Here the free item is not in the bought item's total, so bundles
                                ' are whole multiples of Quantity alone. Example: buy 3 get 1 of
                                ' another item with 7 bought gives 7 \ 3 = 2 free units. The paid
                                ' line's quantity is left as it is.
                                FreeQty = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")) \ CLng(Drow("Quantity").ToString), 0) * Val(Drow("QuantityBouns").ToString)
                                IndexSearch = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")
                                ' Free lines of another item are found by that item's ID, unit and
                                ' batch, with OfferItem holding the bought item.
                                If IsValisOfferFree(Drow("ItemSpID").ToString, Drow("UnitSpID").ToString, CmbWarehoseName.SelectedValue, Drow("BatchNo").ToString, CmbItemNo.Text, BatchNo) = "" Then
                                    If FreeQty <> 0 Then
                                        ' Cost, salesman price and tax code are loaded for the
                                        ' free item.
                                        ClsItem.GetItemsUintPrice(Drow("ItemSpID").ToString, Drow("UnitSpID").ToString, BranchID, 0, PriceSalesman)
                                        Dim drNew As DataRow
                                        drNew = TbD.NewRow()
                                        drNew("ItemID") = Drow("ItemSpID").ToString
                                        drNew("CmbItemNameD") = Drow("ItemNameSp").ToString
                                        drNew("UnitID") = Drow("UnitSpID").ToString
                                        drNew("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                        drNew("Quantity") = Val(FreeQty)
                                        drNew("QuantityBouns") = 0
                                        drNew("Price") = Math.Round(Val(Drow("Price").ToString), 4)
                                        drNew("TotalDetails") = Math.Round((Val(drNew("Quantity"))) * Val(drNew("Price")), 4)
                                        drNew("DiscountDetails") = Math.Round((Val(drNew("Quantity"))) * Val(Drow("DiscountDetails").ToString), 4)
                                        drNew("TaxDetails") = Math.Round((((Val(drNew("TotalDetails") - Val(drNew("DiscountDetails"))))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        drNew("TaxPerItem") = Math.Round((Val(Drow("AmountVan").ToString())), 4) * Val(BranchProTax)
                                        drNew("NetDetails") = Math.Round(Val(drNew("TotalDetails")) - Val(drNew("DiscountDetails")) + Val(drNew("TaxDetails")), 4)
                                        drNew("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                        drNew("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                                        drNew("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                        drNew("OfferItem") = Drow("ItemID").ToString
                                        drNew("ProductItem") = 0
                                        drNew("NotesItem") = ""
                                        drNew("BatchNo") = Drow("BatchNo").ToString

                                        drNew("ItemSpID") = BatchNo
                                        drNew("QuantityS") = Val(Drow("QuantityBouns").ToString)
                                        drNew("PriceS") = 0
                                        drNew("SNo") = 0
                                        drNew("St") = "0"
                                        drNew("SGroNo") = "FR" & IndexSearch
                                        drNew("TaxCode") = ClsItem.ItemTaxCode
                                        drNew("AmountVan") = Math.Round(Val(Drow("AmountVan").ToString()), 2)
                                        TbD.Rows.Add(drNew)
                                        DGVINVOICE.DataSource = TbD

                                        ' The paid line gets the same "FR" group tag and keeps the
                                        ' offer's required quantity in QuantityS.
                                        DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = "FR" & IndexSearch
                                        DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 0
                                        DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = Val(Drow("Quantity").ToString)
                                    End If
                                Else

                                    IndexOfferFree = IsValisOfferFree(Drow("ItemSpID").ToString, Drow("UnitSpID").ToString, CmbWarehoseName.SelectedValue, Drow("BatchNo").ToString, CmbItemNo.Text, BatchNo)
                                    If FreeQty <> 0 Then
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value = Val(FreeQty)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("Price").Value = Math.Round(Val(Drow("Price").ToString), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value)) * Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value)) * Val(Drow("DiscountDetails").ToString), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("TaxDetails").Value = Math.Round((((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TaxDetails").Value), 4)
                                    Else
                                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                                        CType(DGVINVOICE.Rows(IndexOfferFree).DataBoundItem, DataRowView).Delete()
                                        DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = ""
                                        DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 0
                                        DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = 0
                                    End If
                                    ClearText()
                                End If
                            End If
                        End If

                        Exit Sub
                    Next
                Else


                    ' When several offers match, those needing more units than the current total
                    ' are deleted. AcceptChanges then removes them, so Rows.Count counts only
                    ' offers the total can reach.
                    QtyTotal = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")), 2)
                    For i = 0 To tbOffers.Rows.Count - 1
                        If tbOffers.Rows(i)("Quantity") > QtyTotal Then
                            tbOffers.Rows(i).BeginEdit()
                            tbOffers.Rows(i).Delete()
                        End If
                    Next
                    tbOffers.AcceptChanges()

                    If tbOffers.Rows.Count < 1 Then
                        Exit Sub
                    End If

                    ' The user picks one of the remaining offers. An empty IndexItemID after the
                    ' dialog means none was picked, and nothing changes. The filter uses the
                    ' picked item and unit with the caller's BatchNo.
                    Dim FrmOffer As New FrmShowOffersItems
                    FrmOffer.TbOfferItems = tbOffers
                    FrmOffer.ShowDialog()
                    Str = "ItemSpID='" + FrmOffer.IndexItemID + "'" + " and UnitSpID=" + FrmOffer.IndexUnitID + " and BatchNo='" + BatchNo + "'"
                    FrmOffer.Dispose()
                    If FrmOffer.IndexItemID = "" Then Exit Sub
                    Dim FoundRows() As DataRow = tbOffers.Select(Str)
                    For Each Drow In FoundRows
                        If Val(Drow("QuantityBouns").ToString) <= Val(Drow("Quantity").ToString) Then
                            ' Bundles count whole multiples of the picked offer's Quantity, as in
                            ' the other-item case.
                            FreeQty = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")) \ CLng(Drow("Quantity").ToString), 0) * Val(Drow("QuantityBouns").ToString)
                            IndexSearch = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")
                            If FreeQty <> 0 Then
                                ClsItem.GetItemsUintPrice(Drow("ItemSpID").ToString, Drow("UnitSpID").ToString, BranchID, 0, PriceSalesman)
                                Dim drNew As DataRow
                                drNew = TbD.NewRow()
                                drNew("ItemID") = Drow("ItemSpID").ToString
                                drNew("CmbItemNameD") = Drow("ItemNameSp").ToString
                                drNew("UnitID") = Drow("UnitSpID").ToString
                                drNew("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                drNew("Quantity") = Val(FreeQty)
                                drNew("QuantityBouns") = 0
                                drNew("Price") = Math.Round(Val(Drow("Price").ToString), 4)
                                drNew("TotalDetails") = Math.Round((Val(drNew("Quantity"))) * Val(drNew("Price")), 4)
                                drNew("DiscountDetails") = Math.Round((Val(drNew("Quantity"))) * Val(Drow("DiscountDetails").ToString), 4)
                                drNew("TaxDetails") = Math.Round((((Val(drNew("TotalDetails") - Val(drNew("DiscountDetails"))))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                drNew("TaxPerItem") = Math.Round((Val(Drow("AmountVan").ToString())), 4) * Val(BranchProTax)
                                drNew("NetDetails") = Math.Round(Val(drNew("TotalDetails")) - Val(drNew("DiscountDetails")) + Val(drNew("TaxDetails")), 4)
                                drNew("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                drNew("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                                drNew("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                drNew("OfferItem") = Drow("ItemID").ToString
                                drNew("ProductItem") = 0
                                drNew("NotesItem") = ""
                                drNew("BatchNo") = Drow("BatchNo").ToString
                                drNew("ItemSpID") = BatchNo
                                drNew("QuantityS") = Val(Drow("QuantityBouns").ToString)
                                drNew("PriceS") = 0
                                ' Lines from a picked offer carry its InvoiceID in SNo and St "2"
                                ' on both lines. These keep the paid line out of IsValis and out
                                ' of SumQtyOfferFree's normal-mode total, so a later add of the
                                ' same item opens a new line instead of merging.
                                drNew("SNo") = Drow("InvoiceID").ToString
                                drNew("St") = "2"
                                drNew("SGroNo") = "FR" & IndexSearch
                                drNew("TaxCode") = ClsItem.ItemTaxCode
                                drNew("AmountVan") = Math.Round(Val(Drow("AmountVan").ToString()), 2)
                                TbD.Rows.Add(drNew)
                                DGVINVOICE.DataSource = TbD

                                DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = "FR" & IndexSearch
                                DGVINVOICE.Rows(IndexSearch).Cells("SNo").Value = Drow("InvoiceID").ToString
                                DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 2
                                DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = Val(Drow("Quantity").ToString)
                            End If
                        End If

                        Exit Sub
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

    End Sub

    ''' <summary>
    ''' Adds the entered item as a new line or merges it into a matching ordinary line. It then
    ''' applies offers, reprices offer groups and updates totals, row colours and the save button
    ''' before clearing the entry. If ValidationsData fails, nothing changes beyond the message it
    ''' showed.
    ''' </summary>
    Private Sub BtnAddItem(Optional ByVal T As Integer = 0)
        DataGridView2.Visible = False
        Dim Sort As Integer = 0
        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Return
        End If

        Try
            If ValidationsData() = False Then
            Else
                ' A line is merged into only when item, unit and warehouse match and its batch is
                ' empty; otherwise a new line is built.
                If IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "") = "" Then
                    Dim dr As DataRow = TbD.NewRow
                    dr("ItemID") = CmbItemNo.Text
                    dr("CmbItemNameD") = CmbItemName.Text
                    ' GetOffer fills ObOffer for this item and unit before the quantity is checked
                    ' against it.
                    GetOffer(CmbItemNo.Text, CmbUnitName.SelectedValue)
                    dr("UnitID") = CmbUnitName.SelectedValue
                    dr("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                    If ObOffer(0) <> "0" Then
                        ' With a bundle offer, the quantity is rounded down to a whole multiple of
                        ' the offer quantity, or set to 1 when below it. Example: an offer
                        ' quantity of 3 with 7 entered gives floor(7 / 3) x 3 = 6, while 2 entered
                        ' gives 1.
                        If Val(TxtQty.Text) >= Val(ObOffer(1)) Then
                            TxtQty.Text = Math.Floor(Val(TxtQty.Text) / ObOffer(1)) * Val(ObOffer(1))
                        Else
                            TxtQty.Text = 1
                        End If
                    End If
                    ' This must run after the quantity is rounded and before the row's amounts are
                    ' set, because it overwrites TxtPrice and TxtDiscountItems used below.
                    GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, "")
                    dr("Quantity") = Val(TxtQty.Text).ToString
                    dr("Price") = Math.Round(Val(TxtPrice.Text), 4)
                    ' Total is recomputed from quantity and price here, while tax and net are
                    ' copied from the text boxes as they stand.
                    dr("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                    dr("DiscountDetails") = Math.Round(Val(TxtDiscountItems.Text), 4)
                    dr("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
                    dr("TaxPerItem") = Val(TxtTaxPerItem.Text).ToString
                    dr("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)
                    dr("QuantityFull") = Val(TxtQtyFill.Text).ToString
                    dr("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                    dr("OtherPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                    dr("NotesItem") = ItemsNotes
                    dr("ProductItem") = 0
                    dr("OfferItem") = 0
                    dr("BatchNo") = ""
                    dr("ItemSpID") = ""
                    ' A nonzero SNo marks the line for GetOfferPrice. Whether PriceS is 0 or not
                    ' picks which of its two repricing routines runs.
                    dr("SNo") = ObOffer(0)
                    dr("QuantityS") = ObOffer(1)
                    dr("PriceS") = ObOffer(2)
                    dr("St") = "0"
                    dr("TaxCode") = TxtTaxCode.Text
                    TbD.Rows.Add(dr)
                    DGVINVOICE.DataSource = TbD
                    ' Runs before ClearText because GetOfferFree reads the entry controls.
                    GetOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, "")
                    DisplayLEDCustomerWelcome("P", dr("NetDetails"))
                    ClearText()
                    MoveRow(1)
                Else
                    ' On the merge path, the discount offer is sized for the added quantity before
                    ' EditInvoice adds it to the line.
                    GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, "")
                    EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, ""))
                    GetOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, "")
                    ClearText()
                End If
                ' "S" skips GetOfferPrice's reset of lines that fell below their offer quantity
                ' and only applies pending offers.
                GetOfferPrice("S")
                SUMTotal()
                FillData()
                EnbledDG()
                ' DeleteROW is cleared so the next add accumulates again.
                DeleteROW = ""
                ClearText()
                CmbItemNo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the first active bundle offer (PayType 2) for the item and unit into ObOffer. Its
    ''' price is kept only when UpdatePrice is 0. Otherwise PriceS becomes 0, and GetOfferPrice
    ''' later uses IsValisIndexPriceZero for the line. No match, or any exception, sets all three
    ''' slots to 0.
    ''' </summary>
    Public Function GetOffer(ItemsID As String, UnitsID As String)
        Dim Cn1 As New SqlClient.SqlConnection
        Dim Dr As SqlClient.SqlDataReader = Nothing
        Try
            Cn1.ConnectionString = SqlConstring
            Cn1.Open()
            Dim Cmd1 As New SqlClient.SqlCommand
            Cmd1.Connection = Cn1
            Dim Qty As Short = 0
            Cmd1.CommandText = "Select Quantity,Price,InvoiceID,UpdatePrice from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=2"
            Cmd1.Parameters.AddWithValue("@ItemID", ItemsID)
            Cmd1.Parameters.AddWithValue("@UnitID", UnitsID)
            Dr = Cmd1.ExecuteReader
            If Dr.Read Then
                ObOffer(0) = Dr.Item("InvoiceID").ToString
                ObOffer(1) = Math.Round(Val(Dr.Item("Quantity").ToString), 3)
                If Val(Dr.Item("UpdatePrice").ToString) = 0 Then
                    ObOffer(2) = Math.Round(Val(Dr.Item("Price").ToString), 4)
                Else
                    ObOffer(2) = 0
                End If

            Else
                ObOffer(0) = 0
                ObOffer(1) = 0
                ObOffer(2) = 0
            End If
            Cmd1.Dispose()
            Cn1.Close()
            Dr.Close()
            ' Callers read ObOffer directly. On an exception this returns Nothing and ObOffer
            ' is reset to no offer.
            Return ObOffer
        Catch ex As Exception
            ObOffer(0) = 0
            ObOffer(1) = 0
            ObOffer(2) = 0
        Finally
            If Dr IsNot Nothing Then Dr.Close()
            Cn1.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True when any grid line's ProductItem is numerically equal to T, and False
    ''' otherwise, including for an empty grid.
    ''' </summary>
    Public Function ValdtionData(T As String) As Boolean
        ValdtionData = False
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Val(row.Cells("ProductItem").Value) = T Then
                ValdtionData = True
            End If
        Next
        Return ValdtionData
    End Function

    ''' <summary>
    ''' Adds to DSJ ("ViewQuantityProdectN") the component items of a joined item line, each at
    ''' the line quantity times its share; the save takes their stock out.
    ''' </summary>
    Public Sub loadDispalyItemJoin(ItemID As String, UnitID As String, Qty As String, WarID As String, BatchNo As String)
        Try
            Using Cn As New SqlClient.SqlConnection(SqlConstring)
                Dim da As New SqlClient.SqlDataAdapter("SELECT ItemID As ItemIDJ,UnitID as UnitIDJ,@WarID as WareHouseIDJ,Quantity*@Qty as QuantityJ,Quantity,Qty as QuantityFullJ,JoinItem As JoinItemID,JoinUnitID,UnitPriceAverage as CostPriceJ,AmountVan,@BatchNo as BatchNoJ,TaxCode FROM View_ItemsJoin where BranchID=@BranchID And JoinItem=@JoinItem And JoinUnitID=@JoinUnitID", Cn)
                da.SelectCommand.Parameters.AddWithValue("@WarID", Val(WarID))
                da.SelectCommand.Parameters.AddWithValue("@Qty", Val(Qty))
                da.SelectCommand.Parameters.AddWithValue("@BatchNo", If(BatchNo, ""))
                da.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                da.SelectCommand.Parameters.AddWithValue("@JoinItem", ItemID)
                da.SelectCommand.Parameters.AddWithValue("@JoinUnitID", UnitID)
                ' Fill appends to the "ViewQuantityProdectN" table, so rows from earlier calls
                ' stay until that table is cleared. Example: a component with Quantity 2 on a line
                ' of 3 gives QuantityJ 6. Errors are swallowed.
                da.Fill(DSJ, "ViewQuantityProdectN")
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the discount offer (PayType 0) active now for the item and unit. It overwrites
    ''' TxtPrice with the offer price and TxtDiscountItems with the per-unit discount times TxtQty;
    ''' for example, a discount of 1.5 with quantity 4 gives 6. Nothing changes when offers are off,
    ''' CustOffer is "1" or "2", no offer matches, or an error is swallowed.
    ''' </summary>
    Public Sub GetOfferDiscount(ByVal ItemsID As String, ByVal UnitID As String, ByVal BatchNo As String)
        Try
            If OfferItems = "0" Then Exit Sub
            If CustOffer = "1" Or CustOffer = "2" Then Exit Sub
            Dim Str As String = ""
            Dim strCodes As Short = 0
            Dim DtCheck As New DataTable
            Ad = New SqlClient.SqlDataAdapter("Select Price,DiscountDetails from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=0", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", If(ItemsID, ""))
            Ad.SelectCommand.Parameters.AddWithValue("@UnitID", UnitID)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            DtCheck.Clear()
            Ad.Fill(DtCheck)
            If DtCheck.Rows.Count > 0 Then
                Me.TxtPrice.Text = Val(DtCheck.Rows(0).Item("Price").ToString)
                Me.TxtDiscountItems.Text = Math.Round(Val(DtCheck.Rows(0).Item("DiscountDetails").ToString) * Val(Me.TxtQty.Text), 4)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reprices lines under bundle offers. With T "D", lines priced by an offer (St "1") that now
    ''' hold less than QuantityS are unmarked first and lose their offer discount. Then each line
    ''' with an offer SNo still at St 0 starts the repricing of its whole SNo group.
    ''' </summary>
    Public Sub GetOfferPrice(ByVal T As String)
        If CustOffer = "1" Or CustOffer = "2" Then Exit Sub
        'تحديد الاصناف الذي كميته أقل من كمية العرض
        If T = "D" Then
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("St").Value = "1" Then
                    If Val(row.Cells("Quantity").Value) < Val(row.Cells("QuantityS").Value) Then
                        row.Cells("St").Value = 0
                        row.Cells("SGroNo").Value = ""
                        'تصفير الخصم في الأصناف المسوى عليها خصم عرض
                        If Val(row.Cells("SNo").Value) <> 0 Then
                            row.Cells("DiscountDetails").Value = 0
                            ' Tax is recomputed on the full total at TaxPerItem percent, times
                            ' ProTax and BranchProTax.
                            row.Cells("TaxDetails").Value = Math.Round(((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value)) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                            row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)
                        End If
                    End If
                End If
            Next
        End If
        'حساب سعر العرض اذا حقق الشرط
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            ' Lines that the group routine marks St 1 are skipped by later passes of this loop, so
            ' each group is priced once.
            If Val(row.Cells("SNo").Value) <> 0 Then
                If Val(row.Cells("St").Value) = 0 Then
                    If Val(row.Cells("PriceS").Value) = 0 Then
                        IsValisIndexPriceZero(row.Cells("SNo").Value)
                    Else
                        IsValisIndexPriceStand(row.Cells("SNo").Value)
                    End If
                End If
            End If
        Next
    End Sub

    '----------------------------------------------------------------------------------------------
    'سعر العرض اذا كان سعر البيع صفر
    Public Function IsValisIndexPriceZero(ByVal SNo As String) As String
        ' Handles offers whose PriceS is 0, where the discount is taken from the lines' own
        ' prices. Lines of group SNo still at St 0 are scanned in grid order. A line that holds
        ' QuantityS alone is discounted by itself, while smaller lines pool their quantities until
        ' the pool reaches QuantityS. Lines left when the scan ends without a full pool get no
        ' discount. Errors are swallowed.
        Try
            Dim ZQty As String = "0"
            Dim ZStr As String = ""
            Dim ZPrice As String = "0"
            Dim ZValRow As String = "0"
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("St").Value = 0 Then
                    If Val(row.Cells("SNo").Value) = SNo Then
                        If Val(row.Cells("Quantity").Value) >= Val(row.Cells("QuantityS").Value) Then
                            ' Meeting the threshold alone takes one unit's price off for each
                            ' completed multiple of QuantityS the row holds. Example: price 10,
                            ' quantity 6 and QuantityS 3 give a discount of 20.
                            row.Cells("DiscountDetails").Value = Math.Round(Val(row.Cells("Price").Value) * Int(Val(row.Cells("Quantity").Value) / Val(row.Cells("QuantityS").Value)), 4)
                            row.Cells("TaxDetails").Value = Math.Round(((Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value)) * Val(row.Cells("TaxPerItem").Value)) * 0.01, 4)
                            row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - Val(row.Cells("DiscountDetails").Value) + Val(row.Cells("TaxDetails").Value), 4)
                            row.Cells("St").Value = 1
                            row.Cells("SGroNo").Value = "ZF" & row.Index.ToString
                        Else
                            ' In pooling, ZQty sums the quantities and ZStr lists the row indexes
                            ' joined by "&".
                            ZQty = Val(row.Cells("Quantity").Value) + Val(ZQty)
                            If ZStr = "" Then
                                ZStr = row.Cells("ItemID").RowIndex.ToString
                            Else
                                ZStr = ZStr & "&" & row.Cells("ItemID").RowIndex.ToString
                            End If
                            ' Once the pool reaches QuantityS, every pooled line is marked St 1
                            ' with SGroNo "PZ" plus the first index. Only the cheapest pooled line
                            ' is discounted, the later one when prices are equal. Example: with
                            ' QuantityS 3, a line of 1 at 10 and a line of 2 at 7 make 3 units.
                            ' The line at 7 holds fewer than 3, so VQty is 1 and its discount is
                            ' 7.
                            If Val(ZQty) >= Val(row.Cells("QuantityS").Value) Then
                                Dim VStr() = ZStr.Split("&")
                                For iz As Integer = 0 To VStr.Length - 1
                                    If iz = 0 Then
                                        ZPrice = Val(DGVINVOICE.Rows.Item(VStr(0)).Cells("Price").Value)
                                    End If
                                    If Val(ZPrice) >= Val(DGVINVOICE.Rows.Item(VStr(iz)).Cells("Price").Value) Then
                                        ZPrice = Val(DGVINVOICE.Rows.Item(VStr(iz)).Cells("Price").Value)
                                        ZValRow = VStr(iz)
                                    End If
                                    DGVINVOICE.Rows.Item(VStr(iz)).Cells("St").Value = 1
                                    DGVINVOICE.Rows.Item(VStr(iz)).Cells("SGroNo").Value = "PZ" & VStr(0)
                                Next
                                Dim VQty As String = "0"
                                If Val(DGVINVOICE.Rows.Item(ZValRow).Cells("Quantity").Value) < Val(DGVINVOICE.Rows.Item(ZValRow).Cells("QuantityS").Value) Then
                                    VQty = 1
                                Else
                                    VQty = Val(DGVINVOICE.Rows.Item(ZValRow).Cells("Quantity").Value) / Val(DGVINVOICE.Rows.Item(ZValRow).Cells("QuantityS").Value)
                                End If
                                DGVINVOICE.Rows.Item(ZValRow).Cells("DiscountDetails").Value = Math.Round(Val(ZPrice * VQty), 4)
                                ' Tax here uses TaxPerItem alone, without the ProTax and
                                ' BranchProTax multipliers of GetOfferPrice's reset pass.
                                DGVINVOICE.Rows.Item(ZValRow).Cells("TaxDetails").Value = Math.Round(((Val(DGVINVOICE.Rows.Item(ZValRow).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows.Item(ZValRow).Cells("DiscountDetails").Value)) * Val(DGVINVOICE.Rows.Item(ZValRow).Cells("TaxPerItem").Value)) * 0.01, 4)
                                DGVINVOICE.Rows.Item(ZValRow).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows.Item(ZValRow).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows.Item(ZValRow).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows.Item(ZValRow).Cells("TaxDetails").Value), 4)
                                ' The pool is reset so later lines of the group can form another
                                ' one.
                                ZQty = 0
                                ZPrice = 0
                                ZValRow = 0
                                ZStr = ""
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    '----------------------------------------------------------------------------------------------------------------------
    'سعر العرض اذا كان سعر البيع غير صفر
    Public Function IsValisIndexPriceStand(ByVal SNo As String) As String
        ' Handles offers with a set price, where PriceS is the tax-inclusive price of QuantityS
        ' units. A line that holds QuantityS alone is priced in proportion to its quantity.
        ' Smaller lines pool until both the quantity and the pre-tax total reach the offer, and
        ' then the saving is spread over them. Errors are swallowed.
        Try
            Dim QqQty As Decimal = 0
            Dim ZStr As String = ""
            Dim QqTotal As Decimal = 0
            Dim ZValRow As String = "0"
            Dim PriceOffer As Decimal = 0

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("St").Value = 0 Then
                    If Val(row.Cells("SNo").Value) = SNo Then
                        If Val(row.Cells("Quantity").Value) >= Val(row.Cells("QuantityS").Value) Then
                            ' For a single line, QNew is the tax-inclusive target for its whole
                            ' quantity, VNew is the tax inside it, and the discount makes the net
                            ' equal QNew. Example: PriceS 30, QuantityS 3 and 3 units at 12 with
                            ' 15 percent tax give a total of 36. That yields QNew 30, VNew 3.913,
                            ' a discount of 9.913 and a net of 30.
                            Dim QNew As Decimal = Math.Round(Val(row.Cells("PriceS").Value) / Val(row.Cells("QuantityS").Value) * Val(row.Cells("Quantity").Value), 4)
                            Dim VNew As Decimal = Math.Round(QNew - QNew / ((Val(row.Cells("TaxPerItem").Value) * 0.01) + 1), 4)
                            Dim TNew As Decimal = Val(row.Cells("TotalDetails").Value) - QNew + VNew
                            row.Cells("DiscountDetails").Value = Math.Round(TNew, 4)
                            row.Cells("TaxDetails").Value = Math.Round(VNew, 4)
                            row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) - TNew + VNew, 4)
                            row.Cells("St").Value = 1
                            row.Cells("SGroNo").Value = "SF" & row.Index.ToString
                        Else
                            ' In pooling, QqQty and QqTotal sum the quantity and pre-tax total of
                            ' the pooled lines, and ZStr lists their indexes.
                            QqQty = QqQty + Val(row.Cells("Quantity").Value)
                            QqTotal = QqTotal + Val(row.Cells("TotalDetails").Value)
                            If ZStr = "" Then
                                ZStr = row.Cells("ItemID").RowIndex.ToString
                            Else
                                ZStr = ZStr & "&" & row.Cells("ItemID").RowIndex.ToString
                            End If
                            If QqQty >= Val(row.Cells("QuantityS").Value) Then
                                ' PriceOffer takes the tax out of PriceS at the current line's
                                ' TaxPerItem rate. The pool is applied only when its pre-tax total
                                ' is at least that, so the offer never raises a price.
                                PriceOffer = Math.Round(Val(row.Cells("PriceS").Value) / ((Val(row.Cells("TaxPerItem").Value) * 0.01) + 1), 4)
                                If QqTotal >= PriceOffer Then
                                    Dim ValOfferStr() = ZStr.Split("&")
                                    Dim VTotal As Decimal = 0
                                    For Each VStr As Object In ValOfferStr
                                        If VStr <> "" Then
                                            VTotal = VTotal + Val(DGVINVOICE.Rows(VStr).Cells("TotalDetails").Value)
                                        End If
                                    Next
                                    Dim VHead As Decimal = 0
                                    ' The saving QqTotal - PriceOffer is split by each line's
                                    ' share of the pooled total, rounded to 4 places. The last
                                    ' line takes the remainder so the parts add up exactly.
                                    ' Example: totals of 20 and 15 with PriceS 34.5 at 15 percent
                                    ' give PriceOffer 30 and a saving of 5. The first line gets
                                    ' 2.8571 and the last 2.1429.
                                    For iz As Integer = 0 To ValOfferStr.Length - 1
                                        ZValRow = ValOfferStr(iz)
                                        If ZValRow <> "" Then
                                            Dim VQnty1 As Decimal = Val(DGVINVOICE.Rows(ZValRow).Cells("TotalDetails").Value)
                                            Dim VQnty2 As Decimal = VQnty1 / VTotal
                                            Dim VMultDis As Decimal = Math.Round((QqTotal - PriceOffer) * VQnty2, 4)
                                            If iz = ValOfferStr.Length - 1 Then
                                                VMultDis = QqTotal - PriceOffer - VHead
                                            End If
                                            VHead = VHead + VMultDis
                                            ' Tax is charged on the line's total after its share
                                            ' of the saving, for example (20 - 2.8571) x 0.15 =
                                            ' 2.5714.
                                            Dim VMultDis4 As Decimal = Math.Round((VQnty1 - VMultDis) * (Val(DGVINVOICE.Rows(ZValRow).Cells("TaxPerItem").Value) * 0.01), 4)
                                            DGVINVOICE.Rows(ZValRow).Cells("DiscountDetails").Value = (VMultDis)
                                            DGVINVOICE.Rows(ZValRow).Cells("TaxDetails").Value = (VMultDis4)
                                            DGVINVOICE.Rows(ZValRow).Cells("NetDetails").Value = (VQnty1 - VMultDis) + VMultDis4
                                            DGVINVOICE.Rows(ZValRow).Cells("St").Value = 1
                                            ' Every pooled line is marked St 1 with SGroNo "PS"
                                            ' plus the first listed index.
                                            DGVINVOICE.Rows(ZValRow).Cells("SGroNo").Value = "PS" & ValOfferStr(0)
                                        End If

                                    Next
                                    ' The pool is reset after a successful application so later
                                    ' lines can form another.
                                    QqQty = 0
                                    QqTotal = 0
                                    ZStr = ""
                                Else
                                    ' When the offer would not lower the price, the current line
                                    ' is taken back out of the pool and the earlier lines wait for
                                    ' more. Trimming removes only the index digits and leaves the
                                    ' "&" behind. That is why the loops skip blank pieces: "0&"
                                    ' plus "&2" splits into "0", "" and "2".
                                    ZStr = ZStr.Substring(0, ZStr.Length - row.Cells("ItemID").RowIndex.ToString.Length)
                                    QqQty = QqQty - Val(row.Cells("Quantity").Value)
                                    QqTotal = QqTotal - Val(row.Cells("TotalDetails").Value)
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

End Class
