' Shows a saved return-invoice job order and moves between saved ones. The navigation buttons
' change the selected entry in LisNo and then call GetInvoiceShow. LoadDispayInvoices reads the
' header row for the code in TxtID, fills the customer fields from ClsCust or from the invoice
' row, then reloads the detail lines into TbD and recomputes totals, unit sums, permissions and
' the grid's selection. Form-level state is shared throughout: TbD backs DGVINVOICE, Tb2 holds
' unit names for SumUnitItems, and DeleteROW and the R-suffixed fields carry the clicked line.
' BTNENABLEDTRUE (browse) and BtnEnableFalse (edit) switch which controls are active, and function
' keys run the same actions when the matching button is enabled.
Imports System.Data.SqlClient
Imports System.Data.Common
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmReturnInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Goes straight to the last entry through the same helper the F-key and other navigation paths
    ''' share.
    ''' </summary>
    Private Sub BtnLast_Click(sender As System.Object, e As System.EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub

    ''' <summary>
    ''' Each navigation helper only moves LisNo's selection and then calls GetInvoiceShow;
    ''' RecordCount's enabling of the buttons is what keeps the index in range when these are
    ''' reached from the buttons.
    ''' </summary>
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub
    Private Sub BTNPREVIETRECORD()
        ' Previous is enabled only when SelectedIndex is above 0 (see RecordCount), so a button
        ' click never moves below index 0.
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNNEXTRECORD()
        ' Next is enabled only while SelectedIndex is below the last index, so a button click
        ' never moves past the end.
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNLASTRECORD()
        ' With 5 entries this selects index 4.
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' Builds the position label and enables the navigation buttons according to where the
    ''' selection sits; an empty list clears the form, and any error is swallowed.
    ''' </summary>
    Private Sub RecordCount()
        Dim CNUM As Integer
        Dim NREC As Integer
        Dim EnableP As Boolean = False
        Dim EnableN As Boolean = False

        Try
            CNUM = LisNo.Items.Count
            ' SelectedIndex is zero-based, so the label shows it plus one; with no selection (-1)
            ' the shown position is 0.
            NREC = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = GetMsg("FromN") & NREC.ToString & GetMsg("ToN") & CNUM.ToString
            ' First and Previous share one flag and Next and Last another: with 3 entries at index
            ' 0 only Next and Last are enabled, and at index 2 only First and Previous.
            If LisNo.SelectedIndex > 0 Then
                EnableP = True
            End If
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then
                EnableN = True
            End If
            BtnFirst.Enabled = EnableP
            BtnPrevious.Enabled = EnableP
            BtnNext.Enabled = EnableN
            BtnLast.Enabled = EnableN
            ' A count of 0 means nothing can be shown, so the on-screen data is cleared through
            ' CLEARDATA.
            If CNUM = 0 Then
                Call CLEARDATA()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads codes and both name columns from MainData into Tb2, which SumUnitItems later searches
    ''' by MDCode; any error is swallowed.
    ''' </summary>
    Private Sub FillGridUnit()
        Try
            Ad2 = New SqlDataAdapter("Select MDCode,MName,MNameEng from MainData where MFrmValue= 1", SqlConstring)
            cmd2 = New SqlCommandBuilder(Ad2)
            Tb2.Clear()
            Ad2.Fill(Tb2)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Totals grid quantities per unit ID and writes one line per unit to LblQtyUnit. For example,
    ''' rows (unit 2, qty 3), (unit 2, qty 1.5) and (unit 5, qty 4) give "4.5" followed by unit 2's
    ''' name on one line and "4" followed by unit 5's name on the next.
    ''' </summary>
    Public Sub SumUnitItems()
        Try
            Dim gets As String = ""
            ' Any language other than "en-Us" uses the MName column.
            Dim colName As String = If(currentLanguage = "en-Us", "MNameEng", "MName")
            Dim rolTot As New Dictionary(Of Integer, Decimal)
            For i As Integer = 0 To DGVINVOICE.Rows.Count - 1
                ' The new-row placeholder is skipped; Val turns empty or non-numeric cells into 0,
                ' so such lines are counted under unit 0.
                If DGVINVOICE.Rows(i).IsNewRow Then Continue For
                Dim propListid As Integer = Val(DGVINVOICE.Rows(i).Cells("UnitID").Value)
                Dim propListQty As Decimal = Val(DGVINVOICE.Rows(i).Cells("Quantity").Value)
                If rolTot.ContainsKey(propListid) Then
                    rolTot(propListid) += propListQty
                Else
                    rolTot.Add(propListid, propListQty)
                End If
            Next
            For Each Key As Integer In rolTot.Keys
                Dim Qtys As String = ""
                If Tb2.Rows.Count > 0 Then
                    ' Min over the Tb2 rows whose MDCode equals the key returns that unit's name
                    ' as text; when no row matches, Compute returns DBNull and no name follows the
                    ' number.
                    Qtys = Tb2.Compute("Min(" & colName & ")", "MDCode='" & Key & "'").ToString
                End If
                ' Math.Round on a Decimal rounds half to even by default, so a total of 3.345
                ' shows as 3.34.
                Dim sumAll As String = Math.Round(rolTot(Key), 2) & " " & Qtys
                ' The first unit starts the text and later ones are joined with a line break, so
                ' no break is left at the end.
                If gets = "" Then
                    gets = sumAll
                Else
                    gets &= vbCrLf & sumAll
                End If

            Next
            LblQtyUnit.Text = gets
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads the header row of the invoice whose code is in TxtID, limited to the current branch,
    ''' financial year and FrmValue 31. It fills the header controls and then reloads the details
    ''' and derived totals.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try
            Dim prk As String = ""
            Using connection As SqlConnection = New SqlConnection(SqlConstring)
                If connection.State = ConnectionState.Closed Then
                    connection.Open()
                End If
                Dim command As SqlCommand = New SqlCommand()
                command.Connection = connection
                Dim No As Short = 0
                command.CommandText = "Select * from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=31 and InvoiceCode=@InvoiceCode"
                command.Parameters.AddWithValue("@BranchID", BranchID)
                command.Parameters.AddWithValue("@FinancialID", FinancialID)
                ' The lookup uses TxtID as it stands; if no row matches, the header controls keep
                ' their previous values, but the details are still reloaded for that code.
                command.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                Dim reader As SqlDataReader = command.ExecuteReader()
                If reader.Read Then
                    TxtID.Text = reader("InvoiceCode").ToString
                    TxtInvoiceNo.Text = reader("InvoiceID").ToString
                    DTInvoice.Text = reader("DateGr").ToString
                    TxtNote.Text = reader("Note").ToString
                    TxtTime.Text = reader("TimeIN").ToString
                    ' PayType is used as the combo index, so the stored value must match the item
                    ' order in CmbTypeInvoice.
                    CmbTypeInvoice.SelectedIndex = reader("PayType").ToString
                    CmbNameCustomers.SelectedValue = reader("PrCuID").ToString
                    ' A PrCuID other than 0 means an account exists, so the details come from
                    ' ClsCust after GetAccountsTree; otherwise they come from the copies stored on
                    ' the invoice row.
                    If reader("PrCuID").ToString <> 0 Then
                        ClsCust.GetAccountsTree(reader("PrCuID").ToString, "0", BranchID)
                        CmbNameCustomers.Text = ClsCust.CustomerName
                        LblCustomerBalance.Text = Val(ClsCust.CustomerBal)
                        ProTax = ClsCust.CustomerTypeTax
                        TxtMobielNo.Text = ClsCust.CustomerMobileNo
                        TxtAddress.Text = ClsCust.CustomerAddress
                        TxtTaxNo.Text = ClsCust.CustomerTaxNo
                        TxtEmailCus.Text = ClsCust.CustomerEmail
                        TxtIdNo.Text = ClsCust.CustomerIdnNo
                        TxtCardNo.Text = ClsCust.CustomerBarcodeNo
                        TxtBulidNo.Text = ClsCust.CustomerBulidNo
                        TxtSubNo.Text = ClsCust.CustomerExtraNo
                        TxtDist.Text = ClsCust.CustomerDistrict
                        TxtZip.Text = ClsCust.CustomerZip
                        TxtCountryID.Text = ClsCust.CustomerCountryID
                        TxtCityID.Text = ClsCust.CustomerCityID
                        TxtTypeIdnitityNo.Text = ClsCust.CustomerTypeIdNo
                        ' The balance label's colour follows GetBalanceAcc for the customer's
                        ' account: white when it returns True, navy otherwise.
                        If GetBalanceAcc(ClsCust.CustomerAccID, PermissionStringAcc) = True Then
                            LblCustomerBalance.ForeColor = Color.White
                        Else
                            LblCustomerBalance.ForeColor = Color.Navy
                        End If
                    Else
                        CmbNameCustomers.Text = reader("CustomerName").ToString
                        TxtMobielNo.Text = reader("MobileCustomer").ToString
                        TxtAddress.Text = reader("AddressCustomer").ToString
                        TxtTaxNo.Text = reader("PCTaxNo").ToString
                        TxtIdNo.Text = reader("IdentNoCustomer").ToString
                        TxtEmailCus.Text = reader("EmailCustomer").ToString
                        TxtCardNo.Text = reader("CardNoCustomer").ToString
                        TxtBulidNo.Text = reader("PCBulidNo").ToString
                        TxtSubNo.Text = reader("PCExtraNo").ToString
                        TxtDist.Text = reader("PCIDistrict").ToString
                        TxtZip.Text = reader("Zip").ToString
                        ' A null or zero CountryID is shown as "0", and CityID below follows the
                        ' same rule.
                        If IsDBNull(reader("CountryID")) OrElse Val(reader("CountryID").ToString) = 0 Then
                            TxtCountryID.Text = "0"
                        Else
                            TxtCountryID.Text = reader("CountryID").ToString
                        End If
                        If IsDBNull(reader("CityID")) OrElse Val(reader("CityID").ToString) = 0 Then
                            TxtCityID.Text = "0"
                        Else
                            TxtCityID.Text = reader("CityID").ToString
                        End If
                        ' Val followed by ToString turns a missing or non-numeric type into "0".
                        TxtTypeIdnitityNo.Text = Val(reader("TypeIdnitityNo").ToString).ToString
                        ' Without an account there is no balance to show, so it is set to 0, and
                        ' ProTax is fixed at 1.
                        LblCustomerBalance.Text = 0
                        ProTax = 1

                    End If
                    CmbFund.SelectedValue = reader("CashierID").ToString
                    CmbNameSalesman.SelectedValue = reader("SalesManCode").ToString
                    CmbCostCenter.SelectedValue = reader("CostCenterID").ToString
                    ' The total, bonus and net amounts are rounded to two places before GetDis
                    ' formats them; tax and discount are rounded but not passed through GetDis.
                    TxtTotals.Text = GetDis(Math.Round(Val(reader("TotalInv").ToString), 2))
                    TxtTaxTotal.Text = Math.Round(Val(reader("TaxAmount").ToString), 2)
                    TxtPayment.Text = Math.Round(Val(reader("DiscountInv").ToString), 2)
                    TxtLoan.Text = GetDis(Math.Round(Val(reader("BonusPercent").ToString), 2))
                    TxtNet.Text = GetDis(Math.Round(Val(reader("NetInv").ToString), 2))
                    ' ReturnInvoiceID fills both the sales-invoice box and LblReturnInNo.
                    TxtInvoiceSalesNo.Text = reader("ReturnInvoiceID").ToString
                    ' SetThisFormPermissions reads LblCopyNo after this to decide whether printing
                    ' stays allowed.
                    LblCopyNo.Text = Val(reader("CopyNo").ToString)
                    LblReturnInNo.Text = reader("ReturnInvoiceID").ToString
                    ' UserOldNo keeps the invoice's user ID, and PostGaid receives the same value.
                    UserOldNo = reader("UserID").ToString
                    PostGaid(reader("UserID").ToString)
                End If
                reader.Close()

            End Using
            ' The order matters. FillGridAdju binds TbD to the grid before SUMTotal, FillData and
            ' SumUnitItems read it, and SetThisFormPermissions needs LblCopyNo from the header.
            ' SelectFirstRowByItemNo runs last and highlights ItemDocRNo, which GetTypeAddj sets.
            FillGridAdju()
            SUMTotal()
            FillData()
            SumUnitItems()
            SetThisFormPermissions()
            PostDone()
            SelectFirstRowByItemNo(ItemDocRNo)
        Catch ex As Exception
            ' With no invoice to show (an empty list), PostDone fails on the empty date: nothing to tell.
            If TxtID.Text <> "" Then MessageBox.Show(ex.Message, GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Selects the first grid line whose ItemID text equals itemNo and scrolls to it; nothing
    ''' happens for an empty value or when no line matches.
    ''' </summary>
    Private Sub SelectFirstRowByItemNo(itemNo As String)
        Try
            If String.IsNullOrEmpty(itemNo) Then Exit Sub

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.IsNewRow Then Continue For

                If row.Cells("ItemID").Value IsNot Nothing AndAlso row.Cells("ItemID").Value.ToString() = itemNo Then
                    DGVINVOICE.ClearSelection()
                    row.Selected = True

                    ' A failure to set CurrentCell, such as when the first cell is hidden, is
                    ' ignored, so the selection and scroll already done remain.
                    If row.Index >= 0 AndAlso row.Index < DGVINVOICE.Rows.Count Then
                        DGVINVOICE.FirstDisplayedScrollingRowIndex = row.Index
                        Try
                            DGVINVOICE.CurrentCell = row.Cells(0)
                        Catch ex As Exception : End Try
                    End If
                    ' Stops at the first match, so only one line is selected even if the item
                    ' appears on several lines.
                    Exit Sub
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnFirst_Click(sender As System.Object, e As System.EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub
    ''' <summary>
    ''' Turns off all four navigation buttons; edit mode calls this so the record cannot change
    ''' while it is being edited.
    ''' </summary>
    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    ''' <summary>
    ''' Turns all four navigation buttons back on; browse mode calls this before
    ''' SetThisFormPermissions.
    ''' </summary>
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub
    ''' <summary>
    ''' When FYear is True, every editing button is turned off; otherwise their state is left
    ''' unchanged.
    ''' </summary>
    Public Sub ArchiveFiles()
        If FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Enables the main action buttons according to ClsPer.HasPermission codes 601 to 605.
    ''' LblProfit is masked without code 337, and without code 788 printing is blocked once the
    ''' invoice has a copy number above 0.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 601)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 602)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 603)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 604)
        BtnFind.Enabled = ClsPer.HasPermission(PermissionString, 605)

        If ClsPer.HasPermission(PermissionString, 337) = False Then
            LblProfit.Text = "****"
        End If
        If ClsPer.HasPermission(PermissionString, 788) = False Then
            ' For example, LblCopyNo "2" without code 788 disables BtnPrint, while "0" leaves it
            ' as set above.
            If Val(LblCopyNo.Text) > 0 Then
                BtnPrint.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the item and document numbers; SelectFirstRowByItemNo uses ItemDocRNo after an
    ''' invoice loads.
    ''' </summary>
    Public Function GetTypeAddj(ItemDocNo As String, DocNo As String)
        ItemDocRNo = ItemDocNo
        DocNoR = DocNo
    End Function
    Private Sub FillGridAdju()
        Dim fild As String = ""
        ' The item-name column follows the language setting, and only "ar-Sa" and "en-Us" are
        ' matched.
        If currentLanguage = "ar-Sa" Then
            fild = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            fild = "ItemNameEng"
        End If
        ' The display name is the item name, with " # " and the batch appended when BatchNo is not
        ' empty, so batch B12 shows as the name followed by " # B12". SpeciaQty is aliased
        ' QuantityS, and lines keep their ID order.
        Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then " & fild & " else " & fild & " +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,UnitSpID,SerialNo,NotesItem,TaxPerItem,ItemSpID,EmployeeID,TaxCode,SpeciaQty as QuantityS from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=@BranchID Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        ' The command builder lets Ad generate commands that write TbD changes back, including the
        ' rows marked deleted by the grid click and DeleteMulteRows.
        cmd = New SqlCommandBuilder(Ad)
        ' TbD is cleared first, so each load replaces the lines instead of adding to them.
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
    End Sub
    ''' <summary>
    ''' Lets through only digits, the period and backspace (Asc 48 to 57, 46 and 8); any other key
    ''' is marked handled and dropped.
    ''' </summary>
    Private Sub TxtQty_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtQty.KeyPress, TxtPrice.KeyPress, TxtTaxItem.KeyPress, TxtTaxPerItem.KeyPress, TxtPayment.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
        Else
            If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
            Else
                e.Handled = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' On a line whose OfferItem is "0", and only while saving is enabled, the Delete column
    ''' removes the line and its linked lines after confirmation, and any other column loads the
    ''' line into the entry controls. A click in the BrSer column opens the serial-number dialog
    ''' whatever the line type.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If DGVINVOICE.CurrentRow.Cells("OfferItem").Value.ToString = "0" Then
                If BtnSave.Enabled = True Then
                    DeleteROW = ""
                    ' DeleteROW keeps the clicked row index as text and is reset after each
                    ' action.
                    DeleteROW = e.RowIndex.ToString
                    If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                        If MessageBox.Show(GetMsg("DeleteN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                            ' Item, unit and batch are read before the deletion because CurrentRow
                            ' points at a different row once this one is gone.
                            Dim ItemNos As String = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                            Dim UnitNos As String = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                            Dim BatchNos As String = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                            ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                            CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                            ' The linked offer and bundle lines go next, then totals, FillData and
                            ' unit sums are recomputed from what remains.
                            DeleteMulteRows(ItemNos, UnitNos, BatchNos)
                            SUMTotal()
                            FillData()
                            SumUnitItems()
                            DeleteROW = ""
                            Call ClearText()
                            CmbItemNo.Focus()
                        End If
                    Else
                        ' The line's values are copied in dependency order: item, unit, then
                        ' warehouse, so GetBatchNo can fill the batches for that warehouse before
                        ' the batch is selected.
                        TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                        CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                        ' The leave and selection handlers are called directly because setting
                        ' Text or SelectedValue in code does not raise those events.
                        CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                        CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                        GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                        CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                        TxtQtyFill.Text = DGVINVOICE.CurrentRow.Cells("QuantityFull").Value.ToString
                        TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
                        ' Price, tax and cost are rounded to four places, the tax percent to two.
                        TxtPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Price").Value.ToString), 4)
                        TxtTaxItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxDetails").Value.ToString), 4) '-------------------TaxDetails-----
                        TxtTaxPerItem.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TaxPerItem").Value.ToString), 2)
                        TxtCostPrice.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString), 4)
                        TxtTaxCode.Text = DGVINVOICE.CurrentRow.Cells("TaxCode").Value.ToString
                        TxtOfferNo.Text = DGVINVOICE.CurrentRow.Cells("OfferItem").Value.ToString
                        ' SerialNoR, NotesItemR and EmpID hold this line's extra data while it is
                        ' being edited.
                        SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString
                        NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString
                        EmpID = DGVINVOICE.CurrentRow.Cells("EmployeeID").Value.ToString
                        TxtQty.Focus()
                    End If
                End If
            End If
            ' The dialog and the grid share data through SerialNoR, NotesItemR and EmpID: they are
            ' set from the line, the dialog is shown modally, and whatever values they hold
            ' afterwards are written back to the line.
            If e.ColumnIndex = DGVINVOICE.Columns("BrSer").Index Then
                SerialNoR = DGVINVOICE.CurrentRow.Cells("SerialNo").Value.ToString
                NotesItemR = DGVINVOICE.CurrentRow.Cells("NotesItem").Value.ToString
                EmpID = DGVINVOICE.CurrentRow.Cells("EmployeeID").Value.ToString
                Dim F As New FrmInvoiceSerialNo
                ' The dialog is editable only while the form is in edit mode (BtnSave enabled);
                ' otherwise it opens read-only.
                If BtnSave.Enabled Then
                    F.DGVINVOICE.ReadOnly = False
                    F.TxtNote.ReadOnly = False
                    F.BtnSave.Enabled = True
                    F.CmbEmpName.Enabled = True
                    F.DGVINVOICE.AllowUserToAddRows = True
                Else
                    F.DGVINVOICE.ReadOnly = True
                    F.TxtNote.ReadOnly = True
                    F.BtnSave.Enabled = False
                    F.CmbEmpName.Enabled = False
                    F.DGVINVOICE.AllowUserToAddRows = False
                End If
                ' IID passes the line's item to the dialog.
                F.IID = DGVINVOICE.CurrentRow.Cells("ItemID").Value
                F.ShowDialog()
                DGVINVOICE.CurrentRow.Cells("SerialNo").Value = SerialNoR
                DGVINVOICE.CurrentRow.Cells("NotesItem").Value = NotesItemR
                DGVINVOICE.CurrentRow.Cells("EmployeeID").Value = EmpID
                Call ClearText()
                CmbItemNo.Focus()
                DeleteROW = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles CmbUnitName.SelectionChangeCommitted
    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, stops the grid from showing its default error
    ''' dialog for bad cell values.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' Maps F1 to F8 and Escape to the form's actions before any control sees them. Each mapped key
    ''' returns True even when its button is disabled, so the key is consumed either way, and all
    ''' other keys go to the base class.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Only the two message codes checked here are intercepted.
        If msg.Msg = 256 OrElse msg.Msg = 260 Then
            Select Case keyData

                Case Keys.F1

                    ShowCustomer()
                    Return True
                Case Keys.F2

                    If BtnNew.Enabled Then Call NEWRECORD()
                    Return True
                Case Keys.F3

                    If BtnEdit.Enabled Then Call BTNEDITRECORD()
                    Return True
                Case Keys.F4

                    If BtnPrint.Enabled = True Then Call BTNPRINTED()
                    Return True
                Case Keys.F5

                    If BtnSave.Enabled = True Then Call BTNSAVEANDUPDATERECORD()
                    Return True
                Case Keys.F6

                    If BtnUndo.Enabled Then Call BTNUNDORECORD()
                    Return True
                Case Keys.F7

                    If BtnFind.Enabled = True Then Call BTNFINDRECORD()
                    Return True
                Case Keys.F8

                    If BtnDelete.Enabled Then Call DELETERECORDmESSGE()
                    Return True
                Case Keys.Escape

                    ' Escape closes the form only while saving or exit is enabled.
                    If BtnSave.Enabled = True OrElse BtnExit.Enabled = True Then Call Me.Close()
                    Return True
            End Select
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' Sets browse mode: save and undo off, other actions on, and the grid filling the form with
    ''' headers. All text and combo boxes are disabled, and SetThisFormPermissions runs after the
    ''' blanket enabling so it can turn buttons back off.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnFind.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        BtnCashier.Enabled = True
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        Call EnableFalseTextBox(Me)
        Call BTNCONTRALTRUE()
        Call SetThisFormPermissions()
        TxtTime.Enabled = False
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        TxtTaxPerItem.Visible = False
        LblPerTax.Visible = False
        Call GetEnablRet()
    End Sub
    ''' <summary>
    ''' Locks the item, unit, warehouse, salesman, customer, cost center, type, price and tax
    ''' controls and hides the batch controls. Both modes end with this call, so these stay disabled
    ''' even in edit mode.
    ''' </summary>
    Public Sub GetEnablRet()
        CmbItemNo.Enabled = False
        CmbItemName.Enabled = False
        CmbUnitName.Enabled = False
        CmbWarehoseName.Enabled = False
        CmbNameSalesman.Enabled = False
        CmbNameCustomers.Enabled = False
        CmbCostCenter.Enabled = False

        CmbTypeInvoice.Enabled = False
        TxtPrice.Enabled = False
        TxtNetItems.Enabled = False
        TxtTaxItem.Enabled = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
    End Sub
    ''' <summary>
    ''' Sets edit mode: save and undo on, other actions off, the grid docked at the bottom without
    ''' headers, inputs enabled and navigation disabled.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnFind.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        BtnCashier.Enabled = False
        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False
        Call EnableTrueTextBox(Me)
        Call BTNCONTRALFALSE()
        ' Without code 760 the invoice number stays read-only, and the date control is enabled
        ' only with code 761.
        If ClsPer.HasPermission(PermissionString, 760) = False Then
            TxtInvoiceNo.ReadOnly = True
        End If
        CType(DTInvoice, Control).Enabled = ClsPer.HasPermission(PermissionString, 761)
        TxtTime.Enabled = False
        TxtTaxPerItem.ReadOnly = True
        ' A fixed salesman, cost center or cashier ID other than "0" is preselected and locked;
        ' with "0" the choice resets to 0, or to the first cashier. Preselection happens only when
        ' X is False, but locking happens either way.
        If SalesmanPosID <> "0" Then
            If X = False Then
                CmbNameSalesman.SelectedValue = SalesmanPosID
            End If

            CmbNameSalesman.Enabled = False
        Else
            If X = False Then CmbNameSalesman.SelectedValue = 0
        End If
        If CostCenterPosID <> "0" Then
            If X = False Then CmbCostCenter.SelectedValue = CostCenterPosID
            CmbCostCenter.Enabled = False
        Else
            If X = False Then CmbCostCenter.SelectedValue = 0

        End If
        If CashierPosID <> "0" Then
            If X = False Then
                CmbFund.SelectedValue = CashierPosID
            End If
            CmbFund.Enabled = False
        Else
            If X = False Then CmbFund.SelectedIndex = 0
        End If

        ' ClearText runs after the defaults are set, so the item entry fields start empty.
        Call ClearText()
        TxtTaxPerItem.Visible = False
        LblPerTax.Visible = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        Call GetEnablRet()
    End Sub
    ''' <summary>
    ''' Recurses into each child first, so text and combo boxes nested in panels or group boxes are
    ''' disabled too; other control types are left unchanged.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each c As Control In root.Controls
            EnableFalseTextBox(c)
            If TypeOf c Is TextBox Then
                CType(c, TextBox).Enabled = False
            End If
            If TypeOf c Is ComboBox Then
                CType(c, ComboBox).Enabled = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes the offer lines (OfferItem is the item, ItemSpID its batch) and bundle lines (ProductItem, UnitSpID and ItemSpID match) tied to a removed item.
    ''' Walks backward so a deletion does not shift the rows still to be visited.
    ''' </summary>
    Sub DeleteMulteRows(ByVal IteID As String, ByVal UniID As String, ByVal BatNo As String)
        ' Example: removing item "10" with unit "2" and batch "B1" drops lines whose OfferItem is
        ' "10" with ItemSpID "B1", and lines whose ProductItem is "10" with UnitSpID "2" and
        ' ItemSpID "B1". Convert.ToString lets null cells be compared without throwing.
        For a = DGVINVOICE.Rows.Count - 1 To 0 Step -1
            Dim R As DataGridViewRow = DGVINVOICE.Rows(a)
            If R.IsNewRow Then Continue For
            If (Convert.ToString(R.Cells("OfferItem").Value) = IteID And Convert.ToString(R.Cells("ItemSpID").Value) = BatNo) Or (Convert.ToString(R.Cells("ProductItem").Value) = IteID And Convert.ToString(R.Cells("UnitSpID").Value) = UniID And Convert.ToString(R.Cells("ItemSpID").Value) = BatNo) Then
                ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                CType(DGVINVOICE.Rows(a).DataBoundItem, DataRowView).Delete()
            End If
        Next
    End Sub
End Class
