' Saves a new item from the form's controls through the Insert_Items stored procedure, then runs
' the follow-up steps that copy its units to branches, set up stock rows and refresh navigation.
' SAVERECORD fills parameters by position, reads an optional image file named by OpenFileDialog1,
' and runs the follow-ups only when the procedure reports affected rows. EditQtyStock recomputes
' per-warehouse, per-batch balances from a query whose incoming and outgoing subqueries GetSum
' returns as SQL text. InsertUnitInBracnhes picks the target branches from a settings flag and
' rewrites each branch's UnitsItems rows from DataGridViewU. Option Compare Text makes string
' comparisons here ignore case, such as the "S" test and GetSum's "I"/"O" tests.
Option Compare Text

Imports System.Data.SqlClient
Imports System.IO
Imports Classes.ClsClasses


Partial Public Class FrmItems
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The outer Try catches failures to open the connection, in which case nothing is disposed.
    ''' The inner Try catches failures in building or running the command and in every follow-up
    ''' step, so one MsgBox reports the first error and the remaining steps are skipped.
    ''' </summary>
    Private Sub SAVERECORD()
        Try
            Dim MyConnection As New System.Data.SqlClient.SqlConnection
            MyConnection.ConnectionString = SqlConstring
            MyConnection.Open()
            Dim MyCommand As New System.Data.SqlClient.SqlCommand
            MyCommand.Connection = MyConnection

            MyCommand.CommandType = CommandType.StoredProcedure
            ' Any failure here is reported with a message and skips every remaining follow-up
            ' step. The inner Catch still lets the command and connection be released below.
            Try
                MyCommand.Parameters.Clear()
                MyCommand.CommandText = "Insert_Items"

                ' Values are assigned below by index, not by name, so the order of these Add calls
                ' fixes which index is which parameter. Adding a parameter in the middle shifts
                ' every later index; the trailing numbers mark the first indexes.
                MyCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input '0
                MyCommand.Parameters.Add("@MDCodeGroup", SqlDbType.Int).Direction = ParameterDirection.Input '1
                MyCommand.Parameters.Add("@MDCodeUnit", SqlDbType.Int).Direction = ParameterDirection.Input '2

                MyCommand.Parameters.Add("@ItemName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input '3

                MyCommand.Parameters.Add("@FactoryNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@OtherData", SqlDbType.NText).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@Barcode", SqlDbType.NText).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@Images", SqlDbType.Image).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@BarcodeValue", SqlDbType.Int).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@Location", SqlDbType.NText).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@RequestQuantity", SqlDbType.Float).Direction = ParameterDirection.Input


                MyCommand.Parameters.Add("@RequestPoint", SqlDbType.Float).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@ProfitSales", SqlDbType.Int).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@ShowItemNoBar", SqlDbType.Bit).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@ShowItemNameBar", SqlDbType.Bit).Direction = ParameterDirection.Input

                MyCommand.Parameters.Add("@NotIm", SqlDbType.Int).Direction = ParameterDirection.Input

                MyCommand.Parameters.Add("@MDCodeGroup1", SqlDbType.Int).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@MDCodeGroup2", SqlDbType.Int).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@MDCodeGroup3", SqlDbType.Int).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@MDCodeGroup4", SqlDbType.Int).Direction = ParameterDirection.Input

                MyCommand.Parameters.Add("@TypeItems", SqlDbType.Int).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@StatsItems", SqlDbType.Int).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@AmountVan", SqlDbType.Money).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@StatsTax", SqlDbType.Int).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@ItemNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@MDCodeGroup5", SqlDbType.Int).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@IteWeight", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@ProviderID", SqlDbType.Int).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@StatusSerialNo", SqlDbType.Bit).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@FavoritesItems", SqlDbType.Bit).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                MyCommand.Parameters.Add("@ReasonCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                ' Index 0 is the item key, which is also used to match rows in EditQtyStock and
                ' InsertUnitInBracnhes.
                MyCommand.Parameters(0).Value = TxtItemNo.Text
                MyCommand.Parameters(1).Value = CmbGruopName.SelectedValue
                MyCommand.Parameters(2).Value = CmbUnitName.SelectedValue

                MyCommand.Parameters(3).Value = TxtItemNameArb.Text
                MyCommand.Parameters(4).Value = TxtManufactureNo.Text
                ' Index 5 is @OtherData and takes TxtExtraDate, and index 6 is @Barcode and takes
                ' txtEncoded, so these control names do not match the parameter names.
                MyCommand.Parameters(5).Value = TxtExtraDate.Text
                MyCommand.Parameters(6).Value = txtEncoded.Text

                ' @Images receives the whole file only when FileName is neither empty nor "-1"; in
                ' both of those cases it receives DBNull.
                If Not OpenFileDialog1.FileName = "" Then
                    If Not OpenFileDialog1.FileName = "-1" Then
                        Dim paths As String = OpenFileDialog1.FileName

                        Using fs As New FileStream(paths, FileMode.Open, FileAccess.Read)
                            Using br As New BinaryReader(fs)
                                ' VB array bounds are upper indexes, so a 1,024-byte file gives an
                                ' upper bound of 1,023 and 1,024 elements, and a 0-byte file gives
                                ' bound -1, an empty array.
                                Dim imgbin(fs.Length - 1) As Byte
                                br.Read(imgbin, 0, fs.Length)

                                MyCommand.Parameters(7).Value = imgbin
                            End Using
                        End Using
                    Else
                        MyCommand.Parameters(7).Value = DBNull.Value
                    End If
                Else
                    MyCommand.Parameters(7).Value = DBNull.Value
                End If

                ' @BarcodeValue is always 19, and @RequestQuantity and @RequestPoint are always 0,
                ' whatever the form shows.
                MyCommand.Parameters(8).Value = 19
                MyCommand.Parameters(9).Value = TxtLocation.Text
                MyCommand.Parameters(10).Value = 0
                MyCommand.Parameters(11).Value = 0

                ' Val reads the leading number and ignores the rest, so "12abc" sends 12 and empty
                ' text sends 0. The two Show flags that follow are always True.
                MyCommand.Parameters(12).Value = Val(TxtProfit.Text)
                MyCommand.Parameters(13).Value = True
                MyCommand.Parameters(14).Value = True

                ' @NotIm depends only on whether FileName is empty, so "-1" yields 0 here even
                ' though @Images was sent as DBNull.
                If Not OpenFileDialog1.FileName = "" Then
                    MyCommand.Parameters(15).Value = 0
                Else
                    MyCommand.Parameters(15).Value = 1
                End If

                ' Index 16 is @MDCodeGroup1 from CmbCompany and index 17 is @MDCodeGroup2 from
                ' CmbGruopNameS; @MDCodeGroup3 and @MDCodeGroup4 are always 0.
                MyCommand.Parameters(16).Value = CmbCompany.SelectedValue
                MyCommand.Parameters(17).Value = CmbGruopNameS.SelectedValue
                MyCommand.Parameters(18).Value = 0
                MyCommand.Parameters(19).Value = 0

                ' SelectedIndex stores the list position, not a value, so reordering the items of
                ' CmbType or CmbStats changes the stored codes. No selection sends -1.
                ' EditQtyStock relies on type positions 1 and 6.
                MyCommand.Parameters(20).Value = CmbType.SelectedIndex
                MyCommand.Parameters(21).Value = CmbStats.SelectedIndex
                MyCommand.Parameters(22).Value = Val(TxtTaxAmount.Text)


                ' @StatsTax is 1 only for tax code "S", or "s" under Option Compare Text. Every
                ' other code, including no selection, gives 0.
                If CmbCategoriesVat.SelectedValue = "S" Then
                    MyCommand.Parameters(23).Value = 1
                Else
                    MyCommand.Parameters(23).Value = 0
                End If
                MyCommand.Parameters(24).Value = TxtItemNameEng.Text
                MyCommand.Parameters(25).Value = CmbModeName.SelectedValue
                MyCommand.Parameters(26).Value = TxtWeight.Text
                ' @ProviderID is always sent as 0.
                MyCommand.Parameters(27).Value = 0 '-- ProviderID

                ' Only the first entry of CmbNotes turns serial numbers on; every other position,
                ' and no selection (-1), turns them off.
                If CmbNotes.SelectedIndex = 0 Then
                    MyCommand.Parameters(28).Value = True '-- StatusSerialNo
                Else
                    MyCommand.Parameters(28).Value = False
                End If

                MyCommand.Parameters(29).Value = ChFav.Checked
                MyCommand.Parameters(30).Value = CmbCategoriesVat.SelectedValue '-- TaxCode
                MyCommand.Parameters(31).Value = CmbTaxExempReason.SelectedValue '-- ReasonCode

                ' intResult is the affected-row count reported by the procedure. If the procedure
                ' sets NOCOUNT ON, ExecuteNonQuery returns -1 and none of the follow-ups below
                ' run.
                Dim intResult = MyCommand.ExecuteNonQuery()

                ' This runs whenever the procedure call did not throw, even when it reported no
                ' affected rows.
                Clsmain.SaveAllTransfer("إضافة صنف", 5, 0, TxtItemNo.Text, 0)
                ' The order matters: units are written to branches before the quantity rows are
                ' inserted, and FileName is cleared before the next save. A later save therefore
                ' sends no image unless a file is chosen again. EditQtyStock runs after the
                ' quantity inserts so that it has Quantity rows to update. ReadOnly locks the key
                ' once the row exists.
                If intResult > 0 Then
                    BtnNew.Focus()
                    TxtItemNo.ReadOnly = True
                    InsertUnitInBracnhes()
                    InsertItemWareQuantity()
                    InsertItemWareQuantityBranches()
                    BTNENABLEDTRUE()
                    OpenFileDialog1.FileName = ""
                    EditQtyStock()
                    Clsmain.FILLCOMBOBOXORDERUSER4("Items", "ItemID", "ID", LisNo, TxtItemNo.Text, PermissionString)
                    BTNLASTRECORD()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            MyCommand.Dispose()
            MyConnection.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Items whose CmbType position is 1 or 6 get the single-argument UpdateBalanceQty call. Other
    ''' items get one five-argument call per Quantity row of this item and branch, with Diff =
    ''' QuantityIn + incoming - outgoing. For example, QuantityIn 10, incoming 5 and outgoing 3 pass
    ''' 12.
    ''' </summary>
    Public Function EditQtyStock()
        Try
            If CmbType.SelectedIndex = 1 Or CmbType.SelectedIndex = 6 Then
                Clsmain.UpdateBalanceQty(TxtItemNo.Text)
            Else
                Dim ds As New System.Data.DataSet
                ds.Clear()
                ' Each term is rounded to 3 decimals and wrapped in isnull, so Diff is never NULL.
                ' The subquery on Items excludes types 1 and 6, mirroring the branch above.
                ' BranchID and FinancialID are inserted as text, while ItemID is a parameter.
                Dim Ad As New SqlClient.SqlDataAdapter("Select WareHouseID,ItemID ,BatchNo,isnull(Round(QuantityAv,3),0) As QtyAv,isnull(Round(QuantityIn,3),0)+isnull(Round( " & GetSum("I") & ",3),0)-isnull(Round( " & GetSum("O") & ",3),0)  as Diff from Quantity Where ItemID in (Select ItemID from Items where TypeItems not in (1,6))  and BranchID=" & BranchID & " and ItemID=@ItemID" & " ", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
                Dim cmd As SqlCommandBuilder
                cmd = New SqlCommandBuilder(Ad)
                ds.Clear()
                Ad.Fill(ds, "OP")
                Dim Ee As Integer
                ' FillGridWaBranch runs once after each row's update, so N rows refresh the grid N
                ' times. An item with no Quantity rows in this branch gets no update and no
                ' refresh.
                For Ee = 0 To ds.Tables("OP").Rows.Count - 1
                    Clsmain.UpdateBalanceQty(Val(ds.Tables("OP").Rows(Ee)("Diff").ToString), ds.Tables("OP").Rows(Ee)("WareHouseID").ToString, ds.Tables("OP").Rows(Ee)("ItemID").ToString, ds.Tables("OP").Rows(Ee)("BatchNo").ToString, BranchID)
                    FillGridWaBranch()
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns SQL text correlated to the outer query's Quantity table, through Quantity.ItemID,
    ''' WarehouseID, BatchNo and BranchID. It is valid only inside a query FROM Quantity. Only "I"
    ''' and "O" return text; any other value returns Nothing.
    ''' </summary>
    Public Function GetSum(ByVal NoR As String)
        ' Incoming stock is (Quantity + QuantityBouns) * QuantityFull over the listed FrmValue
        ' forms. Form 25 counts only non-product lines, form 30 only offer lines, and forms 26 and
        ' 28 only product lines. Form 7 lines add QuantityBouns - Quantity when that difference is
        ' zero or more, without QuantityFull. For example, Quantity 2 and QuantityBouns 5 add 3.
        If NoR = "I" Then
            Return "(Select isnull(SUM((Quantity+QuantityBouns)*QuantityFull),0) from  AllInvoicesDetails " &
                    "where AllInvoicesDetails.ItemID=Quantity.ItemID and  AllInvoicesDetails.WarehouseID=Quantity.WarehouseID and " &
                    "AllInvoicesDetails.WarehouseID<>0 and  AllInvoicesDetails.BatchNo=Quantity.BatchNo and  AllInvoicesDetails.InvoiceCode in " &
                    "(Select  InvoiceCode from AllInvoices where BranchID=Quantity.BranchID and FinancialID=" & FinancialID & " and  FrmValue in (1,3,6,10,12,24,25,26,28,30) and (FrmValue<>25 OR isnull(AllInvoicesDetails.ProductItem,0)='0')  and (FrmValue<>30 OR isnull(AllInvoicesDetails.OfferItem,0)<>'0') and (FrmValue<>26 OR isnull(AllInvoicesDetails.ProductItem,0)<>'0') and (FrmValue<>28 OR isnull(AllInvoicesDetails.ProductItem,0)<>'0')))" &
                                        "+(Select isnull(SUM(QuantityBouns-Quantity),0) from  AllInvoicesDetails " &
                    "where (QuantityBouns-Quantity)>=0 and AllInvoicesDetails.ItemID=Quantity.ItemID and  AllInvoicesDetails.WarehouseID=Quantity.WarehouseID and " &
                    "AllInvoicesDetails.WarehouseID<>0 and  AllInvoicesDetails.BatchNo=Quantity.BatchNo and  AllInvoicesDetails.InvoiceCode in " &
                    "(Select  InvoiceCode from AllInvoices where BranchID=Quantity.BranchID and FinancialID=" & FinancialID & " and  FrmValue =7))"
        End If
        ' Outgoing stock mirrors incoming. Form 25 counts only product lines and forms 26 and 28
        ' only non-product lines, so each line of those forms falls on exactly one side. Form 31
        ' counts offer lines and form 23 product lines. Form 7 lines with QuantityBouns < Quantity
        ' add Quantity - QuantityBouns; for example, 5 and 2 add 3. Each form 7 line therefore
        ' counts on one side only.
        If NoR = "O" Then
            Return "(Select isnull(SUM((Quantity+QuantityBouns)*QuantityFull),0) from  AllInvoicesDetails " &
                    "where AllInvoicesDetails.ItemID=Quantity.ItemID and  AllInvoicesDetails.WarehouseID=Quantity.WarehouseID and " &
                     "AllInvoicesDetails.WarehouseID<>0 and  AllInvoicesDetails.BatchNo=Quantity.BatchNo and  AllInvoicesDetails.InvoiceCode in " &
                      "(Select  InvoiceCode from AllInvoices where BranchID=Quantity.BranchID  and FinancialID=" & FinancialID & " and  FrmValue in (2,4,5,9,13,23,25,26,28,31) and (FrmValue<>25 OR isnull(AllInvoicesDetails.ProductItem,0)<>'0') and (FrmValue<>31 OR isnull(AllInvoicesDetails.OfferItem,0)<>'0') and (FrmValue<>26 OR isnull(AllInvoicesDetails.ProductItem,0)='0') and (FrmValue<>28 OR isnull(AllInvoicesDetails.ProductItem,0)='0')  and (FrmValue<>23 OR isnull(AllInvoicesDetails.ProductItem,0)<>'0')))" &
                                        "+(Select isnull(SUM(Quantity-QuantityBouns),0) from  AllInvoicesDetails " &
                    "where (QuantityBouns-Quantity)<0 and AllInvoicesDetails.ItemID=Quantity.ItemID and  AllInvoicesDetails.WarehouseID=Quantity.WarehouseID and " &
                                   "AllInvoicesDetails.WarehouseID<>0 and  AllInvoicesDetails.BatchNo=Quantity.BatchNo and  AllInvoicesDetails.InvoiceCode in " &
                               "(Select  InvoiceCode from AllInvoices where BranchID=Quantity.BranchID  and FinancialID=" & FinancialID & " and  FrmValue =7))"
        End If
    End Function
    ''' <summary>
    ''' When X is not True, the AddWarehouseAuto setting decides; otherwise UpdateWarehouseAuto
    ''' does. A set flag targets every BWType=0 row, and an unset flag targets only the row whose
    ''' BWCode equals BranchID. The result fills the shared fields AdBR, cmdBR and TbBR.
    ''' </summary>
    Public Function InsertUnitInBracnhes()
        If Not X = True Then
            If Clsmain.GetEnter2("SettingSystem", "AddWarehouseAuto") = True Then
                AdBR = New System.Data.SqlClient.SqlDataAdapter("Select * from BranchsAndWarehouse where BWType=0", SqlConstring)
            Else
                AdBR = New System.Data.SqlClient.SqlDataAdapter("Select * from BranchsAndWarehouse where BWType=0" & " and BWCode=" & BranchID & "" & "", SqlConstring)
            End If
        Else
            If Clsmain.GetEnter2("SettingSystem", "UpdateWarehouseAuto") = True Then
                AdBR = New System.Data.SqlClient.SqlDataAdapter("Select * from BranchsAndWarehouse where BWType=0", SqlConstring)
            Else
                AdBR = New System.Data.SqlClient.SqlDataAdapter("Select * from BranchsAndWarehouse where BWType=0" & " and BWCode=" & BranchID & "" & "", SqlConstring)
            End If
        End If
        cmdBR = New SqlCommandBuilder(AdBR)
        ' Clearing TbBR first stops rows from a previous call from being processed again.
        TbBR.Clear()
        AdBR.Fill(TbBR)
        Dim MyConnection As SqlClient.SqlConnection
        Dim MyCommand As SqlClient.SqlCommand
        MyConnection = New SqlClient.SqlConnection
        MyConnection.ConnectionString = SqlConstring
        ' The connection opens outside the Try, so a failure to open it, or a failure in Fill
        ' above, reaches the caller. In SAVERECORD that means the inner MsgBox.
        MyConnection.Open()
        MyCommand = New SqlClient.SqlCommand
        MyCommand.Connection = MyConnection
        MyCommand.CommandType = CommandType.Text
        Dim intResult As Integer
        Dim i As Integer
        ' Any error in a branch's DELETE ends the loop over the remaining branches. The empty
        ' Catch hides the error, and control still reaches the disposal at the end.
        Try
            For i = 0 To TbBR.Rows.Count - 1
                MyCommand.Parameters.Clear()

                ' Deleting this item's units for the branch first makes the grid rows, plus the
                ' default unit below, the full set for that branch. Saving again replaces the rows
                ' instead of duplicating them.
                MyCommand.CommandText = "DELETE FROM [UnitsItems]  " & " WHERE [ItemID]=@ItemID" & " and BranchID=" & TbBR.Rows(i)("BWCode").ToString() & " "
                MyCommand.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
                intResult = MyCommand.ExecuteNonQuery()
                For Each row As DataGridViewRow In DataGridViewU.Rows
                    ' The grid's placeholder new row is skipped. A cell whose Value is Nothing
                    ' throws on ToString, and the empty Catch then drops only that row. Numeric
                    ' cells go through Val, so empty or non-numeric text is stored as 0.
                    If Not row.IsNewRow Then
                        Try
                        MyCommand.Parameters.Clear()
                        MyCommand.CommandText = "Insert into [UnitsItems]  ([ItemID] ,[UnitID],[Qty],[UnitSalesPrice],[UnitMinSalesPrice],[UnitWholePrice],[UnitBarcode],[UnitPriceCost],[UnitPriceAverage],[UnitPriceCostOpen],[BranchID],[UnitDefaut]) VALUES (" &
                                           "@ItemID,@UnitID" &
                                           "," & Val(row.Cells("Qty").Value.ToString) & "," & Val(row.Cells("UnitSalesPrice").Value.ToString) & "," & Val(row.Cells("UnitMinSalesPrice").Value.ToString) &
                                           "," & Val(row.Cells("UnitWholePrice").Value.ToString) & ",@UnitBarcode," &
                                           Val(row.Cells("UnitPriceCost").Value.ToString) & "," & Val(row.Cells("UnitPriceAverage").Value.ToString) & "," & Val(row.Cells("UnitPriceCostOpen").Value.ToString) & "," &
                                           TbBR.Rows(i)("BWCode").ToString & ",@UnitDefaut) "
                        MyCommand.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
                        MyCommand.Parameters.AddWithValue("@UnitID", row.Cells("UnitID").Value.ToString)
                        MyCommand.Parameters.AddWithValue("@UnitBarcode", row.Cells("UnitBarcode").Value.ToString)
                        ' UnitDefaut is sent as the cell's text, for example "True" or "False".
                        MyCommand.Parameters.AddWithValue("@UnitDefaut", row.Cells("UnitDefaut").Value.ToString)
                        intResult = MyCommand.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                    End If
                Next
                ' Adds the CmbUnitName unit with Qty 1, zero prices, an empty barcode and
                ' UnitDefaut 'True'; the key of UnitsItems refuses it when the grid already listed that unit.
                Try
                    MyCommand.Parameters.Clear()
                    MyCommand.CommandText = "Insert into [UnitsItems]  ([ItemID] ,[UnitID],[Qty],[UnitSalesPrice],[UnitMinSalesPrice],[UnitWholePrice],[UnitBarcode],[UnitPriceCost],[UnitPriceAverage],[UnitPriceCostOpen],[BranchID],[UnitDefaut]) VALUES (" &
                                        "@ItemID,@UnitID" &
                                        ",1,0,0,0,'',0,0,0," &
                                        TbBR.Rows(i)("BWCode").ToString & ",'True') "
                    MyCommand.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
                    MyCommand.Parameters.AddWithValue("@UnitID", CmbUnitName.SelectedValue)
                    intResult = MyCommand.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
        ' The command and connection are released once all branches are done or after a swallowed
        ' error.
        MyCommand.Dispose()
        MyConnection.Close()
    End Function

End Class
