Imports System.Data.SqlClient
''' <summary>
''' Asks for a supervisor's document password (UsersData.UserDocPassword) before a locked action.
''' P is 1 when the password was confirmed, 0 otherwise.
''' </summary>
Public Class FrmConfimPasswordPIN
    Inherits Form
    ''' <summary>
    ''' Callers read P after the dialog closes; each OK click starts it at 0, it becomes 1 only on a
    ''' match, and Cancel sets it to 0.
    ''' </summary>
    Public P As Integer = 0
    Friend WithEvents TxtPassword As New TextBox
    Friend WithEvents BtnOk As New Button
    Friend WithEvents BtnCancel As New Button

    Public Sub New()
        Me.Text = "تأكيد كلمة المرور"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(280, 90)
        TxtPassword.UseSystemPasswordChar = True
        TxtPassword.SetBounds(10, 12, 260, 24)
        BtnOk.Text = "موافق"
        BtnOk.SetBounds(10, 50, 125, 30)
        BtnCancel.Text = "إلغاء"
        BtnCancel.SetBounds(145, 50, 125, 30)
        Me.Controls.AddRange(New Control() {TxtPassword, BtnOk, BtnCancel})
        ' Enter runs the OK handler and Esc runs the Cancel handler, so the keys follow the same
        ' paths as the buttons.
        Me.AcceptButton = BtnOk
        Me.CancelButton = BtnCancel
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        P = 0
        If TxtPassword.Text <> "" Then
            Try
                Using con As New SqlConnection(SqlConstring)
                    con.Open()
                    ' The count is over every row of UsersData, not one chosen user, and the <>''
                    ' condition keeps a row with an empty stored password from counting.
                    Using cmd As New SqlCommand("Select Count(*) From UsersData Where UserDocPassword=@Pass And UserDocPassword<>''", con)
                        ' The typed text is passed through ClsEncr_Descr.Encrypt first, so a match
                        ' needs Encrypt to produce the stored column value for the same text.
                        cmd.Parameters.AddWithValue("@Pass", ClsEncr_Descr.Encrypt(TxtPassword.Text))
                        ' One or more matching rows gives P = 1; a connection or query error is
                        ' swallowed and leaves P at 0, the same result as a wrong password.
                        If Val(cmd.ExecuteScalar().ToString) > 0 Then P = 1
                    End Using
                End Using
            Catch ex As Exception
            End Try
        End If
        ' On failure the dialog stays open with the text selected, so the user can retype at once.
        If P = 0 Then
            MessageBox.Show(ClsClasses.GetMsg("PassEnterKeyN"), ClsClasses.GetMsg("HeaderRepN"))
            TxtPassword.SelectAll()
            TxtPassword.Focus()
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        P = 0
        Me.Close()
    End Sub
End Class
