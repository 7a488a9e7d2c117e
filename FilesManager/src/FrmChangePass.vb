Imports System.Data.SqlClient
''' <summary>
''' The signed-in user's own password (main menu item FrmChangePass): the current one, then the new one twice. It is
''' kept as the sign-in reads it, ClsEncr_Descr.Encrypt of the text in UsersData.UserPassword.
''' </summary>
Public Class FrmChangePass
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clsmain supplies every message text this form shows, through GetMsg keys, for each outcome
    ''' of Save.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    Public LblOldPassword As New Label, TxtOldPassword As New TextBox
    Public LblNewPassword As New Label, TxtNewPassword As New TextBox
    Public LblConfirmPassword As New Label, TxtConfirmPassword As New TextBox
    Public WithEvents BtnSave As New Button, BtnExit As New Button

    ''' <summary>
    ''' Lays out the three label and box pairs as rows 30 pixels apart from Y=12, so the buttons
    ''' land at Y=108 (12 + 3×30 + 6), just under the last box. Each box masks what is typed.
    ''' </summary>
    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmChangePass"
        Me.Text = "Change Pass"
        Me.ClientSize = New Size(340, 150)
        Dim Y As Integer = 12
        ' The rows are typed as Control arrays, so Row(1) is cast to TextBox to reach
        ' UseSystemPasswordChar.
        For Each Row As Control() In {New Control() {LblOldPassword, TxtOldPassword}, New Control() {LblNewPassword, TxtNewPassword}, New Control() {LblConfirmPassword, TxtConfirmPassword}}
            Row(0).Location = New Point(12, Y + 3) : Row(0).Size = New Size(130, 20)
            Row(1).Location = New Point(150, Y) : Row(1).Width = 170
            CType(Row(1), TextBox).UseSystemPasswordChar = True
            Y += 30
        Next
        LblOldPassword.Text = "Current password" : LblNewPassword.Text = "New password" : LblConfirmPassword.Text = "Confirm password"
        BtnSave.Text = "Save" : BtnSave.Location = New Point(150, Y + 6)
        BtnExit.Text = "Exit" : BtnExit.Location = New Point(245, Y + 6)
        Me.Controls.AddRange(New Control() {LblOldPassword, TxtOldPassword, LblNewPassword, TxtNewPassword, LblConfirmPassword, TxtConfirmPassword, BtnSave, BtnExit})
        ' Enter runs Save and Esc runs Exit, whichever box has focus.
        Me.AcceptButton = BtnSave
        Me.CancelButton = BtnExit
    End Sub

    ''' <summary>Saves the new password once the current one is right and the new one is typed the same twice.</summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' The checks run in order before anything is written: the stored password first, then the
        ' match of the two new entries. If either fails, UsersData is untouched, the form stays
        ' open, and focus goes to the box to retype.
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Using Cmd As New SqlCommand("Select UserPassword from UsersData where UserID=@UserID", Con)
                Cmd.Parameters.AddWithValue("@UserID", Val(UserLoginID))
                ' The typed current password is encrypted and compared with the stored text, so
                ' the stored value is never decrypted here. A missing user row reads as an empty
                ' string instead of raising.
                If ClsEncr_Descr.Encrypt(TxtOldPassword.Text) <> If(Cmd.ExecuteScalar(), "").ToString Then
                    MessageBox.Show(Clsmain.GetMsg("PassEnterKeyN"), Clsmain.GetMsg("HeaderRepN"))
                    TxtOldPassword.Focus()
                    Exit Sub
                End If
            End Using
            If TxtNewPassword.Text <> TxtConfirmPassword.Text Then
                MessageBox.Show(Clsmain.GetMsg("ConfirnPasswordN"), Clsmain.GetMsg("HeaderRepN"))
                TxtConfirmPassword.Focus()
                Exit Sub
            End If
            ' The same open connection is reused for the update. The new password is stored
            ' encrypted the same way, so the sign-in comparison matches it next time.
            Using Cmd As New SqlCommand("Update UsersData set UserPassword=@UserPassword where UserID=@UserID", Con)
                Cmd.Parameters.AddWithValue("@UserPassword", ClsEncr_Descr.Encrypt(TxtNewPassword.Text))
                Cmd.Parameters.AddWithValue("@UserID", Val(UserLoginID))
                Cmd.ExecuteNonQuery()
            End Using
        End Using
        ' The form closes only after a successful update; every failed check exits earlier with
        ' the form still open.
        MessageBox.Show(Clsmain.GetMsg("Done"), Clsmain.GetMsg("HeaderRepN"))
        Me.Close()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
End Class
