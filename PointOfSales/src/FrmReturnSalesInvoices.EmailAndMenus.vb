' Handles menu actions, keyboard moves between entry controls, and e-mailing a return sales
' invoice as a PDF. Both e-mail routines follow the same path. They fill a DSReport dataset with
' invoice lines and company or branch header data, and turn each line's stored QR text into image
' bytes. They then load a Crystal Reports layout from the startup folder into the shared Report,
' set parameters through the shared paramFields, export a PDF under C:\DocPdf and pass it to
' UploadGoogleDriveInvoice. Throughout, BtnSave.Enabled decides between edit mode (entering lines)
' and view mode (browsing a saved invoice).
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Accounting.ClsMainPOSImage
Imports BasicData.Clsmain
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Inventory_Stocks.Clsmain
Imports System.IO

Imports Reports.DSReport

Partial Public Class FrmReturnSalesInvoices
    Inherits Form

    ''' <summary>
    ''' Returns True at the first grid row whose WarehouseID equals 0, and False otherwise,
    ''' including for an empty grid. Any exception is swallowed, so the result is whatever had been
    ''' set by then.
    ''' </summary>
    Public Function GetWareHouseT() As Boolean
        Try
            GetWareHouseT = False

            For Each dg As DataGridViewRow In DGVINVOICE.Rows
                If dg.Cells("WarehouseID").Value = 0 Then
                    GetWareHouseT = True
                    Exit Function
                End If
            Next
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Salesman number and date are enabled only when a salesman other than value 0 is committed.
    ''' In view mode (save disabled) nothing changes.
    ''' </summary>
    Private Sub CmbNameSalesman_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbNameSalesman.SelectionChangeCommitted
        If BtnSave.Enabled Then
            If CmbNameSalesman.SelectedValue = 0 Then
                TxtSalesmanNo.Enabled = False
                DTSalesman.Enabled = False
            Else
                TxtSalesmanNo.Enabled = True
                DTSalesman.Enabled = True
            End If
        End If

    End Sub


    ''' <summary>
    ''' On Error Resume Next keeps a key press from ever raising an error out of the handler.
    ''' </summary>
    Private Sub CmbBatchNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBatchNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter hides the batch picker when it holds exactly one item and goes straight to quantity.
    ''' Otherwise it shows the picker and focuses it. The Control key toggles the picker's
    ''' visibility.
    ''' </summary>
    Private Sub CmbWarehoseName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbWarehoseName.KeyUp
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

    Private Sub CmbCostCenter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCostCenter.SelectedIndexChanged


    End Sub


    Private Sub CmbCarName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCarName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter skips the purchase-order box when it is disabled and goes to the reference
                ' number instead.
                If TxtPurchaseOrderNo.Enabled = False Then
                    TxtRefNo.Focus()
                Else
                    TxtPurchaseOrderNo.Focus()
                End If

            Case Keys.ControlKey
                ' Control opens the shared search form in mode "8". A returned NOR of "0" means
                ' nothing was picked, so the current car stays selected.
                Dim freSearch As New BasicData.FrmSearchData
                freSearch.Frm = "8"
                freSearch.ShowDialog()
                If freSearch.NOR <> "0" Then
                    CmbCarName.SelectedValue = freSearch.NOR
                End If
        End Select
    End Sub

    Private Sub CmbNameCustomers_GotFocus(sender As Object, e As EventArgs) Handles CmbNameCustomers.GotFocus
        ' Keyboard layout follows the interface language. Any other language value leaves the
        ' layout unchanged.
        If currentLanguage = "ar-Sa" Then

            Clsmain.SetKeyboardLanguage("AR")


        ElseIf currentLanguage = "en-Us" Then

            Clsmain.SetKeyboardLanguage("EN")
        End If

    End Sub

    Private Sub BtnBrowseGaid_Click(sender As Object, e As EventArgs) Handles BtnBrowseGaid.Click
        ' The browse button runs the same logic as clicking the label.
        LblGaidNo_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ' In edit mode the images shown are for the item typed in the entry box. In view mode they
        ' are for the grid's current row.
        If BtnSave.Enabled Then
            If CmbItemNo.Text.Trim <> "" Then
                Dim freImage As New BasicData.FrmImageItems
                freImage.GETITEMSNO(CmbItemNo.Text)
                freImage.Show()

            End If
        Else
            If DGVINVOICE.Rows.Count > 0 Then
                Dim freImage As New BasicData.FrmImageItems
                freImage.GETITEMSNO(DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString)
                freImage.Show()
            End If

        End If

    End Sub

    Private Sub FrmQrCode_Click(sender As Object, e As EventArgs) Handles FrmQrCode.Click
        ' The QR form opens only for a saved invoice (save disabled) that has an invoice number,
        ' and it receives the record id from TxtID.
        If BtnSave.Enabled = False Then
            If TxtInvoiceNo.Text.Trim <> "" Then
                Dim QR As New FrmQRCodeInvoice
                QR.ID = TxtID.Text
                QR.Show()
            End If
        End If

    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Dim frm As New Accounting.FrmReportOfVouchersReceipt
        frm.MdiParent = Me.MdiParent

        ' The voucher report is filtered by the invoice number in TxtInvoiceSalesNo.
        frm.InvID = TxtInvoiceSalesNo.Text
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click

        Dim frm As New Purchases.FrmPricePurchaseItems
        frm.GetItems(CmbItemNo.Text)
        frm.MdiParent = Me.MdiParent

        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ' The sales-price form gets its item through the shared ItemsNo value, set before the form
        ' is created. The purchase-price form instead receives it through GetItems.
        ItemsNo = CmbItemNo.Text
        Dim frm As New FrmPriceSalesItems
        frm.MdiParent = Me.MdiParent

        frm.Show()
    End Sub

    Private Sub FrmInvoiceSendEmail_Click(sender As Object, e As EventArgs) Handles FrmInvoiceSendEmail.Click
        ' Sending is attempted only when ConnectToInternet returns True and the user answers Yes.
        If ConnectToInternet() Then
            If MessageBox.Show(GetMsg("SendEmail"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = vbYes Then
                UplaodSendInvoiceEmail()
            End If
        End If
    End Sub

    Private Sub FrmCashierSendEmail_Click(sender As Object, e As EventArgs) Handles FrmCashierSendEmail.Click
        If ConnectToInternet() Then
            If MessageBox.Show(GetMsg("SendEmail"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = vbYes Then
                UplaodSendCashierEmail()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds and uploads the full return-invoice PDF. Every failure inside the Try, from the
    ''' queries to the upload, ends in a single message box.
    ''' </summary>
    Private Sub UplaodSendInvoiceEmail()
        Try
            ' At least one of mobile number or e-mail is required, because the upload is given
            ' both as recipients.
            If TxtMobielNo.Text = "" And TxtEmailCus.Text = "" Then
                MessageBox.Show(GetMsg("SelectEmailCustomer"), GetMsg("HeaderRepN"))
                Exit Sub
            End If
            Dim str As String
            str = ""
            Using cn As New SqlConnection(SqlConstring)
                Dim Ds As New DSReport
                ' Lines are selected by the invoice code in TxtID and the current branch, ordered
                ' by ID so they print in entry order. The two aliases add InvoiceID and
                ' ReturnInvoiceID columns ahead of the view's own columns.
                str = "Select InvNo as InvoiceID, RInvNo as ReturnInvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode  and BranchID=@BranchID Order By ID"
                Dim daInvoiceDetails As New SqlDataAdapter(str, cn)
                daInvoiceDetails.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                daInvoiceDetails.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID & "")
                daInvoiceDetails.Fill(Ds, "ViewAllInvoice_InvoiceDetails")

                ' With PrintBranch set to the text "True", the header comes from the branch record
                ' and each column is aliased to the ViewCompanyData names. That lets the same
                ' report fields read either source. Otherwise the company view is used.
                If PrintBranch = "True" Then
                    str = "SELECT 0 as CompanyCode,CountryID,CityID,BWMobile as Phone,BWFax as Fax,(Select Emails from CompanyInformation) as Emails,BWZip as PBox,BWBrWaName as CINameArb,BWBrWaNameEng as CINameEng,BWAddress as CIAddressArb,BWAddressEng as CIAddressEng, BWImage as CIImage, BWVatNo as CIVATNo,CConNameEng,CConNameArb,CityNameArb,CityNameEng,BWBulidNo as CIBulidNo,BWIdnitityNo as TypeDefiNo,BWExtraNo as CIExtraNo,BWIDistrict as CIDistrict from View_BranchData Where BWCode=@BranchID and BWType=0"
                Else
                    str = "SELECT CompanyCode,CountryID,CityID,Phone,Fax,Emails,PBox,CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,CIVATNo,CIBulidNo,TypeDefiNo,CIExtraNo,CIDistrict FROM ViewCompanyData"
                End If


                Dim daCompany As New SqlDataAdapter(str, cn)
                ' The branch parameter is added in both cases, although only the branch query
                ' refers to it.
                daCompany.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID & "")

                daCompany.Fill(Ds, "ViewCompanyData")

                Dim CRPath As String = ""
                CRPath = Application.StartupPath & "\SalesReturnInvoicesPdf.rpt"

                Dim dataRow As DataRow
                Dim iQrCode As String
                ' InvQrCode is read inside its own Try, so a row without that column keeps an
                ' empty string and is skipped. Non-blank text is rendered to a bitmap, and its
                ' bytes go into the row's QrCode column for the report to show.
                For Each dataRow In Ds.Tables("ViewAllInvoice_InvoiceDetails").Rows
                    iQrCode = ""
                    Try
                        iQrCode = dataRow("InvQrCode").ToString
                    Catch ex As Exception

                    End Try


                    If Not String.IsNullOrWhiteSpace(iQrCode) Then
                        '' From Image Created in Base64String
                        Using ImageBitMap As Bitmap = ClsTlv.Base64TLV_ToQrImage(iQrCode)
                            Dim bytes = ClsTlv.ImageToBytes(ImageBitMap)
                            dataRow("QrCode") = bytes
                        End Using
                    End If

                Next

                ' Loading the layout comes first because the parameter collection is read from the
                ' loaded report. The dataset must also be fully filled, QR bytes included, before
                ' SetDataSource.
                Report.Load(CRPath)
                Report.SetDataSource(Ds)
                paramFields = Report.DataDefinition.ParameterFields


                ' Per is 1 for this layout. Per1 holds the net total in words, in Arabic or
                ' English to match the interface. If the language is neither, Per1 is not set
                ' here.
                SetParameter(paramFields, "Per", 1)
                If currentLanguage = "ar-Sa" Then
                    SetParameter(paramFields, "Per1", (Clsmain.tafketArb(GetDis(TxtNet.Text), CurrName, PartCurr)))
                ElseIf currentLanguage = "en-Us" Then
                    SetParameter(paramFields, "Per1", (Clsmain.tafketEng(GetDis(TxtNet.Text), CurrName, PartCurr)))

                End If

                SetParameter(paramFields, "Per2", 0)
                SetParameter(paramFields, "Per3", 0)

                ' Each optional parameter is set in its own Try, so a layout that lacks one still
                ' exports with the rest.
                Try
                    SetParameter(paramFields, "User", UserNameEnter)
                Catch ex As Exception
                End Try



                Try
                    SetParameter(paramFields, "CopyNo", LblCopyNo.Text)
                Catch ex As Exception
                End Try
                Try
                    SetParameter(paramFields, "CO", True)
                Catch ex As Exception
                End Try
                Try
                    ' The customer balance label is cleaned by GetDisNo and converted with Val.
                    ' Text that is not numeric gives 0.
                    SetParameter(paramFields, "PerBal", Val(GetDisNo(LblCustomerBalance.Text)))
                Catch ex As Exception
                End Try
                Try
                    SetParameter(paramFields, "DeP", Val(Price3D))
                Catch ex As Exception
                End Try


                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                Dim CrFormatTypeOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()

                ' The export folder is created on first use, since the export writes directly to a
                ' disk path.
                If Directory.Exists("C:\DocPdf") Then

                Else
                    Directory.CreateDirectory("C:\DocPdf")
                End If
                Dim CrExportPath As String
                ' Example: BranchCodeNo "2" and invoice "15" give
                ' C:\DocPdf\ReturnSalesInvoiceNo2-15.pdf, so the same invoice always maps to the
                ' same file name.
                CrExportPath = "C:\DocPdf\ReturnSalesInvoiceNo" & BranchCodeNo & "-" & TxtInvoiceNo.Text & ".pdf"

                CrDiskFileDestinationOptions.DiskFileName = CrExportPath
                Dim Cropts As ExportOptions = Report.ExportOptions
                With Cropts
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With

                ' Any failure from here back to the queries ends in the outer Catch, which
                ' shows the error, so nothing is uploaded.
                Report.Export()

                ' The upload receives the document title, a branch-invoice label, the exported
                ' path, the customer e-mail, the bare file name (matching the export path) and the
                ' mobile number.
                UploadGoogleDriveInvoice("إشعار دائن فاتورة ضريبية", BranchCodeNo & "-" & TxtInvoiceNo.Text, CrExportPath, TxtEmailCus.Text, "ReturnSalesInvoiceNo" & BranchCodeNo & "-" & TxtInvoiceNo.Text & ".pdf", TxtMobielNo.Text)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))

        End Try

    End Sub


    ''' <summary>
    ''' Cashier (receipt-style) version of the e-mail export. It differs in its line filter, layout
    ''' choice, parameters and file name.
    ''' </summary>
    Private Sub UplaodSendCashierEmail()
        Try
            If TxtMobielNo.Text = "" And TxtEmailCus.Text = "" Then
                MessageBox.Show(GetMsg("SelectEmailCustomer"), GetMsg("HeaderRepN"))
                Exit Sub
            End If
            Dim str As String
            str = ""
            Using cn As New SqlConnection(SqlConstring)
                Dim Ds As New DSReport
                ' Unlike the full invoice, this query drops lines whose ProductItem is not '0' and
                ' whose price is 0. For example, ProductItem '1' with Price 0 is excluded, while
                ' ProductItem '0' with Price 0 is kept.
                str = "Select InvNo as InvoiceID, RInvNo as ReturnInvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode  and BranchID=@BranchID and (ProductItem='0' Or Price<>0) Order By ID"
                Dim daInvoiceDetails As New SqlDataAdapter(str, cn)
                daInvoiceDetails.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                daInvoiceDetails.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID & "")
                daInvoiceDetails.Fill(Ds, "ViewAllInvoice_InvoiceDetails")
                ' The header source is chosen the same way as in the full invoice export, with
                ' branch columns aliased to the company view's names.
                If PrintBranch = "True" Then
                    str = "SELECT 0 as CompanyCode,CountryID,CityID,BWMobile as Phone,BWFax as Fax,(Select Emails from CompanyInformation) as Emails,BWZip as PBox,BWBrWaName as CINameArb,BWBrWaNameEng as CINameEng,BWAddress as CIAddressArb,BWAddressEng as CIAddressEng, BWImage as CIImage, BWVatNo as CIVATNo,CConNameEng,CConNameArb,CityNameArb,CityNameEng,BWBulidNo as CIBulidNo,BWIdnitityNo as TypeDefiNo,BWExtraNo as CIExtraNo,BWIDistrict as CIDistrict from View_BranchData Where BWCode=@BranchID and BWType=0"
                Else
                    str = "SELECT CompanyCode,CountryID,CityID,Phone,Fax,Emails,PBox,CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,CIVATNo,CIBulidNo,TypeDefiNo,CIExtraNo,CIDistrict FROM ViewCompanyData"
                End If
                Dim daCompany As New SqlDataAdapter(str, cn)
                daCompany.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID & "")

                daCompany.Fill(Ds, "ViewCompanyData")

                Dim dataRow As DataRow
                Dim iQrCode As String
                ' The same QR conversion as the full invoice, storing image bytes in each line's
                ' QrCode column.
                For Each dataRow In Ds.Tables("ViewAllInvoice_InvoiceDetails").Rows
                    iQrCode = ""
                    Try
                        iQrCode = dataRow("InvQrCode").ToString
                    Catch ex As Exception

                    End Try


                    If Not String.IsNullOrWhiteSpace(iQrCode) Then
                        '' From Image Created in Base64String
                        Using ImageBitMap As Bitmap = ClsTlv.Base64TLV_ToQrImage(iQrCode)
                            Dim bytes = ClsTlv.ImageToBytes(ImageBitMap)
                            dataRow("QrCode") = bytes
                        End Using
                    End If

                Next
                Dim CRPath As String = ""

                Dim CompanyName As String = ""
                Dim FooterInfo As String = ""

                ' The layout file and the header text both follow the language. The header is one
                ' multi-line string of company name, branch name, address, VAT number and
                ' commercial registration number, built from ClsCom and passed as Per1.
                If currentLanguage = "ar-Sa" Then

                    CRPath = Application.StartupPath & "\SalesInvoicesReturnCash.rpt"
                    CompanyName = ClsCom.CompNameArb & vbCrLf & ClsCom.ComBranchNameArb & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "رقم السجل الضريبي : " & ClsCom.CompVatNo & vbCrLf & "رقم السجل التجاري : " & ClsCom.CompCRNNo

                ElseIf currentLanguage = "en-Us" Then

                    CRPath = Application.StartupPath & "\SalesInvoicesReturnCashEng.rpt"
                    CompanyName = ClsCom.CompNameEng & vbCrLf & ClsCom.ComBranchNameEng & vbCrLf & ClsCom.ComBranchAddress & vbCrLf & "VAT No : " & ClsCom.CompVatNo & vbCrLf & "CRN No : " & ClsCom.CompCRNNo


                End If
                ' Footer text comes from the CashierFooter value saved for this application, so it
                ' can change without editing the layout.
                FooterInfo &= GetRegValue(GetApplicationName(), "CashierFooter")
                Report.Load(CRPath)
                Report.SetDataSource(Ds)
                paramFields = Report.DataDefinition.ParameterFields


                ' Per is 0 here, against 1 in the full invoice. Per1 and Per2 carry the header and
                ' footer text instead of amounts.
                SetParameter(paramFields, "Per", 0)
                SetParameter(paramFields, "Per1", CompanyName)
                SetParameter(paramFields, "Per2", FooterInfo)

                Try
                    SetParameter(paramFields, "User", UserNameEnter)
                Catch ex As Exception
                End Try


                Dim CrDiskFileDestinationOptions As New CrystalDecisions.Shared.DiskFileDestinationOptions()
                Dim CrFormatTypeOptions As New CrystalDecisions.Shared.PdfRtfWordFormatOptions()

                If Directory.Exists("C:\DocPdf") Then

                Else
                    Directory.CreateDirectory("C:\DocPdf")
                End If
                Dim CrExportPath As String
                ' The "Cashier" prefix keeps this PDF apart from the full-invoice PDF of the same
                ' invoice in the shared folder.
                CrExportPath = "C:\DocPdf\ReturnSalesInvoiceCashierNo" & BranchCodeNo & "-" & TxtInvoiceNo.Text & ".pdf"

                CrDiskFileDestinationOptions.DiskFileName = CrExportPath
                Dim Cropts As ExportOptions = Report.ExportOptions
                With Cropts
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = CrDiskFileDestinationOptions
                    .FormatOptions = CrFormatTypeOptions
                End With

                Report.Export()

                UploadGoogleDriveInvoice("إشعار دائن للفاتورة الضريبية المبسطة", BranchCodeNo & "-" & TxtInvoiceNo.Text, CrExportPath, TxtEmailCus.Text, "ReturnSalesInvoiceCashierNo" & BranchCodeNo & "-" & TxtInvoiceNo.Text & ".pdf", TxtMobielNo.Text)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))

        End Try

    End Sub

    Private Sub Label7_MouseHover(sender As Object, e As EventArgs) Handles Label7.MouseHover
        ' The tooltip splits the total into taxed and untaxed parts, each rounded to 2 decimals.
        ' Non-numeric box text shows as 0.
        ToolTip1.Show(GetMsg("WithTax") & GetDis(Math.Round(Val(TxtVat1.Text), 2)) & vbCrLf & GetMsg("NotWithTax") & GetDis(Math.Round(Val(TxtVat0.Text), 2)), Label7)
    End Sub

    Private Sub Label55_MouseHover(sender As Object, e As EventArgs) Handles Label55.MouseHover
        ' Same split as the other label, but read from the T1 and T0 values rather than text
        ' boxes.
        ToolTip1.Show(GetMsg("WithTax") & GetDis(Math.Round(Val(T1), 2)) & vbCrLf & GetMsg("NotWithTax") & GetDis(Math.Round(Val(T0), 2)), Label55)
    End Sub

    Private Sub PBS_Click(sender As Object, e As EventArgs) Handles PBS.Click
        Try

            ' The search dialog's add button is enabled only in edit mode, so in view mode the
            ' dialog can only locate an item.
            Dim freS As New BasicData.FrmSearchItemsAll
            freS.GETITEMSNO("", CmbItemNo.Text)
            freS.BInAddOnly.Enabled = BtnSave.Enabled
            freS.ShowDialog()
            If BtnSave.Enabled Then
                ' Rows in table "T" are several picked lines. Each one is replayed through the
                ' normal entry path: item number, then CmbItemNo_Leave, then unit, warehouse,
                ' batch and quantity, then BtnAddItem_Click. The order matters because the item is
                ' processed before its unit and warehouse are set.
                If freS.TbI.Tables("T").Rows.Count > 0 Then

                    For J As Integer = 0 To freS.TbI.Tables("T").Rows.Count - 1

                        CmbItemNo.Text = freS.TbI.Tables("T").Rows(J).Item("ItemIDI").ToString
                        CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = freS.TbI.Tables("T").Rows(J).Item("UnitIDI").ToString
                        CmbWarehoseName.SelectedValue = freS.TbI.Tables("T").Rows(J).Item("WarehouseIDI").ToString


                        CmbBatchNo.Text = freS.TbI.Tables("T").Rows(J).Item("BatchNoI").ToString

                        TxtQty.Text = Val(freS.TbI.Tables("T").Rows(J).Item("QtyI").ToString)

                        BtnAddItem_Click(sender, e)

                    Next

                Else
                    ' With no multi-row table, an empty ItemSearchNo means the dialog closed
                    ' without a choice, so focus simply returns to the item box.
                    If freS.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                        Exit Sub
                    End If
                    CmbItemNo.Text = freS.ItemSearchNo
                    CmbItemName.Text = freS.ItemSearchName
                    ' Focusing the item box and then the unit box moves focus off the item box.
                    ' This raises its Leave event before the warehouse and batch values are
                    ' assigned.
                    CmbItemNo.Focus()
                    CmbUnitName.Focus()
                    CmbWarehoseName.SelectedValue = freS.WareSearchNo
                    CmbBatchNo.SelectedValue = freS.BacthSearchNo
                End If
            Else
                ' In view mode the chosen item is only used to move the grid to its row. The box
                ' is then cleared.
                CmbItemNo.Text = freS.ItemSearchNo
                SearchAutoItem()
                CmbItemNo.Text = ""


            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns the row index, as text, of the first grid row whose ItemID equals the argument. It
    ''' returns "" when there is no match or when an exception occurs.
    ''' </summary>
    Function IsValis(ByVal It As String) As String
        Try
            IsValis = ""
            For Each DG As DataGridViewRow In DGVINVOICE.Rows
                If DG.Cells("ItemID").Value = It Then
                    IsValis = DG.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next


        Catch ex As Exception

        End Try
    End Function

    Sub SearchAutoItem()
        Try
            ' Runs only when DeleteROW is empty. If IsValis finds no row it returns "", CInt fails
            ' and the exception is swallowed, so the current cell stays where it was.
            If DeleteROW = "" Then
                If CmbItemNo.Text.Trim <> "" Then
                    If DGVINVOICE.Rows.Count > 0 Then
                        ' Example: an item on row 3 gives "3", so the current cell becomes column
                        ' 1 of row 3.
                        DGVINVOICE.CurrentCell = DGVINVOICE(1, CInt(IsValis(CmbItemNo.Text)))
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
