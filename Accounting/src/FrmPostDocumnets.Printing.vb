' Prints posted accounting documents from the posting form. Each public function takes a document
' number and a net amount as text and builds a SQL query for one voucher, journal movement or
' invoice. It picks an Arabic or English Crystal Reports file from the application folder by
' currentLanguage, then hands the query, a new DSReport and the file path to
' Reports.ClsReport.SetvaluesForReport. It then creates a FrmMainReport, passes it header values
' through GetValue, GetValueHi or GetValueHi5, sets Perview to 1 and shows it non-modally, so
' every call opens its own preview window. Each function catches any exception into a message box
' and returns Nothing.
Imports Accounting.ModAccounting
Imports Reports
Imports Classes
Imports System.Data
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Microsoft.VisualBasic
Partial Public Class FrmPostDocumnets
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints a bank deposit voucher. DocNo must pass IsNumeric or the function returns at once
    ''' with nothing shown: "57" runs, while "" or "A57" exits. DocNet is read with Val, so
    ''' "1500.75" gives 1500.75 and a non-numeric string gives 0 before it reaches
    ''' Clsmain.tafketEng.
    ''' </summary>
    Public Function BTNPRINTEDDOPISTBANK(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            Dim MDDName As String = ""
            ' Chooses which language column of MainDataDefault the lookup reads. For any
            ' currentLanguage other than the two handled values, MDDName stays empty and the
            ' subquery below names no column.
            If currentLanguage = "ar-Sa" Then
                MDDName = "MDDName"
            ElseIf currentLanguage = "en-Us" Then
                MDDName = "MDDNameEng"
            End If
            ' The correlated subquery turns the voucher's StatsPay code into its display name from
            ' MainDataDefault rows with MDDFrmValue 12. It aliases the result as MDDName whichever
            ' column was chosen, so the report file reads one field name; with en-Us it becomes
            ' Select MDDNameEng ... as MDDName. DocNo is appended unquoted and compared with
            ' VoucherID as a number.
            strSql = "Select (Select " & MDDName & " from MainDataDefault where MDDValueNo=ViewAllVouchers_VouchersDetails.StatsPay and MDDFrmValue=12) as MDDName, ViewAllVouchers_VouchersDetails.* from ViewAllVouchers_VouchersDetails where VoucherID=" & DocNo & ""
            Dim ReportName As String = ""
            ' The report file is chosen by the same language test. With any other language
            ' ReportName stays empty and is passed on that way.
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\BankDeposits.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\BankDepositsEng.rpt"
            End If
            Dim Test As New Reports.ClsReport

            ' Receives the query, the dataset, the report path and the table name. This runs
            ' before the preview form exists, and FR below is given no reference to DS, Test or
            ' ReportName.
            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllVouchers_VouchersDetails")

            Dim FR As New FrmMainReport
            If currentLanguage = "ar-Sa" Then
                ' Passes 16 and the amount text from tafketEng(Val(DocNet), CurrName, PartCurr) to
                ' the preview form, with "0" and two empty strings for the remaining parameters.
                ' CurrName and PartCurr are not taken from the arguments.
                Call FR.GetValue(16, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "0", "", "")
            ElseIf currentLanguage = "en-Us" Then
                Call FR.GetValue(16, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "0", "", "")
            End If
            ' Perview is set to 1 before Show for every document printed here. Show is non-modal,
            ' so the function returns while the preview stays open.
            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints a payment voucher. Unlike the other functions, it can first ask the user for print
    ''' options when the system setting allows it.
    ''' </summary>
    Public Function BTNPRINTEDPAYMENT(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim FrmOptionsPrint As New FrmOptionsPrint

            ' When the PrintOptionDoc setting is True, the options dialog is shown modally, and
            ' closing it with TypePrint empty cancels the print before any query is built. With
            ' the setting False the dialog is not shown.
            If Clsmain.GetEnter2("SettingSystem", "PrintOptionDoc") = True Then
                FrmOptionsPrint.ShowDialog()
                If FrmOptionsPrint.TypePrint = "" Then Exit Function
            End If

            Dim strSql As String = ""
            Dim DS As New DSReport
            ' Selects every column of the voucher's rows, matching VoucherID against DocNo as an
            ' unquoted number.
            strSql = "Select * from ViewAllVouchers_VouchersDetails where VoucherID=" & DocNo & ""
            Dim ReportName As String = ""
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\PaymentVouchersCom.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\PaymentVouchersComEng.rpt"

            End If
            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllVouchers_VouchersDetails")

            Dim FR As New FrmMainReport
            If currentLanguage = "ar-Sa" Then
                ' Same arguments as the bank deposit print: 16, the amount text, then "0" and two
                ' empty strings.
                Call FR.GetValue(16, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "0", "", "")
            ElseIf currentLanguage = "en-Us" Then
                Call FR.GetValue(16, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "0", "", "")
            End If
            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints a receipt voucher with the same query and preview arguments as the payment voucher,
    ''' but without the print options dialog.
    ''' </summary>
    Public Function BTNPRINTEDRECIPT(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            strSql = "Select * from ViewAllVouchers_VouchersDetails where VoucherID=" & DocNo & ""
            Dim ReportName As String = ""

            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\ReveiptVouchersCom.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\ReveiptVouchersComEng.rpt"
            End If
            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllVouchers_VouchersDetails")

            Dim FR As New FrmMainReport
            If currentLanguage = "ar-Sa" Then
                Call FR.GetValue(16, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "0", "", "")
            ElseIf currentLanguage = "en-Us" Then
                Call FR.GetValue(16, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "0", "", "")
            End If

            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints a discount voucher. It passes 13 rather than 16 to GetValue, and an empty string
    ''' instead of "0" as the third value.
    ''' </summary>
    Public Function BTNPRINTEDDISCOUNT(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            ' VouNo is selected a second time under the name VoucherCode, ahead of all view
            ' columns, so the result carries a VoucherCode column holding the voucher number.
            strSql = "Select  VouNo as VoucherCode ,* from ViewAllVouchers_VouchersDetails where VoucherID=" & DocNo & ""
            Dim ReportName As String = ""
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\DiscountVouchers.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\DiscountVouchersEng.rpt"
            End If
            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllVouchers_VouchersDetails")

            Dim FR As New FrmMainReport
            If currentLanguage = "ar-Sa" Then
                Call FR.GetValue(13, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "", "", "")
            ElseIf currentLanguage = "en-Us" Then
                Call FR.GetValue(13, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "", "", "")
            End If

            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints a journal movement. Rows come from ViewMovementsEntry by MoveID rather than from the
    ''' voucher or invoice views, and no header values are passed to the preview form.
    ''' </summary>
    Public Function BTNPRINTEDGIDDOC(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            ' Order By ID keeps the entry lines in ID order for the printed journal. Without it,
            ' row order is left to the database.
            strSql = "Select * from ViewMovementsEntry where MoveID=" & DocNo & " Order By ID"
            Dim ReportName As String = ""

            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\MovementGaid.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\MovementGaidEng.rpt"
            End If
            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewMovementsEntry")

            Dim FR As New FrmMainReport
            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints an inventory adjustment from the invoice view, matched on InvoiceCode. The preview
    ''' form gets only GetValueHi(2, "", True), so no amount text is built here.
    ''' </summary>
    Public Function BTNPRINTEDAdJUST(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            strSql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & ""
            Dim ReportName As String = ""
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\AdjustmentEdit.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\AdjustmentEditEng.rpt"
            End If
            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllInvoice_InvoiceDetails")

            Dim FR As New FrmMainReport
            FR.GetValueHi(2, "", True)

            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints an incoming stock document. BTNPRINTEDOUTCOMING below uses the same query, the same
    ''' report files and the same GetValueHi call.
    ''' </summary>
    Public Function BTNPRINTEDINCOMING(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            strSql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & ""
            Dim ReportName As String = ""
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\OutItemsOrIncomingStocks.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\OutItemsOrIncomingStocksEng.rpt"
            End If
            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllInvoice_InvoiceDetails")

            Dim FR As New FrmMainReport
            FR.GetValueHi(2, "", True)

            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints an outgoing stock document. The report file is shared with the incoming document, so
    ''' any change to OutItemsOrIncomingStocks affects both prints.
    ''' </summary>
    Public Function BTNPRINTEDOUTCOMING(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            strSql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & ""
            Dim ReportName As String = ""

            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\OutItemsOrIncomingStocks.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\OutItemsOrIncomingStocksEng.rpt"
            End If
            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllInvoice_InvoiceDetails")

            Dim FR As New FrmMainReport
            FR.GetValueHi(2, "", True)

            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints an inventory count document with the same query and GetValueHi(2, "", True) call as
    ''' the adjustment, differing only in the report file.
    ''' </summary>
    Public Function BTNPRINTEDSTOCK(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            strSql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & ""
            Dim ReportName As String = ""
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\InventroyStocks.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\InventroyStocksEng.rpt"
            End If
            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllInvoice_InvoiceDetails")

            Dim FR As New FrmMainReport
            FR.GetValueHi(2, "", True)

            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints a stock transfer. It is the one GetValueHi caller here that passes amount text, and
    ''' its first argument depends on a stored setting.
    ''' </summary>
    Public Function BTNPRINTEDTRNSFER(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            strSql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & ""
            Dim ReportName As String = ""

            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\TransferStocks.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\TransferStocksEng.rpt"
            End If
            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllInvoice_InvoiceDetails")

            Dim FR As New FrmMainReport
            ' The ChprintTransfer value read through GetRegValue must be exactly the text "True"
            ' to pick 2; any other value, including an empty one, picks 14. For example, "True"
            ' with ar-Sa gives GetValueHi(2, tafketArb(...), True).
            If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ChprintTransfer")) = "True" Then
                If currentLanguage = "ar-Sa" Then

                    ' In both branches Arabic uses tafketArb and English uses tafketEng, each fed
                    ' Val(DocNet), CurrName and PartCurr.
                    Call FR.GetValueHi(2, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), True)
                ElseIf currentLanguage = "en-Us" Then
                    Call FR.GetValueHi(2, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), True)
                End If
            Else
                If currentLanguage = "ar-Sa" Then

                    Call FR.GetValueHi(14, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), True)
                ElseIf currentLanguage = "en-Us" Then
                    Call FR.GetValueHi(14, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), True)
                End If
            End If

            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints a stock receipt the same way as the adjustment: invoice view by InvoiceCode, its own
    ''' report file and GetValueHi(2, "", True).
    ''' </summary>
    Public Function BTNPRINTEDRECEIV(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            strSql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & ""
            Dim ReportName As String = ""
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\ReceiveStocks.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\ReceiveStocksEng.rpt"
            End If
            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllInvoice_InvoiceDetails")

            Dim FR As New FrmMainReport
            FR.GetValueHi(2, "", True)

            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints a purchase invoice. The first GetValue argument switches between 2 and 14 on the
    ''' ChprintPurchases setting.
    ''' </summary>
    Public Function BTNPRINTEDPURCHASE(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            strSql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & ""
            Dim ReportName As String = ""

            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\PurchasesInvoices.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\PurchasesInvoicesEng.rpt"
            End If
            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllInvoice_InvoiceDetails")

            Dim FR As New FrmMainReport
            ' Only the exact text "True" selects 2; any other stored value selects 14. The same
            ' key also drives BTNPRINTEDRETURNPURCHASE, so changing it changes both prints. For
            ' DocNet "980" with en-Us and the setting "True", the call is GetValue(2,
            ' tafketEng(980, CurrName, PartCurr), "", "", "").
            If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ChprintPurchases")) = "True" Then
                If currentLanguage = "ar-Sa" Then
                    Call FR.GetValue(2, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), "", "", "")
                ElseIf currentLanguage = "en-Us" Then
                    Call FR.GetValue(2, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "", "", "")
                End If

            Else
                If currentLanguage = "ar-Sa" Then
                    Call FR.GetValue(14, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), "", "", "")
                ElseIf currentLanguage = "en-Us" Then
                    Call FR.GetValue(14, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "", "", "")
                End If
            End If
            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints a purchase return using the purchase invoice logic, including the shared
    ''' ChprintPurchases setting, with the return report files.
    ''' </summary>
    Public Function BTNPRINTEDRETURNPURCHASE(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            strSql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & ""
            Dim ReportName As String = ""

            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\PurchasesReturnInvoices.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\PurchasesReturnInvoicesEng.rpt"
            End If

            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllInvoice_InvoiceDetails")

            Dim FR As New FrmMainReport
            If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ChprintPurchases")) = "True" Then
                If currentLanguage = "ar-Sa" Then
                    Call FR.GetValue(2, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), "", "", "")
                ElseIf currentLanguage = "en-Us" Then
                    Call FR.GetValue(2, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "", "", "")
                End If

            Else
                If currentLanguage = "ar-Sa" Then
                    Call FR.GetValue(14, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), "", "", "")
                ElseIf currentLanguage = "en-Us" Then
                    Call FR.GetValue(14, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "", "", "")
                End If
            End If
            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints a sales invoice through GetValueHi5, the only caller of that method here. There is no
    ''' settings check, so the arguments depend only on the language.
    ''' </summary>
    Public Function BTNPRINTEDSALES(ByVal DocNo As String, ByVal DocNet As String)
        Try
            If Not IsNumeric(DocNo) Then Exit Function
            Dim strSql As String = ""
            Dim DS As New DSReport
            ' Same invoice view and InvoiceCode filter as the stock and purchase prints; the
            ' trailing space after DocNo does not change the query.
            strSql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & " "
            Dim ReportName As String = ""
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\SalesInvoices.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\SalesInvoicesEng.rpt"
            End If
            Dim Test As New Reports.ClsReport

            Call Test.SetvaluesForReport(strSql, DS, ReportName, "ViewAllInvoice_InvoiceDetails")

            Dim FR As New FrmMainReport
            If currentLanguage = "ar-Sa" Then

                ' Report kind 10 (the sales invoice), as the sales invoice screen prints it. The remaining
                ' numeric arguments are fixed at 0 with True.
                Call FR.GetValueHi5(10, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), 0, 0, True, 0)
            ElseIf currentLanguage = "en-Us" Then

                ' English amount text comes from tafketEng with the same arguments as the Arabic
                ' call above.
                Call FR.GetValueHi5(10, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), 0, 0, True, 0)
            End If
            ' As in every function here, Perview is set to 1 before the non-modal Show.
            FR.Perview = 1
            FR.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

End Class
