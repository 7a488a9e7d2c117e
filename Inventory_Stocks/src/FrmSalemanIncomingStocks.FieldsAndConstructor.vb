' Holds the form's shared state, helper objects and data tables, builds the designer controls on
' construction, and on disposal releases the designer components before the base form.
Imports Classes

Partial Public Class FrmSalemanIncomingStocks
    Inherits Form

    'Required by the Windows Form Designer

    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    Dim ClsPoAcc As New ClsPostingAcc
    Dim ClsItem As New ClsItemsUnitPrice
    Dim Tb As DataTable = New DataTable()
    Dim X As Boolean = True
    Public DB As DataTable = New DataTable()
    Public DtFrom As String = ""
    Public DtTo As String = ""
    Public TypID As String = "0"
    Private LastLoadedPrepNo As String = ""
    Private PrepMaxQty As Dictionary(Of String, Double) = New Dictionary(Of String, Double)()
    Dim DeleteROW As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form's cleanup still runs even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
