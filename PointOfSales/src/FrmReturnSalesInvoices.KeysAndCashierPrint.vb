Imports System.Data.SqlClient
Imports EInvoiceZatca
Imports BasicData
Imports Reports

Partial Public Class FrmReturnSalesInvoices
    Inherits Form

    ''' <summary>
    ''' Enter moves on to the unit combo only when a name is typed. Releasing Ctrl opens the item
    ''' search seeded with the typed name, passed as the first argument, and handles the result the
    ''' same way as CmbItemName_Leave does.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemName.KeyUp

        ' With On Error Resume Next, a failing statement is skipped and the handler carries on
        ' with the next one, so a failure partway through the search loop does not stop the
        ' remaining rows.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbItemName.Text.Trim = "" Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()
                End If
            ' Keys.ControlKey is the Ctrl key itself, so pressing and releasing Ctrl alone opens
            ' the search.
            Case Keys.ControlKey
                If CmbItemName.Text.Trim <> "" Then
                    Dim FrmSearch As New FrmSearchItemsAll()
                    FrmSearch.GETITEMSNO(CmbItemName.Text, "")
                    FrmSearch.ShowDialog()

                    If FrmSearch.TbI.Tables("T").Rows.Count > 0 Then
                        ' Each row picked in the search becomes its own invoice line.
                        ' CmbItemNo_Leave must run first, because it loads the unit and warehouse
                        ' lists for that item ID. Only then can the row's unit and warehouse be
                        ' selected, its batch and quantity set, and BtnAddItem_Click add the line.
                        For i = 0 To FrmSearch.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = FrmSearch.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = FrmSearch.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = FrmSearch.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                            CmbBatchNo.Text = FrmSearch.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                            TxtQty.Text = Val(FrmSearch.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        ' With no rows returned, a blank ItemSearchNo means nothing was chosen, so
                        ' focus goes back to the name combo.
                        If FrmSearch.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = FrmSearch.ItemSearchNo
                            CmbItemName.Text = FrmSearch.ItemSearchName
                            ' Moving focus to the unit combo raises Leave on the combo that holds
                            ' focus. That handler resolves the new text into unit and warehouse
                            ' lists before the warehouse and batch values below are applied.
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = FrmSearch.WareSearchNo
                            CmbBatchNo.SelectedValue = FrmSearch.BacthSearchNo
                        End If
                    End If
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Enter advances to the price only for a positive quantity. Val turns non-numeric text into 0,
    ''' so text such as "abc" keeps focus on the quantity box.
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
            ' Ctrl toggles the bonus quantity label and box together, and focuses the box when it
            ' becomes visible.
            Case Keys.ControlKey
                If TxtBounsQty.Visible = True Then
                    LblQtyBouns.Visible = False
                    TxtBounsQty.Visible = False
                Else
                    LblQtyBouns.Visible = True
                    TxtBounsQty.Visible = True
                    TxtBounsQty.Focus()
                End If
        End Select

    End Sub
    ''' <summary>
    ''' On Enter, focus stays on the item number only when the text is blank. A unit barcode, or any
    ''' other text, moves focus to the unit combo, and leaving this combo runs CmbItemNo_Leave to
    ''' resolve it.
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

            ' This search is seeded with the item number, passed as the second argument of
            ' GETITEMSNO, and otherwise follows the same multi-row flow as the name search.
            Case Keys.ControlKey
                If CmbItemNo.Text.Trim <> "" Then
                    Dim FrmSearch As New FrmSearchItemsAll()
                    FrmSearch.GETITEMSNO("", CmbItemNo.Text)
                    FrmSearch.ShowDialog()

                    If FrmSearch.TbI.Tables("T").Rows.Count > 0 Then
                        For i = 0 To FrmSearch.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = FrmSearch.TbI.Tables("T").Rows(i).Item("ItemIDI").ToString
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = FrmSearch.TbI.Tables("T").Rows(i).Item("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = FrmSearch.TbI.Tables("T").Rows(i).Item("WarehouseIDI").ToString
                            CmbBatchNo.Text = FrmSearch.TbI.Tables("T").Rows(i).Item("BatchNoI").ToString
                            TxtQty.Text = Val(FrmSearch.TbI.Tables("T").Rows(i).Item("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If FrmSearch.ItemSearchNo.Trim = "" Then
                            CmbItemNo.Focus()
                        Else
                            CmbItemNo.Text = FrmSearch.ItemSearchNo
                            CmbItemName.Text = FrmSearch.ItemSearchName
                            ' Leaving the item number combo here runs CmbItemNo_Leave on the
                            ' number returned by the search. That fills the lists before the
                            ' warehouse and batch are selected.
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = FrmSearch.WareSearchNo
                            CmbBatchNo.SelectedValue = FrmSearch.BacthSearchNo
                        End If
                    End If
                End If
        End Select
    End Sub

    Private Sub CmbUnitName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' The warehouse combo is skipped when it is disabled. That happens when a POS
                ' warehouse is fixed or when the salesman's own warehouse is in use.
                If CmbWarehoseName.Enabled = False Then
                    TxtQty.Focus()
                Else
                    CmbWarehoseName.Focus()
                End If
        End Select
    End Sub

    Private Sub CmbFund_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbFund.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbNameSalesman.Enabled = True Then
                    CmbNameSalesman.Focus()
                Else
                    CmbCategoryVat.Focus()
                End If
            ' Releasing Ctrl reloads the fund list from MainData rows with MFrmValue "0" for this
            ' branch.
            Case Keys.ControlKey
                ' The current fund is remembered before the refill, because refilling the combo
                ' replaces its data, and it is selected again afterwards.
                Dim index1 As Integer = CmbFund.SelectedValue
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOX8("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOX8("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
                End If
                CmbFund.SelectedValue = index1
        End Select
    End Sub
    Private Sub CmbFund_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFund.SelectionChangeCommitted

    End Sub

    ''' <summary>
    ''' The item card for the clicked line opens only when the form is not in edit mode and
    ''' permission 22 is granted. It opens as a non-modal child of the same MDI parent.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        If BtnSave.Enabled = True Then Exit Sub
        If ClsPer.HasPermission(PermissionString, 22) = False Then Exit Sub
        Dim FrmItems As New FrmItems
        FrmItems.MdiParent = Me.MdiParent
        FrmItems.GetItemNo(CStr(DGVINVOICE.CurrentRow.Cells("ItemID").Value))
        FrmItems.Show()

    End Sub

    Private Sub TxtInvoiceNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        ' SuppressKeyPress keeps the Enter key from reaching the text box, so it adds no character
        ' and raises no KeyPress event.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Loads the branches of the given customer within the current branch into CmbBranchCustomer,
    ''' using ID as the value. GetCustomerData calls this after it loads an active customer.
    ''' </summary>
    Sub FillCustomerBranch(ByVal CustID As String)
        Dim Sql As String
        Dim TbName As New DataSet

        Sql = "SELECT ID,PCName,PCName FROM CustomersBranch where  BranchID=" & BranchID & " and CustomerID=" & CustID & ""

        Clsmain.filldataset(CmbBranchCustomer, TbName, Sql, "2")

        ' The selection is reset to value 0 after every refill, rather than left on whatever row
        ' the new list starts at.
        CmbBranchCustomer.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' The body is empty, so the call from CmbTypeInvoice_SelectedIndexChanged changes nothing.
    ''' Customer fields are filled by GetCustomerData when the customer combo is left.
    ''' </summary>
    Private Sub CmbNameCustomers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbNameCustomers.SelectedIndexChanged

    End Sub


    Private Sub CmbBranchCustomer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBranchCustomer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbTypeInvoiceVat.Focus()
            ' Releasing Ctrl opens FrmSearchData in mode "7", scoped to the selected customer
            ' through CutID. A returned NOR of "0" means nothing was picked and leaves the branch
            ' unchanged.
            Case Keys.ControlKey
                Dim searchFrm As New FrmSearchData
                searchFrm.Frm = "7"
                searchFrm.CutID = CmbNameCustomers.SelectedValue
                searchFrm.ShowDialog()
                If searchFrm.NOR <> "0" Then CmbBranchCustomer.SelectedValue = searchFrm.NOR
        End Select
    End Sub
    Private Sub TxtSalesmanNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSalesmanNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter on the salesman number jumps straight to item entry.
                CmbItemNo.Focus()
        End Select
    End Sub
    Private Sub TxtSalesmanNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSalesmanNo.TextChanged

    End Sub

    Private Sub CmbCostCenter_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' The fund combo is enabled only for invoice type 0 with no fixed cashier, so in
                ' every other case Enter skips to the note.
                If CmbFund.Enabled = True Then
                    CmbFund.Focus()
                Else
                    TxtNote.Focus()
                End If
            Case Keys.ControlKey
                Dim searchFrm As New FrmSearchData
                searchFrm.Frm = "1"
                searchFrm.ShowDialog()
                ' FrmSearchData in mode "1" returns the picked cost center in NOR, and "0" means
                ' no choice.
                If Not searchFrm.NOR = "0" Then CmbCostCenter.SelectedValue = searchFrm.NOR
        End Select
    End Sub
    Private Sub TxtDiscountAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountAmount.TextChanged

    End Sub

    Private Sub TxtDiscountPer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDiscountPer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter on the discount percent is the last step of keyboard entry and moves to
                ' the save button.
                BtnSave.Focus()
        End Select
    End Sub
    Private Sub BtnCashier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCashier.Click
        BTNPRINTEDC()
    End Sub
    ''' <summary>
    ''' Prints the cashier receipt for the saved return. The registry setting "ChprintCashier" picks
    ''' the path: "False" builds a preview through FrmMainReport, and any other value prints
    ''' straight to the cashier printer with QR images filled in. An empty TxtID means the return is
    ''' not saved yet, so nothing is printed.
    ''' </summary>
    Private Sub BTNPRINTEDC()
        Try

            If TxtID.Text = "" Then Exit Sub
            ' Only the exact text "False" selects the preview path. Every other value, in any
            ' casing, prints directly.
            If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ChprintCashier")) = "False" Then

                Dim sql As String = ""
                sql = ""
                Dim MyDs As New DSReport

                Dim invoiceCode As Long
                ' TxtID is parsed as a whole number with invariant culture. Non-numeric text
                ' leaves without a report, and the query then gets the number formatted back as
                ' plain digits.
                If Not Long.TryParse(TxtID.Text, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, invoiceCode) Then Exit Sub
                ' Only lines with ProductItem '0' or a nonzero price are printed, in ID order.
                sql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" + invoiceCode.ToString(Globalization.CultureInfo.InvariantCulture) + " and BranchID='" & BranchID & "' and (ProductItem='0' Or Price<>0) Order By ID"

                Dim RptName As String = ""
                Dim CompanyDataStr As String = ""

                ' The report file and the company header are chosen by language. The Arabic branch
                ' builds the same five-line header as the English one, with Arabic labels. For any
                ' other language both strings stay empty.
                If currentLanguage = "ar-Sa" Then
                    RptName = Application.StartupPath & "\SalesInvoicesReturnCash.rpt"
                    CompanyDataStr = ClsCom.CompNameArb & vbCrLf & ClsCom.ComBranchNameArb & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "رقم السجل الضريبي : " & ClsCom.CompVatNo & vbCrLf & "رقم السجل التجاري : " & ClsCom.CompCRNNo
                ElseIf currentLanguage = "en-Us" Then
                    RptName = Application.StartupPath & "\SalesInvoicesReturnCashEng.rpt"
                    CompanyDataStr = ClsCom.CompNameEng & vbCrLf & ClsCom.ComBranchNameEng & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "VAT No : " & ClsCom.CompVatNo & vbCrLf & "CRN No : " & ClsCom.CompCRNNo
                End If

                Dim PrevObj As New ClsReport
                PrevObj.SetvaluesForReport(sql, MyDs, RptName, "ViewAllInvoice_InvoiceDetails")

                Dim FrmReport As New FrmMainReport

                ' The detail key joins a fixed prefix, the branch code, an underscore and the
                ' invoice number. For example, branch code "01" and invoice "25" give
                ' "ReturnSalesInvoiceCashierNo01_25".
                FrmReport.FrmValueDetials = "ReturnSalesInvoiceCashierNo" + BranchCodeNo + "_" + TxtInvoiceNo.Text
                Dim Footer As String = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")
                ' The footer text comes from the registry setting "CashierFooter".
                FrmReport.GetValue(11, CompanyDataStr, Footer, "", "")

                FrmReport.Show()
            Else


                Dim sql As String = ""
                Using MainConnection As New SqlConnection(SqlConstring)

                    Dim MyDs As New DSReport
                    sql = ""
                    ' On this path the invoice code is bound through the @InvoiceCode parameter,
                    ' with the text of TxtID as its value.
                    sql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode  and BranchID='" & BranchID & "' and (ProductItem='0' Or Price<>0) Order By ID"


                    ' The connection is never opened explicitly. SqlDataAdapter.Fill opens and
                    ' closes it around each query.
                    Dim DaMAin As New SqlDataAdapter(sql, MainConnection)
                    DaMAin.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                    DaMAin.Fill(MyDs, "ViewAllInvoice_InvoiceDetails")
                    If MyDs.Tables("ViewAllInvoice_InvoiceDetails").Rows.Count > 0 Then
                        ' Each line holding a non-blank InvQrCode, a Base64 TLV string, is drawn
                        ' as a QR bitmap and converted to bytes. The bytes go into the QrCode
                        ' column, where the report can show them as an image. The bitmap is
                        ' disposed as soon as its bytes are taken.
                        For Each row As DataRow In MyDs.Tables("ViewAllInvoice_InvoiceDetails").Rows

                            Dim strQrCode As String = ""
                            ' The read sits in its own Try, so a table without InvQrCode leaves
                            ' the string empty and that line simply gets no image.
                            Try
                                strQrCode = row("InvQrCode").ToString
                            Catch ex As Exception
                            End Try



                            If Not String.IsNullOrWhiteSpace(strQrCode) Then
                                Dim qrBitmap As Bitmap = ClsTlv.Base64TLV_ToQrImage(strQrCode)
                                Dim qrByte As Byte() = ClsTlv.ImageToBytes(qrBitmap)
                                qrBitmap.Dispose()

                                row("QrCode") = qrByte
                            End If

                        Next



                    End If

                    ' Company data is mixed with the current branch's row in BranchsAndWarehouse.
                    ' Phone and fax join the company value and the branch value with " - ". The
                    ' branch image is used when it is not null, otherwise CIImage. The branch VAT
                    ' number is used unless it is an empty string, in which case CIVATNo is used.
                    sql = "SELECT CompanyCode,CountryID,CityID,Phone +' - '+ (Select BWPhone from BranchsAndWarehouse where BWCode=" & BranchID & ") as Phone,Fax +' - ' +(Select BWFax from BranchsAndWarehouse where BWCode=" & BranchID & ") as Fax,Emails,PBox,Case when (Select BWImage from BranchsAndWarehouse where BWCode=" & BranchID & ") IS NOT Null then (Select BWImage from BranchsAndWarehouse where BWCode=" & BranchID & ") else CIImage End  as CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng as CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,Case When (Select BWVatNo from BranchsAndWarehouse where BWCode=" & BranchID & ")='' then CIVATNo else (Select BWVatNo from BranchsAndWarehouse where BWCode=" & BranchID & ") End as CIVATNo FROM ViewCompanyData"
                    Dim Da As New SqlDataAdapter(sql, MainConnection)
                    Da.Fill(MyDs, "ViewCompanyData")

                    Dim CompanyData As String = ""

                    Dim CompanyDataStr1 As String = ""
                    Dim FooterStr As String = ""

                    If currentLanguage = "ar-Sa" Then

                        ' CompanyData holds the report file path on this path, chosen by language
                        ' as in the preview branch.
                        CompanyData = Application.StartupPath & "\SalesInvoicesReturnCash.rpt"
                        CompanyDataStr1 = ClsCom.CompNameArb & vbCrLf & ClsCom.ComBranchNameArb & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "رقم السجل الضريبي : " & ClsCom.CompVatNo & vbCrLf & "رقم السجل التجاري : " & ClsCom.CompCRNNo
                    ElseIf currentLanguage = "en-Us" Then
                        CompanyData = Application.StartupPath & "\SalesInvoicesReturnCashEng.rpt"
                        CompanyDataStr1 = ClsCom.CompNameEng & vbCrLf & ClsCom.ComBranchNameEng & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "VAT No : " & ClsCom.CompVatNo & vbCrLf & "CRN No : " & ClsCom.CompCRNNo
                    End If


                    ' FooterStr starts empty, so it ends up as just the registry "CashierFooter"
                    ' text.
                    FooterStr = FooterStr & CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter"))

                    ' Report and paramFields are form-level objects. Loading replaces any report
                    ' loaded before, and the data source must be set before the parameters are
                    ' read from its definition.
                    Report.Load(CompanyData)
                    Report.SetDataSource(MyDs)

                    paramFields = Report.DataDefinition.ParameterFields

                    ' Per gets 0, Per1 the company header and Per2 the footer. User is set inside
                    ' its own Try, so a report file without that parameter still prints.
                    SetParameter(paramFields, "Per", 0)
                    SetParameter(paramFields, "Per1", CompanyDataStr1)
                    SetParameter(paramFields, "Per2", FooterStr)
                    Try

                        SetParameter(paramFields, "User", UserNameEnter)

                    Catch ex As Exception

                    End Try
                    Report.PrintOptions.NoPrinter = False

                    Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier")

                    ' The printer name comes from the registry setting "printcashier".
                    ' PrintToPrinter sends one collated copy, and start and end pages of 0 print
                    ' every page.
                    Report.PrintToPrinter(1, True, 0, 0)
                End Using

            End If
        Catch ex As Exception
            ' A failure on either path is shown in a message box titled with the HeaderRepN
            ' message, and nothing is printed or previewed.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    Private Sub CmbTypePay_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbTypePay.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter on the pay type moves on to the customer.
                CmbNameCustomers.Focus()
        End Select
    End Sub

    Private Sub BtnBrows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBrows.Click
        ShowCustomer()
    End Sub
    ''' <summary>
    ''' For invoice type 1 this opens the full customer card for the selected customer. For other
    ''' types it opens a detail form, where the free-text customer details typed on this form are
    ''' edited and copied back.
    ''' </summary>
    Sub ShowCustomer()
        If CmbTypeInvoice.SelectedIndex = 1 Then

            Dim CS As String = ""
            Dim FrmCust As New FrmCustomers
            FrmCust.GetC(CmbNameCustomers.SelectedValue)
            ' The typed customer text is kept so it can be put back after the list is reloaded.
            CS = CmbNameCustomers.Text
            FrmCust.ShowDialog()

            If BtnSave.Enabled = True Then

                ' Only free returns reload the customer list, because typeReturn keeps the
                ' customer combo disabled for returns against an invoice. The reload takes
                ' customers with FrmValueCust 0 in this branch, so changes made in the card show
                ' up.
                If CmbTypeReturn.SelectedIndex = 1 Then
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                    End If
                    CmbNameCustomers.Text = CS
                    CmbNameCustomers.Focus()
                End If
            End If
        Else
            Dim Frm As New FrmDetailCustomer
            ' LoadFromParent receives every customer text field of this form. Country, city and
            ' identity type are passed as numbers through Val, so blank text becomes 0.
            Frm.LoadFromParent(CmbNameCustomers.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text, TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text, Val(TxtCountryID.Text), Val(TxtCityID.Text), Val(TxtTypeIdnitityNo.Text), TxtWaybillNo.Text)
            Frm.CmbCarName.SelectedValue = CmbCarName.SelectedValue
            ' TSave is False while the return is being edited and True when a saved return is only
            ' being viewed.
            If BtnSave.Enabled = True Then
                Frm.TSave = False
            Else
                Frm.TSave = True
            End If
            Frm.ShowDialog()

            If BtnSave.Enabled = True Then
                ' Only in edit mode are the edited details copied back into this form's fields.
                ' The customer value is then set to 0, which GetCustomerData treats as no listed
                ' customer and answers by loading the defaults.
                Frm.SaveToParent(CmbNameCustomers.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text, TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text, TxtCountryID.Text, TxtCityID.Text, TxtTypeIdnitityNo.Text, TxtWaybillNo.Text)
                CmbNameCustomers.SelectedValue = 0

                CmbCarName.SelectedValue = Frm.CmbCarName.SelectedValue
                CmbNameCustomers.Focus()
            End If

        End If
    End Sub
    Private Sub TxtNetItems_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNetItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter on the net amount moves to the add-line button.
                BtnAddItem.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Works back from a typed net amount, which includes tax and has discount taken off, to the
    ''' unit price and line discount. This runs only while the net box is editable. A quantity of 0
    ''' or less sets the price to 0.
    ''' </summary>
    Private Sub TxtNetItems_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNetItems.Leave
        If TxtNetItems.ReadOnly = False Then
            If Val(TxtQty.Text) > 0 Then

                ShowAmountPercent(TxtDiscountItems.Text)

                Dim NetValue As String = Math.Round(Val(TxtNetItems.Text), 4)

                ' The tax is taken out of the tax-inclusive net as net minus net divided by one
                ' plus the rate. For net 115 and rate 15 this gives 115 - 115 / 1.15 = 15.
                Dim TaxNet As String = Math.Round(Val(NetValue) - (Val(NetValue) / ((Val(TxtTaxPerItem.Text) * 0.01) + 1)), 4)

                Dim DiscountValue As String = Math.Round(Val(TxtDiscountItems.Text), 4)

                'Netvalue = ((myUnitPriceValue * qty) + TaxValue) - Discount value
                Dim UnitPrice As String = Math.Round(((((Val(NetValue) + Val(DiscountValue)) - Val(TaxNet))) / Val(TxtQty.Text)), 4)

                Dim DiscountValue2 As String = "0"

                Dim NewTaxNet As String = "0"

                ' When rounding to 4 places breaks the equation, the discount is dropped and the
                ' price is raised in steps of 0.0001 until price times quantity is greater than
                ' net minus tax. The excess becomes the line discount. For net 10, no tax and
                ' quantity 3, the price 3.3333 gives 9.9999, so it moves to 3.3334 with a discount
                ' of 0.0002, and 3.3334 * 3 - 0.0002 = 10.
                If Val(NetValue) <> Math.Round((Val(UnitPrice) * Val(TxtQty.Text)) - Val(DiscountValue) + Val(TaxNet), 4) Then
                    Dim PriceAdd As String = "0"
                    DiscountValue = 0
                    UnitPrice = Math.Round(((((Val(NetValue) + Val(DiscountValue)) - Val(TaxNet))) / Val(TxtQty.Text)), 4)

                    Do While True
                        PriceAdd = Math.Round(((Val(UnitPrice) * Val(TxtQty.Text)) - Val(NetValue)) + Val(TaxNet), 4)

                        If Val(PriceAdd) > 0 Then
                            TxtPrice.Text = Math.Round(Val(UnitPrice), 4)
                            TxtDiscountItems.Text = Math.Round(Val(PriceAdd), 4)
                            Exit Do
                        End If
                        UnitPrice = Math.Round(Val(UnitPrice) + 0.0001, 4)
                    Loop
                Else
                    TxtPrice.Text = Math.Round(Val(UnitPrice), 4)
                End If

            Else
                TxtPrice.Text = 0
            End If
        End If
    End Sub
    Private Sub CmbNameSalesman_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.GotFocus
        ' The salesman shown when the combo gets focus is stored in SaID, so SelectedIndexChanged
        ' can put it back.
        SaID = CmbNameSalesman.SelectedValue
    End Sub
    ''' <summary>
    ''' Changing the salesman is checked only in edit mode and only once the invoice has lines. With
    ''' no lines, any salesman is accepted.
    ''' </summary>
    Private Sub CmbNameSalesman_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.SelectedIndexChanged

        If BtnSave.Enabled = False Then Exit Sub
        If DGVINVOICE.Rows.Count <= 0 Then Exit Sub
        ' When GetWareHouseT returns True, the change is rolled back to SaID.
        If GetWareHouseT() = True Then

            CmbNameSalesman.SelectedValue = SaID
            Exit Sub
        End If

        ' A salesman whose HisWarhouse in SalesManInfo is 0 is kept. Any other value rolls the
        ' selection back to SaID, so once lines exist the salesman cannot be switched to one with
        ' a warehouse of his own.
        If Clsmain.MaxAccount("SELECT HisWarhouse FROM SalesManInfo where  BranchID=" & BranchID & " and SalesManCode=" & CmbNameSalesman.SelectedValue & "") = 0 Then
            Exit Sub
        Else
            CmbNameSalesman.SelectedValue = SaID
            Exit Sub
        End If

    End Sub
End Class
