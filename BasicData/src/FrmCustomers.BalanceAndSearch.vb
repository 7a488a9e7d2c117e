' Maintains the customer form. It loads a customer's ledger totals and saved profile by account
' number, fills the incremental search list, and builds the print queries for the customer list
' and for a single customer card. It also filters keystrokes in code-like fields and opens related
' dialogs and MDI child forms. Picking an account in BtnBrowse_Click runs ShowData and then
' ShowDataReady, so names and tax number from TreeAccount are overwritten by the ProviderCustomers
' record when one exists. Each database method opens its own SqlConnection for one reader. Option
' Compare Text makes string comparisons such as currentLanguage = "ar-Sa" ignore case.
Option Compare Text
Imports Classes
Imports System.Data.SqlClient
Partial Public Class FrmCustomers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Totals the AccountBalance rows for the account in TxtAccountNo, restricted to the current
    ''' BranchID and FinancialID, and shows them rounded to two places. Opening balance is the sum
    ''' of StartDebit minus StartCredit, and the current balance adds debits and subtracts credits.
    ''' For example, StartDebit 500, StartCredit 100, BalanceDebit 300 and BalanceCredit 50 give an
    ''' opening 400 and a current 650.
    ''' </summary>
    Public Function ShowDataBalance()

        Dim ConnectionSave As SqlConnection = Nothing
        Try
            ConnectionSave = New SqlConnection
            ConnectionSave.ConnectionString = SqlConstring

            Dim SQLCommand As SqlCommand
            SQLCommand = New SqlCommand
            SQLCommand.Connection = ConnectionSave
            ConnectionSave.Open()

            ' The aggregates have no GROUP BY, so the query yields one row even when no balance
            ' rows match, and isnull turns those empty sums into 0. MaxBalance and AccPeriod come
            ' from TreeAccount subqueries, which ignore branch and financial year.
            SQLCommand.CommandText = "Select isnull(Sum(StartDebit-StartCredit),0) AS StartBalance,isnull(Sum(BalanceDebit),0) as BalanceDebit, isnull(Sum(BalanceCredit),0) as BalanceCredit,isnull(Sum(StartDebit-StartCredit+BalanceDebit-BalanceCredit),0) as CurrentBalance," &
             " (Select isnull(Max(MaxBalance),0) from TreeAccount where AccID =@AccID) as MaxBalance,(Select isnull(Max(AccPeriod),0) from TreeAccount where AccID =@AccID) as AccPeriod" &
             " from AccountBalance where AccID =@AccID and BranchID=" & BranchID & " and FinancialID=" & FinancialID & ""
            ' The account number is sent as the string in the text box. TxtAccountNo only accepts
            ' Backspace from the keyboard, so its value comes from the tree dialog or from
            ' ShowDataReady.
            SQLCommand.Parameters.AddWithValue("@AccID", TxtAccountNo.Text)
            Dim SQLReader As SqlDataReader = SQLCommand.ExecuteReader

            If SQLReader.Read = True Then

                ' Math.Round uses banker's rounding at midpoints, so 0.125 shows as 0.12, not
                ' 0.13.
                TxtOpenBal.Text = Math.Round(Val(SQLReader("StartBalance")), 2)
                TxtDebitBal.Text = Math.Round(Val(SQLReader("BalanceDebit")), 2)
                TxtCreditBal.Text = Math.Round(Val(SQLReader("BalanceCredit")), 2)
                TxtCurBal.Text = Math.Round(Val(SQLReader("CurrentBalance")), 2)
                LblMaxDebit.Text = Math.Round(Val(SQLReader("MaxBalance")), 2)
                ' The period is shown as a whole value without rounding, unlike the money fields
                ' above.
                lblDayNo.Text = Val(SQLReader("AccPeriod"))
            Else

                TxtOpenBal.Text = 0
                TxtDebitBal.Text = 0
                TxtCreditBal.Text = 0
                TxtCurBal.Text = 0
                LblMaxDebit.Text = 0
                lblDayNo.Text = 0
            End If
            SQLReader.Close()
            ConnectionSave.Close()

        Catch ex As Exception

        Finally
            ' Closing an already closed SqlConnection does nothing, so this Close is harmless
            ' after the one inside Try. It still closes the connection when an exception skips
            ' that earlier Close.
            If ConnectionSave IsNot Nothing Then ConnectionSave.Close()
        End Try

    End Function
    ''' <summary>
    ''' Loads the saved customer profile for an account number, limited to rows with FrmValueCust=0.
    ''' When no row matches, every control keeps its current value, such as the names ShowData just
    ''' put in.
    ''' </summary>
    Public Function ShowDataReady(ByVal AccIDR As String)
        Dim ConnectionSave As SqlConnection = Nothing
        Try

            ConnectionSave = New SqlConnection
            ConnectionSave.ConnectionString = SqlConstring

            Dim SQLCommand As SqlCommand
            SQLCommand = New SqlCommand
            SQLCommand.Connection = ConnectionSave
            ConnectionSave.Open()

            SQLCommand.CommandText = "Select * from ProviderCustomers where AccID =@AccID And FrmValueCust=0"
            SQLCommand.Parameters.AddWithValue("@AccID", AccIDR)
            Dim SQLReader As SqlDataReader = SQLCommand.ExecuteReader

            If (SQLReader.Read = True) Then

                ' Fields are assigned in order. A conversion error further down ends the method
                ' with the earlier controls already filled and the later ones unchanged.
                TxtCustomerNameArb.Text = SQLReader("PCName").ToString
                TxtCustomerNameEng.Text = SQLReader("PCNameEng").ToString
                TxtCustomerContactArb.Text = SQLReader("PCPerson").ToString
                TxtCustomerAddressArb.Text = SQLReader("PCAddress").ToString
                TxtFax.Text = SQLReader("Fax").ToString
                TxtAccountNo.Text = SQLReader("AccID").ToString
                TxtMobile.Text = SQLReader("Mobile").ToString
                TxtEmail.Text = SQLReader("EMail").ToString
                TxtZip.Text = SQLReader("Zip").ToString
                TxtPOBox.Text = SQLReader("PBox").ToString
                TxtPhone.Text = SQLReader("Phone").ToString
                TxtDiscountCash.Text = Val(SQLReader("DiscountPriceValue").ToString)
                TxtNotes.Text = SQLReader("Notes1").ToString
                TxtBarcodeNo.Text = SQLReader("BarcodeNo").ToString
                ' The country is selected and FillCity runs before CityID is applied. This is the
                ' same order used by CmbCountry_SelectionChangeCommitted and BtnCountry_Click.
                CmbCountry.SelectedValue = SQLReader("CountryID").ToString
                FillCity()
                CmbCity.SelectedValue = SQLReader("CityID").ToString
                ' The stored DiscountPriceType text is converted implicitly and used directly as a
                ' list position, not looked up as a value.
                CmbPrice.SelectedIndex = SQLReader("DiscountPriceType").ToString
                TxtTaxNo.Text = SQLReader("TaxNo").ToString
                ' CBool on the text accepts "True"/"False" and numeric strings, where "0" is False
                ' and any other number is True. An empty string from a NULL column throws, which
                ' stops the remaining assignments.
                ChAddTax.Checked = CBool(SQLReader("Taxable").ToString)
                CmbType.SelectedIndex = Val(SQLReader("PCType").ToString)
                CmbCustomerGroup.SelectedValue = Val(SQLReader("GroupNo").ToString)
                TxtIdnitityNo.Text = SQLReader("IdnitityNo").ToString
                CmbTypeDif.SelectedValue = SQLReader("TypeIdnitityNo").ToString
                TxtBulidNo.Text = SQLReader("PCBulidNo").ToString
                TxtSubNo.Text = SQLReader("PCExtraNo").ToString
                TxtGroupVatNo.Text = SQLReader("PCGroupVATNo").ToString
                TxtDist.Text = SQLReader("PCIDistrict").ToString
                CmbSpecialOffers.SelectedIndex = Val(SQLReader("SpecialOffersID").ToString)
                ' A false PcStatus selects the second status item and a true one selects the
                ' first.
                If CBool(SQLReader("PcStatus").ToString) = False Then
                    CmbStats.SelectedIndex = 1
                Else
                    CmbStats.SelectedIndex = 0
                End If


            End If
            SQLReader.Close()
            ConnectionSave.Close()
        Catch ex As Exception

        Finally
            If ConnectionSave IsNot Nothing Then ConnectionSave.Close()
        End Try
    End Function
    ''' <summary>
    ''' Each keystroke reruns the search into LisBSearch. CmbSearch picks the matched column: 0 is
    ''' the customer code, 1 the name, 2 TaxNo, 3 Phone, 4 PCPerson, 5 Notes1 and 6 the salesman
    ''' name. The displayed name column follows the UI language. For positions 0–5, a language other
    ''' than ar-Sa or en-Us runs no search.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged
        If CmbSearch.SelectedIndex = 0 Then
            If currentLanguage = "ar-Sa" Then
                Clsmain.SearchTabNo10("ProviderCustomers", "PCName", "ProviderCustomerID", "ProviderCustomerCode", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
            ElseIf currentLanguage = "en-Us" Then
                Clsmain.SearchTabNo10("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "ProviderCustomerCode", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
            End If
        ElseIf CmbSearch.SelectedIndex = 1 Then
            If currentLanguage = "ar-Sa" Then
                Clsmain.SearchTabNo10("ProviderCustomers", "PCName", "ProviderCustomerID", "PCName", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
            ElseIf currentLanguage = "en-Us" Then
                Clsmain.SearchTabNo10("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "PCNameEng", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
            End If
        ElseIf CmbSearch.SelectedIndex = 2 Then
            If currentLanguage = "ar-Sa" Then
                Clsmain.SearchTabNo10("ProviderCustomers", "PCName", "ProviderCustomerID", "TaxNo", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
            ElseIf currentLanguage = "en-Us" Then
                Clsmain.SearchTabNo10("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "TaxNo", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
            End If
        ElseIf CmbSearch.SelectedIndex = 3 Then
            If currentLanguage = "ar-Sa" Then
                Clsmain.SearchTabNo10("ProviderCustomers", "PCName", "ProviderCustomerID", "Phone", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
            ElseIf currentLanguage = "en-Us" Then
                Clsmain.SearchTabNo10("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "Phone", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
            End If

        ElseIf CmbSearch.SelectedIndex = 4 Then
            If currentLanguage = "ar-Sa" Then
                Clsmain.SearchTabNo10("ProviderCustomers", "PCName", "ProviderCustomerID", "PCPerson", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
            ElseIf currentLanguage = "en-Us" Then
                Clsmain.SearchTabNo10("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "PCPerson", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
            End If
        ElseIf CmbSearch.SelectedIndex = 5 Then
            If currentLanguage = "ar-Sa" Then
                Clsmain.SearchTabNo10("ProviderCustomers", "PCName", "ProviderCustomerID", "Notes1", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
            ElseIf currentLanguage = "en-Us" Then
                Clsmain.SearchTabNo10("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "Notes1", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
            End If
        ElseIf CmbSearch.SelectedIndex = 6 Then
            ' The salesman search always displays the Arabic name column, whatever the UI
            ' language.
            Clsmain.SearchCustomerSalesman("ProviderCustomers", "PCName", "ProviderCustomerID", "SalName", TxtSearch.Text, "FrmValueCust", 0, LisBSearch, "BranchID", BranchID, CmbStatsCu.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' The tree dialog reports the chosen account through AccNoR, and the text "0" is treated as no
    ''' choice. ShowData runs before ShowDataReady so that a saved customer profile overrides the
    ''' account's own names.
    ''' </summary>
    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click

        Dim frmtree As New Accounting.FrmTreeAccount
        frmtree.ShowDialog()
        TxtAccountNo.Text = frmtree.AccNoR
        If TxtAccountNo.Text.ToString <> "0" Then
            ShowData(TxtAccountNo.Text)
            ShowDataReady(TxtAccountNo.Text)
            TxtCustomerNameArb.Focus()

        End If
        frmtree.AccNoR = 0
    End Sub
    ''' <summary>
    ''' Copies the account's Arabic name, English name and tax number from TreeAccount into the
    ''' form. If the account is not found, those fields stay as they were.
    ''' </summary>
    Public Function ShowData(ByVal AccIDR As String)
        Try
            Dim ConnectionSave As SqlConnection
            ConnectionSave = New SqlConnection
            ConnectionSave.ConnectionString = SqlConstring

            Dim SQLCommand As SqlCommand
            SQLCommand = New SqlCommand
            SQLCommand.Connection = ConnectionSave
            ConnectionSave.Open()

            SQLCommand.CommandText = "Select AccName,AccNameEng,TaxNo" &
            " from TreeAccount where AccID =@AccID"
            SQLCommand.Parameters.AddWithValue("@AccID", AccIDR)
            Dim SQLReader As SqlDataReader = SQLCommand.ExecuteReader

            If SQLReader.Read = True Then
                TxtCustomerNameArb.Text = SQLReader("AccName").ToString
                TxtCustomerNameEng.Text = SQLReader("AccNameEng").ToString
                TxtTaxNo.Text = SQLReader("TaxNo").ToString
            End If
            SQLReader.Close()
            ConnectionSave.Close()

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Shared by several code-like text boxes. It lets through Enter (13), NUL (0), Backspace (8)
    ''' and characters that IsNumeric accepts, such as 0–9. Any other key is discarded by setting
    ''' Handled.
    ''' </summary>
    Private Sub TxtCustomerNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCustomerNo.KeyPress, TxtMobile.KeyPress, TxtPhone.KeyPress, TxtFax.KeyPress, TxtBarcodeNo.KeyPress, TxtTaxNo.KeyPress, TxtIdnitityNo.KeyPress, TxtGroupVatNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only for a choice made by the user. A SelectedValue set from
    ''' code, as in ShowDataReady, does not raise it, which is why that path calls FillCity itself.
    ''' </summary>
    Private Sub CmbCountry_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbCountry.SelectionChangeCommitted
        FillCity()
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()

    End Sub

    ''' <summary>
    ''' Builds the customer list report query from the current search settings. It picks the Arabic
    ''' or English report file from the UI language and opens the report viewer.
    ''' </summary>
    Sub BTNPRINTED()
        Try

            Dim StrSql As String = ""
            Dim DsReport As New Reports.DSReport
            ' An empty search box prints every customer of the branch. Otherwise the text is a
            ' prefix match (trailing %) on the column that CmbSearch picks, as in the search list.
            If TxtSearch.Text = "" Then
                StrSql = "Select * from ViewPrintCustomerProvider where BranchID=" & BranchID & " and FrmValueCust=0"

            Else
                If CmbSearch.SelectedIndex = 0 Then
                    ' Single quotes in the search text are doubled so they stay inside the N'...'
                    ' Unicode literal. The trailing % makes the match a prefix match.
                    StrSql = "Select * from ViewPrintCustomerProvider where BranchID=" & BranchID & " and FrmValueCust=0 and ProviderCustomerCode" & " " & " like " & "N" & "'" & TxtSearch.Text.Replace("'", "''") & "%" & "'"
                ElseIf CmbSearch.SelectedIndex = 1 Then
                    If currentLanguage = "ar-Sa" Then
                        StrSql = "Select * from ViewPrintCustomerProvider where BranchID=" & BranchID & " and FrmValueCust=0 and PCName" & " " & " like " & "N" & "'" & TxtSearch.Text.Replace("'", "''") & "%" & "'"
                    ElseIf currentLanguage = "en-Us" Then
                        StrSql = "Select * from ViewPrintCustomerProvider where BranchID=" & BranchID & " and FrmValueCust=0 and PCNameEng" & " " & " like " & "N" & "'" & TxtSearch.Text.Replace("'", "''") & "%" & "'"
                    End If
                ElseIf CmbSearch.SelectedIndex >= 2 AndAlso CmbSearch.SelectedIndex <= 6 Then
                    ' The array maps search positions 2 to 6 onto columns by subtracting 2. For
                    ' example, position 4 gives index 2, which is PCPerson. The same order is used
                    ' by the search list in TxtSearch_TextChanged.
                    StrSql = "Select * from ViewPrintCustomerProvider where BranchID=" & BranchID & " and FrmValueCust=0 and " & {"TaxNo", "Phone", "PCPerson", "Notes1", "SalName"}(CmbSearch.SelectedIndex - 2) & " like N'" & TxtSearch.Text.Replace("'", "''") & "%'"
                End If
            End If
            ' If the language is neither ar-Sa nor en-Us, FileReport stays empty. Position 1 then
            ' also leaves StrSql empty.
            Dim FileReport As String = ""
            If currentLanguage = "ar-Sa" Then
                FileReport = Application.StartupPath & "\Customers.rpt"
            ElseIf currentLanguage = "en-Us" Then
                FileReport = Application.StartupPath & "\CustomersEng.rpt"
            End If

            Dim ObjClsReport As New Reports.ClsReport
            ' The query, dataset, report file and table name are handed over before FrmMainReport
            ' is created and shown.
            ObjClsReport.SetvaluesForReport(StrSql, DsReport, FileReport, "ViewPrintCustomerProvider")

            Dim FrmObj As New Reports.FrmMainReport
            FrmObj.Show()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Prints a card for the single customer whose code is in TxtCustomerNo, and does nothing when
    ''' that box is empty. The company's Arabic name is embedded as a quoted literal column named
    ''' Notes2, with its quotes doubled. CLng(Val(...)) keeps only the leading number, so "12ab"
    ''' becomes 12.
    ''' </summary>
    Sub BTNPRINTEDCARD()
        Try
            Dim StrSql As String = ""
            Dim DsReport As New Reports.DSReport
            If TxtCustomerNo.Text <> "" Then
                StrSql = "Select ProviderCustomerCode,PCName,AccID,BarcodeNo,N'" & Clsmain.GetEnter2("CompanyInformation", "CINameArb").ToString.Replace("'", "''") & "' as Notes2 from ViewPrintCustomerProvider where BranchID=" & BranchID & " and FrmValueCust=0 and ProviderCustomerCode=" & CLng(Val(TxtCustomerNo.Text)) & ""

            Else
                Exit Sub
            End If
            Dim FileReport As String = ""
            FileReport = Application.StartupPath & "\CustomersCard.rpt"

            Dim ObjClsReport As New Reports.ClsReport
            ObjClsReport.SetvaluesForReport(StrSql, DsReport, FileReport, "ViewPrintCustomerProvider")

            Dim FrmObj As New Reports.FrmMainReport
            FrmObj.Show()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Only Backspace is accepted, so users can clear the account number but cannot type one.
    ''' </summary>
    Private Sub TxtAccountNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAccountNo.KeyPress

        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

    Private Sub TxtAccountNo_TextChanged(sender As Object, e As EventArgs) Handles TxtAccountNo.TextChanged

    End Sub

    ''' <summary>
    ''' Releasing the Ctrl key reloads the salesman list for the current branch and reselects the
    ''' previous salesman by ID. CInt of an empty selection gives 0. On Error Resume Next lets each
    ''' later step run even if an earlier one fails.
    ''' </summary>
    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim ID As Integer = CInt(CmbNameSalesman.SelectedValue)
                Dim strselect As String = ""
                Dim ds As New DataSet
                strselect = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
                Clsmain.filldataset(CmbNameSalesman, ds, strselect, "2")
                CmbNameSalesman.SelectedValue = ID
        End Select
    End Sub

    Private Sub CmbNameSalesman_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameSalesman.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' After the countries dialog closes, the country list is refilled before the returned COID is
    ''' selected, so a newly added country can be found. Cities are refilled afterwards for
    ''' whichever country is now selected.
    ''' </summary>
    Private Sub BtnCountry_Click(sender As Object, e As EventArgs) Handles BtnCountry.Click
        Dim FrmOBj As New FrmCountries
        FrmOBj.ShowDialog()
        FillCountry()
        If FrmOBj.COID <> "" Then CmbCountry.SelectedValue = FrmOBj.COID
        FillCity()
    End Sub

    ''' <summary>
    ''' The city list is refilled before the returned CIID is selected, for the same reason as the
    ''' country button.
    ''' </summary>
    Private Sub BtnCity_Click(sender As Object, e As EventArgs) Handles BtnCity.Click
        Dim FrmOBj As New FrmCitys
        FrmOBj.ShowDialog()
        FillCity()
        If FrmOBj.CIID <> "" Then CmbCity.SelectedValue = FrmOBj.CIID
    End Sub

    ''' <summary>
    ''' Opens the account statement for this customer's account and branch as a sibling MDI child,
    ''' with CoID fixed at 0.
    ''' </summary>
    Private Sub BtnReportStatment_Click(sender As Object, e As EventArgs) Handles BtnReportStatment.Click
        Dim FrmOBj As New Accounting.FrmReportOfStatmentAccount
        FrmOBj.AccNID = TxtAccountNo.Text
        FrmOBj.BrID = BranchID
        FrmOBj.CoID = 0
        FrmOBj.MdiParent = Me.MdiParent
        FrmOBj.Show()
    End Sub

    Private Sub BtnReportOpeningBalance_Click(sender As Object, e As EventArgs) Handles BtnReportOpeningBalance.Click
        Dim FrmObj As New Accounting.FrmOpeningBalance
        FrmObj.AccRID = Me.TxtAccountNo.Text
        FrmObj.MdiParent = Me.MdiParent
        FrmObj.Show()
    End Sub

    ''' <summary>
    ''' Unlike the accounting buttons, which pass the account number, this one and the purchases
    ''' movement button pass TxtCustomerID.
    ''' </summary>
    Private Sub BtnPurchasesPriceItems_Click(sender As Object, e As EventArgs) Handles BtnPurchasesPriceItems.Click
        Dim FrmObj As New PointOfSales.FrmPriceSalesItems
        FrmObj.Account(Me.TxtCustomerID.Text)
        FrmObj.MdiParent = Me.MdiParent
        FrmObj.Show()
    End Sub

    Private Sub BtnReportPurchasesMovement_Click(sender As Object, e As EventArgs) Handles BtnReportPurchasesMovement.Click
        Dim FrmObj As New PointOfSales.FrmMovementsSalesInvoice

        FrmObj.Account(Me.TxtCustomerID.Text)
        FrmObj.MdiParent = Me.MdiParent
        FrmObj.Show()
    End Sub

    ''' <summary>
    ''' When CustomerID is set as the form appears, that customer is selected in the search list.
    ''' </summary>
    Private Sub FrmCustomers_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If CustomerID <> "" Then
            LisBSearch.SelectedValue = CustomerID
        End If
    End Sub

    Private Sub BtnDebitLimieCustomer_Click(sender As Object, e As EventArgs) Handles BtnDebitLimieCustomer.Click

        Dim FrmObj As New Accounting.FrmDebitLimit
        FrmObj.TypeAccNo = TxtAccountNo.Text
        FrmObj.TypeAccID = 0
        FrmObj.MdiParent = Me.MdiParent
        FrmObj.Show()
    End Sub

    Private Sub TxtCustomerNameArb_GotFocus(sender As Object, e As EventArgs) Handles TxtCustomerNameArb.GotFocus
        Clsmain.SetKeyboardLanguage("AR")
    End Sub

    Private Sub TxtCustomerNameEng_GotFocus(sender As Object, e As EventArgs) Handles TxtCustomerNameEng.GotFocus
        Clsmain.SetKeyboardLanguage("EN")
    End Sub

    ''' <summary>
    ''' CustomerID holds this customer's id only while the branches dialog is open. It is cleared
    ''' afterwards, so FrmCustomers_Shown, which selects any non-empty CustomerID, finds it empty.
    ''' The branch list is then refilled to show changes made in the dialog.
    ''' </summary>
    Private Sub BtnBranchCustomer_Click(sender As Object, e As EventArgs) Handles BtnBranchCustomer.Click
        CustomerID = TxtCustomerID.Text
        Dim frm As New FrmCustomersBranches
        frm.ShowDialog()
        CustomerID = ""
        FillBranchCustomer()
    End Sub

    ''' <summary>
    ''' Releasing Ctrl reloads the customer groups, which are the MainData rows with MFrmValue=7,
    ''' and restores the previously selected group.
    ''' </summary>
    Private Sub CmbCustomerGroup_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCustomerGroup.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim ID As Integer = CInt(CmbCustomerGroup.SelectedValue)
                Dim strselect As String = ""
                Dim ds As New DataSet
                strselect = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=7"

                Clsmain.filldataset(CmbCustomerGroup, ds, strselect, "2")
                CmbCustomerGroup.SelectedValue = ID
        End Select
    End Sub

    Private Sub CmbCustomerGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCustomerGroup.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Accepts digits, the decimal point (46) and Backspace (8). Several points can still be typed,
    ''' so the Leave handler reads the value with Val.
    ''' </summary>
    Private Sub TxtDiscountCash_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDiscountCash.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then

        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Caps the discount at 100, so "150" becomes "100". Val stops at the first character it cannot
    ''' read, so "1.2.3" counts as 1.2 and is kept unchanged.
    ''' </summary>
    Private Sub TxtDiscountCash_Leave(sender As Object, e As EventArgs) Handles TxtDiscountCash.Leave
        If Val(TxtDiscountCash.Text) > 100 Then
            TxtDiscountCash.Text = 100
        End If
    End Sub

    Private Sub BtnPrintCard_Click(sender As Object, e As EventArgs) Handles BtnPrintCard.Click
        BTNPRINTEDCARD()
    End Sub

    Private Sub BtnArchive_Click(sender As Object, e As EventArgs) Handles BtnArchive.Click
        BTNARCHIVERECORED()
    End Sub
    ''' <summary>
    ''' Opens the scanned-document dialog for the customer code in TxtCustomerNo, passing FrmR = 8.
    ''' An empty customer code opens nothing.
    ''' </summary>
    Sub BTNARCHIVERECORED()
        If (TxtCustomerNo.Text <> "") Then
            Dim FrmObj As New FrmScanerDoc
            FrmObj.DocNoR = TxtCustomerNo.Text
            FrmObj.FrmR = 8
            FrmObj.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same tree dialog as BtnBrowse_Click, treating an AccNoR of "0" as no selection. Any
    ''' other account is passed to FillDataAccounts.
    ''' </summary>
    Private Sub BtnAddMultAcc_Click(sender As Object, e As EventArgs) Handles BtnAddMultAcc.Click
        Dim FrmObj As New Accounting.FrmTreeAccount
        FrmObj.ShowDialog()
        If FrmObj.AccNoR <> "0" Then
            FillDataAccounts(FrmObj.AccNoR)
        End If
        FrmObj.AccNoR = 0
    End Sub
End Class
