Imports System.Data.SqlClient
''' <summary>
''' Stops every item, or makes every item active again (opened from the Items screen, BtnStopItems): the status the
''' Items screen keeps in StatsItems (0 active, 1 stopped; the documents refuse a stopped item).
''' </summary>
Public Class FrmStopAllItems
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New ClsClasses
    Public PanelTop As New FlowLayoutPanel
    Public LblStats As New Label, CmbStats As New ComboBox
    Public WithEvents BtnSave As New Button
    Public LblResult As New Label

    Public Sub New()
        Me.Name = "FrmStopAllItems"
        Me.Text = "Stop All Items"
        Me.ClientSize = New Size(460, 110)
        PanelTop.Dock = DockStyle.Top
        PanelTop.AutoSize = True
        PanelTop.Padding = New Padding(4)
        LblStats.Text = "Status" : LblStats.AutoSize = True : LblStats.Margin = New Padding(3, 7, 0, 0)
        CmbStats.DropDownStyle = ComboBoxStyle.DropDownList
        CmbStats.Items.AddRange(New Object() {"Active", "Stopped"})
        CmbStats.SelectedIndex = 1
        BtnSave.Text = "Apply to all items" : BtnSave.AutoSize = True
        PanelTop.Controls.AddRange(New Control() {LblStats, CmbStats, BtnSave})
        LblResult.Dock = DockStyle.Fill
        LblResult.TextAlign = ContentAlignment.MiddleCenter
        LblResult.Text = "Items changed: 0"
        Me.Controls.AddRange(New Control() {LblResult, PanelTop})
    End Sub

    ''' <summary>Gives every item the status chosen; says how many.</summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If MessageBox.Show(Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim Changed As Integer
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Update Items set StatsItems=@StatsItems", Con)
            Cmd.Parameters.AddWithValue("@StatsItems", CmbStats.SelectedIndex)
            Con.Open()
            Changed = Cmd.ExecuteNonQuery()
        End Using
        LblResult.Text = "Items changed: " & Changed
        MessageBox.Show(Clsmain.GetMsg("Done"), Clsmain.GetMsg("HeaderRepN"))
    End Sub
End Class
