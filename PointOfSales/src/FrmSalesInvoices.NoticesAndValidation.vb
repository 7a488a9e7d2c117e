' Holds the sales invoice form's notices, validation and edit/undo handling. SendMobile and
' SendEmails build SMS and HTML e-mail notices from the current field values. They read the shared
' flag X (True after BTNEDITRECORD, False after BTNUNDORECORD) to pick add or edit wording and
' settings. BTNEDITRECORD stores the date, net amount and row count before editing, and
' Validations later reads that date again. Validations runs its checks in order and stops at the
' first failure; it calls SUMTotal only when every check passes.
Imports Classes

Partial Public Class FrmSalesInvoices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the cash-back amount for the invoice, rounded to 2 decimals, or 0 when no rate is
    ''' set or the total is below MinInvoiceDiscount. The rate is applied to the net minus tax; for
    ''' example, net 1150, tax 150 and rate 5 give (1000 × 5) / 100 = 50. Any exception leaves the
    ''' result at 0.
    ''' </summary>
    Function GetPointCustomer()
        Try
            GetPointCustomer = 0
            If Val(Me.TxtDiscountCashBack.Text) <> 0 And Val(Clsmain.GetDisNo(Me.TxtTotals.Text)) >= Val(Me.MinInvoiceDiscount) Then
                GetPointCustomer = Math.Round(((Clsmain.GetDisNo(Me.TxtNet.Text) - Clsmain.GetDisNo(Me.TxtTaxTotal.Text)) * Val(Me.TxtDiscountCashBack.Text)) / 100, 2)
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Sends an SMS notice to the branch's mobile number when SMS sending is enabled and the form
    ''' code Frm has auto-SMS switched on for the current mode. Exceptions are caught and dropped,
    ''' so the function ends without any message.
    ''' </summary>
    Function SendMobile(Frm As String)
        Try
            If Clsmain.IsSmsSenderEnabled() = True Then
                Dim Msg As String = ""
                Dim SMS As String = ""
                Dim MobileTo As String = ""
                Dim SMSSender As String = ""
                ' X picks the setting column: AddSMSAuto for a new invoice, UpdateSMSAuto for an
                ' edit. A count of 0 means the setting is off for this form, and the function
                ' exits.
                If X = False Then
                    SMSSender = Clsmain.GetCount5("MainDataDefault", "AddSMSAuto", "True", "MDDCode", Frm)
                ElseIf X = True Then
                    SMSSender = Clsmain.GetCount5("MainDataDefault", "UpdateSMSAuto", "True", "MDDCode", Frm)
                End If
                If Val(SMSSender) = 0 Then Exit Function
                ' The recipient is the mobile number stored on the branch record matching BranchID
                ' with BWType "0". When it is blank, nothing is sent.
                MobileTo = Clsmain.GetEnter6("BranchsAndWarehouse", "BWMobile", "BWType", "0", "BWCode", BranchID)
                If MobileTo <> "" Then
                    ' Four wordings exist, chosen by invoice type (index 0 versus any other) and
                    ' by X. Each one carries the customer name, the net amount and the tax amount,
                    ' both followed by CurrCode.
                    If Me.CmbTypeInvoice.SelectedIndex = 0 Then
                        If X = False Then
                            Msg = "إضافة فاتورة مبيعات نقدية :" & ControlChars.NewLine & Me.CmbNameCustomers.Text & ControlChars.NewLine & " مبلغ الفاتورة " & Me.TxtNet.Text & "" & CurrCode & " " & ControlChars.NewLine & " مبلغ الضريبة " & Me.TxtTaxTotal.Text & " " & CurrCode
                        ElseIf X = True Then
                            Msg = "تعديل فاتورة مبيعات نقدية :" & ControlChars.NewLine & Me.CmbNameCustomers.Text & ControlChars.NewLine & " مبلغ الفاتورة " & Me.TxtNet.Text & "" & CurrCode & " " & ControlChars.NewLine & " مبلغ الضريبة " & Me.TxtTaxTotal.Text & " " & CurrCode
                        End If
                    Else
                        If X = False Then
                            Msg = "إضافة فاتورة مبيعات آجلة :" & ControlChars.NewLine & Me.CmbNameCustomers.Text & ControlChars.NewLine & " مبلغ الفاتورة " & Me.TxtNet.Text & "" & CurrCode & " " & ControlChars.NewLine & " مبلغ الضريبة " & Me.TxtTaxTotal.Text & " " & CurrCode
                        ElseIf X = True Then
                            Msg = "تعديل فاتورة مبيعات آجلة :" & ControlChars.NewLine & Me.CmbNameCustomers.Text & ControlChars.NewLine & " مبلغ الفاتورة " & Me.TxtNet.Text & "" & CurrCode & " " & ControlChars.NewLine & " مبلغ الضريبة " & Me.TxtTaxTotal.Text & " " & CurrCode
                        End If
                    End If
                    ' The number first passes through CheckMobileCustomer. The send is
                    ' asynchronous and tagged "C".
                    Clsmain.SendMobileAsync(Clsmain.CheckMobileCustomer(MobileTo), Msg, "C")
                End If
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Builds and sends an HTML notice e-mail for the invoice when e-mail sending is enabled for
    ''' the form code Frm and the current mode.
    ''' </summary>
    Function SendEmails(Frm As String)
        Try
            If Clsmain.IsEmailSenderEnabled() = True Then
                ' Only the exact text "False" in AddEmailAuto or UpdateEmailAuto stops the send.
                ' Any other stored value lets it go on.
                If X = False Then
                    If Clsmain.GetEnter4("MainDataDefault", "AddEmailAuto", "MDDCode", Frm) = "False" Then Exit Function
                ElseIf X = True Then
                    If Clsmain.GetEnter4("MainDataDefault", "UpdateEmailAuto", "MDDCode", Frm) = "False" Then Exit Function
                End If
                Dim MessageBOdy As String = ""
                Dim MailMessage As New System.Net.Mail.MailMessage
                Dim Header As String
                If X = False Then
                    MailMessage.Subject = "إضافة فاتورة مبيعات"
                    Header = "إشعار تسجيل فاتورة مبيعات جديدة"
                Else
                    MailMessage.Subject = "تعديل فاتورة مبيعات"
                    Header = "إشعار تعديل فاتورة مبيعات"
                End If
                Dim BranchName As String = Clsmain.GetEnter4("BranchsAndWarehouse", "BWBrWaName", "BWCode", BranchID)

                ' The body must start with NoticeEmailStart and end with NoticeEmailEnd. Line,
                ' section and highlight blocks are appended between them in display order.
                MessageBOdy = Clsmain.NoticeEmailStart("فاتورة مبيعات", Header, "#1e3a5f")
                MessageBOdy &= Clsmain.NoticeEmailLine("رقم الفاتورة", Me.TxtInvoiceNo.Text)
                MessageBOdy &= Clsmain.NoticeEmailLine("تاريخ الفاتورة", Me.DTInvoice.Text & "  " & Me.TxtTime.Text)
                MessageBOdy &= Clsmain.NoticeEmailLine("نوع الفاتورة", Me.CmbTypeInvoice.Text)
                MessageBOdy &= Clsmain.NoticeEmailLine("الفرع", BranchName)
                MessageBOdy &= Clsmain.NoticeEmailLine("اسم العميل", Me.CmbNameCustomers.Text)
                MessageBOdy &= Clsmain.NoticeEmailLine("فرع العميل", Me.CmbBranchCustomer.Text)
                MessageBOdy &= Clsmain.NoticeEmailLine("اسم المندوب", Me.CmbNameSalesman.Text)
                MessageBOdy &= Clsmain.NoticeEmailLine("اسم المخرج", Me.CmbCarrirGoods.Text)
                MessageBOdy &= Clsmain.NoticeEmailSection("تفاصيل المبيعات")
                ' The item count comes from the grid's row count as it stands when the e-mail is
                ' built.
                MessageBOdy &= Clsmain.NoticeEmailLine("عدد الأصناف", Me.DGVINVOICE.Rows.Count.ToString())
                MessageBOdy &= Clsmain.NoticeEmailLine("إجمالي الكميات", Me.LbLItemQty.Text)
                MessageBOdy &= Clsmain.NoticeEmailLine("المبلغ الإجمالي", Me.TxtTotals.Text)
                MessageBOdy &= Clsmain.NoticeEmailLine("مبلغ الخصم", Me.TxtDiscountAmount.Text)
                MessageBOdy &= Clsmain.NoticeEmailLine("مبلغ الضريبة", Me.TxtTaxTotal.Text)
                MessageBOdy &= Clsmain.NoticeEmailHighlight("صافي الفاتورة شامل الضريبة", Me.TxtNet.Text, "#eaf3fb", "#1e3a5f")
                MessageBOdy &= Clsmain.NoticeEmailSection("بيانات إضافية")
                MessageBOdy &= Clsmain.NoticeEmailLine("رصيد العميل", Me.LblCustomerBalance.Text)
                MessageBOdy &= Clsmain.NoticeEmailLine("صافي الربح", Me.LblProfit.Text)
                MessageBOdy &= Clsmain.NoticeEmailLine("اسم المستخدم", UserNameEnter)
                ' The journal number row appears only when the label holds non-blank text.
                If Me.LblGaidNo.Text.Trim() <> "" Then
                    MessageBOdy &= Clsmain.NoticeEmailLine("رقم القيد", Me.LblGaidNo.Text)
                End If
                MessageBOdy &= Clsmain.NoticeEmailEnd()
                Dim alternateView As System.Net.Mail.AlternateView
                ' The finished HTML goes on as a text/html alternate view rather than as the plain
                ' Body.
                alternateView = System.Net.Mail.AlternateView.CreateAlternateViewFromString(MessageBOdy, Nothing, "text/html")
                MailMessage.AlternateViews.Add(alternateView)
                Clsmain.SendGoogleEmailAsync(MailMessage, "")
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Reloads the invoice list, then refreshes the record count.
    ''' </summary>
    Sub ListNoShow()
        LoadDispayInvoices() : RecordCount()
    End Sub
    ''' <summary>
    ''' Switches the form into edit mode for the displayed invoice.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If Me.TxtInvoiceNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditDocN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' An invoice with FrmValue 9 in this branch that is marked both cleared and uploaded
        ' cannot be edited, and the method stops here.
        If Clsmain.MaxAccount("Select Count(*) from AllInvoices Where FrmValue=9 and BranchID=" & BranchID & " and InvoiceID=" & Val(Me.TxtInvoiceNo.Text) & " and ClearanceStatus='True' and UploadGAZT='True'") > 0 Then
            MessageBox.Show(Clsmain.GetMsg("ApprovedZacat"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' Users without permission 581 must pass the PIN dialog. A P value of 0 means the PIN was
        ' not confirmed, and the edit is abandoned.
        If ClsPer.HasPermission(PermissionString, 581) = False Then
            Using frm As New FrmConfimPasswordPIN()
                frm.ShowDialog()
                If frm.P = 0 Then Exit Sub
            End Using
        End If
        ' X = True makes later saves and notices treat this as an edit. The date, net amount and
        ' row count are stored before the fields change. Validations reuses DateBefer to restore
        ' the invoice date.
        X = True : DateBefer = Me.DTInvoice.Text : AmountBefer = Me.TxtNet.Text : RecordBefer = Me.DGVINVOICE.Rows.Count
        BtnEnableFalse()
        ClearText()
        SetOutStockPreparationOrderItemLock()
        FocusSalesItemEntry()
    End Sub
    ''' <summary>
    ''' Returns False on the first failed check, usually after showing a message and focusing the
    ''' field at fault. Some checks also correct field values, such as dates, the tax number and
    ''' totals, before returning True.
    ''' </summary>
    Function Validations() As Boolean
        Validations = True
        If Not IsNumeric(Me.TxtInvoiceNo.Text) Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN")) : Me.TxtInvoiceNo.Focus() : Return False
        End If
        If Not IsDate(Me.DTInvoice.Text) Then
            Me.DTInvoice.Focus() : Return False
        End If
        ' A salesman is required unless the user holds permission 499.
        If Me.CmbNameSalesman.SelectedValue = 0 Then
            If ClsPer.HasPermission(PermissionString, 499) = False Then
                MessageBox.Show(Clsmain.GetMsg("SelectSalesmanN"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbNameSalesman.Focus() : Return False
            End If
        End If
        If SelectCostCenterID = "True" And Me.CmbCostCenter.SelectedValue = "0" Then
            MessageBox.Show(Clsmain.GetMsg("SelectCostCenter"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbCostCenter.Focus() : Return False
        End If
        ' Credit invoices (index 1) need a selected customer. Other types need a customer name
        ' only when the VAT type value is "010000".
        If Me.CmbTypeInvoice.SelectedIndex = 1 Then
            If Me.CmbNameCustomers.SelectedValue Is Nothing Or Me.CmbNameCustomers.Text.Trim = "" Then
                MessageBox.Show(Clsmain.GetMsg("CustomerNoFoundN"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbNameCustomers.Text = "" : Me.CmbNameCustomers.Focus() : Return False
            End If
        ElseIf Me.CmbNameCustomers.Text.Trim = "" And Me.CmbTypeInvoiceVat.SelectedValue = "010000" Then
            MessageBox.Show(Clsmain.GetMsg("CmbCustomerN"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbNameCustomers.Focus() : Return False
        End If
        If Me.CmbFund.Text.Trim = "" And Me.CmbTypeInvoice.SelectedIndex = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CashFundN"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbFund.Focus() : Return False
        End If
        ' When a customer record is loaded, its tax number replaces whatever was typed before the
        ' format check runs.
        If Not ClsCust.CustomerID = 0 Then
            Me.TxtTaxNo.Text = ClsCust.CustomerTaxNo
        End If
        ' A non-blank tax number must be 15 characters long and must start and end with 3. For
        ' example, 300000000000003 passes, but 300000000000001 fails on its last digit.
        If Me.TxtTaxNo.Text.Trim <> "" Then
            If Not Len(Me.TxtTaxNo.Text.Trim) = 15 Then
                MessageBox.Show(Clsmain.GetMsg("TaxVat15"), Clsmain.GetMsg("HeaderRepN")) : Me.TxtTaxNo.Focus() : Return False
            End If
            Dim subText As String = Me.TxtTaxNo.Text.Trim.Substring(0, 1)
            Dim subText2 As String = Me.TxtTaxNo.Text.Trim.Substring(Len(Me.TxtTaxNo.Text.Trim) - 1, 1)
            If Not Val(subText) = 3 Or Not Val(subText2) = 3 Then
                MessageBox.Show(Clsmain.GetMsg("TaxNoStartEnd"), Clsmain.GetMsg("HeaderRepN")) : Me.TxtTaxNo.Focus() : Return False
            End If
        End If
        ' For every VAT category except index 2, an exemption reason other than index 0 must be
        ' chosen.
        If Me.CmbCategoryVat.SelectedIndex <> 2 Then
            If Me.CmbTaxExempReason.SelectedIndex = 0 Then
                Me.TabControl1.SelectedIndex = 1 : Me.CmbTaxExempReason.Focus()
                MessageBox.Show(Clsmain.GetMsg("SelectExempReason"), Clsmain.GetMsg("HeaderRepN")) : Return False
            End If
        End If
        ' Category index 3 with reason value 13 or 14 needs customer PC type 0 with an ID number.
        ' Any other customer type is rejected.
        If Me.CmbCategoryVat.SelectedIndex = 3 Then
            If Me.CmbTaxExempReason.SelectedValue = 13 Or Me.CmbTaxExempReason.SelectedValue = 14 Then
                If ClsCust.CustomerPCType = 0 Then
                    If Me.TxtIdNo.Text = "" Then
                        MessageBox.Show(Clsmain.GetMsg("IdentNoCustomer"), Clsmain.GetMsg("HeaderRepN")) : Return False
                    End If
                Else
                    Me.TabControl1.SelectedIndex = 1 : Me.CmbTaxExempReason.Focus()
                    MessageBox.Show(Clsmain.GetMsg("CustomerOut"), Clsmain.GetMsg("HeaderRepN")) : Return False
                End If
            End If
        End If
        ' With VAT type "020000" and a customer that has a tax number, the net must not exceed
        ' 1000. For example, a net of 1200 is rejected.
        If Me.CmbTypeInvoiceVat.SelectedValue = "020000" And Not ClsCust.CustomerTaxNo = "" Then
            If Val(Clsmain.GetDisNo(Me.TxtNet.Text)) <= 1000 Then
            Else
                MessageBox.Show(Clsmain.GetMsg("PleaseTypeInvoiceTax"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbTypeInvoiceVat.Focus() : Return False
            End If
        End If
        ' Loads the main account settings into ClsAcc.objSettAcc, which the following checks read
        ' by position.
        ClsAcc.GetAllMainAccounts("0,1,11,24")
        ' Cash invoices need settings entry 0 and an account on the selected fund. Credit invoices
        ' need entry 1 and an account on the customer.
        If Me.CmbTypeInvoice.SelectedIndex = 0 Then
            If ClsAcc.objSettAcc(0) = "0" Or Clsmain.GetEnter8("MainData", "MAccID", "MDCode", Me.CmbFund.SelectedValue, "MFrmValue", "0", "MBranchID", BranchID) = "0" Then
                Validations = False : MessageBox.Show(Clsmain.GetMsg("AccCashSalesN"), Clsmain.GetMsg("HeaderRepN")) : Exit Function
            End If
        Else
            If ClsAcc.objSettAcc(1) = "0" Or ClsCust.CustomerAccID = "0" Then
                Validations = False : MessageBox.Show(Clsmain.GetMsg("AccCreditSalesN"), Clsmain.GetMsg("HeaderRepN")) : Exit Function
            End If
        End If
        ' When settings entry 3 is set, entry 2 must also be set.
        If ClsAcc.objSettAcc(3) <> "0" Then
            If ClsAcc.objSettAcc(2) = "0" Then
                Validations = False : MessageBox.Show(Clsmain.GetMsg("SelectAccInventoryOperN"), Clsmain.GetMsg("HeaderRepN")) : Exit Function
            End If
        End If
        ' Loads the financial year and the branch settings. The clearance check below and the
        ' year-range check at the end of the method both read them.
        CLsYear.GetFinancialYear(FinancialID)
        ClsZCsr.GetSettingZacat(BranchID)
        ' With clearance on and an onboarding token present, a new invoice takes the current date
        ' and time. An edit goes back to the date saved when editing began.
        If CLsYear.ClearnanceZacat = "True" And Not ClsZCsr.ProdOnboardToken = "" Then
            If X = False Then
                Me.DTInvoice.Text = Format(Now, "yyyy/MM/dd") : Me.TxtTime.Text = Format(Now, "HH:mm")
            Else
                Me.DTInvoice.Text = DateBefer
            End If
            ' Dates are compared as yyyy/MM/dd text, so today must fall between the stored
            ' certificate start and expiry dates.
            If Format(Now, "yyyy/MM/dd") > ClsZCsr.CerExpiredDate Or Format(Now, "yyyy/MM/dd") < ClsZCsr.CerStartedDate Then
                MessageBox.Show(Clsmain.GetMsg("CsidExpired"), Clsmain.GetMsg("HeaderRepN")) : Validations = False : Exit Function
            End If
            ' Every listed company field must be filled before the invoice can go on.
            If ClsCom.CompanyName = "" Or ClsCom.CompStreet = "" Or ClsCom.CompBuildingNo = "" Or ClsCom.CompPlotIdNo = "" Or ClsCom.CompCitySubName = "" Or ClsCom.CompCityName = "" Or ClsCom.CompPostalZone = "" Or ClsCom.CompVatNo = "" Or ClsCom.CompCRNNo = "" Then
                MessageBox.Show(Clsmain.GetMsg("CompanyData") & ControlChars.NewLine & Clsmain.GetMsg("AllDataCompany"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbNameCustomers.Focus() : Validations = False : Exit Function
            End If
            ' For VAT type "010000", a stored customer (non-zero selection) needs an address, a
            ' tax number different from the company's, and an identity type and number. A customer
            ' typed without a record needs an address, and a tax number different from the
            ' company's.
            If Me.CmbTypeInvoiceVat.SelectedValue = "010000" Then
                If Me.CmbNameCustomers.Text.Trim = "" Then
                    MessageBox.Show(Clsmain.GetMsg("CustomerData") & ControlChars.NewLine & Clsmain.GetMsg("CmbCustomerN"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbNameCustomers.Focus() : Validations = False : Exit Function
                Else
                    If Me.CmbNameCustomers.SelectedValue <> 0 Then
                        If ClsCust.CustomerAddress = "" Then
                            MessageBox.Show(Clsmain.GetMsg("CustomerData") & ControlChars.NewLine & Clsmain.GetMsg("Address"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbNameCustomers.Focus() : Validations = False : Exit Function
                        ElseIf ClsCust.CustomerTaxNo = ClsCom.CompVatNo Then
                            MessageBox.Show(Clsmain.GetMsg("CustomerData") & ControlChars.NewLine & Clsmain.GetMsg("SameVatNo"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbNameCustomers.Focus() : Validations = False : Exit Function
                        ElseIf ClsCust.CustomerTypeCodeNo = "---" Or ClsCust.CustomerIdnNo = "" Then
                            MessageBox.Show(Clsmain.GetMsg("EnterIndentifyCustomer"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbNameCustomers.Focus() : Validations = False : Exit Function
                        End If
                    Else
                        If Me.TxtAddress.Text = "" Then
                            MessageBox.Show(Clsmain.GetMsg("Address"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbNameCustomers.Focus() : Validations = False : Exit Function
                        ElseIf Me.TxtTaxNo.Text = ClsCom.CompVatNo Then
                            MessageBox.Show(Clsmain.GetMsg("SameVatNo"), Clsmain.GetMsg("HeaderRepN")) : Me.CmbNameCustomers.Focus() : Validations = False : Exit Function
                        End If
                    End If
                End If
            End If
        End If
        ' The invoice date must lie within the financial year loaded earlier. This check runs
        ' after any date reset in the clearance block above.
        If Me.DTInvoice.Text > CLsYear.DateEndYear Or Me.DTInvoice.Text < CLsYear.DateStartYear Then
            MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN")) : Me.DTInvoice.Focus() : Validations = False : Exit Function
        End If
        ' The supply date, and for credit invoices the due date, are raised to the invoice date
        ' when they are earlier.
        If Not Me.DtSupply.Text >= Me.DTInvoice.Text Then Me.DtSupply.Text = Me.DTInvoice.Text
        If Me.CmbTypeInvoice.SelectedIndex = 1 Then
            If Not Me.DTDue.Text >= Me.DTInvoice.Text Then Me.DTDue.Text = Me.DTInvoice.Text
        End If
        ' A False result from the preparation-order confirmation stops the save.
        If Not ConfirmOutStockDisbursementPreparationOrderOnSave() Then
            Return False
        End If
        ' Totals are recalculated only after every check has passed.
        SUMTotal()
    End Function
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, leaves edit mode, re-enables the buttons and shows the last
    ''' record.
    ''' </summary>
    Private Sub BTNUNDORECORD()
        If MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1, System.Windows.Forms.MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
            X = False : BTNENABLEDTRUE() : BTNLASTRECORD()
        End If
    End Sub

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
End Class
