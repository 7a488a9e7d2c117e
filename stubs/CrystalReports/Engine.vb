' Stand-in for the Crystal Reports runtime (CrystalDecisions.CrystalReports.Engine): a report document that
' holds the report file's name, the data and the parameter values it is given, and prints or exports them
' as plain text or HTML (PlainReport.vb). No .rpt layout is read.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private ReadOnly _definition As New DataDefinition
        Private ReadOnly _print As New PrintOptions
        Private ReadOnly _export As New ExportOptions
        Private _fileName As String = ""
        Friend Data As New DataSet

        ''' <summary>The .rpt file last loaded (kept as given; the stand-in reads no layout from it).</summary>
        Friend ReadOnly Property FileName As String
            Get
                Return _fileName
            End Get
        End Property

        ''' <summary>The report's name: the loaded file's name, else the typed report's resource name.</summary>
        Public Overridable ReadOnly Property Name As String
            Get
                If _fileName <> "" Then Return Path.GetFileNameWithoutExtension(_fileName.Replace("\", "/"))
                Return Me.GetType().Name
            End Get
        End Property

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return _definition
            End Get
        End Property

        Public ReadOnly Property PrintOptions As PrintOptions
            Get
                Return _print
            End Get
        End Property

        Public ReadOnly Property ExportOptions As ExportOptions
            Get
                Return _export
            End Get
        End Property

        ''' <summary>Takes the report file's name; an empty name fails as the runtime does. Loading again starts
        ''' a new report: the data and parameter values given before are dropped.</summary>
        Public Overridable Sub Load(ByVal filename As String)
            If String.IsNullOrEmpty(filename) Then Throw New LoadSaveReportException("Load report failed: no report file named.")
            _fileName = filename
            Data = New DataSet
            _definition.ParameterFields.Clear()
        End Sub

        ''' <summary>Closes the loaded report: its file name, data and parameter values are dropped.</summary>
        Public Sub Close()
            _fileName = ""
            Data = New DataSet
            _definition.ParameterFields.Clear()
        End Sub

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            Data = If(dataSet, New DataSet)
        End Sub

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            Data = New DataSet
            If dataTable IsNot Nothing Then Data.Tables.Add(dataTable.Copy())
        End Sub

        ''' <summary>Writes the report (data and parameter values) to a file in the print folder: the folder
        ''' named by the CRYSTAL_PRINT_DIR environment variable, else CrystalPrints in the temp folder; the file
        ''' is named after the report, the printer and the time.</summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim dir As String = Environment.GetEnvironmentVariable("CRYSTAL_PRINT_DIR")
            If String.IsNullOrEmpty(dir) Then dir = Path.Combine(Path.GetTempPath(), "CrystalPrints")
            Directory.CreateDirectory(dir)
            Dim printer As String = If(_print.PrinterName, "")
            Dim safe As String = String.Join("_", (Name & "_" & printer).Split(Path.GetInvalidFileNameChars()))
            Dim file As String = Path.Combine(dir, safe & "_" & DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & ".txt")
            Dim header As String = "Printer: " & printer & "   Paper: " & _print.PaperSize.ToString() & " " & _print.PaperOrientation.ToString() &
                                   "   Copies: " & nCopies & vbCrLf
            IO.File.WriteAllText(file, header & PlainReport.ToText(Me), Text.Encoding.UTF8)
        End Sub

        ''' <summary>Exports to the disk file that ExportOptions names: HTML for a document format (PDF),
        ''' plain text for no format.</summary>
        Public Sub Export()
            Dim dest = TryCast(_export.DestinationOptions, DiskFileDestinationOptions)
            If _export.ExportDestinationType <> ExportDestinationType.DiskFile OrElse dest Is Nothing OrElse String.IsNullOrEmpty(dest.DiskFileName) Then
                Throw New InvalidOperationException("Export needs a disk file destination.")
            End If
            Dim target As String = dest.DiskFileName
            Dim folder As String = Path.GetDirectoryName(target)
            If Not String.IsNullOrEmpty(folder) Then Directory.CreateDirectory(folder)
            Dim content As String = If(_export.ExportFormatType = ExportFormatType.NoFormat, PlainReport.ToText(Me), PlainReport.ToHtml(Me))
            IO.File.WriteAllText(target, content, Text.Encoding.UTF8)
        End Sub

    End Class

    ''' <summary>A report compiled into the program (a typed report); its name is its resource name.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String = ""
        Public Overridable Property FullResourceName As String = ""

        Public Overrides ReadOnly Property Name As String
            Get
                If FileName = "" AndAlso ResourceName <> "" Then Return Path.GetFileNameWithoutExtension(ResourceName)
                Return MyBase.Name
            End Get
        End Property
    End Class

    Public Class LoadSaveReportException
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
    End Class

    ''' <summary>The report's parameters. There is no layout to declare them, so a name asked for is taken
    ''' as a parameter of the report.</summary>
    Public Class ParameterFieldDefinitions
        Implements IEnumerable(Of ParameterFieldDefinition)

        Private ReadOnly _fields As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(ByVal fieldName As String) As ParameterFieldDefinition
            Get
                Dim f = _fields.Find(Function(x) String.Equals(x.Name, fieldName, StringComparison.OrdinalIgnoreCase))
                If f Is Nothing Then
                    f = New ParameterFieldDefinition(fieldName)
                    _fields.Add(f)
                End If
                Return f
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                Return _fields(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _fields.Count
            End Get
        End Property

        Friend Sub Clear()
            _fields.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ParameterFieldDefinition) Implements IEnumerable(Of ParameterFieldDefinition).GetEnumerator
            Return _fields.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _fields.GetEnumerator()
        End Function
    End Class

    Public Class ParameterFieldDefinition
        Private _values As New ParameterValues

        Friend Sub New(ByVal fieldName As String)
            Name = fieldName
        End Sub

        Public ReadOnly Property Name As String

        ''' <summary>A copy of the values applied so far; changes take effect through ApplyCurrentValues.</summary>
        Public ReadOnly Property CurrentValues As ParameterValues
            Get
                Dim copy As New ParameterValues
                copy.AddRange(_values)
                Return copy
            End Get
        End Property

        Public Sub ApplyCurrentValues(ByVal currentValues As ParameterValues)
            _values = New ParameterValues
            If currentValues IsNot Nothing Then _values.AddRange(currentValues)
        End Sub
    End Class

    Public Class PrintOptions
        Public Property PrinterName As String = ""
        Public Property PaperSize As PaperSize = PaperSize.DefaultPaperSize
        Public Property PaperOrientation As PaperOrientation = PaperOrientation.DefaultPaperOrientation
        Public Property NoPrinter As Boolean
    End Class

End Namespace
