Imports System.Data.SqlClient
''' <summary>
''' The branches (delivery addresses) of the customer handed over in CustomerID, in this branch:
''' rows are added, changed and deleted in the grid and saved with Save.
''' </summary>
Public Class FrmCustomersBranches
    Inherits System.Windows.Forms.Form

    Friend WithEvents DGV As New DataGridView
    Friend WithEvents BtnSave As New Button
    ''' <summary>
    ''' Ad and Tb live on after Load because BtnSave_Click saves the same table through the same
    ''' adapter; ID is selected (though hidden) so the command builder can address each row when it
    ''' writes changes back.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim Tb As New DataTable

    Public Sub New()
        Me.Text = "Customer branches"
        Me.Size = New Size(820, 420)
        DGV.Dock = DockStyle.Fill
        BtnSave.Text = "Save" : BtnSave.Dock = DockStyle.Bottom
        Me.Controls.Add(DGV) : Me.Controls.Add(BtnSave)
    End Sub

    Private Sub FrmCustomersBranches_Load(sender As Object, e As EventArgs) Handles Me.Load
        Ad = New SqlDataAdapter("Select ID,CustomerID,BranchID,PCName,PCPerson,Phone,Mobile,PCAddress,EMail,TaxNo from CustomersBranch where CustomerID=@CustomerID and BranchID=@BranchID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@CustomerID", Val(CustomerID))
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
        ' Cmd is local, but the builder stays attached to Ad and supplies the insert, update and
        ' delete commands that Ad.Update uses at Save.
        Dim Cmd As New SqlCommandBuilder(Ad)
        Ad.Fill(Tb)
        ' Rows typed into the grid get this customer and branch by default, as their columns are
        ' hidden; a non-numeric CustomerID gives Val 0.
        Tb.Columns("CustomerID").DefaultValue = Val(CustomerID)
        Tb.Columns("BranchID").DefaultValue = Val(BranchID)
        DGV.DataSource = Tb
        DGV.Columns("ID").Visible = False
        DGV.Columns("CustomerID").Visible = False
        DGV.Columns("BranchID").Visible = False
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Commits the cell still being edited, so its value is in Tb before Update.
        DGV.EndEdit()
        ' An exception here skips Close, leaving the form open with the changes.
        Ad.Update(Tb)
        Me.Close()
    End Sub
End Class
