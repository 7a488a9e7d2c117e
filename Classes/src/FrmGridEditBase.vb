Imports System.Data.SqlClient

''' <summary>
''' The base of the report screens whose figures are typed in the grid (debit limits, opening balances, the items'
''' sales prices): only the EditColumns are typed in; Save hands each changed row to SaveRow on one open connection,
''' then lists them again. Save before anything is shown says the EmptyMsg message.
''' </summary>
Public MustInherit Class FrmGridEditBase
    Inherits FrmReportBase

    Dim Clsmain As New ClsClasses
    ''' <summary>The columns typed in.</summary>
    Protected EditColumns As String() = {}
    ''' <summary>The message (GetMsg) of a Save with nothing shown.</summary>
    Protected EmptyMsg As String = ""
    Private ReadOnly PanelSave As New Panel
    Private WithEvents BtnSave As New Button

    Public Sub New()
        ShowPeriod = False
        DGV.ReadOnly = False
        BtnSave.Name = "BtnSave"
        BtnSave.Text = "Save"
        BtnSave.SetBounds(4, 4, 90, 26)
        PanelSave.Dock = DockStyle.Bottom
        PanelSave.Height = 34
        PanelSave.Controls.Add(BtnSave)
        Me.Controls.Add(PanelSave)
        AddHandler DGV.DataBindingComplete, AddressOf DGV_DataBindingComplete
    End Sub

    ''' <summary>Writes one row whose figures were changed.</summary>
    Protected MustOverride Sub SaveRow(ByVal Cmd As SqlCommand, ByVal R As DataRow)

    Private Sub DGV_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs)
        For Each Col As DataGridViewColumn In DGV.Columns
            Col.ReadOnly = Not EditColumns.Contains(Col.Name)
        Next
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If TypeOf DGV.DataSource IsNot DataTable Then
            MessageBox.Show(Clsmain.GetMsg(EmptyMsg), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' The value typed in the current row is taken into its row of the table.
        DGV.EndEdit()
        Me.BindingContext(DGV.DataSource).EndCurrentEdit()
        Try
            Using con As New SqlConnection(SqlConstring), cmd As New SqlCommand("", con)
                con.Open()
                For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
                    If R.RowState = DataRowState.Modified Then SaveRow(cmd, R)
                Next
            End Using
            MessageBox.Show(Clsmain.GetMsg("FinishSave"), Clsmain.GetMsg("HeaderRepN"))
            ShowReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
End Class
