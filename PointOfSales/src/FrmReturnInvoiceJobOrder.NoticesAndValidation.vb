' Builds and sends HTML email and SMS notices about a job-order return invoice, and holds the
' edit, undo and exit handlers, the checks run before saving, and helpers that scan the DGVINVOICE
' rows. Both notice methods read the current form controls. Each checks a per-form auto-send
' setting in MainDataDefault keyed by the Frm code, then passes the finished message to Clsmain's
' async senders. BTNEDITRECORD sets X to True and BTNUNDORECORD sets it to False, and the notice
' methods branch on X to pick add or update settings and wording. Validations stops at the first
' failing check, and when all pass it ends by calling SUMTotal.
Imports System.Linq
Imports System.String
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net.Mail

Partial Public Class FrmReturnInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exit Try leaves the whole guarded block, so a disabled sender or an auto-email setting of
    ''' "False" ends the method without mail. Any exception is swallowed, so a notice failure never
    ''' reaches the caller.
    ''' </summary>
    Public Function SendEmails(ByVal Frm As String) As Object
        Try
            If Not Clsmain.IsEmailSenderEnabled() Then Exit Try

            ' X picks which MainDataDefault column is read for the row whose MDDCode equals Frm:
            ' AddEmailAuto when X is False, UpdateEmailAuto when it is True. Only the exact string
            ' "False" stops sending, so any other returned value lets the mail go out.
            If Not X Then
                If Clsmain.GetEnter4("MainDataDefault", "AddEmailAuto", "MDDCode", Frm) = "False" Then Exit Try
            ElseIf X Then
                If Clsmain.GetEnter4("MainDataDefault", "UpdateEmailAuto", "MDDCode", Frm) = "False" Then Exit Try
            End If

            Dim Str As String = ""

            Dim Message As New System.Net.Mail.MailMessage()
            Dim NoticeTitle As String
            ' The subject and the notice heading switch between add and edit wording on the same X
            ' flag.
            If Not X Then
                Message.Subject = "إضافة فاتورة مرتجع أمر عمل"
                NoticeTitle = "إشعار تسجيل مرتجع أمر عمل جديد"
            Else
                Message.Subject = "تعديل فاتورة مرتجع أمر عمل"
                NoticeTitle = "إشعار تعديل مرتجع أمر عمل"
            End If

            ' The highlighted net is the total plus the tax, each passed through GetDisNo and Val,
            ' then rounded to two places. For example, totals 100.456 and tax 15.07 give 115.53.
            Dim TotalInvoice As String = Math.Round(Val(Clsmain.GetDisNo(TxtTotals.Text)) + Val(Clsmain.GetDisNo(TxtTaxTotal.Text)), 2).ToString
            ' The HTML body is built in order. NoticeEmailStart opens it with a title and accent
            ' colour, NoticeEmailLine adds label/value rows, NoticeEmailSection starts a group,
            ' and NoticeEmailEnd closes it, so any new row must be appended before the end call.
            Str = Clsmain.NoticeEmailStart("مرتجع أمر عمل", NoticeTitle, "#b91c1c")
            Str &= Clsmain.NoticeEmailLine("رقم الفاتورة", TxtInvoiceNo.Text)
            Str &= Clsmain.NoticeEmailLine("تاريخ الفاتورة", DTInvoice.Text & "  " & TxtTime.Text)
            Str &= Clsmain.NoticeEmailLine("نوع الفاتورة", CmbTypeInvoice.Text)
            ' The branch name is looked up in BranchsAndWarehouse by BWCode equal to BranchID.
            Str &= Clsmain.NoticeEmailLine("الفرع", Clsmain.GetEnter4("BranchsAndWarehouse", "BWBrWaName", "BWCode", BranchID))
            Str &= Clsmain.NoticeEmailLine("اسم العميل", CmbNameCustomers.Text)
            Str &= Clsmain.NoticeEmailLine("اسم المندوب", CmbNameSalesman.Text)

            Str &= Clsmain.NoticeEmailSection("تفاصيل المرتجع")
            ' Rows.Count counts every grid row, which includes the new-entry row when the grid
            ' allows adding rows.
            Str &= Clsmain.NoticeEmailLine("عدد الأصناف", DGVINVOICE.Rows.Count.ToString)
            Str &= Clsmain.NoticeEmailLine("إجمالي الكميات", LbLItemQty.Text)
            Str &= Clsmain.NoticeEmailLine("المبلغ الإجمالي", TxtTotals.Text)
            Str &= Clsmain.NoticeEmailLine("مبلغ الضريبة", TxtTaxTotal.Text)
            Str &= Clsmain.NoticeEmailLine("مبلغ التأمين", TxtLoan.Text)
            Str &= Clsmain.NoticeEmailHighlight("صافي المرتجع شامل الضريبة", TotalInvoice, "#fee2e2", "#991b1b")

            Str &= Clsmain.NoticeEmailSection("بيانات إضافية")
            Str &= Clsmain.NoticeEmailLine("رصيد العميل", LblCustomerBalance.Text)
            Str &= Clsmain.NoticeEmailLine("صافي الربح", LblProfit.Text)
            Str &= Clsmain.NoticeEmailLine("اسم المستخدم", UserNameEnter)
            ' The journal entry number row is added only when the label holds non-blank text.
            If LblGaidNo.Text.Trim <> "" Then
                Str &= Clsmain.NoticeEmailLine("رقم القيد", LblGaidNo.Text)
            End If
            Str &= Clsmain.NoticeEmailEnd()

            ' The HTML is attached as an alternate view with the text/html media type. No plain
            ' body or recipient is set in this method.
            Dim avHtml As AlternateView = AlternateView.CreateAlternateViewFromString(Str, Nothing, System.Net.Mime.MediaTypeNames.Text.Html)
            Message.AlternateViews.Add(avHtml)
            Clsmain.SendGoogleEmailAsync(Message, "")

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Follows the same guard pattern as SendEmails. Here the auto setting is checked by counting
    ''' MainDataDefault rows where AddSMSAuto or UpdateSMSAuto (chosen by X) is "True" for MDDCode
    ''' Frm, and a count that Val reads as zero ends the method.
    ''' </summary>
    Public Function SendMobile(ByVal Frm As String) As Object
        Try
            If Not Clsmain.IsSmsSenderEnabled() Then Exit Try

            ' The total is computed the same way as the email total, with the rounded number
            ' converted implicitly to a String.
            Dim TotalInvoice As String = Math.Round(Val(Clsmain.GetDisNo(TxtTotals.Text)) + Val(Clsmain.GetDisNo(TxtTaxTotal.Text)), 2)
            Dim ConfirmAuto As String = ""
            Dim Str As String = ""
            Dim MobileCustomer As String = ""
            If Not X Then
                ConfirmAuto = Clsmain.GetCount5("MainDataDefault", "AddSMSAuto", "True", "MDDCode", Frm)
            ElseIf X Then
                ConfirmAuto = Clsmain.GetCount5("MainDataDefault", "UpdateSMSAuto", "True", "MDDCode", Frm)
            End If
            If Val(ConfirmAuto) = 0 Then Exit Try

            ' The number passed on comes from BWMobile of the BranchsAndWarehouse row with BWType
            ' 0 and BWCode equal to BranchID, not from the customer record.
            MobileCustomer = Clsmain.GetEnter6("BranchsAndWarehouse", "BWMobile", "BWType", "0", "BWCode", BranchID)
            If MobileCustomer <> "" Then
                ' SelectedIndex 0 gets the cash wording and any other index gets the credit
                ' wording. Combined with X this gives four variants, which differ only in their
                ' first line.
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    If Not X Then
                        Str = "إضافة مرتجع أمر عمل نقدي : " & vbCrLf & CmbNameCustomers.Text & vbCrLf & " مبلغ الفاتورة " & TotalInvoice & CurrCode & " " & vbCrLf & " مبلغ الضريبة " & TxtTaxTotal.Text & " " & CurrCode & ""
                    ElseIf X Then
                        Str = "تعديل مرتجع أمر عمل نقدي : " & vbCrLf & CmbNameCustomers.Text & vbCrLf & " مبلغ الفاتورة " & TotalInvoice & CurrCode & " " & vbCrLf & " مبلغ الضريبة " & TxtTaxTotal.Text & " " & CurrCode & ""
                    End If
                Else
                    If Not X Then
                        Str = "إضافة مرتجع أمر عمل آجل : " & vbCrLf & CmbNameCustomers.Text & vbCrLf & " مبلغ الفاتورة " & TotalInvoice & CurrCode & " " & vbCrLf & " مبلغ الضريبة " & TxtTaxTotal.Text & " " & CurrCode & ""
                    ElseIf X Then
                        Str = "تعديل مرتجع أمر عمل آجل : " & vbCrLf & CmbNameCustomers.Text & vbCrLf & " مبلغ الفاتورة " & TotalInvoice & CurrCode & " " & vbCrLf & " مبلغ الضريبة " & TxtTaxTotal.Text & " " & CurrCode & ""
                    End If
                End If

                ' The number goes through CheckMobileCustomer before the async send with the "C"
                ' argument.
                Clsmain.SendMobileAsync(Clsmain.CheckMobileCustomer(MobileCustomer), Str, "C")
            End If
        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' Reloads the displayed invoices first, then refreshes the record counter.
    ''' </summary>
    Sub ListNoShow()
        LoadDispayInvoices()

        RecordCount()
    End Sub
    ''' <summary>
    ''' An invoice number must be loaded before editing. Users without permission 581 must pass the
    ''' PIN dialog, where P = 0 aborts. Because ClearText resets only the item-entry fields, the
    ''' date, net amount and row count saved into DateBefer, AmountBefer and RecordBefer are still
    ''' the loaded invoice's values.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditDocN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If Not ClsPer.HasPermission(PermissionString, 581) Then
            ' Using disposes the dialog even when Exit Sub leaves early.
            Using frm As New Classes.FrmConfimPasswordPIN
                frm.ShowDialog()
                If frm.P = 0 Then Exit Sub
            End Using
        End If
        X = True
        BtnEnableFalse()
        ClearText()
        CmbItemNo.Focus()
        DateBefer = DTInvoice.Text
        AmountBefer = TxtNet.Text
        RecordBefer = DGVINVOICE.Rows.Count
    End Sub
    ''' <summary>
    ''' The result stays True from the first assignment unless a check fails. Checks run in this
    ''' order: invoice number, customer, fund, linked accounts, cost-of-sales posts, date and
    ''' financial year, salesman, number uniqueness, links to earlier returns and sales invoices,
    ''' and cost centre.
    ''' </summary>
    Function Validations() As Boolean
        Validations = True
        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            Return False
        End If
        If CmbNameCustomers.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbCustomerN"), Clsmain.GetMsg("HeaderRepN"))
            CmbNameCustomers.Focus()
            Return False
        End If
        If CmbTypeInvoice.SelectedIndex = 1 Then
            ' For SelectedIndex 1, the customer must resolve to a list entry. If it does not, the
            ' typed text is cleared so the user must pick again.
            If CmbNameCustomers.SelectedValue Is Nothing Or CmbNameCustomers.Text.Trim = "" Then
                MessageBox.Show(Clsmain.GetMsg("CustomerNoFoundN"), Clsmain.GetMsg("HeaderRepN"))
                CmbNameCustomers.Text = ""
                CmbNameCustomers.Focus()
                Return False
            End If
        End If
        If CmbFund.Text.Trim = "" And CmbTypeInvoice.SelectedIndex = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CashFundN"), Clsmain.GetMsg("HeaderRepN"))
            CmbFund.Focus()
            Return False
        End If

        ' Cash returns need GetAccountPost(4) and the fund's MAccID in MainData (MDCode = selected
        ' fund, MFrmValue 0, this branch) to be non-"0". Other types need GetAccountPost(5) and
        ' the customer's AccID in ProviderCustomers, and a "0" from either lookup blocks the save.
        If (CmbTypeInvoice.SelectedIndex = 0) Then
            If (Clsmain.GetAccountPost(4) = "0") Or (Clsmain.GetEnter8("MainData", "MAccID", "MDCode", CmbFund.SelectedValue, "MFrmValue", 0, "MBranchID", BranchID) = "0") Then
                Validations = False
                MessageBox.Show(Clsmain.GetMsg("AccRetCashN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Function
            End If
        Else
            If (Clsmain.GetAccountPost(5) = "0") Or (Clsmain.GetEnter8("ProviderCustomers", "AccID", "ProviderCustomerID", CmbNameCustomers.SelectedValue, "FrmValueCust", 0, "BranchID", BranchID) = "0") Then
                Validations = False
                MessageBox.Show(Clsmain.GetMsg("AccRetCreditN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Function
            End If
        End If

        ' This check applies only when GetAccountPost(2) for cash, or GetAccountPost(3) otherwise,
        ' returns the same value as GetAccountPost(11). In that case posts 24 and 11 must both be
        ' non-"0".
        If CmbTypeInvoice.SelectedIndex = 0 Then
            If (Clsmain.GetAccountPost(2) = Clsmain.GetAccountPost(11)) Then
                If (Clsmain.GetAccountPost(24) = "0") Or (Clsmain.GetAccountPost(11) = "0") Then
                    Validations = False
                    MessageBox.Show(Clsmain.GetMsg("CosTSales"), Clsmain.GetMsg("HeaderRepN"))
                    Exit Function
                End If
            End If
        Else
            If (Clsmain.GetAccountPost(3) = Clsmain.GetAccountPost(11)) Then
                If (Clsmain.GetAccountPost(24) = "0") Or (Clsmain.GetAccountPost(11) = "0") Then
                    Validations = False
                    MessageBox.Show(Clsmain.GetMsg("CosTSales"), Clsmain.GetMsg("HeaderRepN"))
                    Exit Function
                End If
            End If
        End If

        ' An unparseable date fails silently, with focus only and no message.
        If Not IsDate(DTInvoice.Text) Then
            DTInvoice.Focus()
            Return False
        End If
        ' Loads the year bounds for FinancialID into CLsYear before the range test. A date equal
        ' to either bound passes.
        CLsYear.GetFinancialYear(FinancialID)
        If (DTInvoice.Text > CLsYear.DateEndYear) Or (DTInvoice.Text < CLsYear.DateStartYear) Then
            MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN"))
            DTInvoice.Focus()
            Return False
        End If
        ' A salesman value of 0 is accepted only for users holding permission 499.
        If CmbNameSalesman.SelectedValue = 0 Then
            If Not ClsPer.HasPermission(PermissionString, 499) Then
                MessageBox.Show(Clsmain.GetMsg("SelectSalesmanN"), Clsmain.GetMsg("HeaderRepN"))
                CmbNameSalesman.Focus()
                Return False
            End If

        End If

        ' While the number box is editable, the number must not already exist among AllInvoices
        ' rows with FrmValue 31 for this branch and financial year.
        If Not TxtInvoiceNo.ReadOnly Then
            If Clsmain.GetCount9("AllInvoices", "FrmValue", 31, "BranchID", BranchID, "FinancialID", FinancialID, "InvoiceID", TxtInvoiceNo.Text) <> "0" Then
                MessageBox.Show(Clsmain.GetMsg("NoFoundDocN"), Clsmain.GetMsg("HeaderRepN"))
                TxtInvoiceNo.Focus()
                Return False
            End If
        End If
        If Val(TxtInvoiceSalesNo.Text) > 0 Then
            ' TxtInvoiceNo.Text is joined into the SQL unquoted, which relies on the IsNumeric
            ' check at the top. Any other FrmValue 31 invoice that already names this sales
            ' invoice as ReturnInvoiceID blocks the save, and its InvoiceID is appended to the
            ' message.
            Dim CountB As String = Clsmain.MaxAccount("Select InvoiceID from AllInvoices where ReturnInvoiceID='" & TxtInvoiceSalesNo.Text.Replace("'", "''") & "' And FinancialID=" & FinancialID & " and FrmValue=31 and BranchID=" & BranchID & " and InvoiceID<>" & TxtInvoiceNo.Text & "")
            If CountB <> "0" Then
                MessageBox.Show(Clsmain.GetMsg("ReturnBookingFoundN") & CountB, Clsmain.GetMsg("HeaderRepN"))
                Return False
            End If
        End If
        If Val(TxtInvoiceSalesNo.Text) > 0 Then
            ' The same test runs against FrmValue 9 rows whose BookingID holds the linked number.
            Dim CountB As String = Clsmain.MaxAccount("Select InvoiceID from AllInvoices where BookingID='" & TxtInvoiceSalesNo.Text.Replace("'", "''") & "' And FinancialID=" & FinancialID & " and FrmValue=9 and BranchID=" & BranchID & " and InvoiceID<>" & TxtInvoiceNo.Text & "")
            If CountB <> "0" Then
                MessageBox.Show(Clsmain.GetMsg("ReturnBookingSalesInvoice") & CountB, Clsmain.GetMsg("HeaderRepN"))
                Return False
            End If
        End If
        ' A cost centre is mandatory only when SelectCostCenterID is the string "True".
        If SelectCostCenterID = "True" And CmbCostCenter.SelectedValue = "0" Then
            MessageBox.Show(Clsmain.GetMsg("SelectCostCenter"), Clsmain.GetMsg("HeaderRepN"))
            CmbCostCenter.Focus()
            Validations = False
            Exit Function
        End If
        ' Totals are recomputed only after every check has passed.
        SUMTotal()
    End Function

    Private Sub BtnEdit_Click(sender As System.Object, e As System.EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub
    Private Sub BTNUNDORECORD()
        ' The confirmation uses right-aligned text. On Yes it leaves edit mode, re-enables the
        ' buttons and shows the last record through BTNLASTRECORD.
        If MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
        End If
    End Sub
    Private Sub BtnUndo_Click(sender As System.Object, e As System.EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears only the item-entry fields and per-line state. TxtOfferNo is reset to 0 rather than
    ''' blank, and the serial, notes and EmpID values held for the next line are cleared.
    ''' </summary>
    Sub ClearText()
        TxtQty.Text = ""
        TxtPrice.Text = ""
        TxtNetItems.Text = ""
        TxtTaxItem.Text = ""
        TxtTaxPerItem.Text = ""
        TxtOfferNo.Text = 0
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        TxtTaxCode.Text = ""
        TxtCostPrice.Text = ""
        SerialNoR = ""  'serial 
        NotesItemR = ""  'notes
        EmpID = 0
    End Sub

    ''' <summary>
    ''' Copies the stored unit and warehouse IDs into the combo columns so they display, skipping
    ''' the new-entry row. Rows are coloured green for offer items and pink for product items, with
    ''' offer taking precedence, and white otherwise.
    ''' </summary>
    Private Sub FillData()
        For Each DGV As DataGridViewRow In DGVINVOICE.Rows
            If Not DGV.IsNewRow Then
                DGV.Cells("CmbUnitD").Value = DGV.Cells("UnitID").Value
                DGV.Cells("CmbWare").Value = DGV.Cells("WarehouseID").Value

                If DGV.Cells("OfferItem").Value <> "0" Then
                    DGV.DefaultCellStyle.BackColor = Color.LightGreen
                Else
                    If DGV.Cells("ProductItem").Value <> "0" Then
                        DGV.DefaultCellStyle.BackColor = Color.Pink
                    Else
                        DGV.DefaultCellStyle.BackColor = Color.White
                    End If
                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns False as soon as any row's ProductItem is not "0" and equals i, and True otherwise.
    ''' An error during the scan ends it and leaves True.
    ''' </summary>
    Function IsValisJoinItem(ByVal i As String) As Boolean
        IsValisJoinItem = True
        Try
            For Each DGV As DataGridViewRow In DGVINVOICE.Rows
                If DGV.Cells("ProductItem").Value <> "0" Then
                    If DGV.Cells("ProductItem").Value = i Then
                        Return False
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Returns the row index, as a string, of the first row matching item, unit, warehouse, batch,
    ''' price and ProductItem. Price is compared through Val, so "10" and "10.00" match. The
    ''' function returns "" when no row matches.
    ''' </summary>
    Function IsValis(ByVal It As String, ByVal Un As String, ByVal Wa As String, ByVal Ba As String, ByVal Price As String, ByVal Pr As String)
        IsValis = ""
        Try
            For Each DGV As DataGridViewRow In DGVINVOICE.Rows
                If DGV.Cells("ItemID").Value = It And DGV.Cells("UnitID").Value = Un And DGV.Cells("WareHouseID").Value = Wa And DGV.Cells("BatchNo").Value = Ba And Val(DGV.Cells("Price").Value) = Val(Price) And DGV.Cells("ProductItem").Value = Pr Then
                    Return DGV.Cells("ItemID").RowIndex.ToString
                End If
            Next

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Adds Quantity × QuantityFull over rows with the same item, warehouse and batch. For example,
    ''' rows of 2×12 and 5×1 give 29.
    ''' </summary>
    Function SumQty(ByVal i As String, ByVal i1 As String, ByVal i2 As String)
        SumQty = 0
        Try
            For Each DGV As DataGridViewRow In DGVINVOICE.Rows
                ' The row whose index, as a string, equals DeleteROW is left out of the sum.
                If DeleteROW <> DGV.Cells("ItemID").RowIndex.ToString Then
                    If DGV.Cells("ItemID").Value = i And DGV.Cells("WareHouseID").Value = i1 And DGV.Cells("BatchNo").Value = i2 Then
                        SumQty = (Val(DGV.Cells("Quantity").Value) * Val(DGV.Cells("QuantityFull").Value)) + Val(SumQty)
                    End If
                End If
            Next

        Catch ex As Exception

        End Try
    End Function

End Class
