' Holds the movements entry form's shared state and helper objects, builds the designer layout on
' construction, and releases designer components before the base form is disposed.
Imports System.Data.SqlClient
Imports Classes

Partial Public Class FrmMovementsEntry
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    Dim ClsPoAcc As New ClsPostingAcc
    Dim CLsYear As New ClsFinancialYear
    Dim Tb As New DataTable
    Dim X As Boolean = True
    Dim RepDis As String = ""
    Dim GaidSerialNo As String = "False"
    Public DocNoR As String = ""
    Public DocDetailNoR As String = ""
    Public DocDetailTypeR As String = ""
    Dim DeleteROW As String = ""

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so the helper objects already exist when
    ''' designer code runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if releasing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
