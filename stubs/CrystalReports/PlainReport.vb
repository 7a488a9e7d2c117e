' Stand-in for the Crystal Reports runtime: how a report is rendered without its layout. The report's name,
' its parameter values and every table of its data that holds rows are written out as plain text or HTML.
Imports System.Net
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Friend Module PlainReport

    Friend Function ParameterText(ByVal field As ParameterFieldDefinition) As String
        Dim parts As New List(Of String)
        For Each v In field.CurrentValues
            Dim d = TryCast(v, ParameterDiscreteValue)
            If d IsNot Nothing Then parts.Add(CellText(d.Value))
        Next
        Return String.Join("; ", parts)
    End Function

    Friend Function CellText(ByVal value As Object) As String
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
        If TypeOf value Is Byte() Then Return "[image " & DirectCast(value, Byte()).Length & " bytes]"
        Return Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
    End Function

    Friend Function Tables(ByVal report As ReportDocument) As IEnumerable(Of DataTable)
        Return report.Data.Tables.Cast(Of DataTable)().Where(Function(t) t.Rows.Count > 0)
    End Function

    ''' <summary>
    ''' Unlike Crystal Reports, which lays output out from the .rpt design, this writes only the
    ''' report name, each parameter's discrete values and every table with rows, skipping deleted
    ''' rows.
    ''' </summary>
    Friend Function ToText(ByVal report As ReportDocument) As String
        Dim sb As New StringBuilder
        sb.AppendLine("Report: " & report.Name)
        For Each p In report.DataDefinition.ParameterFields
            sb.AppendLine(p.Name & ": " & ParameterText(p))
        Next
        For Each t In Tables(report)
            sb.AppendLine()
            sb.AppendLine("[" & t.TableName & "] " & t.Rows.Count & " rows")
            sb.AppendLine(String.Join(vbTab, t.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)))
            For Each r As DataRow In t.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                sb.AppendLine(String.Join(vbTab, r.ItemArray.Select(Function(v) CellText(v))))
            Next
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Export writes this HTML where Crystal Reports would write a PDF file.
    ''' </summary>
    Friend Function ToHtml(ByVal report As ReportDocument) As String
        Dim e = Function(s As String) WebUtility.HtmlEncode(s)
        Dim sb As New StringBuilder
        sb.AppendLine("<!DOCTYPE html><html><head><meta charset=""utf-8""><title>" & e(report.Name) & "</title></head><body>")
        sb.AppendLine("<h1>" & e(report.Name) & "</h1>")
        If report.DataDefinition.ParameterFields.Count > 0 Then
            sb.AppendLine("<table border=""1""><tr><th>Parameter</th><th>Value</th></tr>")
            For Each p In report.DataDefinition.ParameterFields
                sb.AppendLine("<tr><td>" & e(p.Name) & "</td><td>" & e(ParameterText(p)) & "</td></tr>")
            Next
            sb.AppendLine("</table>")
        End If
        For Each t In Tables(report)
            sb.AppendLine("<h2>" & e(t.TableName) & "</h2><table border=""1""><tr>" &
                          String.Concat(t.Columns.Cast(Of DataColumn)().Select(Function(c) "<th>" & e(c.ColumnName) & "</th>")) & "</tr>")
            For Each r As DataRow In t.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                sb.AppendLine("<tr>" & String.Concat(r.ItemArray.Select(Function(v) "<td>" & e(CellText(v)) & "</td>")) & "</tr>")
            Next
            sb.AppendLine("</table>")
        Next
        sb.AppendLine("</body></html>")
        Return sb.ToString()
    End Function

End Module
