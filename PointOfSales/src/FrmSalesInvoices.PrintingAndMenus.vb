' Prints the current sales invoice and handles the form's menu items, Enter-key focus moves and
' lookup dialogs. BTNPRINTED picks one of two paths from the Chprintinvoice registry value. One
' path loads the invoice lines and the company header into a DSReport and prints through the
' form-level Crystal Report to one or two configured printers. The other builds the same query as
' text and opens a FrmMainReport preview. Both paths raise the copy count in LblCopyNo and then
' record it with UpdateCopayInNo. GetReturnNo and GetReceiNo look up linked return and receipt
' invoices and lock editing when one exists, and SqlTextLiteral quotes values for the SQL built as
' text.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports PointOfSales.Language


Imports PointOfSales.ClsReports
Imports PointOfSales.Classes
Imports System.Drawing.Imaging


Imports EInvoicingBackOffice.Encoding
Imports EInvoicingBackOffice.Models
Imports PointOfSales.EInvoiceZatca
Imports EInvoicingBackOffice.Zatca
Imports System.Security.Cryptography.X509Certificates
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Net.WebRequestMethods
Imports Reports
Imports BasicData
Imports Purchases
Imports Accounting

Partial Public Class FrmSalesInvoices
    Inherits Form

    ''' <summary>
    ''' Returns no value and is called for its effects. It reads form fields such as TxtID, TxtNet,
    ''' TxtExAmount and LblCopyNo and shared values such as BranchID and currentlanguage, so these
    ''' must be loaded before it runs.
    ''' </summary>
    Function BTNPRINTED()
        Try
            ' Val turns whatever GetDisNo returns into a number, so text that is not numeric ends
            ' up as "0" in DisVal. When PrintBala is "True" the report gets "***" instead of the
            ' balance.
            Dim DisVal As String = Val(GetDisNo(LblCustomerBalance.Text))
            If PrintBala = "True" Then
                DisVal = "***"
            End If

            ' The dialog object is created even when it is not shown, so later reads of TypePrint
            ' and TypeExpress then see the values it starts with.
            Dim FrmOptionsPrint As New FrmOptionsPrint


            ' The options dialog appears only when ExpressInvoicePrint is on. If it closes with an
            ' empty TypePrint, printing stops before the copy count changes or the button is
            ' disabled.
            If GetEnter2("SettingSystem", "ExpressInvoicePrint") = True Then

                FrmOptionsPrint.ShowDialog()
                If FrmOptionsPrint.TypePrint = "" Then Exit Function
            End If

            ' The copy number goes up before anything prints, for example from "2" to "3", and
            ' this new value is what the report receives as CopyNo. A label that is not numeric
            ' restarts the count at 1.
            LblCopyNo.Text = Val(LblCopyNo.Text) + 1
            BtnPrint.Enabled = False
            ' "True" in Chprintinvoice sends the invoice straight to the printers. Any other value
            ' opens the preview form in the Else branch.
            If GetRegValue(GetApplicationName(), "Chprintinvoice") = "True" Then

                Dim strSelect As String = ""
                Using Sqlcon As New SqlConnection(SqlConstring)

                    Dim rptD As New DSReport


                    ' When IsValisProPrint returns "1", the user chooses whether to print every
                    ' line (Yes) or to drop lines whose ProductItem is not '0' and whose Price is
                    ' zero (No). Otherwise every line is printed.
                    If IsValisProPrint() = "1" Then
                        If MessageBox.Show(GetMsg("ItemJoinPrint"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo,
                                      MessageBoxIcon.Question) = DialogResult.Yes Then
                            strSelect = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=@BranchID Order By ID"
                        Else
                            strSelect = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=@BranchID and (ProductItem='0' Or Price<>0) Order By ID"
                        End If

                    Else
                        strSelect = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=@BranchID Order By ID"
                    End If

                    ' The invoice code and branch go in as parameters. BranchID is joined with ""
                    ' so the parameter is passed as a string.
                    Dim adp As New SqlDataAdapter(
strSelect, Sqlcon)
                    adp.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                    adp.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID & "")
                    ' The table name must match the one the layouts bind to, because the report
                    ' reads its lines from that table in rptD.
                    adp.Fill(rptD, "ViewAllInvoice_InvoiceDetails")
                    If rptD.Tables("ViewAllInvoice_InvoiceDetails").Rows.Count > 0 Then

                        ' For each line that carries InvQrCode text, the TLV Base64 value becomes
                        ' a QR bitmap and then a byte array in the QrCode column, where the layout
                        ' can draw it as an image. If reading InvQrCode throws, the Try leaves
                        ' qrCode empty and the row is not changed.
                        For Each row As DataRow In rptD.Tables("ViewAllInvoice_InvoiceDetails").Rows

                            Dim qrCode As String = ""
                            Try
                                qrCode = row("InvQrCode").ToString()
                            Catch ex As Exception

                            End Try
                            If Not String.IsNullOrWhiteSpace(qrCode) Then
                                Dim qrImage As Bitmap = ClsTlv.Base64TLV_ToQrImage(qrCode)
                                Dim imageBytes As Byte() = ClsTlv.ImageToBytes(qrImage)
                                ' The bitmap is disposed once its bytes have been taken, since
                                ' only the byte array is stored in the row.
                                qrImage.Dispose()
                                row("QrCode") = imageBytes
                            End If

                        Next

                    End If
                    ' With PrintBranch set, the header comes from the current branch record
                    ' (BWType=0). Its columns are aliased to the ViewCompanyData names, so the
                    ' same report fields work for either source.
                    If PrintBranch = "True" Then
                        strSelect =
                          "SELECT 0 as CompanyCode,CountryID,CityID,BWMobile as Phone,BWFax as Fax,(Select Emails from CompanyInformation) as Emails,BWZip as PBox,BWBrWaName as CINameArb,BWBrWaNameEng as CINameEng,BWAddress as CIAddressArb,BWAddressEng as CIAddressEng, BWImage as CIImage, BWVatNo as CIVATNo,CConNameEng,CConNameArb,CityNameArb,CityNameEng,BWBulidNo as CIBulidNo,BWIdnitityNo as TypeDefiNo,BWExtraNo as CIExtraNo,BWIDistrict as CIDistrict from View_BranchData Where BWCode=@BranchID and BWType=0"

                    Else
                        strSelect =
                         "SELECT CompanyCode,CountryID,CityID,Phone,Fax,Emails,PBox,CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,CIVATNo,CIBulidNo,TypeDefiNo,CIExtraNo,CIDistrict FROM ViewCompanyData"

                    End If

                    Dim adp12 As New SqlDataAdapter(strSelect, Sqlcon)
                    adp12.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID & "")
                    ' Both header queries fill a table named ViewCompanyData, which is the name
                    ' the layouts expect.
                    adp12.Fill(rptD, "ViewCompanyData")

                    Dim reportSchema = ""
                    Dim reportSchema1 = ""

                    ' Contract mode ("C") uses the contract layout whatever the language.
                    ' Otherwise the layout follows currentlanguage, which must exactly equal
                    ' "ar-Sa" or "en-Us".
                    If FrmOptionsPrint.TypePrint = "C" Then
                        reportSchema = Application.StartupPath & "\SalesInvoicesContract.rpt"

                    Else

                        If currentlanguage = "ar-Sa" Then
                            reportSchema = Application.StartupPath & "\SalesInvoices.rpt"

                        ElseIf currentlanguage = "en-Us" Then
                            reportSchema = Application.StartupPath & "\SalesInvoicesEng.rpt"

                        End If


                    End If
                    ' Report is shared at form level, and the second-printer pass below reuses it,
                    ' so whatever is loaded here stays loaded until that pass reloads it.
                    Report.Load(
reportSchema)

                    If FrmOptionsPrint.TypePrint <> "C" Then
                        If GetRegValue(GetApplicationName(), "printinvoice1") <> "" Then
                            If GetRegValue(GetApplicationName(), "printinvoice1") <> "No Printer- بدون طابعه" Then
                                If currentlanguage = "ar-Sa" Then
                                    reportSchema1 = Application.StartupPath & "\SalesInvoices1.rpt"

                                ElseIf currentlanguage = "en-Us" Then
                                    reportSchema1 = Application.StartupPath & "\SalesInvoicesEng1.rpt"

                                End If
                                ' When a second printer is configured this layout is loaded
                                ' after the first printer has printed, for the second printer
                                ' only. In contract mode ("C") nothing is reloaded, and the
                                ' second printer below gets the contract layout.
                            End If
                        End If
                    End If

                    ' The data source is set on the freshly loaded layout, and only then are its
                    ' parameter definitions read. Parameters fetched before Load would belong to
                    ' the previous layout.
                    Report.SetDataSource(rptD)
                    paramFields = Report.DataDefinition.ParameterFields
                    ' Per is always 1. Per1 gets the net total passed through GetDis and the
                    ' language's tafket function with CurrName and PartCurr. Per2 gets the print
                    ' type. Per3 gets the express amount only when TypeExpress is "1" and 0
                    ' otherwise.
                    SetParameter(paramFields, "Per", 1)
                    If currentlanguage = "ar-Sa" Then
                        SetParameter(paramFields, "Per1",
tafketArb(GetDis(TxtNet.Text),
CurrName, PartCurr))
                    ElseIf currentlanguage = "en-Us" Then
                        SetParameter(paramFields, "Per1", tafketEng(GetDis(TxtNet.Text),
CurrName, PartCurr))
                    End If

                    SetParameter(paramFields, "Per2", FrmOptionsPrint.TypePrint)

                    If FrmOptionsPrint.TypeExpress = "1" Then
                        SetParameter(paramFields, "Per3", Val(TxtExAmount.Text))
                    Else
                        SetParameter(paramFields, "Per3", 0)
                    End If

                    ' Each optional parameter has its own Try, so a layout without that parameter
                    ' still prints, and one failure does not skip the parameters that follow.
                    Try
                        SetParameter(paramFields, "User", UserNameEnter)
                    Catch ex As Exception

                    End Try


                    Try
                        ' CO is False when the net total box is masked with '*' and True when the
                        ' total is shown.
                        If TxtNet.PasswordChar = "*" Then
                            SetParameter(paramFields, "CO", False)
                        Else
                            SetParameter(paramFields, "CO", True)
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        SetParameter(paramFields, "PerBal",
DisVal)
                    Catch ex As Exception

                    End Try

                    Try
                        SetParameter(paramFields, "CopyNo",
LblCopyNo.Text)
                    Catch ex As Exception

                    End Try

                    Try
                        SetParameter(paramFields, "DeP",
Val(Price3D))
                    Catch ex As Exception

                    End Try

                    ' Printer and size come from the registry. Size codes are 1 for A4, 2 for A5,
                    ' 3 for Letter, and 4 for a size looked up by GetPapersizeID for the printer
                    ' name. PrintToPrinter(1, True, 0, 0) prints one collated copy, and page
                    ' bounds of 0 mean all pages.
                    Try
                        Report.PrintOptions.NoPrinter = False
                        Report.PrintOptions.PrinterName = GetRegValue(GetApplicationName(), "printinvoice")
                        Select Case Val(GetRegValue(GetApplicationName(), "sizeprintinvoice"))
                            Case 1
                                Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
                            Case 2
                                Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
                                ' Orientation is set only for A5. Both printers share Report, so a
                                ' landscape setting from the first printer carries over to the
                                ' second unless that one is also A5 or loads its own layout.
                                ' Size values other than 1–4
                                ' keep the layout's own page setup.
                                Report.PrintOptions.PaperOrientation = PaperOrientation.Landscape
                            Case 3
                                Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperLetter
                            Case 4
                                Report.PrintOptions.PaperSize = GetPapersizeID(Report.PrintOptions.PrinterName.ToString(), "inventortech")
                        End Select
                        ' Errors on the first printer are swallowed here, so the second printer
                        ' and the copy-count update still run.
                        Report.PrintToPrinter(1, True, 0, 0)
                    Catch ex As Exception

                    End Try


                    ' This second-printer block has no Try of its own. A failure here goes to the
                    ' outer Catch, so UpdateCopayInNo is not reached.
                    If GetRegValue(GetApplicationName(), "printinvoice1") <> "" Then
                        If GetRegValue(GetApplicationName(), "printinvoice1") <> "No Printer- بدون طابعه" Then
                            ' When a second layout was chosen, it is reloaded and gets the same
                            ' parameters as the first pass. When reportSchema1 is empty, the
                            ' layout already loaded is printed again with its first-pass
                            ' parameters.
                            If reportSchema1 <> "" Then
                                Report.Load(reportSchema1)
                                Report.SetDataSource(rptD)
                                paramFields = Report.DataDefinition.ParameterFields
                                SetParameter(paramFields, "Per", 1)
                                If currentlanguage = "ar-Sa" Then
                                    SetParameter(paramFields, "Per1", tafketArb(GetDis(TxtNet.Text), CurrName, PartCurr))
                                ElseIf currentlanguage = "en-Us" Then
                                    SetParameter(paramFields, "Per1", tafketEng(GetDis(TxtNet.Text), CurrName, PartCurr))
                                End If
                                SetParameter(paramFields, "Per2", FrmOptionsPrint.TypePrint)
                                If FrmOptionsPrint.TypeExpress = "1" Then
                                    SetParameter(paramFields, "Per3", Val(TxtExAmount.Text))
                                Else
                                    SetParameter(paramFields, "Per3", 0)
                                End If
                                Try
                                    SetParameter(paramFields, "User", UserNameEnter)
                                Catch ex As Exception

                                End Try
                                Try
                                    If TxtNet.PasswordChar = "*" Then
                                        SetParameter(paramFields, "CO", False)
                                    Else
                                        SetParameter(paramFields, "CO", True)
                                    End If
                                Catch ex As Exception

                                End Try
                                Try
                                    SetParameter(paramFields, "PerBal", DisVal)
                                Catch ex As Exception

                                End Try
                                Try
                                    SetParameter(paramFields, "CopyNo", LblCopyNo.Text)
                                Catch ex As Exception

                                End Try
                                Try
                                    SetParameter(paramFields, "DeP", Val(Price3D))
                                Catch ex As Exception

                                End Try
                            End If
                            ' The second printer reads its own printer name and size code
                            ' (printinvoice1 and sizeprintinvoice1) and maps the size the same way
                            ' as the first printer.
                            Report.PrintOptions.NoPrinter = False
                            Report.PrintOptions.PrinterName = GetRegValue(GetApplicationName(), "printinvoice1")
                            Select Case Val(GetRegValue(GetApplicationName(), "sizeprintinvoice1"))
                                Case 1
                                    Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
                                Case 2
                                    Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
                                    Report.PrintOptions.PaperOrientation = PaperOrientation.Landscape
                                Case 3
                                    Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperLetter
                                Case 4
                                    Report.PrintOptions.PaperSize = GetPapersizeID(Report.PrintOptions.PrinterName.ToString(), "inventortech")
                            End Select
                            Report.PrintToPrinter(1, True, 0, 0)
                        End If
                    End If
                End Using
            Else


                ' The preview path builds the same three query variants as text, quoting each
                ' value through SqlTextLiteral, and gives the text to ClsReport to run.
                Dim sql As String = ""
                Dim rptD As New DSReport


                If IsValisProPrint() = "1" Then

                    If MessageBox.Show(GetMsg("ItemJoinPrint"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo,
                                  MessageBoxIcon.Question) = DialogResult.Yes Then
                        sql =
                       "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & SqlTextLiteral(TxtID.Text) & " and BranchID=" & SqlTextLiteral(BranchID & "") & " Order By ID"
                    Else
                        sql =
                      "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & SqlTextLiteral(TxtID.Text) & " and BranchID=" & SqlTextLiteral(BranchID & "") & " and (ProductItem='0' Or Price<>0) Order By ID"
                    End If


                Else
                    sql =
                        "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & SqlTextLiteral(TxtID.Text) & " and BranchID=" & SqlTextLiteral(BranchID & "") & " Order By ID"

                End If


                ' The layout is chosen the same way as on the direct path. The preview never uses
                ' a second layout.
                Dim namereporto = ""

                If FrmOptionsPrint.TypePrint = "C" Then
                    namereporto = Application.StartupPath & "\SalesInvoicesContract.rpt"

                Else

                    If currentlanguage = "ar-Sa" Then
                        namereporto = Application.StartupPath & "\SalesInvoices.rpt"

                    ElseIf currentlanguage = "en-Us" Then
                        namereporto = Application.StartupPath & "\SalesInvoicesEng.rpt"

                    End If

                End If

                ' SetvaluesForReport receives the query, the dataset to fill, the layout path and
                ' the table name the layout binds to.
                Dim PrintClass As New ClsReport
                PrintClass.SetvaluesForReport(sql, rptD, namereporto, "ViewAllInvoice_InvoiceDetails")

                Dim FrmMReport As New FrmMainReport

                FrmMReport.CopyNo = Val(LblCopyNo.Text)
                ' The detail key joins a fixed prefix, the branch code and the invoice number. For
                ' example, BranchCodeNo "3" and invoice "120" give "SalesInvoiceNo3_120".
                FrmMReport.FrmValueDetials = "SalesInvoiceNo" & BranchCodeNo & "_" & TxtInvoiceNo.Text


                ' The eight GetValueHi5 calls below differ only in the tafket language, whether
                ' the express amount or 0 is passed, and whether the CO flag is True (total shown)
                ' or False (total masked). The first argument is always 10 and the last is always
                ' DisVal.
                If FrmOptionsPrint.TypeExpress = "1" Then


                    If TxtNet.PasswordChar = "*" Then

                        If currentlanguage = "ar-Sa" Then
                            FrmMReport.GetValueHi5(10,
tafketArb(GetDis(TxtNet.Text),
CurrName, PartCurr), FrmOptionsPrint.TypePrint, Val(TxtExAmount.Text), False, DisVal)
                        ElseIf currentlanguage = "en-Us" Then
                            FrmMReport.GetValueHi5(10, tafketEng(GetDis(TxtNet.Text),
CurrName, PartCurr), FrmOptionsPrint.TypePrint, Val(TxtExAmount.Text), False, DisVal)
                        End If

                    Else

                        If currentlanguage = "ar-Sa" Then
                            FrmMReport.GetValueHi5(10,
tafketArb(GetDis(TxtNet.Text),
CurrName, PartCurr), FrmOptionsPrint.TypePrint, Val(TxtExAmount.Text), True, DisVal)
                        ElseIf currentlanguage = "en-Us" Then
                            FrmMReport.GetValueHi5(10, tafketEng(GetDis(TxtNet.Text),
CurrName, PartCurr), FrmOptionsPrint.TypePrint, Val(TxtExAmount.Text), True, DisVal)
                        End If

                    End If

                Else

                    If TxtNet.PasswordChar = "*" Then

                        If currentlanguage = "ar-Sa" Then
                            FrmMReport.GetValueHi5(10,
tafketArb(GetDis(TxtNet.Text),
CurrName, PartCurr), FrmOptionsPrint.TypePrint, 0, False, DisVal)
                        ElseIf currentlanguage = "en-Us" Then
                            FrmMReport.GetValueHi5(10, tafketEng(GetDis(TxtNet.Text),
CurrName, PartCurr), FrmOptionsPrint.TypePrint, 0, False, DisVal)
                        End If

                    Else


                        If currentlanguage = "ar-Sa" Then
                            FrmMReport.GetValueHi5(10,
tafketArb(GetDis(TxtNet.Text),
CurrName, PartCurr), FrmOptionsPrint.TypePrint, 0, True, DisVal)
                        ElseIf currentlanguage = "en-Us" Then
                            FrmMReport.GetValueHi5(10, tafketEng(GetDis(TxtNet.Text),
CurrName, PartCurr), FrmOptionsPrint.TypePrint, 0, True, DisVal)
                        End If

                    End If


                End If
                ' The preview opens without blocking, so the copy count below is recorded at once,
                ' before the user prints from the preview.
                FrmMReport.Show()
            End If
            ' An exception earlier in this method jumps to the outer Catch. That skips this
            ' copy-count update; the Catch reports the error and enables BtnPrint again.
            UpdateCopayInNo(TxtInvoiceNo.Text, BranchID, "9")
            BtnPrint.Enabled = True
            If ClsPer.HasPermission(PermissionString, 783) = False Then
                If Val(LblCopyNo.Text) > 0 Then
                    BtnPrint.Enabled = False
                End If
            End If

        Catch ex As Exception
            ' Re-enabled whatever the permissions. LblCopyNo keeps its raised value even though
            ' UpdateCopayInNo was skipped.
            BtnPrint.Enabled = True
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try

    End Function


    ''' <summary>
    ''' Requires a loaded invoice number before NEWRECORD1 is called, and warns the user when none
    ''' is loaded.
    ''' </summary>
    Private Sub RepetInvoice_Click(sender As Object, e As EventArgs) Handles BtnRepetInvoice.Click

        If TxtInvoiceNo.Text.Trim = "" Then
            MessageBox.Show(GetMsg("SelectRepInvoiceN"), GetMsg("HeaderRepN"))
            Exit Sub
        End If

        NEWRECORD1()

    End Sub

    ''' <summary>
    ''' Opens the expenses dialog for the current invoice as a modal window, then reloads the
    ''' expense display once the dialog closes.
    ''' </summary>
    Private Sub ExpInvoice_Click(sender As Object, e As EventArgs) Handles ExpInvoice.Click
        If TxtInvoiceNo.Text = "" Then Exit Sub
        Dim FrmE As New FrmExpeesSales()
        FrmE.InExp = TxtInvoiceNo.Text
        FrmE.ShowDialog()
        LoadDisplayExp()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the salesman date. On Error Resume Next ignores any failure while
    ''' moving focus.
    ''' </summary>
    Private Sub TxtSalesmanNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSalesmanNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DTSalesman.Focus()
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Enter moves on to the item box. Ctrl opens the search dialog in mode "8", and any returned
    ''' NOR other than "0" becomes the selected car.
    ''' </summary>
    Private Sub CmbCarName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCarName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
            Case Keys.ControlKey
                Dim FrmSearchData As New FrmSearchData()
                FrmSearchData.Frm = "8"
                FrmSearchData.ShowDialog()
                If FrmSearchData.NOR <> "0" Then CmbCarName.SelectedValue = FrmSearchData.NOR
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Opens the purchase price window for the item text as a child of this form's MDI parent.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Dim FrmPricePurchaseItems As New FrmPricePurchaseItems()
        FrmPricePurchaseItems.GetItems(CmbItemNo.Text)
        FrmPricePurchaseItems.MdiParent = Me.MdiParent
        FrmPricePurchaseItems.Show()
    End Sub

    ''' <summary>
    ''' Sets the shared ItemsNo and CuID from the current item and customer before the sales price
    ''' window is opened. The window gets nothing else from here.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ItemsNo = CmbItemNo.Text
        CuID = CmbNameCustomers.SelectedValue

        Dim FrmPriceSalesItems As New FrmPriceSalesItems()
        FrmPriceSalesItems.MdiParent = Me.MdiParent
        FrmPriceSalesItems.Show()
    End Sub

    ''' <summary>
    ''' Finds the highest invoice of FrmValue 10 in this branch and financial year whose
    ''' ReturnInvoiceID is this invoice. Any result other than "0" disables Delete and Edit. A "0"
    ''' leaves both buttons as they were.
    ''' </summary>
    Public Function GetReturnNo()

        LblReturnInNo.Text =
MaxAccount("Select Max(InvoiceID) from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=10 and ReturnInvoiceID=" & SqlTextLiteral(TxtInvoiceNo.Text))

        If LblReturnInNo.Text = "0" Then


        Else
            BtnDelete.Enabled = False
            BtnEdit.Enabled = False

        End If
    End Function

    ''' <summary>
    ''' Works the same as GetReturnNo for FrmValue 20, and also shows LblRecieNo only when a linked
    ''' invoice exists.
    ''' </summary>
    Public Function GetReceiNo()

        LblRecieNo.Text =
MaxAccount("Select Max(InvoiceID) from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=20 and ReturnInvoiceID=" & SqlTextLiteral(TxtInvoiceNo.Text))

        If LblRecieNo.Text = "0" Then
            LblRecieNo.Visible = False

        Else
            BtnDelete.Enabled = False
            BtnEdit.Enabled = False
            LblRecieNo.Visible = True

        End If
    End Function

    ''' <summary>
    ''' Opens the receipt vouchers report filtered to the current invoice number.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Dim FrmReportOfVouchersReceipt As New FrmReportOfVouchersReceipt()
        FrmReportOfVouchersReceipt.MdiParent = Me.MdiParent
        FrmReportOfVouchersReceipt.InvID = TxtInvoiceNo.Text
        FrmReportOfVouchersReceipt.Show()
    End Sub

    ''' <summary>
    ''' On Enter, a type index of 0 moves focus to the fund box, or to the car box when the fund box
    ''' is disabled. Other types move focus to the due date, or to the car box when that is
    ''' disabled. Ctrl opens the search dialog in mode "1".
    ''' </summary>
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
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
            Case Keys.ControlKey
                Dim FrmSearchData As New FrmSearchData()
                FrmSearchData.Frm = "1"
                FrmSearchData.ShowDialog()
                If FrmSearchData.NOR <> "0" Then CmbCostCenter.SelectedValue = FrmSearchData.NOR
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Enter moves from the salesman price to the item discount box.
    ''' </summary>
    Private Sub TxtPriceSalsman_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPriceSalsman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtDiscountItems.Focus()
            Case Else

        End Select
    End Sub

    Private Sub CmbItemNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbItemNo.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' While BtnSave is enabled, the item comes from the item box text. Otherwise it comes from the
    ''' ItemID of the current grid row, and an empty grid exits.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        If BtnSave.Enabled = True Then
            If CmbItemNo.Text.Trim = "" Then Exit Sub

            Dim FrmImageItems As New FrmImageItems()
            FrmImageItems.GETITEMSNO(CmbItemNo.Text)
            FrmImageItems.Show()

        Else
            If DGVINVOICE.Rows.Count <= 0 Then Exit Sub
            Dim FrmImageItems As New FrmImageItems()
            FrmImageItems.GETITEMSNO(DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString())
            FrmImageItems.Show()
        End If
    End Sub


    Private Sub FrmArchive_Click(sender As Object,
                                 e As EventArgs) Handles FrmArchive.Click
        BTNARCHIVERECORED()
    End Sub
    ''' <summary>
    ''' Needs an invoice number, then opens the document scanner as a modal window for that number
    ''' with FrmR set to 6.
    ''' </summary>
    Public Sub BTNARCHIVERECORED()
        If TxtInvoiceNo.Text = "" Then Exit Sub
        Dim Frm As New FrmScanerDoc()
        Frm.DocNoR = TxtInvoiceNo.Text
        Frm.FrmR = 6

        Frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Turns Nothing into an empty string, doubles each single quote and wraps the result as a
    ''' Unicode literal. For example, A'1 becomes N'A''1'.
    ''' </summary>
    Private Shared Function SqlTextLiteral(value As String) As String
        If value Is Nothing Then value = ""
        Return "N'" & value.Replace("'", "''") & "'"
    End Function

End Class
