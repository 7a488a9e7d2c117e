' A customer lookup dialog. CmbTypeInvoice picks the source: index 0 searches points-card
' customers in CustomersPoints, and index 1 searches ProviderCustomers within the current branch.
' Each edit of the search text reruns FillGridSearch, which builds a parameterized query and binds
' the result to DGVINVOICE. Double-click or Enter copies the selected row's ID and name into
' CustSearchNo and CustSearchName, then closes, so the caller reads them after the dialog returns.
' Repainting grid rows calls ShowBalanceAccount, which loads the current row's balance into
' DataGridView1. The caller must set TypeCus, directly or through GETTypeNO, before Load runs.
Imports System.Data
Imports System.Data.SqlClient
Imports Classes
Public Class FrmSearchCustomerAll

    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Tb and Ad hold the search results, and TbB and AdB hold the balance row; all are reused
    ''' across calls and cleared before each fill.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Dim TbB As New DataSet
    Dim AdB As SqlDataAdapter
    Dim cmdB As SqlCommandBuilder

    ''' <summary>
    ''' These outputs are written only when a row is selected, so closing with Escape leaves them at
    ''' their previous values.
    ''' </summary>
    Public CustSearchName As String = ""
    Public CustSearchNo As String = ""
    ''' <summary>
    ''' TypeCus is assigned to SelectedIndex in Load through implicit conversion, so it must hold
    ''' numeric text such as "0" or "1".
    ''' </summary>
    Public TypeCus As String = 0
    Private Sub FrmSearchCustomerAll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting SelectedIndex here raises SelectedIndexChanged, which relabels the balance
        ' headers, but not SelectionChangeCommitted, so no search runs until Shown.
        CmbTypeInvoice.SelectedIndex = TypeCus
        CmbTypeSearch.SelectedIndex = 0
        ' Both permission strings go into shared variables; PermissionStringAcc is passed to
        ' GetBalanceAcc in ShowBalanceAccount.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        PermissionStringAcc = Clsmain.GetEnter6("UserDataPermission", "PermssisonStringAcc", "UserID", UserLoginID, "BranchID", BranchID)
    End Sub
    ''' <summary>
    ''' Stores the type only; it takes effect only if called before the form loads.
    ''' </summary>
    Public Function GETTypeNO(ByVal TypeR As String)
        TypeCus = TypeR
    End Function

    Private Sub DGVINVOICE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            GetDataSelected()
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Renumbers the Sr column over the whole grid on every add, skipping the new-row placeholder,
    ''' so three data rows read 1, 2, 3.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.IsNewRow = False Then
                    row.Cells("Sr").Value = i
                    i = i + 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Picks a query by source type and reads the key from DGVINVOICE.CurrentRow; with no current
    ''' row, the exception is swallowed and the previous balance stays shown.
    ''' </summary>
    Public Function ShowBalanceAccount()

        Try
            If CmbTypeInvoice.SelectedIndex = 0 Then
                ' AccPeriod shows the localized inactive text when PoCustomerType is 1, otherwise
                ' the active text. MaxBalance is display text built from PoRateCash. The balance
                ' is opening plus movement, for example 100 + (-30) = 70.
                AdB = New SqlClient.SqlDataAdapter("Select " & _
                                                    "PoCustomerCardNo AS CardNoCustomer," & _
                                                    "Case when PoCustomerType=1 then @NoActive else @Active end as AccPeriod," & _
                                                    "N' ' + @DisPer + N' : ' + Cast(PoRateCash as nvarchar(50)) +' % ' as MaxBalance," & _
                                                    "PoOpenBalance+PoMoveBalance as CurrentBalance " & _
                                                    " from CustomersPoints" & _
                                                    " Where PoCustomerNo =@CustomerNo", SqlConstring)
                ' Falls back to an empty string when GetMsg returns Nothing.
                AdB.SelectCommand.Parameters.AddWithValue("@NoActive", If(Clsmain.GetMsg("NoActive"), ""))
                AdB.SelectCommand.Parameters.AddWithValue("@Active", If(Clsmain.GetMsg("Active"), ""))
                AdB.SelectCommand.Parameters.AddWithValue("@DisPer", If(Clsmain.GetMsg("DisPer"), ""))
                AdB.SelectCommand.Parameters.AddWithValue("@CustomerNo", Me.DGVINVOICE.CurrentRow.Cells("ProviderCustomerID").Value)
            Else
                ' When GetBalanceAcc returns True for this account and permission string, the
                ' query leaves out CurrentBalance, so no balance figure comes back.
                If Clsmain.GetBalanceAcc(Me.DGVINVOICE.CurrentRow.Cells("AccID").Value, PermissionStringAcc) Then
                    AdB = New SqlClient.SqlDataAdapter("Select '---' AS CardNoCustomer,AccPeriod,MaxBalance from ViewChartOfAccount where AccID =@AccID and BranchID=@BranchID and FinancialID=@FinancialID", SqlConstring)
                Else
                    ' The balance is the opening net plus the period net, for example
                    ' (500-0)+(200-150) = 550, limited to the current branch and financial period.
                    AdB = New SqlClient.SqlDataAdapter("Select '---' AS CardNoCustomer,AccPeriod,MaxBalance,(StartDebit-StartCredit)+(BalanceDebit-BalanceCredit) as CurrentBalance from ViewChartOfAccount where AccID =@AccID and BranchID=@BranchID and FinancialID=@FinancialID", SqlConstring)
                End If
                AdB.SelectCommand.Parameters.AddWithValue("@AccID", Convert.ToString(Me.DGVINVOICE.CurrentRow.Cells("AccID").Value))
                AdB.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                AdB.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            End If
            cmdB = New SqlCommandBuilder(AdB)
            ' Fill appends rows to an existing table, so clearing first keeps exactly the new
            ' result.
            TbB.Clear()
            AdB.Fill(TbB, "Balance")
            Me.DataGridView1.DataSource = TbB.Tables("Balance")
        Catch ex As Exception
        End Try
    End Function

    Private Sub FillGridSearch()
        Try
            Dim StrSearch As String = ""
            Dim Title As String = ""
            ' For any language value other than these two, Title stays empty and the name column
            ' has no source expression.
            If currentLanguage = "ar-Sa" Then
                Title = "PCName"
            ElseIf currentLanguage = "en-Us" Then
                Title = "PCNameEng"
            End If
            ' Index 1 reads ProviderCustomers rows of this branch with FrmValueCust=0, ordered by
            ' code; any other index reads CustomersPoints rows with a non-empty name.
            If CmbTypeInvoice.SelectedIndex = 1 Then
                ' Indexes 0 to 5 do substring matches, and indexes 6 and 7 need an exact match.
                ' The user text reaches SQL only through @Search, so only fixed fragments are
                ' concatenated.
                If CmbTypeSearch.SelectedIndex = 0 Then
                    StrSearch &= " and (PCName  LIKE N'%' + @Search + N'%' Or PCNameEng  LIKE N'%' + @Search + N'%')"
                ElseIf CmbTypeSearch.SelectedIndex = 1 Then
                    StrSearch &= " and Mobile  LIKE N'%' + @Search + N'%' "
                ElseIf CmbTypeSearch.SelectedIndex = 2 Then
                    StrSearch &= " and PCAddress  LIKE N'%' + @Search + N'%' "
                ElseIf CmbTypeSearch.SelectedIndex = 3 Then
                    StrSearch &= " and BarcodeNo  LIKE N'%' + @Search + N'%'"
                ElseIf CmbTypeSearch.SelectedIndex = 4 Then
                    StrSearch &= " and TaxNo  LIKE N'%' + @Search + N'%' "
                ElseIf CmbTypeSearch.SelectedIndex = 5 Then
                    StrSearch &= " and AccID  LIKE N'%' + @Search + N'%' "
                ElseIf CmbTypeSearch.SelectedIndex = 6 Then
                    StrSearch &= " and ProviderCustomerCode=@Search"
                ElseIf CmbTypeSearch.SelectedIndex = 7 Then
                    StrSearch &= " and IdnitityNo=@Search"
                End If

                ' Both sources are aliased to the same column names, with '' or 0 where a source
                ' lacks a field, so the grid and GetDataSelected work the same for either.
                Ad = New SqlClient.SqlDataAdapter("SELECT ProviderCustomerID," & Title & " as PCName,Mobile,PCAddress,AccID,BarcodeNo as CardNo," & _
                                                  "TaxNo, EMail As Email, IdnitityNo,'' as PCBulidNo,'' as PCExtraNo,'' as PCIDistrict,'' as Zip,0 as CountryID,0 as CityID,0 as TypeIdnitityNo " & _
                                                  "FROM    ProviderCustomers   where  BranchID=@BranchID and  FrmValueCust=0 " & StrSearch & " order by ProviderCustomerCode ", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            Else
                ' This branch has no case for indexes 5 and 6, so those choices add no filter and
                ' list all named points customers.
                If CmbTypeSearch.SelectedIndex = 0 Then
                    StrSearch &= " and PoCustomerName  LIKE N'%' + @Search + N'%'"
                ElseIf CmbTypeSearch.SelectedIndex = 1 Then
                    StrSearch &= " and PoCustomerMobile  LIKE N'%' + @Search + N'%'"
                ElseIf CmbTypeSearch.SelectedIndex = 2 Then
                    StrSearch &= " and PoCustomerAddress  LIKE N'%' + @Search + N'%'"
                ElseIf CmbTypeSearch.SelectedIndex = 3 Then
                    StrSearch &= " and PoCustomerCardNo  LIKE N'%' + @Search + N'%'"
                ElseIf CmbTypeSearch.SelectedIndex = 4 Then
                    StrSearch &= " and TaxNo  LIKE N'%' + @Search + N'%' "
                ElseIf CmbTypeSearch.SelectedIndex = 7 Then
                    StrSearch &= " and NationalIDNo=@Search"
                End If

                Ad = New SqlClient.SqlDataAdapter("SELECT PoCustomerNo as ProviderCustomerID,PoCustomerName as PCName,PoCustomerMobile as Mobile,PoCustomerAddress as PCAddress,0 as AccID," & _
                                     "PoCustomerCardNo as CardNo,TaxNo,PoCustomerEmail As Email,NationalIDNo as IdnitityNo,PCBulidNo,PCExtraNo,PCIDistrict,Zip,CountryID,CityID,TypeIdnitityNo FROM    CustomersPoints   where  PoCustomerName<>''" & StrSearch & "", _
                                     SqlConstring)

            End If
            ' With empty text, LIKE '%' + '' + '%' matches every non-null value, so the first
            ' search on Shown lists everything.
            Ad.SelectCommand.Parameters.AddWithValue("@Search", TxtSearch.Text)

            cmd = New SqlCommandBuilder(Ad)
            Tb.Clear()
            Ad.Fill(Tb, "T")
            DGVINVOICE.DataSource = Tb.Tables("T")
        Catch ex As Exception
            ' On failure, the grid is emptied and the error message is shown.
            Tb.Clear()
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Escape closes the dialog. For every key, the function returns False without calling the base
    ''' implementation.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    Private Sub DGVINVOICE_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Suppressing Enter on key-down stops the grid from moving to the next row, so KeyUp reads the
    ''' row the user highlighted.
    ''' </summary>
    Private Sub DGVINVOICE_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGVINVOICE.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Enter on key-up takes the selection and closes, matching a double-click.
    ''' </summary>
    Private Sub DGVINVOICE_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGVINVOICE.KeyUp
        If e.KeyData = Keys.Enter Then
            GetDataSelected()
            Me.Close()
        End If
    End Sub

    Private Sub GetDataSelected()
        ' Uses SelectedRows rather than CurrentRow, so a selected row is required; otherwise the
        ' outputs are left unchanged.
        If DGVINVOICE.Rows.Count > 0 And DGVINVOICE.SelectedRows.Count > 0 Then
            CustSearchNo = DGVINVOICE.SelectedRows.Item(0).Cells("ProviderCustomerID").Value.ToString
            CustSearchName = DGVINVOICE.SelectedRows.Item(0).Cells("PCName").Value.ToString
        End If
    End Sub

    ''' <summary>
    ''' Switches the input keyboard to match the interface language while typing a search.
    ''' </summary>
    Private Sub TxtSearch_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Enter in the search box moves focus to the grid; a second Enter there then selects and
    ''' closes.
    ''' </summary>
    Private Sub TxtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSearch.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                DGVINVOICE.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Every keystroke reruns the database search.
    ''' </summary>
    Private Sub TxtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearch.TextChanged
        FillGridSearch()
    End Sub

    ''' <summary>
    ''' The balance columns mean different things per source (subscription status and type versus
    ''' debt limit and payment days), so the headers are relabeled for the current language.
    ''' </summary>
    Private Sub CmbTypeInvoice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTypeInvoice.SelectedIndexChanged
        If currentLanguage = "ar-Sa" Then
            If CmbTypeInvoice.SelectedIndex = 0 Then
                Me.DataGridView1.Columns("MaxBalance").HeaderText = "حالة الاشتراك"
                Me.DataGridView1.Columns("AccPeriod").HeaderText = "نوع الاشتراك"
            Else
                Me.DataGridView1.Columns("MaxBalance").HeaderText = "حد المديونية"
                Me.DataGridView1.Columns("AccPeriod").HeaderText = "فترة السداد / يوم"
            End If
            Me.DataGridView1.Columns("CurrentBalance").HeaderText = "الرصيد الحالي"
        ElseIf currentLanguage = "en-Us" Then
            If CmbTypeInvoice.SelectedIndex = 0 Then
                Me.DataGridView1.Columns("MaxBalance").HeaderText = "Subscribe Stats"
                Me.DataGridView1.Columns("AccPeriod").HeaderText = "Subscribe Type"
            Else
                Me.DataGridView1.Columns("MaxBalance").HeaderText = "Debt Limit"
                Me.DataGridView1.Columns("AccPeriod").HeaderText = "Payment Period / Day"
            End If
            Me.DataGridView1.Columns("CurrentBalance").HeaderText = "Current Balance"
        End If
    End Sub

    ''' <summary>
    ''' Only user-committed changes rerun the search, so the programmatic change in Load does not
    ''' query twice.
    ''' </summary>
    Private Sub CmbTypeInvoice_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTypeInvoice.SelectionChangeCommitted
        FillGridSearch()
    End Sub

    Private Sub CmbTypeSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbTypeSearch.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TxtSearch.Focus()
        End Select
    End Sub

    Private Sub CmbTypeSearch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTypeSearch.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' The first search runs after the form is visible, with focus already in the search box.
    ''' </summary>
    Private Sub FrmSearchCustomerAll_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        TxtSearch.Focus()
        FillGridSearch()
    End Sub

    Private Sub DGVINVOICE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub CmbTypeSearch_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTypeSearch.SelectionChangeCommitted
        TxtSearch.Focus()
    End Sub

    ''' <summary>
    ''' RowPostPaint fires once per painted row, and each call queries for CurrentRow rather than
    ''' the painted row. This keeps DataGridView1 in step with the current row, at the cost of one
    ''' query per painted row.
    ''' </summary>
    Private Sub DGVINVOICE_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DGVINVOICE.RowPostPaint
        ShowBalanceAccount()
    End Sub
End Class
