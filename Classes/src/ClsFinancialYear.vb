' Loads one financial year's Gregorian start and end dates and its ClearnanceZacat value into
' public string fields, which callers read once GetFinancialYear returns.
Imports System.Data.SqlClient
Public Class ClsFinancialYear
    Public DateStartYear As String = ""
    Public DateEndYear As String = ""
    Public ClearnanceZacat As String = ""
    Public Sub GetFinancialYear(FiniID As String)
        Try

            Dim con As SqlConnection = New SqlConnection()
            con.ConnectionString = SqlConstring
            Dim cmd As SqlCommand = New SqlCommand()
            cmd.Connection = con
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
            cmd.CommandText = "SELECT * FROM FinancialYear WHERE  FinancialID=@FiniID"
            cmd.Parameters.AddWithValue("@FiniID", FiniID)
            Dim res As SqlDataReader = cmd.ExecuteReader()
            ' Only the first matching row is read. If no row matches, or any step throws, the
            ' fields keep their earlier values, which are empty strings on a new instance.
            If res.Read() Then
                DateStartYear = res("BeginingFYGr").ToString
                DateEndYear = res("EndingFYGr").ToString
                ClearnanceZacat = res("ClearnanceZacat").ToString
            End If
            cmd.Dispose()
            res.Close()
            con.Close()
        Catch ex As Exception
        End Try
    End Sub
End Class
