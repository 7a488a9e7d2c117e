Imports System.Data.SqlClient
''' <summary>
''' The base of the plain settings screens: rows of a caption beside its field (AddText, AddCheck, AddList,
''' AddChoice), each field named as the value it keeps, with Save and Exit under them. The values are the
''' registry values under the application's key (GetRegValue, SetCommCurrentUserVar) that the cashier, printing
''' and scale code reads; a screen whose values live in a table overrides LoadValues (with LoadRow) and SaveValues.
''' A check box keeps "True"/"False", a list (AddList) the number of its item, a field or a choice its text.
''' </summary>
Public Class FrmSettingsBase
    Inherits Form

    Protected Clsmain As New ClsClasses
    Public WithEvents BtnSave As New Button
    Public WithEvents BtnExit As New Button
    ''' <summary>The fields by the name of the value each keeps, in the order of the rows.</summary>
    Protected ReadOnly Fields As New Dictionary(Of String, Control)
    Private NextTop As Integer = 12

    Public Sub New()
        Me.ClientSize = New Size(560, 100)
        Me.StartPosition = FormStartPosition.CenterScreen
        BtnSave.Name = "BtnSave" : BtnSave.Text = "Save"
        BtnExit.Name = "BtnExit" : BtnExit.Text = "Exit"
        Me.Controls.AddRange(New Control() {BtnSave, BtnExit})
        PlaceButtons()
    End Sub

    ''' <summary>A row: the caption, then the field (named Key) beside it; the buttons move under it.</summary>
    Protected Function AddRow(Of T As Control)(ByVal Key As String, ByVal Caption As String, ByVal Field As T) As T
        If Caption <> "" Then
            Me.Controls.Add(New Label With {.Name = "Lbl" & Key, .Text = Caption, .Location = New Point(12, NextTop + 3), .Size = New Size(220, 20)})
        End If
        Field.Name = Key
        Field.Location = New Point(240, NextTop)
        If Field.Width < 300 AndAlso Not TypeOf Field Is CheckBox Then Field.Width = 300
        Me.Controls.Add(Field)
        Fields(Key) = Field
        NextTop += Math.Max(Field.Height, 22) + 8
        PlaceButtons()
        Return Field
    End Function

    Protected Function AddText(ByVal Key As String, ByVal Caption As String) As TextBox
        Return AddRow(Key, Caption, New TextBox)
    End Function

    Protected Function AddCheck(ByVal Key As String, ByVal Caption As String) As CheckBox
        Return AddRow(Key, "", New CheckBox With {.Text = Caption, .AutoSize = False, .Size = New Size(300, 22)})
    End Function

    ''' <summary>A list whose value is the number of the item chosen (0 the first).</summary>
    Protected Function AddList(ByVal Key As String, ByVal Caption As String, ByVal ParamArray Items() As String) As ComboBox
        Dim Cmb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Cmb.Items.AddRange(Items)
        If Items.Length > 0 Then Cmb.SelectedIndex = 0
        Return AddRow(Key, Caption, Cmb)
    End Function

    ''' <summary>A field of its own text with the items offered to choose from (printers, ports).</summary>
    Protected Function AddChoice(ByVal Key As String, ByVal Caption As String, ByVal Items As IEnumerable(Of String)) As ComboBox
        Dim Cmb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown}
        Cmb.Items.AddRange(Items.Cast(Of Object).ToArray)
        Return AddRow(Key, Caption, Cmb)
    End Function

    ''' <summary>The printers of this computer.</summary>
    Protected Function Printers() As List(Of String)
        Dim Names As New List(Of String)
        Try
            For Each P As String In Drawing.Printing.PrinterSettings.InstalledPrinters
                Names.Add(P)
            Next
        Catch ex As Exception
        End Try
        Return Names
    End Function

    Private Sub PlaceButtons()
        BtnSave.Location = New Point(240, NextTop + 4)
        BtnExit.Location = New Point(BtnSave.Right + 8, NextTop + 4)
        Me.ClientSize = New Size(Me.ClientSize.Width, BtnSave.Bottom + 12)
    End Sub

    ''' <summary>A field's value as it is kept.</summary>
    Public Function FieldValue(ByVal Key As String) As String
        Dim C As Control = Fields(Key)
        If TypeOf C Is CheckBox Then Return CType(C, CheckBox).Checked.ToString
        If TypeOf C Is ComboBox AndAlso CType(C, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then Return CType(C, ComboBox).SelectedIndex.ToString
        Return C.Text.Trim
    End Function

    ''' <summary>Shows a kept value in its field.</summary>
    Public Sub SetField(ByVal Key As String, ByVal Value As Object)
        Dim V As String = If(Value Is Nothing OrElse IsDBNull(Value), "", Value.ToString)
        Dim C As Control = Fields(Key)
        If TypeOf C Is CheckBox Then
            CType(C, CheckBox).Checked = (V = "True" OrElse V = "1")
        ElseIf TypeOf C Is ComboBox AndAlso CType(C, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then
            Dim Cmb As ComboBox = CType(C, ComboBox)
            If Val(V) >= 0 AndAlso Val(V) < Cmb.Items.Count Then Cmb.SelectedIndex = CInt(Val(V))
        Else
            C.Text = V
        End If
    End Sub

    ''' <summary>Reads the kept values into the fields (the registry).</summary>
    Protected Overridable Sub LoadValues()
        For Each Key As String In Fields.Keys
            SetField(Key, Clsmain.GetRegValue(Clsmain.GetApplicationName, Key))
        Next
    End Sub

    ''' <summary>Reads the first row of a table's query into the fields of its columns' names (a screen whose values
    ''' live in a table calls it from its LoadValues).</summary>
    Protected Sub LoadRow(ByVal Sql As String)
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand(Sql, Con)
            Con.Open()
            Using Dr As SqlDataReader = Cmd.ExecuteReader
                If Dr.Read Then
                    For Each Key As String In Fields.Keys
                        SetField(Key, Dr(Key))
                    Next
                End If
            End Using
        End Using
    End Sub

    ''' <summary>Keeps the fields' values (the registry).</summary>
    Protected Overridable Sub SaveValues()
        For Each Key As String In Fields.Keys
            Clsmain.SetCommCurrentUserVar(Clsmain.GetApplicationName, Key, FieldValue(Key))
        Next
    End Sub

    ''' <summary>Whether the fields can be saved (each screen checks what it needs).</summary>
    Protected Overridable Function Validations() As Boolean
        Return True
    End Function

    Private Sub FrmSettingsBase_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadValues()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If Not Validations() Then Exit Sub
        Try
            SaveValues()
            MessageBox.Show(Clsmain.GetMsg("SaveSettingN"), Clsmain.GetMsg("HeaderRepN"))
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
