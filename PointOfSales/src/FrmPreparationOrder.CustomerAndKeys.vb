' Handles customer selection, keyboard navigation and invoice-level discount on the
' preparation-order form. When a customer is chosen, GetCustomerData copies that account's price
' type, discount, tax and salesman into the form and refills the customer-branch list; paths that
' do not reach an active customer call GetDeflutCustomer. The form fields CustOffer and ProTax are
' set there, and GetOfferDiscount reads CustOffer to decide whether to look up an item offer.
' KeyUp handlers chain focus from field to field on Enter and open search dialogs on Ctrl; a
' multi-row item search runs CmbItemNo_Leave and then BtnAddItem_Click for each returned row. A
' discount typed as an amount or a percentage is checked against Clsmain.GetDisNo of the totals,
' spread across the grid rows in proportion to their totals, and followed by SUMTotal.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports System.Data
Imports System.Drawing.Text
Imports System.Runtime.InteropServices.ComTypes


Partial Public Class FrmPreparationOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls ClsCust.GetAccountsTree for the selected customer and then reads the ClsCust
    ''' properties that call fills, so that call must come before any of the property reads below.
    ''' </summary>
    Public Sub GetCustomerData()
        Try
            If CmbNameCustomers.Text.Trim <> "" Then
                ' For invoice type index 1, the text must match a list entry. Otherwise a message
                ' is shown, the text is cleared and focus returns to the customer combo.
                If CmbTypeInvoice.SelectedIndex = 1 Then
                    If CmbNameCustomers.SelectedValue Is Nothing Or CmbNameCustomers.SelectedValue = 0 Then
                        MessageBox.Show(Clsmain.GetMsg("CustomerNoFoundN"), Clsmain.GetMsg("HeaderRepN"))
                        CmbNameCustomers.Text = ""
                        CmbNameCustomers.Focus()
                    End If
                End If
                ' A SelectedValue of Nothing or 0 means no listed customer, and both cases fall
                ' through to GetDeflutCustomer.
                If CmbNameCustomers.SelectedValue IsNot Nothing Then
                    If CmbNameCustomers.SelectedValue <> 0 Then
                        ClsCust.GetAccountsTree(CmbNameCustomers.SelectedValue, "0", BranchID)
                        ' When CustomerStats is False, the customer is treated as inactive: a
                        ' message is shown and the default pricing values replace the customer's
                        ' own.
                        If ClsCust.CustomerStats = True Then
                            LblCustomerBalance.Text = Val(ClsCust.CustomerBal)
                            TxtPerCu.Text = ClsCust.CustomerPerDis
                            ProTax = ClsCust.CustomerTypeTax
                            CustOffer = ClsCust.CustomerSpOffersID
                            ' The customer's price type ID is used directly as the CmbPrice index,
                            ' so the IDs must follow the order of the list items.
                            CmbPrice.SelectedIndex = ClsCust.CustomerPriceTypeID
                            CmbNameSalesman.SelectedValue = ClsCust.CustomerSalesmanID
                            ' If the customer has no salesman, the point-of-sale salesman
                            ' SalesmanPosID is used instead, unless that is also "0".
                            If CmbNameSalesman.SelectedValue = 0 Then
                                If SalesmanPosID <> "0" Then
                                    CmbNameSalesman.SelectedValue = SalesmanPosID
                                End If
                            End If
                            If Clsmain.GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) = True Then
                                LblCustomerBalance.ForeColor = Color.White
                            Else
                                LblCustomerBalance.ForeColor = Color.Navy
                            End If
                            ' The branch list is refilled last, keyed on the customer just loaded.
                            FillCustomerBranch(CmbNameCustomers.SelectedValue)
                        Else
                            MessageBox.Show(Clsmain.GetMsg("CustomerNotActive"), Clsmain.GetMsg("HeaderRepN"))
                            CmbNameCustomers.Focus()
                            GetDeflutCustomer()
                        End If
                    Else
                        GetDeflutCustomer()
                    End If
                Else
                    GetDeflutCustomer()
                End If
            Else
                GetDeflutCustomer()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Finds an offer row for the item and unit in the current branch and financial period, where
    ''' the current date and time fall between the offer's start and end. If one is found, the price
    ''' is overwritten and the line discount becomes the per-unit discount times the quantity. For
    ''' example, DiscountDetails 1.5 with TxtQty 4 gives 6.
    ''' </summary>
    Sub GetOfferDiscount(ByVal ItemsID As String, ByVal UnitID As String, ByVal BatchNo As String)
        Try
            ' Setting OfferItems to "0" turns offers off. A CustOffer of "1" or "2" also skips the
            ' lookup, while "0", which GetDeflutCustomer sets, allows it.
            If OfferItems = "0" Then Exit Sub
            If CustOffer = "1" Or CustOffer = "2" Then
                Exit Sub
            End If
            Dim sOffer As String = ""
            Dim ItemF As Int16 = 0
            Dim dtOffer As New DataTable
            ' The current time is formatted as yyyy/MM/dd HH:mm and compared as text with the date
            ' and time columns joined by a space. That range test orders correctly only if the
            ' stored values use the same layout.
            Ad = New SqlDataAdapter("Select Price,DiscountDetails from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=0", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", ItemsID)
            Ad.SelectCommand.Parameters.AddWithValue("@UnitID", UnitID)
            cmd = New SqlCommandBuilder(Ad)
            dtOffer.Clear()
            Ad.Fill(dtOffer)
            ' Only the first matching row is used. When no row matches, the price and discount
            ' boxes keep their current values.
            If dtOffer.Rows.Count > 0 Then
                TxtPrice.Text = Val(dtOffer.Rows(0)("Price").ToString)
                TxtDiscountItems.Text = Math.Round(Val(dtOffer.Rows(0)("DiscountDetails").ToString) * Val(TxtQty.Text), 4)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Restores the pricing fields that GetCustomerData would otherwise fill from a customer: the
    ''' first price type, zero balance and discount, ProTax 1 and CustOffer "0".
    ''' </summary>
    Sub GetDeflutCustomer()
        CmbPrice.SelectedIndex = 0
        LblCustomerBalance.Text = 0
        TxtPerCu.Text = 0
        ProTax = 1
        CustOffer = "0"
    End Sub

    ''' <summary>
    ''' Fills CmbBranchCustomer with the chosen customer's branches for the current BranchID and
    ''' then sets its selected value to 0.
    ''' </summary>
    Sub FillCustomerBranch(ByVal CustID As String)
        Dim Str As String
        Dim TbI As New DataSet
        Str = "SELECT ID,PCName,PCName FROM CustomersBranch where  BranchID=" & BranchID & " and CustomerID=" & CustID & ""
        Clsmain.filldataset(CmbBranchCustomer, TbI, Str, 2)
        CmbBranchCustomer.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' On leaving the salesman field, decides whether the warehouse can be picked. When
    ''' GetSalesmanHisGoods returns 0, or no salesman is set, the list is enabled unless
    ''' WarehousePosID fixes a warehouse; in that case it is selected and locked. Otherwise the
    ''' combo is locked and switched to Simple style so it shows the SalesmanWareN text, and its
    ''' value is set to 0.
    ''' </summary>
    Private Sub CmbNameSalesman_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.Leave
        Try
            If CmbNameSalesman.SelectedValue <> "0" Then
                If Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0 Then
                    CmbWarehoseName.Enabled = True
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                Else
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                    CmbWarehoseName.Text = Clsmain.GetMsg("SalesmanWareN")
                    CmbWarehoseName.SelectedValue = 0
                End If
            Else
                CmbWarehoseName.Enabled = True
                CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' On Enter, focus goes to the net amount only when it is editable, and to the add button
    ''' otherwise.
    ''' </summary>
    Private Sub TxtTaxPerItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTaxPerItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtNetItems.ReadOnly = False Then
                    TxtNetItems.Focus()
                Else
                    BtnAddItem.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' On Enter, focus skips the invoice date when it is disabled and goes to the invoice type
    ''' instead.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        If DTInvoice.Enabled = False Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    CmbTypeInvoice.Focus()
            End Select
        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    DTInvoice.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Enter with no salesman skips the salesman number and jumps to item entry. Ctrl opens a
    ''' search dialog and applies its result unless that result is "0".
    ''' </summary>
    Private Sub CmbNameSalesman_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbNameSalesman.SelectedValue = 0 Then
                    CmbItemNo.Focus()
                Else
                    TxtSalesmanNo.Focus()
                End If
            Case Keys.ControlKey
                Dim Frm As New BasicData.FrmSearchData
                Frm.Frm = "26"
                Frm.ShowDialog()
                If Frm.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves from the batch field to the quantity.
    ''' </summary>
    Private Sub CmbBatchNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter shows the batch field unless CmbBatchNo has exactly one item; in that case the field
    ''' is hidden and focus goes to the quantity. With zero items the field is still shown. Ctrl
    ''' toggles whether the batch field is visible.
    ''' </summary>
    Private Sub CmbWarehoseName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                If CmbBatchNo.Items.Count = 1 Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                    TxtQty.Focus()
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
            Case Keys.ControlKey
                If LblBatchNo.Visible = True Then
                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter after adding a line sends focus back to the salesman, where line entry starts.
    ''' </summary>
    Private Sub BtnAddItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnAddItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbNameSalesman.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter on the new-invoice button moves to the invoice number.
    ''' </summary>
    Private Sub BtnNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceNo.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Ctrl opens a customer search filtered by the invoice type index. On a pick, the handler sets
    ''' the customer and copies tax, address, contact and identity details from the dialog grid's
    ''' first selected row.
    ''' </summary>
    Private Sub CmbNameCustomers_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameCustomers.KeyUp
        ' Under On Error Resume Next, a failing cell read skips only its own assignment, and the
        ' rest of the fields are still filled.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbBranchCustomer.Focus()
            Case Keys.ControlKey
                Dim Frm As New FrmSearchCustomerAll
                Frm.GETTypeNO(CmbTypeInvoice.SelectedIndex)
                Frm.ShowDialog()
                If Frm.CustSearchNo.Trim <> "" Then
                    CmbNameCustomers.SelectedValue = Frm.CustSearchNo
                    CmbNameCustomers.Text = Frm.CustSearchName
                    TxtTaxNo.Text = Frm.DGVINVOICE.SelectedRows(0).Cells("TaxNo").Value.ToString
                    TxtAddress.Text = Frm.DGVINVOICE.SelectedRows(0).Cells("PCAddress").Value.ToString
                    TxtCardNo.Text = Frm.DGVINVOICE.SelectedRows(0).Cells("CardNo").Value.ToString
                    TxtMobielNo.Text = Frm.DGVINVOICE.SelectedRows(0).Cells("Mobile").Value.ToString
                    TxtEmailCus.Text = Frm.DGVINVOICE.SelectedRows(0).Cells("Email").Value.ToString
                    TxtIdNo.Text = Frm.DGVINVOICE.SelectedRows(0).Cells("IdnitityNo").Value.ToString
                    TxtBulidNo.Text = Frm.DGVINVOICE.SelectedRows(0).Cells("PCBulidNo").Value.ToString
                    TxtSubNo.Text = Frm.DGVINVOICE.SelectedRows(0).Cells("PCExtraNo").Value.ToString
                    TxtDist.Text = Frm.DGVINVOICE.SelectedRows(0).Cells("PCIDistrict").Value.ToString
                    TxtZip.Text = Frm.DGVINVOICE.SelectedRows(0).Cells("Zip").Value.ToString
                    ' Country and city fall back to "0" when the cell is DBNull or its numeric
                    ' value is 0.
                    If IsDBNull(Frm.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value) OrElse Val(Frm.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString) = 0 Then
                        TxtCountryID.Text = "0"
                    Else
                        TxtCountryID.Text = Frm.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString
                    End If
                    If IsDBNull(Frm.DGVINVOICE.SelectedRows(0).Cells("CityID").Value) OrElse Val(Frm.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString) = 0 Then
                        TxtCityID.Text = "0"
                    Else
                        TxtCityID.Text = Frm.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString
                    End If
                    ' Val turns the identity type into a number, so empty or non-numeric text
                    ' becomes "0".
                    TxtTypeIdnitityNo.Text = Val(Frm.DGVINVOICE.SelectedRows(0).Cells("TypeIdnitityNo").Value.ToString).ToString
                End If
                ' Focus returns to the customer combo whether or not a customer was picked.
                CmbNameCustomers.Focus()
        End Select
    End Sub

    Private Sub CmbTypeInvoice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbNameCustomers.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Header Enter chain: price type, invoice type, customer, then customer branch.
    ''' </summary>
    Private Sub CmbPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbTypeInvoice.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves from the line discount to the line tax.
    ''' </summary>
    Private Sub TxtDiscountItems_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDiscountItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtTaxItem.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter goes to the tax percentage if it is visible, otherwise to the net amount if it is
    ''' editable, otherwise to the add button. Ctrl shows or hides the tax percentage, but only
    ''' while BtnSave is enabled.
    ''' </summary>
    Private Sub TxtTaxItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTaxItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtTaxPerItem.Visible = True Then
                    TxtTaxPerItem.Focus()
                Else
                    If TxtNetItems.ReadOnly = False Then
                        TxtNetItems.Focus()
                    Else
                        BtnAddItem.Focus()
                    End If
                End If
            Case Keys.ControlKey
                If BtnSave.Enabled = True Then
                    If TxtTaxPerItem.Visible = True Then
                        LblPerTax.Visible = False
                        TxtTaxPerItem.Visible = False
                    Else
                        LblPerTax.Visible = True
                        TxtTaxPerItem.Visible = True
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' When the line discount is disabled, Enter skips it and goes straight to the line tax.
    ''' </summary>
    Private Sub TxtPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtDiscountItems.Enabled = True Then
                    TxtDiscountItems.Focus()
                Else
                    TxtTaxItem.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter stays on the item name while it is empty. Ctrl searches by name. If the dialog's T
    ''' table has rows, each row becomes a full line: the item number is set and CmbItemNo_Leave
    ''' runs, then unit, warehouse, batch and quantity are set and BtnAddItem_Click adds the line.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemName.Text.Trim = "" Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()
                End If
            Case Keys.ControlKey
                If CmbItemName.Text.Trim <> "" Then
                    Dim Frm As New BasicData.FrmSearchItemsAll
                    Frm.GETITEMSNO(CmbItemName.Text, "")
                    Frm.ShowDialog()
                    If Frm.TbI.Tables("T").Rows.Count > 0 Then
                        For R As Integer = 0 To Frm.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = Frm.TbI.Tables("T").Rows(R)("ItemIDI").ToString
                            Call CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = Frm.TbI.Tables("T").Rows(R)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = Frm.TbI.Tables("T").Rows(R)("WarehouseIDI").ToString
                            CmbBatchNo.Text = Frm.TbI.Tables("T").Rows(R)("BatchNoI").ToString
                            TxtQty.Text = Val(Frm.TbI.Tables("T").Rows(R)("QtyI").ToString)
                            Call BtnAddItem_Click(sender, e)
                        Next
                    Else
                        ' With no table rows, a single pick only fills the item fields and moves
                        ' to the unit. Nothing is added, and an empty pick returns focus to the
                        ' name.
                        If Frm.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = Frm.ItemSearchNo
                            CmbItemName.Text = Frm.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = Frm.WareSearchNo
                            CmbBatchNo.SelectedValue = Frm.BacthSearchNo
                        End If
                    End If

                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves to the unit when GetUnitBarcode returns 1 for the text. Otherwise it moves there
    ''' only when the text is not empty.
    ''' </summary>
    Private Sub CmbItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    CmbUnitName.Focus()
                Else
                    If CmbItemNo.Text.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbUnitName.Focus()
                    End If
                End If
            Case Keys.ControlKey
                If CmbItemNo.Text.Trim <> "" Then
                    Dim Frm As New BasicData.FrmSearchItemsAll
                    ' Searches by number, passing the text as the second argument, where
                    ' CmbItemName_KeyUp passes the name as the first.
                    Frm.GETITEMSNO("", CmbItemNo.Text)
                    Frm.ShowDialog()
                    If Frm.TbI.Tables("T").Rows.Count > 0 Then
                        For R As Integer = 0 To Frm.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = Frm.TbI.Tables("T").Rows(R)("ItemIDI").ToString
                            Call CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = Frm.TbI.Tables("T").Rows(R)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = Frm.TbI.Tables("T").Rows(R)("WarehouseIDI").ToString
                            CmbBatchNo.Text = Frm.TbI.Tables("T").Rows(R)("BatchNoI").ToString
                            TxtQty.Text = Val(Frm.TbI.Tables("T").Rows(R)("QtyI").ToString)
                            Call BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If Frm.ItemSearchNo.Trim = "" Then
                            CmbItemNo.Focus()
                        Else
                            CmbItemNo.Text = Frm.ItemSearchNo
                            CmbItemName.Text = Frm.ItemSearchName
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = Frm.WareSearchNo
                            CmbBatchNo.SelectedValue = Frm.BacthSearchNo
                        End If
                    End If

                End If
        End Select
    End Sub

    ''' <summary>
    ''' The quantity must be positive before moving on. "0", "-2" and "abc" all keep focus here,
    ''' because Val("abc") is 0.
    ''' </summary>
    Private Sub TxtQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                Else
                    TxtPrice.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A locked warehouse, such as one fixed by CmbNameSalesman_Leave, is skipped on the way to the
    ''' quantity.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbWarehoseName.Enabled = False Then
                    TxtQty.Focus()
                Else
                    CmbWarehoseName.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Shared by both discount boxes. It lets digits, the period (46) and backspace (8) through and
    ''' sets Handled for any other key, so '5' is accepted and 'a' is dropped.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDiscountAmount.KeyPress, TxtDiscountPer.KeyPress
        Try
            If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
            Else
                If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then Exit Sub
                e.Handled = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Enter in either discount box moves to save.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDiscountAmount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub
    Private Sub TxtDiscountPer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDiscountPer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Converts the percentage into an amount using the discountable total from Clsmain.GetDisNo,
    ''' rounded to 4 places; for example, a total of 250 at 10 percent gives 25. GetDiscountAmount
    ''' then checks the amount and spreads it over the rows.
    ''' </summary>
    Private Sub TxtDiscountPer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountPer.Leave
        TxtDiscountAmount.Text = Math.Round(Val(Clsmain.GetDisNo(TxtTotals.Text)) * Val(TxtDiscountPer.Text) * 0.01, 4)
        Call GetDiscountAmount()
    End Sub

    ''' <summary>
    ''' The typed amount is checked and spread by the same routine the percentage box uses.
    ''' </summary>
    Private Sub TxtDiscountAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountAmount.Leave
        Call GetDiscountAmount()
    End Sub

    ''' <summary>
    ''' Checks and spreads the invoice discount only while BtnSave is enabled. SUMTotal sits outside
    ''' the Try, so it runs in every case, including a disabled button or an exception part way
    ''' through.
    ''' </summary>
    Private Sub GetDiscountAmount()
        Dim DisNo As Double
        Try
            If BtnSave.Enabled = True Then
                DisNo = Val(Clsmain.GetDisNo(TxtTotals.Text))
                ' With nothing to discount, both boxes reset to 0. An amount above the
                ' discountable total is refused with a message and both boxes are also reset.
                If DisNo = 0 Then
                    TxtDiscountAmount.Text = 0
                    TxtDiscountPer.Text = 0
                Else
                    If Val(TxtDiscountAmount.Text) > DisNo Then
                        MessageBox.Show(Clsmain.GetMsg("MaxDiscN"), Clsmain.GetMsg("HeaderRepN"))
                        TxtDiscountAmount.Text = 0
                        TxtDiscountPer.Text = 0
                    End If
                End If
                DisNo = Val(Clsmain.GetDisNo(TxtTotals.Text))
                ' Each row's share is the amount divided by DisNo, times the row total. For
                ' example, a discount of 30 against DisNo 300 gives a row totalling 100 a discount
                ' of 10. The grid's new-row placeholder is skipped.
                For Each r As DataGridViewRow In DGVINVOICE.Rows
                    If r.IsNewRow Then
                        Continue For
                    End If
                    If DisNo = 0 Then
                        r.Cells("DiscountDetails").Value = 0
                    Else
                        r.Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountAmount.Text) / DisNo * Val(r.Cells("TotalDetails").Value), 4)
                    End If
                    ' Tax is charged after the discount. For example, (100 − 10) × 15% gives 13.5,
                    ' and the net is 100 − 10 + 13.5 = 103.5, each value rounded to 4 places.
                    r.Cells("TaxDetails").Value = Math.Round((Val(r.Cells("TotalDetails").Value) - Val(r.Cells("DiscountDetails").Value)) * Val(r.Cells("TaxPerItem").Value) * 0.01, 4)
                    r.Cells("NetDetails").Value = Math.Round(Val(r.Cells("TotalDetails").Value) - Val(r.Cells("DiscountDetails").Value) + Val(r.Cells("TaxDetails").Value), 4)
                Next
            End If
        Catch ex As Exception

        End Try
        Call SUMTotal()
    End Sub
    ''' <summary>
    ''' Enter moves on to the car. Ctrl reloads the fund list from MainData, using Arabic names for
    ''' ar-Sa and English names for en-Us; any other language leaves the list as it is.
    ''' </summary>
    Private Sub CmbFund_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbFund.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbCarName.Focus()
            Case Keys.ControlKey
                ' The current selection is kept before the reload and put back after it.
                Dim SelectVal As Integer = CmbFund.SelectedValue
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOX8("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOX8("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
                End If
                CmbFund.SelectedValue = SelectVal
        End Select
    End Sub

    Private Sub CmbFund_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFund.SelectionChangeCommitted

    End Sub
End Class
