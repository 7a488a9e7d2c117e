Imports System.Data.SqlClient
''' <summary>
''' Lets a user with a larger discount limit grant an invoice discount the cashier may not give.
''' The user enters ID, password and the percent; the percent may not exceed that user's limit
''' (UsersData.DiscountCash for a cash invoice, TypeIn 0, else DiscountCredit). On success
''' CancelOk is "Yes" and DisPer holds the percent.
''' </summary>
Public Class FrmDiscountCashier
    Inherits Form
    ''' <summary>
    ''' The constructor builds the three entry rows and the buttons in code. OK asks
    ''' UserDiscountLimit for the entered user's limit under TypeIn, then checks the typed percent
    ''' against it. Only a percent above zero and within the limit is written to DisPer, and it
    ''' marks CancelOk "Yes" before closing. Any refusal keeps the form open with focus on the field
    ''' to correct.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' 0 selects the cash limit column; any other value selects the credit one.
    ''' </summary>
    Public TypeIn As Integer = 0
    Public CancelOk As String = "No"
    Public DisPer As String = "0"
    Friend WithEvents TxtUserID As TextBox
    Friend WithEvents TxtPassword As TextBox
    Friend WithEvents TxtDisPer As TextBox
    Friend WithEvents BtnOk As Button
    Friend WithEvents BtnUndo As Button

    Public Sub New()
        Dim RowTop As Integer = 12
        ' Each pass adds one label and text box row 30 pixels below the last. Rows start at 12, 42
        ' and 72, leaving RowTop at 102, so the buttons sit at 106 and the client height is 142.
        For Each Pair In {("User", "TxtUserID"), ("Password", "TxtPassword"), ("%", "TxtDisPer")}
            Controls.Add(New Label With {.Text = Pair.Item1, .Left = 12, .Top = RowTop + 3, .Width = 90})
            Dim T As New TextBox With {.Name = Pair.Item2, .Left = 108, .Top = RowTop, .Width = 160}
            Controls.Add(T)
            Select Case Pair.Item2
                Case "TxtUserID" : TxtUserID = T
                Case "TxtPassword" : TxtPassword = T : T.UseSystemPasswordChar = True
                Case Else : TxtDisPer = T
            End Select
            RowTop += 30
        Next
        BtnOk = New Button With {.Name = "BtnOk", .Text = "OK", .Left = 108, .Top = RowTop + 4, .Width = 76}
        BtnUndo = New Button With {.Name = "BtnUndo", .Text = "Cancel", .Left = 192, .Top = RowTop + 4, .Width = 76}
        Controls.AddRange(New Control() {BtnOk, BtnUndo})
        Name = "FrmDiscountCashier"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False : MinimizeBox = False
        ClientSize = New Size(284, RowTop + 40)
        AcceptButton = BtnOk : CancelButton = BtnUndo
    End Sub

    ''' <summary>The user's discount limit for the invoice type, or -1 when ID or password is wrong.</summary>
    Public Function UserDiscountLimit(UserID As String, Password As String) As Double
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Using Cmd As New SqlCommand("Select UserPassword, DiscountCash, DiscountCredit from UsersData where UserID=@UserID", Con)
                Cmd.Parameters.AddWithValue("@UserID", UserID.Trim)
                Using R As SqlDataReader = Cmd.ExecuteReader()
                    ' -1 marks an unknown user or a wrong password, and it is told apart from a
                    ' limit by the Limit < 0 test in BtnOk_Click.
                    If Not R.Read() Then Return -1
                    If Classes.ClsEncr_Descr.Decrypt(R("UserPassword").ToString) <> Password Then Return -1
                    ' A null limit becomes an empty string and Val gives 0, which makes every
                    ' percent fail the check in BtnOk_Click.
                    Return Val(If(TypeIn = 0, R("DiscountCash"), R("DiscountCredit")).ToString)
                End Using
            End Using
        End Using
    End Function

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Try
            Dim Limit As Double = UserDiscountLimit(TxtUserID.Text, TxtPassword.Text)
            If Limit < 0 Then
                MessageBox.Show(Clsmain.GetMsg("NoPermission"), Clsmain.GetMsg("HeaderRepN"))
                TxtPassword.Focus() : Exit Sub
            End If
            ' Val reads the leading number, so non-numeric text counts as 0 and is refused. With a
            ' limit of 10, entering 12 is refused and 10 is accepted.
            If Val(TxtDisPer.Text) <= 0 Or Val(TxtDisPer.Text) > Limit Then
                MessageBox.Show(Clsmain.GetMsg("NoPermission") & " (" & Limit & "%)", Clsmain.GetMsg("HeaderRepN"))
                TxtDisPer.Focus() : Exit Sub
            End If
            ' Passed through Val so the caller gets a plain number: typing 07.50 gives "7.5".
            DisPer = Val(TxtDisPer.Text).ToString
            CancelOk = "Yes"
            Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        ' Cancel, or Esc through CancelButton, leaves DisPer untouched and reports "No".
        CancelOk = "No"
        Close()
    End Sub
End Class
