Imports System.Data.SqlClient
''' <summary>
''' The documents' notices (main menu item FrmDocSystem): for each document type (MainDataDefault, MDDFrmValue 4)
''' whether saving a new one, or changing one, sends the SMS and the e-mail notice (AddSMSAuto, UpdateSMSAuto,
''' AddEmailAuto, UpdateEmailAuto, "True"/"False"), as the invoices' and job orders' SendMobile and SendEmails read
''' them. (The automatic posting of each type is on the system options.)
''' </summary>
Public Class FrmDocSystem
    Inherits Form

    Dim Clsmain As New ClsClasses
    Public DGV As New DataGridView
    Public WithEvents BtnSave As New Button
    Public WithEvents BtnExit As New Button
    Private ReadOnly PanelButtons As New FlowLayoutPanel
    ''' <summary>
    ''' Each name here is at once a grid column name, its DataPropertyName, a column of the query
    ''' and the Shown table, and an Update parameter, so renaming one means renaming it in all of
    ''' these places.
    ''' </summary>
    Private ReadOnly Flags As String() = {"AddSMSAuto", "UpdateSMSAuto", "AddEmailAuto", "UpdateEmailAuto"}
    ''' <summary>
    ''' Captions is read by the same index as Flags, so it must be at least as long as Flags.
    ''' </summary>
    Private ReadOnly Captions As String() = {"SMS on adding", "SMS on changing", "E-mail on adding", "E-mail on changing"}

    Public Sub New()
        Me.Name = "FrmDocSystem"
        Me.Text = "Documents' notices"
        Me.ClientSize = New Size(760, 520)
        DGV.Name = "DGV"
        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        ' Only the columns declared below are shown, and they bind to the Shown table by
        ' DataPropertyName.
        DGV.AutoGenerateColumns = False
        DGV.RowHeadersVisible = False
        ' Hidden, but each saved row reads it as the key of its Update.
        DGV.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "MDDCode", .DataPropertyName = "MDDCode", .Visible = False})
        DGV.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "MName", .DataPropertyName = "MName", .HeaderText = "Document", .ReadOnly = True, .Width = 220})
        For i As Integer = 0 To Flags.Length - 1
            DGV.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = Flags(i), .DataPropertyName = Flags(i), .HeaderText = Captions(i), .Width = 120})
        Next
        BtnSave.Name = "BtnSave" : BtnSave.Text = "Save"
        BtnExit.Name = "BtnExit" : BtnExit.Text = "Exit"
        PanelButtons.Dock = DockStyle.Bottom
        PanelButtons.Height = 36
        PanelButtons.Controls.AddRange(New Control() {BtnSave, BtnExit})
        Me.Controls.AddRange(New Control() {DGV, PanelButtons})
    End Sub

    Private Sub FrmDocSystem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowData()
    End Sub

    ''' <summary>The document types with their notices (an empty flag shows unchecked).</summary>
    Public Sub ShowData()
        Dim Tb As New DataTable
        Try
            ' currentLanguage "ar-Sa" selects MDDName and any other value selects MDDNameEng. The
            ' alias MName lets the name column bind either way.
            Dim Ad As New SqlDataAdapter("Select MDDCode," & If(currentLanguage = "ar-Sa", "MDDName", "MDDNameEng") & " as MName,AddSMSAuto,UpdateSMSAuto,AddEmailAuto,UpdateEmailAuto from MainDataDefault where MDDFrmValue=4 Order By MDDCode", SqlConstring)
            Ad.Fill(Tb)
            ' The stored flags are text, so they are copied into Boolean columns for the check
            ' boxes. Only the exact text "True" counts as checked, so "true", "1", NULL or "" show
            ' unchecked.
            Dim Shown As New DataTable
            Shown.Columns.Add("MDDCode", GetType(Integer))
            Shown.Columns.Add("MName", GetType(String))
            For Each F As String In Flags
                Shown.Columns.Add(F, GetType(Boolean))
            Next
            For Each R As DataRow In Tb.Rows
                ' The values follow Shown's column order, so the four flags here must stay in the
                ' order of Flags.
                Shown.Rows.Add(R("MDDCode"), R("MName").ToString, R("AddSMSAuto").ToString = "True", R("UpdateSMSAuto").ToString = "True", R("AddEmailAuto").ToString = "True", R("UpdateEmailAuto").ToString = "True")
            Next
            DGV.DataSource = Shown
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Writes every type's notices back, "True" or "False".</summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Commits a check box still being edited, so the last click is in the cell's Value before
        ' it is read.
        DGV.EndEdit()
        Try
            ' The Where clause also holds MDDFrmValue=4, so only document-type rows can change
            ' even if an MDDCode matches another row.
            Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Update MainDataDefault Set AddSMSAuto=@AddSMSAuto,UpdateSMSAuto=@UpdateSMSAuto,AddEmailAuto=@AddEmailAuto,UpdateEmailAuto=@UpdateEmailAuto Where MDDCode=@MDDCode And MDDFrmValue=4", Con)
                Con.Open()
                For Each Row As DataGridViewRow In DGV.Rows
                    ' The same command is reused for every row, so its parameters are cleared
                    ' first to avoid adding duplicate names.
                    Cmd.Parameters.Clear()
                    For Each F As String In Flags
                        ' A DBNull cell counts as False. The value is written as "True" or
                        ' "False", the text ShowData compares against.
                        Cmd.Parameters.AddWithValue("@" & F, If(CBool(If(IsDBNull(Row.Cells(F).Value), False, Row.Cells(F).Value)), "True", "False"))
                    Next
                    Cmd.Parameters.AddWithValue("@MDDCode", Row.Cells("MDDCode").Value)
                    Cmd.ExecuteNonQuery()
                Next
            End Using
            ' This is reached only after every row has been updated. Rows already written before
            ' an exception stay written, since no transaction wraps the loop.
            MessageBox.Show(Clsmain.GetMsg("SaveSettingN"), Clsmain.GetMsg("HeaderRepN"))
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
End Class
