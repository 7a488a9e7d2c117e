''' <summary>
''' Imports suppliers from an Excel sheet (main menu item FrmImportProvider), as FrmImportCustomer imports customers:
''' each row becomes a supplier of the branch (ProviderCustomers, FrmValueCust 1, through Insert_Customers) with its
''' account under the branch's suppliers' main account and its opening balance; an account number that is empty,
''' repeated or already taken is left out.
''' </summary>
Public Class FrmImportProvider
    Inherits FrmImportSheet

    ''' <summary>
    ''' Account numbers saved during this form's life, compared without case. A number repeated
    ''' lower in the sheet is caught here even when the database check alone would not see it.
    ''' </summary>
    Private ReadOnly Imported As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmImportProvider"
        Me.Text = "Import Provider"
        Headers = {"AccountNo", "SupplierName", "SupplierNameEng", "Person", "Phone", "Fax", "Mobile", "Address", "Email", "TaxNo", "OpenBalance"}
    End Sub

    Protected Overrides Function SaveRow(ByVal Row As DataRow) As String
        Dim AccNo As String = Row("AccountNo").ToString
        ' A number is refused when this run already saved it or when it is counted as an AccID in
        ' TreeAccount or ProviderCustomers. Rows with an empty first column never reach here,
        ' because the base class skips them while reading.
        If Imported.Contains(AccNo) OrElse Val(Clsmain.GetCount3("TreeAccount", "AccID", AccNo)) > 0 OrElse Val(Clsmain.GetCount3("ProviderCustomers", "AccID", AccNo)) > 0 Then Return "exists"
        ' Fallbacks: with no name the account number is used; with no English name the name is
        ' used. For example, "S100" with both names empty gets "S100" twice.
        Dim Name As String = If(Row("SupplierName").ToString = "", AccNo, Row("SupplierName").ToString)
        Dim NameEng As String = If(Row("SupplierNameEng").ToString = "", Name, Row("SupplierNameEng").ToString)
        ' Val gives 0 for an empty or non-numeric cell.
        Dim Balance As Double = Val(Row("OpenBalance").ToString)
        ' Takes the main account of an existing supplier of the branch; when the branch has none,
        ' no row comes back and "0" is used.
        Dim MainAcc As String = If(Scalar("Select MainAccountNo from TreeAccount where AccID=(Select Top 1 AccID from ProviderCustomers where FrmValueCust=1 and BranchID=@p0)", Val(BranchID)), "0").ToString
        ' The account is created before the supplier row. A positive balance goes to the first
        ' amount and a negative one to the second; 250 gives (250, 0), and -80 gives (0, -80).
        Clsmain.SaveAcc(AccNo, Name, MainAcc, "True", Row("TaxNo").ToString, NameEng, If(Balance >= 0, Balance, 0), If(Balance < 0, Balance, 0))
        Using Con As New SqlClient.SqlConnection(SqlConstring), Cmd As New SqlClient.SqlCommand("Insert_Customers", Con)
            Cmd.CommandType = CommandType.StoredProcedure
            ' Name-value pairs added by name, so their order does not matter to the stored
            ' procedure. City, country, taxable and active status are the same for every imported
            ' supplier.
            For Each P As Object() In {New Object() {"@ProviderCustomerID", Clsmain.MaxRecord2("ProviderCustomers", "ProviderCustomerID")},
                    New Object() {"@ProviderCustomerCode", Clsmain.MaxRecord6("ProviderCustomers", "ProviderCustomerCode", "FrmValueCust", 1, "BranchID", BranchID)},
                    New Object() {"@BranchID", Val(BranchID)}, New Object() {"@PCName", Name}, New Object() {"@PCPerson", Row("Person").ToString},
                    New Object() {"@Phone", Row("Phone").ToString}, New Object() {"@Fax", Row("Fax").ToString}, New Object() {"@Mobile", Row("Mobile").ToString},
                    New Object() {"@PCAddress", Row("Address").ToString}, New Object() {"@CityID", 2}, New Object() {"@PBox", ""}, New Object() {"@Zip", ""},
                    New Object() {"@EMail", Row("Email").ToString}, New Object() {"@AccID", AccNo}, New Object() {"@DiscountPriceType", 0},
                    New Object() {"@DiscountPriceValue", 0}, New Object() {"@FrmValueCust", 1}, New Object() {"@CountryID", 1}, New Object() {"@SalemanID", 0},
                    New Object() {"@GroupNo", 0}, New Object() {"@Notes1", ""}, New Object() {"@Notes2", ""}, New Object() {"@BarcodeNo", 0},
                    New Object() {"@TaxNo", Row("TaxNo").ToString}, New Object() {"@PCType", 0}, New Object() {"@Taxable", True}, New Object() {"@PCNameEng", NameEng},
                    New Object() {"@IdnitityNo", ""}, New Object() {"@TypeIdnitityNo", 0}, New Object() {"@PcStatus", True}, New Object() {"@PeriodID", 0},
                    New Object() {"@PCBulidNo", ""}, New Object() {"@PCExtraNo", ""}, New Object() {"@PCGroupVATNo", ""}, New Object() {"@PCIDistrict", ""},
                    New Object() {"@SpecialOffersID", 0}}
                ' AddWithValue takes each parameter's type from the .NET value in the pair.
                Cmd.Parameters.AddWithValue(CStr(P(0)), P(1))
            Next
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
        ' Recorded only after the procedure has run, so a row that throws is reported with its
        ' error and not kept as imported.
        Imported.Add(AccNo)
        Return ""
    End Function
End Class
