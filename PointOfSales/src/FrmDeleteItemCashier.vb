Imports System.Data.SqlClient
''' <summary>
''' Asks for a second user's ID and password when the cashier may not delete invoice lines
''' (permission 346). A user whose password matches and who holds 346 in this branch authorises the
''' deletion: DeleteDone becomes "1". Closing or a refusal leaves DeleteDone empty.
''' </summary>
Public Class FrmDeleteItemCashier
    Inherits Form
    ''' <summary>
    ''' The constructor lays out the boxes and buttons in code. Each showing of the form clears
    ''' DeleteDone on Load, and OK passes the typed ID and password to Authorize. Authorize checks
    ''' the password and then the branch permission over one connection. Only a True result writes
    ''' "1" and closes the form; a refusal keeps the dialog open for another try.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    Friend WithEvents TxtUserID As TextBox
    Friend WithEvents TxtPassword As TextBox
    Friend WithEvents BtnOk As Button
    Friend WithEvents BtnUndo As Button
    Friend WithEvents LblUser As Label
    Friend WithEvents LblPassword As Label

    Public Sub New()
        LblUser = New Label With {.Name = "LblUser", .Text = "User", .Left = 12, .Top = 15, .Width = 90}
        TxtUserID = New TextBox With {.Name = "TxtUserID", .Left = 108, .Top = 12, .Width = 160}
        LblPassword = New Label With {.Name = "LblPassword", .Text = "Password", .Left = 12, .Top = 45, .Width = 90}
        TxtPassword = New TextBox With {.Name = "TxtPassword", .Left = 108, .Top = 42, .Width = 160, .UseSystemPasswordChar = True}
        BtnOk = New Button With {.Name = "BtnOk", .Text = "OK", .Left = 108, .Top = 76, .Width = 76}
        BtnUndo = New Button With {.Name = "BtnUndo", .Text = "Cancel", .Left = 192, .Top = 76, .Width = 76}
        Controls.AddRange(New Control() {LblUser, TxtUserID, LblPassword, TxtPassword, BtnOk, BtnUndo})
        Name = "FrmDeleteItemCashier"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(284, 112)
        ' Enter presses OK and Esc presses Cancel, so both paths below can also be reached from
        ' the keyboard.
        AcceptButton = BtnOk : CancelButton = BtnUndo
    End Sub

    Private Sub FrmDeleteItemCashier_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Cleared on every load so that an authorisation from an earlier showing of the dialog
        ' does not carry over into this one.
        DeleteDone = ""
        Text = Clsmain.GetMsg("HeaderRepN")
    End Sub

    ''' <summary>True when the user's stored password matches and the user holds permission 346.</summary>
    Public Function Authorize(UserID As String, Password As String) As Boolean
        ' A blank ID is refused before any connection is opened. The ID is trimmed for both
        ' queries, while the password is compared exactly as typed.
        If UserID.Trim = "" Then Return False
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Using Cmd As New SqlCommand("Select UserPassword from UsersData where UserID=@UserID", Con)
                Cmd.Parameters.AddWithValue("@UserID", UserID.Trim)
                Dim Stored As Object = Cmd.ExecuteScalar()
                ' No row means no such user, and a null stored password also refuses; in both
                ' cases the permission query below is never reached.
                If Stored Is Nothing OrElse IsDBNull(Stored) Then Return False
                If Classes.ClsEncr_Descr.Decrypt(Stored.ToString) <> Password Then Return False
            End Using
            Using Cmd As New SqlCommand("Select PermssisonString from UserDataPermission where UserID=@UserID and BranchID=@BranchID", Con)
                Cmd.Parameters.AddWithValue("@UserID", UserID.Trim)
                Cmd.Parameters.AddWithValue("@BranchID", BranchID)
                Dim Perm As Object = Cmd.ExecuteScalar()
                ' The permission string is looked up for this branch only, so a user with no row
                ' here is refused even when the password matched.
                If Perm Is Nothing OrElse IsDBNull(Perm) Then Return False
                Return ClsPer.HasPermission(Perm.ToString, 346)
            End Using
        End Using
    End Function

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Try
            If Authorize(TxtUserID.Text, TxtPassword.Text) Then
                DeleteDone = "1"
                Close()
            Else
                MessageBox.Show(Clsmain.GetMsg("NoPermission"), Clsmain.GetMsg("HeaderRepN"))
                ' The password is cleared and focused so the same user ID can be retried without
                ' retyping it.
                TxtPassword.Clear() : TxtPassword.Focus()
            End If
        Catch ex As Exception
            ' A database or decryption error is only shown. DeleteDone keeps its value and the
            ' dialog stays open.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        DeleteDone = ""
        Close()
    End Sub
End Class
