' Runs the cashier sales invoice form's permission-based field locking, its customer-display and
' scale settings, loading of a saved invoice into the grid, and the transfer of an electronic
' order into a new cash invoice. TransferElectronicOrder starts a new record and calls
' LoadElectronicOrderForTransfer. That method reads the order header, then feeds each order line
' through AddItemLikeManual, which fills the item entry controls and calls BtnAddItems.
' LockTransferMode then restricts editing. The fields TransferOrderCode, TransferOrderID and
' TransferOrderPayType hold the transfer state: transfer mode lasts while TransferOrderCode is
' non-empty, and ClearTransferMode resets all three. The remaining helpers mark an order as done,
' pick its payment type, and detect an order that already has a saved invoice.
Imports System.Data.SqlClient
Imports Classes
Imports EInvoiceZatca
Imports System.Net.Mail
Imports System.Drawing
Imports Reports
Imports System.ComponentModel
Imports System.Data
Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

#Region "Enabling Permission"
    ''' <summary>
    ''' Each check changes only its own controls, and in one direction. Controls it does not touch
    ''' keep their current state, so lacking permission 608 never makes TxtNetItems read-only here.
    ''' </summary>
    Public Sub PriceType()
        If ClsPer.HasPermission(PermissionString, 553) = False Then
            TxtPrice.ReadOnly = True
        End If
        If ClsPer.HasPermission(PermissionString, 608) Then          'تعديل اجمالي سطر الفاتورة
            TxtNetItems.ReadOnly = False
        End If
        If ClsPer.HasPermission(PermissionString, 413) = False Then
            TxtDiscountItems.ReadOnly = True
            TxtDiscountAmount.ReadOnly = True
            TxtDiscountPer.ReadOnly = True
        End If
    End Sub
#End Region
#Region "Fill_DataDisplyScaleLED"
    Public Sub GetScaleSetting()
        ' The serial display settings are read only when ZTypeLED is positive. Otherwise LedType
        ' "0" and an empty PortNo make DisplayLEDCustomerWelcome skip sending. The settings after
        ' the If are read in both cases.
        If Val(Clsmain.GetRegValue(Clsmain.GetApplicationName, "ZTypeLED")) > 0 Then
            LedType = Clsmain.GetRegValue(Clsmain.GetApplicationName, "ZTypeLED")
            MSGWelcome = Clsmain.GetRegValue(Clsmain.GetApplicationName, "ZMSGWelcome")
            PortNo = Clsmain.GetRegValue(Clsmain.GetApplicationName, "ZPortNo")
            Speed = Clsmain.GetRegValue(Clsmain.GetApplicationName, "ZSpeed")
            ParityNo = Clsmain.GetRegValue(Clsmain.GetApplicationName, "ZParityNo")
            DataBit = Clsmain.GetRegValue(Clsmain.GetApplicationName, "ZDataBit")
            StopBit = Clsmain.GetRegValue(Clsmain.GetApplicationName, "ZStopBit")
            HandShaking = Clsmain.GetRegValue(Clsmain.GetApplicationName, "ZHandShaking")
        Else
            LedType = "0"
            PortNo = ""
        End If
        POSFlag = Clsmain.GetRegValue(Clsmain.GetApplicationName, "PostFlag")
        PosCode = Clsmain.GetRegValue(Clsmain.GetApplicationName, "PosCode")
        TotalPriceCategory = Clsmain.GetRegValue(Clsmain.GetApplicationName, "Price")
        Weight = Clsmain.GetRegValue(Clsmain.GetApplicationName, "Weight")
        CheckDigit = Clsmain.GetRegValue(Clsmain.GetApplicationName, "CheckDigit")
        WeightTax = Clsmain.GetRegValue(Clsmain.GetApplicationName, "ChTax")
    End Sub

    Private Sub DisplayLEDCustomerWelcome(ByVal TypeShow As String, ByVal amount As String)

        Try
            ' Both a port and a display type are required before anything is sent. Any exception
            ' from the send is discarded, so the caller carries on as if the message went out.
            If (Not PortNo = "" And Not LedType = "0") Then
                Clsmain.SendCommDisplayLED(MSGWelcome, LedType, TypeShow, amount, PortNo, Speed, DataBit, StopBit, ParityNo)
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "FillGridAdju"
    Private Sub FillGridAdju()

        ' Picks the Arabic or English item name column for the name shown in the grid.
        Dim Langu As String = ""
        If currentLanguage = "ar-Sa" Then
            Langu = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            Langu = "ItemNameEng"
        End If
        ' When a line has a batch, the display name gets the batch appended: ItemName "Tea" with
        ' BatchNo "B7" shows as "Tea # B7". Columns are aliased to the grid's column names, and ID
        ' and St are returned as 0.
        Ad = New SqlDataAdapter("Select 0 as ID,InvoiceCode,ItemID,Case When " & " BatchNo ='' then " & Langu & " else " & Langu & " +' # '+ BatchNo" & " end " & " as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem,ItemSpID,UnitSpID,EmployeeID,ComisEmp,SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,0 as St,SpeciaState as SGroNo,TaxCode,AmountVan,ItemTaxCode from ViewAllInvoice_InvoiceDetails " & "where InvoiceCode =@InvoiceCode and BranchID=@BranchID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        ' The command builder is attached to Ad so the adapter can generate insert, update and
        ' delete commands for TbD from this select.
        cmd = New SqlCommandBuilder(Ad)
        ' Clearing first keeps a second fill from adding rows on top of those from the previous
        ' invoice.
        TbD.Clear()

        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD


    End Sub
#End Region
#Region "TxtQty_KeyPress:EnterCharValisNo"
    Private Sub TxtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtQty.KeyPress
        ' Digits 0-9 (codes 48-57), the decimal point (46) and backspace (8) pass through. Every
        ' other key is marked handled, so it never reaches the box.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
            Exit Sub
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
            Exit Sub
        Else
            e.Handled = True
        End If
    End Sub

#End Region

#Region "FillUnitPrice"
    Private Sub CmbUnitName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        FillUnitPrice()
    End Sub
    Public Sub FillUnitPrice()
        ' The call loads the price, cost, fill quantity and tax values into ClsItem's fields,
        ' which the lines below copy into the entry boxes.
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, CmbPrice.SelectedIndex, PriceSalesman)
        TxtQtyFill.Text = Val(ClsItem.ItemQtyFill)
        TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesPrics), 4)
        TxtCostPrice.Text = Math.Round(Val(ClsItem.ItemCostPrice), 4)
        TxtTaxCode.Text = ClsItem.ItemTaxCode
        ' TaxPerOld keeps the item's own tax percent before the product and branch factors are
        ' applied.
        TaxPerOld = Val(ClsItem.ItemTaxPer)
        TxtPriceSalsman.Text = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
        ' The effective tax percent is the item percent times ProTax times BranchProTax. For
        ' example, 15 × 1 × 1 gives 15, while a 0 in either factor gives 0.
        TxtTaxPerItem.Text = (Val(ClsItem.ItemTaxPer) * Val(ProTax) * Val(BranchProTax))
    End Sub

    '------------Electronic Orders Transfer----------------
    Public Sub TransferElectronicOrder(ByVal orderCode As String, ByVal orderId As String)

        ''حفظ الفاتوره الحاليه قبل البدء بأمر الشراء الجديد
        If Me.Visible = True Then
            ' The prompt appears only when the visible form has an unsaved invoice with lines.
            ' Answering anything but Yes leaves the current invoice and the transfer state
            ' untouched.
            If BtnSave.Enabled = True Then
                If DGVINVOICE.Rows.Count > 0 Then
                    If Windows.Forms.MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> System.Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                End If
            End If
        End If

        ''استخراج تفاصيل امر الشراء
        TransferOrderCode = orderCode
        ' The order code and ID are stored even when the form is hidden, but the order is loaded
        ' and locked only when the form is visible.
        TransferOrderID = orderId

        ''When Form Still Open
        If Me.Visible = True Then
            ' Starts a clean invoice so the order lines do not merge with earlier ones.
            NEWRECORD()

            ''Load Electronic Order For Transfer 
            LoadElectronicOrderForTransfer()

            ''Lock After Transfer 
            If IsTransferMode() = True Then LockTransferMode()
        End If
    End Sub
    Private Function IsTransferMode() As Boolean
        ' Transfer mode is decided only by a non-empty TransferOrderCode, which ClearTransferMode
        ' empties.
        Return (Not TransferOrderCode = "")
    End Function
    Private Function ReaderText(ByVal reader As SqlDataReader, ByVal fieldName As String) As String
        Try
            ' Null, DBNull and any exception, such as a missing column, all become an empty
            ' string. Callers that pass the result through Val therefore get 0.
            If (reader(fieldName) Is Nothing) OrElse IsDBNull(reader(fieldName)) Then Return ""
            Return reader(fieldName).ToString
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Private Sub LoadElectronicOrderForTransfer()

        Try
            ''Get Electronic Orders Setting
            Clsmain.LoadBranchElectronicOrdersSetting()

            ''Add Invoice Info
            Dim invoiceFoundFlag As Boolean = False
            ' Despite its name, this flag is true when the order's Done column is set, meaning the
            ' order was already transferred. Such orders are rejected below.
            Dim orderNotTransfered As Boolean = False

            Using cn As New SqlConnection(SqlConstring)
                If cn.State = ConnectionState.Closed Then cn.Open()
                ' The header is matched on branch and financial ID as well as code.
                ' UpdateElectronicOrderDone uses the same keys when it sets Done.
                Using cmd As New SqlCommand("Select * from OrderInvoices where InvoiceCode=@InvoiceCode And BranchID=@BranchID And FinancialID=@FinancialID", cn)
                    cmd.Parameters.AddWithValue("@InvoiceCode", TransferOrderCode)
                    cmd.Parameters.AddWithValue("@BranchID", BranchID)
                    cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                    Using rdr As SqlDataReader = cmd.ExecuteReader
                        If rdr.Read Then
                            ''Save Flag,DoneFlag
                            invoiceFoundFlag = True
                            ' A SQL bit read as text gives "True", and "1" covers a numeric value.
                            orderNotTransfered = (ReaderText(rdr, "Done") = "True") OrElse (ReaderText(rdr, "Done") = "1")

                            ''Add Customer Details
                            CmbNameCustomers.SelectedValue = 0
                            CmbNameCustomers.Text = ReaderText(rdr, "CustomerName")
                            TxtMobielNo.Text = ReaderText(rdr, "MobileCustomer")
                            TxtAddress.Text = ReaderText(rdr, "AddressCustomer")
                            TxtCardNo.Text = ReaderText(rdr, "CardNoCustomer")
                            TxtTaxNo.Text = ReaderText(rdr, "PCTaxNo")
                            TxtIdNo.Text = ReaderText(rdr, "IdentNoCustomer")
                            TxtEmailCus.Text = ReaderText(rdr, "EmailCustomer")
                            TxtCopenDiscount.Text = ReaderText(rdr, "CouponNo")
                            TxtBulidNo.Text = ReaderText(rdr, "PCBulidNo")
                            TxtSubNo.Text = ReaderText(rdr, "PCExtraNo")
                            TxtDist.Text = ReaderText(rdr, "PCIDistrict")
                            TxtZip.Text = ReaderText(rdr, "Zip")
                            TxtCountryID.Text = Val(ReaderText(rdr, "CountryID")).ToString
                            TxtCityID.Text = Val(ReaderText(rdr, "CityID")).ToString
                            TxtTypeIdnitityNo.Text = Val(ReaderText(rdr, "TypeIdnitityNo")).ToString
                            ' The notes carry a label followed by the order ID, so the saved
                            ' invoice shows which order it came from.
                            TxtNotes.Text = " رقم الطلب : " & TransferOrderID
                            ''Save Pay Type
                            TransferOrderPayType = CInt(Val(ReaderText(rdr, "PayType")))
                        End If
                    End Using
                End Using
            End Using

            ''Check If Invoice Not Found Or Already Transfered
            If (Not invoiceFoundFlag) Or orderNotTransfered Then
                ' A missing header or an order already marked Done ends the transfer before any
                ' line is added.
                ClearTransferMode()
                Exit Sub
            End If


            ''Add Invoice Details
            ''Preserve promo coupon on first item add
            ''so generic clearing logic does not wipe it,
            ''then restore it for this transfer session
            Dim couponBeforeItems As String = TxtCopenDiscount.Text
            TxtCopenDiscount.Text = ""
            ' Offers are suppressed and ObOffer is zeroed while order lines are added, so only the
            ' order's own prices and discounts apply. The Finally block resets
            ' SkipOffersOnTransfer even on failure.
            SkipOffersOnTransfer = True
            ObOffer(0) = 0
            ObOffer(1) = 0
            ObOffer(2) = 0

            Using cn As New SqlConnection(SqlConstring)
                If cn.State = ConnectionState.Closed Then cn.Open()
                ' Details are matched on the invoice code only and read in ID order, so lines are
                ' added in the order they were stored. IsNull defaults give missing prices,
                ' discounts and costs a value of 0.
                Using cmd As New SqlCommand("Select ItemID,UnitID,IsNull(WarehouseID,0) as WarehouseID,Quantity,IsNull(NotesItem,'') as NotesItem,IsNull(Price,0) as Price,IsNull(DiscountDetails,0) as DiscountDetails,IsNull(TaxPerItem,0) as TaxPerItem,IsNull(TaxCode,'') as TaxCode,IsNull(CostPrice,0) as CostPrice from OrderInvoicesDetails where InvoiceCode=@InvoiceCode order by ID", cn)
                    cmd.Parameters.AddWithValue("@InvoiceCode", TransferOrderCode)
                    Using rdr As SqlDataReader = cmd.ExecuteReader
                        Do While rdr.Read
                            AddItemLikeManual(ReaderText(rdr, "ItemID"), CInt(Val(ReaderText(rdr, "UnitID"))), CInt(Val(ReaderText(rdr, "WarehouseID"))), Val(ReaderText(rdr, "Quantity")), ReaderText(rdr, "NotesItem"), Val(ReaderText(rdr, "Price")), Val(ReaderText(rdr, "DiscountDetails")), Val(ReaderText(rdr, "TaxPerItem")), ReaderText(rdr, "TaxCode"), Val(ReaderText(rdr, "CostPrice")))
                        Loop
                    End Using
                End Using
            End Using

            SkipOffersOnTransfer = False
            ' The coupon and notes are restored after every line has been added, so the
            ' line-adding calls cannot leave them changed.
            TxtCopenDiscount.Text = couponBeforeItems
            TxtNotes.Text = " رقم الطلب : " & TransferOrderID

            ''Refresh Invoice
            SUMTotal()
            ' Totals and delete permissions are refreshed once, after the whole order has been
            ' loaded.
            DeletePermission()

            ''If there is no items then clear transfer mode
            If DGVINVOICE.Rows.Count = 0 Then ClearTransferMode()

        Catch ex As Exception
            ' Any failure drops transfer mode. Lines already added to the grid stay there.
            ClearTransferMode()
        Finally
            SkipOffersOnTransfer = False
        End Try

    End Sub
    ''' <summary>
    ''' Fills the same controls a cashier uses for manual entry, then calls BtnAddItems. Catalog
    ''' values from FillUnitPrice are then overridden by the order's price, discount, tax and, when
    ''' configured, cost.
    ''' </summary>
    Private Sub AddItemLikeManual(ByVal itemNo As String, ByVal unitNo As Integer, ByVal warehouseNo As Integer, ByVal qty As Double, ByVal notes As String, ByVal orderPrice As Double, ByVal orderDiscount As Double, ByVal orderTaxPer As Double, ByVal orderTaxCode As String, ByVal orderCost As Double)

        If itemNo.Trim = "" Then Exit Sub

        ''Fill Text Item No
        CmbItemNo.Text = itemNo

        ''Read Item Name
        Dim itemName As String = ""
        If currentLanguage = "ar-Sa" Then
            itemName = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
        Else
            itemName = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
        End If
        ' An item number with no name in the current language is skipped without adding a line.
        If itemName = "" Then Exit Sub

        ''Fill Text Item Name
        CmbItemName.Text = itemName

        ''Fill Units Combo Box
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
        Else
            Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
        End If

        ''Set Warehouse The First One
        If warehouseNo > 0 Then
            CmbWarehoseName.SelectedValue = warehouseNo
        ElseIf Not WarehousePosID = "0" AndAlso Not String.IsNullOrEmpty(WarehousePosID) Then
            CmbWarehoseName.SelectedValue = WarehousePosID
        End If

        ''Set Unit And Load Price
        If unitNo > 0 Then CmbUnitName.SelectedValue = unitNo
        ' FillUnitPrice must run after the unit is set, because it loads the catalog values for
        ' that unit. The order values below then replace them.
        FillUnitPrice()
        Dim costText As String = TxtCostPrice.Text
        If IsTransferMode() Then
            ' With ElectronicOrdersCostType 1 the order's cost is used. For example, 3.14159 is
            ' stored as 3.1416. Any other setting keeps the catalog cost.
            If Clsmain.ElectronicOrdersCostType = 1 Then
                costText = Math.Round(orderCost, 4).ToString
            End If
        End If
        ' The fill quantity from FillUnitPrice is saved here and written back after the other
        ' boxes change.
        Dim qtyFill As String = TxtQtyFill.Text

        ''Fill Price 
        TxtPrice.Text = Math.Round(orderPrice, 4).ToString

        ''Fill Discount Value
        TxtDiscountItems.Text = Math.Round(orderDiscount, 4).ToString
        TxtTaxPerItem.Text = Math.Round(orderTaxPer, 4).ToString
        If Not orderTaxCode.Trim = "" Then TxtTaxCode.Text = orderTaxCode
        ' A zero or negative quantity becomes 1, so each line is added with at least one unit.
        If qty <= 0 Then qty = 1

        TxtQty.Text = qty.ToString
        TxtCostPrice.Text = costText
        TxtQtyFill.Text = qtyFill
        ' NotesItemR carries the order line's note into BtnAddItems and is cleared afterwards, so
        ' the note does not leak into the next line.
        NotesItemR = notes

        ''Add Item
        BtnAddItems()

        NotesItemR = ""

    End Sub
    Private Sub LockTransferMode()
        EnableFalseTextBox(Me)
        BtnFav.Enabled = False
        BtnAdd.Enabled = False
        BtnDelete.Enabled = False
        ' Save stays available only with at least one line and permission 589. The grid remains
        ' enabled while the entry controls and other actions are locked.
        BtnSave.Enabled = (DGVINVOICE.Rows.Count > 0) AndAlso ClsPer.HasPermission(PermissionString, 589)           ''صلاحية الكاشير للتعديل على احصاء الاصناف حال الاضافة التحويل
        BtnCashier.Enabled = False
        BtnReturnInvoice.Enabled = False
        BtnReturnAmount.Enabled = False
        BtnAddItem.Enabled = False
        PictureBox1.Enabled = False
        PictureBox3.Enabled = False
        TxtDiscountAmount.ReadOnly = True
        TxtDiscountPer.ReadOnly = True
        DGVINVOICE.Enabled = True
        DGVINVOICE.Invalidate()
        BtnSave.Focus()
    End Sub

    ''' <summary>
    ''' Reuses the caller's command object after clearing its parameters. Outside transfer mode it
    ''' does nothing. Setting Done=1 makes a later LoadElectronicOrderForTransfer reject the same
    ''' order.
    ''' </summary>
    Private Sub UpdateElectronicOrderDone(ByVal cmdDone As SqlClient.SqlCommand)
        If TransferOrderCode = "" Then Exit Sub
        cmdDone.Parameters.Clear()
        cmdDone.CommandType = CommandType.Text
        cmdDone.CommandText = "Update OrderInvoices set Done=1 where InvoiceCode=@InvoiceCode And BranchID=@BranchID And FinancialID=@FinancialID"
        cmdDone.Parameters.AddWithValue("@InvoiceCode", TransferOrderCode)
        cmdDone.Parameters.AddWithValue("@BranchID", BranchID)
        cmdDone.Parameters.AddWithValue("@FinancialID", FinancialID)
        cmdDone.ExecuteNonQuery()
    End Sub

    Private Sub RefreshElectronicOrdersReport()
        Try
            If Me.MdiParent Is Nothing Then Exit Sub
            ' Only the first open electronic orders report among the MDI children is refreshed.
            ' Without an MDI parent nothing happens, and errors are ignored.
            For Each frm As Form In Me.MdiParent.MdiChildren
                If TypeOf frm Is FrmReportOfElectronicOrders Then
                    DirectCast(frm, FrmReportOfElectronicOrders).RefreshElectronicOrders()
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ClearTransferMode()
        TransferOrderCode = ""
        TransferOrderID = ""
        TransferOrderPayType = 0
        DGVINVOICE.Invalidate()
    End Sub

    Private Function GetTransferPaymentType() As Integer
        ' Setting 0 follows the order. An order PayType of 0 returns 1, and any other order value
        ' returns 0. Settings 1 to 5 are returned as they are, and anything else falls back to 1,
        ' so setting 7 gives 1 and setting 3 gives 3.
        Dim payType As Integer = Clsmain.ElectronicOrdersPaymentType
        If payType = 0 Then                 ' invoice pay type
            If TransferOrderPayType = 0 Then
                Return 1
            End If
            Return 0
        End If
        If payType < 1 Or payType > 5 Then
            payType = 1
        End If
        Return payType
    End Function

#End Region

    ''تحقّق من تحويل الطلب سابقاً
    Private Function GetTransferredOrderInvoiceNo() As String
        If Val(TransferOrderID) = 0 Then Return "0"
        ' Finds the highest InvoiceID with FrmValue 9 in this branch and financial year whose
        ' DeliveryID equals the order ID. A result of 0 means no invoice was saved for this order.
        Return Clsmain.MaxAccount("Select isnull(Max(InvoiceID),0) from AllInvoices where FrmValue=9 and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and DeliveryID=" & Val(TransferOrderID) & " and DeliveryID<>0").ToString
    End Function

    ''' <summary>
    ''' True only in transfer mode with a non-zero order ID that already has a saved invoice.
    ''' </summary>
    Private Function IsElectronicOrderAlreadySaved() As Boolean
        If Not IsTransferMode() Then Return False
        If Val(TransferOrderID) = 0 Then Return False
        Return Val(GetTransferredOrderInvoiceNo()) > 0
    End Function

    Private Sub HandleOrderAlreadySaved()
        PlayBackgroundSoundFile()
        ' The invoice number must be read before ClearTransferMode empties TransferOrderID,
        ' because GetTransferredOrderInvoiceNo would then return "0".
        Dim invNo As String = GetTransferredOrderInvoiceNo()
        MessageBox.Show(Clsmain.GetMsg("QuTrnsferBook") & " " & invNo, Clsmain.GetMsg("HeaderRepN"))
        RefreshElectronicOrdersReport()
        ClearTransferMode()
        NEWRECORD()
    End Sub

End Class
