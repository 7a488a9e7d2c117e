' Handles the POS sales invoice form's start-up and closing, and loads electronic orders or held
' table orders into the invoice grid. On Shown the form reads the user's permission string, starts
' a new record and builds the rooms plan. If an electronic order is pending,
' LoadElectronicOrderForTransfer fills the customer fields and replays each order line through
' AddItemLikeManual, which fills the same combo boxes and text boxes a cashier uses and then calls
' BtnAddItem. Transfer state lives in TransferOrderCode, and every transfer step checks it through
' IsTransferMode. Otherwise a held table order is reloaded through FillGridAdju("E").
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Data.OleDb
Imports PointOfSales.Caltelio_Dataset
Imports System.Media
Partial Public Class FrmSalesInvoicesPos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the window title from the user name looked up in UsersData, and the info label from
    ''' the branch code, invoice number and current time in 12-hour format with AM/PM; any error is
    ''' swallowed, so a failed lookup leaves the old text in place.
    ''' </summary>
    Public Sub PostGaid(ByVal UserIDR As String)
        Try
            Me.Text = GetMsg("SalesInvoicePOS") & " | " & GetMsg("UserName") & " : " & GetEnter4("UsersData", "UserName", "UserID", UserIDR) & " | " & GetMsg("Date") & " : " & Format(Now, "yyyy/MM/dd") & " | " & GetMsg("Time") & " : " & Format(Now, "hh:mm:ss tt")
            Me.LblInfor.Text = "# " & BranchCodeNo & "-" & TxtInvoiceNo.Text & " # " & Format(Now, "yyyy/MM/dd") & " " & Format(Now, "hh:mm:ss tt") & " #"
        Catch ex As Exception

        End Try

    End Sub
    Private Sub FrmSalesInvoicesPos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Resets the customer LED display before the close prompt, so it is reset even when
            ' the close is cancelled.
            DisplayLEDCustomerWelcome("N", "0")

            ' The prompt appears only while the invoice is still unsaved (BtnSave enabled) and has
            ' lines; Yes lets the form close, and any other answer cancels it and returns focus to
            ' item entry.
            If BtnSave.Enabled = True Then
                If DGVINVOICE.Rows.Count > 0 Then
                    Dim Msg As String = MessageBox.Show(GetMsg("CloseFormN"), GetMsg("HeaderRepN"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1, System.Windows.Forms.MessageBoxOptions.RightAlign)
                    If Msg = vbYes Then
                    Else
                        e.Cancel = True
                        CmbItemNo.Focus()
                    End If
                End If

            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub FrmSalesInvoicesPos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The permission string is read per user and branch before anything else, because
        ' DeletePermission and LockTransferMode check permissions against it.
        PermissionString = GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        NewRecord()
        BuildRoomsPlan()
        If TransferOrderCode <> "" Then
            LoadElectronicOrderForTransfer()
            ' LoadElectronicOrderForTransfer clears transfer mode when the order is missing,
            ' already done or yields no lines, so the mode is checked again here rather than
            ' assumed.
            If IsTransferMode() Then
                LockTransferMode()
            Else
                CmbItemNo.Focus()
            End If
        Else
            CmbItemNo.Focus()
            ' The department picker opens modally only when ShowDep holds the text "True".
            If ShowDep = "True" Then
                Dim FrmShowDepratments As New FrmShowDepratments()
                FrmShowDepratments.ShowDialog()
            End If
            ' SitNo and PerNo carry the table and person numbers into this form; a table other
            ' than "0" loads its held lines, then both are reset to "0" so the next opening does
            ' not reload that table.
            TxtTableNo.Text = SitNo
            TxtPersonNo.Text = PerNo
            If TxtTableNo.Text <> "0" Then
                FillGridAdju("E")
                SitNo = "0"
                PerNo = "0"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns True when the invoice breaks the customer's offer rule: CustOffer "1" or "3" forbids
    ''' a coupon, and "1" or "2" forbids special-offer lines. For example, CustOffer "2" with a
    ''' coupon but no offer lines returns False. An empty grid always returns False.
    ''' </summary>
    Function SelectOfferCustomer() As Boolean
        SelectOfferCustomer = False
        If DGVINVOICE.Rows.Count > 0 Then
            If CustOffer = "1" Or CustOffer = "3" Then
                If TxtCopenDiscount.Text <> "" Then
                    MessageBox.Show(GetMsg("CustomerNotCoupon"), GetMsg("HeaderRepN"))
                    SelectOfferCustomer = True
                    Exit Function
                End If
            End If
            If CustOffer = "1" Or CustOffer = "2" Then
                ' Only reached when no coupon conflict was found for CustOffer "1", since that
                ' case exits above.
                If GetOfferItems() Then
                    MessageBox.Show(GetMsg("CustomerNotSpecialOffer"), GetMsg("HeaderRepN"))
                    SelectOfferCustomer = True
                Else
                End If
            Else
            End If
        Else
        End If
    End Function
    ''' <summary>
    ''' Returns True at the first grid row whose OfferItem cell is not "0"; an exception during the
    ''' scan is swallowed and the result found so far is returned.
    ''' </summary>
    Function GetOfferItems() As Boolean
        GetOfferItems = False
        Try
            For Each row As DataGridViewRow In Me.DGVINVOICE.Rows
                If row.Cells("OfferItem").Value <> "0" Then
                    GetOfferItems = True
                    Exit Function
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    Sub GetScaleSetting()
        ' LED settings are read only when ZTypeLED has a positive numeric value; otherwise LedType
        ' "0" and an empty PortNo make DisplayLEDCustomerWelcome do nothing.
        If Val(GetRegValue(GetApplicationName(), "ZTypeLED")) > 0 Then
            LedType = GetRegValue(GetApplicationName(), "ZTypeLED")
            MSGWelcome = GetRegValue(GetApplicationName(), "ZMSGWelcome")
            PortNo = GetRegValue(GetApplicationName(), "ZPortNo")
            Speed = GetRegValue(GetApplicationName(), "ZSpeed")
            ParityNo = GetRegValue(GetApplicationName(), "ZParityNo")
            DataBit = GetRegValue(GetApplicationName(), "ZDataBit")
            StopBit = GetRegValue(GetApplicationName(), "ZStopBit")
            HandShaking = GetRegValue(GetApplicationName(), "ZHandShaking")
        Else
            LedType = "0"
            PortNo = ""
        End If
        ' POS code, price category, weight barcode, check digit and tax settings are read whether
        ' or not an LED is configured.
        POSFlag = GetRegValue(GetApplicationName(), "PostFlag")
        PosCode = GetRegValue(GetApplicationName(), "PosCode")
        TotalPriceCategory = GetRegValue(GetApplicationName(), "Price")
        Weight = GetRegValue(GetApplicationName(), "Weight")
        CheckDigit = GetRegValue(GetApplicationName(), "CheckDigit")
        WeightTax = GetRegValue(GetApplicationName(), "ChTax")
    End Sub
    Private Sub DisplayLEDCustomerWelcome(TypeShow As String, amount As String)
        Try
            ' Sends to the customer display only when both a port and a non-zero LED type are set;
            ' send errors are ignored so a display fault does not interrupt the sale.
            If PortNo <> "" And LedType <> "0" Then
                ClsMain.SendCommDisplayLED(MSGWelcome, LedType, TypeShow, amount, PortNo, Speed, DataBit, StopBit, ParityNo)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebinds DGVINVOICE to TbD in one of three modes: "S" loads a saved invoice's lines by TxtID,
    ''' "N" loads an empty result with the same columns for a blank grid, and "E" loads the held
    ''' lines of the table in TxtTableNo. Every mode ends with SUMTotal and FillData, so totals
    ''' follow the new rows.
    ''' </summary>
    Private Sub FillGridAdju(ByVal Ty As String)
        Dim Tb1 As New DataTable()
        Dim ItemNa As String = ""
        ' The item-name column follows the UI language: ItemName for "ar-Sa", ItemNameEng for
        ' "en-Us".
        If currentLanguage = "ar-Sa" Then
            ItemNa = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            ItemNa = "ItemNameEng"
        End If
        If Ty = "S" Then
            ' Lines with notes show as name, " # ", then the notes, in CmbItemNameD; lines flagged
            ' ProductItem other than '0' are left out.
            Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When Convert(nvarchar(255), NotesItem) ='' then  " & ItemNa & " else " & ItemNa & " +' # '+ Convert(nvarchar(255), NotesItem) end  as CmbItemNameD,UnitID,WarehouseID,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,NotesItem,TaxPerItem,OfferItem,ProductItem,ItemSpID,EmployeeID,BatchNo,ComisEmp,SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,0 as St,SpeciaState as SGroNo,TaxCode,AmountVan from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=@BranchID and ProductItem='0'", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            ' The command builder is attached to the shared adapter Ad so later updates can
            ' generate SQL from this select.
            cmd = New SqlCommandBuilder(Ad)
            TbD.Clear()
            Ad.Fill(TbD)
            DGVINVOICE.DataSource = TbD
        ElseIf Ty = "N" Then
            ' InvoiceCode='' is used to get the column layout with no rows, giving an empty grid
            ' bound to the same columns as a saved invoice.
            Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID,'' as CmbItemNameD,UnitID,WarehouseID,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,NotesItem,TaxPerItem,OfferItem,ProductItem,ItemSpID,EmployeeID,BatchNo,ComisEmp,SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,0 as St,SpeciaState as SGroNo,TaxCode,AmountVan from ViewAllInvoice_InvoiceDetails where InvoiceCode ='' and BranchID=@BranchID", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            cmd = New SqlCommandBuilder(Ad)
            TbD.Clear()
            Ad.Fill(TbD)
            DGVINVOICE.DataSource = TbD
        ElseIf Ty = "E" Then
            ' Held table lines are those saved from this form type (FrmValue 29) with BookMark
            ' 'True' for the current branch, financial year and a non-zero table number.
            Ad = New SqlDataAdapter("Select ItemID,Case When Convert(nvarchar(255), NotesItem) ='' then " & ItemNa & " else " & ItemNa & " +' # '+ Convert(nvarchar(255), NotesItem) end  as CmbItemNameD,UnitID,WarehouseID,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,NotesItem,TaxPerItem,OfferItem,ProductItem,ItemSpID,EmployeeID,BatchNo,ComisEmp,SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,0 as St,SpeciaState as SGroNo,TaxCode,AmountVan from ViewAllInvoice_InvoiceDetails where ProductItem='0' and BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=29 and BookMark='True' and TablePosNo=@TablePosNo and TablePosNo<>0 and ProductItem='0'", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            Ad.SelectCommand.Parameters.AddWithValue("@TablePosNo", TxtTableNo.Text)
            cmd = New SqlCommandBuilder(Ad)
            ' The same query fills Tb1 only to test whether the table has held lines, and fills
            ' TbD for the grid.
            Tb1.Clear()
            Ad.Fill(Tb1)
            TbD.Clear()
            Ad.Fill(TbD)
            DGVINVOICE.DataSource = TbD
            ' When the table has held lines, item entry is locked, the grid fills the form and the
            ' person count is read from the held invoices; an empty table restores normal entry.
            If Tb1.Rows.Count > 0 Then
                TypeCloseOrder = "1"
                RBON.Checked = True
                PanelGroup.Enabled = False
                PanelItem.Enabled = False
                DGVINVOICE.Dock = DockStyle.Fill
                BtnNew.Enabled = False
                BtnAddNotes.Enabled = False
                GetPersonOrder()
                DeletePermission()
            Else
                TypeCloseOrder = "0"
                PanelGroup.Enabled = True
                PanelItem.Enabled = True
                DGVINVOICE.Dock = DockStyle.Bottom
                BtnAddNotes.Enabled = True
            End If
        End If
        SUMTotal()
        FillData()
    End Sub
    ''' <summary>
    ''' Sets TxtPersonNo to the largest BonusPercent among the table's held invoices. MAX returns
    ''' one row even with no matches, and its NULL becomes "" and then Val gives 0, so an empty
    ''' table shows 0; Finally closes the connection even after an error.
    ''' </summary>
    Function GetPersonOrder()
        Dim cn As New SqlClient.SqlConnection
        Try
            cn.ConnectionString = SqlConstring
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = cn
            If cn.State = ConnectionState.Closed Then cn.Open()
            cmd.CommandText = "Select max(BonusPercent) as PersonNo from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=29 and BookMark='True' and TablePosNo=@TablePosNo and TablePosNo<>0"
            cmd.Parameters.AddWithValue("@BranchID", BranchID)
            cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
            cmd.Parameters.AddWithValue("@TablePosNo", TxtTableNo.Text)
            Dim dr As SqlClient.SqlDataReader
            dr = cmd.ExecuteReader
            If dr.Read Then
                TxtPersonNo.Text = Val(dr("PersonNo").ToString)
            Else
                TxtPersonNo.Text = "0"
            End If
            cmd.Dispose()
            dr.Close()
            cn.Close()
        Catch ex As Exception

        Finally
            cn.Close()
        End Try
    End Function
    Private Sub TxtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtQty.KeyPress, TxtPrice.KeyPress
        ' Shared by TxtQty and TxtPrice: keeps '.' (46), Backspace (8) and the digits '0' to '9'
        ' (48 to 57), and blocks every other key.
        If (Asc(e.KeyChar) <> 46 And Asc(e.KeyChar) <> 8) Then
            If (Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57) Then
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        FillUnitPrice()
    End Sub
    Sub FillUnitPrice()
        ' ClsItem returns its results through properties, which are read right after this call;
        ' the price category is the index selected in CmbPrice.
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, CmbPrice.SelectedIndex, PriceSalesman)
        TxtQtyFill.Text = Val(ClsItem.ItemQtyFill)
        ' Price and cost are rounded to 4 decimals.
        TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesPrics), 4)
        TxtCostPrice.Text = Math.Round(Val(ClsItem.ItemCostPrice), 4)
        TxtTaxCode.Text = ClsItem.ItemTaxCode
        ' Item tax percent is scaled by the branch tax factor, e.g. 15 × 1 gives 15 and 15 × 0
        ' gives 0.
        TxtTaxPerItem.Text = Val(ClsItem.ItemTaxPer) * Val(BranchProTax)
    End Sub
    ' Load an electronic order into the invoice, asking first before unsaved lines are dropped.
    Public Sub TransferElectronicOrder(ByVal orderCode As String, ByVal orderId As String)
        ' The unsaved-lines prompt is shown only when the form is visible; a hidden form just
        ' stores the order code and ID, and the Shown handler loads the order later.
        If Me.Visible Then
            If BtnSave.Enabled AndAlso DGVINVOICE.Rows.Count > 0 Then
                If MessageBox.Show(GetMsg("UndoDocNo"), GetMsg("HeaderRepN"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1, System.Windows.Forms.MessageBoxOptions.RightAlign) <> DialogResult.Yes Then
                    Exit Sub
                End If
            End If
        End If

        TransferOrderCode = orderCode
        TransferOrderID = orderId
        If Me.Visible Then
            NewRecord()
            LoadElectronicOrderForTransfer()
            If IsTransferMode() Then
                LockTransferMode()
            End If
        End If
    End Sub

    ' True while an electronic order is being transferred.
    Private Function IsTransferMode() As Boolean
        Return TransferOrderCode <> ""
    End Function

    ''' <summary>
    ''' Returns "" for Nothing, DBNull or a field the reader cannot return, so callers can pass the
    ''' result straight to Val.
    ''' </summary>
    Private Function ReaderText(ByVal reader As SqlDataReader, ByVal fieldName As String) As String
        Try
            If reader(fieldName) Is Nothing OrElse IsDBNull(reader(fieldName)) Then Return ""
            Return reader(fieldName).ToString()
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reads the order header from OrderInvoices into the customer fields, then replays each
    ''' OrderInvoicesDetails line as a manual add. Transfer mode is cleared when the order is
    ''' missing, already done, produces no lines or raises any error.
    ''' </summary>
    Private Sub LoadElectronicOrderForTransfer()
        Try
            LoadBranchElectronicOrdersSetting()
            Dim hasOrder As Boolean = False
            Dim orderDone As Boolean = False
            Using conRead As New SqlConnection(SqlConstring)
                If conRead.State = ConnectionState.Closed Then conRead.Open()
                Using cmdRead As New SqlCommand("Select * from OrderInvoices where InvoiceCode=@InvoiceCode And BranchID=@BranchID And FinancialID=@FinancialID", conRead)
                    cmdRead.Parameters.AddWithValue("@InvoiceCode", TransferOrderCode)
                    cmdRead.Parameters.AddWithValue("@BranchID", BranchID)
                    cmdRead.Parameters.AddWithValue("@FinancialID", FinancialID)
                    Using Reader As SqlDataReader = cmdRead.ExecuteReader()
                        If Reader.Read Then
                            hasOrder = True
                            ' Done counts as finished when it reads as "True" or "1".
                            orderDone = (ReaderText(Reader, "Done") = "True" OrElse ReaderText(Reader, "Done") = "1")
                            TxtCustomerName.Text = ReaderText(Reader, "CustomerName")
                            TxtMobielNo.Text = ReaderText(Reader, "MobileCustomer")
                            TxtAddress.Text = ReaderText(Reader, "AddressCustomer")
                            TxtCardNo.Text = ReaderText(Reader, "CardNoCustomer")
                            TxtTaxNo.Text = ReaderText(Reader, "PCTaxNo")
                            TxtIdNo.Text = ReaderText(Reader, "IdentNoCustomer")
                            TxtEmailCus.Text = ReaderText(Reader, "EmailCustomer")
                            TxtCopenDiscount.Text = ReaderText(Reader, "CouponNo")
                            TxtBulidNo.Text = ReaderText(Reader, "PCBulidNo")
                            TxtSubNo.Text = ReaderText(Reader, "PCExtraNo")
                            TxtDist.Text = ReaderText(Reader, "PCIDistrict")
                            TxtZip.Text = ReaderText(Reader, "Zip")
                            ' Numeric IDs pass through Val so an empty value becomes "0".
                            TxtCountryID.Text = Val(ReaderText(Reader, "CountryID")).ToString
                            TxtCityID.Text = Val(ReaderText(Reader, "CityID")).ToString
                            TxtTypeIdnitityNo.Text = Val(ReaderText(Reader, "TypeIdnitityNo")).ToString
                            TransferOrderPayType = Val(ReaderText(Reader, "PayType"))
                        End If
                    End Using
                End Using
            End Using

            If Not hasOrder OrElse orderDone Then
                ClearTransferMode()
                Exit Sub
            End If

            ' The coupon is held aside and the box left empty while lines are added, then restored
            ' before totals are computed.
            Dim savedCouponNo As String = TxtCopenDiscount.Text
            TxtCopenDiscount.Text = ""

            ' Offer handling is suppressed and the offer counters zeroed while lines are replayed;
            ' the Finally block clears the flag again even after an error.
            SkipOffersOnTransfer = True
            ObOffer(0) = 0
            ObOffer(1) = 0
            ObOffer(2) = 0

            Using conRead2 As New SqlConnection(SqlConstring)
                If conRead2.State = ConnectionState.Closed Then conRead2.Open()
                ' IsNull defaults stop missing values from failing the adds, and ORDER BY ID keeps
                ' the lines in order-entry order.
                Using cmdRead2 As New SqlCommand("Select ItemID,UnitID,IsNull(WarehouseID,0) as WarehouseID,Quantity,IsNull(NotesItem,'') as NotesItem,IsNull(Price,0) as Price,IsNull(DiscountDetails,0) as DiscountDetails,IsNull(TaxPerItem,0) as TaxPerItem,IsNull(TaxCode,'') as TaxCode,IsNull(CostPrice,0) as CostPrice from OrderInvoicesDetails where InvoiceCode=@InvoiceCode order by ID", conRead2)
                    cmdRead2.Parameters.AddWithValue("@InvoiceCode", TransferOrderCode)
                    Using Rd As SqlDataReader = cmdRead2.ExecuteReader()
                        While Rd.Read()
                            Call AddItemLikeManual(ReaderText(Rd, "ItemID"), CInt(Val(ReaderText(Rd, "UnitID"))), CInt(Val(ReaderText(Rd, "WarehouseID"))), Val(ReaderText(Rd, "Quantity")), ReaderText(Rd, "NotesItem"), Val(ReaderText(Rd, "Price")), Val(ReaderText(Rd, "DiscountDetails")), Val(ReaderText(Rd, "TaxPerItem")), ReaderText(Rd, "TaxCode"), Val(ReaderText(Rd, "CostPrice")))
                        End While
                    End Using
                End Using
            End Using

            SkipOffersOnTransfer = False
            TxtCopenDiscount.Text = savedCouponNo
            SUMTotal()
            DeletePermission()
            ' An order whose lines were all skipped, e.g. unknown item IDs, leaves an empty grid
            ' and so drops transfer mode.
            If DGVINVOICE.Rows.Count = 0 Then ClearTransferMode()
        Catch
            ClearTransferMode()
        Finally
            SkipOffersOnTransfer = False
        End Try
    End Sub

    ' Add an item to the invoice grid as if the cashier typed it manually.
    Private Sub AddItemLikeManual(ByVal itemId As String, ByVal unitId As Integer, ByVal warehouseId As Integer, ByVal qty As Double, ByVal notes As String, ByVal orderPrice As Double, ByVal orderDiscount As Double, ByVal orderTaxPer As Double, ByVal orderTaxCode As String, ByVal orderCost As Double)
        ' Blank item IDs and items with no name in the current language are skipped silently.
        If itemId.Trim = "" Then Exit Sub
        CmbItemNo.Text = itemId

        Dim ItemNa As String = ""
        If currentLanguage = "ar-Sa" Then
            ItemNa = GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
        Else
            ItemNa = GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
        End If
        If ItemNa = "" Then Exit Sub
        CmbItemName.Text = ItemNa

        If currentLanguage = "ar-Sa" Then
            ' Units and warehouses are reloaded for this item and branch before a selection is
            ' made from them.
            FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
        Else
            FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
        End If

        ' Warehouse choice: the order's warehouse if positive, else the POS default WarehousePosID
        ' when set, else whatever the combo box holds after loading.
        If warehouseId > 0 Then
            CmbWarehoseName.SelectedValue = warehouseId
        ElseIf WarehousePosID <> "0" AndAlso Not String.IsNullOrEmpty(WarehousePosID) Then
            CmbWarehoseName.SelectedValue = WarehousePosID
        End If

        If unitId > 0 Then CmbUnitName.SelectedValue = unitId

        ' FillUnitPrice fills catalogue price, cost, tax and fill quantity first; price, discount
        ' and tax percent are then replaced with the order's values.
        FillUnitPrice()

        ' Cost stays the catalogue cost unless transfer mode is on and ElectronicOrdersCostType is
        ' 1, in which case the order's cost is used.
        Dim savedCostPrice As String = TxtCostPrice.Text
        If IsTransferMode() Then
            If ElectronicOrdersCostType = 1 Then
                savedCostPrice = Math.Round(orderCost, 4).ToString
            End If
        End If
        Dim savedQtyFill As String = TxtQtyFill.Text
        TxtPrice.Text = Math.Round(orderPrice, 4).ToString
        TxtDiscountItems.Text = Math.Round(orderDiscount, 4).ToString
        TxtTaxPerItem.Text = Math.Round(orderTaxPer, 4).ToString
        ' A blank tax code in the order keeps the catalogue tax code.
        If orderTaxCode.Trim <> "" Then TxtTaxCode.Text = orderTaxCode

        DataGridView2.Visible = False

        ' A zero or negative quantity becomes 1, e.g. -2 is added as 1.
        If qty <= 0R Then qty = 1R
        TxtQty.Text = qty.ToString

        ' Cost and fill quantity are written back after the quantity, so BtnAddItem reads the
        ' values chosen above.
        TxtCostPrice.Text = savedCostPrice
        TxtQtyFill.Text = savedQtyFill

        ' Line notes reach BtnAddItem through ItemsNotes and are cleared afterwards so later
        ' manual adds carry no notes.
        ItemsNotes = notes
        BtnAddItem(0)
        ItemsNotes = ""
    End Sub

    ' Lock the invoice for editing while an electronic order is transferred.
    Private Sub LockTransferMode()
        EnableFalseTextBox(Me)
        BtnNew.Enabled = False
        ' Saving stays possible only when the grid has lines and the user holds permission 589.
        BtnSave.Enabled = (DGVINVOICE.Rows.Count > 0 AndAlso ClsPer.HasPermission(PermissionString, 589))
        BtnAddItems.Enabled = False
        BtnAddNotes.Enabled = False
        PanelGroup.Enabled = False
        PanelItem.Enabled = False
        PictureBox1.Enabled = False
        PictureBox3.Enabled = False
        TxtDiscountAmount.ReadOnly = True
        TxtDiscountPer.ReadOnly = True
        ' The grid is left enabled while panels, buttons, discounts and text boxes are locked.
        DGVINVOICE.Enabled = True
        DGVINVOICE.Invalidate()
        BtnSave.Focus()
    End Sub
    ''' <summary>
    ''' Marks the transferred order as done, using the caller's command and so its connection.
    ''' Parameters and transaction are reset first, so any earlier use of the command does not carry
    ''' over; nothing happens when no order is being transferred.
    ''' </summary>
    Private Sub UpdateElectronicOrderDone(ByVal cmdDone As SqlCommand)
        If TransferOrderCode = "" Then Exit Sub
        cmdDone.Parameters.Clear()
        cmdDone.CommandType = CommandType.Text
        cmdDone.Transaction = Nothing
        cmdDone.CommandText = "Update OrderInvoices set Done=1 where InvoiceCode=@InvoiceCode And BranchID=@BranchID And FinancialID=@FinancialID"
        cmdDone.Parameters.AddWithValue("@InvoiceCode", TransferOrderCode)
        cmdDone.Parameters.AddWithValue("@BranchID", BranchID)
        cmdDone.Parameters.AddWithValue("@FinancialID", FinancialID)
        cmdDone.ExecuteNonQuery()
    End Sub
End Class
