Imports System.Data.SqlClient
''' <summary>
''' The base of the plain imports from an Excel sheet, as FrmImportCustomer reads one (Excel through
''' CreateObject("Excel.Application"), the first sheet's used range): row 1 holds the English headers of Headers in
''' their order, the data starts in row 2, a row without its first column is left out. Browse reads the file into the
''' grid, Import saves each row through SaveRow and says how many were saved and which were not, and why.
''' </summary>
Public MustInherit Class FrmImportSheet
    Inherits Form

    Protected Clsmain As New ClsClasses
    Public PanelTop As New FlowLayoutPanel
    Public WithEvents BtnBrowse As New Button, BtnOkDevice As New Button, BbtCancelDevice As New Button
    Public TxtPath As New Label
    Public DataGridView1 As New DataGridView
    Public OpenFileDialog1 As New OpenFileDialog
    ''' <summary>The sheet's columns, in their order; the grid's columns have the same names.</summary>
    Protected Headers As String() = {}

    Public Sub New()
        Me.ClientSize = New Size(860, 480)
        PanelTop.Dock = DockStyle.Top
        PanelTop.AutoSize = True
        PanelTop.Padding = New Padding(4)
        BtnBrowse.Text = "Browse" : BtnOkDevice.Text = "Import" : BbtCancelDevice.Text = "Exit"
        BtnOkDevice.Enabled = False
        TxtPath.AutoSize = True : TxtPath.Margin = New Padding(3, 7, 0, 0) : TxtPath.Text = "No file"
        PanelTop.Controls.AddRange(New Control() {BtnBrowse, BtnOkDevice, BbtCancelDevice, TxtPath})
        DataGridView1.Dock = DockStyle.Fill
        DataGridView1.AllowUserToAddRows = False
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.Controls.AddRange(New Control() {DataGridView1, PanelTop})
    End Sub

    ''' <summary>Saves one row of the grid; returns "" when saved, else why it was not.</summary>
    Protected MustOverride Function SaveRow(ByVal Row As DataRow) As String

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        OpenFileDialog1.Filter = "Excel Files (*.xlsx;*.xls)|*.xlsx;*.xls"
        OpenFileDialog1.Title = Clsmain.GetMsg("ImportDataFromExcel")
        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        TxtPath.Text = OpenFileDialog1.FileName
        ReadExcelFile()
    End Sub

    ''' <summary>Reads the sheet of TxtPath into the grid; the headers must be Headers.</summary>
    Function ReadExcelFile() As Boolean
        Dim Tb As New DataTable
        For Each H As String In Headers
            Tb.Columns.Add(H)
        Next
        DataGridView1.DataSource = Tb
        BtnOkDevice.Enabled = False
        Dim oExcel As Object = Nothing, oBook As Object = Nothing
        Try
            oExcel = CreateObject("Excel.Application")
            oBook = oExcel.Workbooks.Open(TxtPath.Text, False, True)
            Dim Values As Object(,) = TryCast(oBook.Worksheets(1).UsedRange.Value2, Object(,))
            Dim Ok As Boolean = Values IsNot Nothing AndAlso Values.GetUpperBound(1) - Values.GetLowerBound(1) + 1 >= Headers.Length
            Dim R0 As Integer = 0, C0 As Integer = 0
            If Ok Then
                R0 = Values.GetLowerBound(0) : C0 = Values.GetLowerBound(1)
                For i As Integer = 0 To Headers.Length - 1
                    If Not String.Equals(CellText(Values(R0, C0 + i)).Replace(" ", ""), Headers(i), StringComparison.OrdinalIgnoreCase) Then Ok = False
                Next
            End If
            If Not Ok Then
                MessageBox.Show(Clsmain.GetMsg("SelectFileExcel") & vbCrLf & String.Join(", ", Headers), Clsmain.GetMsg("HeaderRepN"))
                Return False
            End If
            For r As Integer = R0 + 1 To Values.GetUpperBound(0)
                If CellText(Values(r, C0)) = "" Then Continue For
                Dim NewRow As DataRow = Tb.NewRow
                For i As Integer = 0 To Headers.Length - 1
                    NewRow(i) = CellText(Values(r, C0 + i))
                Next
                Tb.Rows.Add(NewRow)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            Try
                If oBook IsNot Nothing Then oBook.Close(False)
                If oExcel IsNot Nothing Then oExcel.Quit()
            Catch
            End Try
        End Try
        If Tb.Rows.Count = 0 Then
            MessageBox.Show(Clsmain.GetMsg("AddFileN"), Clsmain.GetMsg("HeaderRepN"))
            Return False
        End If
        BtnOkDevice.Enabled = True
        MessageBox.Show(Clsmain.GetMsg("ImportedRecords") & " : " & Tb.Rows.Count, Clsmain.GetMsg("HeaderRepN"))
        Return True
    End Function

    Protected Shared Function CellText(ByVal Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return ""
        Return Convert.ToString(Value, Globalization.CultureInfo.InvariantCulture).Trim
    End Function

    ''' <summary>Saves the grid's rows once; says how many were saved and lists the others with the reason.</summary>
    Private Sub BtnOkDevice_Click(sender As Object, e As EventArgs) Handles BtnOkDevice.Click
        Dim Skipped As New List(Of String)
        Dim Saved As Integer = 0
        For Each R As DataRow In CType(DataGridView1.DataSource, DataTable).Rows
            Dim Why As String
            Try
                Why = SaveRow(R)
            Catch ex As Exception
                Why = ex.Message
            End Try
            If Why = "" Then Saved += 1 Else Skipped.Add(R(0).ToString & " : " & Why)
        Next
        BtnOkDevice.Enabled = False
        MessageBox.Show(Clsmain.GetMsg("ImportedRecords") & " : " & Saved & If(Skipped.Count > 0, vbCrLf & String.Join(vbCrLf, Skipped), ""), Clsmain.GetMsg("HeaderRepN"))
    End Sub

    Private Sub BbtCancelDevice_Click(sender As Object, e As EventArgs) Handles BbtCancelDevice.Click
        Me.Close()
    End Sub

    ''' <summary>The first column of the first row of a query; the values are its parameters @p0, @p1 …</summary>
    Protected Shared Function Scalar(ByVal Sql As String, ByVal ParamArray Values() As Object) As Object
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand(Sql, Con)
            For i As Integer = 0 To Values.Length - 1
                Cmd.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            Con.Open()
            Return Cmd.ExecuteScalar()
        End Using
    End Function
End Class
