' Handles keyboard navigation, tax and amount fields, and invoice picking for the discount voucher
' form. BtnBrowse fills DataGridView2 through FillGridInvoice with the account's invoices that
' still have a balance. Double-clicking a row copies the invoice number and balance into
' TxtInvoiceNo and TxtNet, then LoadDispayInvoices reads the rest of that invoice from
' AllInvoices. Any change to TxtNet updates the amount-in-words label and, with TxtPerTax, the tax
' share in TxtNetTax. CmbTypeDoc.SelectedIndex (0 or other) picks the invoice kind in every query,
' BtnSave.Enabled marks edit mode, and the grid is bound to the shared table Tb1.
Imports System.Data.SqlClient
Imports Accounting.BasicData
Imports Classes

Partial Public Class FrmDiscountVouchers
    Inherits System.Windows.Forms.Form


    Private Sub TxtNet_Leave(sender As Object, e As EventArgs) Handles TxtNet.Leave
        Try
            ' Val reads only the leading number, so "7.126x" becomes 7.13 and text with no number
            ' becomes 0.
            TxtNet.Text = Math.Round(Val(TxtNet.Text), 2)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TxtNet_TextChanged(sender As Object, e As EventArgs) Handles TxtNet.TextChanged
        Try
            ' Only these two exact culture strings are handled; any other value leaves the label
            ' as it was. TxtNetTax_TextChanged also handles this event, so both run on every edit.
            If currentLanguage = "ar-Sa" Then
                LblLetterAmount.Text = Clsmain.tafketArb(Val(TxtNet.Text), CurrName, PartCurr)
            ElseIf currentLanguage = "en-Us" Then
                LblLetterAmount.Text = Clsmain.tafketEng(Val(TxtNet.Text), CurrName, PartCurr)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtNote_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtNote.KeyDown
        ' Suppressing Enter here stops the key from reaching the box, but KeyUp still fires and
        ' moves focus on to BtnSave.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub TxtNote_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtNote.KeyUp
        ' Errors in the focus change or the picker dialog are skipped, so a failing lookup leaves
        ' the note unchanged.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
            Case Keys.ControlKey
                Dim Fr As New FrmDetailsDocments
                Fr.Frm = "VouD"
                Fr.ShowDialog()
                ' An empty Des means nothing was chosen in the dialog, so the typed note is kept.
                If Fr.Des <> "" Then
                    TxtNote.Text = Fr.Des
                End If
        End Select
    End Sub

    Private Sub BtnSave_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles BtnSave.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnNew.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Together with BtnSave → BtnNew → TxtID, Enter walks the form in a loop back to the entry
    ''' number.
    ''' </summary>
    Private Sub TxtID_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtID.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtEntryNo.Focus()
        End Select
    End Sub

    Private Sub BtnNew_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtID.Focus()
        End Select
    End Sub

    Private Sub BtnNew_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles BtnNew.MouseClick
        TxtEntryNo.Focus()
    End Sub

    Private Sub CmbNameSalesman_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbCostCenter.Focus()
            Case Keys.ControlKey
                Dim Fr As New FrmSearchData
                Fr.Frm = "26"
                Fr.ShowDialog()
                ' "0" from the search form means no row was picked, so the current salesman stays
                ' selected.
                If Fr.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = Fr.NOR
                End If
        End Select
    End Sub

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click

        ' The grid is refilled on every click, including the click that hides it.
        If DataGridView2.Visible = True Then
            DataGridView2.Visible = False
        Else
            DataGridView2.Visible = True
        End If
        Call FillGridInvoice(TxtAccountNo.Text)

    End Sub

    ''' <summary>
    ''' Used only for its effect on the controls: if no invoice matches, nothing changes, and any
    ''' error is swallowed.
    ''' </summary>
    Function LoadDispayInvoices(ByVal InvID As String)
        Try

            Using cnStr As New SqlClient.SqlConnection(SqlConstring)
                cnStr.Open()
                ' Only the invoice id is passed as a parameter. Branch and financial year are
                ' joined into the text, and FrmValue 9 or 12 is matched to the document type.
                Using cmdstr As New SqlClient.SqlCommand("Select * from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=" & If(CmbTypeDoc.SelectedIndex = 0, "9", "12") & " and InvoiceID=@InvID", cnStr)
                    ' A Nothing id becomes an empty string, so the parameter always has a value.
                    cmdstr.Parameters.AddWithValue("@InvID", If(InvID, ""))
                    Using Rstr As SqlClient.SqlDataReader = cmdstr.ExecuteReader
                        If Rstr.Read Then
                            ' Salesman, provisional invoice data and the tax flag are overwritten
                            ' only in edit mode, so an opened saved voucher keeps its stored
                            ' values.
                            If BtnSave.Enabled = True Then
                                CmbNameSalesman.SelectedValue = Rstr("SalesManCode").ToString
                                TxtSalesmanNo.Text = Rstr("ProvInvNo").ToString
                                DTSalesman.Text = Rstr("ProvInvDate").ToString
                                ' Changing ChAddTax raises ChAddTax_CheckedChanged, which in edit
                                ' mode loads the default rate PerAm into TxtPerTax and shows the
                                ' tax fields.
                                If Val(Rstr("TaxAmount").ToString) > 0 Then
                                    ChAddTax.Checked = True
                                Else
                                    ChAddTax.Checked = False
                                End If
                            End If

                            CmbTypeInvoiceVat.SelectedValue = Rstr("InvoiceTypeTax").ToString
                            TxtNetInvoice.Text = Val(Rstr("NetInv").ToString)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Lists the account's open invoices with their remaining balance in the NetTotal column; the
    ''' grid's InvoiceID and NetTotal columns are read back on double-click.
    ''' </summary>
    Private Sub FillGridInvoice(ByVal AccID As String)
        Try
            Dim Sqls As String = ""
            Dim PayType As String = ""
            If CmbTypeDoc.SelectedIndex = 0 Then
                ' Worked case: NetTotal 500 with vouchers of this kind totalling 120.004 and 80
                ' leaves Round(299.996,2) = 300, so the row is listed; vouchers totalling 500
                ' leave 0 and the invoice is dropped.
                PayType = "isnull((Select sum(VoucherAmount) from ViewAllVouchers_VouchersDetails where  ViewAllVouchers_VouchersDetails.InvoiceNo=ViewDueDate.InvoiceID and FrmValueVoucher=@FrmValueVoucher and ViewAllVouchers_VouchersDetails.BranchID=ViewDueDate.BranchID and ViewAllVouchers_VouchersDetails.FinancialID=ViewDueDate.FinancialID and ViewAllVouchers_VouchersDetails.TypeDoc=1),0)"
                ' The balance is the invoice total minus every voucher of the screen's kind of the
                ' same TypeDoc in the same branch and year. Only invoices whose rounded balance is
                ' above 0 are listed, oldest DateGr first.
                Sqls = "Select  InvoiceID,PCName,Round((NetTotal-" & PayType & "),2) as NetTotal from ViewDueDate where AccID =@AccID and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=9 and " & " Round((NetTotal-" & PayType & "),2)>0" & " Order By DateGr"
            Else
                PayType = "isnull((Select sum(VoucherAmount) from ViewAllVouchers_VouchersDetails where  ViewAllVouchers_VouchersDetails.InvoiceNo=ViewDueDate.InvoiceID and FrmValueVoucher=@FrmValueVoucher and ViewAllVouchers_VouchersDetails.BranchID=ViewDueDate.BranchID and ViewAllVouchers_VouchersDetails.FinancialID=ViewDueDate.FinancialID and ViewAllVouchers_VouchersDetails.TypeDoc=2),0)"
                Sqls = "Select  InvoiceID,PCName,Round((NetTotal-" & PayType & "),2) as NetTotal from ViewDueDate where AccID =@AccID and BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=12 and Round((NetTotal-" & PayType & "),2)>0 Order By DateGr"
            End If
            Using con As New SqlClient.SqlConnection(SqlConstring)
                Using da = New SqlClient.SqlDataAdapter(Sqls, con)
                    da.SelectCommand.Parameters.AddWithValue("@AccID", If(AccID, ""))
                    ' KindVoucher fills @FrmValueVoucher in the subquery, so only vouchers of this
                    ' screen's kind reduce the balance.
                    da.SelectCommand.Parameters.AddWithValue("@FrmValueVoucher", KindVoucher)
                    ' Clearing first keeps rows from earlier browses from piling up in the shared
                    ' table.
                    Tb1.Clear()
                    da.Fill(Tb1)
                    DataGridView2.DataSource = Tb1
                End Using
            End Using

            If CmbTypeDoc.SelectedIndex = 0 Then
                ' For index 0, when the account equals the company account returned for key "19",
                ' the list just filled is replaced by PayType 0 invoices of all accounts in the
                ' branch and year.
                If AccID = Clsmain.GetEnter4("MainAccCompany", "AccountID", "AccountValue", "19") Then
                    Dim VoucherAmount As String = "isnull((Select sum(VoucherAmount) from ViewAllVouchers_VouchersDetails where  ViewAllVouchers_VouchersDetails.InvoiceNo=ViewAllInvoice.InvoiceID and FrmValueVoucher=2 and ViewAllVouchers_VouchersDetails.BranchID=ViewAllInvoice.BranchID and ViewAllVouchers_VouchersDetails.FinancialID=ViewAllInvoice.FinancialID And ViewAllVouchers_VouchersDetails.TypeDoc=1),0)"
                    Dim VoucherAmount_Archived As String = "isnull((Select sum(VoucherAmount) from ViewAllVouchers_VouchersDetails where  ViewAllVouchers_VouchersDetails.InvoiceNo=ViewAllInvoice.InvoiceID and FrmValueVoucher=1 and ViewAllVouchers_VouchersDetails.BranchID=ViewAllInvoice.BranchID and ViewAllVouchers_VouchersDetails.FinancialID=ViewAllInvoice.FinancialID),0)"
                    Dim ReturnInv As String = "isnull((Select sum(NetInv) from AllInvoices where  AllInvoices.ReturnInvoiceID=ViewAllInvoice.InvoiceID and FrmValue=10 and AllInvoices.BranchID=ViewAllInvoice.BranchID and AllInvoices.FinancialID=ViewAllInvoice.FinancialID and AllInvoices.PayType =0),0)"
                    Dim ReturnInv_Archived As String = "isnull((Select sum(NetInv) from AllInvoices where  AllInvoices.ReturnInvoiceID=ViewAllInvoice.InvoiceID and FrmValue=10 and AllInvoices.BranchID=ViewAllInvoice.BranchID and AllInvoices.FinancialID=ViewAllInvoice.FinancialID),0)"

                    ' Balance here is RemainInv minus all returns and kind-1 vouchers, plus
                    ' PayType 0 returns, minus kind-2 TypeDoc 1 vouchers. Example: 1000 − 200 −
                    ' 100 + 150 − 300 = 550, listed because it is above 0.
                    Sqls = "Select  InvoiceID,PCName,Round((RemainInv-" & ReturnInv_Archived & "-" & VoucherAmount_Archived & "+" & ReturnInv & "-" & VoucherAmount & "),2) as NetTotal from ViewAllInvoice where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=9 and PayType=0 and Round((RemainInv-" & ReturnInv_Archived & "-" & VoucherAmount_Archived & "+" & ReturnInv & "-" & VoucherAmount & "),2)>0 Order By DateGr"

                    Using con As New SqlClient.SqlConnection(SqlConstring)
                        Using da = New SqlClient.SqlDataAdapter(Sqls, con)
                            ' This query has no @ markers, so no parameters are added.
                            Tb1.Clear()
                            da.Fill(Tb1)
                            DataGridView2.DataSource = Tb1
                        End Using
                    End Using
                End If
            End If

        Catch ex As Exception
            ' Unlike the other handlers in this class, a failure here is shown to the user instead
            ' of ignored.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub DataGridView2_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView2.RowsAdded
        ' Every add renumbers the whole grid, so Sr always runs 1..n over real rows, skipping the
        ' new-row placeholder.
        Dim l As Integer = 1
        For Each row As DataGridViewRow In DataGridView2.Rows
            If Not row.IsNewRow Then
                row.Cells("Sr").Value = l
                l += 1
            End If
        Next
    End Sub

    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        Try
            ' Setting TxtNet raises its TextChanged handlers, so the words label and tax share
            ' update before the invoice details load.
            TxtInvoiceNo.Text = DataGridView2.CurrentRow.Cells("InvoiceID").Value
            TxtNet.Text = Math.Round(Val(DataGridView2.CurrentRow.Cells("NetTotal").Value), 2)
            DataGridView2.Visible = False
            TxtNet.Focus()
            ' Runs after TxtNet is set, so a failure in the lookup still leaves the chosen invoice
            ' and amount in place.
            Call LoadDispayInvoices(TxtInvoiceNo.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnArchive_Click(sender As Object, e As EventArgs) Handles BtnArchive.Click
        Call BTNARCHIVERECORED()
    End Sub
    Sub BTNARCHIVERECORED()
        ' Without an entry number there is no document to attach scans to, so nothing opens; FrmR
        ' 4 is passed as the form code.
        If TxtEntryNo.Text <> "" Then
            Dim FR As New FrmScanerDoc
            FR.DocNoR = TxtEntryNo.Text
            FR.FrmR = 4
            FR.ShowDialog()
        End If
    End Sub

    Private Sub TxtNetTax_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtNetTax.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtPerTax.Focus()
        End Select
    End Sub

    Private Sub TxtNetTax_TextChanged(sender As Object, e As EventArgs) Handles TxtPerTax.TextChanged, TxtNet.TextChanged
        ' Outside edit mode the stored tax amount is shown as loaded and not recomputed.
        If BtnSave.Enabled Then
            If Val(TxtPerTax.Text) > 100 Then
                ' Setting 0 raises this handler again, which then computes a tax of 0.
                TxtPerTax.Text = 0
                TxtPerTax.Focus()
            End If

            ' The tax is taken out of a tax-inclusive net: net 115 at 15% gives 115 / 115 × 15 =
            ' 15.
            Dim VatValue As String = Val(TxtNet.Text) / (100 + Val(TxtPerTax.Text)) * Val(TxtPerTax.Text)
            TxtNetTax.Text = Math.Round(Val(VatValue), 2)
        End If
    End Sub

    Private Sub ChAddTax_CheckedChanged(sender As Object, e As EventArgs) Handles ChAddTax.CheckedChanged
        ' Only in edit mode is the rate reset, to PerAm when checked or 0 when cleared.
        If BtnSave.Enabled Then
            If ChAddTax.Checked = True Then
                TxtPerTax.Text = Val(PerAm)
            Else
                TxtPerTax.Text = 0
            End If
        End If

        ' Visibility follows the checkbox in every mode, so loading a record also shows or hides
        ' the tax fields.
        If ChAddTax.Checked = True Then
            Label4.Visible = True
            TxtNetTax.Visible = True
            TxtPerTax.Visible = True
            Label6.Visible = True
        Else
            Label4.Visible = False
            TxtNetTax.Visible = False
            TxtPerTax.Visible = False
            Label6.Visible = False
        End If
    End Sub

    Private Sub ChAddTax_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ChAddTax.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter skips the hidden tax fields and the salesman combo when they are hidden,
                ' falling through to the note.
                If TxtNetTax.Visible Then
                    TxtNetTax.Focus()
                Else
                    If CmbNameSalesman.Visible = False Then
                        TxtNote.Focus()
                    Else
                        CmbNameSalesman.Focus()
                    End If

                End If
        End Select
    End Sub

    Private Sub BtnBrowseGaid_Click(sender As Object, e As EventArgs) Handles BtnBrowseGaid.Click
        Call LblGaidNo_Click(sender, e)
    End Sub

    Private Sub LblGaidNo_Click(sender As Object, e As EventArgs) Handles LblGaidNo.Click
        ' "0" means the voucher is not posted; its journal entry has the voucher's type (KindGaid).
        If LblGaidNo.Text <> "0" AndAlso LblGaidNo.Text <> "" Then
            ' Permission 44 is needed to open the journal entry; it opens non-modally under the
            ' same MDI parent.
            If ClsPer.HasPermission(PermissionString, 44) = True Then
                Dim F As New FrmMovementsEntry
                F.DocNoR = LblGaidNo.Text
                F.DocDetailNoR = TxtEntryNo.Text
                F.DocDetailTypeR = KindGaid
                F.MdiParent = Me.MdiParent
                F.Show()
            End If
        End If
    End Sub

    Private Sub LblUserNo_Click(sender As Object, e As EventArgs) Handles LblUserNo.Click
        ' The user's actions on discount vouchers are logged under form type 34 (SaveAllTransferDoc).
        If LblUserNo.Text <> "0" AndAlso LblUserNo.Text <> "" Then
            ' Permission 477 is needed to view the user's actions on this voucher.
            If ClsPer.HasPermission(PermissionString, 477) = True Then
                Dim F As New BasicData.FrmReportOfAllTransUser
                F.FrmTypeID = 34
                F.FrmInINo = TxtEntryNo.Text
                F.MdiParent = Me.MdiParent
                F.Show()
            End If
        End If
    End Sub

    Private Sub BtnBrowseAcc_Click(sender As Object, e As EventArgs) Handles BtnBrowseAcc.Click
        Dim fr = New FrmSearchData
        ' Search form "1" looks up cost centres; focus returns to the combo whether or not one was
        ' picked.
        fr.Frm = "1"
        fr.ShowDialog()
        If fr.NOR <> "0" Then
            CmbCostCenter.SelectedValue = fr.NOR
        End If
        CmbCostCenter.Focus()
    End Sub

    Private Sub CmbCostCenter_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtNote.Focus()
            ' Ctrl opens the same cost-centre search as BtnBrowseAcc.
            Case Keys.ControlKey
                Dim Fr As New FrmSearchData
                Fr.Frm = "1"
                Fr.ShowDialog()
                If Fr.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = Fr.NOR
                End If
        End Select
    End Sub

    Private Sub CmbTypeDoc_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CmbTypeDoc.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtAccountNo.Focus()
        End Select
    End Sub

    Private Sub CmbTypeDoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeDoc.SelectedIndexChanged
        TypeDoc()
    End Sub
    ''' <summary>
    ''' Index 0 shows the salesman combo and its label, index 1 hides them, and any other index
    ''' leaves them as they are; the invoice controls are shown in every case.
    ''' </summary>
    Sub TypeDoc()
        Try

            If CmbTypeDoc.SelectedIndex = 0 Then
                CmbNameSalesman.Visible = True
                Label16.Visible = True
            ElseIf CmbTypeDoc.SelectedIndex = 1 Then
                CmbNameSalesman.Visible = False
                Label16.Visible = False
            End If
            Label17.Visible = True
            TxtInvoiceNo.Visible = True
            DTSalesman.Visible = True
            BtnBrowse.Visible = True


        Catch ex As Exception

        End Try
    End Sub


    Private Sub TxtPerTax_Leave(sender As Object, e As EventArgs) Handles TxtPerTax.Leave
        Try
            Dim PerAmount = Math.Round(Val(PerAm), 2)
            Dim PerTax = Math.Round(Val(TxtPerTax.Text), 2)

            ' The rate must be 0 or the default PerAm: with PerAm 15, typing 10 shows the message
            ' and resets it to 15, while 0 is accepted.
            If PerTax <> 0 And PerTax <> PerAmount Then
                MessageBox.Show(Clsmain.GetMsg("TheTaxRateMustBe") & " " & Val(PerAm).ToString, Clsmain.GetMsg("HeaderRepN"))
                TxtPerTax.Text = PerAmount
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
