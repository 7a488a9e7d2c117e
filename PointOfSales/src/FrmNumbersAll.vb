' A numeric keypad dialog collects a short number. Digit buttons append their own caption to
' TxtTableNo, CC clears it, and CP or Escape closes the form after writing the result to TabNo,
' which the caller reads once the form is gone. Escape stores "0", while CP stores whatever was
' typed. The title label comes from TritleNumber at load time.
Imports System.Data.SqlClient
Imports Classes
Public Class FrmNumbersAll
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' This key is passed to GetMsg when the form loads to pick the title text. A caller must
    ''' assign it before the form loads, or the "SiteNo" default is used.
    ''' </summary>
    Public TritleNumber As String = "SiteNo"

    Private Sub FrmNumbersAll_Load(sender As Object, e As EventArgs) Handles Me.Load

        LblTritle.Text = Clsmain.GetMsg(TritleNumber)
    End Sub
    ''' <summary>
    ''' Only Escape is acted on here. It records "0" as the result, so callers can tell a cancel
    ''' apart from a confirmed entry.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = System.Windows.Forms.Keys.Escape Then
            TabNo = "0"
            Me.Close()
        End If

    End Function

    Private Sub C9_Click(sender As Object, e As EventArgs) Handles C9.Click
        ' The check is "more than 5", so a digit is appended while the text holds at most 5
        ' characters. That allows 6 digits: "12345" plus C9 gives "123459", and after that presses
        ' only beep. Each digit handler below repeats this pattern with its own button.
        If Len(TxtTableNo.Text) > 5 Then
        Else
            TxtTableNo.Text = TxtTableNo.Text & C9.Text
        End If
        Beep()
    End Sub

    Private Sub C8_Click(sender As Object, e As EventArgs) Handles C8.Click
        If Len(TxtTableNo.Text) > 5 Then
        Else
            TxtTableNo.Text = TxtTableNo.Text & C8.Text
        End If
        Beep()
    End Sub

    Private Sub C7_Click(sender As Object, e As EventArgs) Handles C7.Click
        If Len(TxtTableNo.Text) > 5 Then
        Else
            TxtTableNo.Text = TxtTableNo.Text & C7.Text
        End If
        Beep()
    End Sub

    Private Sub C6_Click(sender As Object, e As EventArgs) Handles C6.Click
        If Len(TxtTableNo.Text) > 5 Then
        Else
            TxtTableNo.Text = TxtTableNo.Text & C6.Text
        End If
        Beep()
    End Sub

    Private Sub C5_Click(sender As Object, e As EventArgs) Handles C5.Click
        If Len(TxtTableNo.Text) > 5 Then
        Else
            TxtTableNo.Text = TxtTableNo.Text & C5.Text
        End If
        Beep()
    End Sub

    Private Sub C4_Click(sender As Object, e As EventArgs) Handles C4.Click
        If Len(TxtTableNo.Text) > 5 Then
        Else
            TxtTableNo.Text = TxtTableNo.Text & C4.Text
        End If
        Beep()
    End Sub

    Private Sub C3_Click(sender As Object, e As EventArgs) Handles C3.Click
        If Len(TxtTableNo.Text) > 5 Then
        Else
            TxtTableNo.Text = TxtTableNo.Text & C3.Text
        End If
        Beep()
    End Sub

    Private Sub C2_Click(sender As Object, e As EventArgs) Handles C2.Click
        If Len(TxtTableNo.Text) > 5 Then
        Else
            TxtTableNo.Text = TxtTableNo.Text & C2.Text
        End If
        Beep()
    End Sub

    Private Sub C1_Click(sender As Object, e As EventArgs) Handles C1.Click
        If Len(TxtTableNo.Text) > 5 Then
        Else
            TxtTableNo.Text = TxtTableNo.Text & C1.Text
        End If
        Beep()
    End Sub

    Private Sub C0_Click(sender As Object, e As EventArgs) Handles C0.Click
        If Len(TxtTableNo.Text) > 5 Then
        Else
            TxtTableNo.Text = TxtTableNo.Text & C0.Text
        End If
        Beep()
    End Sub

    Private Sub CP_Click(sender As Object, e As EventArgs) Handles CP.Click
        ' The text is copied unchanged, so confirming an empty box stores an empty string rather
        ' than "0".
        TabNo = TxtTableNo.Text


        Me.Close()
    End Sub
    Private Sub CC_Click(sender As Object, e As EventArgs) Handles CC.Click
        TxtTableNo.Text = ""
    End Sub
    Private Sub FrmNumbersAll_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    Private Sub TxtTableNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTableNo.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter with non-blank text moves focus to the confirm button. Blank or
                ' whitespace-only text keeps focus in the box.
                If TxtTableNo.Text.Trim <> "" Then
                    CP.Focus()

                Else
                    TxtTableNo.Focus()
                End If


        End Select

    End Sub

    Private Sub TxtTableNo_TextChanged(sender As Object, e As EventArgs) Handles TxtTableNo.TextChanged

    End Sub
End Class
