Imports System.Data.SqlClient
''' <summary>
''' The customers' discount cards and points (main menu item FrmDiscountCards): the columns of the settings row
''' (SettingSystem) that the customer card, the cashier screens, the payment and the gifts read: the card's
''' discount and cash back percent (DisPercent, DisPercentCashBack), the least invoice for a points discount
''' (MinAmount), the points of one unit of money (DisPoint), the SMS to a new card's customer (SendSMSCusto,
''' LetterPoint), and how a payment by points is confirmed (TypePayPoint: 0 not, 1 a code by SMS, 2 the password
''' PassWordUser).
''' </summary>
Public Class FrmDiscountCards
    Inherits FrmSettingsBase

    Private ReadOnly Numbers As String() = {"DisPercent", "DisPercentCashBack", "MinAmount", "DisPoint"}

    Public Sub New()
        Me.Name = "FrmDiscountCards"
        Me.Text = "Discount cards"
        AddText("DisPercent", "Card discount %")
        AddText("DisPercentCashBack", "Cash back %")
        AddText("MinAmount", "Least invoice for a points discount")
        AddText("DisPoint", "Points of one unit of money")
        AddCheck("SendSMSCusto", "Send the customer an SMS")
        AddText("LetterPoint", "SMS text to a new card")
        AddList("TypePayPoint", "Paying by points is confirmed", "Not", "By a code sent by SMS", "By the password")
        AddText("PassWordUser", "Password").UseSystemPasswordChar = True
    End Sub

    Protected Overrides Sub LoadValues()
        LoadRow("Select DisPercent,DisPercentCashBack,MinAmount,DisPoint,SendSMSCusto,LetterPoint,TypePayPoint,PassWordUser from SettingSystem")
    End Sub

    ''' <summary>Writes the values into the settings row (the setup and the seed make it).</summary>
    Protected Overrides Sub SaveValues()
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Update SettingSystem Set DisPercent=@DisPercent,DisPercentCashBack=@DisPercentCashBack,MinAmount=@MinAmount,DisPoint=@DisPoint,SendSMSCusto=@SendSMSCusto,LetterPoint=@LetterPoint,TypePayPoint=@TypePayPoint,PassWordUser=@PassWordUser", Con)
            For Each Key As String In Numbers
                Cmd.Parameters.Add("@" & Key, SqlDbType.Float).Value = Val(FieldValue(Key))
            Next
            Cmd.Parameters.Add("@SendSMSCusto", SqlDbType.Bit).Value = CType(Fields("SendSMSCusto"), CheckBox).Checked
            Cmd.Parameters.Add("@LetterPoint", SqlDbType.NVarChar).Value = FieldValue("LetterPoint")
            Cmd.Parameters.Add("@TypePayPoint", SqlDbType.Int).Value = CInt(FieldValue("TypePayPoint"))
            Cmd.Parameters.Add("@PassWordUser", SqlDbType.NVarChar, 50).Value = FieldValue("PassWordUser")
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The amounts are numbers; a confirmation by password needs the password.</summary>
    Protected Overrides Function Validations() As Boolean
        For Each Key As String In Numbers
            If FieldValue(Key) <> "" AndAlso Not IsNumeric(FieldValue(Key)) Then
                MessageBox.Show(Clsmain.GetMsg("SelectNoN"), Clsmain.GetMsg("HeaderRepN"))
                Fields(Key).Focus()
                Return False
            End If
        Next
        If FieldValue("TypePayPoint") = "2" AndAlso FieldValue("PassWordUser") = "" Then
            MessageBox.Show(Clsmain.GetMsg("EnterPasword"), Clsmain.GetMsg("HeaderRepN"))
            Fields("PassWordUser").Focus()
            Return False
        End If
        Return True
    End Function
End Class
