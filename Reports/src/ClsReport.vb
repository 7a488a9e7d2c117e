''' <summary>
''' Prepares the report that FrmMainReport shows next: loads the report file and binds the data set to it.
''' A data set that already holds rows in the named table is printed as it stands (the screens pass the
''' grid's data set, with its totals rows); otherwise the table is filled from the query given.
''' </summary>
Public Class ClsReport
    ''' <summary>The report last prepared; FrmMainReport opens with it.</summary>
    Friend Shared CurrentReport As ReportDocument

    Public Sub SetvaluesForReport(ByVal StrSql As String, ByVal Ds As DataSet, ByVal ReportPath As String, ByVal TableName As String)
        Dim Filled As Boolean = Ds.Tables.Contains(TableName) AndAlso Ds.Tables(TableName).Rows.Count > 0
        If Not Filled AndAlso StrSql.Trim() <> "" Then
            Using Da As New SqlDataAdapter(StrSql, SqlConstring)
                Da.Fill(Ds, TableName)
            End Using
        End If
        Dim Rpt As New ReportDocument
        Rpt.Load(ReportPath)
        Rpt.SetDataSource(Ds)
        CurrentReport = Rpt
    End Sub
End Class
