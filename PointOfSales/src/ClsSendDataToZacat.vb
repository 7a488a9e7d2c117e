''' <summary>
''' Sends a branch's unsent sales invoices and credit notes for the current financial year to the
''' tax authority's e-invoicing gateway and records each gateway answer. SendData loads the gateway,
''' year and company settings and lets ValidationsCompany decide whether to go on. It then points
''' the shared gateway data at the simulation or core address, has FillGridSearch load the pending
''' headers into Tb, and starts ClearanceInvoice to walk them. For each header, GetInvoiceXml fills
''' and signs the shared ClsXml object, loading the lines into TbItems through FillInvoiceItems. The
''' document is then submitted and the answer is written back through UpdateApprovalInvoice.
''' TypeInv, TypeDoc and TypeBranID must be set before SendData, because the settings lookups and
''' the header query read them.
''' </summary>
Public Class ClsSendDataToZacat
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsXml As New Classes.ClsInvoiceXml
    Dim ClsZCsr As New Classes.ClsSettingZacat
    Dim CLsYear As New Classes.ClsFinancialYear
    Dim ClsCom As New Classes.ClsCompanyInfo
    Dim ClsCust As New Classes.ClsCustomerData
    ''' <summary>
    ''' Holds the pending invoice headers in the table ViewAllInvoice. FillGridSearch fills it and
    ''' ClearanceInvoice reads it by row index.
    ''' </summary>
    Dim Tb As New DataSet
    ''' <summary>
    ''' Holds the lines of the one invoice being built. Each FillInvoiceItems call replaces its rows
    ''' before ReportInvoiceTax reads them.
    ''' </summary>
    Dim TbItems As New DataTable
    ''' <summary>
    ''' Ad and cmd are reassigned by each query method, so only the adapter of the latest query is
    ''' kept.
    ''' </summary>
    Dim Ad As SqlClient.SqlDataAdapter
    Dim cmd As SqlClient.SqlCommandBuilder

    ''' <summary>
    ''' TypeInv filters headers by InvoiceTypeTax unless it is "0". TypeDoc filters by FrmValue, and
    ''' empty means both 9 and 10. TypeBranID picks the branch for the settings, the company data
    ''' and the query.
    ''' </summary>
    Public TypeInv As String = ""
    Public TypeDoc As String = ""
    Public TypeBranID As String = ""
    ''' <summary>
    ''' Only ever set to False in this class: at the end of ClearanceInvoice and in both Catch
    ''' blocks.
    ''' </summary>
    Public StatusFinised As Boolean = False
    Public Sub SendData()
        Try
            ' These loads must come before ValidationsCompany, which reads the token, the
            ' certificate dates, the clearance flag and the company fields they fill.
            ClsZCsr.GetSettingZacat(TypeBranID)
            CLsYear.GetFinancialYear(FinancialID)
            ClsCom.GetCompanyInfo(TypeBranID)
            If ValidationsCompany() Then
                'Connect To Zaca
                EInvoiceKSADemo.Helpers.Zatca.SharedData.UserName = ClsZCsr.ProdOnboardToken
                EInvoiceKSADemo.Helpers.Zatca.SharedData.Secret = ClsZCsr.ProdOnboardSecret
                ' Only the exact lowercase "simulation" picks the simulation path. Any other
                ' value, including empty, uses core, so the default root gives
                ' .../e-invoicing/core/.
                If ClsZCsr.ZacatType = "simulation" Then
                    EInvoiceKSADemo.Helpers.Zatca.SharedData.APIUrl = GatewayUrl() & "simulation/"
                Else
                    EInvoiceKSADemo.Helpers.Zatca.SharedData.APIUrl = GatewayUrl() & "core/"

                End If
                ' FillGridSearch passes its errors to this Catch through Throw, so a failed query
                ' stops the run before any invoice is sent.
                FillGridSearch()
                ' ClearanceInvoice is an Async Sub and is not awaited, so SendData returns at its
                ' first Await, and its errors are caught inside it rather than here. Calling
                ' SendData again while it waits would clear and refill the same Tb it indexes.
                ClearanceInvoice()
            End If
        Catch ex As Exception
            StatusFinised = False
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' The gateway's root address: the ZatcaApiUrl value under the application's key (e.g.
    ''' http://127.0.0.1:8089/e-invoicing/ for a local stand-in), else the authority's own.
    ''' </summary>
    Public Shared Function GatewayUrl() As String
        Dim Url As String = GetRegValue(GetApplicationName(), "ZatcaApiUrl").ToString
        If Url = "" Then Url = "https://gw-fatoora.zatca.gov.sa/e-invoicing/"
        Return Url.TrimEnd("/"c) & "/"
    End Function
    ''' <summary>
    ''' Returns True only when clearance is on, a token exists, today lies between the certificate's
    ''' start and expiry dates, and all nine company fields are filled. Both checks run, so both
    ''' messages can be shown in one call.
    ''' </summary>
    Public Function ValidationsCompany()
        Dim Status As Object = True
        Dim DateNow As String = Format(Now, "yyyy/MM/dd")
        ' The checks run only when clearance is on and a token exists. Otherwise the function
        ' returns False and nothing is sent.
        If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
            ' The dates are compared as text. Zero-padded year/month/day text sorts the same way
            ' as the dates, so the check holds only if the stored certificate dates use this same
            ' yyyy/MM/dd form.
            If DateNow > ClsZCsr.CerExpiredDate Or DateNow < ClsZCsr.CerStartedDate Then
                MessageBox.Show(Clsmain.GetMsg("CsidExpired"), Clsmain.GetMsg("HeaderRepN"))
                Status = False
            End If
            ' Or does not short-circuit, so every field is read. Any single empty field blocks the
            ' send.
            If ClsCom.CompanyName = "" Or ClsCom.CompStreet = "" Or ClsCom.CompBuildingNo = "" Or ClsCom.CompPlotIdNo = "" Or ClsCom.CompCitySubName = "" Or ClsCom.CompCityName = "" Or ClsCom.CompPostalZone = "" Or ClsCom.CompVatNo = "" Or ClsCom.CompCRNNo = "" Then
                MessageBox.Show(Clsmain.GetMsg("CompanyData") & vbCrLf & Clsmain.GetMsg("AllDataCompany"), Clsmain.GetMsg("HeaderRepN"))
                Status = False
            End If
        Else
            Status = False
        End If

        Return Status
    End Function
    Private Sub FillGridSearch()
        Try
            Dim DoctType As String = ""
            ' Each optional fragment here is paired with a parameter added below under the same
            ' condition, and the two must change together or the query fails on a missing
            ' parameter.
            If TypeInv <> "0" Then
                DoctType = " And InvoiceTypeTax=@InvoiceTypeTax"

            End If

            If TypeDoc <> "" Then
                DoctType = DoctType & " And FrmValue=@FrmValue"
            Else
                DoctType = DoctType & " And FrmValue in (9,10)"
            End If

            ' Only headers that are neither cleared nor uploaded are taken. InvoiceID is cast to
            ' int so that, for example, 10 sorts after 9 rather than after 1.
            Ad = New SqlClient.SqlDataAdapter("Select InvoiceCode,BranchID,InvoiceID,DateGr,TimeIN,NetInv,NotesGAZT,FrmValue,ClearanceStatus,InvoiceTypeTax,UUID,InvHashXml,PrCuID,PayType,CategoryVatID,TaxExempReasonID,InvNo,RInvNo,ReferenceNo,TypeReturn,OrderPurchase from dbo.ViewAllInvoice where BranchID =@BranchID And FinancialID= @FinancialID And ClearanceStatus='False' and UploadGAZT='False' " & DoctType & " Order By BranchID,FrmValue,Cast(InvoiceID as int)", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", TypeBranID)
            Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            If TypeInv <> "0" Then
                Ad.SelectCommand.Parameters.AddWithValue("@InvoiceTypeTax", TypeInv)
            End If
            If TypeDoc <> "" Then
                Ad.SelectCommand.Parameters.AddWithValue("@FrmValue", TypeDoc)
            End If
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Cleared first so that a second run does not append the same headers again.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Public Sub FillInvoiceItems(ByVal InvCode As String, ByVal BraID As String)
        Try
            Dim cmbNam As String = ""
            ' The column name is concatenated into the SQL. Only these two language values set it,
            ' and any other leaves it empty, so Fill raises and the error is passed on to the
            ' caller.
            If currentLanguage = "ar-Sa" Then
                cmbNam = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                cmbNam = "ItemNameEng"
            End If

            ' The item name column follows the UI language, with the batch number appended after "
            ' # " when present. Lines whose ProductItem is not '0' are kept only when their price
            ' is non-zero.
            Ad = New SqlClient.SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then " & cmbNam & " else " & cmbNam & " +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem,EmployeeID,ItemSpID,SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,0 as St,SpeciaState as SGroNo,TaxCode,AmountVan,ItemTaxCode from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and (ProductItem='0' Or Price<>0) and BranchID=@BranchID Order By ID", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvCode)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BraID)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Cleared so that the lines of the previous invoice do not carry over into this one.
            TbItems.Clear()
            Ad.Fill(TbItems)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' All values come as text from one Tb row. The supplier fields come from ClsCom, which
    ''' SendData loaded. Every field is set on the shared ClsXml, so values from the previous
    ''' invoice stay unless overwritten here.
    ''' </summary>
    Public Sub GetInvoiceXml(ByVal InvCode As String, ByVal BraID As String, ByVal CustID As String, ByVal HashInvoice As String, ByVal TypeTax As String, UUID As System.Guid, ByVal PayType As String, ByVal DateInvoice As String, ByVal TimeInvoice As String, ByVal InvoiceID As String, ByVal CategoryVatID As String, TaxExempReasonID As String, ByVal FrmValue As String, TypeReturn As String, ReturnNo As String, ByVal RefNo As String, OrderPurchaseNo As String)
        FillInvoiceItems(InvCode, BraID)
        ''Company Data
        ClsXml.SupIdentityId = ClsCom.CompCRNNo
        ClsXml.SupIdentityType = "CRN"
        ClsXml.SupVAT = ClsCom.CompVatNo
        ClsXml.SupRegistrationName = ClsCom.CompanyName
        ClsXml.SupStreetName = ClsCom.CompStreet
        ClsXml.SupBuildingNumber = ClsCom.CompBuildingNo
        ClsXml.SupPlotIdentification = ClsCom.CompPlotIdNo
        ClsXml.SupCitySubdivisionName = ClsCom.CompCitySubName
        ClsXml.SupPostalZone = ClsCom.CompPostalZone
        ClsXml.SupCityName = ClsCom.CompCityName
        'Customer
        If CustID <> 0 Then
            ClsCust.GetAccountsTree(CustID, "0", BraID)
            ClsXml.CusIdentityId = ClsCust.CustomerIdnNo
            ' A stored type of "---" is sent as OTH. Any other code is passed through as it
            ' stands.
            If ClsCust.CustomerTypeCodeNo = "---" Then
                ClsXml.CusIdentityType = "OTH"
            Else
                ClsXml.CusIdentityType = ClsCust.CustomerTypeCodeNo
            End If
            ClsXml.CusVAT = ClsCust.CustomerTaxNo
            ClsXml.CusRegistrationName = ClsCust.CustomerName
            ClsXml.CusStreetName = ClsCust.CustomerAddress
            ClsXml.CusBuildingNumber = ClsCust.CustomerBulidNo
            ClsXml.CusPlotIdentification = ClsCust.CustomerExtraNo
            ClsXml.CusCitySubdivisionName = ClsCust.CustomerDistrict
            ClsXml.CusCityName = ClsCust.CustomerCity
            ClsXml.CusPostalZone = ClsCust.CustomerZip
            ClsXml.CusCountry = "SA"
        Else
            ClsXml.CusIdentityId = ""
            ClsXml.CusIdentityType = "OTH"
            ClsXml.CusVAT = ""
            ClsXml.CusRegistrationName = ""
            ClsXml.CusStreetName = ""
            ClsXml.CusBuildingNumber = ""
            ClsXml.CusPlotIdentification = ""
            ClsXml.CusCitySubdivisionName = ""
            ClsXml.CusCityName = ""
            ClsXml.CusPostalZone = ""
            ClsXml.CusCountry = "SA"
        End If
        '''Sales Invoice
        ClsXml.OrderPurchase = Val(OrderPurchaseNo).ToString
        ClsXml.InvoiceID = InvoiceID
        ClsXml.InDate = Format(Convert.ToDateTime(DateInvoice), "yyyy-MM-dd")
        ' Z is not a .NET format specifier and is copied as a literal, so a time of 14:05:09
        ' becomes "14:05:09Z".
        ClsXml.InTime = Format(Convert.ToDateTime(TimeInvoice), "HH:mm:ssZ")
        ClsXml.InDateDelivery = Format(Convert.ToDateTime(DateInvoice), "yyyy-MM-dd")
        ClsXml.GuidUUID = UUID
        ' FrmValue 9 becomes UBL type code 388, an invoice, and 10 becomes 381, a credit note. A
        ' credit note also gets a fixed Arabic reason text and a reference to the document it
        ' returns.
        If FrmValue = "9" Then
            ClsXml.InvoiceTypeCode = "388"
        ElseIf FrmValue = "10" Then
            ClsXml.InvoiceTypeCode = "381"
            ClsXml.OptionReturnID = "الغاء او وقف التوريد بحد حدوثة كليا او جزئيا"
            ClsXml.ReasonTypasID = "0"
            ' Val of empty text is 0, so a missing TypeReturn takes the original number from
            ' RInvNo, and any other value takes ReferenceNo.
            If Val(TypeReturn) = 0 Then
                ClsXml.InvoiceOrginailNo = ReturnNo
            Else
                ClsXml.InvoiceOrginailNo = RefNo
            End If

        End If
        ClsXml.CategoryID = CategoryVatID
        ClsXml.ReasonTypasID = TaxExempReasonID
        ' Pay type 0 maps to payment means code 10 and every other value to 30.
        If PayType = 0 Then
            ClsXml.PaymentMeanID = 10
        Else
            ClsXml.PaymentMeanID = 30
        End If

        ' Signing needs the same conditions as ValidationsCompany, plus the previous hash and the
        ' CSID token, secret and key. A "0" is appended to the tax type, so "010000" is passed as
        ' "0100000".
        If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
            ClsXml.PrInvoiceHash = HashInvoice
            ClsXml.BiSecurityToken = ClsZCsr.ProdOnboardToken
            ClsXml.BiSecuritySecret = ClsZCsr.ProdOnboardSecret
            ClsXml.PrivateKey = ClsZCsr.PrivateKey
            ' With no lines, or without clearance, the hash, QR text and signed document are
            ' blanked, so the gateway call receives empty values.
            If TbItems.Rows.Count > 0 Then
                ClsXml.ReportInvoiceTax(TbItems, TypeTax & "0", TypeBranID, FrmValue)
            Else
                ClsXml._currentHash = ""
                ClsXml._qrCodeString = ""
                ClsXml._SignedInvoice64 = ""
            End If
        Else
            ClsXml._currentHash = ""
            ClsXml._qrCodeString = ""
            ClsXml._SignedInvoice64 = ""
        End If
    End Sub
    ''' <summary>
    ''' Walks Tb in row order. Rows are submitted one at a time, each awaited before the next, since
    ''' each signed hash builds on the previous invoice's hash.
    ''' </summary>
    Public Async Sub ClearanceInvoice()
        Try
            For i = 0 To Tb.Tables("ViewAllInvoice").Rows.Count - 1
                Dim Msg As Integer = 0
                Dim Messages As String = ""
                Dim Type As String = "0"
                ' The previous-hash value is looked up per row from branch, document kind, invoice
                ' number and tax type, before the document is built.
                Dim hash As String = Clsmain.GetHashInvoice(Tb.Tables("ViewAllInvoice").Rows(i)("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("FrmValue").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceID").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceTypeTax").ToString())
                Dim UUID As Guid = Nothing
                Try
                    ' A stored UUID that is empty or not a valid GUID makes the constructor throw,
                    ' and a fresh one is created. The same UUID is then used for signing,
                    ' submitting and saving.
                    UUID = New Guid(Tb.Tables("ViewAllInvoice").Rows(i)("UUID").ToString)

                Catch ex As Exception
                    UUID = Clsmain.CreateUUID()
                End Try

                ' Connectivity is checked for each row. When it is lost the loop stops through
                ' EndSend, and the later rows stay pending for the next run.
                Dim InternetStatus As Boolean = Clsmain.ConnectToInternet()

                If InternetStatus = True Then
                    GetInvoiceXml(Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceCode").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("PrCuID").ToString, hash, Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceTypeTax").ToString, UUID, Tb.Tables("ViewAllInvoice").Rows(i)("PayType").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("DateGr").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("TimeIN").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("InvNo").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("CategoryVatID").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("TaxExempReasonID").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("FrmValue").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("TypeReturn").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("RInvNo").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("ReferenceNo").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("OrderPurchase").ToString)
                    ' Tax type "010000" goes to clearance, passing flag 1 and expecting CLEARED.
                    ' Every other type is reported with flag 0 and expects REPORTED.
                    If Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceTypeTax").ToString() = "010000" Then
ReportInvoice:
                        Dim Response As EInvoiceKSADemo.Helpers.Models.ZatcaInvoiceReportResult = Await ClsXml.ReportInvoiceAsync(ClsXml._currentHash, UUID.ToString(), ClsXml._SignedInvoice64, 1)
                        ' An answer with no data is retried once, with Msg marking the retry. A
                        ' second empty answer jumps to EndLoop, after Next, which ends the whole
                        ' run and not just this row.
                        If Response.Data Is Nothing Then
                            If Msg = 0 Then
                                Msg = 1
                                GoTo ReportInvoice
                            Else
                                Msg = 0
                            End If
                            GoTo EndLoop
                        End If

                        Dim MessageWarning As String = ""
                        Dim MessageError As String = ""
                        ' Type stays "0" for a clean answer. Warnings set it to "1" and errors to
                        ' "2", and it is saved with the row's status.
                        If Response.Data.ReportingStatus = "CLEARED" Then
                            If Response.Data?.WarningMessages.Count > 0 Then
                                Type = "1"
                                For Count = 0 To Response.Data?.WarningMessages.Count - 1
                                    If MessageWarning = "" Then
                                        MessageWarning = Response.Data.WarningMessages(Count).Message
                                    Else
                                        MessageWarning = MessageWarning & vbCrLf & Response.Data.WarningMessages(Count).Message
                                    End If

                                Next

                            End If
                            Messages = "Status : " & Response.Data?.ReportingStatus & " - Warning " & Response.Data?.WarningMessages.Count & " - " & MessageWarning
                            ' The row is marked "True" along with the QR text built during signing
                            ' and the hash, signed body and submission date that the gateway
                            ' returned.
                            Clsmain.UpdateApprovalInvoice(Tb.Tables("ViewAllInvoice").Rows(i)("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceID"), Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceCode"), Tb.Tables("ViewAllInvoice").Rows(i)("FrmValue").ToString, ClsXml._qrCodeString, Messages, "True", UUID, Response.Data.InvoiceHash, Response.Data.InvoiceBase64, Response.Data.SubmissionDate, Type)
                        Else

                            If Response.Data?.ErrorMessages.Count > 0 Then
                                Type = "2"
                                For Count = 0 To Response.Data?.ErrorMessages.Count - 1
                                    If MessageError = "" Then
                                        MessageError = Response.Data?.ErrorMessages(Count).Message
                                    Else
                                        MessageError = MessageError & vbCrLf & Response.Data?.ErrorMessages(Count).Message
                                    End If
                                Next
                                ' Only the first error is tested. A duplicate skips this row
                                ' without saving anything, while a busy gateway stops the run
                                ' through EndSend.
                                If Response.Data.ErrorMessages(0).Message.Contains("Invoice hash previously submitted") Or Response.Data.ErrorMessages(0).Category = "Duplicate-Invoice" Then
                                    Continue For
                                ElseIf Response.Data.ErrorMessages(0).Message.Contains("System busy, Please try again") Then

                                    GoTo EndSend
                                End If

                            End If
                            Messages = "Status : " & Response.Data?.ReportingStatus & " - Warning " & Response.Data?.ErrorMessages.Count & " - " & MessageError


                            ' A rejection is saved as "False" together with the joined error
                            ' texts, so the row stays selectable by FillGridSearch on the next
                            ' run.
                            Clsmain.UpdateApprovalInvoice(Tb.Tables("ViewAllInvoice").Rows(i)("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceID"), Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceCode"), Tb.Tables("ViewAllInvoice").Rows(i)("FrmValue").ToString, ClsXml._qrCodeString, Messages, "False", UUID, Response.Data.InvoiceHash, Response.Data.InvoiceBase64, Response.Data.SubmissionDate, Type)

                        End If

                    Else
ReportSimpleInvoice:
                        ' Same handling as clearance, with flag 0 and REPORTED as the success
                        ' status.
                        Dim Response As EInvoiceKSADemo.Helpers.Models.ZatcaInvoiceReportResult = Await ClsXml.ReportInvoiceAsync(ClsXml._currentHash, UUID.ToString(), ClsXml._SignedInvoice64, 0)
                        If Response.Data Is Nothing Then
                            If Msg = 0 Then
                                Msg = 1
                                GoTo ReportSimpleInvoice
                            Else
                                Msg = 0
                            End If

                            GoTo EndLoop
                        End If

                        Dim MessageWarning As String = ""
                        Dim MessageError As String = ""

                        ' Warnings are joined one per line into the saved message, and the message
                        ' count goes into the status text.
                        If Response.Data.ReportingStatus = "REPORTED" Then
                            If Response.Data?.WarningMessages.Count > 0 Then
                                Type = "1"
                                For Count = 0 To Response.Data?.WarningMessages.Count - 1
                                    If MessageWarning = "" Then
                                        MessageWarning = Response.Data.WarningMessages(Count).Message
                                    Else
                                        MessageWarning = MessageWarning & vbCrLf & Response.Data.WarningMessages(Count).Message
                                    End If
                                Next
                            End If
                            Messages = "Status : " & Response.Data?.ReportingStatus & " - Warning " & Response.Data?.WarningMessages.Count & " - " & MessageWarning
                            Clsmain.UpdateApprovalInvoice(Tb.Tables("ViewAllInvoice").Rows(i)("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceID"), Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceCode"), Tb.Tables("ViewAllInvoice").Rows(i)("FrmValue").ToString, ClsXml._qrCodeString, Messages, "True", UUID, Response.Data.InvoiceHash, Response.Data.InvoiceBase64, Response.Data.SubmissionDate, Type)
                        Else

                            If Response.Data?.ErrorMessages.Count > 0 Then
                                Type = "2"
                                For Count = 0 To Response.Data?.ErrorMessages.Count - 1
                                    If MessageError = "" Then
                                        MessageError = Response.Data?.ErrorMessages(Count).Message
                                    Else
                                        MessageError = MessageError & vbCrLf & Response.Data?.ErrorMessages(Count).Message
                                    End If
                                Next
                                ' A duplicate skips the row without saving, and a busy gateway
                                ' stops the run.
                                If Response.Data.ErrorMessages(0).Message.Contains("Invoice hash previously submitted") Or Response.Data.ErrorMessages(0).Category = "Duplicate-Invoice" Then
                                    Continue For
                                ElseIf Response.Data.ErrorMessages(0).Message.Contains("System busy, Please try again") Then

                                    GoTo EndSend
                                End If
                            End If
                            Messages = "Status : " & Response.Data?.ReportingStatus & " - Warning " & Response.Data?.ErrorMessages.Count & " - " & MessageError
                            Clsmain.UpdateApprovalInvoice(Tb.Tables("ViewAllInvoice").Rows(i)("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceID"), Tb.Tables("ViewAllInvoice").Rows(i)("InvoiceCode"), Tb.Tables("ViewAllInvoice").Rows(i)("FrmValue").ToString, ClsXml._qrCodeString, Messages, "False", UUID, Response.Data.InvoiceHash, Response.Data.InvoiceBase64, Response.Data.SubmissionDate, Type)

                        End If
                    End If
                Else
' Reached when there is no connection, or by GoTo when the gateway is busy. Exit For leaves the
' rows that remain unsent.
EndSend:
                    Exit For
                End If
            Next
EndLoop:
            ' Reached after the last row, after Exit For, or by a jump from an empty second
            ' answer.
            StatusFinised = False
        Catch ex As Exception
            ' Any error inside the loop ends the whole run here, with no message shown.
            StatusFinised = False
        End Try

    End Sub

End Class
