' Prints the current return invoice and handles the supporting events of the return-invoice
' job-order form: payment entry, opening the linked journal entry and user-activity forms,
' refreshing warehouse batches, guarding salesman changes, and customer lookup. Printing either
' previews through a report viewer form or sends the report straight to a cashier printer,
' depending on the registry value "ChprintCashier". Several handlers share form state.
' BtnSave.Enabled is treated as the sign that the invoice is editable, SaID keeps the salesman
' chosen when the combo gained focus so a rejected change can be undone, and TxtID and
' TxtInvoiceNo identify the invoice. CmbTypeInvoice index 1 works with stored customers, while
' other indices edit customer details kept in the form's text boxes.
Imports System.Data.SqlClient
Imports Classes
Imports System
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmReturnInvoiceJobOrder
    Inherits System.Windows.Forms.Form

#Region "Permissions Code"

#End Region

    ''' <summary>
    ''' Prints the current return invoice. It exits silently when TxtID is empty or is not a whole
    ''' number, and any exception from querying, loading or printing is shown in a message box
    ''' instead of being thrown.
    ''' </summary>
    Private Sub BTNPRINTEDC()
        Try
            Dim InvoiceCodeNo As Long
            If TxtID.Text = "" Then
                Exit Sub
            ElseIf Not Long.TryParse(TxtID.Text, InvoiceCodeNo) Then
                Exit Sub
            Else
                'Determine Printing System


                If (Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ChprintCashier")) = "False" Then

                    ' This branch runs only when ChprintCashier reads exactly "False". Any other
                    ' stored text takes the direct-print branch.
                    Dim strqueryehave As String = ""
                    Dim Dsehave As New Reports.DSReport

                    strqueryehave = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & TxtID.Text & " and BranchID='" & BranchID & "'"
                    Dim ReportPath As String = ""
                    Dim header As String = ""
                    ' Only these two exact culture values set a report path and header. For any
                    ' other value both stay empty strings.
                    If currentLanguage = "ar-Sa" Then
                        ReportPath = Application.StartupPath & "\SalesInvoicesCashBookReturn.rpt"
                        ' The header has five lines: company name, branch name, branch address,
                        ' VAT number and commercial registration number, with Arabic labels.
                        header = ClsCom.CompNameArb + vbNewLine +
                                 ClsCom.ComBranchNameArb + vbNewLine +
                                 ClsCom.ComBranchAddress + vbNewLine +
                                 "رقم السجل الضريبي : " + ClsCom.CompVatNo + vbNewLine +
                                 "رقم السجل التجاري : " + ClsCom.CompCRNNo

                    ElseIf currentLanguage = "en-Us" Then
                        ReportPath = Application.StartupPath & "\SalesInvoicesCashBookReturnEng.rpt"
                        header = ClsCom.CompNameEng + vbNewLine +
                                 ClsCom.ComBranchNameEng + vbNewLine +
                                 ClsCom.ComBranchAddress + vbNewLine +
                                 "VAT No : " + ClsCom.CompVatNo + vbNewLine +
                                 "CRN No : " + ClsCom.CompCRNNo


                    End If
                    'Call Select Data Function From Class
                    Dim RepClass As New Reports.ClsReport
                    'Call Function Select Data And Pass Parameter (strSQL,DataSet,Path
                    RepClass.SetvaluesForReport(strqueryehave, Dsehave, ReportPath, "ViewAllInvoice_InvoiceDetails")

                    Dim Frm As New Reports.FrmMainReport

                    ' The viewer is given an identifier made of "ReturnJobOrderNo", the branch
                    ' code and the invoice number. For example, branch code "01" and invoice "250"
                    ' give "ReturnJobOrderNo01_250".
                    Frm.FrmValueDetials = "ReturnJobOrderNo" + BranchCodeNo + "_" + TxtInvoiceNo.Text
                    Dim bs As String = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")

                    ' The footer text comes from the CashierFooter registry value. The leading 11
                    ' is passed through as it stands.
                    Frm.GetValue(11, header, bs, "", "")
                    Frm.Show()

                Else
                    'Call Select Data Function

                    Dim strqueryehave As String = ""
                    'Call Select Data Function
                    Using con As New SqlConnection(SqlConstring)
                        ' Direct printing fills two tables into the same DSReport using
                        ' parameterized queries: the invoice rows, then the company data.
                        Dim Dsehave As New Reports.DSReport
                        strqueryehave = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode  and BranchID=@BranchID"
                        Dim SDA As New SqlDataAdapter(strqueryehave, con)
                        SDA.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCodeNo)
                        SDA.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID & "")
                        SDA.Fill(Dsehave, "ViewAllInvoice_InvoiceDetails")
                        ' Phone and fax join the company value to the branch's BWPhone or BWFax
                        ' with " - ". The branch image replaces CIImage when it is not null. The
                        ' branch VAT number is used unless it equals an empty string, in which
                        ' case CIVATNo is used. A NULL branch VAT number fails the = '' test and
                        ' so yields NULL.
                        strqueryehave = "SELECT CompanyCode,CountryID,CityID,Phone +' - '+ (Select BWPhone from BranchsAndWarehouse where BWCode=@BranchID) as Phone,Fax +' - ' +(Select BWFax from BranchsAndWarehouse where BWCode=@BranchID) as Fax,Emails,PBox,Case when (Select BWImage from BranchsAndWarehouse where BWCode=@BranchID) IS NOT Null then (Select BWImage from BranchsAndWarehouse where BWCode=@BranchID) else CIImage End  as CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng as CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,Case When (Select BWVatNo from BranchsAndWarehouse where BWCode=@BranchID)='' then CIVATNo else (Select BWVatNo from BranchsAndWarehouse where BWCode=@BranchID) End as CIVATNo FROM ViewCompanyData"
                        Dim CompDetail As New SqlDataAdapter(strqueryehave, con)
                        ' Appending "" passes the branch ID as a string parameter.
                        CompDetail.SelectCommand.Parameters.AddWithValue("@BranchID", ModPointOfSales.BranchID & "")
                        CompDetail.Fill(Dsehave, "ViewCompanyData")
                        Dim ReportPath As String = ""
                        Dim header As String = ""
                        Dim footer As String = ""

                        If currentLanguage = "ar-Sa" Then
                            ReportPath = Application.StartupPath & "\SalesInvoicesCashBookReturn.rpt"
                            header = ClsCom.CompNameArb + vbNewLine +
                                     ClsCom.ComBranchNameArb + vbNewLine +
                                     ClsCom.ComBranchAddress + vbNewLine +
                                     "رقم السجل الضريبي : " + ClsCom.CompVatNo + vbNewLine +
                                     "رقم السجل التجاري : " + ClsCom.CompCRNNo

                        ElseIf currentLanguage = "en-Us" Then
                            ReportPath = Application.StartupPath & "\SalesInvoicesCashBookReturnEng.rpt"
                            header = ClsCom.CompNameEng + vbNewLine +
                                     ClsCom.ComBranchNameEng + vbNewLine +
                                     ClsCom.ComBranchAddress + vbNewLine +
                                     "VAT No : " + ClsCom.CompVatNo + vbNewLine +
                                     "CRN No : " + ClsCom.CompCRNNo

                        End If
                        ' Because footer starts empty, it ends up holding only the CashierFooter
                        ' registry value.
                        footer = footer + Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")
                        ' Report and paramFields are form-level fields. The report must be loaded
                        ' before its data source and parameters are set, or those calls have
                        ' nothing to bind to.
                        Report.Load(ReportPath)
                        Report.SetDataSource(Dsehave)

                        paramFields = Report.DataDefinition.ParameterFields
                        ' Per receives 0, Per1 the header and Per2 the footer. Any exception from
                        ' setting User is swallowed so that printing still goes ahead.
                        SetParameter(paramFields, "Per", 0)
                        SetParameter(paramFields, "Per1", header)
                        SetParameter(paramFields, "Per2", footer)
                        Try
                            SetParameter(paramFields, "User", UserNameEnter)
                        Catch ex As Exception
                        End Try

                        Report.PrintOptions.NoPrinter = False
                        ' The target printer name is read from the printcashier registry value.
                        Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier")
                        ' Prints one collated copy. Start and end pages of 0 mean the whole
                        ' report.
                        Report.PrintToPrinter(1, True, 0, 0)
                    End Using
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub TxtPayment_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtPayment.KeyUp

        ' Any error in this handler is ignored.
        On Error Resume Next

        Select Case e.KeyCode
            ' Pressing Enter in the payment box moves focus to the save button.
            Case Keys.Enter
                BtnSave.Focus()
        End Select

    End Sub

    Private Sub TxtPayment_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPayment.Leave
        Try
            ' Caps the payment at the net amount. For example, a net of 100 with a payment of 150
            ' sets the payment to 100, while 80 stays as it is. Errors are swallowed.
            If Val(Clsmain.GetDisNo(TxtPayment.Text)) > Val(Clsmain.GetDisNo(TxtNet.Text)) Then
                TxtPayment.Text = Clsmain.GetDisNo(TxtNet.Text)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LblGaidNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblGaidNo.Click
        ' Opens the linked journal entry only when the label holds a number other than "0" and the
        ' user has permission 44. The form opens as a child of the same MDI parent, with document
        ' type 31 and the invoice number.
        If LblGaidNo.Text <> "0" Then
            If ClsPer.HasPermission(PermissionString, 44) = True Then
                Dim FrmGaidNo As New Accounting.FrmMovementsEntry
                FrmGaidNo.DocNoR = LblGaidNo.Text
                FrmGaidNo.DocDetailNoR = TxtInvoiceNo.Text
                FrmGaidNo.DocDetailTypeR = 31
                FrmGaidNo.MdiParent = Me.MdiParent
                FrmGaidNo.Show()
            End If
        End If
    End Sub

    Private Sub LblUserNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblUserNo.Click
        ' Works the same way as the journal entry link, but checks permission 477 and opens the
        ' user transaction report with type 207 for this invoice.
        If LblUserNo.Text <> "0" Then
            If ClsPer.HasPermission(PermissionString, 477) = True Then
                Dim FrmDetails As New BasicData.FrmReportOfAllTransUser
                FrmDetails.FrmTypeID = 207
                FrmDetails.FrmInINo = TxtInvoiceNo.Text
                FrmDetails.MdiParent = Me.MdiParent
                FrmDetails.Show()
            End If
        End If
    End Sub

    Private Sub CmbWarehoseName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        ' Refills CmbBatchNo with the batches of the current item in the chosen warehouse and
        ' branch.
        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub

    Private Sub CmbNameSalesman_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.GotFocus
        ' Remembers the salesman before any change so that the SelectedIndexChanged handler can
        ' restore it.
        SaID = CmbNameSalesman.SelectedValue
    End Sub

    ''' <summary>
    ''' While the invoice is editable and has rows, a new salesman is reverted to SaID if any row
    ''' has WarehouseID 0. Otherwise it is kept only when MaxAccount returns 0 for the new
    ''' salesman's HisWarhouse. For example, a salesman whose HisWarhouse is 5 is reverted.
    ''' </summary>
    Private Sub CmbNameSalesman_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbNameSalesman.SelectedIndexChanged
        If BtnSave.Enabled = True Then
            If DGVINVOICE.Rows.Count > 0 Then
                If GetWareHouseT() = True Then
                    CmbNameSalesman.SelectedValue = SaID
                Else
                    If Clsmain.MaxAccount("SELECT HisWarhouse FROM SalesManInfo where  BranchID=" & BranchID & " and SalesManCode=" & CmbNameSalesman.SelectedValue & "") = 0 Then
                    Else
                        CmbNameSalesman.SelectedValue = SaID
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True at the first grid row whose WarehouseID is 0. It returns False when no row
    ''' matches, when the grid is empty, or when reading a cell throws.
    ''' </summary>
    Function GetWareHouseT() As Boolean
        GetWareHouseT = False
        Try
            For Each row As DataGridViewRow In DGVINVOICE.Rows

                If row.Cells("WarehouseID").Value = 0 Then
                    GetWareHouseT = True
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Function

    Private Sub BtnBrowseGaid_Click(sender As Object, e As EventArgs) Handles BtnBrowseGaid.Click
        ' The browse button reuses the journal-entry label handler, including its "0" and
        ' permission checks.
        LblGaidNo_Click(sender, e)
    End Sub

    Private Sub BtnBrows_Click(sender As Object, e As EventArgs) Handles BtnBrows.Click
        ShowCustomer()
    End Sub
    ''' <summary>
    ''' Opens customer details in one of two ways, depending on the invoice type.
    ''' </summary>
    Public Sub ShowCustomer()
        If CmbTypeInvoice.SelectedIndex = 1 Then
            Dim idC As String = ""
            Dim FrmCustomer As New BasicData.FrmCustomers
            ' Index 1 opens the customer master dialog on the selected customer. The current combo
            ' text is saved first so it can be restored after the list is reloaded.
            FrmCustomer.GetC(CmbNameCustomers.SelectedValue)
            idC = CmbNameCustomers.Text
            FrmCustomer.ShowDialog()

            If BtnSave.Enabled = True Then
                If currentLanguage = "ar-Sa" Then
                    ' The combo is refilled so that edits made in the dialog appear, using the
                    ' Arabic or English name column to match the current language.
                    Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                End If
                ' Putting the saved text back re-selects the customer after the refill clears the
                ' selection.
                CmbNameCustomers.Text = idC
                CmbNameCustomers.Focus()
            End If
        Else
            Dim FrmCustomers As New FrmDetailCustomer
            ' Country, city and identity-type text go through Val, so non-numeric text is passed
            ' as 0.
            FrmCustomers.LoadFromParent(CmbNameCustomers.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text, TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text, Val(TxtCountryID.Text), Val(TxtCityID.Text), Val(TxtTypeIdnitityNo.Text), Nothing)
            FrmCustomers.TSave = True
            FrmCustomers.ShowDialog()
            If BtnSave.Enabled = True Then
                ' Dialog values are copied back into the form's text boxes only while the invoice
                ' is editable.
                FrmCustomers.SaveToParent(CmbNameCustomers.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text, TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text, TxtCountryID.Text, TxtCityID.Text, TxtTypeIdnitityNo.Text, Nothing)
                ' Clears the combo's selected customer value to 0 while the details stay in the
                ' text boxes.
                CmbNameCustomers.SelectedValue = 0

            End If
        End If

    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub CmbNameCustomers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameCustomers.SelectedIndexChanged

    End Sub

    Private Sub TxtInvoiceSalesNo_TextChanged(sender As Object, e As EventArgs) Handles TxtInvoiceSalesNo.TextChanged

    End Sub

    Private Sub TxtPayment_TextChanged(sender As Object, e As EventArgs) Handles TxtPayment.TextChanged

    End Sub
End Class
