Imports System.Data.SqlClient
''' <summary>
''' The SMS account (main menu item FrmSettingSMS): the sender's name, the user and password of the SMS gateway and
''' its account type, kept as the one row of SMSSettings that SendMobile and IsSmsSenderEnabled read (the gateway's
''' address is SmsApiUrl).
''' </summary>
Public Class FrmSettingSMS
    Inherits SettingSystem.FrmSettingsBase

    Public Sub New()
        Me.Name = "FrmSettingSMS"
        Me.Text = "SMS settings"
        AddText("SenderName", "Sender name")
        AddText("UserName", "User")
        AddText("Password", "Password").UseSystemPasswordChar = True
        AddList("TypeID", "Account type", "0", "1", "2", "3", "4")
    End Sub

    Protected Overrides Sub LoadValues()
        LoadRow("Select Top 1 SenderName,UserName,Password,TypeID from SMSSettings")
    End Sub

    ''' <summary>Keeps the account as the table's one row.</summary>
    Protected Overrides Sub SaveValues()
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Insert Into SMSSettings (SenderName,UserName,Password,TypeID) Values (@SenderName,@UserName,@Password,@TypeID)", Con)
            Cmd.Parameters.Add("@SenderName", SqlDbType.NVarChar, 255).Value = FieldValue("SenderName")
            Cmd.Parameters.Add("@UserName", SqlDbType.NVarChar, 100).Value = FieldValue("UserName")
            Cmd.Parameters.Add("@Password", SqlDbType.NVarChar, 50).Value = FieldValue("Password")
            Cmd.Parameters.Add("@TypeID", SqlDbType.Int).Value = CInt(FieldValue("TypeID"))
            Con.Open()
            Using Clear As New SqlCommand("Delete from SMSSettings", Con)
                Clear.ExecuteNonQuery()
            End Using
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The user and the password are needed.</summary>
    Protected Overrides Function Validations() As Boolean
        If FieldValue("UserName") = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectNameN"), Clsmain.GetMsg("HeaderRepN"))
            Fields("UserName").Focus()
            Return False
        End If
        If FieldValue("Password") = "" Then
            MessageBox.Show(Clsmain.GetMsg("EnterPasword"), Clsmain.GetMsg("HeaderRepN"))
            Fields("Password").Focus()
            Return False
        End If
        Return True
    End Function
End Class
