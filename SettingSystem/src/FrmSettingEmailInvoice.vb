Imports System.Data.SqlClient
''' <summary>
''' The e-mail account the documents' e-mails are sent from (main menu item FrmSettingEmailInvoice): the sender's
''' name, the address and its password, kept in EmailSettings (the row of TypeSender 0, where the update
''' settings keep the client id and secret), which SendGoogleEmail and IsEmailSenderEnabled read.
''' </summary>
Public Class FrmSettingEmailInvoice
    Inherits FrmSettingsBase

    Public Sub New()
        Me.Name = "FrmSettingEmailInvoice"
        Me.Text = "E-mail of the invoices"
        AddText("SenderName", "Sender name")
        AddText("UserName", "E-mail address")
        AddText("Password", "Password").UseSystemPasswordChar = True
    End Sub

    Protected Overrides Sub LoadValues()
        LoadRow("Select Top 1 SenderName,UserName,Password from EmailSettings Where TypeSender=0")
    End Sub

    ''' <summary>Updates the account's row, or adds it when there is none.</summary>
    Protected Overrides Sub SaveValues()
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Update EmailSettings Set SenderName=@SenderName,UserName=@UserName,Password=@Password Where TypeSender=0", Con)
            Cmd.Parameters.Add("@SenderName", SqlDbType.NVarChar, 255).Value = FieldValue("SenderName")
            Cmd.Parameters.Add("@UserName", SqlDbType.NVarChar, 100).Value = FieldValue("UserName")
            Cmd.Parameters.Add("@Password", SqlDbType.NVarChar, 50).Value = FieldValue("Password")
            Con.Open()
            If Cmd.ExecuteNonQuery() = 0 Then
                Cmd.CommandText = "Insert Into EmailSettings (SenderName,UserName,Password,ClientId,ClientSecret,TypeSender) Values (@SenderName,@UserName,@Password,'','',0)"
                Cmd.ExecuteNonQuery()
            End If
        End Using
    End Sub

    ''' <summary>The address and its password are needed.</summary>
    Protected Overrides Function Validations() As Boolean
        If Not FieldValue("UserName").Contains("@") Then
            MessageBox.Show(Clsmain.GetMsg("EnterEmail"), Clsmain.GetMsg("HeaderRepN"))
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
