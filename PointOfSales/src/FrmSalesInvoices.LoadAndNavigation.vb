Imports System.Data.SqlClient
Partial Public Class FrmSalesInvoices
    Inherits Form

    ''' <summary>
    ''' True while an invoice already saved is being edited (BTNEDITRECORD sets X), False for a new
    ''' or repeated invoice (NEWRECORD and NEWRECORD1 clear X).
    ''' </summary>
    ReadOnly Property New2 As Boolean
        Get
            ' The value is read straight from the shared X flag on each call, so it changes as
            ' soon as BTNEDITRECORD, NEWRECORD or NEWRECORD1 set or clear it.
            Return X
        End Get
    End Property

    ''' <summary>
    ''' Runs before the form is first shown. It fills the lookup combos in the display language,
    ''' sets the branch tax multiplier, and reads the system settings, which also set the grid
    ''' number formats. It then prepares the empty line table so the grid has its columns before any
    ''' invoice is loaded.
    ''' </summary>
    Private Sub FrmSalesInvoices_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblBrCode.Text = BranchCodeNo
        ClsCom.GetCompanyInfo(BranchID)
        ' Only the two language codes "ar-Sa" and "en-Us" are handled. Any other value leaves
        ' these four combos unfilled.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX8("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatArb", "TypeInvoiceCode", CmbTypeInvoiceVat)
        ElseIf currentLanguage = "en-Us" Then
            ' The same tables and key columns are read as in the Arabic branch. Only the name
            ' column changes to its English form.
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX8("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatEng", "TypeInvoiceCode", CmbTypeInvoiceVat)
        End If
        ' Only the exact text "false" makes the branch non-taxable.
        If Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", BranchID) = "false" Then BranchProTax = 0 Else BranchProTax = 1
        ' GetSetting must run before the lines are bound, because it sets the price, discount, tax
        ' and net column formats and the Price3D decimals.
        GetSetting()
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)
        FillComboBoxes()
        ' Tb2 has to be filled here because SumUnitItems looks up unit names in it whenever an
        ' invoice is shown.
        FillGridUnit()
        ' The table gets its columns first, so the binding at the next step gives the grid the
        ' invoice line columns even before an invoice is read.
        EnsureInvoiceDetailsTable()
        DGVINVOICE.DataSource = TbD
    End Sub

    ''' <summary>
    ''' Handles the first opening of the form. It loads the user's permissions, enables the buttons
    ''' and fills the invoice list. It then shows either the invoice asked for through GetTypeAddj
    ''' or the latest invoice. A document handed over by another screen may then turn this into a
    ''' new invoice.
    ''' </summary>
    Private Sub FrmSalesInvoices_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The permission strings are loaded before the invoice list, which they filter.
        ClsUser.GetDataUser(UserLoginID, BranchID)
        PermissionString = ClsUser.UserPermission
        PermissionStringAcc = ClsUser.UserPermissionAcc
        BTNENABLEDTRUE()
        ' The list holds this branch's sales invoices (FrmValue 9), filtered by the permission
        ' string. LisNo's value is InvoiceCode and its text is InvoiceID.
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "9", LisNo, DocNoR, PermissionString)
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            ' The number typed in must have selected a listed invoice. Otherwise SelectedValue
            ' stays Nothing, the message is shown and the latest invoice opens instead.
            If LisNo.Text = DocNoR And LisNo.SelectedValue IsNot Nothing Then
                ListNoShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        Else
            ' The latest invoice is shown first. A handed-over document below then replaces it,
            ' because LoadFromDocument starts with NEWRECORD.
            BTNLASTRECORD()
            ' A quotation, preparation order, job order or production receipt handed over by its
            ' screen starts a new invoice with its customer and lines.
            If QuotNo <> "" Then
                LoadFromDocument(QuotNo, TxtQutNo)
            ElseIf PreparNo <> "" Then
                LoadFromDocument(PreparNo, TxtPreparaNo)
                ' When the preparation-order conversion returns False, the new invoice is
                ' abandoned: X is cleared, the buttons are reset and the latest saved invoice is
                ' shown again.
                If Not ApplyOutStockDisbursementPreparationOrderConversion() Then X = False : BTNENABLEDTRUE() : BTNLASTRECORD()
            ElseIf BookNo <> "" Then
                LoadFromDocument(BookNo, TxtBookID)
            ElseIf ProdNo <> "" Then
                ' A production receipt has no number box on this form, so Nothing is passed and
                ' LoadFromDocument skips writing the source number.
                LoadFromDocument(ProdNo, Nothing)
            End If
        End If
        ' The request is cleared so the next opening of the form does not open the same document.
        DocNoR = ""
        ItemDocRNo = ""
        QuotNo = "" : PreparNo = "" : BookNo = "" : ProdNo = ""
    End Sub

    ''' <summary>
    ''' A new invoice from another document (InvoiceCode Code): its customer, salesman, cost center
    ''' and note, and its lines (FillQuotation); the document's number goes into NoBox.
    ''' </summary>
    Private Sub LoadFromDocument(ByVal Code As String, ByVal NoBox As TextBox)
        ' NEWRECORD runs first so the header and the lines start empty before the source
        ' document's values are copied in.
        NEWRECORD()
        Using CN As New SqlConnection(SqlConstring)
            CN.Open()
            Using CMD As New SqlCommand("Select * from AllInvoices where InvoiceCode=@InvoiceCode", CN)
                ' Val turns the code into a number, so a code that is not numeric searches for
                ' InvoiceCode 0.
                CMD.Parameters.AddWithValue("@InvoiceCode", Val(Code))
                Using dr As SqlDataReader = CMD.ExecuteReader
                    If dr.Read Then
                        If NoBox IsNot Nothing Then NoBox.Text = dr("InvoiceID").ToString
                        ' PayType is stored as the combo's index, so it is assigned to
                        ' SelectedIndex without any lookup.
                        CmbTypeInvoice.SelectedIndex = Val(dr("PayType").ToString)
                        CmbNameCustomers.SelectedValue = CInt(Val(dr("PrCuID").ToString))
                        ' A customer id of 0 means a customer known only by name, so the stored
                        ' name is typed into the combo. Any other id runs GetCustomerData for the
                        ' customer just selected.
                        If Val(dr("PrCuID").ToString) <> 0 Then GetCustomerData() Else CmbNameCustomers.Text = dr("CustomerName").ToString
                        CmbNameSalesman.SelectedValue = CInt(Val(dr("SalesManCode").ToString))
                        CmbCostCenter.SelectedValue = CInt(Val(dr("CostCenterID").ToString))
                        TxtNote.Text = dr("Note").ToString
                    End If
                End Using
            End Using
        End Using
        ' The lines are read after the header connection is closed, using the same code.
        ' ShowTypeDoc then runs on the filled form.
        FillQuotation(Code)
        ShowTypeDoc()
    End Sub

    ''' <summary>
    ''' While BtnSave is enabled, closing needs a Yes answer, and any other answer cancels the
    ''' close. SkipClosePrompt lets code close the form without asking. An error while asking lets
    ''' the form close.
    ''' </summary>
    Private Sub FrmSalesInvoices_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If BtnSave.Enabled = True And SkipClosePrompt = False Then
                If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Sub GetSetting()
        Using CN As New SqlConnection(SqlConstring)
            CN.Open()
            Using CMD As New SqlCommand("SELECT * FROM SettingSystem", CN)
                Using dr As SqlDataReader = CMD.ExecuteReader()
                    ' Only the first row of SettingSystem is read. With no row, every setting
                    ' keeps its previous value.
                    If dr.Read Then
                        CalnderID = Val(dr("TypeCalendarNo").ToString())
                        PriceSalesman = Val(dr("SalesmanPrice").ToString())
                        TypeIn = Val(dr("TypeIn").ToString())
                        PostDayNo = Val(dr("DayNoEditInvoice").ToString())
                        ChangeUserNo = dr("ChangeUserDoc").ToString()
                        SelectCostCenterID = dr("ChCostCenter").ToString()
                        PrintInvoice = dr("ChSelectPrint").ToString
                        PrintBala = dr("ShowBalanceCustomer").ToString
                        MinInvoiceDiscount = Val(dr("MinAmount").ToString)
                        PointInvoiceDiscount = Val(dr("DisPoint").ToString)
                        ZacatApprovedInvoice = dr("ZacatApproved").ToString
                        ZacatApprovedTypeInvoice = Val(dr("ZacatTypeApproved").ToString)
                        Price3 = dr("PriceDeci").ToString()
                        ' "0.000" has 5 characters, so Price3D is 3 and the format "N3".
                        Price3D = Val(Len(Price3)) - 2
                    End If
                End Using
            End Using
        End Using
        ' These formats only change what the grid shows. The cell values keep the 4-place rounding
        ' that EditInvoice and the line fields apply.
        DGVINVOICE.Columns("Price").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("DiscountDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("TaxDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("NetDetails").DefaultCellStyle.Format = "N" & Price3D
    End Sub

    ''' <summary>
    ''' Each combo is loaded through filldataset from a query whose columns are the id, the Arabic
    ''' name and the English name, and the combo is then set to value 0. Salesmen and customers are
    ''' limited to this branch, and customers also to FrmValueCust 0.
    ''' </summary>
    Public Sub FillComboBoxes()
        Dim dtSales As New DataSet
        Clsmain.filldataset(CmbNameSalesman, dtSales, "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where  BranchID=" & BranchID & "", "2")
        CmbNameSalesman.SelectedValue = 0
        Dim DsCust As New DataSet
        Clsmain.filldataset(CmbNameCustomers, DsCust, "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where  BranchID=" & BranchID & " and FrmValueCust=0", "2")
        CmbNameCustomers.SelectedValue = 0
        Dim dtcostcenter As New DataSet
        ' A cost center whose code appears as the PerNo of any center in the branch is left out.
        ' Only centers that no other center points to can be chosen.
        Clsmain.filldataset(CmbCostCenter, dtcostcenter, "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID=" & BranchID & " )", "2")
        CmbCostCenter.SelectedValue = 0
        Dim dtPolicy As New DataSet
        ' Each policy name carries its payment count in brackets. For example, a policy with 3
        ' payments reads "Name ( 3 ) Pay".
        Clsmain.filldataset(CmbPolicy, dtPolicy, "SELECT PolicyNo,PolicyNameArb + ' ( ' + CAST(PolicyPayCountNo as varchar(10)) + ' ) Pay'  As PA,PolicyNameEng + ' ( ' + CAST(PolicyPayCountNo as varchar(10)) + ' ) Pay'  As PE FROM PaymentPolicy", "2")
        CmbPolicy.SelectedValue = 0
        Dim dtCars As New DataSet
        ' The car combo and the carrier combo list the same CarsData rows, with type and plate
        ' joined by " | " in both language columns.
        Clsmain.filldataset(CmbCarName, dtCars, "SELECT NoID,TypeCar + ' | ' + PlantNo as MA,TypeCar + ' | ' + PlantNo as ME FROM CarsData", "2")
        CmbCarName.SelectedValue = 0
        Dim dtCarrir As New DataSet
        Clsmain.filldataset(CmbCarrirGoods, dtCarrir, "SELECT NoID,TypeCar + ' | ' + PlantNo as MA,TypeCar + ' | ' + PlantNo as ME FROM CarsData", "2")
        CmbCarrirGoods.SelectedValue = 0
    End Sub

    ''' <summary>The exemption reasons of one ZATCA tax category; TyID is the quoted code, e.g. "'Z'".</summary>
    Public Sub FillCmbCategoryVat(ByVal TyID As String)
        If currentLanguage = "en-Us" Then
            ' The quotes around the code are trimmed before filtering, so "'Z'" filters TaxCode on
            ' Z.
            Clsmain.FILLCOMBOBOX6("InvoiceTaxExemption", "ReasonNameEng", "ReasonCode", "TaxCode", TyID.Trim("'"c), CmbTaxExempReason)
        Else
            Clsmain.FILLCOMBOBOX6("InvoiceTaxExemption", "ReasonNameArb", "ReasonCode", "TaxCode", TyID.Trim("'"c), CmbTaxExempReason)
        End If
        CmbTaxExempReason.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Tb2 holds every unit (MFrmValue 1) without a branch filter. It is cleared before filling so
    ''' repeated calls do not double its rows. If the read fails, SumUnitItems still shows
    ''' quantities, because it checks Tb2.Rows.Count before looking up names.
    ''' </summary>
    Private Sub FillGridUnit()
        Try
            Ad2 = New SqlDataAdapter("Select MDCode,MName,MNameEng from MainData where MFrmValue= 1", SqlConstring)
            ' The command builder is tied to Ad2, so the adapter can produce insert, update and
            ' delete commands for Tb2's table.
            cmd2 = New SqlCommandBuilder(Ad2)
            Tb2.Clear()
            Ad2.Fill(Tb2)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>The invoice lines of TxtID (normal and component lines, offer lines too) in entry order.</summary>
    Private Sub FillGridAdju(Optional ByVal InvoiceCode As String = Nothing)
        ' The item name follows the display language. A line with a batch shows as "name # batch".
        Dim ItemNameColumn As String = If(currentLanguage = "en-Us", "ItemNameEng", "ItemName")
        ' Several columns are renamed to the grid's column names (SNo, QuantityS, PriceS, SGroNo).
        ' St is the constant '0' for every line read from the database, which IsValis relies on
        ' when it skips rows marked "1".
        Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then " & ItemNameColumn & " else " & ItemNameColumn & " +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,UnitSpID,SerialNo,NotesItem,TaxPerItem,ItemSpID,EmployeeID,ComisEmp,SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,'0' as St,SpeciaState as SGroNo,TaxCode,AmountVan,ItemTaxCode from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=" & BranchID & " Order By ID", SqlConstring)
        ' A code passed in is used as given; when it is Nothing, the current TxtID is read. Val
        ' turns the text into a number.
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", Val(If(InvoiceCode, TxtID.Text)))
        ' TbD is cleared and refilled in place, so the grid stays bound to the same table object.
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
    End Sub

    ''' <summary>Gives TbD the columns of an invoice line (an empty read) when it has none yet.</summary>
    Private Sub EnsureInvoiceDetailsTable()
        ' Nothing is read when TbD already has columns. A failed read is swallowed and leaves TbD
        ' with no columns.
        If TbD Is Nothing Then TbD = New DataTable
        If TbD.Columns.Count = 0 Then
            Try
                FillGridAdju("-1")
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows one saved invoice. It copies the header from AllInvoices into the fields, then loads
    ''' the lines, recomputes the totals, fills and colours the grid, sums the units, and applies
    ''' the permissions and document type. The order matters: the line routines need the rows, and
    ''' SetThisFormPermissions reads LblCopyNo, which is set from the header.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try
            ' The invoice shown is the one chosen in LisNo (its value is the InvoiceCode).
            If LisNo.SelectedValue IsNot Nothing Then TxtID.Text = LisNo.SelectedValue.ToString
            Using CN As New SqlConnection(SqlConstring)
                CN.Open()
                ' Only sales invoices (FrmValue 9) of the current branch are found. A code from
                ' another branch reads no row and leaves the fields as they were.
                Using CMD As New SqlCommand("Select * from AllInvoices where BranchID=" & BranchID & " and FrmValue=9 and InvoiceCode=@InvoiceCode", CN)
                    CMD.Parameters.AddWithValue("@InvoiceCode", Val(TxtID.Text))
                    Using dr2 As SqlDataReader = CMD.ExecuteReader
                        If dr2.Read Then
                            TxtID.Text = dr2("InvoiceCode").ToString
                            TxtInvoiceNo.Text = dr2("InvoiceID").ToString
                            DTInvoice.Text = dr2("DateGr").ToString
                            DTDue.Text = dr2("DueDate").ToString
                            DtSupply.Text = dr2("SupplyInDate").ToString
                            TxtNote.Text = dr2("Note").ToString
                            TxtTime.Text = dr2("TimeIN").ToString
                            CmbTypeInvoice.SelectedIndex = Val(dr2("PayType").ToString)
                            CmbPayments.SelectedIndex = Val(dr2("UpdatePrice").ToString)
                            CmbPrice.SelectedIndex = Val(dr2("PriceID").ToString)
                            CmbNameCustomers.SelectedValue = CInt(Val(dr2("PrCuID").ToString))
                            ' An invoice with no customer id gets ProTax 1, so item tax applies at
                            ' its full rate when lines are added (see
                            ' CmbUnitName_SelectionChangeCommitted), and its balance shows 0.
                            If Val(dr2("PrCuID").ToString) <> 0 Then
                                GetCustomerData()
                            Else
                                ProTax = 1
                                LblCustomerBalance.Text = 0
                            End If
                            ' The saved name is written after GetCustomerData, so the name on the
                            ' invoice replaces whatever the customer lookup put in the combo.
                            CmbNameCustomers.Text = dr2("CustomerName").ToString
                            TxtMobielNo.Text = dr2("MobileCustomer").ToString
                            TxtAddress.Text = dr2("AddressCustomer").ToString
                            TxtTaxNo.Text = dr2("PCTaxNo").ToString
                            TxtEmailCus.Text = dr2("EmailCustomer").ToString
                            TxtIdNo.Text = dr2("IdentNoCustomer").ToString
                            TxtCardNo.Text = dr2("CardNoCustomer").ToString
                            TxtCouponNo.Text = dr2("CouponNo").ToString
                            TxtBulidNo.Text = dr2("PCBulidNo").ToString
                            TxtSubNo.Text = dr2("PCExtraNo").ToString
                            TxtDist.Text = dr2("PCIDistrict").ToString
                            TxtZip.Text = dr2("Zip").ToString
                            TxtCountryID.Text = Val(dr2("CountryID").ToString).ToString
                            TxtCityID.Text = Val(dr2("CityID").ToString).ToString
                            TxtTypeIdnitityNo.Text = Val(dr2("TypeIdnitityNo").ToString).ToString
                            CmbFund.SelectedValue = CInt(Val(dr2("CashierID").ToString))
                            CmbNameSalesman.SelectedValue = CInt(Val(dr2("SalesManCode").ToString))
                            CmbCarName.SelectedValue = CInt(Val(dr2("CarID").ToString))
                            CmbCarrirGoods.SelectedValue = CInt(Val(dr2("CarrierGoodID").ToString))
                            CmbCostCenter.SelectedValue = CInt(Val(dr2("CostCenterID").ToString))
                            CmbPolicy.SelectedValue = CInt(Val(dr2("PaymentPolicyID").ToString))
                            CmbBranchCustomer.SelectedValue = CInt(Val(dr2("CustomerBranchID").ToString))
                            CmbTypeInvoiceVat.SelectedValue = dr2("InvoiceTypeTax").ToString
                            ' CategoryVatID is used as an index only when it is below the item
                            ' count. A larger stored value leaves the current selection unchanged.
                            If Val(dr2("CategoryVatID").ToString) < CmbCategoryVat.Items.Count Then CmbCategoryVat.SelectedIndex = Val(dr2("CategoryVatID").ToString)
                            CmbTaxExempReason.SelectedValue = dr2("TaxExempReasonID").ToString
                            ' All four amounts are rounded to 2 places. Total and net go through
                            ' GetDis, while discount and tax are shown as plain numbers.
                            TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(dr2("TotalInv").ToString), 2))
                            TxtDiscountAmount.Text = Math.Round(Val(dr2("DiscountInv").ToString), 2)
                            TxtTaxTotal.Text = Math.Round(Val(dr2("TaxAmount").ToString), 2)
                            TxtNet.Text = Clsmain.GetDis(Math.Round(Val(dr2("NetInv").ToString), 2))
                            TxtSalesmanNo.Text = dr2("ProvInvNo").ToString
                            DTSalesman.Text = dr2("ProvInvDate").ToString
                            TxtPurchaseOrderNo.Text = dr2("OrderPurchase").ToString
                            TxtQutNo.Text = dr2("QutationID").ToString
                            TxtPreparaNo.Text = dr2("PreparationID").ToString
                            TxtBookID.Text = dr2("BookingID").ToString
                            TxtWaybillNo.Text = dr2("WaybillNo").ToString
                            TxtRefNo.Text = dr2("ReferenceNo").ToString
                            TxtContractNo.Text = dr2("ContractNo").ToString
                            TxtContractDetail.Text = dr2("ContractDetails").ToString
                            TxtDepID.Text = dr2("PostionID").ToString
                            ' The copy count is kept for SetThisFormPermissions, which blocks
                            ' reprinting when it is above 0.
                            LblCopyNo.Text = Val(dr2("CopyNo").ToString)
                            LblUUID.Text = dr2("UUID").ToString
                            LblHashXML.Text = dr2("InvHashXml").ToString
                            ' UserOldNo keeps the user who saved the invoice. PostGaid shows that
                            ' user, not the one logged in.
                            UserOldNo = dr2("UserID").ToString
                            PostGaid(dr2("UserID").ToString)
                        End If
                    End Using
                End Using
            End Using
            ' The lines are loaded only after the header, because they are read by TxtID, which
            ' the header has just set.
            FillGridAdju()
            SUMTotal()
            FillData()
            SumUnitItems()
            SetThisFormPermissions()
            ShowTypeDoc()
            GetReturnNo()
            ' The totals come back as saved, not as SUMTotal worked them out again.
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The journal entry the invoice was posted to (document type 9) and the user who saved it go
    ''' into the title and the two labels; 0 disables browsing the entry.
    ''' </summary>
    Public Sub PostGaid(UserIDR As String)
        Try
            ' An invoice without a number has no posting to look up, so the title and the two
            ' labels keep their previous values.
            If TxtInvoiceNo.Text = "" Then Exit Sub
            ' DocmentPost is asked for the entry of this invoice number with document type 9, in
            ' the current branch and FinancialID. Its result is shown as text.
            Dim ResultPost As String = DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, 9)
            If Val(ResultPost) <> 0 Then
                Text = GetMsg("Sales") & " | " & GetMsg("PostInvoice") & " : " & ResultPost & " | " & GetMsg("UserName") & " : " & GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                BtnBrowseGaid.Enabled = True
            Else
                Text = GetMsg("Sales") & " | " & GetMsg("NotPostInvoice") & " | " & GetMsg("UserName") & " : " & GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                BtnBrowseGaid.Enabled = False
            End If
            LblGaidNo.Text = ResultPost
            LblUserNo.Text = UserIDR
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the permissions that depend on the invoice just shown. It runs on every display, so
    ''' the read-only state of the line net is set again each time.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        ' Permission 608 decides whether the line net can be typed directly.
        TxtNetItems.ReadOnly = Not ClsPer.HasPermission(PermissionString, 608)
        ' Without permission 337, the profit figure is hidden behind asterisks.
        If ClsPer.HasPermission(PermissionString, 337) = False Then
            LblProfit.Text = "****"
        End If
        ' Without permission 783 an invoice already printed (CopyNo above 0) is not printed again.
        If ClsPer.HasPermission(PermissionString, 783) = False Then
            If Val(LblCopyNo.Text) > 0 Then
                BtnPrint.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>Permission 553 allows price editing and 413 discount editing; fields are only locked here.</summary>
    Sub PriceType()
        If ClsPer.HasPermission(PermissionString, 553) = False Then
            TxtPrice.ReadOnly = True
        End If
        If ClsPer.HasPermission(PermissionString, 413) = False Then
            TxtDiscountItems.ReadOnly = True
            TxtDiscountAmount.ReadOnly = True
            TxtDiscountPer.ReadOnly = True
        End If
    End Sub

    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        ' Each navigation button moves LisNo's index, and ListNoShow then loads the invoice now
        ' selected.
        LisNo.SelectedIndex = 0
        ListNoShow()
    End Sub
    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        ' Moving past either end is prevented by RecordCount, which disables Previous at the first
        ' item and Next at the last.
        LisNo.SelectedIndex -= 1
        ListNoShow()
    End Sub
    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        LisNo.SelectedIndex += 1
        ListNoShow()
    End Sub
    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub
    Private Sub BTNLASTRECORD()
        ' On an empty list this sets -1, which means no selection.
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        ListNoShow()
    End Sub
    ''' <summary>
    ''' Shows the position as "from rec to count"; for example, the third of 10 invoices gives rec 3
    ''' and cont 10. First and Previous are enabled only after the first item, and Next and Last
    ''' only before the last. An empty list clears the header and the lines.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim cont As Integer = LisNo.Items.Count
            Dim rec As Integer = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") & rec.ToString & Clsmain.GetMsg("ToN") & cont.ToString
            BtnFirst.Enabled = LisNo.SelectedIndex > 0
            BtnPrevious.Enabled = LisNo.SelectedIndex > 0
            BtnNext.Enabled = LisNo.SelectedIndex < LisNo.Items.Count - 1
            BtnLast.Enabled = LisNo.SelectedIndex < LisNo.Items.Count - 1
            If cont = 0 Then CLEARDATA() : TbD.Clear()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Disables all four navigation buttons. BTNCONTRALTRUE enables all four again, whatever the
    ''' current position.
    ''' </summary>
    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub

    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        ' The price follows the price list chosen in CmbPrice (0 sales, 1 cost, 2 average, 3 minimum, 4 wholesale).
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, Math.Max(CmbPrice.SelectedIndex, 0), PriceSalesman)
        ' The fill quantity is how many base units one of this unit holds. SumQty and the stock
        ' check in ValidationsData multiply by it.
        TxtQtyFill.Text = Val(ClsItem.ItemQtyFill)
        TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesPrics), 4)
        TxtCostPrice.Text = Math.Round(Val(ClsItem.ItemCostPrice), 4)
        TxtPriceSalsman.Text = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
        TxtTaxCode.Text = ClsItem.ItemTaxCode
        ' The item's rate times the customer and branch multipliers; TaxPerOld keeps the item's own rate.
        TxtTaxPerItem.Text = Val(ClsItem.ItemTaxPer) * Val(ProTax) * Val(BranchProTax)
        TaxPerOld = Val(ClsItem.ItemTaxPer)
    End Sub
    Private Sub CmbWarehoseName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbWarehoseName.SelectionChangeCommitted
        ' Choosing a warehouse refills CmbBatchNo with the item's batches in that warehouse, for
        ' this branch.
        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
    End Sub

    ''' <summary>
    ''' Adds up the quantities of all grid lines by unit id, then writes one line of "quantity name"
    ''' per unit into LblQtyUnit. For example, two lines of 3 and 2 in the same unit give "5 Box"
    ''' when that unit's name is Box. Bonus quantities are not included.
    ''' </summary>
    Public Sub SumUnitItems()
        Try
            Dim UnitText As String = ""
            Dim UnitColumn As String = If(currentLanguage = "en-Us", "MNameEng", "MName")
            Dim UnitQtyList As New Dictionary(Of Integer, Decimal)
            For i As Integer = 0 To DGVINVOICE.Rows.Count - 1
                If DGVINVOICE.Rows(i).IsNewRow Then Continue For
                Dim unitID As Integer = Val(DGVINVOICE.Rows(i).Cells("UnitID").Value)
                Dim qty As Decimal = Val(DGVINVOICE.Rows(i).Cells("Quantity").Value)
                If UnitQtyList.ContainsKey(unitID) Then UnitQtyList(unitID) += qty Else UnitQtyList.Add(unitID, qty)
            Next
            For Each key In UnitQtyList.Keys
                Dim unitName As String = ""
                ' Min over the matching MDCode returns that unit's name. A unit missing from Tb2
                ' gives DBNull, which shows as an empty name.
                If Tb2.Rows.Count > 0 Then unitName = Tb2.Compute("Min(" & UnitColumn & ")", "MDCode='" & key & "'").ToString()
                Dim unitEntry As String = Math.Round(UnitQtyList(key), 2) & " " & unitName
                If UnitText = "" Then UnitText = unitEntry Else UnitText &= vbNewLine & unitEntry
            Next
            LblQtyUnit.Text = UnitText
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Base units of the item already on the invoice in that warehouse and batch, without the row being edited.</summary>
    Public Function SumQty(It As String, Wr As String, Ba As String)
        Try
            ' The result starts at 0, so an item with no matching lines, or an error during the
            ' loop, gives 0.
            SumQty = 0
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                If r.IsNewRow Then Continue For
                ' The row being edited (DeleteROW holds its index as text) is skipped, so its old
                ' quantity is not counted next to the new entry.
                If DeleteROW <> r.Index.ToString Then
                    If r.Cells("ItemID").Value.ToString = It And r.Cells("WareHouseID").Value.ToString = Wr And r.Cells("BatchNo").Value.ToString = Ba Then
                        ' Each match adds (quantity + bonus) × fill. For example, 3 + 1 at fill 12
                        ' adds 48 base units.
                        SumQty = (Val(r.Cells("Quantity").Value) + Val(r.Cells("QuantityBouns").Value)) * Val(r.Cells("QuantityFull").Value) + Val(SumQty)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Checks the item entry before it goes onto the grid. The checks run in a fixed order, and the
    ''' first one that fails shows its message, moves focus to the field and returns False.
    ''' </summary>
    Function ValidationsData() As Boolean
        ' The item is read again with price list 0. Only its code, status, type and minimum price
        ' are used below, and the price fields on screen are not changed here.
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, "5")
        ' The code found replaces the typed number, so an unknown item empties CmbItemNo before
        ' the check below.
        CmbItemNo.Text = ClsItem.ItemCodeID
        ' True is set first and is the result when every check passes, because the function ends
        ' without another Return.
        ValidationsData = True
        If ClsItem.ItemCodeID = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus() : Return False
        End If
        If ClsItem.ItemStats = "1" Then
            MessageBox.Show(Clsmain.GetMsg("NotActive"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus() : Return False
        End If
        If Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemName.Focus() : Return False
        End If
        If Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            CmbUnitName.Focus() : Return False
        End If
        If CmbWarehoseName.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus() : Return False
        End If
        ' GetActiveItemsW returns "1" for an item stopped in this warehouse and batch.
        If Clsmain.GetActiveItemsW(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) = "1" Then
            MessageBox.Show(Clsmain.GetMsg("ItemStop"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus() : Return False
        End If
        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQty.Focus() : Return False
        End If
        If Val(TxtPrice.Text) < 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterPriceItemN"), Clsmain.GetMsg("HeaderRepN"))
            TxtPrice.Focus() : Return False
        End If
        If Val(TxtQtyFill.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("NotAddQuelZeroN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQtyFill.Focus() : Return False
        End If
        ' Stock: items of type 1 or 6 are never checked; permission 283 sells beyond the stock.
        If ClsItem.ItemType <> 1 And ClsItem.ItemType <> 6 And Not ClsPer.HasPermission(PermissionString, Permissions.EnableNotQty) Then
            ' Need is this entry in base units plus what other lines of the same item, warehouse
            ' and batch already take. For example, 2 cartons with no bonus at fill 12, with 6
            ' already on the invoice, need 30.
            Dim Need As Double = (Val(TxtQty.Text) + Val(TxtBounsQty.Text)) * Val(TxtQtyFill.Text) + Val(SumQty(CmbItemNo.Text, CmbWarehoseName.SelectedValue.ToString, CmbBatchNo.SelectedValue & ""))
            If Need > GetQuantity(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue & "") Then
                MessageBox.Show(Clsmain.GetMsg("QtyNotEnoughN"), Clsmain.GetMsg("HeaderRepN"))
                TxtQty.Focus() : Return False
            End If
        End If
        ' The untaxed net per unit is compared with the cost price, both at 2 places. For example,
        ' net 103.5 with tax 13.5 over quantity 2 gives 45, which is below a cost of 50. Quantity
        ' 0 was already rejected above, so the divisor here is never 0. With permission 287 the
        ' user may confirm a sale below cost and go on.
        If Math.Round(((Val(TxtNetItems.Text) - Val(TxtTaxItem.Text)) / Val(TxtQty.Text)), 2) < Math.Round(Val(TxtCostPrice.Text), 2) Then
            If ClsPer.HasPermission(PermissionString, 287) Then
                If MessageBox.Show(Clsmain.GetMsg("EnterCostN") & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return False
            Else
                MessageBox.Show(Clsmain.GetMsg("EnterCostN"), Clsmain.GetMsg("HeaderRepN"))
                TxtPrice.Focus() : Return False
            End If
        End If
        ' A price below the item's minimum sale price is refused outright unless permission 577 is
        ' held. No question is asked.
        If Math.Round(((Val(TxtNetItems.Text) - Val(TxtTaxItem.Text)) / Val(TxtQty.Text)), 2) < Math.Round(Val(ClsItem.ItemMinSalesPrics), 2) Then
            If Not ClsPer.HasPermission(PermissionString, 577) Then
                MessageBox.Show(Clsmain.GetMsg("MinPrice"), Clsmain.GetMsg("HeaderRepN"))
                TxtPrice.Focus() : Return False
            End If
        End If
    End Function

    ''' <summary>Writes the item fields into an existing line: a line being edited (DeleteROW) takes the new values, another matching line adds the quantity.</summary>
    Public Function EditInvoice(ROW As Integer)
        ' Writes the entry into the grid row at ROW. Item, unit, warehouse, batch, price, tax
        ' rate, fill, cost and other price are always overwritten. How quantity, discount and tax
        ' are written depends on whether the row is being edited or merged.
        Try
            Dim R As DataGridViewRow = DGVINVOICE.Rows(ROW)
            R.Cells("ItemID").Value = CmbItemNo.Text
            If CmbBatchNo.SelectedValue & "" = "" Then
                R.Cells("CmbItemNameD").Value = CmbItemName.Text
            Else
                R.Cells("CmbItemNameD").Value = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
            End If
            R.Cells("UnitID").Value = CmbUnitName.SelectedValue
            ' The warehouse stored on the line comes from GetInvoiceWarehouseId, not directly from
            ' CmbWarehoseName.
            R.Cells("WarehouseID").Value = GetInvoiceWarehouseId()
            R.Cells("BatchNo").Value = CmbBatchNo.SelectedValue & ""
            R.Cells("Price").Value = Math.Round(Val(TxtPrice.Text), 4)
            R.Cells("TaxPerItem").Value = Math.Round(Val(TxtTaxPerItem.Text), 4)
            R.Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
            R.Cells("CostPrice").Value = Math.Round(Val(TxtCostPrice.Text), 4)
            R.Cells("OtherPrice").Value = Math.Round(Val(TxtPriceSalsman.Text), 4)
            R.Cells("TaxCode").Value = TxtTaxCode.Text
            ' AmountVan keeps the item's own tax rate, before the customer and branch multipliers.
            R.Cells("AmountVan").Value = Val(TaxPerOld)
            ' When DeleteROW is not empty, the row is being edited: quantities, discount and tax
            ' are replaced with the entry values. Otherwise the entry is merged into a matching
            ' row found by IsValis or IsValisJoin.
            If DeleteROW <> "" Then
                R.Cells("Quantity").Value = Val(TxtQty.Text)
                R.Cells("QuantityBouns").Value = Val(TxtBounsQty.Text)
                R.Cells("TotalDetails").Value = Math.Round(Val(R.Cells("Quantity").Value) * Val(R.Cells("Price").Value), 4)
                R.Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountItems.Text), 4)
                R.Cells("TaxDetails").Value = Math.Round(Val(TxtTaxItem.Text), 4)
            Else
                ' Merging adds the quantities, so 2 already on the row plus 3 entered gives 5. The
                ' total is then recomputed at the row's price.
                R.Cells("Quantity").Value = Math.Round(Val(R.Cells("Quantity").Value) + Val(TxtQty.Text), 3)
                R.Cells("QuantityBouns").Value = Val(R.Cells("QuantityBouns").Value) + Val(TxtBounsQty.Text)
                R.Cells("TotalDetails").Value = Math.Round(Val(R.Cells("Quantity").Value) * Val(R.Cells("Price").Value), 4)
                R.Cells("DiscountDetails").Value = Math.Round(Val(R.Cells("DiscountDetails").Value) + Val(TxtDiscountItems.Text), 4)
                ' Tax is charged after the discount: total 200, discount 20 at 15% gives 27.
                R.Cells("TaxDetails").Value = Math.Round((Val(R.Cells("TotalDetails").Value) - Val(R.Cells("DiscountDetails").Value)) * Val(TxtTaxPerItem.Text) * 0.01, 4)
            End If
            ' Net is total minus discount plus tax. For example, 200 − 20 + 27 = 207.
            R.Cells("NetDetails").Value = Math.Round(Val(R.Cells("TotalDetails").Value) - Val(R.Cells("DiscountDetails").Value) + Val(R.Cells("TaxDetails").Value), 4)
            ' loadDispalyItemJoin gets the row's resulting quantity, which after a merge is the
            ' combined quantity, not the quantity just typed.
            loadDispalyItemJoin(CmbItemNo.Text, CmbUnitName.SelectedValue, Val(R.Cells("Quantity").Value), CmbWarehoseName.SelectedValue, "1", CmbBatchNo.SelectedValue & "")
            ' The grid's current cell moves to the changed row, on its item column.
            DGVINVOICE.CurrentCell = DGVINVOICE.Item(DGVINVOICE.Columns("ItemID").Index, ROW)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Resets the entry fields for the next item. Changing TxtQty, TxtPrice, TxtDiscountItems or
    ''' TxtTaxPerItem runs TxtQty_TextChanged, which rewrites the line tax and net; with quantity
    ''' empty these come to 0. SerialNoR, NotesItemR and TaxPerOld are cleared as well.
    ''' </summary>
    Public Sub ClearText()
        TxtQty.Text = ""
        TxtBounsQty.Text = "0"
        TxtPrice.Text = "0"
        TxtDiscountItems.Text = "0"
        TxtNetItems.Text = "0"
        TxtTaxItem.Text = "0"
        TxtTaxPerItem.Text = "0"
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        TxtCostPrice.Text = ""
        TxtPriceSalsman.Text = ""
        TxtTaxCode.Text = ""
        SerialNoR = ""
        NotesItemR = ""
        TaxPerOld = 0
    End Sub

    ''' <summary>Shows each line's unit and warehouse names; offer lines light green, component lines pink.</summary>
    Private Sub FillData()
        ' The unit and warehouse combo cells get the stored ids so they show names. A failure on
        ' one row is caught, so the row is still coloured.
        For Each ROW As DataGridViewRow In DGVINVOICE.Rows
            If ROW.IsNewRow = False Then
                Try
                    ROW.Cells("CmbUnitD").Value = ROW.Cells("UnitID").Value
                    ROW.Cells("CmbWare").Value = ROW.Cells("WarehouseID").Value
                Catch ex As Exception
                End Try
                ' An offer line is coloured green even if it is also a component line, because the
                ' offer check comes first.
                If ROW.Cells("OfferItem").Value.ToString <> "0" Then
                    ROW.DefaultCellStyle.BackColor = Color.LightGreen
                ElseIf ROW.Cells("ProductItem").Value.ToString <> "0" Then
                    ROW.DefaultCellStyle.BackColor = Color.Pink
                Else
                    ROW.DefaultCellStyle.BackColor = Color.White
                End If
            End If
        Next
    End Sub

    ''' <summary>The row index (as text) of the plain line with the same item, unit, warehouse, batch and price; "" when none.</summary>
    Public Function IsValis(ByVal It As String, ByVal Un As String, ByVal Wr As String, ByVal Ba As String, ByVal Pr As Double) As String
        ' Only plain lines count: OfferItem and ProductItem "0", St not "1", and SNo 0. Prices are
        ' compared at 4 places, so 10.00001 matches 10. The first matching row is returned.
        IsValis = ""
        Try
            For Each ROW As DataGridViewRow In DGVINVOICE.Rows
                If ROW.IsNewRow Then Continue For
                If ROW.Cells("OfferItem").Value.ToString = "0" And ROW.Cells("ProductItem").Value.ToString = "0" And ROW.Cells("St").Value.ToString <> "1" And Val(ROW.Cells("SNo").Value) = 0 Then
                    If ROW.Cells("ItemID").Value.ToString = It And ROW.Cells("UnitID").Value.ToString = Un And ROW.Cells("WareHouseID").Value.ToString = Wr And ROW.Cells("BatchNo").Value.ToString = Ba And Math.Round(Val(ROW.Cells("Price").Value), 4) = Math.Round(Pr, 4) Then
                        Return ROW.Index.ToString
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>Like IsValis, for component lines: they must also match the main item (PrBa), ProductItem and the main unit.</summary>
    Public Function IsValisJoin(ByVal It As String, ByVal Un As String, ByVal Wr As String, ByVal Ba As String, ByVal PrBa As String, ByVal Pr As String, ByVal UnitJoID As String) As String
        ' Only component lines (ProductItem not "0") are searched. All seven values are compared
        ' as text, and the first row that matches them all is returned; an error gives "".
        IsValisJoin = ""
        Try
            For Each ROW As DataGridViewRow In DGVINVOICE.Rows
                If ROW.IsNewRow Then Continue For
                If ROW.Cells("ProductItem").Value.ToString <> "0" Then
                    If ROW.Cells("ItemID").Value.ToString = It And ROW.Cells("UnitID").Value.ToString = Un And ROW.Cells("WareHouseID").Value.ToString = Wr And ROW.Cells("BatchNo").Value.ToString = Ba And ROW.Cells("ItemSpID").Value.ToString = PrBa And ROW.Cells("ProductItem").Value.ToString = Pr And ROW.Cells("UnitSpID").Value.ToString = UnitJoID Then
                        Return ROW.Index.ToString
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>The invoice's extra expenses (TabPage of expenses) are shown by FrmExpeesSales for this invoice.</summary>
    Private Sub LoadDisplayExp()
        ' Adds up the expense amounts for this invoice number with TypeFrm 9 in this branch.
        ' isnull turns an invoice with no expense rows into 0.
        Using CN As New SqlConnection(SqlConstring)
            CN.Open()
            Using CMD As New SqlCommand("Select isnull(Sum(Amount),0) from ExpensesPurchase_Sales where TypeFrm=9 and BranchID=@BranchID and InvoiceID=@InvoiceID", CN)
                CMD.Parameters.AddWithValue("@BranchID", BranchID)
                CMD.Parameters.AddWithValue("@InvoiceID", Val(TxtInvoiceNo.Text))
                ' The sum goes into TxtExAmount. An invoice number that is not numeric is looked
                ' up as 0.
                TxtExAmount.Text = Val(CMD.ExecuteScalar().ToString)
            End Using
        End Using
    End Sub
End Class
