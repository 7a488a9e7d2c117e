Imports System.Data.SqlClient

''' <summary>
''' The base of the plain report screens: a period (From/To, the financial year's start to today), the filters that
''' each report adds after it (AddFilter, AddList), Show, the grid of the rows that the report's one query
''' (ReportQuery) answers, and under it the totals of the report's TotalColumns. The query takes the period as
''' @From and @To (text yyyy/MM/dd, as the documents store their dates) and each filter's value under the name that
''' AddFilter or AddList gives it. A report without a period sets ShowPeriod False.
''' </summary>
Public Class FrmReportBase
    Inherits Form

    Friend WithEvents PanelFilters As New FlowLayoutPanel
    Public LblFrom As New Label, DTFrom As New DateTimePicker, LblTo As New Label, DTTo As New DateTimePicker
    Public WithEvents BtnShow As New Button
    Public DGV As New DataGridView
    Public LblTotals As New Label
    ''' <summary>The columns summed under the grid.</summary>
    Protected TotalColumns As String() = {}
    Private ReadOnly Filters As New Dictionary(Of String, Control)

    Public Sub New()
        Me.Text = "Report"
        Me.ClientSize = New Size(900, 520)
        PanelFilters.Dock = DockStyle.Top
        PanelFilters.AutoSize = True
        PanelFilters.Padding = New Padding(4)
        LblFrom.Text = "From" : LblTo.Text = "To" : BtnShow.Text = "Show"
        For Each Lbl As Label In {LblFrom, LblTo}
            Lbl.AutoSize = True
            Lbl.Margin = New Padding(3, 7, 0, 0)
        Next
        For Each DT As DateTimePicker In {DTFrom, DTTo}
            DT.Format = DateTimePickerFormat.Custom
            DT.CustomFormat = "yyyy/MM/dd"
            DT.Width = 110
        Next
        BtnShow.Width = 90
        PanelFilters.Controls.AddRange(New Control() {LblFrom, DTFrom, LblTo, DTTo, BtnShow})
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        LblTotals.Dock = DockStyle.Bottom
        LblTotals.Height = 28
        LblTotals.TextAlign = ContentAlignment.MiddleLeft
        LblTotals.Text = "Totals"
        Me.Controls.AddRange(New Control() {DGV, LblTotals, PanelFilters})
        Try
            DTFrom.Value = CDate(ClsClasses.GetSetting("D"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Whether the report has a period (From/To).</summary>
    Public Property ShowPeriod As Boolean
        Get
            Return LblFrom.Visible
        End Get
        Set(value As Boolean)
            For Each C As Control In {LblFrom, DTFrom, LblTo, DTTo}
                C.Visible = value
            Next
        End Set
    End Property

    ''' <summary>Adds a filter field after the period, with its label; the query reads its value as @Name.</summary>
    Protected Function AddFilter(Of T As Control)(ByVal Name As String, ByVal Caption As String, ByVal Field As T) As T
        Dim Lbl As New Label With {.Text = Caption, .AutoSize = True, .Margin = New Padding(3, 7, 0, 0)}
        Field.Name = Name
        If Field.Width < 120 Then Field.Width = 120
        Dim At As Integer = PanelFilters.Controls.IndexOf(BtnShow)
        PanelFilters.Controls.Add(Lbl)
        PanelFilters.Controls.Add(Field)
        PanelFilters.Controls.SetChildIndex(Lbl, At)
        PanelFilters.Controls.SetChildIndex(Field, At + 1)
        Filters(Name) = Field
        Return Field
    End Function

    ''' <summary>Adds a list filter of the rows of Sql (value, name), led by "All" (value 0); the query reads the chosen
    ''' value as @Name (0 for all).</summary>
    Protected Function AddList(ByVal Name As String, ByVal Caption As String, ByVal Sql As String, ByVal ParamArray Values() As Object) As ComboBox
        Dim Cmb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 180}
        Try
            Dim Tb As DataTable = ReadTable(Sql, Values)
            Dim All As DataRow = Tb.NewRow
            All(0) = 0
            All(1) = "All"
            Tb.Rows.InsertAt(All, 0)
            Cmb.DisplayMember = Tb.Columns(1).ColumnName
            Cmb.ValueMember = Tb.Columns(0).ColumnName
            Cmb.DataSource = Tb
        Catch ex As Exception
        End Try
        Return AddFilter(Name, Caption, Cmb)
    End Function

    ''' <summary>The report's query; the grid shows its rows.</summary>
    Protected Overridable Function ReportQuery() As String
        Return ""
    End Function

    ''' <summary>A filter's value as the query reads it: a list's chosen value (0 for all), a check box's 1/0, a
    ''' date's yyyy/MM/dd, else the text.</summary>
    Protected Function FilterValue(ByVal Name As String) As Object
        Dim C As Control = Filters(Name)
        If TypeOf C Is ComboBox AndAlso CType(C, ComboBox).DataSource IsNot Nothing Then
            Dim V As Object = CType(C, ComboBox).SelectedValue
            Return If(V Is Nothing OrElse IsDBNull(V), 0, V)
        ElseIf TypeOf C Is CheckBox Then
            Return If(CType(C, CheckBox).Checked, 1, 0)
        ElseIf TypeOf C Is DateTimePicker Then
            Return CType(C, DateTimePicker).Value.ToString("yyyy/MM/dd")
        End If
        Return C.Text.Trim
    End Function

    ''' <summary>Runs the report's query over the period and the filters, shows its rows and their totals.</summary>
    Public Sub ShowReport()
        Try
            Dim Tb As New DataTable
            Using con As New SqlConnection(SqlConstring), cmd As New SqlCommand(ReportQuery(), con), ad As New SqlDataAdapter(cmd)
                cmd.Parameters.AddWithValue("@From", DTFrom.Value.ToString("yyyy/MM/dd"))
                cmd.Parameters.AddWithValue("@To", DTTo.Value.ToString("yyyy/MM/dd"))
                cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
                For Each Name As String In Filters.Keys
                    cmd.Parameters.AddWithValue("@" & Name, FilterValue(Name))
                Next
                ad.Fill(Tb)
            End Using
            DGV.DataSource = Tb
            DGV.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            Dim Totals As New List(Of String)
            For Each Col As String In TotalColumns
                Dim Sum As Decimal = 0
                For Each R As DataRow In Tb.Rows
                    Sum += Val(R(Col).ToString)
                Next
                Totals.Add(Col & ": " & Sum.ToString("0.##"))
            Next
            LblTotals.Text = "Rows: " & Tb.Rows.Count & If(Totals.Count > 0, "   " & String.Join("   ", Totals), "")
        Catch ex As Exception
            MessageBox.Show(ex.Message, ClsClasses.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        ShowReport()
    End Sub
End Class
