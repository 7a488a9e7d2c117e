' Declares the main MDI form's helper objects, synchronization state and primary screen size, and
' builds and disposes its designer components.
Imports System.Data.SqlClient
Imports Classes
Imports SettingSystem
Imports FilesManager
Imports BasicData
Imports Reports
Imports Inventory_Stocks
Imports PointOfSales
Imports Purchases
Imports Accounting
Imports Data_Synchronization

Imports DPUruNet

Partial Public Class MainMDI
    Inherits System.Windows.Forms.Form

#Region "ClassForms"
    Dim Clsmain As New ClsClasses
    Dim Regi As New ClsSetting
    Dim FileManager As New ClsFiles
    Dim BasicData As New ClsBasicData
    Dim Report As New ClsReport
    Dim Setting As New ClsSetting
    Dim Stocks As New ClsInventory
    Dim Sales As New ClsPointOfSales
    Dim Purchases As New ClsPurchases
    Dim Account As New ClsAccounting
    Dim SynData As New ClsData_Syn
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Synchronization state is held as text, with count and type starting as "0".
    ''' </summary>
    Dim SynGaid As String = ""
    Dim SynCount As String = "0"
    Dim SynType As String = "0"
#End Region

    Dim ClsReg As New ClsRegisteration
    Dim ClsCom As New ClsCompanyInfo

    ''' <summary>
    ''' Width uses the working area, which leaves out the taskbar, while height uses the full screen
    ''' bounds, so the two sizes measure different regions; both are read once when the form is
    ''' created.
    ''' </summary>
    Dim screenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width
    Dim screenHeight As Integer = Screen.PrimaryScreen.Bounds.Height

    ''' <summary>
    ''' InitializeComponent must run here before any control on the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
