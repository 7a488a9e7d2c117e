' Handles the sales invoice form's discount spreading, several combo-box key and selection events,
' customer detail dialogs, and cashier receipt printing. When the header discount changes,
' GetDiscountAmount spreads it over the grid rows in proportion to each row's total, recomputes
' row tax and net, and then calls SUMTotal. A salesman change is checked against the grid's
' warehouses and undone by restoring SaID, which is captured when the salesman combo gets focus.
' Cashier printing either opens a preview window or loads the Crystal report itself, embeds QR
' images per row, and sends it to one or two printers named in the registry.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Classes
Imports BasicData
Imports Reports
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Accounting
Imports Purchases
Imports System.Drawing
Imports SpanapiWrapper

Partial Public Class FrmSalesInvoices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works only while BtnSave is enabled. A discount larger than the total resets both discount
    ''' fields to 0 after a message. Example: total 200, discount 20, a row of 50 with 15% tax gets
    ''' discount 20/200*50 = 5, tax (50-5)*15*0.01 = 6.75, and net 50-5+6.75 = 51.75.
    ''' </summary>
    Private Sub GetDiscountAmount()
        Try
            If BtnSave.Enabled Then
                Dim Total As Double
                Total = Val(Clsmain.GetDisNo(TxtTotals.Text))
                ' A zero total forces a zero discount, which also keeps the per-row division below
                ' from dividing by zero.
                If Total = 0 Then
                    TxtDiscountAmount.Text = 0
                    TxtDiscountPer.Text = 0
                Else
                    If Val(TxtDiscountAmount.Text) > Total Then
                        MessageBox.Show(Clsmain.GetMsg("MaxDiscN"), Clsmain.GetMsg("HeaderRepN"))
                        TxtDiscountAmount.Text = 0
                        TxtDiscountPer.Text = 0
                    End If
                End If

                Total = Val(Clsmain.GetDisNo(TxtTotals.Text))
                Dim Row As DataGridViewRow
                For Each Row In DGVINVOICE.Rows
                    ' The grid's placeholder row for new entries is skipped so that it gets no
                    ' computed values.
                    If Row.IsNewRow = True Then
                    Else
                        If Total = 0 Then
                            Row.Cells("DiscountDetails").Value = 0
                        Else

                            ' Each row's share is the discount's fraction of the invoice total
                            ' times the row total, rounded to 4 decimals, so the shares add up to
                            ' the header discount apart from rounding.
                            Row.Cells("DiscountDetails").Value = Math.Round((Val(TxtDiscountAmount.Text) / Total) * Val(Row.Cells("TotalDetails").Value), 4)
                        End If
                        ' Tax is charged on the row total after its discount share, with
                        ' TaxPerItem read as a percentage.
                        Row.Cells("TaxDetails").Value = Math.Round(((Val(Row.Cells("TotalDetails").Value) - Val(Row.Cells("DiscountDetails").Value))) * Val(Row.Cells("TaxPerItem").Value) * 0.01, 4)
                        Row.Cells("NetDetails").Value = Math.Round(Val(Row.Cells("TotalDetails").Value) - Val(Row.Cells("DiscountDetails").Value) + Val(Row.Cells("TaxDetails").Value), 4)
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
        ' Runs outside the Try, so totals are refreshed even when the form is not in edit mode or
        ' the row loop failed partway.
        SUMTotal()

    End Sub

    ''' <summary>
    ''' Enter moves focus to the car combo. The Ctrl key reloads the fund list from MainData for
    ''' this branch, using the name column for the current language, and then puts the previous
    ''' selection back. On Error Resume Next hides any failure in that reload.
    ''' </summary>
    Private Sub CmbFund_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbFund.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbCarName.Focus()
            Case Keys.ControlKey
                ' Kept so the same fund can be selected again after the list is reloaded.
                Dim I As Integer = CInt(CmbFund.SelectedValue)
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOX8("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOX8("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
                End If
                CmbFund.SelectedValue = I
        End Select
    End Sub

    Private Sub CmbFund_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbFund.SelectionChangeCommitted
    End Sub

    ''' <summary>
    ''' Enter jumps to the salesman number when a salesman is chosen, and to the VAT invoice type
    ''' otherwise. The Ctrl key opens the search dialog in mode "7" for the selected customer.
    ''' </summary>
    Private Sub CmbBranchCustomer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbBranchCustomer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbNameSalesman.SelectedValue = 0 Then
                    CmbTypeInvoiceVat.Focus()
                Else
                    TxtSalesmanNo.Focus()
                End If
            Case Keys.ControlKey
                Dim Frm As New FrmSearchData()
                Frm.Frm = "7"
                Frm.CutID = CmbNameCustomers.SelectedValue
                Frm.ShowDialog()
                ' The branch picked in the search dialog for the current customer becomes the
                ' customer branch; closing it without a pick ("0") keeps the current one.
                If Frm.NOR <> "0" Then CmbBranchCustomer.SelectedValue = Frm.NOR
        End Select
    End Sub

    ''' <summary>
    ''' Only stores IDR in PurchNo and sets no return value.
    ''' </summary>
    Function GetOrderID(ByVal IDR As String)
        PurchNo = IDR
    End Function

    ''' <summary>
    ''' Remembers the salesman before any change so SelectedIndexChanged can restore it.
    ''' </summary>
    Private Sub CmbNameSalesman_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.GotFocus
        SaID = CmbNameSalesman.SelectedValue
    End Sub

    ''' <summary>
    ''' In edit mode with grid rows, the new salesman is undone to SaID in two cases: any row has
    ''' WarehouseID 0, or SalesManInfo gives the new salesman a nonzero HisWarhouse. In every
    ''' edit-mode case the salesman fields are then enabled or disabled and the salesman date is set
    ''' to today.
    ''' </summary>
    Private Sub CmbNameSalesman_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.SelectedIndexChanged
        If BtnSave.Enabled Then
            If DGVINVOICE.Rows.Count > 0 Then
                If GetWareHouseT() Then
                    CmbNameSalesman.SelectedValue = Val(SaID)
                Else
                    ' A HisWarhouse of 0 for this branch and salesman keeps the new choice, and
                    ' any other value undoes it.
                    If Clsmain.MaxAccount("SELECT HisWarhouse FROM SalesManInfo where  BranchID=" & BranchID & " and SalesManCode=" & CmbNameSalesman.SelectedValue & "") = 0 Then
                    Else
                        CmbNameSalesman.SelectedValue = Val(SaID)
                    End If
                End If
            End If
            SalesmanEnalb()
            DTSalesman.Text = Format(Now, "yyyy/MM/dd")
        End If
    End Sub

    ''' <summary>
    ''' Returns True at the first row whose WarehouseID equals 0, and False when none does or when
    ''' reading the cells throws.
    ''' </summary>
    Function GetWareHouseT() As Boolean
        GetWareHouseT = False
        Try
            Dim Row As DataGridViewRow
            For Each Row In DGVINVOICE.Rows
                If Row.Cells("WarehouseID").Value = 0 Then
                    Return True
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' A SelectedValue of 0 means no salesman, so the salesman number is cleared and locked. The
    ''' date is only locked, not cleared.
    ''' </summary>
    Sub SalesmanEnalb()
        If CmbNameSalesman.SelectedValue = 0 Then
            TxtSalesmanNo.Enabled = False
            DTSalesman.Enabled = False
            TxtSalesmanNo.Text = ""
        Else
            TxtSalesmanNo.Enabled = True
            DTSalesman.Enabled = True
        End If
    End Sub

    Private Sub BtnBrows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrows.Click
        ShowCustomer()
    End Sub
    ''' <summary>
    ''' For invoice type index 1, opens the customer record for the selected customer and, in edit
    ''' mode, reloads the branch's customer list afterwards. For other types, edits loose customer
    ''' details kept in the form's text boxes through FrmDetailCustomer.
    ''' </summary>
    Sub ShowCustomer()
        If CmbTypeInvoice.SelectedIndex = 1 Then
            Dim CuS As String = ""
            Dim frm As New FrmCustomers
            frm.GetC(CmbNameCustomers.SelectedValue)

            ' The name is captured before the dialog so the same customer can be picked by text
            ' after the list is reloaded.
            CuS = CmbNameCustomers.Text
            frm.ShowDialog()
            If BtnSave.Enabled Then
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", _
                                               "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", _
                                               "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                End If
                CmbNameCustomers.Text = CuS
                CmbNameCustomers.Focus()
            End If
        Else

            Dim Frm As New FrmDetailCustomer()
            ' Country, city and identity-type ids pass through Val before CInt, so empty or
            ' non-numeric text becomes 0.
            Frm.LoadFromParent(CmbNameCustomers.Text,
                               TxtCardNo.Text,
                               TxtMobielNo.Text,
                               TxtTaxNo.Text,
                               TxtAddress.Text,
                               TxtEmailCus.Text,
                               TxtIdNo.Text,
                               TxtDist.Text,
                               TxtBulidNo.Text,
                               TxtSubNo.Text,
                               TxtZip.Text,
                               CInt(Val(TxtCountryID.Text)),
                               CInt(Val(TxtCityID.Text)),
                               CInt(Val(TxtTypeIdnitityNo.Text)),
                               TxtWaybillNo.Text)

            Frm.CmbCarName.SelectedValue = CmbCarName.SelectedValue
            ' TSave is always the opposite of BtnSave.Enabled.
            If BtnSave.Enabled = True Then
                Frm.TSave = False
            Else
                Frm.TSave = True
            End If
            Frm.ShowDialog()
            If BtnSave.Enabled Then

                ' Details are passed back only in edit mode, so closing the dialog while viewing a
                ' saved invoice leaves the text boxes untouched.
                Frm.SaveToParent(CmbNameCustomers.Text,
                                          TxtCardNo.Text,
                                          TxtMobielNo.Text,
                                          TxtTaxNo.Text,
                                          TxtAddress.Text,
                                          TxtEmailCus.Text,
                                          TxtIdNo.Text,
                                          TxtDist.Text,
                                          TxtBulidNo.Text,
                                          TxtSubNo.Text,
                                          TxtZip.Text,
                                          TxtCountryID.Text,
                                          TxtCityID.Text,
                                          TxtTypeIdnitityNo.Text, TxtWaybillNo.Text)
                ' The customer selection is set to 0, and the entered details stay in the text
                ' boxes.
                CmbNameCustomers.SelectedValue = 0
                CmbCarName.SelectedValue = Frm.CmbCarName.SelectedValue

                CmbNameCustomers.Focus()
            End If

        End If
    End Sub

    Private Sub CmbItemName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemName.SelectedIndexChanged
    End Sub

    Private Sub BtnCashier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCashier.Click

        BTNPRINTEDC()
    End Sub
    ''' <summary>
    ''' Does nothing when no invoice is loaded. Builds an optional balance line and the header and
    ''' footer texts, then either previews or prints directly depending on the ChprintCashier
    ''' registry value.
    ''' </summary>
    Private Sub BTNPRINTEDC()
        Try
            If TxtID.Text = "" Then
                Exit Sub
            End If

            Dim al As String
            al = ""

            ' The balance line is added only when PrintBala is "False" and the balance is nonzero.
            ' For a balance of 150 it reads the CustomerBalance message, then "( 150", a space,
            ' CurrCode and " )", followed by a line break.
            If PrintBala = "False" Then
                If Val(LblCustomerBalance.Text) = 0 Then
                Else
                    al = Clsmain.GetMsg("CustomerBalance") & " ( " & LblCustomerBalance.Text & " " & CurrCode & " )" & vbCrLf
                End If
            End If

            ' A value of "False" takes the preview route through FrmMainReport and ends there. A
            ' non-numeric invoice id ends silently.
            If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "ChprintCashier")) = "False" Then
                Dim stSQL As String = ""
                Dim ds As New DSReport()
                Dim InvoiceCodeValue As Long
                If Not Long.TryParse(TxtID.Text.Trim(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, InvoiceCodeValue) Then
                    Exit Sub
                End If
                ' Selects the invoice's lines for this branch that are either ProductItem '0' or
                ' carry a nonzero price, ordered by ID.
                stSQL = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & InvoiceCodeValue.ToString(Globalization.CultureInfo.InvariantCulture) & " and BranchID='" & BranchID & "' and (ProductItem='0' Or Price<>0) Order By ID"
                Dim Repname As String = ""
                Dim txtHeserName As String = ""
                If currentLanguage = "ar-Sa" Then
                    Repname = Application.StartupPath & "\SalesInvoicesCash.rpt"
                    ' The header lists company name, branch name, branch address, VAT number and
                    ' commercial registration number, each on its own line. Only "ar-Sa" and
                    ' "en-Us" choose a report file, and any other language leaves Repname empty.
                    txtHeserName = ClsCom.CompNameArb & vbCrLf & ClsCom.ComBranchNameArb & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "رقم السجل الضريبي : " & ClsCom.CompVatNo & vbCrLf & "رقم السجل التجاري : " & ClsCom.CompCRNNo
                ElseIf currentLanguage = "en-Us" Then
                    Repname = Application.StartupPath & "\SalesInvoicesCashEng.rpt"
                    txtHeserName = ClsCom.CompNameEng & vbCrLf & ClsCom.ComBranchNameEng & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "VAT No : " & ClsCom.CompVatNo & vbCrLf & "CRN No : " & ClsCom.CompCRNNo
                End If
                Dim rptTOTAL As New ClsReport
                rptTOTAL.SetvaluesForReport(stSQL, ds, Repname, "ViewAllInvoice_InvoiceDetails")
                Dim frmTotal As New FrmMainReport
                Dim txtFooterName As String = al & CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "CashierFooter"))
                ' The key joins branch code and invoice number. For example, branch code 3 and
                ' invoice 15 give "SalesInvoiceCashierNo3_15".
                frmTotal.FrmValueDetials = "SalesInvoiceCashierNo" & BranchCodeNo & "_" & TxtInvoiceNo.Text
                frmTotal.GetValue(11, txtHeserName, txtFooterName, "", "")
                frmTotal.Show()
                ' Leaves before the direct-printing route, so only one of the two routes ever
                ' runs.
                Exit Sub
            End If
            Dim stSQL1 As String = ""
            ' Any failure from here on ends printing and shows the error message.
            Using Con As New SqlClient.SqlConnection(SqlConstring)
                Dim da As SqlDataAdapter
                Dim ds As New DSReport()
                ' Same filter as the preview query, with the invoice code and branch passed as
                ' parameters and a Nothing branch sent as an empty string.
                stSQL1 = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=@BranchID and (ProductItem='0' Or Price<>0) Order By ID"
                da = New SqlClient.SqlDataAdapter(stSQL1, Con)
                da.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                da.SelectCommand.Parameters.AddWithValue("@BranchID", If(BranchID, ""))
                da.Fill(ds, "ViewAllInvoice_InvoiceDetails")
                If ds.Tables("ViewAllInvoice_InvoiceDetails").Rows.Count > 0 Then
                    For Each Rowx As DataRow In ds.Tables("ViewAllInvoice_InvoiceDetails").Rows
                        Dim QrCodetext As String = ""
                        ' A row without a readable InvQrCode value keeps an empty text and gets no
                        ' image.
                        Try
                            QrCodetext = Rowx("InvQrCode").ToString
                        Catch ex As Exception
                        End Try
                        If Not String.IsNullOrWhiteSpace(QrCodetext) Then
                            ' The Base64 TLV text is turned into a QR bitmap, and its bytes are
                            ' stored in the row's QrCode column for the report to draw. The bitmap
                            ' is disposed right after conversion.
                            Using QrCodeBit As Bitmap = ClsTlv.Base64TLV_ToQrImage(QrCodetext)
                                Dim bytes As Byte() = ClsTlv.ImageToBytes(QrCodeBit)
                                Rowx("QrCode") = bytes
                            End Using


                        End If
                    Next
                End If

                ' Phone and fax join the company value and the branch value with " - ". The branch
                ' image replaces the company image when it is not null, and the branch VAT number
                ' replaces the company one unless it is an empty string.
                stSQL1 = "SELECT CompanyCode,CountryID,CityID,Phone +' - '+ (Select BWPhone from BranchsAndWarehouse where BWCode=" & BranchID & ") as Phone,Fax +' - ' +(Select BWFax from BranchsAndWarehouse where BWCode=" & BranchID & ") as Fax,Emails,PBox,Case when (Select BWImage from BranchsAndWarehouse where BWCode=" & BranchID & ") IS NOT Null then (Select BWImage from BranchsAndWarehouse where BWCode=" & BranchID & ") else CIImage End  as CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng as CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,Case When (Select BWVatNo from BranchsAndWarehouse where BWCode=" & BranchID & ")='' then CIVATNo else (Select BWVatNo from BranchsAndWarehouse where BWCode=" & BranchID & ") End as CIVATNo FROM ViewCompanyData"
                da = New SqlClient.SqlDataAdapter(stSQL1, Con)
                da.Fill(ds, "ViewCompanyData")


                Dim Repname As String = ""
                Dim txtHeserName As String = ""
                If currentLanguage = "ar-Sa" Then
                    Repname = Application.StartupPath & "\SalesInvoicesCash.rpt"
                    txtHeserName = ClsCom.CompNameArb & vbCrLf & ClsCom.ComBranchNameArb & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "رقم السجل الضريبي : " & ClsCom.CompVatNo & vbCrLf & "رقم السجل التجاري : " & ClsCom.CompCRNNo
                ElseIf currentLanguage = "en-Us" Then
                    Repname = Application.StartupPath & "\SalesInvoicesCashEng.rpt"
                    txtHeserName = ClsCom.CompNameEng & vbCrLf & ClsCom.ComBranchNameEng & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "VAT No : " & ClsCom.CompVatNo & vbCrLf & "CRN No : " & ClsCom.CompCRNNo
                End If
                Dim txtFooterName As String = al & CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "CashierFooter"))

                ' The report is reloaded for each print, so its data source and parameters always
                ' belong to the current invoice.
                Report.Load(Repname)
                Report.SetDataSource(ds)
                paramFields = Report.DataDefinition.ParameterFields
                ' Per1 carries the header and Per2 the footer. The User parameter is optional, and
                ' a failure to set it is ignored.
                SetParameter(paramFields, "Per", 0)
                SetParameter(paramFields, "Per1", txtHeserName)
                SetParameter(paramFields, "Per2", txtFooterName)
                Try
                    SetParameter(paramFields, "User", UserNameEnter)
                Catch ex As Exception
                End Try
                Report.PrintOptions.NoPrinter = False
                ' Prints one collated copy on the printer named by the "printcashier" registry
                ' value. Page range 0 to 0 prints all pages.
                Report.PrintOptions.PrinterName = CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "printcashier"))
                Report.PrintToPrinter(1, True, 0, 0)

                ' A second copy goes to "printcashier1" only when that value is set, is not the
                ' no-printer entry, and the language is "ar-Sa".
                If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "printcashier1")) <> "" Then
                    If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "printcashier1")) <> "No Printer- بدون طابعه" Then
                        If currentLanguage = "ar-Sa" Then
                            Report.PrintOptions.NoPrinter = False
                            Report.PrintOptions.PrinterName = CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "printcashier1"))
                            Report.PrintToPrinter(1, True, 0, 0)
                        End If
                    End If


                End If

            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

    End Sub


End Class
