' Handles the notices, edit mode and header checks for the job-order invoice form, plus moving the
' item entry fields into the item grid. The shared flag X means a new invoice when False and an
' update when True. BTNEDITRECORD sets X to True and BTNUNDORECORD sets it back to False.
' SendEmails and SendMobile read X to pick their settings and wording. Validations is the gate
' before saving, and it recalculates totals on success. EditInvoice either replaces or adds to a
' grid row depending on DeleteROW, and IsValis finds the row an entry should merge into.
Imports System.Net.Mail

Partial Public Class FrmInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops unless the email sender is enabled and this form's setting in MainDataDefault for add
    ''' or update (matched by MDDCode = Frm) is not the exact string "False". It then builds an HTML
    ''' body from the NoticeEmail helpers and hands the message to SendGoogleEmailAsync. The empty
    ''' Catch drops any exception, so the caller never learns that a send failed.
    ''' </summary>
    Public Function SendEmails(ByVal Frm As String)
        Try
            If Not IsEmailSenderEnabled() Then
                Exit Function
            Else
                If X = False Then

                    ' Only the literal "False" blocks sending, so an empty or missing setting lets
                    ' the email go out.
                    If GetEnter4("MainDataDefault", "AddEmailAuto", "MDDCode", Frm) = "False" Then Exit Function
                ElseIf X = True Then

                    If GetEnter4("MainDataDefault", "UpdateEmailAuto", "MDDCode", Frm) = "False" Then Exit Function
                End If
            End If

            Dim BodyMessage As String = ""
            Dim mail As New MailMessage()
            Dim Subject As String
            If X = False Then
                mail.Subject = "إضافة فاتورة أمر عمل"
                Subject = "إشعار تسجيل فاتورة أمر عمل جديدة"
            Else
                mail.Subject = "تعديل فاتورة أمر عمل"
                Subject = "إشعار تعديل فاتورة أمر عمل"
            End If
            ' The net amount is totals plus tax, rounded to 2 places. For example, totals 100.456
            ' and tax 15 give 115.456, which rounds to 115.46. It is shown as the highlighted line
            ' and is not read back from any field.
            Dim N As String = Math.Round(Val(GetDisNo(TxtTotals.Text)) + Val(GetDisNo(TxtTaxTotal.Text)), 2).ToString
            BodyMessage = NoticeEmailStart("فاتورة أمر عمل", Subject, "#1d4ed8")
            BodyMessage &= NoticeEmailLine("رقم الفاتورة", TxtInvoiceNo.Text)
            BodyMessage &= NoticeEmailLine("تاريخ الفاتورة", DTInvoice.Text & "  " & TxtTime.Text)
            BodyMessage &= NoticeEmailLine("نوع الفاتورة", CmbTypeInvoice.Text)
            BodyMessage &= NoticeEmailLine("الفرع", GetEnter4("BranchsAndWarehouse", "BWBrWaName", "BWCode", BranchID))
            BodyMessage &= NoticeEmailLine("اسم العميل", CmbNameCustomers.Text)
            BodyMessage &= NoticeEmailLine("اسم المندوب", CmbNameSalesman.Text)
            BodyMessage &= NoticeEmailSection("تفاصيل أمر العمل")
            BodyMessage &= NoticeEmailLine("عدد الأصناف", DGVINVOICE.Rows.Count.ToString)
            BodyMessage &= NoticeEmailLine("إجمالي الكميات", LbLItemQty.Text)
            BodyMessage &= NoticeEmailLine("المبلغ الإجمالي", TxtTotals.Text)
            BodyMessage &= NoticeEmailLine("مبلغ الضريبة", TxtTaxTotal.Text)
            BodyMessage &= NoticeEmailLine("مبلغ التأمين", TxtLoan.Text)
            BodyMessage &= NoticeEmailHighlight("صافي الفاتورة شامل الضريبة", N, "#dbeafe", "#1e40af")
            BodyMessage &= NoticeEmailSection("بيانات إضافية")
            BodyMessage &= NoticeEmailLine("رصيد العميل", LblCustomerBalance.Text)
            BodyMessage &= NoticeEmailLine("صافي الربح", LblProfit.Text)
            BodyMessage &= NoticeEmailLine("اسم المستخدم", UserNameEnter)
            ' The journal-entry line is added only when the label holds non-blank text.
            If LblGaidNo.Text.Trim <> "" Then BodyMessage &= NoticeEmailLine("رقم القيد", LblGaidNo.Text)
            BodyMessage &= NoticeEmailEnd()
            ' The HTML goes in as an alternate view rather than as the Body property, so mail
            ' clients render the formatted table.
            Dim htmlView As AlternateView = AlternateView.CreateAlternateViewFromString(BodyMessage, Nothing, "text/html")
            mail.AlternateViews.Add(htmlView)

            SendGoogleEmailAsync(mail, "")
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' GoTo 10 jumps to the label just before Catch, which works as an early exit. SMS is sent only
    ''' when the sender is enabled and at least one MainDataDefault row for this form has the add or
    ''' update SMS flag set to "True". The message goes to the branch mobile looked up by BWType "0"
    ''' and BWCode = BranchID.
    ''' </summary>
    Public Function SendMobile(ByVal Frm As String)
        Try
            If Not IsSmsSenderEnabled() Then GoTo 10

            ' The rounded Double is converted implicitly to the string N, with the same value as
            ' in SendEmails.
            Dim N As String = Math.Round(Val(GetDisNo(TxtTotals.Text)) + Val(GetDisNo(TxtTaxTotal.Text)), 2)
            Dim C As String = ""
            Dim Body As String = ""
            Dim ToMobile As String = ""
            If X = False Then
                C = GetCount5("MainDataDefault", "AddSMSAuto", "True", "MDDCode", Frm)
            ElseIf X = True Then
                C = GetCount5("MainDataDefault", "UpdateSMSAuto", "True", "MDDCode", Frm)
            End If
            ' Val of a blank or non-numeric count is 0, so a failed lookup also skips sending.
            If Val(C) = 0 Then GoTo 10

            ToMobile = GetEnter6("BranchsAndWarehouse", "BWMobile", "BWType", "0", "BWCode", BranchID)
            If ToMobile <> "" Then
                ' SelectedIndex 0 gets the cash wording and any other index gets the credit
                ' wording. Validations treats index 1 as credit.
                If CmbTypeInvoice.SelectedIndex = 0 Then
                    If X = False Then
                        Body = "إضافة فاتورة أمر عمل نقدي :" & vbCrLf & CmbNameCustomers.Text & vbCrLf & " مبلغ الفاتورة " & N & CurrCode & " " & vbCrLf & " مبلغ الضريبة " & TxtTaxTotal.Text & " " & CurrCode & ""
                    ElseIf X = True Then
                        Body = "تعديل فاتورة أمر عمل نقدي :" & vbCrLf & CmbNameCustomers.Text & vbCrLf & " مبلغ الفاتورة " & N & CurrCode & " " & vbCrLf & " مبلغ الضريبة " & TxtTaxTotal.Text & " " & CurrCode & ""
                    End If
                Else
                    If X = False Then
                        Body = "إضافة فاتورة أمر عمل آجل :" & vbCrLf & CmbNameCustomers.Text & vbCrLf & " مبلغ الفاتورة " & N & CurrCode & " " & vbCrLf & " مبلغ الضريبة " & TxtTaxTotal.Text & " " & CurrCode & ""
                    ElseIf X = True Then
                        Body = "تعديل فاتورة أمر عمل آجل :" & vbCrLf & CmbNameCustomers.Text & vbCrLf & " مبلغ الفاتورة " & N & CurrCode & " " & vbCrLf & " مبلغ الضريبة " & TxtTaxTotal.Text & " " & CurrCode & ""
                    End If
                End If

                ' Nothing is sent when the branch has no mobile number, because the check above
                ' guards this call.
                SendMobileAsync(CheckMobileCustomer(ToMobile), Body, "C")
            End If

10:
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Reloads the displayed invoice list, then refreshes the record count.
    ''' </summary>
    Public Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()
    End Sub
    ''' <summary>
    ''' Enters edit mode for the loaded invoice. GetReturnNo runs before the BtnEdit.Enabled check,
    ''' so editing goes ahead only if the button is still enabled afterwards. Users without
    ''' permission 581 must pass the PIN dialog, and a P of 0 cancels. The Befer fields keep the
    ''' values from before the edit.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(GetMsg("SelectEditDocN"), GetMsg("HeaderRepN"))
        Else
            GetReturnNo()
            If BtnEdit.Enabled = True Then


                If ClsPer.HasPermission(PermissionString, 581) = False Then
                    Using FrmConfimPasswordPIN As New Classes.FrmConfimPasswordPIN

                        FrmConfimPasswordPIN.ShowDialog()
                        If FrmConfimPasswordPIN.P = 0 Then Exit Sub
                    End Using
                End If


                TabControl1.SelectedIndex = 0
                X = True
                Call BtnEnableFalse()
                ' ClearText resets only the item entry fields, so the header totals and the grid
                ' read below still hold the loaded invoice.
                Call ClearText()
                CmbItemNo.Focus()
                DateBefer = DTInvoice.Text
                ' The amount snapshot is totals plus tax plus the insurance amount. For example,
                ' 100 + 15 + 20 = 135.
                AmountBefer = Val(GetDisNo(TxtTotals.Text)) + Val(GetDisNo(TxtTaxTotal.Text)) + Val(GetDisNo(TxtLoan.Text))
                RecordBefer = DGVINVOICE.Rows.Count
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and usually focuses
    ''' the offending control. The result starts as True, and the account checks set it to False and
    ''' exit directly. On success, SumTotal runs, so a True result also means the totals were just
    ''' recalculated.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True
        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(GetMsg("SelectDocNoN"), GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            Return False
        End If

        If CmbNameCustomers.Text.Trim = "" Then
            MessageBox.Show(GetMsg("CmbCustomerN"), GetMsg("HeaderRepN"))
            CmbNameCustomers.Focus()
            Return False
        End If

        If CmbTypeInvoice.SelectedIndex = 1 Then  'اجل
            ' A credit invoice needs a customer actually picked from the list, not just typed
            ' text. Otherwise the text is cleared.
            If CmbNameCustomers.SelectedValue Is Nothing Or CmbNameCustomers.Text.Trim = "" Then
                MessageBox.Show(GetMsg("CustomerNoFoundN"), GetMsg("HeaderRepN"))
                CmbNameCustomers.Text = ""
                CmbNameCustomers.Focus()
                Return False
            End If
        End If

        If CmbTypeInvoice.SelectedIndex = 0 Then


            ' For a cash invoice, GetAccountPost(8) and the selected fund's account for this
            ' branch must both be non-"0".
            If GetAccountPost(8) = "0" Or GetEnter8("MainData", "MAccID", "MDCode", CmbFund.SelectedValue, "MFrmValue", 0, "MBranchID", BranchID) = "0" Then
                Validations = False
                MessageBox.Show(GetMsg("AccCashSalesN"), GetMsg("HeaderRepN"))
                Exit Function
            End If
        Else
            ' For a credit invoice, the customer's account for this branch must be set instead of
            ' the fund's.
            If GetAccountPost(8) = "0" Or GetEnter8("ProviderCustomers", "AccID", "ProviderCustomerID", CmbNameCustomers.SelectedValue, "FrmValueCust", 0, "BranchID", BranchID) = "0" Then
                Validations = False
                MessageBox.Show(GetMsg("AccCreditSalesN"), GetMsg("HeaderRepN"))
                Exit Function
            End If
        End If

        If CmbFund.Text.Trim = "" And CmbTypeInvoice.SelectedIndex = 0 Then
            MessageBox.Show(GetMsg("CashFundN"), GetMsg("HeaderRepN"))
            CmbFund.Focus()
            Return False
        End If
        ' The delivery date may not be earlier than the invoice date.
        If DTBook.Text < DTInvoice.Text Then
            MessageBox.Show(GetMsg("DeliveryDate"), GetMsg("HeaderRepN"))
            DTBook.Focus()

            Return False
        End If
        If Not IsDate(DTInvoice.Text) Then
            DTInvoice.Focus()

            Return False
        End If

        ' Loads the start and end dates of the current financial year, so the range test below can
        ' use them.
        CLsYear.GetFinancialYear(FinancialID)
        If DTInvoice.Text > CLsYear.DateEndYear Or DTInvoice.Text < CLsYear.DateStartYear Then
            MessageBox.Show(GetMsg("DateNotInYearN"), GetMsg("HeaderRepN"))
            DTInvoice.Focus()

            Return False
        End If

        ' A salesman of 0 is accepted only for users holding permission 499.
        If CmbNameSalesman.SelectedValue = 0 Then
            If ClsPer.HasPermission(PermissionString, 499) = False Then
                MessageBox.Show(GetMsg("SelectSalesmanN"), GetMsg("HeaderRepN"))
                CmbNameSalesman.Focus()

                Return False
            End If
        End If

        ' When the invoice number is editable, it must not already exist in AllInvoices for
        ' FrmValue 30, this branch and this financial year. A count of "0" passes.
        If TxtInvoiceNo.ReadOnly = False Then
            If GetCount9("AllInvoices", "FrmValue", 30, "BranchID", BranchID, "FinancialID", FinancialID, "InvoiceID", TxtInvoiceNo.Text) = "0" Then
            Else
                MessageBox.Show(GetMsg("NoFoundDocN"), GetMsg("HeaderRepN"))
                TxtInvoiceNo.Focus()

                Return False

            End If
        End If
        ' A cost center is required only when SelectCostCenterID is "True".
        If SelectCostCenterID = "True" And CmbCostCenter.SelectedValue = "0" Then

            MessageBox.Show(GetMsg("SelectCostCenter"), GetMsg("HeaderRepN"))

            CmbCostCenter.Focus()


            Return False
        Else
            SumTotal()
        End If

    End Function
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub
    Private Sub BTNUNDORECORD()
        ' On Yes, X returns to False, so later notices use the new-invoice wording. The buttons
        ' are re-enabled and the last record is shown.
        If MessageBox.Show(GetMsg("UndoDocNo"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
        End If
    End Sub

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the item entry controls into grid row ROW. DiscountDetails is always 0. The warehouse
    ''' falls back to 0 when none is selected. Exceptions are rethrown to the caller.
    ''' </summary>
    Public Function EditInvoice(ByVal ROW As Integer)
        Try
            DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
            If CmbBatchNo.SelectedValue = "" Then
                DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text
            Else
                ' When a batch is selected, it is appended to the item name after " # ".
                DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
            End If

            DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
            If Len(CmbWarehoseName.SelectedValue) = 0 Then
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = 0
            Else
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
            End If

            DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("Price").Value = Math.Round(Val(TxtPrice.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = 0
            DGVINVOICE.Rows(ROW).Cells("TaxPerItem").Value = Math.Round(Val(TxtTaxPerItem.Text), 2)
            DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
            DGVINVOICE.Rows(ROW).Cells("TaxCode").Value = TxtTaxCode.Text



            DGVINVOICE.Rows(ROW).Cells("AmountVan").Value = Val(TaxPerOld)
            DGVINVOICE.Rows(ROW).Cells("SerialNo").Value = SerialNoR
            DGVINVOICE.Rows(ROW).Cells("NotesItem").Value = NotesItemR

            ' When DeleteROW is non-empty, the row's quantity and tax are replaced from the entry
            ' fields. Otherwise the quantity is added to the existing one and the tax is
            ' recomputed from the percent. For example, existing 2 plus 3 at price 10 gives total
            ' 50, tax at 15% gives 7.5, and net gives 57.5.
            If DeleteROW <> "" Then
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(TxtQty.Text)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round(Val(TxtTaxItem.Text), 4)

                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            Else
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value += Val(TxtQty.Text)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)

                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)) * Val(TxtTaxPerItem.Text) * 0.01, 4)

                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            End If

            ' Passes the row's final quantity, after replacement or addition, to
            ' loadDispalyItemJoin.
            loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value), CmbWarehoseName.SelectedValue, 1, CmbBatchNo.SelectedValue)


        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Also resets the per-row variables that EditInvoice writes into the grid: SerialNoR,
    ''' NotesItemR and TaxPerOld. Calling this before the next entry keeps their values from
    ''' carrying into another row.
    ''' </summary>
    Public Sub ClearText()
        TxtQtyJob.Text = ""
        TxtQtymr.Text = ""
        TxtQtyRemin.Text = ""
        TxtQty.Text = ""
        TxtPrice.Text = ""
        TxtNetItems.Text = ""
        TxtTaxItem.Text = ""
        TxtTaxPerItem.Text = ""
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        CmbItemNoMr.Text = ""
        CmbItemNameMr.Text = ""
        TxtTaxCode.Text = ""
        TxtCostPrice.Text = ""
        SerialNoR = ""
        NotesItemR = ""
        EmpID = 0

        TaxPerOld = 0
    End Sub

    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            ' Colors column S of whichever row is being formatted. Any exception is ignored.
            DGVINVOICE(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
            DGVINVOICE(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.ForeColor = Color.White
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Copies each row's stored unit and warehouse IDs into the combo columns. Rows whose
    ''' ProductItem is not "0" are shaded pink, and all others are set back to white.
    ''' </summary>
    Private Sub FillData()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Not row.IsNewRow Then
                row.Cells("CmbUnitD").Value = row.Cells("UnitID").Value
                row.Cells("CmbWare").Value = row.Cells("WarehouseID").Value
                If row.Cells("ProductItem").Value <> "0" Then
                    row.DefaultCellStyle.BackColor = Color.Pink
                Else
                    row.DefaultCellStyle.BackColor = Color.White
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns, as a string, the index of the first row that is neither an offer nor a product row
    ''' and matches the item, unit, warehouse and batch. Its price must also be numerically equal to
    ''' Price, so "10" matches 10.00. It returns "" when no row matches or an exception occurs.
    ''' </summary>
    Public Function IsValis(ByVal i As String, ByVal i1 As String, ByVal i2 As String, ByVal i3 As String, ByVal Price As String) As String
        Try
            IsValis = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("OfferItem").Value = "0" And row.Cells("ProductItem").Value = "0" Then
                    If row.Cells("ItemID").Value = i And row.Cells("UnitID").Value = i1 And row.Cells("WareHouseID").Value = i2 And row.Cells("BatchNo").Value = i3 And Val(row.Cells("Price").Value) = Val(Price) Then
                        IsValis = row.Cells("ItemID").RowIndex.ToString
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

End Class
