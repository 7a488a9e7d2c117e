' Stand-in for the Windows calculator (calc.exe), the outside program that MainMDI's menu item FrnCal ("Cal")
' starts: a window where a sum is typed (numbers, + - * / and brackets) and = (or Enter) shows its result.
Public Class Calculator
    Inherits Form

    Private ReadOnly TxtSum As New TextBox With {.Name = "TxtSum", .Location = New Point(12, 12), .Width = 220}
    Private WithEvents BtnEquals As New Button With {.Name = "BtnEquals", .Text = "=", .Location = New Point(240, 10), .Width = 40}
    Private ReadOnly LblResult As New Label With {.Name = "LblResult", .Text = "0", .Location = New Point(12, 44), .Size = New Size(268, 24)}

    Public Sub New()
        Text = "Calculator"
        ClientSize = New Size(292, 80)
        AcceptButton = BtnEquals
        Controls.AddRange(New Control() {TxtSum, BtnEquals, LblResult})
    End Sub

    Private Sub BtnEquals_Click(sender As Object, e As EventArgs) Handles BtnEquals.Click
        Try
            LblResult.Text = Convert.ToString(New DataTable().Compute(TxtSum.Text, ""), Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            LblResult.Text = "Error"
        End Try
    End Sub

    <STAThread>
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New Calculator)
    End Sub
End Class
