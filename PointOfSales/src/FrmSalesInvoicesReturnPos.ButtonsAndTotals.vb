' Backs a point-of-sale return invoice form. It loads the invoice lines into a grid bound to the
' table TbD, lets the cashier delete lines with their linked offer and product rows, spreads a
' header discount over the lines, and totals them into the summary boxes. It also controls which
' inputs and the Save button are enabled. A customer LED display is driven only when the registry
' settings name a display type and port. NEWRECORD resets the form for a new invoice. The Shown
' handler must load PermissionString first, because the enable logic and delete checks read it.
Imports System.Data.SqlClient
Imports BasicData.ClsMain
Imports Classes
Imports System.Runtime.InteropServices.WindowsRuntime
Imports System.Resources
Imports EInvoiceZatca
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports PointOfSales.Master_Data.Sales_Data

Partial Public Class FrmSalesInvoicesReturnPos
    Inherits System.Windows.Forms.Form

    Private Sub FrmSalesInvoicesReturnPos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' PermissionString is read before NEWRECORD because BtnEnableFalse, called inside it,
        ' checks permission 285 against it.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        NEWRECORD()
        BuildRoomsPlan()
        CmbItemNo.Focus()
    End Sub
    Public Sub GetScaleSetting()
        ' The display settings are read only when ZTypeLED is a positive number. Otherwise LedType
        ' "0" and an empty PortNo make DisplayLEDCustomerWelcome skip sending.
        If Val(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZTypeLED")) > 0.0 Then
            LedType = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZTypeLED")
            MSGWelcome = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZMSGWelcome")
            PortNo = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZPortNo")
            Speed = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZSpeed")
            ParityNo = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZParityNo")
            DataBit = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZDataBit")
            StopBit = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZStopBit")
            HandShaking = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZHandShaking")
        Else
            LedType = "0"
            PortNo = ""
        End If
        POSFlag = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "PostFlag")
        PosCode = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "PosCode")
        TotalPriceCategory = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "Price")
        Weight = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "Weight")
        CheckDigit = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CheckDigit")
        WeightTax = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ChTax")
    End Sub
    Private Sub DisplayLEDCustomerWelcome(ByVal TypeShow As String, ByVal amount As String)
        Try
            ' Both conditions must hold, so a missing port or type "0" turns every display call
            ' into a no-op. Failures from the serial send are swallowed so a broken display never
            ' stops a sale.
            If PortNo <> "" And LedType <> "0" Then
                Clsmain.SendCommDisplayLED(MSGWelcome, LedType, TypeShow, amount, PortNo, Speed, DataBit, StopBit, ParityNo)
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub FillGridAdju()
        Dim ItemCol As String = ""
        If currentLanguage = "ar-Sa" Then
            ItemCol = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            ItemCol = "ItemNameEng"
        End If
        ' With a POS warehouse set, that number is put into the SQL as a constant column, so every
        ' loaded line reports it as WarehouseID. With none set, the stored column is used.
        Dim TypeW As String = ""
        If WarehousePosID <> 0 Then
            TypeW = WarehousePosID
        Else
            TypeW = "WarehouseID"
        End If
        ' Only lines with ProductItem '0' are loaded. The SqlCommandBuilder below generates update
        ' commands from this select for Ad.
        Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID," + ItemCol + " as CmbItemNameD,UnitID," & TypeW & " as WarehouseID,Quantity,QuantityBouns,QuantityFull,Price," &
                                "TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,NotesItem,TaxPerItem,OfferItem,ProductItem,ItemSpID,EmployeeID,BatchNo,SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,SpeciaState as St,TaxCode,AmountVan" &
                                " from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=@BranchID  and ProductItem='0'", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", PosNo)
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        cmd = New SqlCommandBuilder(Ad)
        ' TbD is cleared before filling so lines from a previous invoice do not stay. In
        ' NEWRECORD, PosNo has just been emptied by CLEARDATA, so this queries InvoiceCode ''.
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
        FillData()
    End Sub
    Private Sub TxtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrice.KeyPress, TxtQty.KeyPress
        ' Accepts the digits 0 to 9, the full stop (46) and Backspace (8). Every other key is
        ' marked handled and never reaches the price or quantity box.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
        Else
            If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
            Else
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub CmbUnitName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        FillUnitPrice()
    End Sub
    Public Sub FillUnitPrice()
        ' Unit prices, cost and tax come from the item first. When a return number is entered, the
        ' values from that returned invoice replace them.
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, PriceSalesman)
        TxtQtyFill.Text = Val(ClsItem.ItemQtyFill)
        TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesPrics), 4)
        TxtCostPrice.Text = Math.Round(Val(ClsItem.ItemCostPrice), 4)
        TxtTaxCode.Text = ClsItem.ItemTaxCode
        ' The item's tax rate is multiplied by BranchProTax, so a BranchProTax of 0 gives a tax
        ' rate of 0.
        TxtTaxPerItem.Text = Val(ClsItem.ItemTaxPer) * Val(BranchProTax)
        If Val(TxtReturnNo.Text) = 0 Then
            Exit Sub
        End If
        ClsReturn.GetInvoiceReturnNotWarehouseItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, TxtReturnNo.Text, "9")
        TxtPrice.Text = Math.Round(Val(ClsReturn.ItemReturnSales), 4)
        TxtQty.Text = 1
        TxtCostPrice.Text = Math.Round(Val(ClsReturn.ItemReturnCost), 4)
        TxtTaxPerItem.Text = Math.Round(Val(ClsReturn.ItemReturnTaxPer), 4)
        ' The stored return discount acts as a percent of quantity times price. For example, 10
        ' with price 50 and quantity 1 gives 10 * 50 * 0.01 = 5.
        TxtDiscountItems.Text = Math.Round(Val(ClsReturn.ItemReturnDiscount) * (Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(0.01)), 4)
    End Sub
    Private Sub DGVINVOICE_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            ' Deletions are allowed only while Save is enabled, so an archived or locked invoice
            ' cannot lose lines.
            If BtnSave.Enabled = True Then
                DeleteROW = ""
                DeleteROW = e.RowIndex.ToString

                ' Without permission 346, the FrmDeleteItemCashier dialog must set DeleteDone to a
                ' non-empty value for the delete to go ahead. It is reset to "" afterwards so the
                ' next delete asks again.
                If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index AndAlso ClsPer.HasPermission(PermissionString, 346) = False Then
                    Dim frm As New FrmDeleteItemCashier
                    frm.ShowDialog()
                    If DeleteDone = "" Then
                        Exit Sub
                    Else
                        DeleteDone = ""
                    End If
                End If
                If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                    Dim RowItemID As String = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                    ' BatchNo stays "", so only linked rows whose ItemSpID is "" are removed with
                    ' the clicked line.
                    Dim BatchNo As String = ""
                    Dim RowOf As String = DGVINVOICE.CurrentRow.Cells("St").Value.ToString
                    ' Removes the clicked row first, then the linked rows that share its St value.
                    ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                    CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                    DeleteMulteRows(RowItemID, BatchNo, RowOf)
                    ' Totals are summed again after the rows are gone, and FillData runs after
                    ' that.
                    SUMTotal()
                    FillData()
                    DeleteROW = ""
                    ClearText()
                    CmbItemNo.Focus()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    Sub DeleteMulteRows(ByVal IteID As String, ByVal BatNo As String, ByVal RowOf As String)
        ' The index starts at Rows.Count - 1, the last grid row.
        Dim TotalRows As Integer = DGVINVOICE.Rows.Count - 1
        ' Walks backwards so that a deletion does not shift rows that have not been checked yet.
        For I = TotalRows To 0 Step -1
            If DGVINVOICE.Rows(I).Cells("St").Value.ToString = RowOf Then
                ' VB's And binds tighter than Or. A row matches when OfferItem equals the item
                ' with the same ItemSpID, or ProductItem equals the item with the same ItemSpID.
                If DGVINVOICE.Rows(I).Cells("OfferItem").Value.ToString = IteID And DGVINVOICE.Rows(I).Cells("ItemSpID").Value.ToString = BatNo _
                        Or DGVINVOICE.Rows(I).Cells("ProductItem").Value.ToString = IteID And DGVINVOICE.Rows(I).Cells("ItemSpID").Value.ToString = BatNo Then
                    ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                    CType(DGVINVOICE.Rows(I).DataBoundItem, DataRowView).Delete()
                End If
            End If
        Next
    End Sub
    Private Sub DGVINVOICE_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            Dim ES As String = ex.ToString
        End Try
    End Sub
    Sub ArchiveFiles()
        If FYear = True Then
            BtnSave.Enabled = False
        End If

    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' Only key-down (&H100) and system key-down (&H104) messages are handled here. All others
        ' pass to the base class untouched.
        If msg.Msg <> &H100 AndAlso msg.Msg <> &H104 Then
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
        If keyData = Keys.F4 Then
            BTNPRINTED()
        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then
                BTNSAVEANDUPDATERECORD()
            End If
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then
                Me.Close()
            End If
        End If
        Select Case keyData
            ' Returning True for F4, F5 and Escape marks them as consumed, even when Save or Exit
            ' is disabled and nothing ran.
            Case Keys.F4, Keys.Escape, Keys.F5
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    Private Sub BTNENABLEDTRUE()
        ' Locks the form: Save is disabled and every text box and combo box at any depth is
        ' disabled.
        BtnSave.Enabled = False
        EnableFalseTextBox(Me)
        TxtPersonNo.Enabled = False
    End Sub
    Private Sub BtnEnableFalse()
        ' Unlocks the form for editing. Without permission 285, item and group selection stay
        ' disabled, so the cashier cannot add items.
        BtnSave.Enabled = True
        EnableTrueTextBox(Me)
        If ClsPer.HasPermission(PermissionString, 285) = False Then
            PanelGroup.Enabled = False
            PanelItem.Enabled = False
            CmbItemNo.Enabled = False
            CmbItemName.Enabled = False
            CmbUnitName.Enabled = False
        Else
            PanelGroup.Enabled = True
            PanelItem.Enabled = True
        End If
        DGVINVOICE.Enabled = True
        DataGridView2.Visible = False
        TxtPersonNo.Enabled = False
    End Sub
    Sub EnableFalseTextBox(ByVal root As Control)
        ' Recurses into each child first, so text boxes and combo boxes inside panels and group
        ' boxes are reached too.
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)

            If TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                CType(ctrl, ComboBox).Enabled = False
            End If
        Next
    End Sub
    Sub EnableTrueTextBox(ByVal root As Control)
        ' Same recursive walk as EnableFalseTextBox, but it enables the controls.
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)

            If TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                CType(ctrl, ComboBox).Enabled = True
            End If
        Next
    End Sub
    Private Sub NEWRECORD()
        Try
            ' CLEARDATA must run before FillGridAdju because it empties PosNo, which the grid
            ' query uses as its invoice code.
            CLEARDATA()
            FillGridAdju()
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            ' The next invoice number comes from MaxRecord8 on AllInvoices, scoped by form value
            ' 10, the branch and the financial year.
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 10, "BranchID", BranchID, "FinancialID", FinancialID)
            TxtInvoiceNo.ReadOnly = False
            BtnEnableFalse()
            TxtInvoiceNo.SelectAll()
            PostGaid(UserLoginID)
            ColorButton()
            GetDeflutCustomer()
            PanelItem.Controls.Clear()
            ' Shows the welcome message with amount 0 on the customer display, if one is
            ' configured.
            DisplayLEDCustomerWelcome("N", "0")
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    Private Sub CLEARDATA()
        ' Only direct children of the form are cleared. Boxes inside panels keep their text apart
        ' from the ones named below.
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Then
                ctrl.Text = ""
            End If
        Next
        CmbItemNo.Focus()
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        TxtTableNo.Text = "0"
        TxtOrderNo.Text = ""
        PosNo = ""
    End Sub
    Private Sub SUMTotal()
        TxtTotals.Text = "0"
        TxtDiscountAmount.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtNet.Text = "0"
        ' Gross is the sum of quantity times price. Discount, tax and net are sums of the stored
        ' row values. For example, rows 2 x 10 and 1 x 5 give a gross of 25, and a discount of 2.5
        ' then gives 10 percent.
        For Each R As DataGridViewRow In DGVINVOICE.Rows
            TxtTotals.Text = (Val(R.Cells("Quantity").Value) * Val(R.Cells("Price").Value)) + Val(TxtTotals.Text)
            TxtDiscountAmount.Text = Val(R.Cells("DiscountDetails").Value) + Val(TxtDiscountAmount.Text)
            TxtTaxTotal.Text = Val(R.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            TxtNet.Text = Val(R.Cells("NetDetails").Value) + Val(TxtNet.Text)
        Next
        ' A zero gross sets the percent to 0 instead of dividing by zero.
        If Val(TxtTotals.Text) = 0 Then
            TxtDiscountPer.Text = 0
        Else
            TxtDiscountPer.Text = Math.Round(((Val(TxtDiscountAmount.Text) * 100) / Val(TxtTotals.Text)), 2)
        End If
        TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(TxtTotals.Text), 2))
        TxtDiscountAmount.Text = Math.Round(Val(TxtDiscountAmount.Text), 2)
        TxtTaxTotal.Text = Clsmain.GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))
        TxtNet.Text = Clsmain.GetDis(Math.Round(Val(TxtNet.Text), 2))
        ' The net is passed through GetDisNo, matching the GetDis call that formats the net box.
        DisplayLEDCustomerWelcome("T", Clsmain.GetDisNo(TxtNet.Text))
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            ' Saves only after Validations passes and the grid has at least one row. An empty grid
            ' shows a message instead.
            If DGVINVOICE.Rows.Count > 0 Then
                SaveRecord()
            Else
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If
    End Sub
    Sub DiscountPetsent()
        If Val(TxtTotals.Text) = 0 Then
            TxtDiscountPer.Text = "0"
        Else
            ' TxtTotals is read back through GetDisNo, matching the GetDis call SUMTotal uses to
            ' write it.
            TxtDiscountPer.Text = Math.Round(((Val(TxtDiscountAmount.Text) * 100) / Val(Clsmain.GetDisNo(TxtTotals.Text))), 2)
        End If
    End Sub
    Private Sub GetDiscountAmount()
        Dim TotalRowOfi As String = "0"
        Dim TotalSumOf As String = "0"
        Try
            If BtnSave.Enabled = True Then

                ' A header discount larger than the gross is refused with a sound and a message,
                ' and both discount boxes are reset to 0.
                If Val(TxtDiscountAmount.Text) > Val(Clsmain.GetDisNo(TxtTotals.Text)) Then
                    PlayBackgroundSoundFile()
                    MessageBox.Show(Clsmain.GetMsg("MaxDiscN"), Clsmain.GetMsg("HeaderRepN"))
                    TxtDiscountAmount.Text = 0
                    TxtDiscountPer.Text = 0
                End If
            End If
            For Each R As DataGridViewRow In DGVINVOICE.Rows
                ' The header discount is split across rows in proportion to each row's total. For
                ' example, a discount of 10 on a gross of 100 gives a row totalling 40 a discount
                ' of 4. With TaxPerItem 15, tax is (40 - 4) * 15 * 0.01 = 5.4 and the net is 41.4.
                R.Cells("DiscountDetails").Value = Math.Round((((Val(TxtDiscountAmount.Text) / Val(Clsmain.GetDisNo(TxtTotals.Text))) * Val(R.Cells("TotalDetails").Value))), 4)
                R.Cells("TaxDetails").Value = Math.Round(((Val(R.Cells("TotalDetails").Value) - Val(R.Cells("DiscountDetails").Value)) * Val(R.Cells("TaxPerItem").Value)) * 0.01, 4)
                R.Cells("NetDetails").Value = Math.Round(Val(R.Cells("TotalDetails").Value) - Val(R.Cells("DiscountDetails").Value) + Val(R.Cells("TaxDetails").Value), 4)
            Next
            ' The summary boxes are rebuilt from the new row values.
            SUMTotal()
        Catch ex As Exception

        End Try
    End Sub
    Sub GetJoinItems()
        ' DSJ is cleared first, so it holds only the join items for the current grid rows. The
        ' grid's new-row placeholder is skipped.
        DSJ.Clear()
        For Each R As DataGridViewRow In DGVINVOICE.Rows
            If Not R.IsNewRow Then
                loadDispalyItemJoin(R.Cells("ItemID").Value.ToString, R.Cells("UnitID").Value,
                                    Val(R.Cells("Quantity").Value), R.Cells("WarehouseID").Value, R.Cells("BatchNo").Value)
            End If
        Next
    End Sub
End Class
