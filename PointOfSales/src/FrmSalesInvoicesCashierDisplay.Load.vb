' Prepares the cashier sales-invoice form when it loads. It fills language-dependent lookup combos
' and the printed company header, and restores two panel positions from user settings. It then
' reads branch taxability, system settings, salesmen, customers, the current user's name and the
' local currency into shared variables and labels. GetSetting derives the decimal count that sets
' the number formats on both invoice grids, and two CellFormatting handlers colour the S and SD
' columns. Most values land in variables declared outside this file, so the load order decides
' what later code sees.
Partial Public Class FrmSalesInvoicesCashierDisplay
    Inherits System.Windows.Forms.Form

    Private Sub FrmSalesInvoicesCashierDisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LblBrCode.Text = BranchCodeNo

        ' Runs before the language branch, which builds NameComPrint from ClsCom's company,
        ' branch, address, VAT and CRN fields.
        ClsCom.GetCompanyInfo(BranchID)


        ' Only the exact codes ar-Sa and en-Us are handled; with any other value the combos stay
        ' unfilled and NameComPrint keeps its earlier value. Arabic uses the MName and BWBrWaName
        ' columns, English their Eng variants.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitDD)
            Clsmain.FILLCOMBOBOXIN10("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", "2", CmbFund)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
            NameComPrint = ClsCom.CompNameArb + vbNewLine + (ClsCom.ComBranchNameArb) + vbNewLine + (ClsCom.ComBranchAddress) + vbNewLine + "رقم السجل الضريبي : " + ClsCom.CompVatNo + vbNewLine + "رقم السجل التجاري : " & ClsCom.CompCRNNo

        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitDD)
            Clsmain.FILLCOMBOBOXIN10("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, "MNotes", "2", CmbFund)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            NameComPrint = ClsCom.CompNameEng + vbNewLine + ClsCom.ComBranchNameEng + vbNewLine + ClsCom.ComBranchAddress + vbNewLine + "VAT No : " + ClsCom.CompVatNo + vbNewLine + "CRN No : " & ClsCom.CompCRNNo

        End If


        ' A saved X of 0 counts as no stored position, so the panel stays where the designer
        ' placed it; the same rule applies to X1 for Panel6 below.
        If Val(My.Settings.X) <> 0 Then
            Panel18.Location = New Point(CInt(My.Settings.X), CInt(My.Settings.y))
        End If

        If Val(My.Settings.X1) <> 0 Then
            Panel6.Location = New Point(CInt(My.Settings.X1), CInt(My.Settings.Y1))
        End If

        GetBranchTaxable()

        GetSetting()
        Clsmain.SetAutoComplete(Nothing, CmbItemName, BranchID)

        FillComboBoxes()

        GetScaleSetting()

        ' Looks up the UserName stored for UserLoginID in UsersData and shows it on the invoice.
        LblInvoiceUser.Text = Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserLoginID)

        GetCurrency()

        SHOWPHOTOCOMPANY()

        ' Selects the third entry, so the combo must already hold at least three items or this
        ' line throws.
        CmbCategoryVat.SelectedIndex = 2

    End Sub

    Sub GetBranchTaxable()
        Try
            ' Only the exact text false marks the branch as non-taxable (0). Any other result, and
            ' any exception from the lookup, sets BranchProTax to 1.
            If Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", BranchID) = "false" Then
                BranchProTax = 0
            Else
                BranchProTax = 1
            End If
        Catch ex As Exception
            BranchProTax = 1
        End Try
    End Sub

    Public Sub GetCurrency()
        Using Con As New SqlClient.SqlConnection(SqlConstring)
            Con.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT * FROM Currency where LocalOrForiegn=0", Con)
                Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader()

                    ' Only the first local-currency row (LocalOrForiegn=0) is read. With no row or
                    ' an unhandled language, the currency variables keep their old values, yet the
                    ' label below is still set from CurrCode.
                    If dr.Read Then
                        If currentLanguage = "ar-Sa" Then
                            CurrName = dr("CurrencyName").ToString
                            PartCurr = dr("CurrencyPart").ToString
                            CurrCode = dr("CurrencyCode").ToString

                        ElseIf currentLanguage = "en-Us" Then
                            CurrName = dr("CurrencyNameEng").ToString
                            PartCurr = dr("CurrencyPartEng").ToString
                            CurrCode = dr("CurrencyCodeEng").ToString
                        End If
                    End If
                End Using
            End Using

        End Using
        LblCurrency1.Text = CurrCode
    End Sub

    Sub GetSetting()
        Using Con As New SqlClient.SqlConnection(SqlConstring)
            Con.Open()

            Using cmd As New SqlClient.SqlCommand("SELECT * FROM SettingSystem", Con)
                Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader()

                    ' Reads only the first SettingSystem row. If there is none, every setting
                    ' variable keeps its prior value, and the grid formats below still use the
                    ' existing Price3D.
                    If dr.Read Then
                        Price3 = dr("PriceDeci").ToString
                        ' Two characters are taken off the length of PriceDeci. For example, 0.000
                        ' has five characters, giving 3, so the grid columns below use format N3.
                        Price3D = Val(Len(Price3)) - 2
                        CalnderID = Val(dr("TypeCalendarNo").ToString)
                        PriceSalesman = dr("SalesmanPrice").ToString
                        BarCodeAdd = dr("BarcodeInvoice").ToString
                        PrintInvoice = dr("ChSelectPrint").ToString
                        PrintBala = dr("ShowBalanceCustomer").ToString
                        ShowPa = dr("ShowPaymentPos").ToString
                        SelectMobile = dr("MobieCustCahsier").ToString

                        SelectCostCenterID = dr("ChCostCenter").ToString

                        MinInvoiceDiscount = Val(dr("MinAmount").ToString)
                        PointInvoiceDiscount = Val(dr("DisPoint").ToString)
                        ZacatApprovedInvoice = dr("ZacatApproved").ToString
                        ZacatApprovedTypeInvoice = Val(dr("ZacatTypeApproved").ToString)
                    End If
                End Using
            End Using

        End Using
        ' Both grids get the same N format on their price, discount, tax and net columns. Each
        ' named column must exist, or this line raises an exception.
        DGVINVOICE.Columns("Price").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("DiscountDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("TaxDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("NetDetails").DefaultCellStyle.Format = "N" & Price3D

        DataGridViewD.Columns("PriceD").DefaultCellStyle.Format = "N" & Price3D
        DataGridViewD.Columns("DiscountDetailsD").DefaultCellStyle.Format = "N" & Price3D
        DataGridViewD.Columns("TaxDetailsD").DefaultCellStyle.Format = "N" & Price3D
        DataGridViewD.Columns("NetDetailsD").DefaultCellStyle.Format = "N" & Price3D
    End Sub

    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            ' Recolours the S cell of the row being formatted, and this repeats for every cell
            ' formatted in that row. Any error, such as an invalid row index, is caught and
            ' ignored.
            DGVINVOICE.Item(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
            DGVINVOICE.Item(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.ForeColor = Color.White
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridViewD_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridViewD.CellFormatting
        Try
            ' Applies the same styling as the DGVINVOICE handler, here to the SD column of
            ' DataGridViewD.
            DataGridViewD.Item(DataGridViewD.Columns("SD").Index, DataGridViewD.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
            DataGridViewD.Item(DataGridViewD.Columns("SD").Index, DataGridViewD.Rows(e.RowIndex).Index).Style.ForeColor = Color.White
        Catch ex As Exception

        End Try
    End Sub

    Public Sub FillComboBoxes()
        Dim Ds3 As New DataSet
        Dim Sql As String
        ' Loads this branch's salesmen whose HisWarhouse is 0; BranchID is joined into the SQL
        ' text.
        Sql = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where  BranchID=" & BranchID & " and HisWarhouse=0"
        Clsmain.filldataset(CmbNameSalesman, Ds3, Sql, "2")
        ' Selects the entry whose value is 0, if the list has one.
        CmbNameSalesman.SelectedValue = 0

        Dim DsCust As New DataSet
        ' Loads this branch's customers whose FrmValueCust is 0, then preselects the entry with
        ' value 0 the same way.
        Sql = "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where  BranchID=" & BranchID & " and FrmValueCust=0"
        Clsmain.filldataset(CmbNameCustomers, DsCust, Sql, "4")
        CmbNameCustomers.SelectedValue = 0

    End Sub
End Class
