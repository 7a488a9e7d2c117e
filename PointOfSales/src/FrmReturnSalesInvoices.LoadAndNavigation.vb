Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmReturnSalesInvoices
    Inherits System.Windows.Forms.Form

    ''' <summary>True from BTNEDITRECORD until the next load: the save then replaces the return shown.</summary>
    Dim IsUpdate As Boolean = False

    ''' <summary>
    ''' Fills the lookup combos with English or Arabic name columns, reads the branch tax flag and
    ''' the first SettingSystem row, then binds the remaining combos and prepares the unit table and
    ''' the detail grid. Only the exact culture text "en-Us" picks the English columns; any other
    ''' value uses MName, BWBrWaName and TypeInvoiceVatArb.
    ''' </summary>
    Private Sub FrmReturnSalesInvoices_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblBrCode.Text = BranchCodeNo
        ClsCom.GetCompanyInfo(BranchID)
        If currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX8("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatEng", "TypeInvoiceCode", CmbTypeInvoiceVat)
        Else
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX8("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatArb", "TypeInvoiceCode", CmbTypeInvoiceVat)
        End If
        ' Only the exact text "false" makes the branch non-taxable.
        If Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", BranchID) = "false" Then BranchProTax = 0 Else BranchProTax = 1
        ' Only the first SettingSystem row is read. If the table is empty, every setting below
        ' keeps the value it already had.
        Using CN As New SqlConnection(SqlConstring)
            CN.Open()
            Using CMD As New SqlCommand("SELECT * FROM SettingSystem", CN)
                Using dr As SqlDataReader = CMD.ExecuteReader()
                    If dr.Read Then
                        CalnderID = Val(dr("TypeCalendarNo").ToString())
                        PriceSalesman = Val(dr("SalesmanPrice").ToString())
                        ChangeUserNo = dr("ChangeUserDoc").ToString()
                        ' The cost-center flag is kept as text, and Validations compares it with
                        ' the exact string "True".
                        SelectCostCenterID = dr("ChCostCenter").ToString()
                        PrintInvoice = dr("ChSelectPrint").ToString
                        ZacatApprovedInvoice = dr("ZacatApproved").ToString
                        Price3 = dr("PriceDeci").ToString()
                        ' Price3D is the length of the PriceDeci text minus 2. For example, a
                        ' PriceDeci of "0.000" has length 5 and gives 3.
                        Price3D = Val(Len(Price3)) - 2
                    End If
                End Using
            End Using
        End Using
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)
        Dim Ds As New DataSet
        ' All six lookups share the DataSet Ds. Each query selects a code column followed by an
        ' Arabic and an English text column, which is the shape every filldataset call in this
        ' method is given. BranchID is joined into the SQL text, not passed as a parameter.
        Clsmain.filldataset(CmbNameSalesman, Ds, "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where  BranchID=" & BranchID & "", "2")
        Clsmain.filldataset(CmbNameCustomers, Ds, "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where  BranchID=" & BranchID & " and FrmValueCust=0", "2")
        ' Cost centers are MainData rows of kind 5 for the branch, minus any code that appears as
        ' the PerNo of another kind-5 row of the same branch.
        Clsmain.filldataset(CmbCostCenter, Ds, "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID=" & BranchID & " )", "2")
        ' The policy text is the name followed by the pay count in parentheses and the word Pay,
        ' built separately for the Arabic and the English column.
        Clsmain.filldataset(CmbPolicy, Ds, "SELECT PolicyNo,PolicyNameArb + ' ( ' + CAST(PolicyPayCountNo as varchar(10)) + ' ) Pay'  As PA,PolicyNameEng + ' ( ' + CAST(PolicyPayCountNo as varchar(10)) + ' ) Pay'  As PE FROM PaymentPolicy", "2")
        ' Both car combos use the same CarsData query and show "type | plate" in both language
        ' columns.
        Clsmain.filldataset(CmbCarName, Ds, "SELECT NoID,TypeCar + ' | ' + PlantNo as MA,TypeCar + ' | ' + PlantNo as ME FROM CarsData", "2")
        Clsmain.filldataset(CmbCarrirGoods, Ds, "SELECT NoID,TypeCar + ' | ' + PlantNo as MA,TypeCar + ' | ' + PlantNo as ME FROM CarsData", "2")
        ' Tb2 must be filled before SumUnitItems runs, because that method takes unit names from
        ' it.
        FillGridUnit()
        ' Loading with invoice code -1 binds DGVINVOICE to TbD and builds the command builder
        ' before any return is chosen.
        FillGridAdju("-1")
    End Sub

    ''' <summary>
    ''' Runs after Load. It loads the user's permissions, fills LisNo with the returns of this
    ''' branch, then opens the return requested through GetTypeAddj, or otherwise the last one in
    ''' the list.
    ''' </summary>
    Private Sub FrmReturnSalesInvoices_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ClsUser.GetDataUser(UserLoginID, BranchID)
        PermissionString = ClsUser.UserPermission
        PermissionStringAcc = ClsUser.UserPermissionAcc
        BTNENABLEDTRUE()
        ' LisNo must be filled before any navigation, because LoadDispayInvoices takes the record
        ' to show from its selected value.
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "10", LisNo, DocNoR, PermissionString)
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            ' Setting the text only counts as found when the text still equals DocNoR and an item
            ' is selected. Otherwise a message is shown and the form falls back to the last
            ' record.
            If LisNo.Text = DocNoR And LisNo.SelectedValue IsNot Nothing Then
                ListNoShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        Else
            BTNLASTRECORD()
        End If
        ' Both values are cleared so that a document requested by a caller is opened only once.
        DocNoR = ""
        ItemDocRNo = ""
    End Sub

    ''' <summary>
    ''' While Save is enabled, closing asks for confirmation, and any answer other than Yes cancels
    ''' the close. Errors are ignored, so the form still closes if the message fails.
    ''' </summary>
    Private Sub FrmReturnSalesInvoices_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If BtnSave.Enabled = True Then
                If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reloads every unit record (MainData kind 1) into Tb2. Errors are swallowed; if the fill
    ''' fails after Clear, Tb2 stays empty and SumUnitItems lists quantities without unit names.
    ''' </summary>
    Private Sub FillGridUnit()
        Try
            Using Ad2 As New SqlDataAdapter("Select MDCode,MName,MNameEng from MainData where MFrmValue= 1", SqlConstring)
                Tb2.Clear()
                Ad2.Fill(Tb2)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the shared adapter Ad and its command builder over the detail view for one return
    ''' of this branch. The name column becomes "name # batch" when BatchNo is not empty, for
    ''' example "Milk # B7".
    ''' </summary>
    Private Sub FillGridAdju(Optional ByVal InvoiceCode As String = Nothing)
        Try
            Dim ItemNameColumn As String = If(currentLanguage = "en-Us", "ItemNameEng", "ItemName")
            Ad = New SqlDataAdapter("Select [ID], [InvoiceCode], [ItemID],Case When  BatchNo ='' then " & ItemNameColumn & " else " & ItemNameColumn & " +' # '+ BatchNo end  as CmbItemNameD, [UnitID], [WarehouseID],[BatchNo], [Quantity], [QuantityBouns], [QuantityFull], [Price], [TotalDetails], [DiscountDetails],[TaxDetails], [NetDetails], [CostPrice],[OtherPrice],[OfferItem],[ProductItem],[SerialNo],[NotesItem],[TaxPerItem],[EmployeeID],[ComisEmp],[ItemSpID],[UnitSpID],SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,SpeciaState as St,TaxCode,AmountVan,ItemTaxCode from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=" & BranchID & " Order By ID", SqlConstring)
            ' If() takes TxtID's text only when no code was passed. Val turns non-numeric text
            ' into 0.
            Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", Val(If(InvoiceCode, TxtID.Text)))
            ' The SqlCommandBuilder derives the insert, update and delete commands from this
            ' select, so Ad can write TbD changes back to the database.
            cmd = New SqlCommandBuilder(Ad)
            TbD.Clear()
            Ad.Fill(TbD)
            DGVINVOICE.DataSource = TbD
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the return selected in LisNo. It copies the selected code into TxtID, reads the header
    ''' row of that return (FrmValue 10) into the controls, then reloads the lines and the totals.
    ''' IsUpdate is reset so a freshly loaded return is never treated as being edited.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try
            IsUpdate = False
            If LisNo.SelectedValue IsNot Nothing Then TxtID.Text = LisNo.SelectedValue.ToString
            Using CN As New SqlConnection(SqlConstring)
                CN.Open()
                Using CMD As New SqlCommand("Select * from AllInvoices where BranchID=" & BranchID & " and FrmValue=10 and InvoiceCode=@InvoiceCode", CN)
                    CMD.Parameters.AddWithValue("@InvoiceCode", Val(TxtID.Text))
                    Using dr2 As SqlDataReader = CMD.ExecuteReader
                        If dr2.Read Then
                            TxtInvoiceNo.Text = dr2("InvoiceID").ToString
                            DTInvoice.Text = dr2("DateGr").ToString
                            DtSupply.Text = dr2("SupplyInDate").ToString
                            TxtNote.Text = dr2("Note").ToString
                            TxtTime.Text = dr2("TimeIN").ToString
                            ' The column-to-combo mapping is exact: CmbTypeReturn takes its index
                            ' from UpdatePrice, and CmbTypePay takes its index from TypeReturn.
                            CmbTypeInvoice.SelectedIndex = Val(dr2("PayType").ToString)
                            CmbTypeReturn.SelectedIndex = Val(dr2("UpdatePrice").ToString)
                            CmbTypePay.SelectedIndex = Val(dr2("TypeReturn").ToString)
                            CmbPrice.SelectedIndex = Val(dr2("PriceID").ToString)
                            TxtInvoiceSalesNo.Text = dr2("ReturnInvoiceID").ToString
                            CmbNameCustomers.SelectedValue = CInt(Val(dr2("PrCuID").ToString))
                            ' A customer id of 0 means no customer record. ProTax is then forced
                            ' to 1 and the balance to 0 instead of calling GetCustomerData.
                            If Val(dr2("PrCuID").ToString) <> 0 Then
                                GetCustomerData()
                            Else
                                ProTax = 1
                                LblCustomerBalance.Text = 0
                            End If
                            ' The name stored on the return replaces the combo text, so the saved
                            ' name shows even when no customer record is selected.
                            CmbNameCustomers.Text = dr2("CustomerName").ToString
                            TxtMobielNo.Text = dr2("MobileCustomer").ToString
                            TxtAddress.Text = dr2("AddressCustomer").ToString
                            TxtTaxNo.Text = dr2("PCTaxNo").ToString
                            TxtEmailCus.Text = dr2("EmailCustomer").ToString
                            TxtIdNo.Text = dr2("IdentNoCustomer").ToString
                            TxtCardNo.Text = dr2("CardNoCustomer").ToString
                            ' CInt(Val(...)) turns a null or empty column into 0 before it is
                            ' matched against each combo's values.
                            CmbFund.SelectedValue = CInt(Val(dr2("CashierID").ToString))
                            CmbNameSalesman.SelectedValue = CInt(Val(dr2("SalesManCode").ToString))
                            CmbCarName.SelectedValue = CInt(Val(dr2("CarID").ToString))
                            CmbCarrirGoods.SelectedValue = CInt(Val(dr2("CarrierGoodID").ToString))
                            CmbCostCenter.SelectedValue = CInt(Val(dr2("CostCenterID").ToString))
                            CmbPolicy.SelectedValue = CInt(Val(dr2("PaymentPolicyID").ToString))
                            CmbWhyRet.SelectedValue = CInt(Val(dr2("InvoiceOptionReturnID").ToString))
                            CmbTypeInvoiceVat.SelectedValue = dr2("InvoiceTypeTax").ToString
                            ' All amounts are rounded to 2 places. Totals and net also go through
                            ' GetDis for display, while discount and tax are shown as plain
                            ' rounded numbers.
                            TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(dr2("TotalInv").ToString), 2))
                            TxtDiscountAmount.Text = Math.Round(Val(dr2("DiscountInv").ToString), 2)
                            TxtTaxTotal.Text = Math.Round(Val(dr2("TaxAmount").ToString), 2)
                            TxtNet.Text = Clsmain.GetDis(Math.Round(Val(dr2("NetInv").ToString), 2))
                            TxtSalesmanNo.Text = dr2("ProvInvNo").ToString
                            TxtRefNo.Text = dr2("ReferenceNo").ToString
                            TxtContractNo.Text = dr2("ContractNo").ToString
                            TxtContractDetail.Text = dr2("ContractDetails").ToString
                            TxtWaybillNo.Text = dr2("WaybillNo").ToString
                            TxtPurchaseOrderNo.Text = dr2("OrderPurchase").ToString
                            LblCopyNo.Text = Val(dr2("CopyNo").ToString)
                            LblUUID.Text = dr2("UUID").ToString
                            LblHashXML.Text = dr2("InvHashXml").ToString
                            ' UserOldNo keeps the user who saved the return. PostGaid then shows
                            ' the journal number and that user's name.
                            UserOldNo = dr2("UserID").ToString
                            PostGaid(dr2("UserID").ToString)
                        End If
                    End Using
                End Using
            End Using
            ' The order matters. FillGridAdju, called with no argument, reads the TxtID set above.
            ' Totals, row colours and unit sums follow. Permissions come last so that the "****"
            ' profit mask and the print lock apply over the values just written.
            FillGridAdju()
            SUMTotal()
            FillData()
            SumUnitItems()
            SetThisFormPermissions()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Every navigation goes through this pair: load the selected return, then refresh the position
    ''' label and the button states.
    ''' </summary>
    Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()
    End Sub
    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        LisNo.SelectedIndex = 0
        ListNoShow()
    End Sub
    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        ' RecordCount disables Previous at the first item and Next at the last, so these steps
        ' stay within the list.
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
        ' With an empty list this sets the index to -1. RecordCount then sees a count of 0 and
        ' clears the form and TbD.
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        ListNoShow()
    End Sub
    Private Sub RecordCount()
        Try
            Dim cont As Integer = LisNo.Items.Count
            ' The label reads as the "From" message, the 1-based position, the "To" message and
            ' the count. For example, index 9 of 10 items gives position 10 of 10; First and
            ' Previous are enabled, while Next and Last are disabled.
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") & (LisNo.SelectedIndex + 1).ToString & Clsmain.GetMsg("ToN") & cont.ToString
            BtnFirst.Enabled = LisNo.SelectedIndex > 0
            BtnPrevious.Enabled = LisNo.SelectedIndex > 0
            BtnNext.Enabled = LisNo.SelectedIndex < cont - 1
            BtnLast.Enabled = LisNo.SelectedIndex < cont - 1
            ' An empty list clears both the header controls and the detail rows.
            If cont = 0 Then CLEARDATA() : TbD.Clear()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Disables all four navigation buttons together; the next method enables all four.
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

    ''' <summary>The journal entry of the return (document type 10) and the user who saved it, in the title and the labels.</summary>
    Public Sub PostGaid(UserIDR As String)
        ' Looks up the journal number of this return (document type 10) in the current financial
        ' year. A nonzero result puts it in the title and enables the browse button; 0 shows the
        ' not-posted text. The user name is read from UsersData by UserIDR.
        Try
            ' Without an invoice number there is nothing to look up, so the title and labels keep
            ' their old values.
            If TxtInvoiceNo.Text = "" Then Exit Sub
            Dim ResultPost As String = DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, 10)
            If Val(ResultPost) <> 0 Then
                Text = GetMsg("ReturnSales") & " | " & GetMsg("PostInvoice") & " : " & ResultPost & " | " & GetMsg("UserName") & " : " & GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                BtnBrowseGaid.Enabled = True
            Else
                Text = GetMsg("ReturnSales") & " | " & GetMsg("NotPostInvoice") & " | " & GetMsg("UserName") & " : " & GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                BtnBrowseGaid.Enabled = False
            End If
            LblGaidNo.Text = ResultPost
            LblUserNo.Text = UserIDR
        Catch ex As Exception
        End Try
    End Sub
    Private Sub LblGaidNo_Click(sender As Object, e As EventArgs) Handles LblGaidNo.Click
        ' Opens the journal entry only when a journal number exists and the user holds permission
        ' 44.
        If Val(LblGaidNo.Text) <> 0 Then
            If HasPermission(PermissionString, 44) = True Then
                Dim I As New Accounting.FrmMovementsEntry
                I.DocNoR = LblGaidNo.Text
                I.MdiParent = MdiParent
                I.Show()
            End If
        End If
    End Sub

    Private Sub SetThisFormPermissions()
        ' The net box is editable only with permission 608.
        TxtNetItems.ReadOnly = Not ClsPer.HasPermission(PermissionString, 608)
        ' Without permission 337 the profit label is masked as "****", and the profit tooltip
        ' checks for that text.
        If ClsPer.HasPermission(PermissionString, 337) = False Then LblProfit.Text = "****"
        If ClsPer.HasPermission(PermissionString, 783) = False Then
            ' Without permission 783, a return that has already been printed once (CopyNo above 0)
            ' cannot be printed again.
            If Val(LblCopyNo.Text) > 0 Then BtnPrint.Enabled = False
        End If
    End Sub
    Sub PriceType()
        ' These permission checks only ever set ReadOnly to True; they never make a box editable
        ' again.
        If ClsPer.HasPermission(PermissionString, 553) = False Then TxtPrice.ReadOnly = True
        If ClsPer.HasPermission(PermissionString, 413) = False Then
            TxtDiscountItems.ReadOnly = True
            TxtDiscountAmount.ReadOnly = True
            TxtDiscountPer.ReadOnly = True
        End If
    End Sub

    ''' <summary>True when the salesman keeps goods of his own (his warehouse is fixed and not chosen here).</summary>
    Function SalesmanUsesOwnWarehouse() As Boolean
        Try
            ' Any error, such as a non-numeric value from GetSalesmanHisGoods, returns False, so
            ' BtnAddItem then requires a warehouse.
            Return CmbNameSalesman.SelectedValue IsNot Nothing AndAlso Val(Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID)) <> 0
        Catch ex As Exception
            Return False
        End Try
    End Function
    Function GetComboUnitValue() As String
        ' An empty unit or batch selection gives "". An empty warehouse gives "0", so Val stores 0
        ' in the row.
        If CmbUnitName.SelectedValue Is Nothing Then Return ""
        Return CmbUnitName.SelectedValue.ToString
    End Function
    Function GetComboBatchValue() As String
        If CmbBatchNo.SelectedValue Is Nothing Then Return ""
        Return CmbBatchNo.SelectedValue.ToString
    End Function
    Function GetComboWarehouseValue() As String
        If CmbWarehoseName.SelectedValue Is Nothing Then Return "0"
        Return CmbWarehoseName.SelectedValue.ToString
    End Function

    ''' <summary>
    ''' Groups the grid's quantities by unit id and writes one line per unit into LblQtyUnit. For
    ''' example, rows of unit 3 with quantities 2 and 1.5 and a row of unit 5 with quantity 4 give
    ''' "3.5 &lt;name of 3&gt;" and "4 &lt;name of 5&gt;" on separate lines.
    ''' </summary>
    Public Sub SumUnitItems()
        Try
            Dim UnitText As String = ""
            Dim UnitColumn As String = If(currentLanguage = "en-Us", "MNameEng", "MName")
            Dim UnitQtyList As New Dictionary(Of Integer, Decimal)
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                If r.IsNewRow Then Continue For
                Dim unitID As Integer = Val(r.Cells("UnitID").Value)
                If UnitQtyList.ContainsKey(unitID) Then UnitQtyList(unitID) += Val(r.Cells("Quantity").Value) Else UnitQtyList.Add(unitID, Val(r.Cells("Quantity").Value))
            Next
            For Each key In UnitQtyList.Keys
                Dim unitName As String = ""
                ' Min over the name column filtered by MDCode pulls the single unit name. With no
                ' matching row the result is DBNull, which gives an empty name.
                If Tb2.Rows.Count > 0 Then unitName = Tb2.Compute("Min(" & UnitColumn & ")", "MDCode='" & key & "'").ToString()
                Dim unitEntry As String = Math.Round(UnitQtyList(key), 2) & " " & unitName
                If UnitText = "" Then UnitText = unitEntry Else UnitText &= vbNewLine & unitEntry
            Next
            LblQtyUnit.Text = UnitText
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>Base units of the item (unit, batch, offer) already on this return, without the row being edited.</summary>
    Public Function SumQty(It As String, Un As String, Ba As String, Off As Object)
        ' Adds Quantity times QuantityFull over the rows with the same item, batch and offer. The
        ' new-row placeholder and the row being edited (DeleteROW) are skipped. For example, two
        ' matching rows of 2 units with QuantityFull 12 give 48.
        SumQty = 0
        Try
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                If r.IsNewRow Or DeleteROW = r.Index.ToString Then Continue For
                ' Ba & "" turns Nothing into "", so a missing batch matches a row whose BatchNo is
                ' empty.
                If r.Cells("ItemID").Value.ToString = It And r.Cells("BatchNo").Value.ToString = Ba & "" And Val(r.Cells("OfferItem").Value) = Val(Off) Then
                    SumQty = Val(r.Cells("Quantity").Value) * Val(r.Cells("QuantityFull").Value) + Val(SumQty)
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Same matching as SumQty, but it adds the bonus quantity times QuantityFull.
    ''' </summary>
    Public Function SumQtyBouns(It As String, Un As String, Ba As String, Off As Object)
        SumQtyBouns = 0
        Try
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                If r.IsNewRow Or DeleteROW = r.Index.ToString Then Continue For
                If r.Cells("ItemID").Value.ToString = It And r.Cells("BatchNo").Value.ToString = Ba & "" And Val(r.Cells("OfferItem").Value) = Val(Off) Then
                    SumQtyBouns = Val(r.Cells("QuantityBouns").Value) * Val(r.Cells("QuantityFull").Value) + Val(SumQtyBouns)
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Resets the item entry boxes. Quantity is left blank while the amounts become "0". SerialNoR,
    ''' NotesItemR and TaxPerOld are cleared so the next new row does not inherit them.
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
        TxtTaxCode.Text = ""
        SerialNoR = ""
        NotesItemR = ""
        TaxPerOld = 0
    End Sub
    ''' <summary>
    ''' Copies UnitID and WarehouseID into the display combo columns and colours each row. An offer
    ''' row is green and takes precedence over a product row, which is pink; all other rows are
    ''' white.
    ''' </summary>
    Private Sub FillData()
        For Each ROW As DataGridViewRow In DGVINVOICE.Rows
            If ROW.IsNewRow = False Then
                Try
                    ROW.Cells("CmbUnitD").Value = ROW.Cells("UnitID").Value
                    ROW.Cells("CmbWare").Value = ROW.Cells("WarehouseID").Value
                Catch ex As Exception
                End Try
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

    ''' <summary>
    ''' Adds the item to the return, or writes it into the line being edited (DeleteROW). Against a
    ''' sales invoice the quantity may not exceed what is left to return of it (CheckQty).
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        ' Runs its checks in order, and the first failure shows a message, focuses the control and
        ' stops. Any exception is swallowed.
        Try
            If CmbItemNo.Text.Trim = "" Then CmbItemNo.Focus() : Exit Sub
            ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, "5")
            ' An empty ItemCodeID after the lookup means the item number matched no item.
            If ClsItem.ItemCodeID = "" Then
                MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN")) : CmbItemNo.Focus() : Exit Sub
            End If
            If Len(CmbUnitName.Text) = 0 Then
                MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN")) : CmbUnitName.Focus() : Exit Sub
            End If
            ' The warehouse combo is settled before its emptiness is checked. The check is skipped
            ' when the salesman uses his own warehouse.
            ApplyReturnWarehouseToCombo()
            If CmbWarehoseName.Text.Trim = "" And Not SalesmanUsesOwnWarehouse() Then
                MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN")) : CmbWarehoseName.Focus() : Exit Sub
            End If
            ' Only the sum must be nonzero, so a line with 0 quantity and 2 bonus passes.
            If Val(TxtQty.Text) + Val(TxtBounsQty.Text) = 0 Then
                MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN")) : TxtQty.Focus() : Exit Sub
            End If
            ' A zero QuantityFull is refused because the base-unit sums in SumQty and SumQtyBouns
            ' multiply by it.
            If Val(TxtQtyFill.Text) = 0 Then
                MessageBox.Show(Clsmain.GetMsg("NotAddQuelZeroN"), Clsmain.GetMsg("HeaderRepN")) : TxtQtyFill.Focus() : Exit Sub
            End If
            ' VB's Or evaluates both sides, so both checks always run. Either one returning True
            ' stops the add before any row changes.
            If CheckQty() Or CheckQtyBouns() Then Exit Sub
            ' Turns an "N%" discount into an amount before it is stored in DiscountDetails.
            ShowAmountPercent(TxtDiscountItems.Text)
            Dim R As DataRow
            ' With DeleteROW empty a new row is created. Otherwise the DataRow bound to that grid
            ' index is edited in place.
            If DeleteROW = "" Then R = TbD.NewRow Else R = CType(DGVINVOICE.Rows(CInt(DeleteROW)).DataBoundItem, DataRowView).Row
            R("ItemID") = CmbItemNo.Text
            R("CmbItemNameD") = If(GetComboBatchValue() = "", CmbItemName.Text, CmbItemName.Text & " # " & GetComboBatchValue())
            R("UnitID") = Val(GetComboUnitValue())
            R("WarehouseID") = Val(GetComboWarehouseValue())
            R("BatchNo") = GetComboBatchValue()
            R("Quantity") = Val(TxtQty.Text)
            R("QuantityBouns") = Val(TxtBounsQty.Text)
            R("QuantityFull") = Val(TxtQtyFill.Text)
            R("Price") = Math.Round(Val(TxtPrice.Text), 4)
            ' The gross is quantity times price, for example 3 × 20 = 60.
            R("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
            R("DiscountDetails") = Math.Round(Val(TxtDiscountItems.Text), 4)
            R("TaxPerItem") = Math.Round(Val(TxtTaxPerItem.Text), 4)
            R("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
            R("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)
            R("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
            R("OtherPrice") = Math.Round(Val(TxtPriceSalsman.Text), 4)
            ' These fields are set only on new rows. Editing a row keeps its offer, serial, notes,
            ' employee and special fields.
            If DeleteROW = "" Then
                R("OfferItem") = If(ObOffer(1) Is Nothing, "0", ObOffer(1).ToString)
                R("ProductItem") = "0"
                R("SerialNo") = SerialNoR
                R("NotesItem") = NotesItemR
                R("EmployeeID") = EmpID
                R("ItemSpID") = ""
                R("UnitSpID") = 0
                R("SNo") = 0
                R("QuantityS") = 0
                R("PriceS") = 0
                R("St") = "0"
                ' The tax-code fields below are set after Add. They still land on the same row
                ' because R refers to the row that was added.
                TbD.Rows.Add(R)
            End If
            R("TaxCode") = TxtTaxCode.Text
            R("AmountVan") = Val(TaxPerOld)
            R("ItemTaxCode") = TxtTaxCode.Text
            DGVINVOICE.DataSource = TbD
            ' Clearing DeleteROW makes the next add create a new row. Totals, colours and unit
            ' sums are then refreshed over the changed table.
            DeleteROW = ""
            ClearText()
            SUMTotal()
            FillData()
            SumUnitItems()
            CmbItemNo.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Editing needs a loaded return. A return whose ClearanceStatus and UploadGAZT are both 'True'
    ''' is refused. Without permission 581, a PIN dialog must return a nonzero P.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditDocN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' A return already cleared and uploaded can never be edited.
        If Clsmain.MaxAccount("Select Count(*) from AllInvoices Where FrmValue=10 and BranchID=" & BranchID & " and InvoiceID=" & Val(TxtInvoiceNo.Text) & " and ClearanceStatus='True' and UploadGAZT='True'") > 0 Then
            MessageBox.Show(Clsmain.GetMsg("ApprovedZacat"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If ClsPer.HasPermission(PermissionString, 581) = False Then
            Using frm As New FrmConfimPasswordPIN()
                frm.ShowDialog()
                If frm.P = 0 Then Exit Sub
            End Using
        End If
        ' The date, net amount and row count are kept before the controls are unlocked, so the
        ' values before the edit stay available.
        IsUpdate = True
        DateBefer = DTInvoice.Text : AmountBefer = TxtNet.Text : RecordBefer = DGVINVOICE.Rows.Count
        BtnEnableFalse()
        ClearText()
        CmbItemNo.Focus()
    End Sub
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub
    Private Sub BTNUNDORECORD()
        ' On Yes, the entry state is dropped and the last return is reloaded, which discards
        ' unsaved changes on screen.
        If MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
            X = False : BTNENABLEDTRUE() : BTNLASTRECORD()
        End If
    End Sub
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Close()
    End Sub
    ''' <summary>Asks for a return number and shows it when the list holds it.</summary>
    Public Sub BTNFINDRECORD()
        Dim No As String = InputBox(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN"))
        ' InputBox returns an empty string when cancelled, so Cancel exits here.
        If No.Trim = "" Then Exit Sub
        LisNo.Text = No.Trim
        ' Whether the number was found is decided by comparing the list's text with the number
        ' after setting it.
        If LisNo.Text = No.Trim Then ListNoShow() Else MessageBox.Show(Clsmain.GetMsg("NoFoundDocN"), Clsmain.GetMsg("HeaderRepN"))
    End Sub
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub

    ''' <summary>
    ''' Defaults to True. Each failing check shows a message, focuses the control and returns False.
    ''' On success SUMTotal recomputes the totals.
    ''' </summary>
    Function Validations() As Boolean
        Validations = True
        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN")) : TxtInvoiceNo.Focus() : Return False
        End If
        If Not IsDate(DTInvoice.Text) Then DTInvoice.Focus() : Return False
        ' Payment type index 1 requires a customer, and index 0 requires a cash fund.
        If CmbTypeInvoice.SelectedIndex = 1 Then
            If CmbNameCustomers.SelectedValue Is Nothing Or CmbNameCustomers.Text.Trim = "" Then
                MessageBox.Show(Clsmain.GetMsg("CustomerNoFoundN"), Clsmain.GetMsg("HeaderRepN")) : CmbNameCustomers.Focus() : Return False
            End If
        End If
        If CmbFund.Text.Trim = "" And CmbTypeInvoice.SelectedIndex = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CashFundN"), Clsmain.GetMsg("HeaderRepN")) : CmbFund.Focus() : Return False
        End If
        If SelectCostCenterID = "True" And CmbCostCenter.SelectedValue = "0" Then
            MessageBox.Show(Clsmain.GetMsg("SelectCostCenter"), Clsmain.GetMsg("HeaderRepN")) : CmbCostCenter.Focus() : Return False
        End If
        If DGVINVOICE.Rows.Count = 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterItemsN"), Clsmain.GetMsg("HeaderRepN")) : CmbItemNo.Focus() : Return False
        End If
        CLsYear.GetFinancialYear(FinancialID)
        ClsZCsr.GetSettingZacat(BranchID)
        ' With clearance enabled for the year and a production token set, a new return (not an
        ' edit) gets the current date and time in place of the typed ones, before the year check.
        If CLsYear.ClearnanceZacat = "True" And Not ClsZCsr.ProdOnboardToken = "" And IsUpdate = False Then
            DTInvoice.Text = Format(Now, "yyyy/MM/dd") : TxtTime.Text = Format(Now, "HH:mm")
        End If
        ' The date must fall between the start and end of the financial year loaded just above.
        If DTInvoice.Text > CLsYear.DateEndYear Or DTInvoice.Text < CLsYear.DateStartYear Then
            MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN")) : DTInvoice.Focus() : Return False
        End If
        SUMTotal()
    End Function

    ''' <summary>The points a return takes back: the share the sales invoice gave (PointPerDiscount) of the returned amount before tax.</summary>
    Function GetPointCustomer()
        ' The points are the net minus tax, times PointPerDiscount. For example, a net of 115 with
        ' 15 tax and a rate of 0.02 gives (115 - 15) × 0.02 = 2. A rate of 0 returns 0.
        GetPointCustomer = 0
        Try
            If Val(PointPerDiscount) <> 0 Then
                GetPointCustomer = Math.Round((Val(GetDisNo(TxtNet.Text)) - Val(GetDisNo(TxtTaxTotal.Text))) * Val(PointPerDiscount), 2)
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>The automatic SMS of a saved return (form code Frm) to the branch mobile; failures never stop the save.</summary>
    Function SendMobile(Frm As String)
        Try
            ' The SMS is sent only when the sender is enabled and the add or update flag for form
            ' Frm is set. The flag is chosen by IsUpdate, and the message text also differs for an
            ' add and an update.
            If Clsmain.IsSmsSenderEnabled() = True Then
                Dim SMSSender As String = Clsmain.GetCount5("MainDataDefault", If(IsUpdate, "UpdateSMSAuto", "AddSMSAuto"), "True", "MDDCode", Frm)
                If Val(SMSSender) = 0 Then Exit Function
                ' The message goes to the mobile of the branch record with BWType 0. An empty
                ' number sends nothing.
                Dim MobileTo As String = Clsmain.GetEnter6("BranchsAndWarehouse", "BWMobile", "BWType", "0", "BWCode", BranchID)
                If MobileTo <> "" Then
                    Dim Msg As String = If(IsUpdate, "تعديل فاتورة مردود مبيعات :", "إضافة فاتورة مردود مبيعات :") & ControlChars.NewLine & CmbNameCustomers.Text & ControlChars.NewLine & " مبلغ الفاتورة " & TxtNet.Text & " " & CurrCode & ControlChars.NewLine & " مبلغ الضريبة " & TxtTaxTotal.Text & " " & CurrCode
                    Clsmain.SendMobileAsync(Clsmain.CheckMobileCustomer(MobileTo), Msg, "C")
                End If
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>The automatic e-mail notice of a saved return (form code Frm); failures never stop the save.</summary>
    Function SendEmails(Frm As String)
        Try
            ' Like SendMobile, the add or update flag for form Frm decides whether anything is
            ' sent, and an empty branch e-mail stops it.
            Dim Sender As String = Clsmain.GetCount5("MainDataDefault", If(IsUpdate, "UpdateEmailAuto", "AddEmailAuto"), "True", "MDDCode", Frm)
            If Val(Sender) = 0 Then Exit Function
            Dim EmailTo As String = Clsmain.GetEnter6("BranchsAndWarehouse", "BWEmail", "BWType", "0", "BWCode", BranchID)
            If EmailTo = "" Then Exit Function
            Dim MailMessage As New System.Net.Mail.MailMessage
            MailMessage.To.Add(EmailTo)
            MailMessage.Subject = GetMsg("ReturnSales") & " " & TxtInvoiceNo.Text
            MailMessage.Body = CmbNameCustomers.Text & " : " & TxtNet.Text & " " & CurrCode
            Clsmain.SendGoogleEmailAsync(MailMessage, "")
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>Prints the return through its report (ReturnSalesInvoices.rpt) in the report window.</summary>
    Function BTNPRINTED()
        Try
            ' The copy count is raised and stored before the report is built, so the report window
            ' receives the new count.
            LblCopyNo.Text = Val(LblCopyNo.Text) + 1
            UpdateCopayInNo(TxtInvoiceNo.Text, BranchID, "10")
            ' InvNo is aliased as InvoiceID so the report gets the invoice number under that name.
            Dim sql As String = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & Val(TxtID.Text) & " and BranchID=" & Val(BranchID) & " Order By ID"
            Dim rptD As New DSReport
            Dim PrintClass As New ClsReport
            ' The report file is chosen by the current language.
            PrintClass.SetvaluesForReport(sql, rptD, Application.StartupPath & If(currentLanguage = "en-Us", "\ReturnSalesInvoicesEng.rpt", "\ReturnSalesInvoices.rpt"), "ViewAllInvoice_InvoiceDetails")
            Dim FrmMReport As New FrmMainReport
            FrmMReport.CopyNo = Val(LblCopyNo.Text)
            FrmMReport.FrmValueDetials = "ReturnSalesInvoiceNo" & BranchCodeNo & "_" & TxtInvoiceNo.Text
            ' The net amount is written in words in English or Arabic according to the current
            ' language.
            FrmMReport.GetValueHi(10, If(currentLanguage = "en-Us", tafketEng(GetDis(TxtNet.Text), CurrName, PartCurr), tafketArb(GetDis(TxtNet.Text), CurrName, PartCurr)), True)
            FrmMReport.Show()
            ' Reapplies the permissions so that, once CopyNo is above 0, the reprint lock takes
            ' effect right away.
            SetThisFormPermissions()
        Catch ex As Exception
        End Try
    End Function
End Class
