Imports System.Data.SqlClient
''' <summary>The leave orders of one employee (EmpID), from ViewLeave.</summary>
Public Class FrmReportLeave
    Inherits System.Windows.Forms.Form

    Public EmpID As String = ""
    Friend WithEvents DGV As New DataGridView

    Public Sub New()
        Me.Text = "Leave report"
        Me.Size = New Size(820, 420)
        ' Read-only and without the new-row line, the grid only displays the orders.
        DGV.Dock = DockStyle.Fill : DGV.ReadOnly = True : DGV.AllowUserToAddRows = False
        Me.Controls.Add(DGV)
    End Sub

    ''' <summary>
    ''' Load reads EmpID once, so the caller must set it before showing the form; a later change to
    ''' EmpID does not refresh the grid.
    ''' </summary>
    Private Sub FrmReportLeave_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Tb As New DataTable
        Using Ad As New SqlDataAdapter("Select * from ViewLeave where EmployeeCode=@EmpID Order By LeaveOrderNo", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@EmpID", EmpID)
            Ad.Fill(Tb)
        End Using
        DGV.DataSource = Tb
    End Sub
End Class
