' Handles a return against an earlier invoice, plus Enter and Ctrl key navigation across the
' header and item fields. Leaving the source-number box while BtnSave is enabled runs a fixed
' chain. ReturnInvoice and ReturnInvoiceTransfer reject a number that another record already
' references. LoadDispayInvoicesReturn then copies the FrmValue 30 invoice's header and customer
' into the form, and FillGridAdjuReturn fills the shared table TbD through the form-level adapter
' Ad. Totals are recomputed last. All queries are limited to the current FinancialID and BranchID.
Imports Classes
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports EInvoiceZatca
Imports System.Drawing
Imports System.Data.OleDb

Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmReturnInvoiceJobOrder
    Inherits Form

    ''' <summary>
    ''' Switches the keyboard layout to match the UI language when the customer box gains focus; any
    ''' language other than the two listed leaves the layout unchanged.
    ''' </summary>
    Private Sub CmbNameCustomers_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameCustomers.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty source number keeps focus in the box; any other value moves on to BtnSave.
    ''' </summary>
    Private Sub TxtInvoiceSalesNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceSalesNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtInvoiceSalesNo.Text.Trim = "" Then
                    TxtInvoiceSalesNo.Focus()
                Else
                    BtnSave.Focus()
                End If
        End Select
    End Sub

    Private Sub TxtInvoiceSalesNo_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles TxtInvoiceSalesNo.Layout

    End Sub

    ''' <summary>
    ''' Loading happens only while BtnSave is enabled and the box is not empty. AndAlso-style
    ''' nesting means a failed check stops the chain before any data is loaded. Exceptions are
    ''' swallowed here.
    ''' </summary>
    Private Sub TxtInvoiceSalesNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtInvoiceSalesNo.Leave
        Try
            'Load details Sales Invoice
            If BtnSave.Enabled = True Then
                If TxtInvoiceSalesNo.Text <> "" Then
                    If ReturnInvoice() Then
                        If ReturnInvoiceTransfer() Then
                            LoadDispayInvoicesReturn()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns False when a different record (InvoiceID not equal to the number in TxtInvoiceNo)
    ''' with FrmValue 31 already has this ReturnInvoiceID in the same period and branch. Excluding
    ''' the current number lets an invoice being edited reload its own source.
    ''' </summary>
    Function ReturnInvoice() As Boolean
        Try
            ' The result is set to True before the query, so if the query throws, the empty Catch
            ' leaves True and the chain continues.
            ReturnInvoice = True
            Using AccountConnection As New SqlConnection(SqlConstring)
                Dim cmd As New SqlCommand
                cmd.Connection = AccountConnection
                If AccountConnection.State = ConnectionState.Closed Then AccountConnection.Open()
                cmd.CommandText = "Select InvoiceID from AllInvoices where ReturnInvoiceID=@ReturnInvoiceID And FinancialID=@FinancialID And BranchID=@BranchID and FrmValue=31 and InvoiceID<>@InvoiceID"
                cmd.Parameters.AddWithValue("@ReturnInvoiceID", TxtInvoiceSalesNo.Text)
                cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                cmd.Parameters.AddWithValue("@BranchID", BranchID)
                cmd.Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)
                Dim DR As SqlDataReader = cmd.ExecuteReader()
                ' Only the first matching row is read; its InvoiceID is appended to the message so
                ' the user sees which record holds the number.
                If DR.Read() Then
                    MessageBox.Show(Clsmain.GetMsg("ReturnBookingFoundN") & DR("InvoiceID").ToString, Clsmain.GetMsg("HeaderRepN"))
                    ReturnInvoice = False
                    TxtInvoiceSalesNo.Text = ""
                    TxtInvoiceSalesNo.Focus()
                    ' Clearing TbD empties any lines loaded for the rejected number.
                    TbD.Clear()
                End If
                cmd.Dispose()
                DR.Close()
            End Using
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Same check as ReturnInvoice, but it matches the BookingID column against FrmValue 9 records.
    ''' It also returns True if the query fails.
    ''' </summary>
    Function ReturnInvoiceTransfer() As Boolean
        Try
            ReturnInvoiceTransfer = True
            Using AccountConnection As New SqlConnection(SqlConstring)
                Dim cmd As New SqlCommand
                cmd.Connection = AccountConnection
                If AccountConnection.State = ConnectionState.Closed Then AccountConnection.Open()
                cmd.CommandText = "Select InvoiceID from AllInvoices where BookingID=@BookingID And FinancialID=@FinancialID And BranchID=@BranchID and FrmValue=9 and InvoiceID<>@InvoiceID"
                cmd.Parameters.AddWithValue("@BookingID", TxtInvoiceSalesNo.Text)
                cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                cmd.Parameters.AddWithValue("@BranchID", BranchID)
                cmd.Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)
                Dim DR As SqlDataReader = cmd.ExecuteReader()
                If DR.Read() Then
                    MessageBox.Show(Clsmain.GetMsg("ReturnBookingSalesInvoice") & DR("InvoiceID").ToString, Clsmain.GetMsg("HeaderRepN"))
                    ReturnInvoiceTransfer = False
                    TxtInvoiceSalesNo.Text = ""
                    TxtInvoiceSalesNo.Focus()
                    TbD.Clear()
                End If
                cmd.Dispose()
                DR.Close()
            End Using
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Reads the FrmValue 30 invoice whose InvoiceID is the entered number and copies its payment
    ''' type, customer, fund, cost center, salesman, tax and discounts onto the form. It then fills
    ''' the item grid from the invoice's InvoiceCode. If no row is found, it clears the number and
    ''' TbD.
    ''' </summary>
    Private Sub LoadDispayInvoicesReturn()
        Try
            Using AccountConnection As New SqlConnection(SqlConstring)
                Dim cmd As New SqlCommand
                cmd.Connection = AccountConnection
                If AccountConnection.State = ConnectionState.Closed Then AccountConnection.Open()
                cmd.CommandText = "Select * from AllInvoices where InvoiceID=@InvoiceID And FinancialID=@FinancialID And BranchID=@BranchID and FrmValue=30"
                cmd.Parameters.AddWithValue("@InvoiceID", TxtInvoiceSalesNo.Text)
                cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                cmd.Parameters.AddWithValue("@BranchID", BranchID)
                Dim DR As SqlDataReader = cmd.ExecuteReader()
                If DR.Read() Then

                    ' PayType is assigned as a string to SelectedIndex and relies on implicit
                    ' conversion to an integer.
                    CmbTypeInvoice.SelectedIndex = DR("PayType").ToString
                    CmbNameCustomers.SelectedValue = DR("PrCuID").ToString
                    ' The fund and cost center are copied only when the POS has no fixed one
                    ' ("0"); otherwise the preset selection is kept.
                    If CashierPosID = "0" Then CmbFund.SelectedValue = DR("CashierID").ToString
                    If CostCenterPosID = "0" Then CmbCostCenter.SelectedValue = DR("CostCenterID").ToString
                    ' A non-zero PrCuID means a registered customer, whose details come from
                    ' ClsCust after GetAccountsTree. A PrCuID of 0 uses the walk-in fields stored
                    ' on the invoice row. A PrCuID text that CDbl cannot convert throws, and the
                    ' Catch skips every remaining field.
                    If CDbl(DR("PrCuID").ToString) <> 0 Then
                        Call ClsCust.GetAccountsTree(DR("PrCuID").ToString, "0", BranchID)
                        CmbNameCustomers.Text = ClsCust.CustomerName
                        LblCustomerBalance.Text = Val(ClsCust.CustomerBal)
                        ' ProTax takes the customer's tax type here; walk-in customers get 1
                        ' further down.
                        ProTax = ClsCust.CustomerTypeTax
                        TxtMobielNo.Text = ClsCust.CustomerMobileNo
                        TxtAddress.Text = ClsCust.CustomerAddress
                        TxtTaxNo.Text = ClsCust.CustomerTaxNo
                        TxtEmailCus.Text = ClsCust.CustomerEmail
                        TxtIdNo.Text = ClsCust.CustomerIdnNo
                        TxtCardNo.Text = ClsCust.CustomerBarcodeNo
                        TxtBulidNo.Text = ClsCust.CustomerBulidNo
                        TxtSubNo.Text = ClsCust.CustomerExtraNo
                        TxtDist.Text = ClsCust.CustomerDistrict
                        TxtZip.Text = ClsCust.CustomerZip
                        TxtCountryID.Text = ClsCust.CustomerCountryID
                        TxtCityID.Text = ClsCust.CustomerCityID
                        TxtTypeIdnitityNo.Text = ClsCust.CustomerTypeIdNo
                        ' The label colour reflects the boolean from GetBalanceAcc for the
                        ' customer's account: White when True, Navy otherwise.
                        If Clsmain.GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) = True Then
                            LblCustomerBalance.ForeColor = Color.White
                        Else
                            LblCustomerBalance.ForeColor = Color.Navy
                        End If
                    Else
                        CmbNameCustomers.Text = DR("CustomerName").ToString
                        TxtMobielNo.Text = DR("MobileCustomer").ToString
                        TxtAddress.Text = DR("AddressCustomer").ToString
                        TxtTaxNo.Text = DR("PCTaxNo").ToString
                        TxtIdNo.Text = DR("IdentNoCustomer").ToString
                        TxtEmailCus.Text = DR("EmailCustomer").ToString
                        TxtCardNo.Text = DR("CardNoCustomer").ToString
                        TxtBulidNo.Text = DR("PCBulidNo").ToString
                        TxtSubNo.Text = DR("PCExtraNo").ToString
                        TxtDist.Text = DR("PCIDistrict").ToString
                        TxtZip.Text = DR("Zip").ToString

                        ' A null or zero CountryID is normalised to "0". For example, "" and "00"
                        ' both become "0", and "966" is kept as is. CityID is handled the same way
                        ' below.
                        If IsDBNull(DR("CountryID")) Then
                            TxtCountryID.Text = "0"
                        ElseIf Val(DR("CountryID").ToString) = 0 Then
                            TxtCountryID.Text = "0"
                        Else
                            TxtCountryID.Text = DR("CountryID").ToString
                        End If
                        If IsDBNull(DR("CityID")) Then
                            TxtCityID.Text = "0"
                        ElseIf Val(DR("CityID").ToString) = 0 Then
                            TxtCityID.Text = "0"
                        Else
                            TxtCityID.Text = DR("CityID").ToString
                        End If
                        ' Val then ToString turns a missing or non-numeric identity type into "0".
                        TxtTypeIdnitityNo.Text = Val(DR("TypeIdnitityNo").ToString).ToString
                        LblCustomerBalance.Text = 0
                        ProTax = 1
                    End If

                    CmbNameSalesman.SelectedValue = DR("SalesManCode").ToString
                    ' Tax and invoice discount are rounded to 2 decimals. BonusPercent is passed
                    ' through Clsmain.GetDis before it is shown in TxtLoan.
                    TxtTaxTotal.Text = Math.Round(Val(DR("TaxAmount").ToString), 2)
                    TxtLoan.Text = Clsmain.GetDis(Math.Round(Val(DR("BonusPercent").ToString), 2))
                    TxtPayment.Text = Math.Round(Val(DR("DiscountInv").ToString), 2)
                    ' Detail lines are keyed by InvoiceCode, not by InvoiceID.
                    FillGridAdjuReturn(DR("InvoiceCode").ToString)

                Else
                    MessageBox.Show(Clsmain.GetMsg("ReturnBookingNotFNo") & TxtInvoiceSalesNo.Text, Clsmain.GetMsg("HeaderRepN"))
                    TxtInvoiceSalesNo.Text = ""
                    TxtInvoiceSalesNo.Focus()
                    TbD.Clear()
                End If
                cmd.Dispose()
                DR.Close()
            End Using
        Catch ex As Exception

        End Try
        ' These run after the Using block whether the invoice was found, not found, or failed, so
        ' the totals always match whatever TbD now holds.
        SUMTotal()
        FillData()

        SumUnitItems()
    End Sub
    ''' <summary>
    ''' Fills TbD with detail lines for InvoiceCode ID and binds it to DGVINVOICE. The user is asked
    ''' whether to return all items.
    ''' </summary>
    Private Sub FillGridAdjuReturn(ByVal ID As String)
        Try
            Dim Name As String = ""
            ' The item-name column is chosen by UI language and concatenated into the SQL; only
            ' these two literals can reach it.
            If currentLanguage = "ar-Sa" Then
                Name = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                Name = "ItemNameEng"
            End If

            ' Yes loads the source lines with Quantity reduced by OtherPrice, and with OtherPrice
            ' and QuantityBouns set to 0. For example, Quantity 10 and OtherPrice 3 loads as 7.
            ' When BatchNo is not empty, the shown name becomes "name # batch".
            If MessageBox.Show(Clsmain.GetMsg("ReturnAllItems"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                Ad = New SqlDataAdapter("Select [ID], [InvoiceCode], [ItemID],Case When  BatchNo ='' then " & Name & " else " & Name & " +' # '+ BatchNo end  as CmbItemNameD, [UnitID], [WarehouseID],[BatchNo], (Quantity-OtherPrice) as Quantity , 0 as [QuantityBouns], [QuantityFull], [Price], [TotalDetails], [DiscountDetails],[TaxDetails], [NetDetails], [CostPrice],0 as [OtherPrice],[OfferItem],[ProductItem],[SerialNo],[NotesItem],[TaxPerItem],[ItemSpID],[UnitSpID],[EmployeeID],[TaxCode],SpeciaQty as QuantityS from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode Order By ID", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", ID)
            Else
                ' No runs the same column set filtered to InvoiceCode '0'. The grid gets its
                ' structure but none of the source invoice's lines.
                Ad = New SqlDataAdapter("Select [ID], [InvoiceCode], [ItemID],Case When  BatchNo ='' then " & Name & " else " & Name & " +' # '+ BatchNo end  as CmbItemNameD, [UnitID], [WarehouseID],[BatchNo], Quantity , 0 as [QuantityBouns], [QuantityFull], [Price], [TotalDetails], [DiscountDetails],[TaxDetails], [NetDetails], [CostPrice],[OtherPrice],[OfferItem],[ProductItem],[UnitSpID],[SerialNo],[NotesItem],[TaxPerItem],[ItemSpID],[EmployeeID],[TaxCode],SpeciaQty as QuantityS from ViewAllInvoice_InvoiceDetails where InvoiceCode ='" & 0 & "' Order By ID", SqlConstring)
            End If

            ' The builder lets Ad derive insert, update and delete commands from its SELECT, which
            ' includes the ID key column, so TbD changes can be written back through Ad.
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing before Fill prevents rows from an earlier load from accumulating in TbD.
            TbD.Clear()
            Ad.Fill(TbD)
            DGVINVOICE.DataSource = TbD
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TxtQty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQty.Leave
        ' Normalises typed quantity to a number with 6 decimals; non-numeric text becomes 0
        ' through Val.
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
    End Sub
    Private Sub TxtPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrice.Leave
        ' Price is normalised to 4 decimals the same way.
        TxtPrice.Text = Math.Round(Val(TxtPrice.Text), 4)
    End Sub

    ''' <summary>
    ''' Recomputes line tax and net whenever price, quantity, tax percent or tax amount changes.
    ''' Writing TxtTaxItem re-enters this handler, but the second pass computes the same text, so no
    ''' further TextChanged is raised.
    ''' </summary>
    Private Sub TxtQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrice.TextChanged, TxtQty.TextChanged, TxtTaxPerItem.TextChanged, TxtTaxItem.TextChanged
        Try
            ' A tax percent above 100 is reset to "0", which re-fires this handler with a zero
            ' rate.
            If Val(TxtTaxPerItem.Text) > 100 Then
                TxtTaxPerItem.Text = "0"
                TxtTaxPerItem.Focus()
            End If
            ' Tax = price × quantity × percent ÷ 100, rounded to 4 places. For example, 12.5 × 4 ×
            ' 15 × 0.01 = 7.5.
            TxtTaxItem.Text = Math.Round(Val(TxtPrice.Text) * Val(TxtQty.Text) * Val(TxtTaxPerItem.Text) * 0.01, 4)
            ' st is "0", so Split("%") gives a single element and st2.Length - 1 is 0. The
            ' percentage-discount branches are therefore not taken, and the Else branch runs.
            Dim st As String = 0
            Dim st2() As String = st.ToString.Split("%")
            If st2.Length - 1 > 0 Then

                If st2(0) >= "0" Then
                    TxtNetItems.Text = Math.Round(Val(TxtPrice.Text) * Val(TxtQty.Text) - Val(((Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(st2(0))) * 0.01)) + Val(TxtTaxItem.Text), 4)
                Else
                    TxtNetItems.Text = Math.Round(Val(TxtPrice.Text) * Val(TxtQty.Text) - Val(((Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(st2(1))) * 0.01)) + Val(TxtTaxItem.Text), 4)
                End If
            Else
                ' Net = price × quantity + tax. With the numbers above, 50 + 7.5 = 57.5.
                TxtNetItems.Text = Math.Round(Val(TxtPrice.Text) * Val(TxtQty.Text) + Val(TxtTaxItem.Text), 4)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TxtTaxPerItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTaxPerItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddItem.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter goes to the date picker when it is enabled; otherwise it skips to the invoice type.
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

    Private Sub CmbNameSalesman_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceSalesNo.Focus()
            ' The Ctrl key opens the search form in mode "26". An NOR of "0" means nothing was
            ' picked, so the current salesman stays selected.
            Case Keys.ControlKey
                Dim DTSearch As New BasicData.FrmSearchData
                DTSearch.Frm = "26"
                DTSearch.ShowDialog()
                If DTSearch.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = DTSearch.NOR
                End If
        End Select
    End Sub

    Private Sub CmbWarehoseName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' A batch list with exactly one entry needs no choice, so the batch controls are
                ' hidden and focus jumps to quantity. Any other count shows them for selection.
                If CmbBatchNo.Items.Count = 1 Then

                    LblBatchNo.Visible = False
                    CmbBatchNo.Visible = False
                    TxtQty.Focus()
                Else
                    LblBatchNo.Visible = True
                    CmbBatchNo.Visible = True
                    CmbBatchNo.Focus()
                End If
            ' The Ctrl key toggles the batch controls, and focuses the list only when showing
            ' them.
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

    Private Sub CmbBatchNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub

    Private Sub BtnAddItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnAddItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
        End Select

    End Sub
    Private Sub BtnNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceNo.Focus()
        End Select
    End Sub


    Private Sub CmbNameCustomers_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameCustomers.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbTypeInvoice.Focus()
            ' The Ctrl key opens the customer search for the current invoice type and copies the
            ' chosen row's contact, address and identity fields. Country and city are normalised
            ' to "0" in the same way as when an invoice is loaded.
            Case Keys.ControlKey
                Dim CustForm As New FrmSearchCustomerAll
                CustForm.GETTypeNO(CmbTypeInvoice.SelectedIndex)
                CustForm.ShowDialog()
                If CustForm.CustSearchNo.Trim <> "" Then
                    CmbNameCustomers.SelectedValue = CustForm.CustSearchNo
                    CmbNameCustomers.Text = CustForm.CustSearchName
                    ' These lines read SelectedRows(0). Under On Error Resume Next, a search
                    ' closed with a name but no selected row skips each failing line and leaves
                    ' those boxes unchanged.
                    TxtTaxNo.Text = CustForm.DGVINVOICE.SelectedRows(0).Cells("TaxNo").Value.ToString
                    TxtAddress.Text = CustForm.DGVINVOICE.SelectedRows(0).Cells("PCAddress").Value.ToString
                    TxtCardNo.Text = CustForm.DGVINVOICE.SelectedRows(0).Cells("CardNo").Value.ToString
                    TxtMobielNo.Text = CustForm.DGVINVOICE.SelectedRows(0).Cells("Mobile").Value.ToString
                    TxtIdNo.Text = CustForm.DGVINVOICE.SelectedRows(0).Cells("IdnitityNo").Value.ToString
                    TxtBulidNo.Text = CustForm.DGVINVOICE.SelectedRows(0).Cells("PCBulidNo").Value.ToString
                    TxtSubNo.Text = CustForm.DGVINVOICE.SelectedRows(0).Cells("PCExtraNo").Value.ToString
                    TxtDist.Text = CustForm.DGVINVOICE.SelectedRows(0).Cells("PCIDistrict").Value.ToString
                    TxtZip.Text = CustForm.DGVINVOICE.SelectedRows(0).Cells("Zip").Value.ToString
                    If IsDBNull(CustForm.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value) Then
                        TxtCountryID.Text = "0"
                    ElseIf Val(CustForm.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString) = 0 Then
                        TxtCountryID.Text = "0"
                    Else
                        TxtCountryID.Text = CustForm.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString
                    End If
                    If IsDBNull(CustForm.DGVINVOICE.SelectedRows(0).Cells("CityID").Value) Then
                        TxtCityID.Text = "0"
                    ElseIf Val(CustForm.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString) = 0 Then
                        TxtCityID.Text = "0"
                    Else
                        TxtCityID.Text = CustForm.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString
                    End If
                    TxtTypeIdnitityNo.Text = Val(CustForm.DGVINVOICE.SelectedRows(0).Cells("TypeIdnitityNo").Value.ToString).ToString
                End If
                CmbNameCustomers.Focus()
        End Select

    End Sub

    Private Sub CmbTypeInvoice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbTypeInvoice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter skips whichever of the fund and salesman combos is disabled and falls
                ' through to the source-number box.
                If CmbFund.Enabled = False Then
                    If CmbNameSalesman.Enabled = False Then
                        TxtInvoiceSalesNo.Focus()
                    Else
                        CmbNameSalesman.Focus()
                    End If
                Else
                    CmbFund.Focus()
                End If
        End Select
    End Sub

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
            ' The Ctrl key toggles the tax-percent field only while BtnSave is enabled. When the
            ' field is hidden, Enter goes to the net field if it is editable, or else to the add
            ' button.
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

    Private Sub TxtPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddItem.Focus()
        End Select
    End Sub

    Private Sub TxtQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves on only for a positive quantity; zero, negative or non-numeric text
                ' keeps focus in the box.
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                Else
                    BtnAddItem.Focus()
                End If

        End Select
    End Sub

    Private Sub CmbFund_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbFund.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbNameSalesman.Enabled = False Then
                    TxtInvoiceSalesNo.Focus()
                Else
                    CmbNameSalesman.Focus()
                End If

            ' The Ctrl key reloads the fund list from MainData in the UI language and then
            ' restores the previous selection. The saved value CFX must still exist in the new
            ' list to be reselected.
            Case Keys.ControlKey
                Dim CFX As Integer = CmbFund.SelectedValue
                If currentLanguage = "ar-Sa" Then
                    Call Clsmain.FILLCOMBOBOX8("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
                ElseIf currentLanguage = "en-Us" Then
                    Call Clsmain.FILLCOMBOBOX8("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
                End If

                CmbFund.SelectedValue = CFX

        End Select

    End Sub

    Private Sub DGVINVOICE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ' Opening the item card is allowed only in view mode (BtnSave disabled) and with
        ' permission 22. The card opens for the ItemID of the current row.
        If BtnSave.Enabled = False Then
            If ClsPer.HasPermission(PermissionString, 22) = True Then
                Dim DTItems As New BasicData.FrmItems
                DTItems.MdiParent = Me.MdiParent
                DTItems.GetItemNo(DGVINVOICE.CurrentRow.Cells("ItemID").Value)
                DTItems.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Suppressing Enter (key code 13) at KeyDown keeps these controls from acting on the key
    ''' themselves, so only the KeyUp handlers handle navigation.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyDown, CmbNameCustomers.KeyDown, CmbTypeInvoice.KeyDown, CmbFund.KeyDown
        If e.KeyCode = 13 Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub BtnCashier_Click(sender As System.Object, e As System.EventArgs) Handles BtnCashier.Click
        Call BTNPRINTEDC()
    End Sub
End Class
