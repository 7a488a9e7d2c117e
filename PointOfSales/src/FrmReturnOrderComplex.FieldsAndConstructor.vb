Imports System.ComponentModel
Partial Public Class FrmReturnOrderComplex
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    Dim X As Boolean = True
    Dim TbD As New DataTable
    Dim TbR As New DataTable
    Dim DeleteROW As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, never from the finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still released when disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
