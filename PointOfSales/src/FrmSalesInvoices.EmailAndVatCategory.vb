' Handles the sales-invoice form's side actions: Enter-key focus chains between entry fields,
' links that open the linked accounting entry, user log and return invoice, item search and
' jump-to-line, VAT category choice, line deletion, and sending the invoice by e-mail. Both send
' routines follow one path. They check the contact fields and load the invoice lines plus either
' branch or company header data into a DSReport. They turn each line's TLV QR text into image
' bytes, fill the form-level Report and paramFields, export a PDF under C:\DocPdf and pass it to
' the upload call. VAT category choice runs in two events: SelectedIndexChanged refills the
' category list and toggles the exemption reason, while SelectionChangeCommitted sets ProTax and
' recalculates through TaxTypeAmount. DeleteROW is shared state: SearchAutoItem acts only while it
' is empty, and deleting a line resets it.
Imports BasicData.ClsMain
Imports Classes.ClsMain
Imports Accounting.ClsMain
Imports Inventory.ClsMain
Imports Sales.ClsMain
Imports PointOfSales.ClsMain
Imports PointOfSales.Language
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports EInvoiceZatca.ClsMain
Imports EInvoiceZatca.ClsTlv
Imports System.IO
Imports System.Drawing.Drawing2D
Imports SpanapiWrapper
Imports WindowsApp1.ClsMain
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Permissions
Imports System.Media
Imports System.Net.Mail
Imports Inventory_Stocks.ClsMain

Partial Public Class FrmSalesInvoices
    Inherits System.Windows.Forms.Form
#Region "Methods"
    ''' <summary>
    ''' Enter in the net-items box moves focus to the add-item button, so a line can be added
    ''' without the mouse; Escape does nothing.
    ''' </summary>
    Private Sub TxtNetItems_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNetItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.BtnAddItem.Focus()
            Case Keys.Escape

        End Select
    End Sub
    ''' <summary>
    ''' Opens the accounting entry linked to this invoice; a label text of "0" means no entry is
    ''' linked, and permission 44 is also required.
    ''' </summary>
    Private Sub LblGaidNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblGaidNo.Click
        If LblGaidNo.Text <> "0" Then
            If HasPermission(PermissionString, 44) = True Then
                Dim I As New Accounting.FrmMovementsEntry
                I.DocNoR = Me.LblGaidNo.Text
                I.DocDetailNoR = Me.TxtInvoiceNo.Text
                ' The entry form gets the entry number, the invoice number and the fixed detail
                ' type 9, and opens as a sibling MDI child of this form.
                I.DocDetailTypeR = 9
                I.MdiParent = Me.MdiParent
                I.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the per-user transaction report for this invoice when the label is not "0" and
    ''' permission 477 is held; FrmTypeID is fixed at 16.
    ''' </summary>
    Private Sub LblUserNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblUserNo.Click
        If LblUserNo.Text <> "0" Then
            If HasPermission(PermissionString, 477) = True Then
                Dim I As New BasicData.FrmReportOfAllTransUser
                I.FrmTypeID = 16
                I.FrmInINo = TxtInvoiceNo.Text
                I.MdiParent = Me.MdiParent
                I.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' GetReturnNo runs first so the label holds the current return number before the "0" test;
    ''' without it a stale value could open the wrong return or none.
    ''' </summary>
    Private Sub LblReturnInNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblReturnInNo.Click
        GetReturnNo()
        If LblReturnInNo.Text <> "0" Then
            If HasPermission(PermissionString, 35) = True Then
                Dim I As New FrmReturnSalesInvoices
                ' The return form is widened to the stored "Sales" width only when one is set,
                ' i.e. the lookup does not give "0".
                If GetSizeWForm("Sales") <> "0" Then
                    I.Width = GetSizeWForm("Sales")
                End If
                I.GetTypeAddj("", Me.LblReturnInNo.Text)
                I.MdiParent = Me.MdiParent
                I.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter in the note box moves focus to the goods-carrier combo.
    ''' </summary>
    Private Sub TxtNote_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNote.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.CmbCarrirGoods.Focus()
            Case Keys.Escape

        End Select
    End Sub
    ''' <summary>
    ''' Enter here moves focus straight to the save button.
    ''' </summary>
    Private Sub TxtNameSale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Shares the behaviour of clicking the entry-number label, including its "0" and permission 44
    ''' checks.
    ''' </summary>
    Private Sub BtnBrowseGaid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnBrowseGaid.Click
        LblGaidNo_Click(sender, e)
    End Sub
    Private Sub TxtTaxTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTaxTotal.TextChanged
    End Sub
    ''' <summary>
    ''' Clicking the receipt label only runs GetReceiNo.
    ''' </summary>
    Private Sub LblRecieNo_Click(sender As Object, e As EventArgs) Handles LblRecieNo.Click
        GetReceiNo()
    End Sub
    ''' <summary>
    ''' Builds the full tax-invoice PDF and sends it on. It stops with a message only when both
    ''' mobile and e-mail are empty; either one alone is enough to continue.
    ''' </summary>
    Private Sub UplaodSendInvoiceEmail()
        Try
            If TxtMobielNo.Text = "" And TxtEmailCus.Text = "" Then
                MessageBox.Show(GetMsg("SelectEmailCustomer"), GetMsg("HeaderRepN"))
                Exit Sub
            End If
            Dim strSql As String = ""
            ' Fill opens and closes the connection by itself, so no explicit Open is needed; the
            ' Using block only disposes the connection.
            Using CON As New SqlClient.SqlConnection(SqlConstring)
                Dim DSR As New DSReport
                ' InvNo is also returned under the alias InvoiceID next to all view columns, and
                ' lines are ordered by ID so the PDF lists them in entry order.
                strSql = "Select " &
                         "InvNo as InvoiceID," &
                         "* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=@BranchID" & " Order By ID"
                Dim DA As New SqlClient.SqlDataAdapter(strSql, CON)
                DA.SelectCommand.Parameters.AddWithValue("@InvoiceCode", Me.TxtID.Text)
                DA.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                DA.Fill(DSR, "ViewAllInvoice_InvoiceDetails")
                '*********************************  Print Barnch  ***********************************************
                If PrintBranch = "True" Then
                    strSql = "SELECT 0 as CompanyCode,CountryID,CityID,BWMobile as Phone,BWFax as Fax,(Select Emails from CompanyInformation) as Emails,BWZip as PBox," &
                "BWBrWaName as CINameArb,BWBrWaNameEng as CINameEng,BWAddress as CIAddressArb,BWAddressEng as CIAddressEng, " &
                "BWImage as CIImage, BWVatNo as CIVATNo,CConNameEng,CConNameArb,CityNameArb,CityNameEng,BWBulidNo as CIBulidNo,BWIdnitityNo as TypeDefiNo,BWExtraNo as CIExtraNo,BWIDistrict as CIDistrict " &
                "from View_BranchData Where BWCode=@BranchID and BWType=0"
                Else
                    strSql = "SELECT CompanyCode,CountryID,CityID,Phone,Fax,Emails," &
                                             "PBox,CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng," &
                                             "CIAddressEng,CConNameEng,CConNameArb," &
                                             "CIAddressArb,CIVATNo,CIBulidNo,TypeDefiNo,CIExtraNo,CIDistrict " &
                                             "FROM ViewCompanyData"

                End If
                Dim DaCompany As New SqlClient.SqlDataAdapter(strSql, CON)
                ' Only the branch query has a @BranchID placeholder, so the parameter is added
                ' only in that mode.
                If PrintBranch = "True" Then
                    DaCompany.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                End If
                DaCompany.Fill(DSR, "ViewCompanyData")
                Dim ReportName As String = ""
                ReportName = Application.StartupPath & "\SalesInvoicesPdf.rpt"
                ' For each line, the base64 TLV text in InvQrCode becomes a QR image, then
                ' PNG-style bytes stored in the QrCode column the report shows. Lines whose text
                ' is missing or blank, or where reading the column fails, keep no QR bytes.
                For Each dr As DataRow In DSR.Tables("ViewAllInvoice_InvoiceDetails").Rows
                    Dim Qr As String = ""
                    Try
                        Qr = dr.Item("InvQrCode").ToString()
                    Catch ex As Exception
                    End Try
                    If Not String.IsNullOrWhiteSpace(Qr) Then
                        Dim QrCode = ClsTlv.Base64TLV_ToQrImage(Qr)
                        Dim QrBytes() As Byte = ClsTlv.ImageToBytes(QrCode)
                        ' The image is disposed as soon as its bytes are taken, so one bitmap per
                        ' line is not kept alive.
                        QrCode.Dispose()
                        dr("QrCode") = QrBytes
                    End If
                Next
                Report.Load(ReportName)
                Report.SetDataSource(DSR)
                paramFields = Report.DataDefinition.ParameterFields
                ' Per is 1 here and 0 in the cashier PDF. Per1 gets the net total in words in
                ' Arabic or English by current language; for any other language Per1 is left
                ' unset.
                SetParameter(paramFields, "Per", 1)
                If currentLanguage = "ar-Sa" Then
                    SetParameter(paramFields, "Per1", tafketArb(GetDis(TxtNet.Text), CurrName, PartCurr))
                ElseIf currentLanguage = "en-Us" Then
                    SetParameter(paramFields, "Per1", tafketEng(GetDis(TxtNet.Text), CurrName, PartCurr))
                End If
                SetParameter(paramFields, "Per2", 0)
                SetParameter(paramFields, "Per3", 0)
                ' Each of these optional parameters is set inside its own Try, so a failure on one
                ' is ignored and the remaining parameters and the export still go ahead.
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
                    ' The balance label text is passed through GetDisNo and Val, so a non-numeric
                    ' label gives 0.
                    SetParameter(paramFields, "PerBal", Val(GetDisNo(LblCustomerBalance.Text)))
                Catch ex As Exception

                End Try
                Try
                    SetParameter(paramFields, "DeP", Val(Price3D))
                Catch ex As Exception

                End Try

                Dim diskOpts As New DiskFileDestinationOptions()
                Dim pdfFormatOpts As New PdfRtfWordFormatOptions()
                ' The output folder is created on first use. The file name combines branch code
                ' and invoice number: branch "2" and invoice "150" give
                ' C:\DocPdf\SalesInvoiceNo2-150.pdf.
                If Not Directory.Exists("C:\DocPdf") Then
                    Directory.CreateDirectory("C:\DocPdf")
                End If
                Dim FiledPath = "C:\DocPdf\SalesInvoiceNo" & BranchCodeNo & "-" & Me.TxtInvoiceNo.Text & ".pdf"
                diskOpts.DiskFileName = FiledPath
                Dim exportOpts As ExportOptions = Report.ExportOptions
                ' Export settings are written into the report's own ExportOptions, so the
                ' following Export call writes a PDF to FiledPath instead of showing the report.
                With exportOpts
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = diskOpts
                    .FormatOptions = pdfFormatOpts
                End With
                Report.Export()
                ' The upload gets a bilingual document title, the branch-invoice number, the
                ' exported path, the customer e-mail, the bare file name and the mobile number, in
                ' that order.
                UploadGoogleDriveInvoice("Tax Invoice/فاتورة ضريبية", BranchCodeNo & "-" & TxtInvoiceNo.Text, FiledPath, TxtEmailCus.Text, "SalesInvoiceNo" & BranchCodeNo & "-" & TxtInvoiceNo.Text & ".pdf", TxtMobielNo.Text)
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Builds the simplified (cashier) invoice PDF the same way as the full invoice, but with a
    ''' different line filter, report file, header text and file name.
    ''' </summary>
    Private Sub UplaodSendCashierEmail()
        Try
            If TxtMobielNo.Text = "" And TxtEmailCus.Text = "" Then
                MessageBox.Show(GetMsg("SelectEmailCustomer"), GetMsg("HeaderRepN"))
                Exit Sub
            End If
            Dim strSql As String = ""
            Using CON As New SqlClient.SqlConnection(SqlConstring)
                Dim DSR As New DSReport
                ' Lines with a zero price are dropped unless their ProductItem is '0'. For
                ' example, a product line priced 0 is left out, while a line with ProductItem '0'
                ' and price 0 stays.
                strSql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=@BranchID and (ProductItem='0' Or Price<>0)" & " Order By ID"
                Dim DA As New SqlClient.SqlDataAdapter(strSql, CON)
                DA.SelectCommand.Parameters.AddWithValue("@InvoiceCode", Me.TxtID.Text)
                DA.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                DA.Fill(DSR, "ViewAllInvoice_InvoiceDetails")
                '*********************************  Print Barnch  ***********************************************
                If PrintBranch = "True" Then
                    strSql = "SELECT 0 as CompanyCode,CountryID,CityID,BWMobile as Phone,BWFax as Fax,(Select Emails from CompanyInformation) as Emails,BWZip as PBox," &
                "BWBrWaName as CINameArb,BWBrWaNameEng as CINameEng,BWAddress as CIAddressArb,BWAddressEng as CIAddressEng, " &
                "BWImage as CIImage, BWVatNo as CIVATNo,CConNameEng,CConNameArb,CityNameArb,CityNameEng,BWBulidNo as CIBulidNo,BWIdnitityNo as TypeDefiNo,BWExtraNo as CIExtraNo,BWIDistrict as CIDistrict " &
                "from View_BranchData Where BWCode=@BranchID and BWType=0"
                Else
                    strSql = "SELECT CompanyCode,CountryID,CityID,Phone,Fax,Emails," &
                                             "PBox,CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng," &
                                             "CIAddressEng,CConNameEng,CConNameArb," &
                                             "CIAddressArb,CIVATNo,CIBulidNo,TypeDefiNo,CIExtraNo,CIDistrict " &
                                             "FROM ViewCompanyData"

                End If
                Dim DaCompany As New SqlClient.SqlDataAdapter(strSql, CON)
                If PrintBranch = "True" Then
                    DaCompany.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                End If
                DaCompany.Fill(DSR, "ViewCompanyData")
                For Each dr As DataRow In DSR.Tables("ViewAllInvoice_InvoiceDetails").Rows
                    Dim Qr As String = ""
                    Try
                        Qr = dr.Item("InvQrCode").ToString()
                    Catch ex As Exception
                    End Try
                    If Not String.IsNullOrWhiteSpace(Qr) Then
                        Dim QrCode = ClsTlv.Base64TLV_ToQrImage(Qr)
                        Dim QrBytes() As Byte = ClsTlv.ImageToBytes(QrCode)
                        QrCode.Dispose()
                        dr("QrCode") = QrBytes
                    End If
                Next
                Dim ReportName As String = ""
                Dim Comp As String = ""
                Dim Parag As String = ""
                ' The report file and the multi-line header in Per1 follow the current language.
                ' The header joins company name, branch name, address, VAT number and CR number
                ' with line breaks.
                If currentLanguage = "ar-Sa" Then
                    ReportName = Application.StartupPath & "\SalesInvoicesCash.rpt"
                    Comp = ClsCom.CompNameArb & vbNewLine & ClsCom.ComBranchNameArb & vbNewLine & ClsCom.ComBranchAddress & vbNewLine & "رقم السجل الضريبي : " & ClsCom.CompVatNo & vbNewLine & "رقم السجل التجاري : " & ClsCom.CompCRNNo
                ElseIf currentLanguage = "en-Us" Then
                    ReportName = Application.StartupPath & "\SalesInvoicesCashEng.rpt"
                    Comp = ClsCom.CompNameEng & vbNewLine & ClsCom.ComBranchNameEng & vbNewLine & ClsCom.ComBranchAddress & vbNewLine & "VAT No : " & ClsCom.CompVatNo & vbNewLine & "CRN No : " & ClsCom.CompCRNNo
                End If
                ' The footer text in Per2 comes from GetRegValue under the application name with
                ' the key "CashierFooter".
                Parag = Parag & CStr(GetRegValue(GetApplicationName(), "CashierFooter"))
                Report.Load(ReportName)
                Report.SetDataSource(DSR)
                paramFields = Report.DataDefinition.ParameterFields
                SetParameter(paramFields, "Per", 0)
                SetParameter(paramFields, "Per1", Comp)
                SetParameter(paramFields, "Per2", Parag)
                Try
                    SetParameter(paramFields, "User", UserNameEnter)
                Catch ex As Exception

                End Try


                Dim diskOpts As New DiskFileDestinationOptions()
                Dim pdfFormatOpts As New PdfRtfWordFormatOptions()
                If Not Directory.Exists("C:\DocPdf") Then
                    Directory.CreateDirectory("C:\DocPdf")
                End If
                ' The cashier PDF uses the SalesInvoiceCashierNo prefix, so it does not overwrite
                ' the full-invoice PDF of the same invoice in C:\DocPdf.
                Dim FiledPath = "C:\DocPdf\SalesInvoiceCashierNo" & BranchCodeNo & "-" & Me.TxtInvoiceNo.Text & ".pdf"
                diskOpts.DiskFileName = FiledPath
                Dim exportOpts As ExportOptions = Report.ExportOptions
                With exportOpts
                    .ExportDestinationType = ExportDestinationType.DiskFile
                    .ExportFormatType = ExportFormatType.PortableDocFormat
                    .DestinationOptions = diskOpts
                    .FormatOptions = pdfFormatOpts
                End With
                Report.Export()
                UploadGoogleDriveInvoice("Simplified Tax Invoice/فاتورة ضريبية مبسطة", BranchCodeNo & "-" & TxtInvoiceNo.Text, FiledPath, TxtEmailCus.Text, "SalesInvoiceCashierNo" & BranchCodeNo & "-" & TxtInvoiceNo.Text & ".pdf", TxtMobielNo.Text)
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Sending runs only when ConnectToInternet returns true and the user answers Yes; Yes is the
    ''' default button.
    ''' </summary>
    Private Sub FrmInvoiceSendEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrmInvoiceSendEmail.Click
        If ConnectToInternet() Then
            If MessageBox.Show(GetMsg("SendEmail"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                UplaodSendInvoiceEmail()
            End If
        End If
    End Sub
    Private Sub FrmCashierSendEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrmCashierSendEmail.Click
        If ConnectToInternet() Then
            If MessageBox.Show(GetMsg("SendEmail"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                UplaodSendCashierEmail()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the item search dialog. Its add-only option is enabled only while the invoice is
    ''' editable, and what happens after it closes also depends on BtnSave.Enabled.
    ''' </summary>
    Private Sub PBS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBS.Click
        Try
            Dim Ser As New BasicData.FrmSearchItemsAll
            Ser.GETITEMSNO("", CmbItemNo.Text)
            Ser.BInAddOnly.Enabled = Me.BtnSave.Enabled
            Ser.ShowDialog()
            If BtnSave.Enabled = True Then
                ' Each row of the dialog's table "T" becomes one invoice line. CmbItemNo_Leave
                ' runs before unit, warehouse, batch and quantity are set, just as when the user
                ' leaves the item box. BtnAddItem_Click then adds the line before the next row is
                ' read.
                If Ser.TbI.Tables("T").Rows.Count > 0 Then
                    For I = 0 To Ser.TbI.Tables("T").Rows.Count - 1
                        Me.CmbItemNo.Text = Ser.TbI.Tables("T").Rows(I)("ItemIDI").ToString
                        CmbItemNo_Leave(sender, e)
                        Me.CmbUnitName.SelectedValue = Ser.TbI.Tables("T").Rows(I)("UnitIDI").ToString
                        Me.CmbWarehoseName.SelectedValue = Ser.TbI.Tables("T").Rows(I)("WarehouseIDI").ToString
                        Me.CmbBatchNo.Text = Ser.TbI.Tables("T").Rows(I)("BatchNoI").ToString
                        Me.TxtQty.Text = Val(Ser.TbI.Tables("T").Rows(I)("QtyI").ToString)
                        Me.BtnAddItem_Click(sender, e)
                    Next
                Else
                    ' With no selected rows, the single result in ItemSearchNo is used; an empty
                    ' result just returns focus to the item box.
                    If Ser.ItemSearchNo.Trim() = "" Then
                        Me.CmbItemNo.Focus()
                    Else
                        Me.CmbItemNo.Text = Ser.ItemSearchNo
                        Me.CmbItemName.Text = Ser.ItemSearchName
                        ' Moving focus from the item box to the unit box raises the item box's
                        ' Leave event before warehouse and batch are set.
                        Me.CmbItemNo.Focus()
                        Me.CmbUnitName.Focus()
                        Me.CmbWarehoseName.SelectedValue = Ser.WareSearchNo
                        Me.CmbBatchNo.SelectedValue = Ser.BacthSearchNo
                    End If
                End If
            Else
                ' When the invoice is not editable, the found item number is used only to move the
                ' grid to its existing line, and the item box is cleared afterwards.
                Me.CmbItemNo.Text = Ser.ItemSearchNo
                SearchAutoItem()
                Me.CmbItemNo.Text = ""
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Returns the row index, as text, of the first grid row whose ItemID equals It; if the item is
    ''' in the third row it returns "2". No match, or an error while scanning, gives "".
    ''' </summary>
    Public Function IsValis(ByVal It As String) As String

        Dim DGVID As String
        Try
            DGVID = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ItemID").Value = It Then
                    DGVID = row.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If

            Next
        Catch ex As Exception

        End Try
        Return DGVID
    End Function
    ''' <summary>
    ''' Moves the grid's current cell to column 1 of the line holding the typed item. This happens
    ''' only when no deletion is pending (DeleteROW empty), the item box is not blank and the grid
    ''' has rows. When IsValis gives "", CInt fails and the Catch leaves the current cell as it was.
    ''' </summary>
    Public Sub SearchAutoItem()
        Try
            If DeleteROW = "" Then
                If Me.CmbItemNo.Text.Trim() <> "" Then
                    If Me.DGVINVOICE.Rows.Count > 0 Then
                        Me.DGVINVOICE.CurrentCell = Me.DGVINVOICE(1, CInt(IsValis(Me.CmbItemNo.Text)))
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The contract-details dialog gets the edit state and the current text. Its edited text is
    ''' copied back only while the invoice is editable.
    ''' </summary>
    Private Sub BtnAddContract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddContract.Click
        Dim F As New Purchases.FrmInvoiceContract
        F.TypeSave = BtnSave.Enabled
        F.ContAll = TxtContractDetail.Text
        F.ShowDialog()
        If BtnSave.Enabled = True Then
            TxtContractDetail.Text = F.ContAll
            CmbItemNo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Acts only while editing. Index 3 loads category 'Z', 0 loads 'E' and 1 loads 'O', each
    ''' enabling the exemption reason. Any other index, such as 2, loads 'S' and disables the
    ''' reason. The code is passed to FillCmbCategoryVat already wrapped in single quotes.
    ''' </summary>
    Private Sub CmbCategoryVat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCategoryVat.SelectedIndexChanged
        If BtnSave.Enabled = True Then
            If CmbCategoryVat.SelectedIndex = 3 Then
                CmbTaxExempReason.Enabled = True
                FillCmbCategoryVat("'Z'")
            ElseIf CmbCategoryVat.SelectedIndex = 0 Then
                CmbTaxExempReason.Enabled = True
                FillCmbCategoryVat("'E'")
            ElseIf CmbCategoryVat.SelectedIndex = 1 Then
                CmbTaxExempReason.Enabled = True
                FillCmbCategoryVat("'O'")
            Else
                FillCmbCategoryVat("'S'")
                CmbTaxExempReason.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter goes to the cost center when it is enabled. Otherwise, for invoice type index 0, it
    ''' goes to the fund and falls back to the car name; for other types it goes to the due date,
    ''' with the same fallback.
    ''' </summary>
    Private Sub CmbTypeInvoiceVat_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbTypeInvoiceVat.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbCostCenter.Enabled = True Then
                    CmbCostCenter.Focus()
                    Exit Sub
                End If
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    If CmbFund.Enabled = True Then
                        CmbFund.Focus()
                    Else
                        CmbCarName.Focus()
                    End If
                Else
                    If DTDue.Enabled = True Then
                        DTDue.Focus()
                    Else
                        CmbCarName.Focus()
                    End If

                End If
            Case Keys.Escape

        End Select
    End Sub
    ''' <summary>
    ''' Enter goes to the exemption reason only when the category change enabled it, and otherwise
    ''' skips to the contract number.
    ''' </summary>
    Private Sub CmbCategoryVat_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCategoryVat.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbTaxExempReason.Enabled = True Then
                    CmbTaxExempReason.Focus()
                Else
                    TxtContractNo.Focus()
                End If
            Case Keys.Escape

        End Select
    End Sub
    ''' <summary>
    ''' Enter in these boxes follows a fixed chain: exemption reason, contract number, policy,
    ''' purchase-order number, reference number, supply date.
    ''' </summary>
    Private Sub CmbTaxExempReason_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTaxExempReason.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtContractNo.Focus()
            Case Keys.Escape

        End Select
    End Sub
    Private Sub TxtContractNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtContractNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbPolicy.Focus()
            Case Keys.Escape

        End Select
    End Sub
    Private Sub CmbPolicy_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbPolicy.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtPurchaseOrderNo.Focus()
            Case Keys.Escape

        End Select
    End Sub
    Private Sub TxtRefNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtRefNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DtSupply.Focus()
            Case Keys.Escape

        End Select
    End Sub
    Private Sub TxtPurchaseOrderNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPurchaseOrderNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtRefNo.Focus()
            Case Keys.Escape

        End Select
    End Sub
    ''' <summary>
    ''' Runs only on a user's choice. Index 2 takes the customer's tax type into ProTax, and every
    ''' other index sets it to 0. TaxTypeAmount then recalculates with the new ProTax.
    ''' </summary>
    Private Sub CmbCategoryVat_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbCategoryVat.SelectionChangeCommitted
        If (CmbCategoryVat.SelectedIndex = 2) Then
            ProTax = ClsCust.CustomerTypeTax
        Else
            ProTax = 0
        End If
        TaxTypeAmount()
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    ''' <summary>While the invoice is entered or edited, the line's Delete cell removes the line (after a Yes) and the totals are summed again.</summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            ' Acts only on a real data row (not the header, index -1), only on the Delete column
            ' and only while the invoice is editable.
            If BtnSave.Enabled AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                    ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                    CType(DGVINVOICE.Rows(e.RowIndex).DataBoundItem, DataRowView).Delete()
                    ' After the line is removed, totals, data and unit sums are recomputed in this
                    ' order. DeleteROW is cleared so SearchAutoItem works again, and the entry
                    ' fields are cleared.
                    SUMTotal()
                    FillData()
                    SumUnitItems()
                    DeleteROW = ""
                    ClearText()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The per-item profit tooltip appears only when the label is not showing the masked text
    ''' "****".
    ''' </summary>
    Private Sub LblProfit_MouseHover(sender As Object, e As EventArgs) Handles LblProfit.MouseHover
        If LblProfit.Text <> "****" Then
            ToolTip1.Show(ProfitAllItems, LblProfit)
        End If
    End Sub

#End Region
End Class
