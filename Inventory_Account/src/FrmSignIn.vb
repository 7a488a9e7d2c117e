Imports System.Data.SqlClient

''' <summary>
''' The sign-in the start shows before MainMDI: the user (number or name) and the password as FilesManager's
''' user screen stores it (ClsEncr_Descr.Encrypt), the branch (the user's branches in UserDataPermission, every
''' branch for the administrator, TypeUser 0) and the financial year (those not archived, the one holding today
''' first). Signing in sets the session (UserLoginID, BranchID, FinancialID) in Classes and in the point of sale's
''' copy and closes with OK; Cancel closes with Cancel.
''' </summary>
Public Class FrmSignIn
    Dim Clsmain As New ClsClasses

    Private Sub FrmSignIn_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            CmbFinancialYear.DisplayMember = "FinancialName"
            CmbFinancialYear.ValueMember = "FinancialID"
            CmbFinancialYear.DataSource = ClsClasses.ReadTable("Select FinancialID, FinancialName From FinancialYear Where isnull(Archive,0)=0 Order By Case When @p0 Between BeginingFYGr And EndingFYGr Then 0 Else 1 End, FinancialID", Format(Now, "yyyy/MM/dd"))
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>The user's branches, listed again as the user is typed.</summary>
    Private Sub TxtUserName_TextChanged(sender As Object, e As EventArgs) Handles TxtUserName.TextChanged
        Try
            Dim NameCol As String = If(currentLanguage = "ar-Sa", "BWBrWaName", "BWBrWaNameEng")
            Dim User As DataRow = FindUser()
            Dim Branches As New DataTable
            If User IsNot Nothing AndAlso Val(User("TypeUser").ToString) = 0 Then
                Branches = ClsClasses.ReadTable("Select BWCode, " & NameCol & " As BName From BranchsAndWarehouse Where BWType=0 Order By BWCode")
            ElseIf User IsNot Nothing Then
                Branches = ClsClasses.ReadTable("Select BWCode, " & NameCol & " As BName From BranchsAndWarehouse Where BWType=0 And BWCode In (Select BranchID From UserDataPermission Where UserID=@p0) Order By BWCode", User("UserID"))
            End If
            CmbBranch.DisplayMember = "BName"
            CmbBranch.ValueMember = "BWCode"
            CmbBranch.DataSource = Branches
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BtnSignIn_Click(sender As Object, e As EventArgs) Handles BtnSignIn.Click
        Try
            Dim User As DataRow = FindUser()
            If User Is Nothing OrElse ClsEncr_Descr.Encrypt(TxtPassword.Text) <> User("UserPassword").ToString Then
                MessageBox.Show(Clsmain.GetMsg("UserPassWrongN"), Clsmain.GetMsg("HeaderRepN"))
                TxtPassword.Focus()
                TxtPassword.SelectAll()
                Exit Sub
            End If
            If Not IsDBNull(User("NoActive")) AndAlso CBool(User("NoActive")) Then
                MessageBox.Show(Clsmain.GetMsg("UserNoActiveN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            End If
            If CmbBranch.SelectedValue Is Nothing Then
                MessageBox.Show(Clsmain.GetMsg("SelectBranch"), Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            End If
            If CmbFinancialYear.SelectedValue Is Nothing Then
                MessageBox.Show(Clsmain.GetMsg("SelectYearN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            End If
            UserLoginID = User("UserID").ToString
            BranchID = CmbBranch.SelectedValue.ToString
            FinancialID = CmbFinancialYear.SelectedValue.ToString
            PointOfSales.UserLoginID = UserLoginID : PointOfSales.BranchID = BranchID
            PointOfSales.FinancialID = FinancialID : PointOfSales.UserNameEnter = User("UserName").ToString
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>The UsersData row of the user typed, by number or by name; Nothing when there is none.</summary>
    Private Function FindUser() As DataRow
        Dim Typed As String = TxtUserName.Text.Trim
        If Typed = "" Then Return Nothing
        Dim Tb As DataTable = ClsClasses.ReadTable("Select UserID, UserName, UserPassword, NoActive, TypeUser From UsersData Where UserName=@p0 Or UserID=@p1", Typed, If(IsNumeric(Typed), Val(Typed), -1))
        Return If(Tb.Rows.Count = 0, Nothing, Tb.Rows(0))
    End Function
End Class
