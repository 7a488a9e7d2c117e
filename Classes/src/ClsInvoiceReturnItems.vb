' Totals what one invoice recorded for one item in one unit, so that a return can be priced from
' it: quantity in base units, cost and other price per base unit, average line price, tax
' percentage and discount percentage. The two methods fill the same six public fields and run the
' same query, except that one also filters by warehouse. Callers run one method and then read the
' fields. Any failure sets all six to zero.
Imports System.Data.SqlClient
Public Class ClsInvoiceReturnItems
    Public ItemReturnSales As Decimal = 0
    Public ItemReturnTaxPer As Decimal = 0
    Public ItemReturnDiscount As Decimal = 0
    Public ItemReturnCost As Decimal = 0
    Public ItemReturnSalesman As Decimal = 0
    Public ItemReturnQty As Decimal = 0
    ''' <summary>
    ''' Rows whose OfferItem equals ItemID are left out of every total.
    ''' </summary>
    Public Sub GetInvoiceReturnNotWarehouseItems(ItemNo As String, UnitID As String, BraNo As String, InvoiceNo As String, Frm As String)
        Try
            Dim con As SqlConnection = New SqlConnection()
            con.ConnectionString = SqlConstring
            Dim cmd As SqlCommand = New SqlCommand()
            cmd.Connection = con
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
            ' Qty counts base units: two lines of 3 with QuantityFull 12 give 72. The cost and
            ' other prices are divided by QuantityFull to give per-unit figures, MIN takes the
            ' lowest, and NULLIF turns a zero divisor into NULL instead of an error. Price is
            ' total TotalDetails over total Quantity, so 300 over 3 gives 100, or 0 when
            ' quantities sum to zero. Discount is a percentage: DiscountDetails 15 on 3 × 50 gives
            ' 10.
            cmd.CommandText = "SELECT SUM(Quantity*QuantityFull) As Qty," &
                              "MIN(CostPrice / NULLIF(QuantityFull, 0)) As CostPrice," &
                              "MIN(OtherPrice / NULLIF(QuantityFull, 0)) As OtherPrice," &
                              "ISNULL(Sum(TotalDetails)/NULLIF(Sum(Quantity),0),0) As Price ," &
                              "Min(TaxPerItem) As TaxPerItem,Sum(DiscountDetails*100)/NULLIF(Sum(Quantity*Price),0) As Discount " &
                              "FROM  ViewAllInvoice_InvoiceDetails " &
                              "WHERE ItemID = @ItemNo And UnitID=@UnitID  And BranchID= @BraNo And FrmValue=@Frm and InvoiceID=@InvoiceNo and OfferItem<>ItemID"
            ' A Nothing item number is sent as an empty string. The other parameters are passed as
            ' given.
            cmd.Parameters.AddWithValue("@ItemNo", If(ItemNo, ""))
            cmd.Parameters.AddWithValue("@UnitID", UnitID)
            cmd.Parameters.AddWithValue("@BraNo", BraNo)
            cmd.Parameters.AddWithValue("@Frm", Frm)
            cmd.Parameters.AddWithValue("@InvoiceNo", InvoiceNo)
            Dim res As SqlDataReader = cmd.ExecuteReader()
            ' The aggregate query returns one row even when nothing matches, with NULL totals.
            ' ToString then gives empty text, and Val turns it into 0.
            If res.Read() Then
                ' Val reads the leading number of the text, so an empty or non-numeric value
                ' becomes 0 rather than throwing.
                ItemReturnSales = Val(res("Price").ToString)
                ItemReturnTaxPer = Val(res("TaxPerItem").ToString)
                ItemReturnDiscount = Val(res("Discount").ToString)
                ItemReturnCost = Val(res("CostPrice").ToString)
                ItemReturnSalesman = Val(res("OtherPrice").ToString)
                ItemReturnQty = Val(res("Qty").ToString)
            End If
            cmd.Dispose()
            res.Close()
            con.Close()
        Catch ex As Exception
            ' Zeroing every field means a failed call never leaves figures from an earlier item or
            ' invoice for the caller to read.
            ItemReturnSales = 0
            ItemReturnTaxPer = 0
            ItemReturnDiscount = 0
            ItemReturnCost = 0
            ItemReturnSalesman = 0
            ItemReturnQty = 0
        End Try
    End Sub
    ''' <summary>
    ''' The query and results match GetInvoiceReturnNotWarehouseItems, but only lines with the given
    ''' WareHouseID are counted.
    ''' </summary>
    Public Sub GetInvoiceReturnWithWarehouseItems(ItemNo As String, UnitID As String, WareNo As String, BraNo As String, InvoiceNo As String, Frm As String)
        Try

            Dim con As SqlConnection = New SqlConnection()
            con.ConnectionString = SqlConstring
            Dim cmd As SqlCommand = New SqlCommand()
            cmd.Connection = con
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
            cmd.CommandText = "SELECT SUM(Quantity*QuantityFull) As Qty, " &
                              "MIN(CostPrice / NULLIF(QuantityFull, 0)) AS CostPrice," &
                              "MIN(OtherPrice / NULLIF(QuantityFull, 0)) AS OtherPrice," &
                              "ISNULL(Sum(TotalDetails)/NULLIF(Sum(Quantity),0),0) AS Price ," &
                              "Min(TaxPerItem) AS TaxPerItem," &
                              "Sum(DiscountDetails*100)/NULLIF(Sum(Quantity*Price),0) As Discount " &
                              "FROM  ViewAllInvoice_InvoiceDetails " &
                              "WHERE ItemID = @ItemNo And UnitID=@UnitID And  WareHouseID = @WareNo  And BranchID= @BraNo And FrmValue=@Frm and InvoiceID=@InvoiceNo and OfferItem<>ItemID"
            cmd.Parameters.AddWithValue("@ItemNo", If(ItemNo, ""))
            cmd.Parameters.AddWithValue("@UnitID", UnitID)
            cmd.Parameters.AddWithValue("@WareNo", WareNo)
            cmd.Parameters.AddWithValue("@BraNo", BraNo)
            cmd.Parameters.AddWithValue("@Frm", Frm)
            cmd.Parameters.AddWithValue("@InvoiceNo", InvoiceNo)
            Dim res As SqlDataReader = cmd.ExecuteReader()
            If res.Read() Then
                ItemReturnSales = Val(res("Price").ToString)
                ItemReturnTaxPer = Val(res("TaxPerItem").ToString)
                ItemReturnDiscount = Val(res("Discount").ToString)
                ItemReturnCost = Val(res("CostPrice").ToString)
                ItemReturnSalesman = Val(res("OtherPrice").ToString)
                ItemReturnQty = Val(res("Qty").ToString)
            End If
            cmd.Dispose()
            res.Close()
            con.Close()
        Catch ex As Exception
            ItemReturnSales = 0
            ItemReturnTaxPer = 0
            ItemReturnDiscount = 0
            ItemReturnCost = 0
            ItemReturnSalesman = 0
            ItemReturnQty = 0
        End Try
    End Sub
End Class
