''' <summary>
''' Loads the first Items row whose ItemID matches into the public fields ItemCodeID, ItemStats and
''' ItemType, which callers read after calling GetItemsData; when no row matches or any error
''' occurs, the fields keep their previous values.
''' </summary>
Public Class ClsItems
    Public ItemCodeID As String = ""
    Public ItemStats As Integer = 0
    Public ItemType As Integer = 0
    Public Sub GetItemsData(ByVal ItemID As String)
        Try
            ' To Get Name Of Selected Item
            Using Sqlconn As New SqlClient.SqlConnection
            Sqlconn.ConnectionString = SqlConstring
            Dim SqlDt As New SqlClient.SqlCommand
            SqlDt.Connection = Sqlconn
            If Sqlconn.State = ConnectionState.Closed Then Sqlconn.Open()
            SqlDt.CommandText = "SELECT ItemID,TypeItems,StatsItems  FROM Items WHERE  ItemID = @ItemID"
            ' A Nothing ItemID is sent as an empty string rather than as a null parameter value.
            SqlDt.Parameters.AddWithValue("@ItemID", If(ItemID, ""))
            Using SqlDs As SqlClient.SqlDataReader = SqlDt.ExecuteReader()
            ' Only the first matching row is read; any further rows with the same ItemID are
            ' ignored.
            If SqlDs.Read Then
                ' A NULL column fails in CInt before any field is set.
                Dim StatsValue As Integer = CInt(SqlDs("StatsItems").ToString)
                Dim TypeValue As Integer = CInt(SqlDs("TypeItems").ToString)
                ItemCodeID = SqlDs("ItemID").ToString
                ItemStats = StatsValue
                ItemType = TypeValue
            End If
            SqlDt.Dispose()
            SqlDs.Close()
            End Using
            Sqlconn.Close()
            End Using
        Catch ex As Exception

        End Try
    End Sub
End Class
