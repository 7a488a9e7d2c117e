' Stand-in for Excel's automation object (COM ProgId "Excel.Application"), which the import and
' template screens of BasicData (FrmImportItems, FrmImportCustomer, FrmImportEmployees) and
' Accounting (FrmMovementsEntry) create with CreateObject("Excel.Application") and drive late
' bound. Under Mono, CreateObject finds this class by its ProgId among the assemblies in the
' program's folder. Workbooks are real files: .xlsx (and .csv) read and written through MiniExcel.
' Old binary .xls files are read through ExcelDataReader; SaveAs always writes the .xlsx format.
' Cell formatting (bold, column widths) is kept in memory only.
Imports System.IO
Imports System.Runtime.InteropServices
Imports MiniExcelLibs

<ProgId("Excel.Application")>
Public Class ExcelApplication
    Public Property Visible As Boolean
    Public Property DisplayAlerts As Boolean = True
    Public Property ScreenUpdating As Boolean = True
    Public ReadOnly Property Workbooks As New Workbooks()

    Public Sub Quit()
        ' Quit only drops the open workbooks, saving nothing and never prompting as Excel does for
        ' unsaved work.
        Workbooks.Items.Clear()
    End Sub
End Class

Public Class Workbooks
    Friend ReadOnly Items As New List(Of Workbook)

    Public ReadOnly Property Count As Integer
        Get
            Return Items.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Object) As Workbook
        Get
            ' Only a 1-based number works here; Excel also accepts a workbook's name, which CInt
            ' cannot convert.
            Return Items(CInt(index) - 1)
        End Get
    End Property

    ''' <summary>A new workbook with one empty sheet.</summary>
    Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
        ' The Template argument is ignored, unlike Excel, which bases the new workbook on that
        ' file.
        Dim book As New Workbook("")
        book.Sheets.Add(New Worksheet("Sheet1"))
        Items.Add(book)
        Return book
    End Function

    ''' <summary>Opens a workbook file: every sheet's cells are read.</summary>
    Public Function Open(ByVal Filename As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing) As Workbook
        ' UpdateLinks and ReadOnly are ignored; a workbook opened read-only can still be saved
        ' over its file.
        Dim path As String = Workbook.LocalPath(Filename)
        If Not File.Exists(path) Then Throw New COMException("'" & Filename & "' could not be found.", &H800A03EC)
        Dim type As ExcelType = If(path.EndsWith(".csv", StringComparison.OrdinalIgnoreCase), ExcelType.CSV, ExcelType.XLSX)
        Dim book As New Workbook(path)
        If type = ExcelType.XLSX Then
            Dim head(1) As Byte
            Using s As FileStream = File.OpenRead(path)
                s.Read(head, 0, 2)
            End Using
            ' An .xlsx file is a zip archive ("PK"); anything else is taken as the old binary format.
            If head(0) <> AscW("P"c) OrElse head(1) <> AscW("K"c) Then
                OpenBinary(path, book)
                Items.Add(book)
                Return book
            End If
        End If
        Dim names As IEnumerable(Of String) = If(type = ExcelType.XLSX, MiniExcel.GetSheetNames(path), New List(Of String) From {"Sheet1"})
        For Each name As String In names
            Dim sheet As New Worksheet(name)
            Dim r As Integer = 0
            For Each row As Object In MiniExcel.Query(path, useHeaderRow:=False, sheetName:=If(type = ExcelType.XLSX, name, Nothing), excelType:=type)
                r += 1
                For Each cell As KeyValuePair(Of String, Object) In CType(row, IDictionary(Of String, Object))
                    If cell.Value IsNot Nothing AndAlso Not (TypeOf cell.Value Is String AndAlso CStr(cell.Value) = "") Then
                        sheet.SetCell(r, Worksheet.ColumnNumber(cell.Key), cell.Value)
                    End If
                Next
            Next
            book.Sheets.Add(sheet)
        Next
        If book.Sheets.Count = 0 Then book.Sheets.Add(New Worksheet("Sheet1"))
        Items.Add(book)
        Return book
    End Function

    ''' <summary>Reads every sheet of an old binary (.xls) workbook.</summary>
    Private Shared Sub OpenBinary(path As String, book As Workbook)
        Try
            Using stream As FileStream = File.OpenRead(path), reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateBinaryReader(stream)
                Do
                    Dim sheet As New Worksheet(reader.Name)
                    Dim r As Integer = 0
                    While reader.Read()
                        r += 1
                        For c As Integer = 0 To reader.FieldCount - 1
                            sheet.SetCell(r, c + 1, reader.GetValue(c))
                        Next
                    End While
                    book.Sheets.Add(sheet)
                Loop While reader.NextResult()
            End Using
        Catch ex As Exception
            Throw New COMException("The file '" & path & "' is not a workbook Excel can read: " & ex.Message, &H800A03EC)
        End Try
        If book.Sheets.Count = 0 Then book.Sheets.Add(New Worksheet("Sheet1"))
    End Sub
End Class

Public Class Workbook
    Friend ReadOnly Sheets As New List(Of Worksheet)
    Public Property FullName As String

    Friend Sub New(path As String)
        FullName = path
    End Sub

    Friend Shared Function LocalPath(name As String) As String
        If Path.DirectorySeparatorChar <> "\"c Then Return name.Replace("\"c, Path.DirectorySeparatorChar)
        Return name
    End Function

    ''' <summary>The sheets, or with an index (1-based number or name) one sheet.</summary>
    Public ReadOnly Property Worksheets(Optional ByVal index As Object = Nothing) As Object
        Get
            If index Is Nothing Then Return New Sheets(Sheets)
            Dim all As New Sheets(Sheets)
            Return all(index)
        End Get
    End Property

    ''' <summary>Writes every sheet's cells to the file (xlsx, or csv for a .csv name); FileFormat is not looked at.</summary>
    Public Sub SaveAs(ByVal Filename As String, Optional ByVal FileFormat As Object = Nothing)
        Dim path As String = LocalPath(Filename)
        Dim type As ExcelType = If(path.EndsWith(".csv", StringComparison.OrdinalIgnoreCase), ExcelType.CSV, ExcelType.XLSX)
        If type = ExcelType.CSV Then
            ' Only the first sheet goes to a CSV file, where Excel writes the active sheet.
            MiniExcel.SaveAs(path, Sheets(0).RowsForSave(), printHeader:=False, excelType:=type, overwriteFile:=True)
        Else
            Dim all As New Dictionary(Of String, Object)
            For Each sheet As Worksheet In Sheets
                all(sheet.Name) = sheet.RowsForSave()
            Next
            MiniExcel.SaveAs(path, all, printHeader:=False, excelType:=type, overwriteFile:=True)
        End If
        FullName = path
    End Sub

    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        ' Closing does not remove the workbook from Workbooks, so Count and Item still reach it,
        ' unlike Excel.
        If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) AndAlso FullName <> "" Then SaveAs(FullName)
    End Sub
End Class

Public Class Sheets
    Private ReadOnly list As List(Of Worksheet)

    Friend Sub New(list As List(Of Worksheet))
        Me.list = list
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return list.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Object) As Worksheet
        Get
            If TypeOf index Is String Then Return list.First(Function(s) String.Equals(s.Name, CStr(index), StringComparison.OrdinalIgnoreCase))
            Return list(CInt(index) - 1)
        End Get
    End Property
End Class

Public Class Worksheet
    Public Property Name As String
    Private ReadOnly store As New Dictionary(Of Long, Object)

    Friend Sub New(name As String)
        Me.Name = name
    End Sub

    Private Shared Function Key(row As Integer, col As Integer) As Long
        Return CLng(row) * 100000L + col
    End Function

    Friend Shared Function ColumnNumber(letters As String) As Integer
        Dim n As Integer = 0
        For Each ch As Char In letters.ToUpperInvariant()
            If ch >= "A"c AndAlso ch <= "Z"c Then n = n * 26 + (AscW(ch) - 64)
        Next
        Return n
    End Function

    Friend Shared Function ColumnLetters(col As Integer) As String
        Dim s As String = ""
        While col > 0
            Dim m As Integer = (col - 1) Mod 26
            s = ChrW(65 + m) & s
            col = (col - 1) \ 26
        End While
        Return s
    End Function

    Friend Function GetCell(row As Integer, col As Integer) As Object
        Dim v As Object = Nothing
        store.TryGetValue(Key(row, col), v)
        Return v
    End Function

    Friend Sub SetCell(row As Integer, col As Integer, value As Object)
        If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value) = "") Then
            store.Remove(Key(row, col))
        Else
            store(Key(row, col)) = value
        End If
    End Sub

    Friend Function Bounds(ByRef minRow As Integer, ByRef maxRow As Integer, ByRef minCol As Integer, ByRef maxCol As Integer) As Boolean
        If store.Count = 0 Then Return False
        minRow = Integer.MaxValue : minCol = Integer.MaxValue : maxRow = 0 : maxCol = 0
        For Each k As Long In store.Keys
            Dim r As Integer = CInt(k \ 100000L), c As Integer = CInt(k Mod 100000L)
            minRow = Math.Min(minRow, r) : maxRow = Math.Max(maxRow, r)
            minCol = Math.Min(minCol, c) : maxCol = Math.Max(maxCol, c)
        Next
        Return True
    End Function

    Friend Function RowsForSave() As List(Of Dictionary(Of String, Object))
        Dim rows As New List(Of Dictionary(Of String, Object))
        Dim minRow, maxRow, minCol, maxCol As Integer
        If Not Bounds(minRow, maxRow, minCol, maxCol) Then Return rows
        For r As Integer = 1 To maxRow
            Dim row As New Dictionary(Of String, Object)
            For c As Integer = 1 To maxCol
                row(ColumnLetters(c)) = GetCell(r, c)
            Next
            rows.Add(row)
        Next
        Return rows
    End Function

    ''' <summary>One cell (row, column), or all cells when no position is given.</summary>
    Public ReadOnly Property Cells(Optional ByVal row As Object = Nothing, Optional ByVal column As Object = Nothing) As Range
        Get
            If row Is Nothing Then Return New Range(Me, 1, 1, 1048576, 16384)
            Dim c As Integer = If(TypeOf column Is String, ColumnNumber(CStr(column)), CInt(column))
            Return New Range(Me, CInt(row), c, CInt(row), c)
        End Get
    End Property

    Public ReadOnly Property Rows(Optional ByVal index As Object = Nothing) As Range
        Get
            If index Is Nothing Then Return New Range(Me, 1, 1, 1048576, 16384)
            Return New Range(Me, CInt(index), 1, CInt(index), 16384)
        End Get
    End Property

    Public ReadOnly Property Columns(Optional ByVal index As Object = Nothing) As Range
        Get
            If index Is Nothing Then Return New Range(Me, 1, 1, 1048576, 16384)
            Dim c As Integer = If(TypeOf index Is String, ColumnNumber(CStr(index)), CInt(index))
            Return New Range(Me, 1, c, 1048576, c)
        End Get
    End Property

    ''' <summary>The block from the first to the last filled cell.</summary>
    Public ReadOnly Property UsedRange As Range
        Get
            Dim minRow, maxRow, minCol, maxCol As Integer
            If Not Bounds(minRow, maxRow, minCol, maxCol) Then Return New Range(Me, 1, 1, 1, 1)
            Return New Range(Me, minRow, minCol, maxRow, maxCol)
        End Get
    End Property
End Class

Public Class Range
    Private ReadOnly sheet As Worksheet
    Private ReadOnly row1, col1, row2, col2 As Integer

    Friend Sub New(sheet As Worksheet, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
        Me.sheet = sheet : Me.row1 = row1 : Me.col1 = col1 : Me.row2 = row2 : Me.col2 = col2
    End Sub

    Public ReadOnly Property Row As Integer
        Get
            Return row1
        End Get
    End Property

    Public ReadOnly Property Column As Integer
        Get
            Return col1
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return (row2 - row1 + 1) * (col2 - col1 + 1)
        End Get
    End Property

    ''' <summary>The cell values: a scalar for one cell, else a 1-based two-dimensional array.</summary>
    Public Property Value As Object
        Get
            Return Read(False)
        End Get
        Set(value As Object)
            Write(value)
        End Set
    End Property

    ''' <summary>As Value, with dates as serial numbers.</summary>
    Public Property Value2 As Object
        Get
            Return Read(True)
        End Get
        Set(value As Object)
            Write(value)
        End Set
    End Property

    Public ReadOnly Property Text As String
        Get
            ' The raw value in the current culture, not Excel's displayed text under the cell's
            ' number format.
            Return Convert.ToString(sheet.GetCell(row1, col1))
        End Get
    End Property

    ''' <summary>
    ''' Each Range has its own Font, and each Cells, Rows or Columns call makes a new Range, so Bold
    ''' set here is lost.
    ''' </summary>
    Public ReadOnly Property Font As New Font()

    Public ReadOnly Property Rows As Range
        Get
            ' Excel's Rows gives the range's rows, so Rows.Count is the row count; here Rows and
            ' Columns return this same range, whose Count is rows times columns.
            Return Me
        End Get
    End Property

    Public ReadOnly Property Columns As Range
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Does nothing; Excel would size the columns to their contents.
    ''' </summary>
    Public Sub AutoFit()
    End Sub

    Private Shared Function Raw(v As Object, serialDates As Boolean) As Object
        If serialDates AndAlso TypeOf v Is DateTime Then Return CDate(v).ToOADate()
        Return v
    End Function

    Private Function Read(serialDates As Boolean) As Object
        If row1 = row2 AndAlso col1 = col2 Then Return Raw(sheet.GetCell(row1, col1), serialDates)
        Dim rowsN As Integer = row2 - row1 + 1, colsN As Integer = col2 - col1 + 1
        Dim values As Object(,) = CType(Array.CreateInstance(GetType(Object), New Integer() {rowsN, colsN}, New Integer() {1, 1}), Object(,))
        For r As Integer = 1 To rowsN
            For c As Integer = 1 To colsN
                values(r, c) = Raw(sheet.GetCell(row1 + r - 1, col1 + c - 1), serialDates)
            Next
        Next
        Return values
    End Function

    Private Sub Write(value As Object)
        ' An array is written whole from the top-left cell even past the range's edges, where
        ' Excel fills only the range.
        If TypeOf value Is Array AndAlso CType(value, Array).Rank = 2 Then
            Dim a As Array = CType(value, Array)
            For r As Integer = 0 To a.GetLength(0) - 1
                For c As Integer = 0 To a.GetLength(1) - 1
                    sheet.SetCell(row1 + r, col1 + c, a.GetValue(a.GetLowerBound(0) + r, a.GetLowerBound(1) + c))
                Next
            Next
        Else
            ' A single value fills at most 10000 rows by 1000 columns of the range, where Excel
            ' fills all of it.
            For r As Integer = row1 To Math.Min(row2, row1 + 9999)
                For c As Integer = col1 To Math.Min(col2, col1 + 999)
                    sheet.SetCell(r, c, value)
                Next
            Next
        End If
    End Sub
End Class

Public Class Font
    Public Property Bold As Boolean
    Public Property Italic As Boolean
    Public Property Size As Double = 11
End Class
