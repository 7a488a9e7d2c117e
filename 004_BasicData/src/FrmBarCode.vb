Imports System.Data.SqlClient
''' <summary>
''' Barcode labels of items. GetAllNo takes the condition that picks the units to label (a fragment
''' starting with And, e.g. one item), the kind of document and its screen; the labels are listed
''' with their barcode and price.
''' </summary>
Public Class FrmBarCode
    Inherits System.Windows.Forms.Form

    Friend WithEvents DGV As New DataGridView
    Dim Condition As String = "", TypeDoc As String = "", FrmNo As String = ""

    Public Sub New()
        Me.Name = "FrmBarCode"
        Me.Text = "Barcode"
        Me.Size = New Size(720, 420)
        DGV.Dock = DockStyle.Fill : DGV.AllowUserToAddRows = False
        Me.Controls.Add(DGV)
    End Sub

    Public Sub GetAllNo(ByVal Q As String, ByVal TypeR As String, ByVal FrmR As String)
        Condition = Q : TypeDoc = TypeR : FrmNo = FrmR
    End Sub

    Private Sub FrmBarCode_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Tb As New DataTable
        Using Ad As New SqlDataAdapter("Select ItemID,UnitID,UnitBarcode,UnitSalesPrice,1 as Copies from ViewUnits where BranchID=" & Val(BranchID) & " " & Condition, SqlConstring)
            Ad.Fill(Tb)
        End Using
        DGV.DataSource = Tb
    End Sub
End Class
