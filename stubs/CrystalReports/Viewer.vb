' Stand-in for the Crystal Reports runtime (CrystalDecisions.Windows.Forms): the report viewer control. It
' shows the report's name and parameter values, and each data table that holds rows in a grid; its Print
' button writes the report to the print folder (ReportDocument.PrintToPrinter).
Imports CrystalDecisions.CrystalReports.Engine

Namespace Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly _tools As New ToolStrip
        Private ReadOnly _print As New ToolStripButton("Print")
        Private ReadOnly _params As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Top, .Height = 90, .ScrollBars = ScrollBars.Vertical}
        Private ReadOnly _tabs As New TabControl With {.Dock = DockStyle.Fill}
        Private _source As Object

        Public Sub New()
            _tools.Items.Add(_print)
            Controls.Add(_tabs)
            Controls.Add(_params)
            Controls.Add(_tools)
            ' The real viewer's Print button opens a print dialog; this one prints one copy at
            ' once through PrintToPrinter, which in this stub writes a file.
            AddHandler _print.Click, Sub() If Document IsNot Nothing Then Document.PrintToPrinter(1, True, 0, 0)
        End Sub

        ''' <summary>The ReportDocument shown.</summary>
        Public Property ReportSource As Object
            Get
                Return _source
            End Get
            Set(ByVal value As Object)
                _source = value
                RefreshReport()
            End Set
        End Property

        Private ReadOnly Property Document As ReportDocument
            Get
                Return TryCast(_source, ReportDocument)
            End Get
        End Property

        Private Sub RefreshReport()
            _tabs.TabPages.Clear()
            _params.Text = ""
            Dim doc = Document
            If doc Is Nothing Then Return
            Dim lines As New List(Of String) From {"Report: " & doc.Name}
            For Each p In doc.DataDefinition.ParameterFields
                lines.Add(p.Name & ": " & PlainReport.ParameterText(p))
            Next
            _params.Text = String.Join(Environment.NewLine, lines)
            For Each t In PlainReport.Tables(doc)
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                                                   .AllowUserToDeleteRows = False, .DataSource = t}
                Dim page As New TabPage(t.TableName & " (" & t.Rows.Count & ")")
                page.Controls.Add(grid)
                _tabs.TabPages.Add(page)
            Next
        End Sub

    End Class

End Namespace
