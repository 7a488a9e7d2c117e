' Loads this voucher form's settings, lookup lists and local currency, then fills the voucher list
' for the branch and voucher kind and shows either a requested document or the last one. Showing a
' voucher always goes through GetInvoiceShow: it takes the id from the list selection into TxtID,
' reads the header row, then the first detail row, then permissions, posting state and, when
' present, the lines grid. The navigation buttons only move the list's selected index and call
' GetInvoiceShow again. The steps share module-level values such as BranchID, KindVoucher,
' FinancialID, currentLanguage and DocNoR, and hand the current voucher id along through TxtID.
Imports System.Data.SqlClient
Partial Public Class FrmDiscountVouchers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The VAT type combo is filled only for the ar-Sa and en-Us language codes, and it must hold
    ''' at least one item before SelectedIndex is set to 0 at the end.
    ''' </summary>
    Private Sub FrmDiscountVouchers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BGCOLOR()
        LblBrCode.Text = BranchCodeNo
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatArb", "TypeInvoiceCode", CmbTypeInvoiceVat)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatEng", "TypeInvoiceCode", CmbTypeInvoiceVat)
        End If
        ClsCom.GetCompanyInfo(BranchID)
        GetSetting()
        FillComboBoxes()
        CmbTypeInvoiceVat.SelectedIndex = 0
        GetCyrrency()
    End Sub
    ''' <summary>
    ''' Copies the first currency row flagged as local (LocalOrForiegn = 0) into the shared
    ''' CurrName, PartCurr and CurrCode, in the current language; with no such row, or another
    ''' language code, those values keep what they held.
    ''' </summary>
    Sub GetCyrrency()
        Using cn As New SqlConnection(SqlConstring)
            cn.Open()
            Using cmSeacrh As New SqlCommand("SELECT * " & _
                                                 "FROM  Currency where LocalOrForiegn=0", cn)
                Using drSearch As SqlDataReader = cmSeacrh.ExecuteReader
                    If drSearch.Read = True Then
                        If currentLanguage = "ar-Sa" Then
                            CurrName = drSearch!CurrencyName
                            PartCurr = drSearch!CurrencyPart
                            CurrCode = drSearch!CurrencyCode
                        ElseIf currentLanguage = "en-Us" Then
                            CurrName = drSearch!CurrencyNameEng
                            PartCurr = drSearch!CurrencyPartEng
                            CurrCode = drSearch!CurrencyCodeEng
                        End If

                    End If
                End Using
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Reads only the first SettingSystem row; Val turns a non-numeric value into 0, and any
    ''' exception is swallowed, so fields assigned before a failing one keep their new values and
    ''' the rest keep their old ones.
    ''' </summary>
    Sub GetSetting()
        Try
            Using cn As New SqlConnection(SqlConstring)
                cn.Open()
                Using cmSeacrh As New SqlCommand("SELECT * " & _
                                                 "FROM  SettingSystem", cn)
                    Using drSearch As SqlDataReader = cmSeacrh.ExecuteReader
                        If drSearch.Read = True Then
                            CalnderID = Val(drSearch("TypeCalendarNo"))
                            PostDayNo = Val(drSearch("DayNoEditInvoice").ToString)
                            PerAm = Val(drSearch("PerSalesTax"))
                            ChangeUserNo = drSearch("ChangeUserDoc")
                            SelectCostCenterID = drSearch("ChCostCenter")
                        End If
                    End Using
                End Using
            End Using

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The back color comes from the SettingColor name stored under ID 13; a name the converter
    ''' cannot parse leaves the form's current color because the error is swallowed.
    ''' </summary>
    Sub BGCOLOR()
        Try
            Dim BG As New ColorConverter
            Me.BackColor = BG.ConvertFromString(Clsmain.GetEnter4("SettingColor", "NameColor", "ID", "13"))
        Catch ex As Exception

        End Try
    End Sub
    Sub FillComboBoxes()
        Dim dsMain As New DataSet
        Dim sql As String = ""
        sql = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where  BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, dsMain, sql, "2")
        CmbNameSalesman.SelectedValue = 0

        ' Lists only cost centers that no other cost center of the branch names as its PerNo: if
        ' center 10 is the PerNo of center 11, then 10 is left out and 11 is listed.
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID=" & BranchID & " )"
        Clsmain.filldataset(CmbCostCenter, dsMain, sql, "2")
        CmbCostCenter.SelectedValue = 0
        ' A receipt's or payment's funds (MainData MFrmValue 0) of the branch, each by its account.
        If CmbFund IsNot Nothing Then Clsmain.FILLCOMBOBOX8("MainData", If(currentLanguage = "ar-Sa", "MName", "MNameEng"), "MAccID", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)

    End Sub
    ''' <summary>
    ''' While Save is enabled the user is asked before closing, and any answer other than Yes
    ''' cancels the close.
    ''' </summary>
    Private Sub FrmDiscountVouchers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            If BtnSave.Enabled = True Then
                If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub FrmDiscountVouchers_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Both permission strings must be loaded before the list is filled, because the list fill
        ' takes PermissionString as its filter.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        PermissionStringAcc = Clsmain.GetEnter6("UserDataPermission", "PermssisonStringAcc", "UserID", UserLoginID, "BranchID", BranchID)
        BTNENABLEDTRUE()
        Clsmain.FILLCOMBOBOXUSER8("AllVouchers", "VoucherCode", "VoucherID", "BranchID", BranchID, "FrmValueVoucher", KindVoucher, LisNo, DocNoR, PermissionString)
        ' DocNoR carries a voucher code requested from elsewhere. Assigning it to LisNo.Text
        ' selects the matching entry; if none matches, the text check fails, a message is shown
        ' and the last record is opened instead.
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                GetInvoiceShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        Else
            BTNLASTRECORD()
        End If
        ' Cleared so that a later opening of the form does not reuse the same request.
        DocNoR = ""

    End Sub
    ''' <summary>
    ''' Order matters: ShowLines runs last so that its total and its disabling of Edit override the
    ''' values set by the earlier steps. An exception at any step is swallowed, and steps already
    ''' done stay on screen.
    ''' </summary>
    Sub GetInvoiceShow()
        Try
            TxtID.Text = LisNo.SelectedValue
            LoadDispayInvoices()
            RecordCount()
            ArchiveFiles()
            If DGVLines IsNot Nothing Then ShowLines()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Turns off every editing button when FYear is True; otherwise the buttons keep the state set
    ''' by earlier steps.
    ''' </summary>
    Sub ArchiveFiles()
        If FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' The header is matched by branch, financial period, voucher kind and id; with no matching row
    ''' the controls keep the previous voucher's values, yet the detail and later steps still run
    ''' with TxtID.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try

            Using cn As New SqlConnection(SqlConstring)
                cn.Open()
                Using cmSearch1 As New SqlCommand("Select * from AllVouchers where BranchID=@BranchID and FinancialID=@FinancialID and FrmValueVoucher=@FrmValueVoucher and VoucherID=@VoucherID", cn)
                    cmSearch1.Parameters.AddWithValue("@BranchID", BranchID)
                    cmSearch1.Parameters.AddWithValue("@FrmValueVoucher", KindVoucher)
                    cmSearch1.Parameters.AddWithValue("@FinancialID", FinancialID)
                    cmSearch1.Parameters.AddWithValue("@VoucherID", TxtID.Text)
                    Using drSearch1 As SqlDataReader = cmSearch1.ExecuteReader
                        If drSearch1.Read = True Then
                            LblID.Text = drSearch1!VoucherID.ToString
                            TxtID.Text = drSearch1!VoucherID.ToString
                            TxtEntryNo.Text = drSearch1!VoucherCode.ToString
                            TxtTime.Text = drSearch1!DateVoucher.ToString
                            TxtNote.Text = drSearch1!VoucherDetails.ToString
                            ' Rounded here to a whole number, but FillGridAdju then replaces it
                            ' with the detail amount at two decimals, and ShowLines may replace it
                            ' again with the lines' total.
                            TxtNet.Text = Math.Round(Val(drSearch1!VoucherTotal.ToString))
                            DTInvoice.Text = drSearch1!DateGr.ToString
                            TxtSalesmanNo.Text = drSearch1!RefDocNo.ToString
                            DTSalesman.Text = drSearch1!RefDocDate.ToString
                            CmbNameSalesman.SelectedValue = drSearch1!SalesManCode.ToString

                            LblUUID.Text = drSearch1!UUID.ToString
                            TxtCountNo.Text = Val(drSearch1!InvCountType.ToString)

                            If drSearch1!InvoiceTypeTax.ToString = "" Then
                                CmbTypeInvoiceVat.SelectedIndex = 0
                            Else
                                CmbTypeInvoiceVat.SelectedValue = drSearch1!InvoiceTypeTax.ToString
                            End If
                            LblCopyNo.Text = Val(drSearch1!PrintCopyNo.ToString)
                            ' A non-numeric or empty FromAccID becomes 0 through Val.
                            If CmbFund IsNot Nothing Then CmbFund.SelectedValue = CInt(Val(drSearch1!FromAccID.ToString))


                            UserOldNo = drSearch1!UserID.ToString
                            PostGaid(drSearch1!UserID.ToString)
                        End If
                    End Using
                End Using
            End Using
            FillGridAdju()

            SetThisFormPermissions()
            PostDone()
            ' Must run after FillGridAdju, which sets CmbTypeDoc and TxtInvoiceNo from the detail
            ' row; the invoice is looked up by the document type (sales or purchase).
            If CmbTypeDoc.SelectedIndex >= 0 And Val(TxtInvoiceNo.Text) <> 0 Then
                LoadDispayInvoices(TxtInvoiceNo.Text)
            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills the detail controls from the first detail row only; with no rows, all of them keep
    ''' their previous values.
    ''' </summary>
    Private Sub FillGridAdju()
        Dim dt As New DataTable
        Dim str As String
        str = "Select ID, ToAccID, TypeDoc, VoucherAmount,BankID,CheckNo,CheckDate,InvoiceNo,PerTaxExp," & _
            "TaxAmountExp,TaxNo,CostCenterID,ReferenceNo from AllVouchersDetails where VoucherID =@VoucherID"

        Using cn As New SqlConnection(SqlConstring)
            Using ad As New SqlDataAdapter(str, cn)
                ad.SelectCommand.Parameters.AddWithValue("@VoucherID", TxtID.Text)
                dt.Clear()
                ad.Fill(dt)
            End Using
        End Using
        If dt.Rows.Count > 0 Then

            TxtIDDe.Text = dt.Rows(0).Item("ID").ToString
            TxtAccountNo.Text = dt.Rows(0).Item("ToAccID").ToString
            TxtNet.Text = Math.Round(Val(dt.Rows(0).Item("VoucherAmount").ToString), 2)
            TxtNetTax.Text = Math.Round(Val(dt.Rows(0).Item("TaxAmountExp").ToString), 2)
            TxtPerTax.Text = Math.Round(Val(dt.Rows(0).Item("PerTaxExp").ToString), 2)
            TxtInvoiceNo.Text = dt.Rows(0).Item("InvoiceNo").ToString
            ' The tax check box follows the stored tax amount: 5.00 checks it, 0 unchecks it.
            If Val(TxtNetTax.Text) > 0 Then
                ChAddTax.Checked = True
            Else
                ChAddTax.Checked = False
            End If
            ' TypeDoc is stored from 1, so TypeDoc 2 selects index 1; an empty or 0 value gives
            ' -1, which clears the selection and stops the invoice lookup in LoadDispayInvoices.
            CmbTypeDoc.SelectedIndex = Val(dt.Rows(0).Item("TypeDoc").ToString) - 1
            TxtTaxNo.Text = dt.Rows(0).Item("TaxNo").ToString
            TxtRefNo.Text = dt.Rows(0).Item("ReferenceNo").ToString
            CmbCostCenter.SelectedValue = dt.Rows(0).Item("CostCenterID").ToString
            ' Runs last, after TxtAccountNo holds this voucher's account.
            GetBalanceAcc()

        End If
    End Sub
    ''' <summary>
    ''' A receipt's or payment's lines, which may be several (its composite kind): Net then shows
    ''' their total, and Edit, which writes back the one line shown, stays off.
    ''' </summary>
    Private Sub ShowLines()
        Dim dt As New DataTable
        Using ad As New SqlDataAdapter("Select ToAccID as AccID, ToAccount as AccName, VoucherAmount as Amount, VoucherDescriptions as Details from ViewAllVouchers_VouchersDetails where VoucherID=@VoucherID", SqlConstring)
            ' Val turns an empty id into 0.
            ad.SelectCommand.Parameters.AddWithValue("@VoucherID", Val(TxtID.Text))
            ad.Fill(dt)
        End Using
        DGVLines.DataSource = dt
        DGVLines.Columns("Amount").DefaultCellStyle.Format = "0.00"
        ' The total replaces Net only when there are several lines: lines of 100.50 and 49.25 show
        ' 149.75, while a single line keeps the detail amount from FillGridAdju.
        If dt.Rows.Count > 1 Then
            TxtNet.Text = Math.Round(Val(dt.Compute("Sum(Amount)", "").ToString), 2)
            BtnEdit.Enabled = False
        End If
    End Sub
    Sub GetBalanceAcc()
        Try
            ' The mask is cleared first so that a mask set for a previous account does not stay on
            ' this one; it is set again only when GetBalanceAcc returns True for this account and
            ' permission string.
            TxtBalanceFrom.PasswordChar = ChrW(0)
            TxtBalanceFrom.Text = Clsmain.GetDis(Val(Clsmain.GetBalanceCurrent(TxtAccountNo.Text)))
            If Clsmain.GetBalanceAcc(TxtAccountNo.Text, PermissionStringAcc) = True Then
                TxtBalanceFrom.PasswordChar = "*"
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()
    End Sub
    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()
    End Sub
    Private Sub BtnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub
    Private Sub BtnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub


    Private Sub BTNFIRSTRECORD()
        ' Needs at least one entry in LisNo.
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub

    Private Sub BTNPREVIETRECORD()
        ' Moves back only from the second entry onward; on the first entry, or with nothing
        ' selected, the selection stays as it is.
        If LisNo.SelectedIndex > 0 Then LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        ' Reloads even when the selection did not move, so the current voucher is read again.
        GetInvoiceShow()

    End Sub
    Private Sub BTNNEXTRECORD()
        ' Moves forward only while a later entry exists; on the last entry the selection stays
        ' as it is.
        If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        ' As with Previous, the current voucher is reloaded even when the selection stays on the
        ' last entry.
        GetInvoiceShow()

    End Sub

End Class
