Imports System.Data.SqlClient
''' <summary>
''' Prices and attributes of one item unit in one branch, read from ViewUnits.
''' </summary>
Public Class ClsItemsUnitPrice
    'Unit
    Public ItemSalesPrics As Decimal = 0
    Public ItemQtyFill As Decimal = 0
    Public ItemTaxCode As String = ""
    Public ItemCostPrice As Decimal = 0
    Public ItemSystemCostPrice As Decimal = 0
    Public ItemMinSalesPrics As Decimal = 0
    Public ItemSalesmanPrice As Decimal = 0
    Public ItemCodeID As String = ""
    Public ItemStats As Integer = 0
    Public ItemType As Integer = 0
    Public ItemTaxPer As Decimal = 0
    Public ItemReasonCode As String = ""
    Public ItemStatsSerail As Boolean = False


    ''' <summary>
    ''' Val and ValS pick the price column for ItemSalesPrics and ItemSalesmanPrice: 0 sales, 1
    ''' cost, 2 average, 3 minimum, 4 wholesale, 6 opening cost. Any other number leaves that field
    ''' unchanged. Both are strings compared as numbers, so non-numeric text throws and every
    ''' field is cleared.
    ''' </summary>
    Public Sub GetItemsUintPrice(ItemID As String, UnID As String, BraID As String, Val As String, ValS As String)
        Try

            Using con As SqlConnection = New SqlConnection()
            con.ConnectionString = SqlConstring
            Dim cmd As SqlCommand = New SqlCommand()
            cmd.Connection = con
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
            cmd.CommandText = "SELECT * FROM ViewUnits WHERE  ItemID = @ItemID and UnitID =@UnID and BranchID =@BraID "
            cmd.Parameters.AddWithValue("@ItemID", If(ItemID, ""))
            cmd.Parameters.AddWithValue("@UnID", UnID)
            cmd.Parameters.AddWithValue("@BraID", BraID)
            Dim res As SqlDataReader = cmd.ExecuteReader()
            ' With no matching row, every field keeps the value from the previous call.
            If res.Read() Then
                If Val = 0 Then
                    ItemSalesPrics = res("UnitSalesPrice").ToString
                ElseIf Val = 1 Then
                    ItemSalesPrics = res("UnitPriceCost").ToString
                ElseIf Val = 2 Then
                    ItemSalesPrics = res("UnitPriceAverage").ToString
                ElseIf Val = 3 Then
                    ItemSalesPrics = res("UnitMinSalesPrice").ToString
                ElseIf Val = 4 Then
                    ItemSalesPrics = res("UnitWholePrice").ToString
                ElseIf Val = 6 Then
                    ItemSalesPrics = res("UnitPriceCostOpen").ToString
                End If

                If ValS = 0 Then
                    ItemSalesmanPrice = res("UnitSalesPrice").ToString
                ElseIf ValS = 1 Then
                    ItemSalesmanPrice = res("UnitPriceCost").ToString
                ElseIf ValS = 2 Then
                    ItemSalesmanPrice = res("UnitPriceAverage").ToString
                ElseIf ValS = 3 Then
                    ItemSalesmanPrice = res("UnitMinSalesPrice").ToString
                ElseIf ValS = 4 Then
                    ItemSalesmanPrice = res("UnitWholePrice").ToString
                ElseIf ValS = 6 Then
                    ItemSalesmanPrice = res("UnitPriceCostOpen").ToString
                End If

                ' ItemCostPrice takes the average price, while ItemSystemCostPrice takes the cost
                ' column. Each assignment converts text, so a NULL numeric column throws and
                ' every field is cleared.
                ItemCostPrice = res("UnitPriceAverage").ToString
                ItemSystemCostPrice = res("UnitPriceCost").ToString
                ItemMinSalesPrics = res("UnitMinSalesPrice").ToString
                ItemQtyFill = res("Qty").ToString
                ItemTaxCode = res("TaxCode").ToString
                ItemCodeID = res("ItemID").ToString
                ItemStats = res("StatsItems").ToString
                ItemType = res("TypeItems").ToString
                ItemTaxPer = res("AmountVan").ToString
                ItemStatsSerail = res("StatusSerialNo").ToString
                ItemReasonCode = res("ReasonCode").ToString
            End If
            cmd.Dispose()
            res.Close()
            con.Close()
            End Using
        Catch ex As Exception
            ' A failed load clears every field, so callers find no item (ItemCodeID "") rather
            ' than prices of this item mixed with values of the previous one.
            ItemSalesPrics = 0 : ItemQtyFill = 0 : ItemTaxCode = "" : ItemCostPrice = 0 : ItemSystemCostPrice = 0
            ItemMinSalesPrics = 0 : ItemSalesmanPrice = 0 : ItemCodeID = "" : ItemStats = 0 : ItemType = 0
            ItemTaxPer = 0 : ItemReasonCode = "" : ItemStatsSerail = False
        End Try
    End Sub

End Class
