' Lets the user choose item rows for a special-offer form and hands them back through TbAddItems,
' or hands back a chosen InvoiceCode and branch through InID and BrID. On load, Ty (0, 1 or 2)
' decides which quantity, bonus, price and discount boxes are editable, and FillComboBoxes loads
' the filter lists. F7 or BtnShow runs FillGridSearch, which acts on the selected tab: tab 0
' queries ViewIndexOfItems with the chosen filters, tab 1 keeps the invoice clicked in
' DataGridView1, and tab 2 prices the rows that ReadCsvToTable read from a CSV file. Escape and
' BtnExit empty TbAddItems before closing, so no rows are handed back through it.
Imports System.Data.SqlClient
Imports Classes
Imports System.IO

Public Class FrmItemsSpecialOffers
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Backs DataGridView1 with the invoice list from FillGridSpiecial and is cleared and refilled
    ''' on each branch change.
    ''' </summary>
    Dim Tb As New DataTable
    ''' <summary>
    ''' Shared by FillGridSearch and FillGridSpiecial, and replaced by a new adapter on each query.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Holds the CSV rows as untrimmed-then-trimmed strings in four columns (ItemID, Quantity,
    ''' QuantityBouns, DiscountRate). ReadCsvToTable fills it, and FillGridSearch,
    ''' FillTbAddItemsFromExcel and UpdateImportCount read it.
    ''' </summary>
    Dim TbExcelData As New DataTable
    ''' <summary>
    ''' Set by DataGridView1_CellClick and reset to empty by CmbBranchName_SelectionChangeCommitted,
    ''' together with InID.
    ''' </summary>
    Public BrID As String = ""
    Public InID As String = ""
    ''' <summary>
    ''' Compared as a number with 0, 1 and 2 in Load, ValidationsData, FillGridSearch and the
    ''' Enter-key handlers, and read through Val in FillTbAddItemsFromExcel.
    ''' </summary>
    Public Ty As String = ""
    Public TyDi As String = "0"
    Private Sub FrmItemsSpecialOffers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Arabic keeps the designer layout, and English mirrors the controls on the tab pages
        ' through flipflop.
        If currentLanguage = "ar-Sa" Then
        ElseIf currentLanguage = "en-Us" Then
            flipflop()
        End If
        FillComboBoxes()
        ' First entries mean no type filter, no status filter and ordering by ItemID in
        ' FillGridSearch.
        CmbType.SelectedIndex = 0
        CmbStats.SelectedIndex = 0
        CmbOrder.SelectedIndex = 0
        ' Ty 0 fixes the quantity at 1 with bonus 0 and locks price and CmbTypeFree, so the only
        ' amount box this block leaves alone is TxtDiscount.
        If Ty = 0 Then
            TxtQty.Text = 1
            TxtQtyBouns.Text = 0
            TxtQty.Enabled = False
            TxtQtyBouns.Enabled = False
            TxtPrice.Enabled = False
            CmbTypeFree.Enabled = False
            CmbTypeFree.SelectedIndex = 0
        ElseIf Ty = 1 Then
            TxtQty.Enabled = True
            TxtQtyBouns.Enabled = True
            TxtPrice.Enabled = False
            CmbTypeFree.Enabled = True
            CmbTypeFree.SelectedIndex = 1
            TxtQtyBouns.Text = 0
        ElseIf Ty = 2 Then
            TxtQty.Enabled = False
            TxtQtyBouns.Enabled = False
            TxtDiscount.Enabled = False
            TxtPrice.Enabled = False
            CmbTypeFree.Enabled = False
            CmbTypeFree.SelectedIndex = 0
            TxtQtyBouns.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Loads each filter list and then sets it to value 0, which FillGridSearch reads as no filter.
    ''' MainData is filtered by MFrmValue: 2 for CmbGroups, 6 for CmbCompany, 17 for CmbClass, 15
    ''' for CmbModelName and 1 for CmbUnit. Branches come from BWType 0, and warehouses come from
    ''' those related to the global BranchID.
    ''' </summary>
    Sub FillComboBoxes()

        Dim Str As String
        Dim Db As New DataSet
        Str = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=2"
        Clsmain.filldataset(CmbGroups, Db, Str, "1")
        CmbGroups.SelectedValue = 0

        Dim dbComp As New DataSet
        Str = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=6"
        Clsmain.filldataset(CmbCompany, dbComp, Str, "1")

        CmbCompany.SelectedValue = 0


        Dim Db1 As New DataSet
        Str = "SELECT BWCode,BWBrWaName,BWBrWaNameEng FROM BranchsAndWarehouse where BWType=0"
        Clsmain.filldataset(CmbBranchName, Db1, Str, "4")
        CmbBranchName.SelectedValue = 0

        Dim dbClass As New DataSet
        Str = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=17"
        Clsmain.filldataset(CmbClass, Db, Str, "1")
        CmbClass.SelectedValue = 0

        Dim dbModel As New DataSet
        Str = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=15"
        Clsmain.filldataset(CmbModelName, Db, Str, "1")
        CmbModelName.SelectedValue = 0

        Dim DbUnit As New DataSet
        Str = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=1"
        Clsmain.filldataset(CmbUnit, DbUnit, Str, "1")
        CmbUnit.SelectedValue = 0

        Dim DbWareHouse As New DataSet
        Str = "SELECT WarehouseID,BWBrWaName,BWBrWaNameEng FROM ViewWarwHouseRelted where BranchID=" & BranchID & " "
        Clsmain.filldataset(CmbWarehouse, DbWareHouse, Str, "1")
        CmbWarehouse.SelectedValue = 0
        ' A WarehousePosID other than "0" forces and locks the warehouse, so every catalogue
        ' search and import uses that warehouse.
        If WarehousePosID <> "0" Then
            CmbWarehouse.SelectedValue = WarehousePosID
            CmbWarehouse.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Mirrors each control on every TabPage one level below the form with new Left = page width -
    ''' (Left + Width). For example, on a 600-wide page a control at Left 20 with Width 100 moves to
    ''' Left 480. Controls that are not on a tab page keep their place.
    ''' </summary>
    Sub flipflop()
        For Each ct As Control In Me.Controls
            For Each tabPag As Control In ct.Controls
                If TypeOf (tabPag) Is TabPage Then


                    For Each ctc As Control In tabPag.Controls
                        With ctc
                            .Location = New Point(Val(tabPag.Width - (ctc.Left + ctc.Width)), ctc.Top)
                        End With
                    Next


                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Renumbers column S from 1 on every add and skips the new-row placeholder, so numbers stay
    ''' consecutive after a refill. Errors, such as a grid without an S column, are swallowed.
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Try
            Dim StrNo As Integer = 1
            For Each r As DataGridViewRow In DataGridView1.Rows
                If Not r.IsNewRow Then
                    r.Cells("S").Value = StrNo
                    StrNo += 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Quantity must be above 0 and must not be below the bonus. Val reads up to the first
    ''' character that is not numeric, so an empty box counts as 0. The price check runs only for Ty
    ''' 1 or 2 while TxtPrice is enabled.
    ''' </summary>
    Function ValidationsData() As Boolean
        ValidationsData = True
        If Val(TxtQty.Text) > 0 Then

            ' For example, quantity 3 with bonus 5 is rejected, while 5 with 5 passes.
            If Val(TxtQty.Text) < Val(TxtQtyBouns.Text) Then
                MessageBox.Show(Me.Clsmain.GetMsg("FreeQty"), Clsmain.GetMsg("HeaderRepN"))
                TxtQty.Focus()
                ValidationsData = False
                Exit Function
            End If
        Else
            MessageBox.Show(Me.Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQty.Focus()
            ValidationsData = False
            Exit Function
        End If

        If Ty = 1 Or Ty = 2 Then
            If TxtPrice.Enabled Then
                If Val(TxtPrice.Text) <= 0 Then
                    MessageBox.Show(Me.Clsmain.GetMsg("SelectPrice"), Clsmain.GetMsg("HeaderRepN"))
                    TxtPrice.Focus()
                    ValidationsData = False
                    Exit Function
                End If
            End If
        End If

    End Function
    ''' <summary>
    ''' Behaviour depends on the tab. Tab 0 loads catalogue items into TbAddItems. Tab 1 only closes
    ''' and leaves the choice in InID and BrID. Tab 2 loads the imported rows. Exceptions are
    ''' shown and the form stays open.
    ''' </summary>
    Private Sub FillGridSearch()
        Try
            ' Collects " And ..." clauses that follow the BranchID condition, then the ORDER BY.
            Dim Str As String = ""

            If TabControl1.SelectedIndex = 0 Then
                If ValidationsData() = True Then

                    ' Value "0" means all groups. Otherwise the string from LoadTreeGroup is
                    ' placed inside IN (...), with last argument 2 here and 6 for companies.
                    If CmbGroups.SelectedValue = "0" Then
                    Else
                        Dim strAcc As String = Clsmain.LoadTreeGroup(CmbGroups.SelectedValue, "", 2)

                        Str = Str & " And MDCodeGroup  in (" & strAcc & ") "
                    End If
                    If CmbCompany.SelectedValue = "0" Then
                    Else
                        Dim comp As String = Clsmain.LoadTreeGroup(CmbCompany.SelectedValue, "", 6)
                        Str = Str & " And MDCodeGroup1  in (" & comp & ") "
                    End If
                    ' Index 0 means any type, and index n filters TypeItems = n - 1; for example,
                    ' index 2 gives TypeItems=1.
                    If CmbType.SelectedIndex = 0 Then


                    Else
                        Str = Str & "  And TypeItems=" & CmbType.SelectedIndex - 1 & ""
                    End If
                    If CmbWarehouse.SelectedValue = 0 Then
                    Else
                        Str = Str & "  And WareHouseID=" & CmbWarehouse.SelectedValue & ""
                    End If
                    If CmbClass.SelectedValue = 0 Then
                    Else
                        Str = Str & "  And MDCodeGroup2=" & CmbClass.SelectedValue & ""
                    End If
                    If CmbModelName.SelectedValue = 0 Then
                    Else
                        Str = Str & "  And MDCodeGroup5=" & CmbModelName.SelectedValue & ""
                    End If
                    ' Index 0 adds no status condition, index 1 keeps StatsItems 0 and index 2
                    ' keeps StatsItems 1.
                    If CmbStats.SelectedIndex = 1 Then
                        Str &= "  And StatsItems = 0"
                    ElseIf CmbStats.SelectedIndex = 2 Then
                        Str &= "  And StatsItems = 1"
                    End If
                    If CmbUnit.SelectedValue = 0 Then
                    Else
                        Str = Str & "  And UnitID=" & CmbUnit.SelectedValue & ""
                    End If

                    ' Index 0 sorts by ItemID, and any other index sorts by the name column of the
                    ' current language. A language code other than the two adds no ORDER BY.
                    If CmbOrder.SelectedIndex = 0 Then
                        Str &= " Order By ItemID"
                    Else
                        If currentLanguage = "ar-Sa" Then
                            Str &= " Order By ItemName"
                        ElseIf currentLanguage = "en-Us" Then
                            Str &= " Order By ItemNameEng"
                        End If
                    End If
                    ' The fixed-price case (Ty 2, or Ty 1 with CmbTypeFree index 0) gives every
                    ' row TxtPrice as both price and net, with no discount. Otherwise price is
                    ' PriceSales less the percentage; for example, PriceSales 50 with discount 10
                    ' gives DiscountDetails 10*50*0.01 = 5 and NetDetails 45.
                    If Ty = 2 Or (Ty = 1 And CmbTypeFree.SelectedIndex = 0) Then

                        ' The typed quantity and bonus are repeated as literal values on every
                        ' returned row, and TotalDetails is left at 0.
                        Ad = New SqlDataAdapter("Select 0 as ID,0 as InvoiceCode,ItemID,ItemName,UnitID,WareHouseID," & Val(TxtQty.Text) & " as Quantity," & Val(TxtQtyBouns.Text) & " as QuantityBouns,1 as QuantityFull," & Val(TxtPrice.Text) & " as price,0 as TotalDetails ,0 as DiscountDetails," & Val(TxtPrice.Text) & "  as NetDetails,  PriceAverage as CostPrice,PriceAverage as OtherPrice, BatchNo from dbo.ViewIndexOfItems where  BranchID=" & BranchID & "  " & Str & "", SqlConstring)
                    Else

                        Ad = New SqlDataAdapter("Select 0 as ID,0 as InvoiceCode,ItemID,ItemName,UnitID,WareHouseID," & Val(TxtQty.Text) & " as Quantity," & Val(TxtQtyBouns.Text) & " as QuantityBouns,1 as QuantityFull,isnull(PriceSales,0) as price,0 as TotalDetails ,(" & Val(TxtDiscount.Text) & "*PriceSales)*(0.01)  as DiscountDetails,isnull(PriceSales,0)-(" & Val(TxtDiscount.Text) & "*PriceSales)*(0.01)   as NetDetails,  PriceAverage as CostPrice,PriceAverage as OtherPrice, BatchNo from dbo.ViewIndexOfItems where  BranchID=" & BranchID & "  " & Str & "", SqlConstring)
                    End If

                    cmd = New SqlCommandBuilder(Ad)
                    ' Clearing first makes the search result replace any earlier selection rather
                    ' than add to it.
                    TbAddItems.Clear()
                    Ad.Fill(TbAddItems)

                    ' Closing right after the fill hands the rows back through TbAddItems.
                    Me.Close()
                Else
                    Exit Sub
                End If
            ElseIf TabControl1.SelectedIndex = 1 Then
                Me.Close()
                Exit Sub
            ElseIf TabControl1.SelectedIndex = 2 Then
                ' If the imported table has no rows, the AddFileN message is shown and the form
                ' stays open.
                If TbExcelData IsNot Nothing AndAlso TbExcelData.Rows.Count > 0 Then
                    FillTbAddItemsFromExcel()
                    Me.Close()
                Else
                    MessageBox.Show(Me.Clsmain.GetMsg("AddFileN"), Clsmain.GetMsg("HeaderRepN"))
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

    End Sub
    ''' <summary>
    ''' Lists the AllInvoices rows of the global FinancialID with FrmValue 21, narrowed to the
    ''' chosen branch unless its value is "0". Binding Tb to DataGridView1 raises RowsAdded, which
    ''' numbers the rows.
    ''' </summary>
    Private Sub FillGridSpiecial()
        Try
            Dim Str As String
            Str = ""
            If CmbBranchName.SelectedValue = "0" Then
            Else
                Str = Str & "  And BranchID=" & CmbBranchName.SelectedValue & ""
            End If

            Ad = New SqlDataAdapter("Select InvoiceCode,InvoiceID,DateGr,DateEnd from AllInvoices where  FinancialID=" & FinancialID & " and FrmValue=21 " & Str & "", SqlConstring)
            cmd = New SqlCommandBuilder(Ad)
            Tb.Clear()
            Ad.Fill(Tb)
            DataGridView1.DataSource = Tb
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    Private Sub ReadCsvToTable(ByVal filePath As String)
        ' The table is emptied first so a new file replaces the last one. A read error is
        ' shown and leaves the rows read so far.
        TbExcelData.Clear()
        TbExcelData.Columns.Clear()

        Try
            Dim lines As String() = File.ReadAllLines(filePath, System.Text.Encoding.UTF8)

            ' An empty or header-only file leaves TbExcelData with no columns and no rows, so the
            ' import count shows 0.
            If lines.Length < 2 Then Return ' No headers or data

            ' تحديد الفاصل (Delimiter) - هل هو فاصلة أم فاصلة منقوطة؟
            Dim delimiter As Char = ";"c ' الفاصلة الافتراضية
            ' The header line picks the delimiter for the whole file: semicolon unless the header
            ' has a comma and no semicolon. For example, "ItemID,Qty,Bonus,Disc" gives comma, and
            ' "A;B,C" stays semicolon.
            If lines(0).Contains(",") AndAlso Not lines(0).Contains(";") Then
                delimiter = ","c ' إذا كان هناك فاصلة وليس هناك فاصلة منقوطة
            End If

            ' قراءة الأعمدة (العناوين)
            Dim headers As String() = lines(0).Split(delimiter)

            ' Fields are taken by position, not by header text: field 0 is ItemID, 1 is Quantity,
            ' 2 is QuantityBouns and 3 is DiscountRate.
            TbExcelData.Columns.Add("ItemID", GetType(String))
            TbExcelData.Columns.Add("Quantity", GetType(String))
            TbExcelData.Columns.Add("QuantityBouns", GetType(String))
            TbExcelData.Columns.Add("DiscountRate", GetType(String))


            ' قراءة البيانات
            For i As Integer = 1 To lines.Length - 1
                Dim line As String = lines(i)
                If String.IsNullOrWhiteSpace(line) Then Continue For ' تجاهل الأسطر الفارغة

                Dim values As String() = line.Split(delimiter)
                ' For example, "1001;2;0" is skipped and "1001;2;0;5" is kept. Any fields after
                ' the fourth are ignored.
                If values.Length < 4 Then Continue For ' تجاهل الأسطر غير المكتملة

                Dim row As DataRow = TbExcelData.NewRow()
                ' Values are stored as trimmed text, and FillTbAddItemsFromExcel converts them to
                ' numbers.
                row("ItemID") = values(0).Trim()
                row("Quantity") = If(values.Length > 1, values(1).Trim(), "0")
                row("QuantityBouns") = If(values.Length > 2, values(2).Trim(), "0")
                row("DiscountRate") = If(values.Length > 3, values(3).Trim(), "0")


                TbExcelData.Rows.Add(row)
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' A chosen file puts its path in TxtPath. Cancelling keeps the previous path, which is read
    ''' again if it is not empty. The count label is refreshed either way.
    ''' </summary>
    Private Sub BtnBrowseExcel_Click(sender As Object, e As EventArgs) Handles BtnBrowseExcel.Click
        OpenFileDialogExcel.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenFileDialogExcel.Filter = "Text Files (*.CSV)|*.CSV|All Files (*.*)|*.*"
        OpenFileDialogExcel.Title = "Import data from file CSV"

        If OpenFileDialogExcel.ShowDialog(Me) = DialogResult.OK Then
            Dim selectedFile As String = OpenFileDialogExcel.FileName
            TxtPath.Text = OpenFileDialogExcel.FileName.ToString
        End If

        If ValidationsFile() = True Then
            ReadCsvToTable(TxtPath.Text)
        End If


        UpdateImportCount() ' تحديث عدد العناصر بعد جلب البيانات

    End Sub
    ''' <summary>
    ''' Only checks that a path was entered. A file that cannot be read is reported by
    ''' ReadCsvToTable.
    ''' </summary>
    Function ValidationsFile() As Boolean
        ValidationsFile = True

        If TxtPath.Text = "" Then
            MessageBox.Show(Me.Clsmain.GetMsg("AddFileN"), Clsmain.GetMsg("HeaderRepN"))
            TxtPath.Focus()
            ValidationsFile = False
            Exit Function
        Else

        End If
    End Function
    Private Sub UpdateImportCount()
        Dim importCount As Integer = 0
        If TbExcelData IsNot Nothing AndAlso TbExcelData.Rows IsNot Nothing Then
            importCount = TbExcelData.Rows.Count ' عدد الصفوف
        End If
        ' Shows the localized CountsItems text followed by the row count; for example, 12 rows end
        ' the label with " : 12".
        LblImportCount.Text = Me.Clsmain.GetMsg("CountsItems") & " : " & importCount
    End Sub
    ''' <summary>
    ''' Appends one TbAddItems row for each CSV row whose ItemID is found in ViewIndexOfItems for
    ''' the global BranchID, all on one connection. Blank or unknown IDs are skipped without notice.
    ''' TbAddItems is not cleared here, and its 16 columns are created only when it has none.
    ''' </summary>
    Private Sub FillTbAddItemsFromExcel()
        If TbExcelData Is Nothing OrElse TbExcelData.Rows.Count = 0 Then Exit Sub

        ' المخزن المختار من الـ ComboBox
        Dim WarehouseID As Object = 0
        If CmbWarehouse.SelectedValue IsNot Nothing Then
            WarehouseID = CmbWarehouse.SelectedValue
        End If

        ' جلب بيانات الأصناف من ViewIndexOfItems وتحضير TbAddItems
        Dim cn As New SqlConnection(SqlConstring)
        cn.Open()
        Try

            ' إنشاء الأعمدة في TbAddItems لو مش موجودة (لأول مرة)
            If TbAddItems.Columns.Count = 0 Then
                TbAddItems.Columns.Add("ID", GetType(Integer))
                TbAddItems.Columns.Add("InvoiceCode", GetType(Integer))
                TbAddItems.Columns.Add("ItemID", GetType(String))
                TbAddItems.Columns.Add("ItemName", GetType(String))
                TbAddItems.Columns.Add("UnitID", GetType(String))
                TbAddItems.Columns.Add("WarehouseID", GetType(Integer))
                TbAddItems.Columns.Add("Quantity", GetType(Decimal))
                TbAddItems.Columns.Add("QuantityBouns", GetType(Decimal))
                TbAddItems.Columns.Add("QuantityFull", GetType(Integer))
                TbAddItems.Columns.Add("Price", GetType(Decimal))
                TbAddItems.Columns.Add("TotalDetails", GetType(Decimal))
                TbAddItems.Columns.Add("DiscountDetails", GetType(Decimal))
                TbAddItems.Columns.Add("NetDetails", GetType(Decimal))
                TbAddItems.Columns.Add("CostPrice", GetType(Decimal))
                TbAddItems.Columns.Add("OtherPrice", GetType(Decimal))
                TbAddItems.Columns.Add("BatchNo", GetType(String))
            End If

            ' Any language other than ar-Sa reads the English name column.
            Dim itemNameColumn As String = If(currentLanguage = "ar-Sa", "ItemName", "ItemNameEng")

            ' لكل صف في TbExcelData ننشئ صف واحد في TbAddItems
            For Each rowExcel As DataRow In TbExcelData.Rows
                Dim itemID As String = ""

                ' نقرأ ItemID من ملف الإكسل
                If rowExcel.Table.Columns.Contains("ItemID") AndAlso Not (rowExcel("ItemID") Is DBNull.Value) Then
                    itemID = rowExcel("ItemID").ToString().Trim()
                End If

                If String.IsNullOrEmpty(itemID) Then
                    Continue For
                End If

                Dim qtyFromExcel As Decimal = 0D
                Dim qtyBounsFromExcel As Decimal = 0D
                Dim discountRateFromExcel As Decimal = 0D

                ' قراءة الكمية من ملف الإكسل
                If rowExcel.Table.Columns.Contains("Quantity") Then
                    ' TryParse leaves 0 for text that is not a number, so "2x" counts as 0 and is
                    ' turned into 1 below.
                    Decimal.TryParse(If(rowExcel("Quantity") Is DBNull.Value, "0", rowExcel("Quantity").ToString()), qtyFromExcel)
                End If
                ' Ty 2 drops bonus and discount, and Ty 1 reads both. Any other Ty, including 0,
                ' reads only the discount and keeps bonus at 0.
                If Val(Ty) = 2 Then
                    qtyBounsFromExcel = 0D
                    discountRateFromExcel = 0D
                ElseIf Val(Ty) = 1 Then
                    ' إذا كانت ملف الإكسل فيه QuantityBouns نقرأها
                    If rowExcel.Table.Columns.Contains("QuantityBouns") Then
                        Decimal.TryParse(If(rowExcel("QuantityBouns") Is DBNull.Value, "0", rowExcel("QuantityBouns").ToString()), qtyBounsFromExcel)
                    End If
                    If rowExcel.Table.Columns.Contains("DiscountRate") Then
                        Decimal.TryParse(If(rowExcel("DiscountRate") Is DBNull.Value, "0", rowExcel("DiscountRate").ToString()), discountRateFromExcel)
                    End If
                Else
                    qtyBounsFromExcel = 0D
                    If rowExcel.Table.Columns.Contains("DiscountRate") Then
                        Decimal.TryParse(If(rowExcel("DiscountRate") Is DBNull.Value, "0", rowExcel("DiscountRate").ToString()), discountRateFromExcel)
                    End If
                End If

                ' لو الكمية صفر نخليها 1
                If qtyFromExcel <= 0D Then
                    qtyFromExcel = 1D
                End If


                ' قراءة بيانات الصنف من الـ View
                Using cmdItem As New SqlCommand()
                    cmdItem.Connection = cn
                    cmdItem.CommandText =
                    "SELECT ItemID," & itemNameColumn & " AS ItemName,UnitID," &
                    "ISNULL(PriceAverage,0) AS CostPrice," &
                    "ISNULL(PriceSales,0) AS PriceSales," &
                    "ISNULL(BatchNo,'') AS BatchNo " &
                    "FROM ViewIndexOfItems " &
                    "WHERE BranchID=" & BranchID & " AND ItemID=@ItemID"

                    cmdItem.Parameters.AddWithValue("@ItemID", itemID)

                    Using dr As SqlDataReader = cmdItem.ExecuteReader()
                        ' Only the first row the view returns for the ItemID is used.
                        If dr.Read() Then
                            Dim itemName As String = dr("ItemName").ToString()
                            Dim unitID As String = dr("UnitID").ToString()
                            ' Prices are read through Val on their text and rounded to 4 places.
                            Dim costPrice As Decimal = CDec(Math.Round(Val(dr("CostPrice").ToString()), 4))
                            Dim salesPrice As Decimal = CDec(Math.Round(Val(dr("PriceSales").ToString()), 4))
                            Dim batchNo As String = dr("BatchNo").ToString()

                            ' إجمالي الصنف حسب الكمية
                            Dim totalDetails As Decimal = Math.Round(salesPrice * qtyFromExcel, 4)

                            ' قيمة الخصم (لو DiscountRate موجود في الإكسل ويؤثر)
                            Dim discountDetails As Decimal = Math.Round(totalDetails * (discountRateFromExcel / 100D), 4)
                            ' For example, PriceSales 12.5, quantity 4 and DiscountRate 10 give
                            ' total 50, discount 5 and net 45. The bonus quantity does not enter
                            ' the total.
                            Dim netDetails As Decimal = Math.Round(totalDetails - discountDetails, 4)

                            ' إنشاء صف جديد في TbAddItems لكل صنف من الإكسل
                            Dim rowItem As DataRow = TbAddItems.NewRow()
                            rowItem("ID") = 0
                            rowItem("InvoiceCode") = 0
                            rowItem("ItemID") = itemID
                            rowItem("ItemName") = itemName
                            rowItem("UnitID") = unitID
                            rowItem("WarehouseID") = WarehouseID
                            rowItem("Quantity") = qtyFromExcel
                            rowItem("QuantityBouns") = qtyBounsFromExcel
                            rowItem("QuantityFull") = 1
                            rowItem("Price") = salesPrice
                            rowItem("TotalDetails") = totalDetails
                            rowItem("DiscountDetails") = discountDetails
                            rowItem("NetDetails") = netDetails
                            rowItem("CostPrice") = costPrice
                            rowItem("OtherPrice") = costPrice
                            rowItem("BatchNo") = batchNo

                            TbAddItems.Rows.Add(rowItem)
                        End If
                    End Using
                End Using
            Next
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens SpecialOffer.xlsx from the application folder with the program the system associates
    ''' with it. A missing file or a failure to start is ignored.
    ''' </summary>
    Private Sub BtnDownloadExcel_Click(sender As Object, e As EventArgs) Handles BtnDownloadExcel.Click
        Try
            Dim templatePath As String = System.Windows.Forms.Application.StartupPath & "\SpecialOffer.xlsx"
            Process.Start(templatePath)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clearing TbAddItems before closing means no rows are handed back. Escape in ProcessCmdKey
    ''' does the same.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        TbAddItems.Clear()
        Me.Close()
    End Sub
    Private Sub FrmItemsSpecialOffers_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' CmbCompany starts the Enter-key chain: company, groups, class, model, type, status,
        ' unit, warehouse, then the amount boxes or the order list by Ty, and finally BtnShow.
        CmbCompany.Focus()
    End Sub
    ''' <summary>
    ''' F7 runs the same search as BtnShow, and Escape cancels, whichever control has focus. The
    ''' function never sets its result, so it returns False and the key still goes on to normal
    ''' handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F7 Then
            FillGridSearch()
        End If
        If keyData = Keys.Escape Then
            TbAddItems.Clear()
            Me.Close()

        End If
    End Function
    ''' <summary>
    ''' Shared by the four amount boxes: only digits, "." (46) and backspace (8) get through. A
    ''' second "." is not blocked, and Val then stops reading at it, so "1.2.3" counts as 1.2.
    ''' </summary>
    Private Sub TxtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtQty.KeyPress, TxtPrice.KeyPress, TxtQtyBouns.KeyPress, TxtDiscount.KeyPress
        'just write numbers 
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
            'numbrt

        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
            'and also decimals and backspace are allowed

        Else
            'dont write
            e.Handled = True
            Return
        End If


    End Sub

    Private Sub TxtQty_TextChanged(sender As Object, e As EventArgs) Handles TxtQty.TextChanged

    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub
    Private Sub TxtDiscount_TextChanged(sender As Object, e As EventArgs) Handles TxtDiscount.TextChanged
        ' A discount above 100 is reset to 0, which keeps the percentage used by the price
        ' formulas within 0 to 100. For example, typing 150 clears it to 0.
        If Val(TxtDiscount.Text) > 100 Then
            TxtDiscount.Text = 0
        End If
    End Sub

    Private Sub CmbBranchName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBranchName.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' A new branch forgets any chosen invoice, then reloads the invoice list for that branch.
    ''' </summary>
    Private Sub CmbBranchName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbBranchName.SelectionChangeCommitted
        InID = ""
        BrID = ""
        FillGridSpiecial()
    End Sub

    ''' <summary>
    ''' Stores the clicked row's InvoiceCode and the current branch value, which are what tab 1
    ''' returns.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        InID = DataGridView1.CurrentRow.Cells("InvoiceCode").Value.ToString
        BrID = CmbBranchName.SelectedValue
    End Sub

    ''' <summary>
    ''' Enter moves to CmbGroups. Ctrl reloads the companies whose MDCode is not used as a PerNo of
    ''' another MFrmValue 6 entry and restores the previous choice. It then opens FrmSearchData with
    ''' Frm "30" and takes its NOR unless that is "0". On Error Resume Next skips a failing step and
    ''' runs the rest.
    ''' </summary>
    Private Sub CmbCompany_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCompany.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbGroups.Focus()
            Case Keys.ControlKey

                Dim co = CmbCompany.SelectedValue
                Dim str1 As String
                str1 = ""
                Dim db1 As New DataSet
                Dim frm As BasicData.FrmSearchData
                str1 = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=6 and MDCode Not In (Select PerNo from MainData where MFrmValue=6)"
                Clsmain.filldataset(CmbCompany, db1, str1, "2")
                CmbCompany.SelectedValue = co
                frm = New BasicData.FrmSearchData
                frm.Frm = "30"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    CmbCompany.SelectedValue = frm.NOR
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves to CmbType. Ctrl reloads every MFrmValue 15 entry, restores the previous choice
    ''' and opens FrmSearchData with Frm "12", taking NOR unless it is "0".
    ''' </summary>
    Private Sub CmbModelName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbModelName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbType.Focus()
            Case Keys.ControlKey
                Dim co = CmbModelName.SelectedValue
                Dim str1 As String
                str1 = ""
                Dim db1 As New DataSet
                Dim frm As BasicData.FrmSearchData
                str1 = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=15"
                Clsmain.filldataset(CmbModelName, db1, str1, "2")
                CmbModelName.SelectedValue = co
                frm = New BasicData.FrmSearchData
                frm.Frm = "12"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    CmbModelName.SelectedValue = frm.NOR
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves to CmbModelName. Ctrl reloads the MFrmValue 17 entries and opens FrmSearchData
    ''' with Frm "11", taking NOR unless it is "0".
    ''' </summary>
    Private Sub CmbClass_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbClass.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbModelName.Focus()
            Case Keys.ControlKey
                Dim co = CmbClass.SelectedValue
                Dim str1 As String
                str1 = ""
                Dim db1 As New DataSet
                Dim frm As BasicData.FrmSearchData
                str1 = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=17"
                Clsmain.filldataset(CmbClass, db1, str1, "2")
                CmbClass.SelectedValue = co
                frm = New BasicData.FrmSearchData
                frm.Frm = "11"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    CmbClass.SelectedValue = frm.NOR
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Enter moves to CmbClass. Ctrl reloads the groups whose MDCode is not a PerNo of another
    ''' group and opens FrmSearchData with Frm "31", taking NOR unless it is "0".
    ''' </summary>
    Private Sub CmbGroups_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbGroups.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbClass.Focus()
            Case Keys.ControlKey
                Dim co = CmbGroups.SelectedValue
                Dim str1 As String
                str1 = ""
                Dim db1 As New DataSet
                Dim frm As BasicData.FrmSearchData
                str1 = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=2 and MDCode Not In (Select PerNo from MainData where MFrmValue=2)"
                Clsmain.filldataset(CmbGroups, db1, str1, "2")
                CmbGroups.SelectedValue = co
                frm = New BasicData.FrmSearchData
                frm.Frm = "31"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    CmbGroups.SelectedValue = frm.NOR
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves from status to unit.
    ''' </summary>
    Private Sub CmbStats_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbStats.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                CmbUnit.Focus()
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Enter moves from unit to warehouse.
    ''' </summary>
    Private Sub CmbUnit_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUnit.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                CmbWarehouse.Focus()
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Enter moves from type to status.
    ''' </summary>
    Private Sub CmbType_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbType.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                CmbStats.Focus()
            Case Else

        End Select
    End Sub
    Private Sub CmbWarehouse_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehouse.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                ' The next stop depends on Ty: 0 goes to the discount box, 1 to CmbTypeFree, and
                ' any other value to the order list.
                If Ty = 0 Then
                    TxtDiscount.Focus()
                Else
                    If Ty = 1 Then
                        CmbTypeFree.Focus()
                    Else
                        CmbOrder.Focus()
                    End If
                End If
            Case Else

        End Select
    End Sub

    Private Sub CmbOrder_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbOrder.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter on the order list moves to BtnShow, ready to run the search.
                BtnShow.Focus()
            Case Else

        End Select
    End Sub
    Private Sub TxtQtyBouns_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQtyBouns.KeyUp

        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Moves to the price box only when it is enabled (Ty 1 with CmbTypeFree index 0),
                ' otherwise to the discount box.
                If TxtPrice.Enabled = True Then
                    TxtPrice.Focus()
                Else
                    TxtDiscount.Focus()
                End If
            Case Else

        End Select
    End Sub
    Private Sub TxtDiscount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscount.KeyUp

        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves from discount to the order list.
                CmbOrder.Focus()
            Case Else

        End Select
    End Sub
    Private Sub TxtQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtQty.KeyUp

        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves from quantity to bonus.
                TxtQtyBouns.Focus()
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Acts only for Ty 1. Index 0 enables price and disables discount, matching the fixed-price
    ''' query in FillGridSearch. Other indexes do the opposite, so the price comes from PriceSales
    ''' less the discount.
    ''' </summary>
    Private Sub CmbTypeFree_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeFree.SelectedIndexChanged
        If Ty = 1 Then
            If CmbTypeFree.SelectedIndex = 0 Then
                TxtPrice.Enabled = True
                TxtDiscount.Enabled = False
            Else
                TxtPrice.Enabled = False
                TxtDiscount.Enabled = True
            End If
        End If

    End Sub

    Private Sub CmbTypeFree_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbTypeFree.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves from CmbTypeFree to the quantity box.
                TxtQty.Focus()
            Case Else

        End Select
    End Sub
    Private Sub TxtPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves from price to the order list.
                CmbOrder.Focus()
            Case Else

        End Select
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
