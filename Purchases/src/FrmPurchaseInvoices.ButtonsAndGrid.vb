''' <summary>
''' The item line entry of FrmPurchaseInvoices (BtnAddItem), the grid and entry helpers, the
''' edit/undo/find commands, the checks before saving and the notices after it, written as the
''' sales invoice screens do them.
''' </summary>
Partial Public Class FrmPurchaseInvoices

    ''' <summary>
    ''' Adds the item in the entry fields to the grid as a line, or writes it over the line opened
    ''' for editing (TxtIDDe holds that line's ID), then totals the invoice again.
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        If BtnSave.Enabled = False Then Exit Sub
        If CmbItemNo.Text.Trim = "" Or CmbUnitName.SelectedValue Is Nothing Then
            MessageBox.Show(GetMsg("CmbItemNameNotN"), GetMsg("HeaderRepN")) : CmbItemNo.Focus() : Exit Sub
        End If
        If Val(TxtQty.Text) + Val(TxtBounsQty.Text) <= 0 Then
            MessageBox.Show(GetMsg("EnterQunatityN"), GetMsg("HeaderRepN")) : TxtQty.Focus() : Exit Sub
        End If
        If CmbWarehoseName.SelectedValue Is Nothing Then
            MessageBox.Show(GetMsg("CmbWareN"), GetMsg("HeaderRepN")) : CmbWarehoseName.Focus() : Exit Sub
        End If
        ' The line's tax and net are worked out from price, quantity, discount and tax rate.
        ComputeLineTaxAndNet()
        Dim Total As Double = Val(TxtPrice.Text) * Val(TxtQty.Text)
        Dim Discount As Double = Val(TxtDiscountItems.Text)
        If TxtDiscountItems.Text.Contains("%") Then Discount = Total * Val(TxtDiscountItems.Text.Replace("%", "").Trim) * 0.01
        Dim Row As DataRow = Nothing
        If TxtIDDe.Text <> "" Then
            For Each R As DataRow In TbD.Rows
                If R.RowState <> DataRowState.Deleted AndAlso R("ID").ToString = TxtIDDe.Text Then Row = R
            Next
        End If
        Dim NewLine As Boolean = Row Is Nothing
        If NewLine Then Row = TbD.NewRow
        Row("InvoiceCode") = Val(TxtID.Text)
        Row("ItemID") = CmbItemNo.Text
        Row("CmbItemNameD") = CmbItemName.Text
        Row("UnitID") = Val(CmbUnitName.SelectedValue.ToString)
        Row("WarehouseID") = Val(CmbWarehoseName.SelectedValue.ToString)
        Row("BatchNo") = If(CmbBatchNo.Visible, CmbBatchNo.Text, "")
        Row("Quantity") = Val(TxtQty.Text)
        Row("QuantityBouns") = Val(TxtBounsQty.Text)
        Row("QuantityFull") = If(Val(TxtQtyFill.Text) = 0, 1, Val(TxtQtyFill.Text))
        Row("Price") = Math.Round(Val(TxtPrice.Text), 4)
        Row("PriceF") = Math.Round(Val(TxtPriceCurr.Text), 4)
        Row("TotalDetails") = Math.Round(Total, 4)
        Row("DiscountDetails") = Math.Round(Discount, 4)
        Row("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
        Row("TaxPerItem") = Val(TxtTaxPerItem.Text)
        Row("NetDetails") = Math.Round(Total - Discount + Val(TxtTaxItem.Text), 4)
        Row("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
        Row("OtherPrice") = 0
        Row("OfferItem") = "0"
        Row("ProductItem") = "0"
        Row("SerialNo") = SerialNoR
        Row("NotesItem") = NotesItemR
        Row("TaxCode") = TxtTaxCode.Text
        ' The item's own rate and code, which TaxTypeAmount applies again when the provider changes.
        Row("AmountVan") = Val(ClsItem.ItemTaxPer)
        Row("ItemTaxCode") = ClsItem.ItemTaxCode
        If NewLine Then TbD.Rows.Add(Row)
        FillData()
        SUMTotal()
        SumUnitItems()
        ClearText()
        FocusPurchaseItemEntry()
    End Sub

    Private Sub ComputeLineTaxAndNet()
        Dim Total As Double = Val(TxtPrice.Text) * Val(TxtQty.Text)
        Dim Discount As Double = Val(TxtDiscountItems.Text)
        If TxtDiscountItems.Text.Contains("%") Then Discount = Total * Val(TxtDiscountItems.Text.Replace("%", "").Trim) * 0.01
        TxtTaxItem.Text = Math.Round((Total - Discount) * (Val(TxtTaxPerItem.Text) * 0.01), 4)
        TxtNetItems.Text = Math.Round(Total - Discount + Val(TxtTaxItem.Text), 4)
    End Sub

    ''' <summary>
    ''' The unit and warehouse combo cells show the line's UnitID and WarehouseID.
    ''' </summary>
    Private Sub FillData()
        For Each ROW As DataGridViewRow In DGVINVOICE.Rows
            If Not ROW.IsNewRow Then
                ROW.Cells("CmbUnitD").Value = ROW.Cells("UnitID").Value
                ROW.Cells("CmbWare").Value = ROW.Cells("WarehouseID").Value
            End If
        Next
    End Sub

    Public Sub ClearText()
        TxtIDDe.Text = ""
        TxtQty.Text = ""
        TxtBounsQty.Text = ""
        TxtPrice.Text = "0"
        TxtPriceCurr.Text = "0"
        TxtDiscountItems.Text = "0"
        TxtNetItems.Text = "0"
        TxtTaxItem.Text = ""
        TxtTaxPerItem.Text = ""
        TxtCostPrice.Text = ""
        TxtTaxCode.Text = ""
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        SerialNoR = ""
        NotesItemR = ""
        GetPerPro()
    End Sub

    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(GetMsg("SelectEditDocN"), GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' Without permission 581, the PIN dialog must return a nonzero P, or the edit is abandoned.
        If ClsPer.HasPermission(PermissionString, 581) = False Then
            Dim frm As New FrmConfimPasswordPIN()
            frm.ShowDialog()
            If frm.P = 0 Then Exit Sub
        End If
        ' The date, net amount and row count before the edit go into the edit log on save.
        X = True : DateBefer = DTInvoice.Text : AmountBefer = TxtNet.Text : RecordBefer = DGVINVOICE.Rows.Count
        BtnEnableFalse()
        ClearText()
        FocusPurchaseItemEntry()
    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub

    Private Sub BTNUNDORECORD()
        If MessageBox.Show(GetMsg("UndoDocNo"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
            X = False : BTNENABLEDTRUE() : BTNLASTRECORD()
        End If
    End Sub

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub

    ''' <summary>
    ''' Find opens the purchase cycle report, where an invoice is found and opened.
    ''' </summary>
    Public Sub BTNFINDRECORD()
        Dim FrmP As New FrmReportOfPurchaseCycleTracking
        FrmP.MdiParent = Me.MdiParent
        FrmP.Show()
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checks before saving: a number, a date, a provider for a credit invoice, a fund for a
    ''' cash one, a cost center where the settings ask for one.
    ''' </summary>
    Function Validations() As Boolean
        Validations = True
        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(GetMsg("SelectDocNoN"), GetMsg("HeaderRepN")) : TxtInvoiceNo.Focus() : Return False
        End If
        If Not IsDate(DTInvoice.Text) Then
            DTInvoice.Focus() : Return False
        End If
        If CmbTypeInvoice.SelectedIndex = 1 Then
            If CmbNameProvider.SelectedValue Is Nothing Or CmbNameProvider.Text.Trim = "" Then
                MessageBox.Show(GetMsg("CustomerNoFoundN"), GetMsg("HeaderRepN")) : CmbNameProvider.Focus() : Return False
            End If
        End If
        If CmbFund.Text.Trim = "" And CmbTypeInvoice.SelectedIndex = 0 Then
            MessageBox.Show(GetMsg("CashFundN"), GetMsg("HeaderRepN")) : CmbFund.Focus() : Return False
        End If
        If SelectCostCenterID = "True" And Val(If(CmbCostCenter.SelectedValue, 0).ToString) = 0 Then
            MessageBox.Show(GetMsg("SelectCostCenter"), GetMsg("HeaderRepN")) : CmbCostCenter.Focus() : Return False
        End If
    End Function

    ''' <summary>
    ''' In-stock receipts name the warehouse -1 (InStockReceiptWarehouseDisplayId): the warehouse
    ''' column lists it, so such lines show instead of raising DataError.
    ''' </summary>
    Private Sub AddInStockReceiptWarehouseDisplay()
        Dim Tb As DataTable = TryCast(CmbWare.DataSource, DataTable)
        If Tb Is Nothing OrElse Tb.Columns.Count < 2 Then Exit Sub
        For Each R As DataRow In Tb.Rows
            If Val(R(CmbWare.ValueMember).ToString) = InStockReceiptWarehouseDisplayId Then Exit Sub
        Next
        Dim NewRow As DataRow = Tb.NewRow
        NewRow(CmbWare.ValueMember) = InStockReceiptWarehouseDisplayId
        NewRow(CmbWare.DisplayMember) = "---"
        Tb.Rows.Add(NewRow)
    End Sub

    Sub ListNoShow()
        TxtID.Text = If(LisNo.SelectedValue, TxtID.Text).ToString
        GetInvoiceShow()
    End Sub

    ''' <summary>
    ''' The SMS notice of a saved invoice to the branch's mobile, when automatic SMS is on for
    ''' this document (MainDataDefault, code Frm). Failures never stop the save.
    ''' </summary>
    Function SendMobile(Frm As String)
        Try
            If Clsmain.IsSmsSenderEnabled() = True Then
                Dim SMSSender As String = Clsmain.GetCount5("MainDataDefault", If(X, "UpdateSMSAuto", "AddSMSAuto"), "True", "MDDCode", Frm)
                If Val(SMSSender) = 0 Then Exit Function
                Dim MobileTo As String = Clsmain.GetEnter6("BranchsAndWarehouse", "BWMobile", "BWType", "0", "BWCode", BranchID)
                If MobileTo <> "" Then
                    Dim Msg As String = If(X, "تعديل فاتورة مشتريات :", "إضافة فاتورة مشتريات :") & ControlChars.NewLine & CmbNameProvider.Text & ControlChars.NewLine & " مبلغ الفاتورة " & TxtNet.Text & " " & CurrCode
                    Clsmain.SendMobileAsync(Clsmain.CheckMobileCustomer(MobileTo), Msg, "C")
                End If
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' The e-mail notice of a saved invoice, when automatic e-mail is on for this document.
    ''' </summary>
    Function SendEmails(Frm As String)
        Try
            Dim EmailSender As String = Clsmain.GetCount5("MainDataDefault", If(X, "UpdateEmailAuto", "AddEmailAuto"), "True", "MDDCode", Frm)
            If Val(EmailSender) = 0 Then Exit Function
            Dim MailMessage As New System.Net.Mail.MailMessage
            MailMessage.Subject = If(X, "تعديل فاتورة مشتريات", "إضافة فاتورة مشتريات") & " " & TxtInvoiceNo.Text
            Dim MessageBOdy As String = Clsmain.NoticeEmailLine("رقم الفاتورة", TxtInvoiceNo.Text) & Clsmain.NoticeEmailLine("المورد", CmbNameProvider.Text) &
                                        Clsmain.NoticeEmailLine("مبلغ الفاتورة", TxtNet.Text) & Clsmain.NoticeEmailEnd()
            MailMessage.AlternateViews.Add(System.Net.Mail.AlternateView.CreateAlternateViewFromString(MessageBOdy, Nothing, "text/html"))
            Clsmain.SendGoogleEmailAsync(MailMessage, "")
        Catch ex As Exception
        End Try
    End Function
End Class
