Imports System.Data.SqlClient
''' <summary>
''' The base of the plain lists of master data kept in MainData under one MFrmValue (the items' companies and sub
''' groups, the points of sale's departments and tables, the rows of the serial-number dialog): the list's rows in a
''' grid, and above it the fields of the chosen row (the name, the English name, and what each list adds with
''' AddField, a MainData column each) with New, Save and Delete. A new row takes the next MDCode of MainData and the
''' next MDCodeID of its list, in the branch signed in; a list kept per branch (ByBranch) shows the branch's rows only.
''' </summary>
Public MustInherit Class FrmMainDataList
    Inherits Form

    Dim Clsmain As New ClsClasses
    ''' <summary>The list's MFrmValue in MainData.</summary>
    Protected FrmValue As Integer
    ''' <summary>Whether the list is kept per branch (MBranchID).</summary>
    Protected ByBranch As Boolean
    Public PanelFields As New FlowLayoutPanel
    Public LblName As New Label, TxtName As New TextBox, LblNameEng As New Label, TxtNameEng As New TextBox
    Public WithEvents BtnNew As New Button, BtnSave As New Button, BtnDelete As New Button
    Public WithEvents DGV As New DataGridView
    Private ReadOnly Fields As New Dictionary(Of String, Control)
    ''' <summary>The MDCode of the row in the fields; 0 for a new one.</summary>
    Private MDCode As Integer = 0

    Public Sub New()
        Me.ClientSize = New Size(760, 480)
        PanelFields.Dock = DockStyle.Top
        PanelFields.AutoSize = True
        PanelFields.Padding = New Padding(4)
        LblName.Text = "Name" : LblNameEng.Text = "English name"
        BtnNew.Text = "New" : BtnSave.Text = "Save" : BtnDelete.Text = "Delete"
        For Each Lbl As Label In {LblName, LblNameEng}
            Lbl.AutoSize = True
            Lbl.Margin = New Padding(3, 7, 0, 0)
        Next
        TxtName.Width = 160 : TxtNameEng.Width = 160
        PanelFields.Controls.AddRange(New Control() {LblName, TxtName, LblNameEng, TxtNameEng, BtnNew, BtnSave, BtnDelete})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.MultiSelect = False
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.Controls.AddRange(New Control() {DGV, PanelFields})
    End Sub

    ''' <summary>Adds a field of the MainData column Column before the buttons, with its label: a list of choices
    ''' keeps the chosen index, a check box its True/False, any other field its text.</summary>
    Protected Function AddField(Of T As Control)(ByVal Column As String, ByVal Caption As String, ByVal Field As T) As T
        Dim Lbl As New Label With {.Text = Caption, .AutoSize = True, .Margin = New Padding(3, 7, 0, 0)}
        Field.Name = Column
        If TypeOf Field Is CheckBox Then
            Field.Text = Caption
            Field.AutoSize = True
            Lbl.Visible = False
        ElseIf Field.Width < 120 Then
            Field.Width = 120
        End If
        Dim At As Integer = PanelFields.Controls.IndexOf(BtnNew)
        PanelFields.Controls.Add(Lbl)
        PanelFields.Controls.Add(Field)
        PanelFields.Controls.SetChildIndex(Lbl, At)
        PanelFields.Controls.SetChildIndex(Field, At + 1)
        Fields(Column) = Field
        Return Field
    End Function

    Private Function FieldValue(ByVal C As Control) As Object
        If TypeOf C Is CheckBox Then Return CType(C, CheckBox).Checked
        If TypeOf C Is ComboBox AndAlso CType(C, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then Return Math.Max(CType(C, ComboBox).SelectedIndex, 0)
        Return C.Text.Trim
    End Function

    Private Sub SetField(ByVal C As Control, ByVal Value As Object)
        Dim Text As String = If(IsDBNull(Value), "", Value.ToString)
        If TypeOf C Is CheckBox Then
            CType(C, CheckBox).Checked = (Text = "True" Or Text = "1")
        ElseIf TypeOf C Is ComboBox AndAlso CType(C, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then
            CType(C, ComboBox).SelectedIndex = Math.Min(CInt(Val(Text)), CType(C, ComboBox).Items.Count - 1)
        Else
            C.Text = Text
        End If
    End Sub

    ''' <summary>The condition of the list's rows: its MFrmValue, and the branch where it is kept per branch.</summary>
    Private Function ListWhere() As String
        Return " where MFrmValue=@FrmValue" & If(ByBranch, " and MBranchID=@BranchID", "")
    End Function

    Private Sub AddListParameters(ByVal Cmd As SqlCommand)
        Cmd.Parameters.AddWithValue("@FrmValue", FrmValue.ToString)
        Cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
    End Sub

    Private Sub FrmMainDataList_Load(sender As Object, e As EventArgs) Handles Me.Load
        FillData()
        NewRecord()
    End Sub

    ''' <summary>Fills the grid with the list's rows.</summary>
    Sub FillData()
        Dim Extra As String = ""
        For Each Column As String In Fields.Keys
            Extra &= "," & Column
        Next
        Dim Tb As New DataTable
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Select MDCode,MDCodeID,MName,MNameEng" & Extra & " from MainData" & ListWhere() & " Order By MDCodeID,MDCode", Con), Ad As New SqlDataAdapter(Cmd)
            AddListParameters(Cmd)
            Ad.Fill(Tb)
        End Using
        DGV.DataSource = Tb
        DGV.Columns("MDCode").Visible = False
        DGV.Columns("MDCodeID").HeaderText = "No"
        DGV.Columns("MName").HeaderText = LblName.Text
        DGV.Columns("MNameEng").HeaderText = LblNameEng.Text
        For Each Column As String In Fields.Keys
            DGV.Columns(Column).HeaderText = If(TypeOf Fields(Column) Is CheckBox, Fields(Column).Text, PanelFields.Controls(PanelFields.Controls.IndexOf(Fields(Column)) - 1).Text)
        Next
    End Sub

    ''' <summary>Empties the fields for a new row.</summary>
    Sub NewRecord()
        MDCode = 0
        TxtName.Text = "" : TxtNameEng.Text = ""
        For Each C As Control In Fields.Values
            SetField(C, "")
        Next
        TxtName.Focus()
    End Sub

    Private Sub DGV_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ShowRecord(DGV.Rows(e.RowIndex))
    End Sub

    ''' <summary>Puts a row of the grid in the fields, to edit or delete it.</summary>
    Sub ShowRecord(ByVal Row As DataGridViewRow)
        MDCode = CInt(Row.Cells("MDCode").Value)
        TxtName.Text = Row.Cells("MName").Value.ToString
        TxtNameEng.Text = Row.Cells("MNameEng").Value.ToString
        For Each Column As String In Fields.Keys
            SetField(Fields(Column), Row.Cells(Column).Value)
        Next
    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NewRecord()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SaveRecord()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DeleteRecord()
    End Sub

    ''' <summary>Adds the row in the fields, or saves the changes of the row chosen; the name is needed and is not
    ''' taken by another row of the list.</summary>
    Sub SaveRecord()
        If TxtName.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectNameN"), Clsmain.GetMsg("HeaderRepN"))
            TxtName.Focus()
            Exit Sub
        End If
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Using Cmd As New SqlCommand("Select count(*) from MainData" & ListWhere() & " and MName=@MName and MDCode<>@MDCode", Con)
                AddListParameters(Cmd)
                Cmd.Parameters.AddWithValue("@MName", TxtName.Text.Trim)
                Cmd.Parameters.AddWithValue("@MDCode", MDCode)
                If CInt(Cmd.ExecuteScalar()) > 0 Then
                    MessageBox.Show(Clsmain.GetMsg("NameFoundN"), Clsmain.GetMsg("HeaderRepN"))
                    TxtName.Focus()
                    Exit Sub
                End If
            End Using
            Dim Sets As String = "", Cols As String = "", Vals As String = ""
            For Each Column As String In Fields.Keys
                Sets &= "," & Column & "=@" & Column
                Cols &= "," & Column
                Vals &= ",@" & Column
            Next
            Dim Sql As String
            If MDCode = 0 Then
                MDCode = CInt(Clsmain.MaxRecord2("MainData", "MDCode"))
                Sql = "Insert into MainData (MDCode,MDCodeID,MBranchID,MFrmValue,MName,MNameEng" & Cols & ") values (@MDCode,@MDCodeID,@BranchID,@FrmValue,@MName,@MNameEng" & Vals & ")"
            Else
                Sql = "Update MainData set MName=@MName,MNameEng=@MNameEng" & Sets & ListWhere() & " and MDCode=@MDCode"
            End If
            Using Cmd As New SqlCommand(Sql, Con)
                AddListParameters(Cmd)
                Cmd.Parameters.AddWithValue("@MDCode", MDCode)
                Cmd.Parameters.AddWithValue("@MDCodeID", Val(Clsmain.MaxRecord4("MainData", "MDCodeID", "MFrmValue", FrmValue.ToString)))
                Cmd.Parameters.AddWithValue("@MName", TxtName.Text.Trim)
                Cmd.Parameters.AddWithValue("@MNameEng", If(TxtNameEng.Text.Trim = "", TxtName.Text.Trim, TxtNameEng.Text.Trim))
                For Each Column As String In Fields.Keys
                    Cmd.Parameters.AddWithValue("@" & Column, FieldValue(Fields(Column)))
                Next
                Cmd.ExecuteNonQuery()
            End Using
        End Using
        FillData()
        NewRecord()
    End Sub

    ''' <summary>Deletes the row chosen, once the user agrees.</summary>
    Sub DeleteRecord()
        If MDCode = 0 Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Delete from MainData" & ListWhere() & " and MDCode=@MDCode", Con)
            AddListParameters(Cmd)
            Cmd.Parameters.AddWithValue("@MDCode", MDCode)
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
        FillData()
        NewRecord()
    End Sub
End Class
