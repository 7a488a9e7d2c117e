Imports System.Data.SqlClient
''' <summary>
''' The base of the HR lists (departments, jobs, qualifications, employee statuses, employees, salaries, exit
''' permissions, loan forms): the rows of one table in a grid, and above it a field per column with New, Save and
''' Delete. The key column numbers a new row (the highest number plus one); a click on a row shows it in the fields.
''' Each screen names its table, key, columns (AddText, AddCheck, AddDate, AddList) and the column that must not be
''' empty in its constructor.
''' </summary>
Public Class FrmMasterList
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New Classes.ClsClasses
    Protected TableName As String = ""
    Protected KeyColumn As String = ""
    ''' <summary>The column that Save refuses empty, and the message it shows then.</summary>
    Protected RequiredColumn As String = ""
    Protected RequiredMsg As String = "SelectNameN"
    Friend PanelFields As New FlowLayoutPanel
    Public LblKey As New Label, TxtKey As New TextBox
    Public WithEvents BtnNew As New Button, BtnSave As New Button, BtnDelete As New Button
    Public WithEvents DGV As New DataGridView
    Private ReadOnly Fields As New Dictionary(Of String, Control)
    ''' <summary>Values every saved row takes (the branch of an employee).</summary>
    Private ReadOnly Fixed As New Dictionary(Of String, Object)

    Public Sub New()
        Me.ClientSize = New Size(900, 520)
        PanelFields.Dock = DockStyle.Top
        PanelFields.AutoSize = True
        PanelFields.Padding = New Padding(4)
        LblKey.Text = "No" : LblKey.AutoSize = True : LblKey.Margin = New Padding(3, 7, 0, 0)
        TxtKey.Width = 70 : TxtKey.ReadOnly = True
        BtnNew.Text = "New" : BtnSave.Text = "Save" : BtnDelete.Text = "Delete"
        PanelFields.Controls.AddRange(New Control() {LblKey, TxtKey, BtnNew, BtnSave, BtnDelete})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.Controls.AddRange(New Control() {DGV, PanelFields})
    End Sub

    Private Function AddField(Of T As Control)(ByVal Column As String, ByVal Caption As String, ByVal Field As T) As T
        Field.Name = Column
        ' The label and its field sit in one box, so that a row that wraps keeps them together.
        Dim Pair As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False, .Margin = New Padding(0)}
        If Caption <> "" Then Pair.Controls.Add(New Label With {.Text = Caption, .AutoSize = True, .Margin = New Padding(3, 7, 0, 0)})
        Pair.Controls.Add(Field)
        Dim At As Integer = PanelFields.Controls.IndexOf(BtnNew)
        PanelFields.Controls.Add(Pair)
        PanelFields.Controls.SetChildIndex(Pair, At)
        Fields(Column) = Field
        Return Field
    End Function

    Protected Function AddText(ByVal Column As String, ByVal Caption As String, Optional ByVal Width As Integer = 160) As TextBox
        Return AddField(Column, Caption, New TextBox With {.Width = Width})
    End Function

    ''' <summary>A number (0 when empty).</summary>
    Protected Function AddNumber(ByVal Column As String, ByVal Caption As String) As TextBox
        Return AddField(Column, Caption, New TextBox With {.Width = 80, .Tag = "N"})
    End Function

    Protected Function AddCheck(ByVal Column As String, ByVal Caption As String) As CheckBox
        Return AddField(Column, "", New CheckBox With {.Text = Caption, .AutoSize = True})
    End Function

    ''' <summary>A date kept as text yyyy/MM/dd, as the documents store their dates.</summary>
    Protected Function AddDate(ByVal Column As String, ByVal Caption As String) As DateTimePicker
        Return AddField(Column, Caption, New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy/MM/dd", .Width = 110})
    End Function

    ''' <summary>A list of the rows of Sql (value, name); the column keeps the value.</summary>
    Protected Function AddList(ByVal Column As String, ByVal Caption As String, ByVal Sql As String) As ComboBox
        Dim Cmb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 170}
        Try
            Dim Tb As New DataTable
            Using Ad As New SqlDataAdapter(Sql, SqlConstring)
                Ad.Fill(Tb)
            End Using
            Cmb.ValueMember = Tb.Columns(0).ColumnName
            Cmb.DisplayMember = Tb.Columns(1).ColumnName
            Cmb.DataSource = Tb
        Catch ex As Exception
        End Try
        Return AddField(Column, Caption, Cmb)
    End Function

    Protected Sub AddFixed(ByVal Column As String, ByVal Value As Object)
        Fixed(Column) = Value
    End Sub

    ''' <summary>A field's value as its column keeps it.</summary>
    Protected Function FieldValue(ByVal Column As String) As Object
        Dim C As Control = Fields(Column)
        If TypeOf C Is CheckBox Then Return CType(C, CheckBox).Checked
        If TypeOf C Is DateTimePicker Then Return CType(C, DateTimePicker).Value.ToString("yyyy/MM/dd")
        If TypeOf C Is ComboBox Then
            Dim V As Object = CType(C, ComboBox).SelectedValue
            Return If(V Is Nothing OrElse IsDBNull(V), "", V)
        End If
        If "N".Equals(C.Tag) Then Return Val(C.Text)
        Return C.Text.Trim
    End Function

    Private Sub SetField(ByVal Column As String, ByVal Value As Object)
        Dim C As Control = Fields(Column)
        Dim Text As String = If(IsDBNull(Value) OrElse Value Is Nothing, "", Value.ToString)
        If TypeOf C Is CheckBox Then
            CType(C, CheckBox).Checked = (Text = "True" Or Text = "1")
        ElseIf TypeOf C Is DateTimePicker Then
            Dim D As Date
            If Date.TryParse(Text, D) Then CType(C, DateTimePicker).Value = D
        ElseIf TypeOf C Is ComboBox Then
            ' The row's value is found by its text (under Mono a value of another type selects nothing).
            Dim Cmb As ComboBox = CType(C, ComboBox)
            Cmb.SelectedIndex = -1
            Dim Tb As DataTable = TryCast(Cmb.DataSource, DataTable)
            If Tb IsNot Nothing Then
                For i As Integer = 0 To Tb.Rows.Count - 1
                    If Tb.Rows(i)(0).ToString = Text Then Cmb.SelectedIndex = i
                Next
            End If
        Else
            C.Text = Text
        End If
    End Sub

    Private Sub FrmMasterList_Load(sender As Object, e As EventArgs) Handles Me.Load
        FillGrid()
        NewRecord()
    End Sub

    Sub FillGrid()
        Try
            Dim Tb As New DataTable
            Using Ad As New SqlDataAdapter("Select " & KeyColumn & "," & String.Join(",", Fields.Keys) & " from " & TableName & " Order By " & KeyColumn, SqlConstring)
                Ad.Fill(Tb)
            End Using
            DGV.DataSource = Tb
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>Empties the fields for a new row numbered after the highest.</summary>
    Sub NewRecord()
        Dim Max As Double = 0
        Dim Tb As DataTable = TryCast(DGV.DataSource, DataTable)
        If Tb IsNot Nothing Then
            For Each R As DataRow In Tb.Rows
                Max = Math.Max(Max, Val(R(KeyColumn).ToString))
            Next
        End If
        TxtKey.Text = (Max + 1).ToString
        For Each Column As String In Fields.Keys
            Dim C As Control = Fields(Column)
            If TypeOf C Is CheckBox Then
                CType(C, CheckBox).Checked = False
            ElseIf TypeOf C Is DateTimePicker Then
                CType(C, DateTimePicker).Value = Date.Today
            ElseIf TypeOf C Is ComboBox Then
                CType(C, ComboBox).SelectedIndex = -1
            Else
                C.Text = ""
            End If
        Next
    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NewRecord()
    End Sub

    Private Sub DGV_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Dim R As DataRowView = CType(DGV.Rows(e.RowIndex).DataBoundItem, DataRowView)
        TxtKey.Text = R(KeyColumn).ToString
        For Each Column As String In Fields.Keys
            SetField(Column, R(Column))
        Next
    End Sub

    ''' <summary>Whether the table holds a row of the key shown.</summary>
    Private Function KeyExists() As Boolean
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Select count(*) from " & TableName & " where " & KeyColumn & "=@Key", Con)
            Cmd.Parameters.AddWithValue("@Key", TxtKey.Text)
            Con.Open()
            Return CInt(Cmd.ExecuteScalar()) > 0
        End Using
    End Function

    ''' <summary>Saves the fields as the row of the key shown: updates it where it exists, else adds it.</summary>
    Public Sub SaveRecord()
        If RequiredColumn <> "" AndAlso FieldValue(RequiredColumn).ToString = "" Then
            MessageBox.Show(Clsmain.GetMsg(RequiredMsg), Clsmain.GetMsg("HeaderRepN"))
            Fields(RequiredColumn).Focus()
            Exit Sub
        End If
        Dim Columns As New List(Of String)(Fields.Keys)
        Columns.AddRange(Fixed.Keys)
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Dim Sql As String
            If KeyExists() Then
                Sql = "Update " & TableName & " set " & String.Join(",", Columns.Select(Function(C) C & "=@" & C)) & " where " & KeyColumn & "=@Key"
            Else
                Sql = "Insert into " & TableName & " (" & KeyColumn & "," & String.Join(",", Columns) & ") values (@Key," & String.Join(",", Columns.Select(Function(C) "@" & C)) & ")"
            End If
            Using Cmd As New SqlCommand(Sql, Con)
                Cmd.Parameters.AddWithValue("@Key", TxtKey.Text)
                For Each Column As String In Fields.Keys
                    Cmd.Parameters.AddWithValue("@" & Column, FieldValue(Column))
                Next
                For Each Column As String In Fixed.Keys
                    Cmd.Parameters.AddWithValue("@" & Column, Fixed(Column))
                Next
                Cmd.ExecuteNonQuery()
            End Using
        End Using
        FillGrid()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SaveRecord()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If Not KeyExists() Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Delete from " & TableName & " where " & KeyColumn & "=@Key", Con)
            Cmd.Parameters.AddWithValue("@Key", TxtKey.Text)
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
        FillGrid()
        NewRecord()
    End Sub
End Class
