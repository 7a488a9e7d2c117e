' Stand-in for the Crystal Reports runtime (CrystalDecisions.Shared): the export and print options, paper
' settings and parameter values that the program sets. Nothing here renders a layout.
Imports System.Collections.Generic

Namespace [Shared]

    Public Enum PaperSize
        DefaultPaperSize = 0
        PaperLetter = 1
        PaperA4 = 9
        PaperA5 = 11
    End Enum

    Public Enum PaperOrientation
        DefaultPaperOrientation = 0
        Landscape = 2
    End Enum

    Public Enum ExportDestinationType
        NoDestination = 0
        DiskFile = 1
    End Enum

    ''' <summary>The export formats: the stand-in writes a document format (PDF) as HTML, whatever the
    ''' file's extension, and no format as plain text.</summary>
    Public Enum ExportFormatType
        NoFormat = 0
        PortableDocFormat = 5
    End Enum

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    Public Class PdfRtfWordFormatOptions
    End Class

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
        Public Property FormatOptions As Object
    End Class

    Public MustInherit Class ParameterValue
    End Class

    Public Class ParameterDiscreteValue
        Inherits ParameterValue
        Public Property Value As Object
    End Class

    Public Class ParameterValues
        Inherits List(Of ParameterValue)
    End Class

    ''' <summary>The request a cached report is asked for (no member is read).</summary>
    Public Class RequestContext
    End Class

End Namespace
