' Loads a saved production order (FrmValue 23) into the form, rebuilds its raw-material costing,
' and sets how far the user may change it. LoadDispayInvoices reads the header keyed by TxtID,
' then fills four grids: product lines into TbD, material lines into TbR, all lines into TbC, and
' expense lines into TbE. Costing recomputes material rows from each product's recipe and spreads
' the order's expenses over them. The fill methods share the form-level Ad and cmd, so each call
' replaces the previous adapter. PostGaid and PostDone then set the title, the journal button and
' the lock level from posting state and dates.
Imports System.Data.SqlClient
Imports BasicData.Clsmain
Imports Classes
Imports System.Math

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ECRRequests
Imports ECRResponses
Imports System.Data.SqlTypes
Imports EInvoiceZatca.InvoiceGenerator2
Imports EInvoiceZatca.InvoiceGenerator3
Imports EInvoiceZatca.PIHCodeModel
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Partial Public Class FrmOrderProduction
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each button is enabled only when the user's permission string holds the listed code;
    ''' repeating an invoice uses the same code as creating one. PostDone can later disable Edit and
    ''' Delete again but never enables them.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 445)
        BtnEdit.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 446)
        BtnDelete.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 447)
        BtnPrint.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 448)
        BtnRepetInvoice.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 445)
        BtnFind.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 429)
        TSDeliveryReport.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 430)
        FrmReciveProduction.Enabled = ClsPer.HasPermission(ModPointOfSales.PermissionString, 449)
    End Sub
    Public Function GetTypeAddj(ByVal Addj As String, ByVal DocNo As String)

        DocNoR = DocNo
    End Function
    ''' <summary>
    ''' Only the first matching row is used, matched on branch, financial year and the code in
    ''' TxtID. The grids and lock state are refreshed even when no row matches, so they then show
    ''' empty content for that code.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try
            Dim strSql As String = ""
            Dim cnn7 As New SqlClient.SqlConnection
            cnn7.ConnectionString = SqlConstring
            cnn7.Open()


            Dim CMd As New SqlClient.SqlCommand
            CMd.Connection = cnn7

            Dim CC As Int16 = 0


            ' Several header fields live in AllInvoices columns named for other uses: status in
            ' UpdatePrice, start date in ProvInvDate, branch in OrderPurchase, batch in ProvInvNo
            ' and production time in BonusPercent. Keep these mappings in step with the save code.
            CMd.CommandText = "Select * from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=23 and InvoiceCode=@InvoiceCode"
            CMd.Parameters.AddWithValue("@BranchID", BranchID)
            CMd.Parameters.AddWithValue("@FinancialID", FinancialID)
            CMd.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            Dim MyRecord7 As SqlClient.SqlDataReader
            MyRecord7 = CMd.ExecuteReader
            If MyRecord7.Read = True Then
                TxtID.Text = MyRecord7("InvoiceCode").ToString
                TxtInvoiceNo.Text = MyRecord7("InvoiceID").ToString
                CmbTypeInvoice.SelectedIndex = MyRecord7("PayType").ToString
                ' A nonzero PrCuID means a registered customer, whose name is taken in the current
                ' language. Zero means a walk-in customer, whose typed name is stored in
                ' CustomerName and whose balance is shown as 0.
                If MyRecord7("PrCuID").ToString <> 0 Then
                    If currentLanguage = "ar-Sa" Then
                        CmbNameCustomers.Text = Clsmain.GetEnter4("ProviderCustomers", "PCName", "ProviderCustomerID", MyRecord7("PrCuID").ToString)
                    ElseIf currentLanguage = "en-Us" Then
                        CmbNameCustomers.Text = Clsmain.GetEnter4("ProviderCustomers", "PCNameEng", "ProviderCustomerID", MyRecord7("PrCuID").ToString)
                    End If

                    ' The balance lookup reads the combo's SelectedValue, so it depends on the
                    ' Text assignment above having selected the matching customer. It then maps
                    ' the customer to its account and reads that account's balance for this branch
                    ' and year.
                    LblCustomerBalance.Text = Val(Clsmain.GetEnter8("ViewChartOfAccount", "Balance", "AccID", Val(Clsmain.GetEnter4("ProviderCustomers", "AccID", "ProviderCustomerID", CmbNameCustomers.SelectedValue)), "BranchID", BranchID, "FinancialID", FinancialID))
                Else
                    CmbNameCustomers.SelectedValue = 0
                    CmbNameCustomers.Text = MyRecord7("CustomerName").ToString
                    LblCustomerBalance.Text = 0
                End If
                DTInvoice.Text = MyRecord7("DateGr").ToString
                TxtNote.Text = MyRecord7("Note").ToString
                TxtTime.Text = MyRecord7("TimeIN").ToString

                CmbStats.SelectedValue = MyRecord7("UpdatePrice").ToString
                DTStart.Text = MyRecord7("ProvInvDate").ToString
                DtEnd.Text = MyRecord7("DateEnd").ToString
                CmbBranchName.SelectedValue = Val(MyRecord7("OrderPurchase").ToString)

                TxtBooking.Text = MyRecord7("BookingID").ToString
                CmbCostCenter.SelectedValue = MyRecord7("CostCenterID").ToString
                TxtPatch.Text = MyRecord7("ProvInvNo").ToString

                TxtTimeProd.Text = Val(MyRecord7("BonusPercent").ToString)
                LblCopyNo.Text = Val(MyRecord7("CopyNo").ToString)

                TxtNet.Text = GetDis(Math.Round(Val(MyRecord7("NetInv").ToString), 2))
                LblCustomerBalance.Text = GetDis(Math.Round(Val(LblCustomerBalance.Text), 2))

                ' The saving user's ID is kept in UserOldNo and passed to PostGaid, which names
                ' that user in the form title.
                UserOldNo = MyRecord7("UserID").ToString

                PostGaid(MyRecord7("UserID").ToString)

            End If

            ' The reader and connection are closed before the grid fills, which open their own
            ' connections through data adapters.
            MyRecord7.Close()
            cnn7.Close()


            ' Order matters here. FillGridAdju loads products and materials first, FillGridEx("S")
            ' then loads the expenses saved for this order, and SUMTotal totals them.
            FillGridAdju()
            FillGridEx("S")
            SUMTotal()


            ' Permissions are applied before PostDone because PostDone can only turn Edit and
            ' Delete off. Running it first would let the permission step enable them again.
            SetThisFormPermissions()
            GetReturnNo()
            PostDone()
        Catch ex As Exception
            ' On any load error the order cannot be edited or deleted, so a partly loaded record
            ' cannot be saved over the stored one.
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Locks the order in two cases: the invoice date plus PostDayNo days has passed, or the order
    ''' is already posted and the user lacks permission 342.
    ''' </summary>
    Sub PostDone()
        ' With no order loaded the date box is empty and there is nothing to lock.
        If Not IsDate(DTInvoice.Text) Then Exit Sub
        Dim DateNow As String = Format(Now(), "yyyy/MM/dd")
        ' Both dates are formatted as zero-padded year/month/day strings, so comparing the strings
        ' follows date order. Example: invoice on day 10 with PostDayNo 5 gives a limit of day 15,
        ' and on day 16 the current string is greater, so both buttons are disabled.
        Dim DDInv As String = Format(DateAdd(DateInterval.Day, CInt(PostDayNo), CDate(DTInvoice.Text)), "yyy/MM/dd")
        If DateNow > DDInv = True Then
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
        If ClsPer.HasPermission(ModPointOfSales.PermissionString, 342) = False Then
            ' DocmentPost returns the journal number for this order, or 0 when it has not been
            ' posted.
            If Not DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, 23) = 0 Then

                BtnEdit.Enabled = False
                BtnDelete.Enabled = False
            End If
        End If
        ' The label shows three levels, picked from whichever buttons are still enabled: Delete
        ' enabled gives LewSe in pink, only Edit gives MidSe in khaki, and neither gives HiSe in
        ' green-yellow.
        If BtnDelete.Enabled = True Then
            LblSecurityInNo.Text = GetMsg("LewSe")
            LblSecurityInNo.BackColor = Color.Pink
        ElseIf BtnEdit.Enabled = True Then
            LblSecurityInNo.Text = GetMsg("MidSe")
            LblSecurityInNo.BackColor = Color.Khaki
        Else
            LblSecurityInNo.Text = GetMsg("HiSe")
            LblSecurityInNo.BackColor = Color.GreenYellow

        End If
    End Sub
    ''' <summary>
    ''' Writes the posting state into the form title with the saving user's name. The journal browse
    ''' button is enabled only when a journal number exists. Any error is ignored, leaving the title
    ''' as it was.
    ''' </summary>
    Sub PostGaid(ByVal UserIDR As String)
        Try
            If TxtInvoiceNo.Text <> "" Then
                Dim P As String = DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, 23)
                If Not P = 0 Then
                    Me.Text = GetMsg("OrderProduction") & " | " & GetMsg("PostInvoice") & " : " & P & " | " & GetMsg("UserName") & " : " & GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = True

                Else
                    Me.Text = GetMsg("OrderProduction") & " | " & GetMsg("NotPostInvoice") & " | " & GetMsg("UserName") & " : " & GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = False
                End If

                ' LblGaidNo keeps the journal number (0 when unposted) and LblUserNo keeps the
                ' saving user, for later use by the form's other actions.
                LblGaidNo.Text = P
                LblUserNo.Text = UserIDR
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Loads the finished-product lines, those whose ProductItem is '0', into TbD. A line with a
    ''' batch number shows its item name followed by " # " and the batch.
    ''' </summary>
    Private Sub FillGridAdju()

        Dim StrName As String = ""
        If currentLanguage = "ar-Sa" Then
            StrName = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            StrName = "ItemNameEng"
        End If

        Ad = New SqlClient.SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then (Select " + StrName + " from Items where Items.ItemID=AllInvoicesDetails.ItemID) else (select " + StrName + " from Items where Items.ItemID=AllInvoicesDetails.ItemID) +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem,EmployeeID from AllInvoicesDetails where InvoiceCode =@InvoiceCode and  ProductItem='0' Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        ' The command builder generates update commands from this adapter, but Ad and cmd are
        ' reassigned by each following fill. After this chain they therefore refer to the last
        ' adapter created.
        cmd = New SqlClient.SqlCommandBuilder(Ad)
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD


        ' FillData runs before the material and combined grids are reloaded for the same TxtID.
        FillData()
        FillGridMat()
        FillGridProd()

    End Sub
    ''' <summary>
    ''' Loads the material lines, whose ProductItem holds the ID of the product they feed, into TbR.
    ''' Their columns carry an R suffix so they do not clash with the product grid.
    ''' </summary>
    Private Sub FillGridMat()

        Dim StrName As String = ""
        Dim StrUnit As String = ""
        Dim StrWar As String = ""
        If currentLanguage = "ar-Sa" Then
            StrName = "ItemName"
            StrUnit = "Unit"
            StrWar = "Warehouse"

        ElseIf currentLanguage = "en-Us" Then
            StrName = "ItemNameEng"
            StrUnit = "UnitEng"
            StrWar = "WarehouseEng"
        End If

        ' QtyAv is the branch stock for the line's item, warehouse and batch, converted to the
        ' line's unit and rounded down. Example: 25 base units on hand with QuantityFull 12 gives
        ' floor(25/12) = 2. A missing stock row counts as 0.
        Ad = New SqlClient.SqlDataAdapter("Select ItemID as ItemIDR,  Case When  BatchNo ='' then " + StrName + " else " + StrName + " +' # '+ BatchNo end as ItemName,UnitID as UnitIDR," + StrUnit + " as Unit,WarehouseID as WarehouseIDR," + StrWar + " as Warehouse,BatchNo as BatchNoR,Quantity as QuantityR,floor(isnull((Select QuantityAv from Quantity where Quantity.ItemID=ViewAllInvoice_InvoiceDetails.ItemID and Quantity.WareHouseID=ViewAllInvoice_InvoiceDetails.WareHouseID  and Quantity.BatchNo=ViewAllInvoice_InvoiceDetails.BatchNo and BranchID=@BranchID),0)/QuantityFull) as QtyAv,QuantityFull as QuantityFullR,Price as PriceR,TotalDetails as TotalDetailsR ,DiscountDetails as DiscountDetailsR,NetDetails as NetDetailsR,ProductItem as ProductItemR,OfferItem as OfferItemR,OtherPrice as OtherPriceR from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and ProductItem<>'0'", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        cmd = New SqlClient.SqlCommandBuilder(Ad)
        TbR.Clear()

        Ad.Fill(TbR)

        DGVINVOICER.DataSource = TbR
        ' Totals are recomputed from the freshly loaded TbR before the source warehouse display is
        ' refreshed.
        ADDTotal()
        ShowWarehouseFrom()
    End Sub
    ''' <summary>
    ''' Loads every line of the order, products and materials together, into TbC. Its columns carry
    ''' a C suffix, and no ProductItem filter is applied.
    ''' </summary>
    Private Sub FillGridProd()

        Dim StrName As String = ""
        Dim StrUnit As String = ""
        Dim StrWar As String = ""
        If currentLanguage = "ar-Sa" Then
            StrName = "ItemName"
            StrUnit = "Unit"
            StrWar = "Warehouse"

        ElseIf currentLanguage = "en-Us" Then
            StrName = "ItemNameEng"
            StrUnit = "UnitEng"
            StrWar = "WarehouseEng"
        End If

        Ad = New SqlClient.SqlDataAdapter("Select ItemID as ItemIDC, Case When  BatchNo ='' then " + StrName + " else " + StrName + " +' # '+ BatchNo end  as ItemNameC,UnitID as UnitIDC," + StrUnit + " as UnitC,WarehouseID as WarehouseIDC," + StrWar + " as WarehouseC,BatchNo as BatchNoC,Quantity as QuantityC,QuantityFull as QuantityFullC,Price as PriceC ,TotalDetails as TotalDetailsC,DiscountDetails as DiscountDetailsC,NetDetails as NetDetailsC,ProductItem as ProductItemC from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode order By  InvoiceID, OfferItem,ProductItem", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        cmd = New SqlClient.SqlCommandBuilder(Ad)
        TbC.Clear()
        Ad.Fill(TbC)
        DGVINVOICEC.DataSource = TbC


    End Sub

    ''' <summary>
    ''' Rebuilds TbR from the product grid instead of from the database. Clearing it first stops
    ''' repeated runs from piling up duplicate material rows. Each product row adds its recipe
    ''' through GetMatrialsItems, and then totals, expense shares and quantities are recomputed in
    ''' that order.
    ''' </summary>
    Private Sub FillPriceMatrila()
        TbR.Clear()
        If DGVINVOICE.Rows.Count > 0 Then
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                If Not r.IsNewRow Then
                    GetMatrialsItems(r.Cells("ItemID").Value, r.Cells("Quantity").Value, r.Cells("QuantityFull").Value)
                End If
            Next
        End If

        ADDTotal()
        FillPriceExpress()
        FillQuantity()
    End Sub

    ''' <summary>
    ''' Spreads the total expenses (SUMTotalE) over the material rows in proportion to each row's
    ''' TotalDetailsR, and stores each share in DiscountDetailsR.
    ''' </summary>
    Private Sub FillPriceExpress()
        Try
            Dim PriceEES As String = SUMTotal("TotalDetailsR")
            Dim PriceEE As String = SUMTotalE()
            Dim PriceXX As String = "0"
            Dim PriceXX2 As String = "0"

            Dim PriceCC As Double = 0

            ' With a zero material total the ratio is 0, so every share is 0 and the residue step
            ' below puts the whole expense on the first row.
            If Val(PriceEES) = 0 Then
                PriceCC = 0
            Else
                PriceCC = Val(PriceEE) / Val(PriceEES)
            End If

            If Not DGVINVOICER.Rows.Count > 0 Then Exit Sub

            For Each r As DataGridViewRow In DGVINVOICER.Rows
                If Not r.IsNewRow Then
                    If Not IsDBNull(r.Cells("ItemIDR").Value) Then

                        If r.Cells("ProductItemR").Value <> "0" Then
                            ' Shares are rounded to 4 decimals, so their sum can miss the expense
                            ' total. Example: 10 spread over three rows of 10 gives 3.3333 each,
                            ' totalling 9.9999.
                            r.Cells("DiscountDetailsR").Value = Math.Round(Val(r.Cells("TotalDetailsR").Value * PriceCC), 4)
                            PriceXX = Val(r.Cells("DiscountDetailsR").Value) + Val(PriceXX)

                        End If
                    End If
                End If
            Next

            ' The rounding residue goes entirely to the first grid row, whichever way it falls. In
            ' the example above, 0.0001 is added to make 3.3334, so the shares sum exactly to 10.
            ' The loop exits after one row on purpose.
            If Val(PriceEE) > Val(PriceXX) Then
                PriceXX2 = Math.Round(Val(PriceEE) - Val(PriceXX), 4)

                For Each r As DataGridViewRow In DGVINVOICER.Rows
                    r.Cells("DiscountDetailsR").Value = Math.Round(Val(PriceXX2) + Val(r.Cells("DiscountDetailsR").Value), 4)

                    Exit For
                Next
            ElseIf Val(PriceEE) < Val(PriceXX) Then
                PriceXX2 = Math.Round(Val(PriceXX) - Val(PriceEE), 4)

                For Each r As DataGridViewRow In DGVINVOICER.Rows
                    r.Cells("DiscountDetailsR").Value = Math.Round(Val(r.Cells("DiscountDetailsR").Value) - Val(PriceXX2), 4)
                    Exit For
                Next

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one TbR row per recipe line of the product ItemsID in the current branch, read from
    ''' View_ItemsProductionUnit. The warehouse is the lowest warehouse ID holding that item and
    ''' batch in the branch's Quantity table.
    ''' </summary>
    Public Sub GetMatrialsItems(ByVal ItemsID As String, ByVal Qty As String, ByVal QtyF As String)
        Dim cnn1 As New SqlConnection
        Dim MyRecord1 As SqlClient.SqlDataReader = Nothing
        Try
            Dim Barcode As String = ""
            cnn1.ConnectionString = SqlConstring
            cnn1.Open()
            Dim cmd1 As New SqlCommand
            cmd1.Connection = cnn1

            cmd1.CommandText = "Select *,(Select min(WareHouseID) from Quantity where Quantity.ItemID=View_ItemsProductionUnit.ItemID and Quantity.BranchID=View_ItemsProductionUnit.BranchID and Quantity.BatchNo=View_ItemsProductionUnit.BatchNo) as WareHouseID from View_ItemsProductionUnit where ProductItem=@ItemsID and BranchID=@BranchID "
            cmd1.Parameters.AddWithValue("@ItemsID", If(ItemsID, ""))
            cmd1.Parameters.AddWithValue("@BranchID", BranchID)
            MyRecord1 = cmd1.ExecuteReader
            While MyRecord1.Read
                Dim RowItm As DataRow = TbR.NewRow

                RowItm("ItemIDR") = MyRecord1("ItemID").ToString
                If currentLanguage = "ar-Sa" Then
                    If MyRecord1("BatchNo").ToString = "" Then
                        RowItm("ItemName") = MyRecord1("ItemName").ToString
                    Else
                        RowItm("ItemName") = MyRecord1("ItemName").ToString & " # " & MyRecord1("BatchNo").ToString

                    End If

                    RowItm("Unit") = MyRecord1("Unit").ToString
                    RowItm("Warehouse") = GetEnter6("BranchsAndWarehouse", "BWBrWaName", "BWCode", MyRecord1("WareHouseID").ToString, "BWType", 1)

                ElseIf currentLanguage = "en-Us" Then
                    If MyRecord1("BatchNo").ToString = "" Then
                        RowItm("ItemName") = MyRecord1("ItemNameEng").ToString
                    Else
                        RowItm("ItemName") = MyRecord1("ItemNameEng").ToString & " # " & MyRecord1("BatchNo").ToString

                    End If

                    RowItm("Unit") = MyRecord1("UnitEng").ToString
                    RowItm("Warehouse") = GetEnter6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", MyRecord1("WareHouseID").ToString, "BWType", 1)

                End If

                RowItm("UnitIDR") = MyRecord1("UnitID").ToString
                RowItm("WarehouseIDR") = MyRecord1("WareHouseID").ToString
                ' Required quantity is the recipe quantity times the ordered quantity times its
                ' unit factor. Example: recipe 2 per unit, Qty 3 and QtyF 12 give 72. OtherPriceR
                ' keeps the same figure.
                RowItm("QuantityR") = Math.Round(MyRecord1("Quantity").ToString * Val(Qty * QtyF), 4)
                ' The price comes from the recipe view's AP column, and total and net both start
                ' as quantity times price. The net is adjusted later by the expense allocation in
                ' FillPriceExpress.
                RowItm("PriceR") = Math.Round(Val(MyRecord1("AP").ToString), 4)
                RowItm("TotalDetailsR") = Math.Round(Val(RowItm("QuantityR")) * Val(RowItm("PriceR")), 4)
                RowItm("NetDetailsR") = Math.Round(Val(RowItm("QuantityR")) * Val(RowItm("PriceR")), 4)
                RowItm("QuantityFullR") = Val(MyRecord1("QuantityFull").ToString)
                ' ProductItemR and OfferItemR both hold the product's ItemID. The non-'0' value is
                ' what later marks the row as a material of that product.
                RowItm("ProductItemR") = ItemsID
                RowItm("OfferItemR") = ItemsID
                RowItm("OtherPriceR") = Math.Round(MyRecord1("Quantity").ToString * Val(Qty * QtyF), 4)
                RowItm("BatchNoR") = MyRecord1("BatchNo").ToString

                TbR.Rows.Add(RowItm)

                DGVINVOICER.DataSource = TbR

            End While

            MyRecord1.Close()
            cnn1.Close()


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Closing the reader and connection again in Finally covers the error path, where the
            ' closes inside the Try were skipped.
            If MyRecord1 IsNot Nothing Then MyRecord1.Close()
            cnn1.Close()
        End Try

    End Sub

#Region "FillGridEx"
    ''' <summary>
    ''' Fills the expense grid in one of three modes. "A" lists every cost type with amounts
    ''' calculated now, "S" shows the percents, amounts and notes saved in ExpensesProduction for
    ''' this order, and "N" selects only CostNo 0.
    ''' </summary>
    Private Sub FillGridEx(ByVal T As String)
        Try


            Dim strSql As String
            Dim StrName As String = ""
            Dim StrCost As String = ""
            If currentLanguage = "ar-Sa" Then
                StrName = "AccName"
                StrCost = "CostName"
            ElseIf currentLanguage = "en-Us" Then
                StrName = "AccNameEng"
                StrCost = "CostNameEng"

            End If

            ' These totals are placed into the SQL text as numbers. For percent costs (CostType
            ' 0), Amount = CostPercent × material total × 0.01, so 5 on 2000 gives 100. For other
            ' costs, Amount = CostPercent × quantity total, so 1.5 on 40 gives 60.
            Dim ConutSum1 As String = SUMTotal("TotalDetailsR")
            Dim ConutSumN As String = SUMTotalN("Quantity")
            If T = "A" Then
                Ad = New SqlClient.SqlDataAdapter("Select CostNo," + StrCost + " +' | '+ " + StrName + " as CostName,CostPercent,Case When CostType=0 Then '(%)' else '(*)' End as Ty,Case When CostType=0 then Round((CostPercent*" & ConutSum1 & ")*(0.01),2) else Round((CostPercent*" & ConutSumN & "),2) End as Amount,'' as Notes,CostStats from View_CostProduction", SqlConstring)
            ElseIf T = "S" Then
                ' Only cost numbers that have a saved ExpensesProduction row for this order and
                ' branch appear. The list is ordered by the saved percent, largest first.
                Ad = New SqlClient.SqlDataAdapter("Select CostNo," + StrCost + " +' | '+ " + StrName + " as CostName, isnull((Select CostPerValue  from ExpensesProduction where ExpensesProduction.CostNo=View_CostProduction.CostNo and ExpensesProduction.InvoiceCode=@InvoiceCode  and BranchID=@BranchID ),0) as CostPercent,Case When CostType=0 Then '(%)' else '(*)' End as Ty, isnull((Select CostAmount  from ExpensesProduction where ExpensesProduction.CostNo=View_CostProduction.CostNo and ExpensesProduction.InvoiceCode=@InvoiceCode  and BranchID=@BranchID ),0) as Amount,(Select CostNotes from ExpensesProduction where ExpensesProduction.CostNo=View_CostProduction.CostNo and ExpensesProduction.InvoiceCode=@InvoiceCode  and BranchID=@BranchID ) as Notes,CostStats from View_CostProduction where CostNo in (Select CostNo from ExpensesProduction where BranchID=@BranchID and InvoiceCode=@InvoiceCode) Order by CostPercent DESC", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)

            ElseIf T = "N" Then
                Ad = New SqlClient.SqlDataAdapter("Select CostNo," + StrCost + " +' | '+ " + StrName + " as CostName,CostPercent,Case When CostType=0 Then '(%)' else '(*)' End as Ty,Case When CostType=0 then Round((CostPercent*" & ConutSum1 & ")*(0.01),2) else Round((CostPercent*" & ConutSumN & "),2) End as Amount,'' as Notes,CostStats from View_CostProduction where CostNo=0 ", SqlConstring)

            End If
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            TbE.Clear()
            Ad.Fill(TbE)
            DGVINVOICEE.DataSource = TbE
            ' Expense totals are recalculated only while Save is disabled, that is, when a saved
            ' order is being viewed rather than edited. Errors in this method are silently
            ' ignored.
            If BtnSave.Enabled = False Then

                ADDTotalEx()
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region




#Region "MOVE Record"
    Private Sub BtnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()
    End Sub



    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()
    End Sub


    ''' <summary>
    ''' LisNo holds the list of order codes. Each move changes its selected index and then calls
    ''' GetInvoiceShow to load the order at that position.
    ''' </summary>
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub

    Private Sub BTNPREVIETRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        GetInvoiceShow()
    End Sub

    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        GetInvoiceShow()
    End Sub

    Private Sub BtnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub


    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub

#End Region
End Class
