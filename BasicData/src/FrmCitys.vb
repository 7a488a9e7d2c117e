Imports System.Data.SqlClient
''' <summary>
''' The list of cities (table Cities) under their countries: add a city or pick one. CIID hands back
''' the chosen or added CityID ("" when closed without one).
''' </summary>
Public Class FrmCitys
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saving a city also sets this, so closing the dialog right after a save hands back the new
    ''' city even without a double-click.
    ''' </summary>
    Public CIID As String = ""
    Friend WithEvents CmbCountry As New ComboBox
    Friend WithEvents TxtNameArb As New TextBox
    Friend WithEvents TxtNameEng As New TextBox
    Friend WithEvents BtnSave As New Button
    Friend WithEvents DGV As New DataGridView

    Public Sub New()
        Me.Text = "Cities"
        Me.Size = New Size(620, 400)
        Dim Pnl As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 30}
        CmbCountry.DropDownStyle = ComboBoxStyle.DropDownList : CmbCountry.Width = 150
        TxtNameArb.Width = 160 : TxtNameEng.Width = 160 : BtnSave.Text = "Save"
        Pnl.Controls.AddRange(New Control() {CmbCountry, TxtNameArb, TxtNameEng, BtnSave})
        DGV.Dock = DockStyle.Fill : DGV.ReadOnly = True : DGV.AllowUserToAddRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' The grid is added before the panel so the Top panel docks first and the Fill grid takes
        ' the rest.
        Me.Controls.Add(DGV) : Me.Controls.Add(Pnl)
    End Sub

    Private Sub FrmCitys_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim TbC As New DataTable
        Using Ad As New SqlDataAdapter("Select CountryID,CConNameArb,CConNameEng from Country Order By CountryID", SqlConstring)
            Ad.Fill(TbC)
        End Using
        CmbCountry.DisplayMember = If(currentLanguage = "en-Us", "CConNameEng", "CConNameArb")
        CmbCountry.ValueMember = "CountryID"
        CmbCountry.DataSource = TbC
        ' SelectionChangeCommitted fires only on a user's choice, not when binding selects the
        ' first country, so the grid is filled here for that starting country.
        FillData()
    End Sub

    Sub FillData()
        Dim Tb As New DataTable
        Using Ad As New SqlDataAdapter("Select CityID,CountryID,CityNameArb,CityNameEng from Cities where CountryID=@CountryID Order By CityID", SqlConstring)
            ' With no country selected, the filter becomes 0.
            Ad.SelectCommand.Parameters.AddWithValue("@CountryID", Val(If(CmbCountry.SelectedValue, 0).ToString))
            Ad.Fill(Tb)
        End Using
        DGV.DataSource = Tb
    End Sub

    Private Sub CmbCountry_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbCountry.SelectionChangeCommitted
        FillData()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' A country and at least one of the two names are required; otherwise nothing is saved.
        If CmbCountry.SelectedValue Is Nothing Or (TxtNameArb.Text.Trim = "" And TxtNameEng.Text.Trim = "") Then Exit Sub
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            ' The new ID is one above the highest in the table: a maximum of 12 gives 13, and an
            ' empty table gives 1 through isnull.
            Dim NewID As Integer = CInt(New SqlCommand("Select isnull(Max(CityID),0)+1 from Cities", Con).ExecuteScalar())
            Using Cmd As New SqlCommand("Insert into Cities (CityID,CountryID,CityNameArb,CityNameEng) values (@ID,@CountryID,@NameArb,@NameEng)", Con)
                Cmd.Parameters.AddWithValue("@ID", NewID)
                Cmd.Parameters.AddWithValue("@CountryID", Val(CmbCountry.SelectedValue.ToString))
                ' An empty name takes the other one, so typing only an English name stores it in
                ' both columns.
                Cmd.Parameters.AddWithValue("@NameArb", If(TxtNameArb.Text.Trim = "", TxtNameEng.Text.Trim, TxtNameArb.Text.Trim))
                Cmd.Parameters.AddWithValue("@NameEng", If(TxtNameEng.Text.Trim = "", TxtNameArb.Text.Trim, TxtNameEng.Text.Trim))
                Cmd.ExecuteNonQuery()
            End Using
            CIID = NewID.ToString
        End Using
        TxtNameArb.Text = "" : TxtNameEng.Text = ""
        ' The boxes are cleared and the list is reloaded so the new city shows under its country.
        FillData()
    End Sub

    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellDoubleClick
        ' A double-click on the header row gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        CIID = DGV.Rows(e.RowIndex).Cells("CityID").Value.ToString
        Me.Close()
    End Sub
End Class
