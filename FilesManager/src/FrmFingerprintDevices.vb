Imports System.Data.SqlClient
''' <summary>
''' Picks an attendance device from the IPAddressDevice table. The attendance screen reads back
''' AddressIP and DeviceNo after the dialog closes; both stay as they were when nothing is chosen.
''' </summary>
Public Class FrmFingerprintDevices
    Inherits System.Windows.Forms.Form

    Public AddressIP As String = ""
    Public DeviceNo As String = ""
    Friend WithEvents DGV As New DataGridView
    Friend WithEvents BtnOk As New Button

    Public Sub New()
        Name = "FrmFingerprintDevices"
        Text = GetMsg("HeaderRepN")
        ClientSize = New Size(420, 260)
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        BtnOk.Text = "OK"
        BtnOk.Dock = DockStyle.Bottom
        Controls.Add(DGV)
        Controls.Add(BtnOk)
    End Sub

    Private Sub FrmFingerprintDevices_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim Tb As New DataTable
            Using Ad As New SqlDataAdapter("Select NameDeveic,IPAddress,TerminalNo from IPAddressDevice", SqlConstring)
                Ad.Fill(Tb)
            End Using
            DGV.DataSource = Tb
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click, DGV.CellDoubleClick
        If DGV.CurrentRow IsNot Nothing Then
            AddressIP = DGV.CurrentRow.Cells("IPAddress").Value.ToString
            DeviceNo = DGV.CurrentRow.Cells("TerminalNo").Value.ToString
        End If
        Close()
    End Sub
End Class
