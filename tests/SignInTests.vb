Imports Inventory_Account
Imports Xunit

''' <summary>Answers the start's sign-in (FrmSignIn) as the seed's user, admin with its empty password, branch 1 and
''' the first year listed, whenever it shows; for the tests that start the program (ModMain.Main).</summary>
Public Module SignInAtStart
    Public Function Answer() As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f As FrmSignIn = Application.OpenForms.OfType(Of FrmSignIn)().FirstOrDefault()
                               If f Is Nothing OrElse Not f.Visible Then Exit Sub
                               f.TxtUserName.Text = "admin"
                               f.TxtPassword.Text = ""
                               f.CmbBranch.SelectedValue = 1
                               f.BtnSignIn.PerformClick()
                           End Sub
        t.Start()
        Return t
    End Function
End Module

Public Class SignInTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>The start shows the sign-in: a wrong password is refused and the dialog stays; admin with its empty
    ''' password, branch 1 and year 2026 sets the session and MainMDI shows the user and the branch; Log out shows the
    ''' sign-in again, and Cancel there ends the program.</summary>
    <Fact>
    Public Sub TheStartSignsTheUserIn()
        Classes.UserLoginID = "0" : Classes.BranchID = "0" : Classes.FinancialID = "0"
        Dim signIns As Integer = 0
        Dim years As String = "", branches As String = "", status As String = ""
        Dim stage As Integer = 0
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Dim f As FrmSignIn = Application.OpenForms.OfType(Of FrmSignIn)().FirstOrDefault()
                               Dim m As MainMDI = Application.OpenForms.OfType(Of MainMDI)().FirstOrDefault()
                               If stage = 0 AndAlso f IsNot Nothing AndAlso f.Visible Then
                                   signIns += 1
                                   f.TxtUserName.Text = "admin"
                                   f.TxtPassword.Text = "wrong"
                                   f.BtnSignIn.PerformClick()
                                   stage = If(f.Visible, 1, -1)
                               ElseIf stage = 1 AndAlso f IsNot Nothing AndAlso f.Visible Then
                                   years = f.CmbFinancialYear.Text
                                   branches = String.Join(",", f.CmbBranch.Items.Cast(Of DataRowView)().Select(Function(r) r("BWCode").ToString))
                                   f.TxtPassword.Text = ""
                                   f.BtnSignIn.PerformClick()
                                   stage = 2
                               ElseIf stage = 2 AndAlso m IsNot Nothing AndAlso m.Visible Then
                                   status = m.TsUserNameR.Text & "|" & m.TsBranchNameR.Text
                                   m.FrmLogoutUser.PerformClick()
                                   stage = 3
                               ElseIf stage = 3 AndAlso f IsNot Nothing AndAlso f.Visible Then
                                   signIns += 1
                                   f.BtnCancel.PerformClick()
                                   stage = 4
                               ElseIf stage <> 2 AndAlso m IsNot Nothing AndAlso m.Visible Then
                                   ' MainMDI without the sign-in's steps before it: closed, so the start ends and the test fails.
                                   m.Close()
                                   stage = 4
                               End If
                               If stage < 4 Then t.Start()
                           End Sub
        t.Start()
        Dim seen As New List(Of String)
        Dim UserID As String = "", Branch As String = "", Year As String = "", PosBranch As String = ""
        Try
            seen = AnswerDialogs(Sub()
                                     ModMain.Main()
                                     UserID = Classes.UserLoginID : Branch = Classes.BranchID : Year = Classes.FinancialID
                                     PosBranch = PointOfSales.BranchID
                                 End Sub)
        Finally
            t.Dispose()
        End Try
        Assert.Equal(Classes.ClsClasses.GetMsg("UserPassWrongN"), seen.FirstOrDefault())
        Assert.Equal("2026", years)
        Assert.Equal("1,8", branches)
        Assert.Equal({"1", "1", "1", "1"}, {UserID, Branch, Year, PosBranch})
        Assert.Equal("admin|" & Scalar("Select " & If(Classes.currentLanguage = "ar-Sa", "BWBrWaName", "BWBrWaNameEng") & " From BranchsAndWarehouse Where BWCode=1").ToString, status)
        Assert.Equal(2, signIns)
    End Sub
End Class
