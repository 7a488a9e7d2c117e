Imports System.Data.SqlClient
''' <summary>
''' The list of countries (table Country): add a country or pick one. COID hands back the chosen or
''' added CountryID ("" when closed without one).
''' </summary>
Public Class FrmCountries
    Inherits System.Windows.Forms.Form

    Public COID As String = ""
    Friend WithEvents TxtNameArb As New TextBox
    Friend WithEvents TxtNameEng As New TextBox
    Friend WithEvents BtnSave As New Button
    ''' <summary>
    ''' The grid is added before the panel so the Top panel docks first.
    ''' </summary>
    Friend WithEvents DGV As New DataGridView

    Public Sub New()
        Me.Text = "Countries"
        Me.Size = New Size(520, 400)
        Dim Pnl As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 30}
        TxtNameArb.Width = 180 : TxtNameEng.Width = 180 : BtnSave.Text = "Save"
        Pnl.Controls.AddRange(New Control() {TxtNameArb, TxtNameEng, BtnSave})
        DGV.Dock = DockStyle.Fill : DGV.ReadOnly = True : DGV.AllowUserToAddRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.Controls.Add(DGV) : Me.Controls.Add(Pnl)
    End Sub

    Private Sub FrmCountries_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The whole table is listed, ordered by CountryID.
        FillData()
    End Sub

    Sub FillData()
        Dim Tb As New DataTable
        Using Ad As New SqlDataAdapter("Select CountryID,CConNameArb,CConNameEng from Country Order By CountryID", SqlConstring)
            Ad.Fill(Tb)
        End Using
        DGV.DataSource = Tb
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' At least one name is required; otherwise nothing is saved.
        If TxtNameArb.Text.Trim = "" And TxtNameEng.Text.Trim = "" Then Exit Sub
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            ' The new ID is one above the highest: a maximum of 7 gives 8, and an empty table
            ' gives 1 through isnull.
            Dim NewID As Integer = CInt(New SqlCommand("Select isnull(Max(CountryID),0)+1 from Country", Con).ExecuteScalar())
            Using Cmd As New SqlCommand("Insert into Country (CountryID,CConNameArb,CConNameEng) values (@ID,@NameArb,@NameEng)", Con)
                Cmd.Parameters.AddWithValue("@ID", NewID)
                ' An empty name takes the other one, so a single typed name fills both columns.
                Cmd.Parameters.AddWithValue("@NameArb", If(TxtNameArb.Text.Trim = "", TxtNameEng.Text.Trim, TxtNameArb.Text.Trim))
                Cmd.Parameters.AddWithValue("@NameEng", If(TxtNameEng.Text.Trim = "", TxtNameArb.Text.Trim, TxtNameEng.Text.Trim))
                Cmd.ExecuteNonQuery()
            End Using
            ' Set on save as well, so closing the dialog right after a save hands back the new
            ' country without a double-click.
            COID = NewID.ToString
        End Using
        TxtNameArb.Text = "" : TxtNameEng.Text = ""
        FillData()
    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' A header double-click gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        COID = DGV.Rows(e.RowIndex).Cells("CountryID").Value.ToString
        Me.Close()
    End Sub
End Class
