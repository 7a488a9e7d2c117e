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

End Class
