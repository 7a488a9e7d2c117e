Imports System.Data.SqlClient
Imports System.Globalization
Imports Microsoft.Win32
''' <summary>
''' The shared helpers of every screen: reading single values, counts and next numbers from a
''' table, filling combo boxes and lists, registry settings, messages, amounts in words and the
''' audit trail. Every SQL helper runs on a connection of its own from SqlConstring.
''' </summary>
Partial Public Class ClsClasses

#Region "SQL helpers"

    ''' <summary>
    ''' SQL text with its values as parameters: "Col=" & Q(v) puts a placeholder in the text and v
    ''' in the list, and joining pieces with &amp; joins their texts and lists.
    ''' </summary>
    Private NotInheritable Class SqlText
        Public ReadOnly Text As String
        Public ReadOnly Values As New List(Of KeyValuePair(Of String, Object))
        Private Shared LastNo As Integer

        Public Sub New(ByVal Text As String)
            Me.Text = If(Text, "")
        End Sub

        Public Shared Function Value(ByVal V As Object) As SqlText
            Dim Name As String = "@v" & Threading.Interlocked.Increment(LastNo)
            Dim r As New SqlText(Name)
            r.Values.Add(New KeyValuePair(Of String, Object)(Name, V))
            Return r
        End Function

        Public Shared Widening Operator CType(ByVal Text As String) As SqlText
            Return New SqlText(Text)
        End Operator

        Public Shared Operator &(ByVal A As SqlText, ByVal B As SqlText) As SqlText
            Dim r As New SqlText(A.Text & B.Text)
            r.Values.AddRange(A.Values)
            r.Values.AddRange(B.Values)
            Return r
        End Operator

        ''' <summary>A command for the text on the connection, with fresh parameters of the values.</summary>
        Public Function Command(ByVal Con As SqlConnection) As SqlCommand
            Dim cmd As New SqlCommand(Text, Con)
            For Each kv As KeyValuePair(Of String, Object) In Values
                cmd.Parameters.Add(New SqlParameter(kv.Key, ParamValue(kv.Value)))
            Next
            Return cmd
        End Function

        ''' <summary>Nothing and DBNull as "" (as Quoted writes them); values with no SQL type as their text.</summary>
        Private Shared Function ParamValue(ByVal V As Object) As Object
            If V Is Nothing OrElse IsDBNull(V) Then Return ""
            Select Case Type.GetTypeCode(V.GetType)
                Case TypeCode.Object
                    If TypeOf V Is Byte() OrElse TypeOf V Is Guid OrElse TypeOf V Is TimeSpan Then Return V
                    Return V.ToString
                Case TypeCode.Char : Return V.ToString
                Case Else : Return V
            End Select
        End Function
    End Class

    ''' <summary>A value of the generated SQL, as a parameter.</summary>
    Private Shared Function Q(ByVal V As Object) As SqlText
        Return SqlText.Value(V)
    End Function

    ''' <summary>A value quoted into SQL text that callers put into their own SQL (a list for "in (…)").</summary>
    Private Shared Function Quoted(ByVal V As Object) As String
        If V Is Nothing OrElse IsDBNull(V) Then Return "''"
        Return "'" & Replace(V.ToString, "'", "''") & "'"
    End Function

    ''' <summary>Runs a query and returns its first value as text, "" when there is no row.</summary>
    Private Shared Function ExecScalar(ByVal Sql As SqlText) As String
        Using con As New SqlConnection(SqlConstring)
            con.Open()
            Using cmd As SqlCommand = Sql.Command(con)
                Dim o As Object = cmd.ExecuteScalar()
                If o Is Nothing OrElse IsDBNull(o) Then Return ""
                Return o.ToString
            End Using
        End Using
    End Function

    Private Shared Function ExecNonQuery(ByVal Sql As String, ParamArray Params() As SqlParameter) As Integer
        Using con As New SqlConnection(SqlConstring)
            con.Open()
            Using cmd As New SqlCommand(Sql, con)
                If Params IsNot Nothing Then cmd.Parameters.AddRange(Params)
                Return cmd.ExecuteNonQuery()
            End Using
        End Using
    End Function

    Private Shared Function GetTable(ByVal Sql As SqlText) As DataTable
        Dim dt As New DataTable
        Using con As New SqlConnection(SqlConstring)
            Using cmd As SqlCommand = Sql.Command(con), ad As New SqlDataAdapter(cmd)
                ad.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>The rows of a query on the program's database; the values are its parameters @p0, @p1 …</summary>
    Public Shared Function ReadTable(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
        Dim Tb As New DataTable
        Using con As New SqlConnection(SqlConstring), cmd As New SqlCommand(Sql, con), ad As New SqlDataAdapter(cmd)
            For i As Integer = 0 To Values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            ad.Fill(Tb)
        End Using
        Return Tb
    End Function

    Private Shared Function Where(ParamArray ColVal() As Object) As SqlText
        Dim s As SqlText = ""
        For i As Integer = 0 To ColVal.Length - 2 Step 2
            s = s & If(s.Text = "", " Where ", " And ") & ColVal(i).ToString & "=" & Q(ColVal(i + 1))
        Next
        Return s
    End Function

    Private Shared Function Scalar(ByVal Sql As SqlText) As Object
        Try
            Return ExecScalar(Sql)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Shared Function GetEnter2(ByVal TableName As String, ByVal FieldName As String) As Object
        Return Scalar("Select Top 1 " & FieldName & " From " & TableName)
    End Function

    Public Shared Function GetEnter4(ByVal TableName As String, ByVal FieldName As String, ByVal Col1 As String, ByVal Val1 As Object) As Object
        Return Scalar("Select Top 1 " & FieldName & " From " & TableName & Where(Col1, Val1))
    End Function

    Public Shared Function GetEnter6(ByVal TableName As String, ByVal FieldName As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object) As Object
        Return Scalar("Select Top 1 " & FieldName & " From " & TableName & Where(Col1, Val1, Col2, Val2))
    End Function

    Public Shared Function GetEnter8(ByVal TableName As String, ByVal FieldName As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal Col3 As String, ByVal Val3 As Object) As Object
        Return Scalar("Select Top 1 " & FieldName & " From " & TableName & Where(Col1, Val1, Col2, Val2, Col3, Val3))
    End Function

    Public Shared Function GetEnter10(ByVal TableName As String, ByVal FieldName As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal Col3 As String, ByVal Val3 As Object, ByVal Col4 As String, ByVal Val4 As Object) As Object
        Return Scalar("Select Top 1 " & FieldName & " From " & TableName & Where(Col1, Val1, Col2, Val2, Col3, Val3, Col4, Val4))
    End Function

    Private Shared Function CountOf(ByVal TableName As String, ByVal Filter As SqlText) As String
        Dim r As String = Scalar("Select Count(*) From " & TableName & Filter)
        Return If(r = "", "0", r)
    End Function

    Public Shared Function GetCount3(ByVal TableName As String, ByVal Col1 As String, ByVal Val1 As Object) As Object
        Return CountOf(TableName, Where(Col1, Val1))
    End Function

    Public Shared Function GetCount5(ByVal TableName As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object) As Object
        Return CountOf(TableName, Where(Col1, Val1, Col2, Val2))
    End Function

    Public Shared Function GetCount7(ByVal TableName As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal Col3 As String, ByVal Val3 As Object) As Object
        Return CountOf(TableName, Where(Col1, Val1, Col2, Val2, Col3, Val3))
    End Function

    Public Shared Function GetCount9(ByVal TableName As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal Col3 As String, ByVal Val3 As Object, ByVal Col4 As String, ByVal Val4 As Object) As Object
        Return CountOf(TableName, Where(Col1, Val1, Col2, Val2, Col3, Val3, Col4, Val4))
    End Function

    ''' <summary>Rows with Col1 = Val1 other than the record whose ColNot is ValNot (a duplicate check while editing).</summary>
    Public Shared Function GetCountNot5(ByVal TableName As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal ColNot As String, ByVal ValNot As Object) As Object
        Return CountOf(TableName, Where(Col1, Val1) & " And " & ColNot & "<>" & Q(ValNot))
    End Function

    Public Shared Function GetCountNot9(ByVal TableName As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal Col3 As String, ByVal Val3 As Object, ByVal ColNot As String, ByVal ValNot As Object) As Object
        Return CountOf(TableName, Where(Col1, Val1, Col2, Val2, Col3, Val3) & " And " & ColNot & "<>" & Q(ValNot))
    End Function

    ''' <summary>Runs the given query and returns its first value; "0" when it gives nothing.</summary>
    Public Shared Function MaxAccount(ByVal Sql As String) As Object
        Dim r As String = Scalar(Sql)
        Return If(r = "", "0", r)
    End Function

    ''' <summary>
    ''' The next number of a column (ColVal: its filter, column and value pairs): its largest value plus
    ''' one; for the first record 1, or for the first document of a type in a branch the start number
    ''' saved for it (DocumentSequenceSettings).
    ''' </summary>
    Private Shared Function NextNo(ByVal TableName As String, ByVal FieldName As String, ParamArray ColVal() As Object) As String
        Dim r As String = Scalar("Select Max(CAST(" & FieldName & " AS bigint)) From " & TableName & Where(ColVal))
        If r = "" Then Return Math.Max(SequenceStart(TableName, FieldName, ColVal), 1).ToString
        Return (Val(r) + 1).ToString
    End Function

    ''' <summary>
    ''' The start number saved for the document type that a numbering filter names: AllInvoices by
    ''' FrmValue, AllVouchers by FrmValueVoucher 0/1/2/3 (types 14, 15, 17, 35), MoveGaid 16,
    ''' FxiedAssets 21; 0 when the filter names no branch or type or none is saved.
    ''' </summary>
    Private Shared Function SequenceStart(ByVal TableName As String, ByVal FieldName As String, ByVal ColVal() As Object) As Integer
        Dim Branch As Object = Nothing, FrmValue As Object = Nothing
        For i As Integer = 0 To ColVal.Length - 2 Step 2
            Select Case ColVal(i).ToString.ToLower
                Case "branchid" : Branch = ColVal(i + 1)
                Case "frmvalue" : If TableName.ToLower = "allinvoices" Then FrmValue = ColVal(i + 1)
                Case "frmvaluevoucher"
                    Dim k As Integer = Val(If(ColVal(i + 1), "").ToString)
                    If TableName.ToLower = "allvouchers" AndAlso k >= 0 AndAlso k <= 3 Then FrmValue = Choose(k + 1, 14, 15, 17, 35)
            End Select
        Next
        Select Case TableName.ToLower & "." & FieldName.ToLower
            Case "allinvoices.invoiceid", "allvouchers.vouchercode"
            Case "movegaid.movecode" : FrmValue = 16
            Case "fxiedassets.assetcode" : FrmValue = 21
            Case Else : Return 0
        End Select
        If Branch Is Nothing OrElse FrmValue Is Nothing Then Return 0
        Return Val(Scalar("Select Top 1 SequenceNumber From DocumentSequenceSettings" & Where("BranchID", Branch, "FrmValue", FrmValue)))
    End Function

    Public Shared Function MaxRecord2(ByVal TableName As String, ByVal FieldName As String) As Object
        Return NextNo(TableName, FieldName)
    End Function

    Public Shared Function MaxRecordC2(ByVal TableName As String, ByVal FieldName As String) As Object
        Return NextNo(TableName, FieldName)
    End Function

    Public Shared Function MaxRecord4(ByVal TableName As String, ByVal FieldName As String, ByVal Col1 As String, ByVal Val1 As Object) As Object
        Return NextNo(TableName, FieldName, Col1, Val1)
    End Function

    Public Shared Function MaxRecord6(ByVal TableName As String, ByVal FieldName As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object) As Object
        Return NextNo(TableName, FieldName, Col1, Val1, Col2, Val2)
    End Function

    Public Shared Function MaxRecord8(ByVal TableName As String, ByVal FieldName As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal Col3 As String, ByVal Val3 As Object) As Object
        Return NextNo(TableName, FieldName, Col1, Val1, Col2, Val2, Col3, Val3)
    End Function

    ''' <summary>Closes the pooled connections after a long run of database work.</summary>
    Public Shared Sub DBOperation()
        Try
            SqlConnection.ClearAllPools()
            GC.Collect()
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Combo boxes and lists"

    Private Shared Sub Bind(ByVal Cmb As Object, ByVal dt As DataTable, ByVal DisplayMember As String, ByVal ValueMember As String)
        Try
            ' A grid's drop-down column: its cells (those made from here on) show names and keep keys.
            If TypeOf Cmb Is DataGridViewComboBoxColumn AndAlso Not TypeOf Cmb.CellTemplate Is KeyNameCell Then Cmb.CellTemplate = New KeyNameCell
            Cmb.DataSource = Nothing
            Cmb.DisplayMember = DisplayMember
            Cmb.ValueMember = ValueMember
            Cmb.DataSource = dt
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The cell of a grid's drop-down column that Bind fills. Mono's combo cell ignores DisplayMember and ValueMember
    ''' (it shows the key, opens its list on the first name and hands back the picked name) and raises no CellParsing:
    ''' this one shows the name of the key it holds, opens its list on it and turns the name picked back into its key.
    ''' </summary>
    Private Class KeyNameCell
        Inherits DataGridViewComboBoxCell

        Private Function Find(ByVal Member As String, ByVal Value As Object) As DataRow
            If TypeOf DataSource Is DataTable AndAlso Value IsNot Nothing Then
                For Each r As DataRow In CType(DataSource, DataTable).Rows
                    If r(Member).ToString = Value.ToString Then Return r
                Next
            End If
            Return Nothing
        End Function

        Protected Overrides Function GetFormattedValue(ByVal value As Object, ByVal rowIndex As Integer, ByRef cellStyle As DataGridViewCellStyle, ByVal valueTypeConverter As ComponentModel.TypeConverter, ByVal formattedValueTypeConverter As ComponentModel.TypeConverter, ByVal context As DataGridViewDataErrorContexts) As Object
            Dim Shown As Object = MyBase.GetFormattedValue(value, rowIndex, cellStyle, valueTypeConverter, formattedValueTypeConverter, context)
            Dim r As DataRow = Find(ValueMember, value)
            Return If(r Is Nothing, Shown, r(DisplayMember).ToString)
        End Function

        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As ComponentModel.TypeConverter, ByVal valueTypeConverter As ComponentModel.TypeConverter) As Object
            Dim r As DataRow = Find(DisplayMember, formattedValue)
            If r IsNot Nothing Then Return r(ValueMember)
            ' Nothing picked (a cell without a value, left as it was).
            If If(formattedValue, "").ToString = "" Then Return cellStyle.DataSourceNullValue
            Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
        End Function

        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            Dim Box As ComboBox = DataGridView.EditingControl
            Box.SelectedIndex = Box.FindStringExact(If(initialFormattedValue, "").ToString)
        End Sub
    End Class

    Private Shared Sub FillFrom(ByVal Sql As SqlText, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Cmb As Object)
        Try
            Bind(Cmb, GetTable(Sql), DisplayMember, ValueMember)
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub FILLCOMBOBOX4(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Cmb As Object)
        FillFrom("Select " & ValueMember & "," & DisplayMember & " From " & TableName, DisplayMember, ValueMember, Cmb)
    End Sub

    Public Shared Sub FILLCOMBOBOXACC4(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Cmb As Object)
        FillFrom("Select " & ValueMember & "," & DisplayMember & " From " & TableName, DisplayMember, ValueMember, Cmb)
    End Sub

    Public Shared Sub FILLCOMBOBOX6(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Cmb As Object, Optional ByVal Cmb2 As Object = Nothing)
        ' With seven arguments the sixth is the list's order (" Order By …") and the seventh the combo.
        If Cmb2 IsNot Nothing Then FillFrom("Select " & ValueMember & "," & DisplayMember & " From " & TableName & Where(Col1, Val1) & " " & Cmb.ToString, DisplayMember, ValueMember, Cmb2) : Exit Sub
        FillFrom("Select " & ValueMember & "," & DisplayMember & " From " & TableName & Where(Col1, Val1), DisplayMember, ValueMember, Cmb)
    End Sub

    Public Shared Sub FILLCOMBOBOX66(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Filter As String, ByVal Cmb As Object)
        FillFrom("Select " & ValueMember & "," & DisplayMember & " From " & TableName & " Where " & Filter, DisplayMember, ValueMember, Cmb)
    End Sub

    Public Shared Sub FILLCOMBOBOX6TREE(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Cmb As Object)
        FillFrom("Select " & ValueMember & "," & DisplayMember & " From " & TableName & Where(Col1, Val1), DisplayMember, ValueMember, Cmb)
    End Sub

    Public Shared Sub FILLCOMBOBOX8(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal Cmb As Object)
        FillFrom("Select " & ValueMember & "," & DisplayMember & " From " & TableName & Where(Col1, Val1, Col2, Val2), DisplayMember, ValueMember, Cmb)
    End Sub

    Public Shared Sub FILLCOMBOBOX10(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal Col3 As String, ByVal Val3 As Object, ByVal Cmb As Object)
        FillFrom("Select " & ValueMember & "," & DisplayMember & " From " & TableName & Where(Col1, Val1, Col2, Val2, Col3, Val3), DisplayMember, ValueMember, Cmb)
    End Sub

    Public Shared Sub FILLCOMBOBOXIN10(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal Col3 As String, ByVal Val3 As Object, ByVal Cmb As Object)
        FillFrom("Select " & ValueMember & "," & DisplayMember & " From " & TableName & Where(Col1, Val1, Col2, Val2) & " And " & Col3 & " In (" & Val3.ToString & ")", DisplayMember, ValueMember, Cmb)
    End Sub

    Public Shared Sub FILLCOMBOBOXUNIT8(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal OrderBy As String, ByVal Cmb As Object)
        FillFrom("Select " & ValueMember & "," & DisplayMember & " From " & TableName & Where(Col1, Val1, Col2, Val2) & " Order By " & OrderBy, DisplayMember, ValueMember, Cmb)
    End Sub

    Public Shared Sub FILLCategoryVat(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal KeyMember As String, ByVal Cmb As Object)
        FillFrom("Select " & ValueMember & "," & DisplayMember & "," & KeyMember & " From " & TableName, DisplayMember, ValueMember, Cmb)
    End Sub

    Public Shared Sub FILLCOMBOBOXORDERUSER4(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Lst As Object, ByVal DocNo As Object, ByVal PermissionString As String)
        FillDocList("Select " & DisplayMember & "," & ValueMember & " From " & TableName & " Order By " & ValueMember, DisplayMember, ValueMember, Lst)
    End Sub

    ''' <summary>
    ''' The document numbers (DisplayMember) of one kind of document in a list that the screens
    ''' step through; each item's value is the document's key (ValueMember).
    ''' </summary>
    Public Shared Sub FILLCOMBOBOXUSER8(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal Lst As Object, ByVal DocNo As Object, ByVal PermissionString As String)
        FillDocList("Select " & DisplayMember & "," & ValueMember & " From " & TableName & Where(Col1, Val1, Col2, Val2) & " Order By " & DisplayMember, DisplayMember, ValueMember, Lst)
    End Sub

    Public Shared Sub FILLCOMBOBOXUSER6(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Lst As Object, ByVal DocNo As Object, ByVal PermissionString As String)
        FillDocList("Select " & DisplayMember & "," & ValueMember & " From " & TableName & Where(Col1, Val1) & " Order By " & DisplayMember, DisplayMember, ValueMember, Lst)
    End Sub

    Private Shared Sub FillDocList(ByVal Sql As SqlText, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Lst As Object)
        Try
            Dim dt As DataTable = GetTable(Sql)
            ' Each item's text is the number as text, so that Lst.Text = "12" finds it.
            Dim lt As New DataTable
            lt.Columns.Add(DisplayMember, GetType(String))
            lt.Columns.Add("ValueKey", GetType(String))
            For Each r As DataRow In dt.Rows
                lt.Rows.Add(r(0).ToString, r(1).ToString)
            Next
            Bind(Lst, lt, DisplayMember, "ValueKey")
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub FILLCOMBOBOXORDER6(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Cmb As Object)
        FillFrom("Select " & ValueMember & "," & DisplayMember & " From " & TableName & Where(Col1, Val1) & " Order By " & ValueMember, DisplayMember, ValueMember, Cmb)
    End Sub

    ''' <summary>
    ''' Fills a combo box from a query whose columns are the value, the Arabic name and the English
    ''' name; the name shown follows the language. Mode "1" puts a blank row of value 0 first.
    ''' </summary>
    Public Shared Sub filldataset(ByVal Cmb As Object, ByVal Ds As DataSet, ByVal Sql As String, ByVal Mode As String)
        FillDataSetFrom(Cmb, Ds, Sql, Mode)
    End Sub

    Private Shared Sub FillDataSetFrom(ByVal Cmb As Object, ByVal Ds As DataSet, ByVal Sql As SqlText, ByVal Mode As String)
        Try
            If Ds Is Nothing Then Ds = New DataSet
            Dim dt As DataTable = GetTable(Sql)
            dt.TableName = "T" & Ds.Tables.Count
            Ds.Tables.Add(dt)
            If dt.Columns.Count = 0 Then Exit Sub
            Dim disp As Integer = If(dt.Columns.Count > 2 AndAlso currentLanguage <> "ar-Sa", 2, If(dt.Columns.Count > 1, 1, 0))
            If Mode = "1" Then
                Dim r As DataRow = dt.NewRow
                Try
                    r(0) = 0
                Catch ex As Exception
                End Try
                dt.Rows.InsertAt(r, 0)
            End If
            Bind(Cmb, dt, dt.Columns(disp).ColumnName, dt.Columns(0).ColumnName)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Refreshes the item list of one box: Mode "1" the item numbers, otherwise the names.</summary>
    Public Shared Sub FillDataSetItems(ByVal Cmb As Object, ByVal Ds As DataSet, ByVal Mode As String)
        Try
            Dim col As String = If(Mode = "1", "ItemID", If(currentLanguage = "ar-Sa", "ItemName", "ItemNameEng"))
            SetItemsSource(Cmb, GetTable("Select " & col & " From Items"), col)
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Sub SetItemsSource(ByVal Cmb As Object, ByVal dt As DataTable, ByVal Col As String)
        Dim src As New AutoCompleteStringCollection
        For Each r As DataRow In dt.Rows
            src.Add(r(Col).ToString)
        Next
        Cmb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        Cmb.AutoCompleteSource = AutoCompleteSource.CustomSource
        Cmb.AutoCompleteCustomSource = src
    End Sub

    Private Shared Sub FillItemBoxes(ByVal dt As DataTable, ByVal Boxes() As Object)
        Dim nameCol As String = If(currentLanguage = "ar-Sa", "ItemName", "ItemNameEng")
        For i As Integer = 0 To Boxes.Length - 1
            If Boxes(i) Is Nothing OrElse Not TypeOf Boxes(i) Is Control Then Continue For
            ' The last box takes the item names, the ones before it the item numbers.
            SetItemsSource(Boxes(i), dt, If(i = Boxes.Length - 1, nameCol, "ItemID"))
        Next
    End Sub

    ''' <summary>Item numbers and names offered as the user types in the item boxes.</summary>
    Public Shared Sub SetAutoComplete(ByVal CmbNo As Object, ByVal CmbName As Object, ByVal BranchNo As Object)
        Try
            FillItemBoxes(GetTable("Select ItemID,ItemName,ItemNameEng From Items"), New Object() {CmbNo, CmbName})
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub SetAutoComplete(ByVal CmbNoFrom As Object, ByVal CmbNoTo As Object, ByVal CmbName As Object, ByVal BranchNo As Object)
        Try
            FillItemBoxes(GetTable("Select ItemID,ItemName,ItemNameEng From Items"), New Object() {CmbNoFrom, CmbNoTo, CmbName})
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>As SetAutoComplete, for the items of one type (TypeItems).</summary>
    Public Shared Sub SetAutoCompleteT(ByVal CmbNo As Object, ByVal CmbName As Object, ByVal TypeItems As Object, ByVal BranchNo As Object)
        Try
            FillItemBoxes(GetTable("Select ItemID,ItemName,ItemNameEng From Items Where TypeItems=" & Q(TypeItems)), New Object() {CmbNo, CmbName})
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The batch numbers of an item in a warehouse.</summary>
    Public Shared Sub GetBatchNo(ByVal ItemNo As Object, ByVal BranchNo As Object, ByVal WarehouseID As Object, ByVal Cmb As Object)
        FillFrom("Select Distinct BatchNo From Quantity" & Where("ItemID", ItemNo, "BranchID", BranchNo, "WareHouseID", WarehouseID), "BatchNo", "BatchNo", Cmb)
    End Sub

    ''' <summary>The cost centers (MainData of MFrmValue 5) of a branch, with a blank first row of value 0.</summary>
    Public Shared Sub FillCostCenter(ByVal Cmb As Object, ByVal BranchNo As Object)
        FillDataSetFrom(Cmb, New DataSet, "SELECT MDCode,MName,MNameEng FROM MainData Where MFrmValue=5 And MBranchID=" & Q(BranchNo), "1")
    End Sub

    Private Shared Sub SearchInto(ByVal Sql As SqlText, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal Lst As Object)
        Try
            Bind(Lst, GetTable(Sql), DisplayMember, ValueMember)
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Function LikeText(ByVal SearchCol As String, ByVal SearchText As Object) As SqlText
        Return " " & SearchCol & " Like " & Q("%" & If(SearchText, "").ToString & "%")
    End Function

    ''' <summary>The rows whose SearchCol contains SearchText, listed in Lst.</summary>
    Public Shared Sub SearchTabNo6(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal SearchCol As String, ByVal SearchText As String, ByVal Lst As Object)
        SearchInto("Select " & ValueMember & "," & DisplayMember & " From " & TableName & " Where" & LikeText(SearchCol, SearchText), DisplayMember, ValueMember, Lst)
    End Sub

    Public Shared Sub SearchTabNo8(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal SearchCol As String, ByVal SearchText As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Lst As Object)
        SearchInto("Select " & ValueMember & "," & DisplayMember & " From " & TableName & Where(Col1, Val1) & " And" & LikeText(SearchCol, SearchText), DisplayMember, ValueMember, Lst)
    End Sub

    ''' <summary>Status is the index of the status box: 0 every customer, 1 the active ones, 2 the stopped ones.</summary>
    Public Shared Sub SearchTabNo10(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal SearchCol As String, ByVal SearchText As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Lst As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal Status As Object)
        SearchInto("Select " & ValueMember & "," & DisplayMember & " From " & TableName & Where(Col1, Val1, Col2, Val2) & StatusFilter(Status) & " And" & LikeText(SearchCol, SearchText), DisplayMember, ValueMember, Lst)
    End Sub

    Private Shared Function StatusFilter(ByVal Status As Object) As String
        Select Case Val(If(Status, 0).ToString)
            Case 1 : Return " And IsNull(PcStatus,0)=0"
            Case 2 : Return " And PcStatus=1"
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>As SearchTabNo10; the callers pass the salesman's name (SalName) as the searched column.</summary>
    Public Shared Sub SearchCustomerSalesman(ByVal TableName As String, ByVal DisplayMember As String, ByVal ValueMember As String, ByVal SearchCol As String, ByVal SearchText As String, ByVal Col1 As String, ByVal Val1 As Object, ByVal Lst As Object, ByVal Col2 As String, ByVal Val2 As Object, ByVal Status As Object)
        SearchTabNo10(TableName, DisplayMember, ValueMember, SearchCol, SearchText, Col1, Val1, Lst, Col2, Val2, Status)
    End Sub

    ''' <summary>A MainData code and every code under it (PerNo is the parent), as a list for "in (…)".</summary>
    Private Shared Function TreeCodes(ByVal RootID As Object, ByVal FrmValue As Object) As String
        Dim dt As DataTable = GetTable("Select MDCode,PerNo From MainData Where MFrmValue=" & Q(FrmValue))
        Dim result As New List(Of String) From {Val(RootID.ToString).ToString}
        Dim i As Integer = 0
        While i < result.Count
            For Each r As DataRow In dt.Rows
                If r("PerNo").ToString = result(i) AndAlso Not result.Contains(r("MDCode").ToString) Then result.Add(r("MDCode").ToString)
            Next
            i += 1
        End While
        Return String.Join(",", result)
    End Function

    Public Shared Function LoadTreeCostCenter(ByVal CostCenterID As Object, ByRef ErrorText As String) As String
        Try
            Return TreeCodes(CostCenterID, 5)
        Catch ex As Exception
            ErrorText = ex.Message
            Return Val(CostCenterID.ToString).ToString
        End Try
    End Function

    Public Shared Function LoadTreeGroup(ByVal GroupID As Object, ByVal Ids As String, ByVal FrmValue As Object) As String
        Try
            Return TreeCodes(GroupID, FrmValue)
        Catch ex As Exception
            Return Val(GroupID.ToString).ToString
        End Try
    End Function

#End Region

#Region "Registry"

    Public Shared Function GetApplicationName() As String
        Return ApplicationName
    End Function

    Public Shared Function GetRegValue(ByVal RegKey As String, ByVal VarName As String) As Object
        Return ReadReg(RegistryBasePath & "\" & RegKey, VarName)
    End Function

    Public Shared Sub SetCommCurrentUserVar(ByVal RegKey As String, ByVal VarName As String, ByVal Value As Object)
        WriteReg(RegistryBasePath & "\" & RegKey, VarName, Value)
    End Sub

    Public Shared Function GetRegValueDemo(ByVal RegKey As String, ByVal VarName As String) As Object
        Return ReadReg(DemoBasePath & "\" & RegKey, VarName)
    End Function

    Public Shared Sub SetCommCurrentUserVarDemo(ByVal RegKey As String, ByVal VarName As String, ByVal Value As Object)
        WriteReg(DemoBasePath & "\" & RegKey, VarName, Value)
    End Sub

    Private Const DemoBasePath As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer"

    Private Shared Function ReadReg(ByVal SubKey As String, ByVal VarName As String) As String
        Try
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(SubKey)
                If key Is Nothing Then Return ""
                Dim v As Object = key.GetValue(VarName)
                Return If(v Is Nothing, "", v.ToString)
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Shared Sub WriteReg(ByVal SubKey As String, ByVal VarName As String, ByVal Value As Object)
        WriteToRegistry(RegistryHive.CurrentUser, SubKey, VarName, Value)
    End Sub

    Public Shared Sub WriteToRegistry(ByVal Hive As RegistryHive, ByVal SubKey As String, ByVal VarName As String, ByVal Value As Object)
        Try
            Using root As RegistryKey = RegistryKey.OpenBaseKey(Hive, RegistryView.Default)
                Using key As RegistryKey = root.CreateSubKey(SubKey)
                    key.SetValue(VarName, If(Value Is Nothing, "", Value.ToString))
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Messages and formats"

    ''' <summary>The message of a key in the current language; the key itself when it has none.</summary>
    Public Shared Function GetMsg(ByVal Key As String) As String
        If Key Is Nothing Then Return ""
        Dim pair() As String = Nothing
        If Messages.TryGetValue(Key, pair) Then
            Return If(currentLanguage = "ar-Sa", pair(0), pair(1))
        End If
        Return Key
    End Function

    Private Shared PriceDecimals As Integer = -1

    ''' <summary>An amount as shown on the screens: thousands separated, with the price decimals of the settings.</summary>
    Public Shared Function GetDis(ByVal Value As Object) As String
        If PriceDecimals < 0 Then
            ' PriceDeci is a pattern such as "0.00": its length less the "0." is the number of decimals.
            Dim d As String = Scalar("Select Top 1 PriceDeci From SettingSystem")
            PriceDecimals = If(d.Contains("."), Len(d) - 2, If(IsNumeric(d), CInt(Val(d)), 2))
        End If
        Dim n As Double = Val(GetDisNo(Value))
        Return n.ToString("#,##0." & New String("0"c, Math.Max(PriceDecimals, 0)), CultureInfo.InvariantCulture).TrimEnd("."c)
    End Function

    ''' <summary>The number behind an amount shown by GetDis (the separators taken out).</summary>
    Public Shared Function GetDisNo(ByVal Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return "0"
        Return Val(Replace(Value.ToString, ",", "")).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Switches the keyboard to Arabic ("AR") or English ("EN") where that layout is installed.</summary>
    Public Shared Sub SetKeyboardLanguage(ByVal Lang As String)
        Try
            Dim want As String = If(UCase(Lang) = "AR", "ar", "en")
            For Each l As InputLanguage In InputLanguage.InstalledInputLanguages
                If l.Culture.TwoLetterISOLanguageName = want Then
                    InputLanguage.CurrentInputLanguage = l
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The width saved for a screen (a registry value under the application's key), "0" when none.</summary>
    Public Shared Function GetSizeWForm(ByVal Key As String) As Object
        Dim v As String = ReadReg(RegistryBasePath & "\" & ApplicationName, "W" & Key)
        Return If(Val(v) > 0, v, "0")
    End Function

    ''' <summary>
    ''' "D": the date the report screens start from, the first day of the financial year in use;
    ''' any other key: the value saved by SaveSetting.
    ''' </summary>
    Public Shared Function GetSetting(ByVal Key As String) As Object
        If Key = "D" Then
            Dim d As String = Scalar("Select BeginingFYGr From FinancialYear Where FinancialID=" & Q(FinancialID))
            If IsDate(d) Then Return CDate(d).ToString("yyyy/MM/dd")
            Return New Date(Today.Year, 1, 1).ToString("yyyy/MM/dd")
        End If
        Return ReadReg(RegistryBasePath & "\" & ApplicationName, Key)
    End Function

    ''' <summary>Saves the report type chosen in the options (read back by GetSetting("SD")).</summary>
    Public Shared Sub SaveSetting(ByVal Value As String)
        WriteReg(RegistryBasePath & "\" & ApplicationName, "SD", Value)
    End Sub

    ''' <summary>Marks the copy as activated (called once the activation service confirmed the key).</summary>
    Public Shared Sub SaveSettingKeyNo(ByVal Value As String)
        WriteReg(RegistryBasePath & "\" & ApplicationName, "KeyNo", Value)
    End Sub

    Private Shared ReadOnly HijriCal As Calendar = New UmAlQuraCalendar

    ''' <summary>A Gregorian date (text) as a Hijri date yyyy/MM/dd.</summary>
    Public Shared Function ConvertDateCalendarH(ByVal DateText As Object) As String
        Try
            Dim d As Date = CDate(DateText)
            Return HijriCal.GetYear(d).ToString("0000") & "/" & HijriCal.GetMonth(d).ToString("00") & "/" & HijriCal.GetDayOfMonth(d).ToString("00")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>A Hijri date (text yyyy/MM/dd) as a Gregorian date yyyy/MM/dd.</summary>
    Public Shared Function ConvertDateCalendarG(ByVal DateText As Object) As String
        Try
            Dim p() As String = DateText.ToString.Trim.Split("/"c, "-"c)
            Return HijriCal.ToDateTime(CInt(p(0)), CInt(p(1)), CInt(p(2)), 0, 0, 0, 0).ToString("yyyy/MM/dd")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>A date written in the given calendar ("Hijri" or Gregorian) as yyyy/MM/dd.</summary>
    Public Shared Function ConvertDateCalendar(ByVal DateValue As Date, ByVal CalendarName As String, ByVal Culture As String) As String
        If CalendarName = "Hijri" Then Return ConvertDateCalendarH(DateValue)
        Return DateValue.ToString("yyyy/MM/dd", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The date of a Hijri ("H") or Gregorian day as a Gregorian date.</summary>
    Public Shared Function GetDate(ByVal DateValue As Date, ByVal CalendarName As String) As Object
        Return DateValue
    End Function

    ''' <summary>Adds a line to Debug.txt beside the program.</summary>
    Public Shared Sub WriteDebug(ByVal Text As String)
        Try
            IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "Debug.txt"), Format(Now, "yyyy/MM/dd HH:mm:ss") & "  " & Text & Environment.NewLine)
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Function CreateUUID() As Guid
        Return Guid.NewGuid
    End Function

    Private Shared ReadOnly Rnd As New Random

    ''' <summary>A random code of six digits.</summary>
    Public Shared Function RandProduct() As String
        SyncLock Rnd
            Return Rnd.Next(100000, 1000000).ToString
        End SyncLock
    End Function

    ''' <summary>A device's answer (bytes or text) as text, without the zero bytes and the spaces around it.</summary>
    Public Shared Function CleanBytes(ByVal Value As Object) As String
        If Value Is Nothing Then Return ""
        Dim s As String
        If TypeOf Value Is Byte() Then
            s = Text.Encoding.ASCII.GetString(CType(Value, Byte()))
        Else
            s = Value.ToString
        End If
        Return s.Replace(ChrW(0), "").Trim
    End Function

#End Region

#Region "Amounts in words"

    Private Shared ReadOnly ArOnes() As String = {"", "واحد", "اثنان", "ثلاثة", "أربعة", "خمسة", "ستة", "سبعة", "ثمانية", "تسعة", "عشرة",
        "أحد عشر", "اثنا عشر", "ثلاثة عشر", "أربعة عشر", "خمسة عشر", "ستة عشر", "سبعة عشر", "ثمانية عشر", "تسعة عشر"}
    Private Shared ReadOnly ArTens() As String = {"", "", "عشرون", "ثلاثون", "أربعون", "خمسون", "ستون", "سبعون", "ثمانون", "تسعون"}
    Private Shared ReadOnly ArHundreds() As String = {"", "مائة", "مائتان", "ثلاثمائة", "أربعمائة", "خمسمائة", "ستمائة", "سبعمائة", "ثمانمائة", "تسعمائة"}

    Private Shared Function ArBelowThousand(ByVal n As Integer) As String
        Dim parts As New List(Of String)
        If n >= 100 Then parts.Add(ArHundreds(n \ 100))
        Dim r As Integer = n Mod 100
        If r > 0 AndAlso r < 20 Then
            parts.Add(ArOnes(r))
        ElseIf r >= 20 Then
            If r Mod 10 > 0 Then parts.Add(ArOnes(r Mod 10) & " و" & ArTens(r \ 10)) Else parts.Add(ArTens(r \ 10))
        End If
        Return String.Join(" و", parts)
    End Function

    Private Shared Function ArScale(ByVal n As Integer, ByVal One As String, ByVal Two As String, ByVal Few As String) As String
        If n = 1 Then Return One
        If n = 2 Then Return Two
        If n >= 3 AndAlso n <= 10 Then Return ArBelowThousand(n) & " " & Few
        Return ArBelowThousand(n) & " " & One
    End Function

    Private Shared Function ArWords(ByVal n As Long) As String
        If n = 0 Then Return "صفر"
        Dim parts As New List(Of String)
        Dim billions As Integer = CInt(n \ 1000000000L), millions As Integer = CInt((n \ 1000000L) Mod 1000), thousands As Integer = CInt((n \ 1000L) Mod 1000), rest As Integer = CInt(n Mod 1000)
        If billions > 0 Then parts.Add(ArScale(billions, "مليار", "ملياران", "مليارات"))
        If millions > 0 Then parts.Add(ArScale(millions, "مليون", "مليونان", "ملايين"))
        If thousands > 0 Then parts.Add(ArScale(thousands, "ألف", "ألفان", "آلاف"))
        If rest > 0 Then parts.Add(ArBelowThousand(rest))
        Return String.Join(" و", parts)
    End Function

    Private Shared Sub SplitAmount(ByVal Amount As Object, ByRef Whole As Long, ByRef Part As Integer)
        Dim v As Decimal = Math.Round(CDec(Val(GetDisNo(Amount))), 2)
        v = Math.Abs(v)
        Whole = CLng(Math.Floor(v))
        Part = CInt((v - Whole) * 100)
    End Sub

    ''' <summary>An amount in Arabic words, e.g. 1250.5 riyal/halala: "فقط ألف ومائتان وخمسون ريال و خمسون هللة لا غير".</summary>
    Public Shared Function tafketArb(ByVal Amount As Object, ByVal CurrencyName As String, ByVal PartName As String) As String
        Dim whole As Long, part As Integer
        SplitAmount(Amount, whole, part)
        Dim s As String = "فقط " & ArWords(whole) & " " & CurrencyName
        If part > 0 Then s &= " و " & ArWords(part) & " " & PartName
        Return s & " لا غير"
    End Function

    Private Shared ReadOnly EnOnes() As String = {"", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten", "Eleven", "Twelve",
        "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
    Private Shared ReadOnly EnTens() As String = {"", "", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}

    Private Shared Function EnBelowThousand(ByVal n As Integer) As String
        Dim parts As New List(Of String)
        If n >= 100 Then parts.Add(EnOnes(n \ 100) & " Hundred")
        Dim r As Integer = n Mod 100
        If r > 0 AndAlso r < 20 Then
            parts.Add(EnOnes(r))
        ElseIf r >= 20 Then
            parts.Add(EnTens(r \ 10) & If(r Mod 10 > 0, "-" & EnOnes(r Mod 10), ""))
        End If
        Return String.Join(" and ", parts)
    End Function

    Private Shared Function EnWords(ByVal n As Long) As String
        If n = 0 Then Return "Zero"
        Dim parts As New List(Of String)
        Dim scales() As String = {"Billion", "Million", "Thousand"}
        Dim divs() As Long = {1000000000L, 1000000L, 1000L}
        For i As Integer = 0 To 2
            Dim k As Integer = CInt((n \ divs(i)) Mod 1000)
            If k > 0 Then parts.Add(EnBelowThousand(k) & " " & scales(i))
        Next
        If n Mod 1000 > 0 Then parts.Add(EnBelowThousand(CInt(n Mod 1000)))
        Return String.Join(" ", parts)
    End Function

    ''' <summary>An amount in English words, e.g. 1250.5: "Only One Thousand Two Hundred and Fifty Riyal and Fifty Halala".</summary>
    Public Shared Function tafketEng(ByVal Amount As Object, ByVal CurrencyName As String, ByVal PartName As String) As String
        Dim whole As Long, part As Integer
        SplitAmount(Amount, whole, part)
        Dim s As String = "Only " & EnWords(whole) & " " & CurrencyName
        If part > 0 Then s &= " and " & EnWords(part) & " " & PartName
        Return s
    End Function

#End Region

#Region "Documents, accounts and stock"

    Private Shared Function P(ByVal Name As String, ByVal Value As Object) As SqlParameter
        Return New SqlParameter(Name, If(Value Is Nothing, CObj(DBNull.Value), Value))
    End Function

    ''' <summary>
    ''' The number a document screen shows (and finds in its list) for a document of this branch,
    ''' given its number (InvoiceID) or its key (InvoiceCode).
    ''' </summary>
    Public Shared Function GetInvoiceRef(ByVal InvoiceID As String) As String
        If Val(CountOf("AllInvoices", Where("InvoiceID", InvoiceID, "BranchID", BranchID))) > 0 Then Return InvoiceID
        Dim r As String = Scalar("Select Top 1 InvoiceID From AllInvoices" & Where("InvoiceCode", InvoiceID))
        Return If(r = "", InvoiceID, r)
    End Function

    ''' <summary>Writes one line of the users' audit trail (AllTransUser).</summary>
    Public Shared Sub SaveAllTransfer(ByVal DisForm As String, ByVal TypeForm As Object, ByVal NameButton As Object, ByVal DocNo As Object, ByVal BranchNo As Object)
        Try
            ExecNonQuery("INSERT INTO [AllTransUser]([DateCreate],[TimeCreate],[UserID],[DisForm],[TypeForm],[NameButton],[BranchID],[Status],[No],[PcName]) VALUES (@DateCreate,@TimeCreate,@UserID,@DisForm,@TypeForm,@NameButton,@BranchID,@Status,@No,@PcName)",
                P("@DateCreate", Format(Now, "yyyy/MM/dd")), P("@TimeCreate", Format(Now, "hh:mm:ss tt")), P("@UserID", Val(UserLoginID)),
                P("@DisForm", DisForm), P("@TypeForm", Val(If(TypeForm, 0).ToString)), P("@NameButton", Val(If(NameButton, 0).ToString)),
                P("@BranchID", Val(If(BranchNo, 0).ToString)), P("@Status", False), P("@No", If(DocNo, "").ToString), P("@PcName", My.Computer.Name))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>An audit line for a whole document: its total, discount, number of lines, tax, date and notes go with the text.</summary>
    Public Shared Sub SaveAllTransferDoc(ByVal DisForm As String, ByVal TypeForm As Object, ByVal NameButton As Object, ByVal DocNo As Object, ByVal BranchNo As Object, ByVal Amount As Object, ByVal Discount As Object, ByVal CountRows As Object, ByVal Tax As Object, ByVal DocDate As Object, ByVal Notes As Object)
        Dim text As String = DisForm & " | " & Amount & " | " & Discount & " | " & CountRows & " | " & Tax & " | " & DocDate
        If If(Notes, "").ToString <> "" Then text &= " | " & Notes.ToString
        SaveAllTransfer(text, TypeForm, NameButton, DocNo, BranchNo)
    End Sub

    ''' <summary>An audit line for an item card; Details tells what changed.</summary>
    Public Shared Sub SaveAllTransferItems(ByVal DisForm As String, ByVal TypeForm As Object, ByVal NameButton As Object, ByVal DocNo As Object, ByVal BranchNo As Object, ByVal Details As Object)
        SaveAllTransfer(DisForm & If(If(Details, "").ToString <> "", " | " & Details.ToString, ""), TypeForm, NameButton, DocNo, BranchNo)
    End Sub

    ''' <summary>The account set for a posting role (MainAccCompany by AccountValue), "0" when none.</summary>
    Public Shared Function GetAccountPost(ByVal AccountValue As Object) As Object
        Dim r As String = Scalar("Select Top 1 AccountID From MainAccCompany" & Where("AccountValue", AccountValue))
        Return If(r = "", "0", r)
    End Function

    ''' <summary>True when the account's balance is over its limit (TreeAccount.MaxBalance, 0 = no limit).</summary>
    Public Shared Function GetBalanceAcc(ByVal AccID As Object, ByVal PermissionString As Object) As Boolean
        Dim maxBal As Double = Val(Scalar("Select Top 1 MaxBalance From TreeAccount" & Where("AccID", AccID)))
        If maxBal <= 0 Then Return False
        Return Math.Abs(Val(GetBalanceCurrent(AccID))) > maxBal
    End Function

    ''' <summary>An account's balance (debit less credit) in this branch and financial year.</summary>
    Public Shared Function GetBalanceCurrent(ByVal AccID As Object) As Object
        Dim r As String = Scalar("Select Sum(IsNull(StartDebit,0)+IsNull(BalanceDebit,0)-IsNull(StartCredit,0)-IsNull(BalanceCredit,0)) From AccountBalance" & Where("AccID", AccID, "BranchID", BranchID, "FinancialID", FinancialID))
        Return If(r = "", "0", r)
    End Function

    ''' <summary>The lines of a journal entry that belong to documents other than this one; 0 when the whole entry is this document's.</summary>
    Public Shared Function GetCountGaid(ByVal MoveID As Object, ByVal BranchNo As Object, ByVal FinancialNo As Object, ByVal DocNo As Object, ByVal FrmID As Object) As Object
        Return CountOf("ViewMovementsEntry", Where("MoveID", MoveID, "BranchID", BranchNo, "FinancialID", FinancialNo) & " And (DocNo<>" & Q(DocNo) & " Or GaneralType<>" & Q(FrmID) & ")")
    End Function

    ''' <summary>The number (MoveID) of the journal entry posted for a document, 0 when it is not posted.</summary>
    Public Shared Function DocmentPost(ByVal BranchNo As Object, ByVal FinancialNo As Object, ByVal DocNo As Object, ByVal FrmValue As Object) As Object
        Dim r As String = Scalar("Select Top 1 MoveID From ViewMovementsEntry" & Where("DocNo", DocNo, "BranchID", BranchNo, "FinancialID", FinancialNo, "GaneralType", FrmValue))
        Return If(r = "", 0, Val(r))
    End Function

    ''' <summary>True when documents of this kind are posted as they are saved (MainDataDefault.PostAuto).</summary>
    Public Shared Function GetPostDoc(ByVal FrmValue As Object) As Boolean
        Return Scalar("Select Top 1 PostAuto From MainDataDefault" & Where("MDDCode", FrmValue)).ToString.ToLower = "true"
    End Function

    Public Shared Function GetMainNo(ByVal AccID As Object) As Object
        Dim r As String = Scalar("Select Top 1 MainAccountNo From TreeAccount" & Where("AccID", AccID))
        Return If(r = "", "0", r)
    End Function

    ''' <summary>Adds a sub-account under MainAcc, with its opening debit or credit in this branch and year.</summary>
    Public Shared Sub SaveAcc(ByVal AccID As Object, ByVal AccName As Object, ByVal MainAcc As Object, ByVal Active As Object, ByVal TaxNo As Object, ByVal AccNameEng As Object, ByVal OpenDebit As Object, ByVal OpenCredit As Object)
        Try
            Dim level As Integer = Val(Scalar("Select Top 1 LevelAccount From TreeAccount" & Where("AccID", MainAcc))) + 1
            Dim final As String = Scalar("Select Top 1 MainFinalAccount From TreeAccount" & Where("AccID", MainAcc))
            ExecNonQuery("Insert Into TreeAccount (AccID,LevelAccount,MainFinalAccount,AccName,MaxBalance,MainAccountNo,AccPeriod,MainOrSub,JoinCostCenter,AccNameEng,TaxNo,TypeCash) Values (@AccID,@Level,@Final,@AccName,0,@Main,0,1,0,@AccNameEng,@TaxNo,0)",
                P("@AccID", AccID.ToString), P("@Level", level), P("@Final", Val(final)), P("@AccName", If(AccName, "").ToString), P("@Main", MainAcc.ToString),
                P("@AccNameEng", If(AccNameEng, "").ToString), P("@TaxNo", If(TaxNo, "").ToString))
            UpdateBalance(OpenDebit, OpenCredit, 0, AccID, BranchID, FinancialID)
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub UpdateAcc(ByVal AccID As Object, ByVal AccName As Object, ByVal TaxNo As Object, ByVal AccNameEng As Object)
        Try
            ExecNonQuery("Update TreeAccount Set AccName=@AccName,TaxNo=@TaxNo,AccNameEng=@AccNameEng Where AccID=@AccID",
                P("@AccName", If(AccName, "").ToString), P("@TaxNo", If(TaxNo, "").ToString), P("@AccNameEng", If(AccNameEng, "").ToString), P("@AccID", AccID.ToString))
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub DeleteAccountNo(ByVal AccID As Object)
        Try
            ExecNonQuery("Delete From AccountBalance Where AccID=@AccID", P("@AccID", AccID.ToString))
            ExecNonQuery("Delete From TreeAccount Where AccID=@AccID", P("@AccID", AccID.ToString))
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub UpadteMainAccNo(ByVal AccID As Object, ByVal MainAccID As Object)
        Try
            ExecNonQuery("Update TreeAccount Set MainAccountNo=@Main Where AccID=@AccID", P("@Main", MainAccID.ToString), P("@AccID", AccID.ToString))
            ExecNonQuery("Update AccountBalance Set MainAccountNo=@Main Where AccID=@AccID", P("@Main", MainAccID.ToString), P("@AccID", AccID.ToString))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Gives an account its (empty) balance row in a branch and financial year, when it has none.</summary>
    Public Shared Sub SAVERECORDBALANCE(ByVal AccID As Object, ByVal FinancialNo As Object, ByVal BranchNo As Object, ByVal MainNo As Object)
        Try
            If Val(CountOf("AccountBalance", Where("AccID", AccID, "BranchID", BranchNo, "FinancialID", FinancialNo))) > 0 Then Exit Sub
            ExecNonQuery("Insert Into AccountBalance (StartCredit,StartDebit,BalanceCredit,BalanceDebit,BranchID,AccID,FinancialID,MainAccountNo,VirualBalance) Values (0,0,0,0,@BranchID,@AccID,@FinancialID,@Main,0)",
                P("@BranchID", Val(BranchNo.ToString)), P("@AccID", AccID.ToString), P("@FinancialID", Val(FinancialNo.ToString)), P("@Main", MainNo.ToString))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Sets an account's opening debit and credit in a branch (this financial year).</summary>
    Public Shared Sub UpdateBalance(ByVal Debit As Object, ByVal Credit As Object, ByVal AccID As Object, ByVal BranchNo As Object)
        UpdateBalance(Debit, Credit, 0, AccID, BranchNo, FinancialID)
    End Sub

    ''' <summary>Sets an account's opening debit, credit and virtual balance in a branch and financial year, adding its row when needed.</summary>
    Public Shared Sub UpdateBalance(ByVal Debit As Object, ByVal Credit As Object, ByVal Virtual As Object, ByVal AccID As Object, ByVal BranchNo As Object, ByVal FinancialNo As Object)
        Try
            SAVERECORDBALANCE(AccID, FinancialNo, BranchNo, GetMainNo(AccID))
            ExecNonQuery("Update AccountBalance Set StartDebit=@D,StartCredit=@C,VirualBalance=@V Where AccID=@AccID And BranchID=@BranchID And FinancialID=@FinancialID",
                P("@D", Val(If(Debit, 0).ToString)), P("@C", Val(If(Credit, 0).ToString)), P("@V", Val(If(Virtual, 0).ToString)),
                P("@AccID", AccID.ToString), P("@BranchID", Val(BranchNo.ToString)), P("@FinancialID", Val(FinancialNo.ToString)))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Recounts an item's quantity on hand (Items.QuantityAv) from its warehouses.</summary>
    Public Shared Sub UpdateBalanceQty(ByVal ItemNo As Object)
        Try
            ExecNonQuery("Update Items Set QuantityAv=(Select IsNull(Sum(QuantityAv),0) From Quantity Where Quantity.ItemID=Items.ItemID) Where ItemID=@ItemID", P("@ItemID", ItemNo.ToString))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Sets the quantity on hand of an item's batch in a warehouse.</summary>
    Public Shared Sub UpdateBalanceQty(ByVal Qty As Object, ByVal WarehouseID As Object, ByVal ItemNo As Object, ByVal BatchNo As Object, ByVal BranchNo As Object)
        Try
            ExecNonQuery("Update Quantity Set QuantityAv=@Qty Where WareHouseID=@Ware And ItemID=@ItemID And IsNull(BatchNo,'')=@Batch And BranchID=@BranchID",
                P("@Qty", Val(If(Qty, 0).ToString)), P("@Ware", Val(WarehouseID.ToString)), P("@ItemID", ItemNo.ToString), P("@Batch", If(BatchNo, "").ToString), P("@BranchID", Val(BranchNo.ToString)))
            UpdateBalanceQty(ItemNo)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Counts one more printed copy of a document (AllInvoices.CopyNo).</summary>
    Public Shared Sub UpdateCopayInNo(ByVal DocNo As Object, ByVal BranchNo As Object, ByVal FrmValue As Object)
        Try
            ExecNonQuery("Update AllInvoices Set CopyNo=IsNull(CopyNo,0)+1 Where InvoiceID=@No And BranchID=@BranchID And FrmValue=@Frm And FinancialID=@FinancialID",
                P("@No", Val(If(DocNo, 0).ToString)), P("@BranchID", Val(BranchNo.ToString)), P("@Frm", Val(FrmValue.ToString)), P("@FinancialID", Val(FinancialID)))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>As UpdateCopayInNo, for a table's order (by its key, InvoiceCode), which also keeps the table number.</summary>
    Public Shared Sub UpdateCopayNo(ByVal InvoiceCode As Object, ByVal BranchNo As Object, ByVal FrmValue As Object, ByVal TableNo As Object)
        Try
            ExecNonQuery("Update AllInvoices Set CopyNo=IsNull(CopyNo,0)+1,TablePosNo=@Table Where InvoiceCode=@Code And BranchID=@BranchID And FrmValue=@Frm",
                P("@Table", Val(If(TableNo, 0).ToString)), P("@Code", Val(If(InvoiceCode, 0).ToString)), P("@BranchID", Val(BranchNo.ToString)), P("@Frm", Val(FrmValue.ToString)))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Records the e-invoicing gateway's answer for an invoice: its QR text, the messages, whether
    ''' it was accepted, its UUID, hash, signed XML and the time.
    ''' </summary>
    Public Shared Sub UpdateApprovalInvoice(ByVal BranchNo As Object, ByVal InvoiceID As Object, ByVal InvoiceCode As Object, ByVal FrmValue As Object, ByVal QrCode As Object, ByVal Messages As Object, ByVal Status As Object, ByVal UUID As Object, ByVal InvoiceHash As Object, ByVal Invoice64 As Object, ByVal SubmissionDate As Object, ByVal TypeError As Object)
        Try
            ExecNonQuery("Update AllInvoices Set InvQrCode=@Qr,NotesGAZT=@Notes,UploadGAZT=@Status,ClearanceStatus=@Status,InvHashXml=@Hash,Invoicexml=@Xml,ClearanceDate=@Date,TypeErrorWarinig=@Type Where InvoiceCode=@Code And BranchID=@BranchID",
                P("@Qr", If(QrCode, "").ToString), P("@Notes", If(Messages, "").ToString), P("@Status", If(Status, "").ToString.ToLower = "true"),
                P("@Hash", If(InvoiceHash, "").ToString), P("@Xml", If(Invoice64, "").ToString), P("@Date", If(SubmissionDate, "").ToString),
                P("@Type", Val(If(TypeError, 0).ToString)), P("@Code", Val(If(InvoiceCode, 0).ToString)), P("@BranchID", Val(BranchNo.ToString)))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>As UpdateApprovalInvoice, for the vouchers that go to the gateway (the same invoice rows).</summary>
    Public Shared Sub UpdateApprovalVouchers(ByVal BranchNo As Object, ByVal InvoiceID As Object, ByVal InvoiceCode As Object, ByVal FrmValue As Object, ByVal QrCode As Object, ByVal Messages As Object, ByVal Status As Object, ByVal UUID As Object, ByVal InvoiceHash As Object, ByVal Invoice64 As Object, ByVal SubmissionDate As Object, ByVal TypeError As Object)
        UpdateApprovalInvoice(BranchNo, InvoiceID, InvoiceCode, FrmValue, QrCode, Messages, Status, UUID, InvoiceHash, Invoice64, SubmissionDate, TypeError)
    End Sub

    ''' <summary>
    ''' The hash of the branch's last invoice sent to the gateway before this one (each e-invoice
    ''' carries its predecessor's hash); the hash of "0" for the first one.
    ''' </summary>
    Public Shared Function GetHashInvoice(ByVal BranchNo As Object, ByVal FrmValue As Object, ByVal InvoiceID As Object, ByVal TypeTax As Object) As String
        Dim r As String = Scalar("Select Top 1 InvHashXml From AllInvoices Where BranchID=" & Q(BranchNo) & " And IsNull(InvHashXml,'')<>'' And InvoiceCode<>" & Q(Val(If(InvoiceID, 0).ToString)) & " Order By ID Desc")
        If r <> "" Then Return r
        Using sha As Security.Cryptography.SHA256 = Security.Cryptography.SHA256.Create()
            Return Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(BitConverter.ToString(sha.ComputeHash(Text.Encoding.UTF8.GetBytes("0"))).Replace("-", "").ToLower))
        End Using
    End Function

    Public Shared Function GetHashVouchers(ByVal BranchNo As Object, ByVal FrmValue As Object, ByVal InvoiceID As Object, ByVal TypeTax As Object) As String
        Return GetHashInvoice(BranchNo, FrmValue, InvoiceID, TypeTax)
    End Function

    ''' <summary>The discount a user may give (UsersData.DiscountCash or DiscountCredit, in percent).</summary>
    Public Shared Function DiscountUser(ByVal UserID As Object, ByVal FieldName As String, ByVal TypeInvoice As Object) As Object
        Return Val(Scalar("Select Top 1 " & FieldName & " From UsersData" & Where("UserID", UserID)))
    End Function

    ''' <summary>1 when the text is the barcode of one of the items' units.</summary>
    Public Shared Function GetUnitBarcode(ByVal Barcode As Object) As Object
        If If(Barcode, "").ToString.Trim = "" Then Return 0
        Return If(Val(CountOf("UnitsItems", Where("UnitBarcode", Barcode))) > 0, 1, 0)
    End Function

    ''' <summary>"1" when the item is stopped (Quantity.StatusItem) in that warehouse and batch.</summary>
    Public Shared Function GetActiveItemsW(ByVal ItemNo As Object, ByVal WarehouseID As Object, ByVal BranchNo As Object, ByVal BatchNo As Object) As Object
        Dim r As String = Scalar("Select Top 1 StatusItem From Quantity" & Where("ItemID", ItemNo, "WareHouseID", WarehouseID, "BranchID", BranchNo) & BatchFilter(BatchNo))
        Return If(r.ToLower = "true" OrElse r = "1", "1", "0")
    End Function

    ''' <summary>The salesman's own-warehouse setting (SalesManInfo.HisWarhouse), 0 when he sells from the branch's.</summary>
    Public Shared Function GetSalesmanHisGoods(ByVal SalesmanID As Object, ByVal BranchNo As Object) As Object
        Return Val(Scalar("Select Top 1 HisWarhouse From SalesManInfo" & Where("SalesManCode", SalesmanID, "BranchID", BranchNo)))
    End Function

    ''' <summary>What a salesman holds of an item (SalesmanQuantity).</summary>
    Public Shared Function TestQuantitySalesman(ByVal ItemNo As Object, ByVal BranchNo As Object, ByVal SalesmanID As Object) As Double
        Return Val(Scalar("Select Sum(Quantity) From SalesmanQuantity" & Where("ItemID", ItemNo, "BranchID", BranchNo, "SalesmanID", SalesmanID)))
    End Function

    Private Shared Function BatchFilter(ByVal BatchNo As Object, Optional ByVal Column As String = "BatchNo") As SqlText
        If BatchNo Is Nothing OrElse IsDBNull(BatchNo) OrElse BatchNo.ToString = "" OrElse BatchNo.ToString = "0" Then Return ""
        Return " And " & Column & "=" & Q(BatchNo)
    End Function

    Private Shared Function WareFilter(ByVal Column As String, ByVal WarehouseID As Object) As SqlText
        If WarehouseID Is Nothing OrElse IsDBNull(WarehouseID) OrElse Val(WarehouseID.ToString) = 0 Then Return ""
        Return " And " & Column & "=" & Q(WarehouseID)
    End Function

    ''' <summary>An item's quantity on hand in a warehouse (all warehouses for 0) and batch.</summary>
    Public Shared Function GetQuantity(ByVal ItemNo As Object, ByVal WarehouseID As Object, ByVal BranchNo As Object, ByVal BatchNo As Object) As Double
        Return Val(Scalar("Select Sum(QuantityAv) From Quantity" & Where("ItemID", ItemNo, "BranchID", BranchNo) & WareFilter("WareHouseID", WarehouseID) & BatchFilter(BatchNo)))
    End Function

    ''' <summary>What the saved document (InvoiceCode) already takes of an item, in its smallest unit.</summary>
    Public Shared Function GetQuantityCurrentInvoice(ByVal ItemNo As Object, ByVal WarehouseID As Object, ByVal InvoiceCode As Object, ByVal BatchNo As Object) As Double
        If Val(If(InvoiceCode, 0).ToString) = 0 Then Return 0
        Return Val(Scalar("Select Sum(Quantity*QuantityFull) From AllInvoicesDetails" & Where("ItemID", ItemNo, "InvoiceCode", InvoiceCode) & WareFilter("WarehouseID", WarehouseID) & BatchFilter(BatchNo)))
    End Function

    ''' <summary>The sum of Column over the item's lines in UnitID on the document InvoiceNo; an empty UnitID ("") takes
    ''' every unit's lines, summed in the smallest unit (Column*QuantityFull).</summary>
    Private Shared Function InvoiceLines(ByVal Column As String, ByVal ItemNo As Object, ByVal UnitID As Object, ByVal WarehouseID As Object, ByVal BranchNo As Object, ByVal InvoiceNo As Object, ByVal FinancialNo As Object, ByVal FrmValue As Object, ByVal BatchNo As Object, ByVal Extra As SqlText) As Double
        Dim AllUnits As Boolean = Equals(UnitID, "")
        Return Val(Scalar("Select Sum(d." & Column & If(AllUnits, "*d.QuantityFull", "") & ") From AllInvoicesDetails d Join AllInvoices i On i.InvoiceCode=d.InvoiceCode Where d.ItemID=" & Q(ItemNo) & If(AllUnits, "", " And d.UnitID=" & Q(UnitID)) &
            " And i.InvoiceID=" & Q(InvoiceNo) & " And i.BranchID=" & Q(BranchNo) & " And i.FinancialID=" & Q(FinancialNo) & " And i.FrmValue=" & Q(FrmValue) &
            WareFilter("d.WarehouseID", WarehouseID) & BatchFilter(BatchNo, "d.BatchNo") & Extra))
    End Function

    ''' <summary>What was returned already against the document InvoiceNo, by the returns other than the one being edited (InvoiceCode).</summary>
    Private Shared Function ReturnedLines(ByVal Column As String, ByVal ItemNo As Object, ByVal UnitID As Object, ByVal WarehouseID As Object, ByVal BranchNo As Object, ByVal InvoiceNo As Object, ByVal FinancialNo As Object, ByVal BatchNo As Object, ByVal InvoiceCode As Object, ByVal Extra As SqlText) As Double
        Return Val(Scalar("Select Sum(d." & Column & ") From AllInvoicesDetails d Join AllInvoices i On i.InvoiceCode=d.InvoiceCode Where d.ItemID=" & Q(ItemNo) & " And d.UnitID=" & Q(UnitID) &
            " And i.ReturnInvoiceID=" & Q(Val(If(InvoiceNo, 0).ToString)) & " And i.BranchID=" & Q(BranchNo) & " And i.FinancialID=" & Q(FinancialNo) &
            " And i.InvoiceCode<>" & Q(Val(If(InvoiceCode, 0).ToString)) & WareFilter("d.WarehouseID", WarehouseID) & BatchFilter(BatchNo, "d.BatchNo") & Extra))
    End Function

    Public Shared Function GetQuantityReturn(ByVal ItemNo As Object, ByVal UnitID As Object, ByVal WarehouseID As Object, ByVal BranchNo As Object, ByVal InvoiceNo As Object, ByVal FinancialNo As Object, ByVal FrmValue As Object, ByVal BatchNo As Object) As Double
        Return InvoiceLines("Quantity", ItemNo, UnitID, WarehouseID, BranchNo, InvoiceNo, FinancialNo, FrmValue, BatchNo, "")
    End Function

    Public Shared Function GetQuantityReturnR(ByVal ItemNo As Object, ByVal UnitID As Object, ByVal WarehouseID As Object, ByVal BranchNo As Object, ByVal InvoiceNo As Object, ByVal FinancialNo As Object, ByVal FrmValue As Object, ByVal BatchNo As Object, ByVal InvoiceCode As Object) As Double
        Return ReturnedLines("Quantity", ItemNo, UnitID, WarehouseID, BranchNo, InvoiceNo, FinancialNo, BatchNo, InvoiceCode, "")
    End Function

    Public Shared Function GetQuantityReturnBouns(ByVal ItemNo As Object, ByVal UnitID As Object, ByVal WarehouseID As Object, ByVal BranchNo As Object, ByVal InvoiceNo As Object, ByVal FinancialNo As Object, ByVal FrmValue As Object, ByVal BatchNo As Object) As Double
        Return InvoiceLines("QuantityBouns", ItemNo, UnitID, WarehouseID, BranchNo, InvoiceNo, FinancialNo, FrmValue, BatchNo, "")
    End Function

    Public Shared Function GetQuantityReturnBounsR(ByVal ItemNo As Object, ByVal UnitID As Object, ByVal WarehouseID As Object, ByVal BranchNo As Object, ByVal InvoiceNo As Object, ByVal FinancialNo As Object, ByVal FrmValue As Object, ByVal BatchNo As Object, ByVal InvoiceCode As Object) As Double
        Return ReturnedLines("QuantityBouns", ItemNo, UnitID, WarehouseID, BranchNo, InvoiceNo, FinancialNo, BatchNo, InvoiceCode, "")
    End Function

    Public Shared Function GetQuantityReturnOffer(ByVal ItemNo As Object, ByVal UnitID As Object, ByVal BranchNo As Object, ByVal InvoiceNo As Object, ByVal FinancialNo As Object, ByVal FrmValue As Object, ByVal BatchNo As Object, ByVal OfferID As Object, ByVal OfferType As Object) As Double
        Return InvoiceLines("Quantity", ItemNo, UnitID, 0, BranchNo, InvoiceNo, FinancialNo, FrmValue, BatchNo, " And d.OfferItem=" & Q(OfferID))
    End Function

    Public Shared Function GetQuantityReturnOfferR(ByVal ItemNo As Object, ByVal UnitID As Object, ByVal BranchNo As Object, ByVal InvoiceNo As Object, ByVal FinancialNo As Object, ByVal FrmValue As Object, ByVal BatchNo As Object, ByVal InvoiceCode As Object, ByVal OfferID As Object, Optional ByVal OfferType As Object = Nothing) As Double
        Return ReturnedLines("Quantity", ItemNo, UnitID, 0, BranchNo, InvoiceNo, FinancialNo, BatchNo, InvoiceCode, " And d.OfferItem=" & Q(OfferID))
    End Function

    Public Shared Function GetQuantityReturnOfferBouns(ByVal ItemNo As Object, ByVal UnitID As Object, ByVal BranchNo As Object, ByVal InvoiceNo As Object, ByVal FinancialNo As Object, ByVal FrmValue As Object, ByVal BatchNo As Object, ByVal OfferID As Object) As Double
        Return InvoiceLines("QuantityBouns", ItemNo, UnitID, 0, BranchNo, InvoiceNo, FinancialNo, FrmValue, BatchNo, " And d.OfferItem=" & Q(OfferID))
    End Function

    Public Shared Function GetQuantityReturnOfferBounsR(ByVal ItemNo As Object, ByVal UnitID As Object, ByVal BranchNo As Object, ByVal InvoiceNo As Object, ByVal FinancialNo As Object, ByVal FrmValue As Object, ByVal BatchNo As Object, ByVal InvoiceCode As Object, ByVal OfferID As Object) As Double
        Return ReturnedLines("QuantityBouns", ItemNo, UnitID, 0, BranchNo, InvoiceNo, FinancialNo, BatchNo, InvoiceCode, " And d.OfferItem=" & Q(OfferID))
    End Function

    ''' <summary>From the original document's lines of an item: "DR" the discount rate (discount over total), else the named column.</summary>
    Public Shared Function GetPriceReturn(ByVal ItemNo As Object, ByVal UnitID As Object, ByVal WarehouseID As Object, ByVal BranchNo As Object, ByVal InvoiceNo As Object, ByVal FinancialNo As Object, ByVal FrmValue As Object, ByVal FieldName As Object) As Object
        If FieldName.ToString = "DR" Then
            Dim total As Double = InvoiceLines("TotalDetails", ItemNo, UnitID, WarehouseID, BranchNo, InvoiceNo, FinancialNo, FrmValue, "", "")
            If total = 0 Then Return 0
            Return InvoiceLines("DiscountDetails", ItemNo, UnitID, WarehouseID, BranchNo, InvoiceNo, FinancialNo, FrmValue, "", "") / total
        End If
        Return InvoiceLines(FieldName.ToString, ItemNo, UnitID, WarehouseID, BranchNo, InvoiceNo, FinancialNo, FrmValue, "", "")
    End Function

    ''' <summary>The price column of a price list: 0 sales, 1 cost, 2 average, 3 minimum, 4 wholesale, 5 market, 6 salesman.</summary>
    Public Shared Function GetPrice(ByVal PriceIndex As Object) As String
        Select Case Val(If(PriceIndex, 0).ToString)
            Case 1 : Return "UnitPriceCost"
            Case 2 : Return "UnitPriceAverage"
            Case 3 : Return "UnitMinSalesPrice"
            Case 4 : Return "UnitWholePrice"
            Case 5 : Return "UnitPriceMarket"
            Case 6 : Return "UnitPriceSalesman"
            Case Else : Return "UnitSalesPrice"
        End Select
    End Function

    ''' <summary>An item's price in a unit from a price list (see GetPrice).</summary>
    Public Shared Function PricsItems(ByVal ItemNo As Object, ByVal UnitID As Object, ByVal BranchNo As Object, ByVal PriceNo As Object) As Object
        Return Val(Scalar("Select Top 1 " & GetPrice(PriceNo) & " From UnitsItems" & Where("ItemID", ItemNo, "UnitID", UnitID, "BranchID", BranchNo)))
    End Function

    ''' <summary>An item's price for a customer: the customer's price list (DiscountPriceType) less the customer's discount in percent.</summary>
    Public Shared Function PricsCustomerItems(ByVal ItemNo As Object, ByVal UnitID As Object, ByVal BranchNo As Object, ByVal CustomerID As Object) As Object
        Dim dt As DataTable = GetTable("Select Top 1 DiscountPriceType,DiscountPriceValue From ProviderCustomers" & Where("ProviderCustomerID", CustomerID))
        Dim priceNo As Integer = 0, disc As Double = 0
        If dt.Rows.Count > 0 Then
            priceNo = Val(dt.Rows(0)(0).ToString)
            disc = Val(dt.Rows(0)(1).ToString)
        End If
        Dim price As Double = Val(PricsItems(ItemNo, UnitID, BranchNo, priceNo).ToString)
        Return price - price * disc / 100
    End Function

    ''' <summary>The items joined to an item's unit (ItemsJoin), as a list for "in (…)"; "" when it has none.</summary>
    Public Shared Function GetItemJoin(ByVal ItemNo As Object, ByVal UnitID As Object) As String
        Try
            Dim dt As DataTable = GetTable("Select JoinItem From ItemsJoin" & Where("ItemID", ItemNo, "UnitID", UnitID))
            Return String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) Quoted(r(0))))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>Whether the item is kept by serial number (Items.StatusSerialNo).</summary>
    Public Shared Function GetCountTypeItems(ByVal ItemNo As Object) As Integer
        Return Val(CountOf("Items", Where("ItemID", ItemNo) & " And StatusSerialNo=1"))
    End Function

    ''' <summary>The number of the branch's special offers (documents of FrmValue 21) running today, as text.</summary>
    Public Shared Function GetOfferSales() As Object
        Dim today As String = Format(Now, "yyyy/MM/dd")
        Return CountOf("AllInvoices", Where("FrmValue", 21, "BranchID", BranchID) & " And DateGr<=" & Q(today) & " And (IsNull(DateEnd,'')='' Or DateEnd>=" & Q(today) & ")")
    End Function

#End Region

#Region "HR"

    ''' <summary>
    ''' An employee's leave days: Type "1" the days earned up to the date (the opening balance plus
    ''' the yearly days of the contract, or of the HR settings, for the time since hiring); any other
    ''' type the days still due, the earned days less the yearly leaves taken.
    ''' </summary>
    Public Shared Function GetLeaveNo(ByVal EmployeeNo As Object, ByVal DateText As Object, ByVal TypeLeave As Object) As Double
        Try
            Dim hire As String = Scalar("Select Top 1 HireDate From EmployeesDetails" & Where("EmployeeCode", EmployeeNo))
            If Not IsDate(hire) OrElse Not IsDate(DateText) Then Return 0
            Dim yearly As Double = Val(Scalar("Select Top 1 NoOfVacationDay From Contracts" & Where("EmployeeCode", EmployeeNo) & " Order By ContractID Desc"))
            If yearly = 0 Then yearly = Val(Scalar("Select Top 1 LeaveDays From SettingSystemHR"))
            Dim days As Double = Math.Max(0, (CDate(DateText) - CDate(hire)).TotalDays)
            Dim earned As Double = Val(Scalar("Select Top 1 OpenLeave From OpenBalanceLeave" & Where("EmployeeCode", EmployeeNo))) + days / 365 * yearly
            If TypeLeave.ToString = "1" Then Return Math.Round(earned, 2)
            Dim taken As Double = Val(Scalar("Select Sum(CountDayLeave) From LeaveOrder Where EmployeeCode=" & Q(EmployeeNo) & " And LeaveDone=1 And TypeLeaveID In (Select LeaveTypeID From LeaveType Where ChLeaveYear=1)"))
            Return Math.Round(earned - taken, 2)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>1 when the date falls on a weekly day off (LeaveDays rows with Status set).</summary>
    Public Shared Function GetLeaveWeek(ByVal DateText As Object) As Integer
        Try
            Dim dayName As String = CDate(DateText).DayOfWeek.ToString
            Return If(Val(CountOf("LeaveDays", Where("NameDayEng", dayName) & " And Status=1")) > 0, 1, 0)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>1 when the date falls in one of the holidays (Holidays, StartDate to EndDate).</summary>
    Public Shared Function GetLeaveYear(ByVal DateText As Object) As Integer
        Try
            Dim d As String = CDate(DateText).ToString("yyyy/MM/dd")
            Return If(Val(CountOf("Holidays", " Where StartDate<=" & Q(d) & " And EndDate>=" & Q(d))) > 0, 1, 0)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>The number of days of a month given as yyyy/MM (calendar 0, Gregorian) or MM/yyyy (Hijri).</summary>
    Public Shared Function GetAnyDays(ByVal DateText As Object, ByVal CalendarID As Object) As Integer
        Try
            Dim p() As String = DateText.ToString.Split("/"c)
            Dim y As Integer, m As Integer
            If p(0).Length = 4 Then y = CInt(p(0)) : m = CInt(p(1)) Else m = CInt(p(0)) : y = CInt(p(1))
            If y < 1700 Then Return HijriCal.GetDaysInMonth(y, m)
            Return Date.DaysInMonth(y, m)
        Catch ex As Exception
            Return 30
        End Try
    End Function

    ''' <summary>Keeps the from ("F") or to ("T") time of the cash count for the next one.</summary>
    Public Shared Sub GetTimeSave(ByVal Key As String, ByVal TimeText As String)
        WriteReg(RegistryBasePath & "\" & ApplicationName, "Time" & Key, TimeText)
    End Sub

    ''' <summary>Notes how the last sales screen was left (1 = saved and closed).</summary>
    Public Shared Sub GetSaveExit(ByVal Value As Object)
        WriteReg(RegistryBasePath & "\" & ApplicationName, "SaveExit", Value)
    End Sub

#End Region

#Region "Mail, SMS, devices and services"

    ''' <summary>The address of an outside service, kept under the application's key (see the README).</summary>
    Friend Shared Function ServiceUrl(ByVal Name As String, ByVal DefaultUrl As String) As String
        Dim v As String = ReadReg(RegistryBasePath & "\" & ApplicationName, Name)
        Return If(v = "", DefaultUrl, v)
    End Function

    Private Shared Function HttpGet(ByVal Url As String) As String
        Using wc As New Net.WebClient
            wc.Encoding = Text.Encoding.UTF8
            Return wc.DownloadString(Url)
        End Using
    End Function

    Private Shared Function UrlArgs(ParamArray NameValue() As Object) As String
        Dim s As New List(Of String)
        For i As Integer = 0 To NameValue.Length - 2 Step 2
            s.Add(NameValue(i).ToString & "=" & Uri.EscapeDataString(If(NameValue(i + 1), "").ToString))
        Next
        Return String.Join("&", s)
    End Function

    ''' <summary>True when the activation service (ActivationApiUrl) answers: a TCP connection to it within 3 seconds.</summary>
    Public Shared Function ConnectToInternet() As Boolean
        Try
            Dim api As String = ServiceUrl("ActivationApiUrl", "")
            If api = "" Then Return False
            Dim u As New Uri(api)
            Using c As New Net.Sockets.TcpClient
                Dim t = c.ConnectAsync(u.Host, u.Port)
                Return t.Wait(3000) AndAlso c.Connected
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function ActivationCall(ByVal Route As String, ParamArray NameValue() As Object) As String
        Try
            Return HttpGet(ServiceUrl("ActivationApiUrl", "").TrimEnd("/"c) & "/" & Route & "?" & UrlArgs(NameValue))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>Asks the activation service whether a key is valid for the invoice; its answer ("1" or "0", as JSON text).</summary>
    Public Shared Function GETAPIACTIVATION(ByVal KeyNo As String, ByVal InDate As String, ByVal InvNo As String, ByVal TypeApp As Object) As String
        Return ActivationCall("Check", "KeyNo", KeyNo, "InDate", InDate, "InvNo", InvNo, "TypeApp", TypeApp)
    End Function

    ''' <summary>Sends the activation request with the machine's and the company's data; the service answers "True" (as JSON text) when it took it.</summary>
    Public Shared Function GETAPISENDACTIVATION(ByVal CompanyName As Object, ByVal InvNo As Object, ByVal InDate As Object, ByVal KeyNo As Object, ByVal InVer As Object, ByVal InProgName As Object, ByVal CPU As Object, ByVal MAT As Object, ByVal ComputerName As Object, ByVal UserID As Object, ByVal RandStr As Object, ByVal TypeKey As Object, ByVal CountItems As Object, ByVal CountSales As Object, ByVal CountPurchases As Object, ByVal CountReceipts As Object, ByVal CountPayments As Object, ByVal CountGaid As Object, ByVal TypeApp As Object) As String
        Return ActivationCall("Send", "CompanyName", CompanyName, "InvNo", InvNo, "InDate", InDate, "KeyNo", KeyNo, "InVer", InVer, "InProgName", InProgName,
            "CPU", CPU, "MAT", MAT, "ComputerName", ComputerName, "UserID", UserID, "RandStr", RandStr, "TypeKey", TypeKey, "CountItems", CountItems,
            "CountSales", CountSales, "CountPurchases", CountPurchases, "CountReceipts", CountReceipts, "CountPayments", CountPayments, "CountGaid", CountGaid, "TypeApp", TypeApp)
    End Function

    ''' <summary>Confirms the activation with the code the user typed back; "1" (as JSON text) when the service accepted it.</summary>
    Public Shared Function GETAPIUPDATEACTIVATION(ByVal RandStr As String, ByVal CPU As String, ByVal MAT As String, ByVal KeyNo As String, ByVal InDate As String, ByVal InvNo As String, ByVal TypeApp As Object) As String
        Return ActivationCall("Update", "RandStr", RandStr, "CPU", CPU, "MAT", MAT, "KeyNo", KeyNo, "InDate", InDate, "InvNo", InvNo, "TypeApp", TypeApp)
    End Function

    ''' <summary>What the activation service holds about a key (JSON).</summary>
    Public Shared Function GETAPIINFORMATIONKEY(ByVal InvNo As String, ByVal InDate As String, ByVal KeyNo As String, ByVal CPU As String, ByVal MAT As String, ByVal TypeApp As Object) As String
        Return ActivationCall("Information", "InvNo", InvNo, "InDate", InDate, "KeyNo", KeyNo, "CPU", CPU, "MAT", MAT, "TypeApp", TypeApp)
    End Function

    ''' <summary>A customer's mobile number in the international form (9665…), "" when it is no mobile number.</summary>
    Public Shared Function CheckMobileCustomer(ByVal Mobile As Object) As String
        Dim m As String = New String(If(Mobile, "").ToString.Where(Function(c) Char.IsDigit(c)).ToArray)
        If m.StartsWith("00") Then m = m.Substring(2)
        If m.StartsWith("05") AndAlso m.Length = 10 Then m = "966" & m.Substring(1)
        If m.StartsWith("5") AndAlso m.Length = 9 Then m = "966" & m
        Return If(m.Length >= 11, m, "")
    End Function

    ''' <summary>True when an SMS account is set (SMSSettings).</summary>
    Public Shared Function IsSmsSenderEnabled() As Boolean
        Return Scalar("Select Top 1 UserName From SMSSettings") <> ""
    End Function

    ''' <summary>True when a mail account is set (EmailSettings).</summary>
    Public Shared Function IsEmailSenderEnabled() As Boolean
        Return Scalar("Select Top 1 UserName From EmailSettings") <> ""
    End Function

    ''' <summary>Sends an SMS through the SMS gateway (SmsApiUrl) with the account of SMSSettings; TypeSend tells who it is
    ''' for ("C" customers). Returns the gateway's answer, which callers read as FrmReportOfCustomerPoint does: 1 (account
    ''' type 0) or 100 (the other types) when it took the message; "" when nothing was sent.</summary>
    Public Shared Function SendMobile(ByVal Mobile As Object, ByVal Message As String, ByVal TypeSend As String) As String
        Try
            If If(Mobile, "").ToString = "" OrElse Message = "" Then Return ""
            Dim api As String = ServiceUrl("SmsApiUrl", "")
            Dim dt As DataTable = GetTable("Select Top 1 SenderName,UserName,Password,TypeID From SMSSettings")
            If api = "" OrElse dt.Rows.Count = 0 Then Return ""
            Dim r As DataRow = dt.Rows(0)
            Dim typeId As String = Val(r("TypeID").ToString).ToString
            Return HttpGet(api.TrimEnd("/"c) & "/" & typeId & "/send?" & UrlArgs("user", r("UserName"), "password", r("Password"), "numbers", Mobile, "sender", r("SenderName"), "message", Message)).Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Shared Function SendMobileAsync(ByVal Mobile As Object, ByVal Message As String, ByVal TypeSend As String) As Task(Of String)
        Return Task.Run(Function() SendMobile(Mobile, Message, TypeSend))
    End Function

    ''' <summary>
    ''' Sends a mail from the account of EmailSettings (SMTP, the server under the application's
    ''' key, smtp.gmail.com by default); ToAddress is added to the message's own addressees.
    ''' </summary>
    Public Shared Function SendGoogleEmail(ByVal Message As Object, ByVal ToAddress As String) As Boolean
        Try
            Dim dt As DataTable = GetTable("Select Top 1 SenderName,UserName,Password From EmailSettings")
            If dt.Rows.Count = 0 Then Return False
            Dim r As DataRow = dt.Rows(0)
            Dim mail As Net.Mail.MailMessage = CType(Message, Net.Mail.MailMessage)
            mail.From = New Net.Mail.MailAddress(r("UserName").ToString, r("SenderName").ToString)
            If If(ToAddress, "") <> "" Then mail.To.Add(ToAddress)
            If mail.To.Count = 0 Then mail.To.Add(r("UserName").ToString)
            Dim host As New Uri(ServiceUrl("SmtpUrl", "smtp://smtp.gmail.com:587"))
            Using smtp As New Net.Mail.SmtpClient(host.Host, If(host.Port > 0, host.Port, 587))
                smtp.EnableSsl = host.Host <> "127.0.0.1" AndAlso host.Host <> "localhost"
                smtp.Credentials = New Net.NetworkCredential(r("UserName").ToString, r("Password").ToString)
                smtp.Send(mail)
            End Using
            Return True
        Catch ex As Exception
            WriteDebug("SendGoogleEmail: " & ex.Message)
            Return False
        End Try
    End Function

    Public Shared Function SendGoogleEmailAsync(ByVal Message As Object, ByVal ToAddress As String) As Task(Of Boolean)
        Return Task.Run(Function() SendGoogleEmail(Message, ToAddress))
    End Function

    ''' <summary>
    ''' Uploads a file to the cloud drive (DriveUploadUrl; a multipart upload with the drive account's
    ''' token, EmailSettings.ClientCredentials); the new file's id, "" when nothing was uploaded.
    ''' </summary>
    Private Shared Function UploadToDrive(ByVal FilePath As String, ByVal FileName As String) As String
        Try
            Dim token As String = Scalar("Select Top 1 ClientCredentials From EmailSettings")
            If token = "" OrElse Not IO.File.Exists(FilePath) Then Return ""
            Dim url As String = ServiceUrl("DriveUploadUrl", "https://www.googleapis.com/upload/drive/v3/files?uploadType=multipart")
            Using http As New Net.Http.HttpClient, content As New Net.Http.MultipartContent("related")
                http.DefaultRequestHeaders.Authorization = New Net.Http.Headers.AuthenticationHeaderValue("Bearer", token)
                Dim meta As New Newtonsoft.Json.Linq.JObject From {{"name", FileName}}
                content.Add(New Net.Http.StringContent(meta.ToString, Text.Encoding.UTF8, "application/json"))
                Dim file As New Net.Http.ByteArrayContent(IO.File.ReadAllBytes(FilePath))
                file.Headers.ContentType = New Net.Http.Headers.MediaTypeHeaderValue("application/octet-stream")
                content.Add(file)
                Dim resp As Net.Http.HttpResponseMessage = http.PostAsync(url, content).Result
                If Not resp.IsSuccessStatusCode Then Return ""
                Return If(Newtonsoft.Json.Linq.JObject.Parse(resp.Content.ReadAsStringAsync().Result).Value(Of String)("id"), "")
            End Using
        Catch ex As Exception
            WriteDebug("UploadToDrive: " & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>Uploads a backup file (FileName, the full path; BackupPath its folder) to the cloud drive.</summary>
    Public Shared Sub UploadGoogleDriveBackup(ByVal DBName As String, ByVal BackupPath As String, ByVal FileName As String)
        UploadToDrive(FileName, IO.Path.GetFileName(FileName))
    End Sub

    ''' <summary>
    ''' Uploads an exported invoice (FilePath, named FileName) to the cloud drive, mails it to the
    ''' customer's address and tells the customer's mobile by SMS.
    ''' </summary>
    Public Shared Sub UploadGoogleDriveInvoice(ByVal Title As String, ByVal DocNo As String, ByVal FilePath As String, ByVal ToAddress As String, ByVal FileName As String, ByVal Mobile As String)
        Try
            If Not IO.File.Exists(FilePath) Then Exit Sub
            UploadToDrive(FilePath, FileName)
            If IsEmailSenderEnabled() AndAlso If(ToAddress, "") <> "" Then
                Dim mail As New Net.Mail.MailMessage With {.Subject = Title & " " & DocNo, .Body = Title & " " & DocNo}
                mail.Attachments.Add(New Net.Mail.Attachment(FilePath) With {.Name = FileName})
                SendGoogleEmail(mail, ToAddress)
            End If
            If IsSmsSenderEnabled() AndAlso CheckMobileCustomer(Mobile) <> "" Then
                SendMobile(CheckMobileCustomer(Mobile), Title & " " & DocNo, "C")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Keeps the client id and secret of the mail account (EmailSettings) for the sending above.</summary>
    Public Shared Sub Auth(ByVal ClientId As String, ByVal ClientSecret As String)
        Try
            ExecNonQuery("Update EmailSettings Set ClientId=@Id,ClientSecret=@Secret", P("@Id", ClientId), P("@Secret", ClientSecret))
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Function Html(ByVal s As Object) As String
        Return Net.WebUtility.HtmlEncode(If(s, "").ToString)
    End Function

    ''' <summary>The start of a notice mail (HTML, right to left): a title bar in Color and the header line.</summary>
    Public Shared Function NoticeEmailStart(ByVal Title As String, ByVal Header As String, ByVal Color As String) As String
        Return "<html><body dir=""rtl"" style=""font-family:Tahoma,Arial;background:#f4f6f8;margin:0;padding:16px"">" &
            "<table width=""100%"" cellpadding=""0"" cellspacing=""0"" style=""max-width:640px;margin:auto;background:#ffffff;border-collapse:collapse"">" &
            "<tr><td style=""background:" & Color & ";color:#ffffff;padding:14px;font-size:18px;font-weight:bold"">" & Html(Title) & "</td></tr>" &
            "<tr><td style=""padding:10px 14px;color:#333333"">" & Html(Header) & "</td></tr>"
    End Function

    Public Shared Function NoticeEmailSection(ByVal Title As String) As String
        Return "<tr><td style=""padding:10px 14px;font-weight:bold;border-bottom:1px solid #dddddd"">" & Html(Title) & "</td></tr>"
    End Function

    Public Shared Function NoticeEmailLine(ByVal Caption As String, ByVal Value As Object) As String
        Return "<tr><td style=""padding:6px 14px""><span style=""color:#666666"">" & Html(Caption) & ": </span><b>" & Html(Value) & "</b></td></tr>"
    End Function

    Public Shared Function NoticeEmailHighlight(ByVal Caption As String, ByVal Value As Object, ByVal BackColor As String, ByVal ForeColor As String) As String
        Return "<tr><td style=""padding:10px 14px;background:" & BackColor & ";color:" & ForeColor & ";font-size:16px""><b>" & Html(Caption) & ": " & Html(Value) & "</b></td></tr>"
    End Function

    Public Shared Function NoticeEmailEnd() As String
        Return "<tr><td style=""padding:10px 14px;color:#999999;font-size:11px"">" & Format(Now, "yyyy/MM/dd HH:mm") & "</td></tr></table></body></html>"
    End Function

    ''' <summary>
    ''' Shows a message or an amount on the customer's pole display (a serial port). TypeShow "N"
    ''' shows Message, otherwise the amount; LedType 1 is an ESC/POS display, others plain text.
    ''' </summary>
    Public Shared Sub SendCommDisplayLED(ByVal Message As String, ByVal LedType As Object, ByVal TypeShow As Object, ByVal Amount As Object, ByVal PortNo As Object, ByVal Speed As Object, ByVal DataBit As Object, ByVal StopBit As Object, ByVal ParityNo As Object)
        Try
            If If(PortNo, "").ToString = "" Then Exit Sub
            Dim parity As IO.Ports.Parity = CType(Val(If(ParityNo, 0).ToString), IO.Ports.Parity)
            Dim stops As IO.Ports.StopBits = If(Val(If(StopBit, 1).ToString) = 2, IO.Ports.StopBits.Two, IO.Ports.StopBits.One)
            Using port As New IO.Ports.SerialPort(PortNo.ToString, CInt(Val(If(Speed, 9600).ToString)), parity, CInt(Val(If(DataBit, 8).ToString)), stops)
                port.Open()
                Dim text As String = If(If(TypeShow, "").ToString = "N", Message, GetDis(Amount))
                If Val(If(LedType, 0).ToString) = 1 Then port.Write(ChrW(12)) Else port.Write(ChrW(27) & "@")
                port.Write(Left(text, 20))
                port.Close()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The paper size of the printer whose name is PaperName (as the report's paper size number); 0 (the default) when it has none.</summary>
    Public Shared Function GetPapersizeID(ByVal PrinterName As String, ByVal PaperName As String) As Object
        Try
            Dim ps As New Drawing.Printing.PrinterSettings With {.PrinterName = PrinterName}
            For Each s As Drawing.Printing.PaperSize In ps.PaperSizes
                If s.PaperName.Equals(PaperName, StringComparison.OrdinalIgnoreCase) Then Return s.RawKind
            Next
        Catch ex As Exception
        End Try
        Return 0
    End Function

    ''' <summary>The QR image of a text, as PNG bytes (to keep with the coupon).</summary>
    Public Shared Function CreateQrCode(ByVal Text As String, ByVal FileName As String) As Object
        Using bmp As Bitmap = ClsTLV.Base64TLV_ToQrImage(Text)
            Return ClsTLV.ImageToBytes(bmp)
        End Using
    End Function

    ''' <summary>Opens WhatsApp (its web address) for a chat with the number, with Message written.</summary>
    Public Shared Sub OpenChat(ByVal MobileNo As String, ByVal Message As String)
        Try
            Process.Start("https://wa.me/" & CheckMobileCustomer(MobileNo) & "?text=" & Uri.EscapeDataString(If(Message, "")))
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Electronic orders"

    Public Shared ReceiveElectronicOrders As Boolean = False
    Public Shared ElectronicOrdersCheckPeriod As Integer = 60
    Public Shared ElectronicOrdersPaymentType As Integer = 0
    Public Shared ElectronicOrdersTransferType As Integer = 0
    Public Shared ElectronicOrdersCostType As Integer = 0

    ''' <summary>Reads this branch's electronic orders settings (SettingBranchOrders).</summary>
    Public Shared Sub LoadBranchElectronicOrdersSetting()
        Try
            Dim dt As DataTable = GetTable("Select Top 1 ReceiveOrders,CheckPeriod,TransferType,PaymentType,CostType From SettingBranchOrders" & Where("BranchID", BranchID))
            If dt.Rows.Count = 0 Then
                ReceiveElectronicOrders = False
                Exit Sub
            End If
            Dim r As DataRow = dt.Rows(0)
            ReceiveElectronicOrders = r("ReceiveOrders").ToString.ToLower = "true"
            ElectronicOrdersCheckPeriod = If(Val(r("CheckPeriod").ToString) > 0, CInt(Val(r("CheckPeriod").ToString)), 60)
            ElectronicOrdersTransferType = Val(r("TransferType").ToString)
            ElectronicOrdersPaymentType = Val(r("PaymentType").ToString)
            ElectronicOrdersCostType = Val(r("CostType").ToString)
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
