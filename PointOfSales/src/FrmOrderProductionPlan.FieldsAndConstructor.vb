' Holds the form's fields, with each DataTable created empty when the form is built, plus the
' constructor that creates the designer controls and the disposal that releases them.
Imports System.Data.SqlClient
Imports PointOfSales.Classes
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports PointOfSales.Localization
Partial Public Class FrmOrderProductionPlan
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    Dim X As Boolean = True
    Dim TbD As New DataTable
    Dim TbE As New DataTable
    Dim TbR As New DataTable
    Dim TbC As New DataTable
    Dim DeleteROW As String = ""

    ''' <summary>
    ''' InitializeComponent has to run before any control on the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally, so base disposal still runs if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
