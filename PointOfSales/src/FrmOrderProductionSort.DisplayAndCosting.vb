' Shows one saved document of form value 28 and works out which of its editing actions are still
' allowed. A document code is picked from the LisNo list, and its header is read from AllInvoices.
' The top-level item grid, the component grid, the combined grid and the expense grid are then
' filled and totalled. Control comes from the Shown handler or a navigation button into
' GetInvoiceShow, then LoadDispayInvoices, which calls the grid loaders and the button rules in a
' fixed order. These methods share the form's DataTables TbD, TbR, TbC and TbE, the adapter and
' command-builder fields, PermissionString and DocNoR, and all read the current code from TxtID.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.SqlClient.SqlConnection
Imports PointOfSales.Language
Imports System.Data.Sql
Imports System.Security.Cryptography


Partial Public Class FrmOrderProductionSort
    Inherits Form

    ''' <summary>
    ''' Runs once when the form first appears. The permission string is loaded first because
    ''' FILLCOMBOBOXUSER8 receives it, and because SetThisFormPermissions and PostDone read it when
    ''' a record is displayed.
    ''' </summary>
    Private Sub FrmOrderProductionSort_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        BTNENABLEDTRUE()
        ' Fills LisNo with this branch's form value 28 documents; every later display reads the
        ' current code back through LisNo.SelectedValue.
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "28", LisNo, DocNoR, PermissionString)
        ' DocNoR is non-empty only when GetTypeAddj was called before the form was shown; that
        ' document is then opened instead of the last one.
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue

            ' Both tests confirm the list really holds the requested code; if it does not, a
            ' message is shown and the form falls back to the last record.
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then

                GetInvoiceShow()

            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        Else

            BTNLASTRECORD()

        End If
        ' Cleared so that the requested code affects only this opening.
        DocNoR = ""

    End Sub
    ''' <summary>
    ''' Shared entry point for showing the selected document: it copies the selected list value into
    ''' TxtID, loads the document, then runs RecordCount and ArchiveFiles. Errors in this chain are
    ''' swallowed here, though LoadDispayInvoices reports its own.
    ''' </summary>
    Public Sub GetInvoiceShow()
        Try
            TxtID.Text = LisNo.SelectedValue
            LoadDispayInvoices()
            RecordCount()
            ArchiveFiles()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' When FYear is True, the undo, save, new, edit and delete buttons are switched off whatever
    ''' the permissions say. This runs after PostDone, so the security label set there does not
    ''' reflect this change.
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
    ''' Each button's Enabled value comes straight from one permission code, so this can enable as
    ''' well as disable buttons. PostDone and ArchiveFiles run afterwards and can only disable them
    ''' further.
    ''' </summary>
    Private Sub SetThisFormPermissions()

        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 518)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 519)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 520)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 521)
        BtnFind.Enabled = ClsPer.HasPermission(PermissionString, 533)
    End Sub
    ''' <summary>
    ''' Stores the document code that FrmOrderProductionSort_Shown opens; to take effect it must be
    ''' called before the form is shown.
    ''' </summary>
    Public Function GetTypeAddj(ByVal Addj As String, DocNo As String)
        DocNoR = DocNo

    End Function
    ''' <summary>
    ''' Loads the header of the document whose code is in TxtID, then refreshes every grid and
    ''' button state. The query is limited to the current branch, financial year and form value 28.
    ''' If no row matches, the header controls keep their previous contents, while the grids are
    ''' still refilled for that code.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try
            Dim VA As String = ""


            Dim cn As New SqlConnection
            cn.ConnectionString = SqlConstring
            cn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = cn
            Dim CountRecord As Int16 = 0
            cmd.CommandText = "Select * from AllInvoices where BranchID=" & BranchID & " and " &
                "FinancialID=" & FinancialID & " and FrmValue=28 and InvoiceCode=@InvoiceCode"
            cmd.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            Dim dr As SqlDataReader = cmd.ExecuteReader()
            If dr.Read Then
                LblID.Text = dr("InvoiceCode").ToString
                TxtID.Text = dr("InvoiceCode").ToString
                TxtInvoiceNo.Text = dr("InvoiceID").ToString

                DTInvoice.Text = dr("DateGr").ToString
                ' A non-zero PrCuID refers to a ProviderCustomers row: its name is shown in the
                ' current language, and its balance is read from the chart of accounts for that
                ' row's account, branch and financial year. Otherwise the free-text CustomerName
                ' is shown with a zero balance.
                If Val(dr("PrCuID").ToString) <> 0 Then

                    If currentLanguage = "ar-Sa" Then
                        CmbNameProvider.Text = Clsmain.GetEnter4("ProviderCustomers", "PCName", "ProviderCustomerID", dr("PrCuID").ToString)
                    ElseIf currentLanguage = "en-Us" Then
                        CmbNameProvider.Text = Clsmain.GetEnter4("ProviderCustomers", "PCNameEng", "ProviderCustomerID", dr("PrCuID").ToString)
                    End If
                    ' Reads CmbNameProvider.SelectedValue, which comes from the combo item matched
                    ' by the name just assigned.
                    LblProviderBalance.Text = Val(Clsmain.GetEnter8("ViewChartOfAccount", "Balance", "AccID", Val(Clsmain.GetEnter4("ProviderCustomers", "AccID", "ProviderCustomerID", CmbNameProvider.SelectedValue)), "BranchID", BranchID, "FinancialID", FinancialID))
                Else
                    CmbNameProvider.SelectedValue = 0
                    CmbNameProvider.Text = dr("CustomerName").ToString
                    LblProviderBalance.Text = 0
                End If

                TxtNote.Text = dr("Note").ToString
                TxtTime.Text = dr("TimeIN").ToString



                ' Val turns an empty or non-numeric stored value into 0.
                TxtQutNo.Text = Val(dr("OrderPurchase").ToString)
                CmbCostCenter.SelectedValue = dr("CostCenterID").ToString
                CmbUpdatePrice.SelectedIndex = dr("UpdatePrice").ToString
                ' The production time is kept in the BonusPercent column of AllInvoices.
                TxtTimeProd.Text = Val(dr("BonusPercent").ToString)


                ' Rounds the balance to two decimals before formatting, so 1520.456 becomes
                ' 1520.46.
                LblProviderBalance.Text = Clsmain.GetDis(Math.Round(Val(LblProviderBalance.Text), 2))
                LblCopyNo.Text = Val(dr("CopyNo").ToString)
                UserOldNo = dr("UserID").ToString
                ' Sets the window title and the posting labels from the posted state and the
                ' saving user.
                PostGaid(dr("UserID").ToString)


            End If
            ' The reader and connection are closed before the grid loaders run; each adapter below
            ' works from the connection string on its own.
            dr.Close()
            cn.Close()
            ' Order matters. FillGridAdju fills the grids that SUMTotal and FillGridEx's totals
            ' read. PostDone comes after SetThisFormPermissions, so it can only disable buttons
            ' that the permissions enabled.
            FillGridAdju()
            FillGridEx("S")
            SUMTotal()
            SetThisFormPermissions()
            PerPrice()
            PostDone()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Decides whether the shown document can still be changed. Editing and deleting are turned off
    ''' when the allowed days have passed, or when the document is posted and the user lacks
    ''' permission 342. The security label then reports the resulting level.
    ''' </summary>
    Public Sub PostDone()
        Dim dato1 As String = Format(Now, "yyyy/MM/dd")
        ' Both dates use a year/month/day text form, so comparing the strings orders them like
        ' dates. With PostDayNo 5, editing and deleting close once today is more than 5 days after
        ' the invoice date. With no date shown (no record), nothing is locked here.
        Dim dato2 As String = If(IsDate(DTInvoice.Text), Format(DateAdd(DateInterval.Day, CInt(PostDayNo), CDate(DTInvoice.Text)), "yyy/MM/dd"), dato1)
        If dato1 > dato2 Then
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
        ' Users holding permission 342 can still edit or delete a posted document. A non-zero
        ' DocmentPost result is the same test PostGaid uses to show the document as posted.
        If Not ClsPer.HasPermission(PermissionString, 342) Then
            If Clsmain.DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, 28) <> 0 Then
                BtnEdit.Enabled = False
                BtnDelete.Enabled = False

            End If
        End If
        ' Three levels follow from the final button state: delete allowed gives the pink label,
        ' edit only gives khaki, and neither gives green-yellow.
        If BtnDelete.Enabled = True Then
            LblSecurityInNo.Text = Clsmain.GetMsg("LewSe")
            LblSecurityInNo.BackColor = Color.Pink
        ElseIf BtnEdit.Enabled = True Then
            LblSecurityInNo.Text = Clsmain.GetMsg("MidSe")
            LblSecurityInNo.BackColor = Color.Khaki
        Else
            LblSecurityInNo.Text = Clsmain.GetMsg("HiSe")
            LblSecurityInNo.BackColor = Color.GreenYellow

        End If

    End Sub
    ''' <summary>
    ''' Returns without changes when no invoice number is loaded. The number from DocmentPost
    ''' appears in the title, and BtnBrowseGaid is enabled, only when that number is non-zero. The
    ''' number and the user ID are also kept in LblGaidNo and LblUserNo, and errors are swallowed.
    ''' </summary>
    Public Sub PostGaid(UserIDR As String)
        Try
            If TxtInvoiceNo.Text <> "" Then
                Dim GaidNoR As String = Clsmain.DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, 28)
                If GaidNoR <> 0 Then
                    Me.Text = Clsmain.GetMsg("OrderProductionSort") & " | " & Clsmain.GetMsg("PostInvoice") & " : " & GaidNoR & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = True
                Else
                    Me.Text = Clsmain.GetMsg("OrderProductionSort") & " | " & Clsmain.GetMsg("NotPostInvoice") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = False
                End If
                LblGaidNo.Text = GaidNoR
                LblUserNo.Text = UserIDR
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sums the Quantity column of the top-level grid into LbLItemQty, rounded to two decimals; for
    ''' example, rows of 2.5 and 1.25 give 3.75. LblReturnInNo is reset to 0 and is not recomputed
    ''' here.
    ''' </summary>
    Private Sub SUMTotal()
        LbLItemQty.Text = "0"
        LblReturnInNo.Text = "0"
        For Each rowT As DataGridViewRow In DGVINVOICE.Rows
            LbLItemQty.Text = Val(rowT.Cells("Quantity").Value) + Val(LbLItemQty.Text)

        Next
        LbLItemQty.Text = Math.Round(Val(LbLItemQty.Text), 2)
    End Sub
    ''' <summary>
    ''' Loads the document's top-level rows (ProductItem '0') in ID order into TbD. Each item name
    ''' is shown in the current language, with ' # ' and the batch number appended when a batch
    ''' exists. The language must be ar-Sa or en-Us; any other value leaves the column name empty
    ''' and the query fails.
    ''' </summary>
    Private Sub FillGridAdju()
        Dim AccountName As String = ""
        If currentLanguage = "ar-Sa" Then
            AccountName = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            AccountName = "ItemNameEng"
        End If
        Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then " &
                                "(Select " & AccountName & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) else (select " & AccountName & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) +' # '+ BatchNo end  as CmbItemNameD" & ",UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem from AllInvoicesDetails where" &
                                            " InvoiceCode =@InvoiceCode and ProductItem='0' Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        ' A SqlCommandBuilder is attached so the adapter can generate insert, update and delete
        ' commands. The form-level cmd ends up holding the builder for whichever grid was filled
        ' last.
        cmd = New SqlCommandBuilder(Ad)
        ' Clearing first keeps rows of the previously shown document out of the table, since Fill
        ' adds to the rows already there.
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
        LblCountNo.Text = DGVINVOICE.Rows.Count
        ' The component and combined grids are refreshed right after, so every grid shows the same
        ' code from TxtID.
        FillData()
        FillGridMat()
        FillGridProd()
    End Sub
    ''' <summary>
    ''' Loads the component rows (ProductItem not '0') into TbR using R-suffixed names.
    ''' GetMatrialsItems fills the same columns, so DGVINVOICER and FillPriceExpress work on one
    ''' layout. Unit and warehouse names come from fixed columns here, not language-specific ones,
    ''' and ADDTotal runs once the grid is bound.
    ''' </summary>
    Private Sub FillGridMat()
        Dim AccountName As String = ""
        If currentLanguage = "ar-Sa" Then
            AccountName = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            AccountName = "ItemNameEng"
        End If
        Ad = New SqlDataAdapter("Select ItemID as ItemIDR, " &
                                " Case When  BatchNo ='' then " & AccountName & " else " & AccountName & " +' # '+ BatchNo " &
                                "end  as ItemName" & ",UnitID as UnitIDR,Unit,WarehouseID as WarehouseIDR," &
                                "Warehouse as CmbWarehouse,BatchNo as BatchNoR,Quantity as QuantityR,QuantityBouns as QuantityBounsR,QuantityFull as QuantityFullR,Price as PriceR,TotalDetails as TotalDetailsR " &
                                ",DiscountDetails as DiscountDetailsR,NetDetails as NetDetailsR,ProductItem as ProductItemR,OfferItem as OfferItemR,OtherPrice as OtherPriceR,NotesItem as NotesItemR from ViewAllInvoice_InvoiceDetails where" &
                                            " InvoiceCode =@InvoiceCode and ProductItem<>'0'", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        cmd = New SqlCommandBuilder(Ad)
        TbR.Clear()
        Ad.Fill(TbR)
        DGVINVOICER.DataSource = TbR
        ADDTotal()
    End Sub
    ''' <summary>
    ''' Loads every detail row of the document, top-level and component alike, into TbC using
    ''' C-suffixed names. Rows are ordered by InvoiceID, OfferItem and ProductItem, and unit and
    ''' warehouse names follow the current language.
    ''' </summary>
    Private Sub FillGridProd()
        Dim AccountName As String = ""
        Dim Unit As String = ""
        Dim Warehouse As String = ""
        If currentLanguage = "ar-Sa" Then
            AccountName = "ItemName"
            Unit = "Unit"
            Warehouse = "Warehouse"
        ElseIf currentLanguage = "en-Us" Then
            AccountName = "ItemNameEng"
            Unit = "UnitEng"
            Warehouse = "WarehouseEng"
        End If

        Ad = New SqlDataAdapter("Select ItemID as ItemIDC," &
                                "  Case When  BatchNo ='' then " & AccountName & " else " & AccountName & " +' # '+ BatchNo " &
                                "end as ItemNameC" & ",UnitID as UnitIDC," & Unit & " as UnitC,WarehouseID as WarehouseIDC," &
                                Warehouse & " as WarehouseC,BatchNo as BatchNoC,Quantity as QuantityC,QuantityFull as QuantityFullC,Price as PriceC ,TotalDetails as TotalDetailsC,DiscountDetails as DiscountDetailsC,NetDetails as NetDetailsC,ProductItem as ProductItemC,OtherPrice as OtherPriceC from ViewAllInvoice_InvoiceDetails where" &
                                            " InvoiceCode =@InvoiceCode Order By  InvoiceID, OfferItem,ProductItem", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        cmd = New SqlCommandBuilder(Ad)
        TbC.Clear()
        Ad.Fill(TbC)
        DGVINVOICEC.DataSource = TbC

    End Sub
    ''' <summary>
    ''' Rebuilds TbR from scratch by asking GetMatrialsItems for the components of each top-level
    ''' row. Each call passes that row's item, unit, quantities and price, and the grid's blank
    ''' new-entry row is skipped.
    ''' </summary>
    Private Sub FillPriceMatrila()
        TbR.Clear()
        If DGVINVOICE.Rows.Count > 0 Then
            For Each Rowas As DataGridViewRow In DGVINVOICE.Rows
                If Not Rowas.IsNewRow Then
                    GetMatrialsItems(Rowas.Cells("ItemID").Value, Rowas.Cells("UnitID").Value, Rowas.Cells("Quantity").Value, Rowas.Cells("QuantityFull").Value, Rowas.Cells("Price").Value)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Spreads the expense total over the component rows in proportion to their totals. The ratio
    ''' is SUMTotalNE over Amount divided by SUMTotalM over TotalDetailsR, and it is 0 when the
    ''' divisor is 0. Example: components totalling 1000 with expenses of 150 give 0.15, so a row
    ''' totalling 200 gets 30 in DiscountDetailsR, rounded to four decimals.
    ''' </summary>
    Private Sub FillPriceExpress()
        Dim TotalDisCount As String = SUMTotalM("TotalDetailsR")
        Dim NetDisCount As String = SUMTotalNE("Amount")
        Dim PercentP As Double = 0
        If Val(TotalDisCount) = 0 Then
            PercentP = 0
        Else
            PercentP = Val(NetDisCount) / Val(TotalDisCount)
        End If

        If DGVINVOICER.Rows.Count > 0 Then
            For Each Rowas As DataGridViewRow In DGVINVOICER.Rows
                If Not Rowas.IsNewRow Then
                    ' Rows without an item ID, and rows whose ProductItemR is '0', are left
                    ' unchanged.
                    If IsDBNull(Rowas.Cells("ItemIDR").Value) = True Then
                    Else
                        If Rowas.Cells("ProductItemR").Value <> "0" Then
                            Rowas.Cells("DiscountDetailsR").Value = Math.Round(Val(Rowas.Cells("TotalDetailsR").Value * PercentP), 4)

                        End If
                    End If
                End If
            Next
        End If


    End Sub


    ''' <summary>
    ''' Appends to TbR one row for each entry View_Complex lists for the given item and unit in the
    ''' current branch. Each row links back to the top-level item through ProductItemR and
    ''' OfferItemR and takes its QuantityFullR from the view's Qty. The passed price is used unless
    ''' it is 0, in which case UnitPriceAverage is used. Errors are swallowed, so rows already added
    ''' stay in the table.
    ''' </summary>
    Public Sub GetMatrialsItems(ByVal IteID As String, UniID As String, Qty As String, QtyF As String, PriceIt As String)
        Try
            Dim AccountName As String = ""
            Dim WarehouseName As String = ""
            Dim UnitName As String = ""
            If currentLanguage = "ar-Sa" Then
                AccountName = "ItemName"
                WarehouseName = "BWBrWaName"
                UnitName = "MName"
            ElseIf currentLanguage = "en-Us" Then
                AccountName = "ItemNameEng"
                WarehouseName = "BWBrWaNameEng"
                UnitName = "MNameEng"
            End If

            Dim Combinepayment As String = ""

            Dim cn As New SqlConnection
            cn.ConnectionString = SqlConstring
            cn.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = cn
            cmd.CommandText = "Select ItemID," & AccountName & " as ItemName,BranchID,UnitID," & UnitName & " as MName,Qty,WareHouseID," & WarehouseName & " as BWBrWaName,BatchNo,UnitPriceAverage from View_Complex " &
                                        "where JoinItem=@JoinItem and JoinUnitID=@JoinUnitID and BranchID=" & BranchID & " "
            ' If(x, "") sends an empty string in place of Nothing, so each parameter always
            ' carries a value.
            cmd.Parameters.AddWithValue("@JoinItem", If(IteID, ""))
            cmd.Parameters.AddWithValue("@JoinUnitID", If(UniID, ""))
            Dim dr3 As SqlDataReader = cmd.ExecuteReader()
            While dr3.Read
                ' The two branches build identical rows except for QuantityR. It is 0 when X is
                ' False; otherwise it is the quantity already saved for this component in the
                ' current document, read through GetEnter8.
                If X = False Then
                    Dim Rowc As DataRow = TbR.NewRow
                    Rowc("ItemIDR") = dr3("ItemID").ToString
                    If dr3("BatchNo").ToString = "" Then
                        Rowc("ItemName") = dr3("ItemName").ToString
                    Else
                        Rowc("ItemName") = dr3("ItemName").ToString & " # " & dr3("BatchNo").ToString
                    End If
                    Rowc("UnitIDR") = dr3("UnitID").ToString
                    Rowc("Unit") = dr3("MName").ToString
                    Rowc("WarehouseIDR") = dr3("WareHouseID").ToString
                    Rowc("CmbWarehouse") = dr3("BWBrWaName").ToString
                    Rowc("QuantityR") = 0
                    Rowc("QuantityBounsR") = 0
                    If Val(PriceIt) = 0 Then
                        Rowc("PriceR") = Val(dr3("UnitPriceAverage").ToString)
                    Else
                        Rowc("PriceR") = Val(PriceIt)
                    End If
                    Rowc("TotalDetailsR") = 0
                    Rowc("DiscountDetailsR") = 0
                    Rowc("NetDetailsR") = 0
                    Rowc("QuantityFullR") = Val(dr3("Qty").ToString)
                    Rowc("ProductItemR") = IteID
                    Rowc("OfferItemR") = IteID
                    Rowc("OtherPriceR") = 0
                    Rowc("NotesItemR") = ""
                    Rowc("BatchNoR") = dr3("BatchNo").ToString
                    TbR.Rows.Add(Rowc)
                    DGVINVOICER.DataSource = TbR
                Else
                    Dim Rowc As DataRow = TbR.NewRow
                    Rowc("ItemIDR") = dr3("ItemID").ToString
                    If dr3("BatchNo").ToString = "" Then
                        Rowc("ItemName") = dr3("ItemName").ToString
                    Else
                        Rowc("ItemName") = dr3("ItemName").ToString & " # " & dr3("BatchNo").ToString
                    End If
                    Rowc("UnitIDR") = dr3("UnitID").ToString
                    Rowc("Unit") = dr3("MName").ToString
                    Rowc("WarehouseIDR") = dr3("WareHouseID").ToString
                    Rowc("CmbWarehouse") = dr3("BWBrWaName").ToString

                    Rowc("QuantityR") = GetEnter8(Rowc("ItemIDR"), IteID, Rowc("UnitIDR"), dr3("WareHouseID").ToString, dr3("BatchNo").ToString)
                    Rowc("QuantityBounsR") = 0
                    If Val(PriceIt) = 0 Then
                        Rowc("PriceR") = Val(dr3("UnitPriceAverage").ToString)
                    Else
                        Rowc("PriceR") = Val(PriceIt)
                    End If
                    Rowc("TotalDetailsR") = 0
                    Rowc("DiscountDetailsR") = 0
                    Rowc("NetDetailsR") = 0
                    Rowc("QuantityFullR") = Val(dr3("Qty").ToString)
                    Rowc("ProductItemR") = IteID
                    Rowc("OfferItemR") = IteID
                    Rowc("OtherPriceR") = 0
                    Rowc("NotesItemR") = ""
                    Rowc("BatchNoR") = dr3("BatchNo").ToString
                    TbR.Rows.Add(Rowc)
                    DGVINVOICER.DataSource = TbR


                End If
            End While

            dr3.Close()
            cn.Close()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns the Quantity stored in AllInvoicesDetails for the document in TxtID that matches the
    ''' item, product item, unit, warehouse and batch; if several rows match, only the first is
    ''' used. It returns "0" when nothing matches or the database call fails, because that default
    ''' is set before anything can throw.
    ''' </summary>
    Public Function GetEnter8(IR As String, IP As String, U As String, WareID As String, BatchNo As String)
        Try


            GetEnter8 = "0"
            Dim cn1 As New SqlConnection
            cn1.ConnectionString = SqlConstring
            Dim cmd1 As New SqlCommand
            cmd1.Connection = cn1
            cn1.Open()
            cmd1.CommandText = "SELECT Quantity FROM AllInvoicesDetails WHERE " &
                " InvoiceCode=@InvoiceCode and  " &
                "ItemID=@ItemID " &
                " and ProductItem=@ProductItem and UnitID=@UnitID and WarehouseID=@WarehouseID and BatchNo=@BatchNo"
            cmd1.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            cmd1.Parameters.AddWithValue("@ItemID", If(IR, ""))
            cmd1.Parameters.AddWithValue("@ProductItem", If(IP, ""))
            cmd1.Parameters.AddWithValue("@UnitID", If(U, ""))
            cmd1.Parameters.AddWithValue("@WarehouseID", If(WareID, ""))
            cmd1.Parameters.AddWithValue("@BatchNo", If(BatchNo, ""))
            Dim dr As SqlDataReader = cmd1.ExecuteReader()
            If dr.Read Then
                GetEnter8 = Val(dr("Quantity"))
            End If
            cmd1.Dispose()
            dr.Close()
            cn1.Close()
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Loads the expense grid TbE. With "N", every cost item in View_CostProduction is priced
    ''' fresh: CostType 0 yields CostPercent × component total × 0.01, and any other type yields
    ''' CostPercent × production quantity, both rounded to two decimals. With "S", only cost items
    ''' saved for this document and branch are listed, with their stored percent, amount and notes.
    ''' </summary>
    Private Sub FillGridEx(T As String)
        Try


            Dim AccountName As String = ""
            Dim ExType As String = ""
            If currentLanguage = "ar-Sa" Then
                AccountName = "AccName"
                ExType = "CostName"
            ElseIf currentLanguage = "en-Us" Then
                AccountName = "AccNameEng"
                ExType = "CostNameEng"
            End If


            ' For example, CostPercent 5 on a component total of 2000 gives 100, while 3 per unit
            ' with a production quantity of 40 gives 120. Both totals are inserted as text into
            ' the SQL, and only the "N" query uses them.
            Dim TotalValue As String = SUMTotalM("TotalDetailsR")
            Dim TotalqtyProduction As String = SUMTotalP("Quantity")

            If T = "N" Then

                Ad = New SqlDataAdapter("Select CostNo," & ExType & "  +' | '+ " & AccountName & " as CostName,CostPercent,Case When CostType=0 Then '(%)' else '(*)' End as Ty,Case When CostType=0 " &
                                     "then Round((CostPercent*" & TotalValue & ")*(0.01),2) else Round((CostPercent*" & TotalqtyProduction & "),2) End as Amount,'' as Notes from View_CostProduction", SqlConstring)
            ElseIf T = "S" Then

                Ad = New SqlDataAdapter("Select CostNo," & ExType & "  +' | '+ " & AccountName & " as CostName,isnull((Select CostPerValue  from ExpensesProduction where ExpensesProduction.CostNo=View_CostProduction.CostNo and ExpensesProduction.InvoiceCode=@InvoiceCode  and BranchID=" & BranchID & " ),0) as CostPercent,Case When CostType=0 Then '(%)' else '(*)' End as Ty, isnull((Select CostAmount" &
                                     "  from ExpensesProduction where ExpensesProduction.CostNo=View_CostProduction.CostNo and ExpensesProduction.InvoiceCode=@InvoiceCode  and BranchID=" & BranchID & " ),0) as Amount,(Select CostNotes from ExpensesProduction where ExpensesProduction.CostNo=View_CostProduction.CostNo" &
                                     " and ExpensesProduction.InvoiceCode=@InvoiceCode  and BranchID=" & BranchID & " ) as Notes from View_CostProduction where CostNo in (Select CostNo from ExpensesProduction where BranchID=" & BranchID & " and InvoiceCode=@InvoiceCode)", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            End If

            cmd = New SqlCommandBuilder(Ad)
            TbE.Clear()
            Ad.Fill(TbE)
            DGVINVOICEE.DataSource = TbE
            ' ADDTotalEx runs only while BtnSave is disabled.
            If BtnSave.Enabled = False Then
                ADDTotalEx()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()
    End Sub
    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()
    End Sub
    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' Stops at the first entry; each step reloads the whole document through GetInvoiceShow.
    ''' </summary>
    Private Sub BTNPREVIETRECORD()
        If LisNo.SelectedIndex > 0 Then
            LisNo.SelectedIndex = LisNo.SelectedIndex - 1
            GetInvoiceShow()
        End If
    End Sub
    ''' <summary>
    ''' Stops at the last entry, so the index never passes Items.Count - 1.
    ''' </summary>
    Private Sub BTNNEXTRECORD()

        If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then
            LisNo.SelectedIndex = LisNo.SelectedIndex + 1
            GetInvoiceShow()
        End If
    End Sub
    ''' <summary>
    ''' With an empty list the index becomes -1 and no item is selected, so GetInvoiceShow looks up
    ''' an empty code.
    ''' </summary>
    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub
End Class
