' Dialog that reads a positive number into the shared QtyNo and closes, so the caller reads QtyNo
' afterwards; Escape closes with QtyNo set to "0", and Ty picks the title.
Imports Classes
Public Class FrmAddQuantity
    Public Ty As Integer = 0
    Dim Clsmain As New ClsClasses
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            QtyNo = "0"
            Me.Close()
        End If
    End Function

    Private Sub TxtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtQty.KeyPress
        
        ' Codes 48–57 are the digits; apart from these, only '.', backspace and '%' get through.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
            'numbers
        Else
            If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then 
                Exit Sub
            End If
            If (Asc(e.KeyChar) = 37) Then ' %
                Exit Sub
            End If
            e.Handled = True 'Do not input anything
        End If
        
    End Sub

    Private Sub TxtQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Val reads the leading number, so "2.5x" gives 2.5; zero, empty or unparsable
                ' text keeps the form open. Example: 1.23456789 is stored as 1.234568.
                If Val(TxtQty.Text) > 0 Then
                    QtyNo = Math.Round(Val(TxtQty.Text), 6)
                    Close()
                Else
                    TxtQty.Focus()
                End If

        End Select
    End Sub

    Private Sub TxtQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQty.TextChanged

    End Sub

    Private Sub FrmAddQuantity_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Ty must be set before Load; 0 means quantity, any other value means price.
        If Ty = 0 Then
            Me.Text = Clsmain.GetMsg("TypeAddQty")
        Else
            Me.Text = Clsmain.GetMsg("TypeAddPrice")
        End If
    End Sub

End Class
