Imports System.Data.SqlClient
Imports Classes
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmReceiptProduction
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TaxPerItem As DataGridViewTextBoxColumn

    Private Ad As SqlDataAdapter
    ''' <summary>
    ''' A SqlCommandBuilder generates update and delete commands only when the adapter's select
    ''' returns a primary key or unique column.
    ''' </summary>
    Private cmd As SqlCommandBuilder

    Private AdU As SqlDataAdapter
    ''' <summary>
    ''' Same rule as the first builder: the select behind it must return a key column for update and
    ''' delete commands to be generated.
    ''' </summary>
    Private cmdU As SqlCommandBuilder

    ''' <summary>
    ''' The FrmValue of the documents this screen reads: the production order the goods are
    ''' delivered against (23) and the receipt of production itself (24).
    ''' </summary>
    Private Enum FromID
        DelivaryProduction = 23
        ReceiptProduction = 24
    End Enum
    ''' <summary>The permission to open the item card (22), as the other screens check it.</summary>
    Private Enum ModuleItem
        DataIngItem = 22
    End Enum
End Class
