' Looks up one customer or supplier account within a branch and copies its details and current
' balance into public fields that callers read after the call. GetAccountsTree matches on
' ProviderCustomerID and GetAccountsTreeByAccountID matches on AccID. Otherwise the two run the
' same query, read the first row the same way, and reset the same fields when nothing matches or
' the lookup throws. The balance is computed in SQL from the AccountBalance row for the same
' account and branch. The values therefore last only until the next lookup on the same instance.
Imports System.Data.SqlClient
Public Class ClsCustomerData
    ''' <summary>
    ''' These defaults equal what a failed or empty lookup resets to, except CustomerAccID and
    ''' CustomerTypeIdNo, which reset to the text "0" instead of "".
    ''' </summary>
    Public CustomerID As Integer = 0
    Public CustomerAccID As String = ""
    Public CustomerName As String = ""
    ''' <summary>
    ''' 1 means taxable and 0 means not taxable; the lookups set it from the Taxable column.
    ''' </summary>
    Public CustomerTypeTax As Integer = 1
    Public CustomerPerDis As Decimal = 0
    Public CustomerPriceTypeID As Integer = 0
    Public CustomerSalesmanID As Integer = 0
    Public CustomerEmail As String = ""
    Public CustomerPeriod As Decimal = 0
    Public CustomerMaxBal As Decimal = 0
    Public CustomerBal As Decimal = 0
    Public CustomerPCType As Integer = 0
    Public CustomerMobileNo As String = ""
    Public CustomerTaxNo As String = ""
    Public CustomerAddress As String = ""
    Public CustomerStats As Boolean = True
    Public CustomerExtraNo As String = ""
    Public CustomerBulidNo As String = ""
    Public CustomerDistrict As String = ""
    Public CustomerZip As String = ""
    Public CustomerCountry As String = ""
    Public CustomerCity As String = ""
    Public CustomerIdnNo As String = ""
    Public CustomerTypeIdNo As String = ""
    Public CustomerTypeCodeNo As String = ""
    Public CustomerSpOffersID As String = "0"
    Public CustomerBarcodeNo As String = ""
    Public CustomerCountryID As Integer = 0
    Public CustomerCityID As Integer = 0

    ''' <summary>
    ''' CustFrm selects which kind of account (FrmValueCust) is searched, so the same code can match
    ''' both a customer and a supplier. Any exception is swallowed and every field is cleared, as
    ''' for no matching account.
    ''' </summary>
    Public Sub GetAccountsTree(ByVal CustID As String, ByVal CustFrm As String, ByVal BrID As String)
        Try
            ' The Using blocks dispose the connection and command even when a step throws. The
            ' explicit Dispose and Close calls further down run only when no exception occurs.
            Using Conn As New SqlConnection
            Conn.ConnectionString = SqlConstring
            Using Cmd As New SqlCommand
            Cmd.Connection = Conn
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            ' CurrentBalance is opening debit minus opening credit plus posted debit minus posted
            ' credit. Example: 500 - 100 + 300 - 200 = 500. With no AccountBalance row the
            ' subquery gives NULL, which is read as 0 below. More than one row makes SQL Server
            ' raise an error, and the Catch turns that into a cleared result.
            Cmd.CommandText = "SELECT *,(Select ISNULL(StartDebit-StartCredit+BalanceDebit-BalanceCredit,0) from AccountBalance where AccID=View_CustomersProviders.AccID and BranchID=View_CustomersProviders.BranchID) as CurrentBalance FROM View_CustomersProviders WHERE  BranchID=@BrID And ProviderCustomerID=@CustID And FrmValueCust=@CustFrm"
            Cmd.Parameters.AddWithValue("@BrID", BrID)
            Cmd.Parameters.AddWithValue("@CustID", CustID)
            Cmd.Parameters.AddWithValue("@CustFrm", CustFrm)
            Dim dr As SqlDataReader
            dr = Cmd.ExecuteReader()
            ' Only the first matching row is read; any further rows are ignored.
            If (dr.Read()) = True Then
                ' Numbers are read with Val, so an empty (NULL) column gives 0. PcStatus converts
                ' text implicitly and throws on an empty value, which clears every field.
                CustomerID = Val(dr.Item("ProviderCustomerCode").ToString())
                CustomerAccID = dr.Item("AccID").ToString()
                ' Only the exact culture names "ar-Sa" and "en-Us" pick a name column. For any
                ' other value, CustomerName keeps what it held before the call.
                If currentLanguage = "ar-Sa" Then
                    CustomerName = dr.Item("PCName").ToString()
                ElseIf currentLanguage = "en-Us" Then
                    CustomerName = dr.Item("PCNameEng").ToString()

                End If
                ' A bit column prints as "True" or "False", so only an explicit False makes the
                ' account untaxed. NULL prints as "" and counts as taxable (1).
                If dr.Item("Taxable").ToString() = "False" Then
                    CustomerTypeTax = 0
                Else
                    CustomerTypeTax = 1
                End If
                ' Val reads a leading number and ignores the rest, accepting only a period as the
                ' decimal point. For example, "12.5" gives 12.5 and "" gives 0. The whole-number
                ' fields take Val's Double by implicit conversion.
                CustomerPerDis = Val(dr.Item("DiscountPriceValue").ToString())
                CustomerPriceTypeID = Val(dr.Item("DiscountPriceType").ToString())
                CustomerSalesmanID = Val(dr.Item("SalemanID").ToString())
                CustomerEmail = dr.Item("EMail").ToString()
                CustomerMobileNo = dr.Item("Mobile").ToString()
                CustomerAddress = dr.Item("PCAddress").ToString()
                CustomerPCType = Val(dr.Item("PCType").ToString())
                CustomerStats = dr.Item("PcStatus").ToString()
                CustomerExtraNo = dr.Item("PCExtraNo").ToString()
                CustomerBulidNo = dr.Item("PCBulidNo").ToString()
                CustomerDistrict = dr.Item("PCIDistrict").ToString()
                CustomerZip = dr.Item("Zip").ToString()
                CustomerTaxNo = dr.Item("TaxNo").ToString()
                ' AccPeriod and MaxBalance keep their fractions because CustomerPeriod and
                ' CustomerMaxBal are Decimal.
                CustomerPeriod = Val(dr.Item("AccPeriod").ToString())

                CustomerMaxBal = Val(dr.Item("MaxBalance").ToString())

                ' This is the computed column from the subquery, which is positive when total
                ' debits exceed total credits.
                CustomerBal = Val(dr.Item("CurrentBalance").ToString())

                CustomerCountry = dr.Item("CConNameArb").ToString()
                ' CountryID and CityID pair with the Arabic country and city names read beside
                ' them; an empty ID reads as 0.
                CustomerCountryID = Val(dr.Item("CountryID").ToString())
                CustomerCity = dr.Item("CityNameArb").ToString()
                CustomerCityID = Val(dr.Item("CityID").ToString())
                CustomerIdnNo = dr.Item("IdnitityNo").ToString()
                CustomerTypeIdNo = dr.Item("TypeIdnitityNo").ToString()
                CustomerTypeCodeNo = dr.Item("IndTypeCode").ToString()
                ' The field is stored as text, so the Double from Val becomes for example "3", or
                ' "0" when the column is empty.
                CustomerSpOffersID = Val(dr.Item("SpecialOffersID").ToString())
                CustomerBarcodeNo = dr.Item("BarcodeNo").ToString()
            Else
                CustomerID = 0
                CustomerAccID = 0
                CustomerName = ""
                CustomerTaxNo = ""
                CustomerAddress = ""
                CustomerBal = 0
                CustomerPerDis = 0
                CustomerMaxBal = 0
                CustomerBulidNo = ""
                CustomerExtraNo = ""
                CustomerZip = ""
                CustomerEmail = ""
                CustomerMobileNo = ""
                CustomerDistrict = ""
                CustomerPeriod = 0
                CustomerCountry = ""
                CustomerCountryID = 0
                CustomerCity = ""
                CustomerCityID = 0
                CustomerStats = 1
                CustomerPCType = 0
                CustomerTypeTax = 1
                CustomerSpOffersID = 0
                CustomerPriceTypeID = 0
                CustomerSalesmanID = 0
                CustomerIdnNo = ""
                CustomerTypeIdNo = 0
                CustomerTypeCodeNo = ""
                CustomerBarcodeNo = ""
            End If
            Cmd.Dispose()
            dr.Close()
            Conn.Close()
            End Using
            End Using
        Catch ex As Exception
            ' A failed lookup clears every field as no matching account does, so callers find no
            ' account rather than this one's values mixed with the previous one's.
            CustomerID = 0 : CustomerAccID = 0 : CustomerName = "" : CustomerTaxNo = "" : CustomerAddress = "" : CustomerBal = 0
            CustomerPerDis = 0 : CustomerMaxBal = 0 : CustomerBulidNo = "" : CustomerExtraNo = "" : CustomerZip = "" : CustomerEmail = ""
            CustomerMobileNo = "" : CustomerDistrict = "" : CustomerPeriod = 0 : CustomerCountry = "" : CustomerCountryID = 0 : CustomerCity = ""
            CustomerCityID = 0 : CustomerStats = 1 : CustomerPCType = 0 : CustomerTypeTax = 1 : CustomerSpOffersID = 0 : CustomerPriceTypeID = 0
            CustomerSalesmanID = 0 : CustomerIdnNo = "" : CustomerTypeIdNo = 0 : CustomerTypeCodeNo = "" : CustomerBarcodeNo = ""
        End Try
    End Sub
    ''' <summary>
    ''' Runs the same query, field mapping and resets as GetAccountsTree, except that the row is
    ''' matched on AccID rather than ProviderCustomerID. CustFrm and BrID filter the same way as
    ''' there. A change to the mapping must be made in both methods to keep them alike.
    ''' </summary>
    Public Sub GetAccountsTreeByAccountID(ByVal AccID As String, ByVal CustFrm As String, ByVal BrID As String)
        Try
            Using Conn As New SqlConnection
            Conn.ConnectionString = SqlConstring
            Using Cmd As New SqlCommand
            Cmd.Connection = Conn
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            ' The balance subquery is the same as in GetAccountsTree: a missing AccountBalance row
            ' reads as 0, and a duplicate row ends in the Catch.
            Cmd.CommandText = "SELECT *,(Select ISNULL(StartDebit-StartCredit+BalanceDebit-BalanceCredit,0) from AccountBalance where AccID=View_CustomersProviders.AccID and BranchID=View_CustomersProviders.BranchID) as CurrentBalance FROM View_CustomersProviders WHERE  BranchID=@BrID And AccID=@AccID And FrmValueCust=@CustFrm"
            Cmd.Parameters.AddWithValue("@BrID", BrID)
            Cmd.Parameters.AddWithValue("@AccID", AccID)
            Cmd.Parameters.AddWithValue("@CustFrm", CustFrm)
            Dim dr As SqlDataReader
            dr = Cmd.ExecuteReader()
            ' Only the first row is read. If an account ID appears on several rows of the view,
            ' whichever row the server returns first is used.
            If (dr.Read()) = True Then
                CustomerID = Val(dr.Item("ProviderCustomerCode").ToString())
                CustomerAccID = dr.Item("AccID").ToString()
                If currentLanguage = "ar-Sa" Then
                    CustomerName = dr.Item("PCName").ToString()
                ElseIf currentLanguage = "en-Us" Then
                    CustomerName = dr.Item("PCNameEng").ToString()

                End If
                If dr.Item("Taxable").ToString() = "False" Then
                    CustomerTypeTax = 0
                Else
                    CustomerTypeTax = 1
                End If
                CustomerPerDis = Val(dr.Item("DiscountPriceValue").ToString())
                CustomerPriceTypeID = Val(dr.Item("DiscountPriceType").ToString())
                CustomerSalesmanID = Val(dr.Item("SalemanID").ToString())
                CustomerEmail = dr.Item("EMail").ToString()
                CustomerMobileNo = dr.Item("Mobile").ToString()
                CustomerAddress = dr.Item("PCAddress").ToString()
                CustomerPCType = Val(dr.Item("PCType").ToString())
                CustomerStats = dr.Item("PcStatus").ToString()
                CustomerExtraNo = dr.Item("PCExtraNo").ToString()
                CustomerBulidNo = dr.Item("PCBulidNo").ToString()
                CustomerDistrict = dr.Item("PCIDistrict").ToString()
                CustomerZip = dr.Item("Zip").ToString()
                CustomerTaxNo = dr.Item("TaxNo").ToString()
                CustomerPeriod = Val(dr.Item("AccPeriod").ToString())

                CustomerMaxBal = Val(dr.Item("MaxBalance").ToString())

                CustomerBal = Val(dr.Item("CurrentBalance").ToString())

                CustomerCountry = dr.Item("CConNameArb").ToString()
                CustomerCountryID = Val(dr.Item("CountryID").ToString())
                CustomerCity = dr.Item("CityNameArb").ToString()
                CustomerCityID = Val(dr.Item("CityID").ToString())
                CustomerIdnNo = dr.Item("IdnitityNo").ToString()
                CustomerTypeIdNo = dr.Item("TypeIdnitityNo").ToString()
                CustomerTypeCodeNo = dr.Item("IndTypeCode").ToString()
                CustomerSpOffersID = Val(dr.Item("SpecialOffersID").ToString())
                CustomerBarcodeNo = dr.Item("BarcodeNo").ToString()
            Else
                CustomerID = 0
                CustomerAccID = 0
                CustomerName = ""
                CustomerTaxNo = ""
                CustomerAddress = ""
                CustomerBal = 0
                CustomerPerDis = 0
                CustomerMaxBal = 0
                CustomerBulidNo = ""
                CustomerExtraNo = ""
                CustomerEmail = ""
                CustomerZip = ""
                CustomerMobileNo = ""
                CustomerDistrict = ""
                CustomerPeriod = 0
                CustomerCountry = ""
                CustomerCountryID = 0
                CustomerCity = ""
                CustomerCityID = 0
                CustomerStats = 1
                CustomerPCType = 0
                CustomerTypeTax = 1
                CustomerSpOffersID = 0
                CustomerPriceTypeID = 0
                CustomerSalesmanID = 0
                CustomerIdnNo = ""
                CustomerTypeIdNo = 0
                CustomerTypeCodeNo = ""
                CustomerBarcodeNo = ""
            End If
            Cmd.Dispose()
            dr.Close()
            Conn.Close()
            End Using
            End Using
        Catch ex As Exception
            ' A failed lookup clears every field as no matching account does, so callers find no
            ' account rather than this one's values mixed with the previous one's.
            CustomerID = 0 : CustomerAccID = 0 : CustomerName = "" : CustomerTaxNo = "" : CustomerAddress = "" : CustomerBal = 0
            CustomerPerDis = 0 : CustomerMaxBal = 0 : CustomerBulidNo = "" : CustomerExtraNo = "" : CustomerZip = "" : CustomerEmail = ""
            CustomerMobileNo = "" : CustomerDistrict = "" : CustomerPeriod = 0 : CustomerCountry = "" : CustomerCountryID = 0 : CustomerCity = ""
            CustomerCityID = 0 : CustomerStats = 1 : CustomerPCType = 0 : CustomerTypeTax = 1 : CustomerSpOffersID = 0 : CustomerPriceTypeID = 0
            CustomerSalesmanID = 0 : CustomerIdnNo = "" : CustomerTypeIdNo = 0 : CustomerTypeCodeNo = "" : CustomerBarcodeNo = ""
        End Try
    End Sub
End Class
