' A small dialog for choosing how a printed document is labelled. TypePrint ends up holding one of
' two Arabic captions chosen by CmbType's index, or empty when the user leaves with Undo or
' Escape.
Option Strict On
Imports Accounting.ModAccounting
Public Class FrmOptionsPrint
    Public TypePrint As String = ""

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        TypePrint = ""
        Me.Close()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Enter moves focus to the next control instead of pressing a button; F4 acts like the
        ' Print button.
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
            Return True
        End If
        If keyData = Keys.Escape Then
            TypePrint = ""
            Me.Close()
        End If
        If keyData = Keys.F4 Then
            PrintOption()
            Me.Close()
        End If
    End Function

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        PrintOption()
        Me.Close()
    End Sub

    Public Sub PrintOption()
        ' Any index other than 0 or 1 leaves TypePrint unchanged.
        If CmbType.SelectedIndex = 0 Then
            TypePrint = "( سند أصل )"
        ElseIf CmbType.SelectedIndex = 1 Then
            TypePrint = "( سند نسخة )"
        End If

    End Sub

    Private Sub FrmOptionsPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CmbType.SelectedIndex = 0
        CmbType.Focus()
    End Sub
End Class
