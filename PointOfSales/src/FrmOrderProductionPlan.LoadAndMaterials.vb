' Loads and browses saved production-plan documents (AllInvoices rows with FrmValue 27) and works
' out the raw materials that each planned product needs. On Load the form fills its lookup combos
' in the current language and reads system settings. On Shown it loads the user's permission
' string, fills the document list LisNo, and opens either the document named in DocNoR or the last
' one. Every navigation goes through GetInvoiceShow, which fills the header, then the product grid
' from TbD, then the materials grid from TbR, and then updates the navigation buttons and archive
' locks. Both grids reuse the shared adapter Ad and builder cmd, so each fill replaces the ones
' made before it.
Imports System.Data.SqlClient
Partial Public Class FrmOrderProductionPlan
    Inherits System.Windows.Forms.Form

    Private Sub FrmOrderProductionPlan_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LblBrCode.Text = BranchCodeNo
        ' Only "ar-Sa" and "en-Us" are handled here; any other language leaves these three combos
        ' unfilled.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX6("ViewWarwHouseRelted", "BWBrWaName", "WarehouseID", "BranchID", BranchID, CmbWarehouseFrom)
        ElseIf currentLanguage = "en-Us" Then

            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX6("ViewWarwHouseRelted", "BWBrWaNameEng", "WarehouseID", "BranchID", BranchID, CmbWarehouseFrom)
            ' Only the English layout is mirrored, after its combos are filled; Arabic keeps the
            ' designer positions.
            flipflop()
        End If

        ' Links the item-number and item-name combos for this branch.
        Clsmain.SetAutoCompleteT(CmbItemNo, CmbItemName, "4", BranchID)
        Call FillComboBoxes()
        Call GetSetting()
    End Sub
    ''' <summary>
    ''' Copies the first SettingSystem row into the globals CalnderID and ChangeUserNo; if the table
    ''' is empty, both keep whatever values they already held.
    ''' </summary>
    Public Sub GetSetting()
        Dim ConectionClass As New SqlConnection
        ConectionClass.ConnectionString = SqlConstring
        Dim cmditm As New SqlCommand
        cmditm.Connection = ConectionClass
        ConectionClass.Open()
        cmditm.CommandText = "SELECT * FROM  SettingSystem"
        Dim ReadItems As SqlDataReader = cmditm.ExecuteReader
        If ReadItems.Read Then
            ' Val turns a non-numeric calendar setting into 0 instead of throwing.
            CalnderID = Val(ReadItems.Item("TypeCalendarNo"))
            ChangeUserNo = ReadItems.Item("ChangeUserDoc")
        End If
        cmditm.Dispose()
        ReadItems.Close()
        ConectionClass.Close()

    End Sub
    ''' <summary>
    ''' Binds CmbStats to the MainData entries for MFrmValue 12; LoadDispayInvoices later selects
    ''' one of them from the stored UpdatePrice value.
    ''' </summary>
    Public Sub FillComboBoxes()
        Dim ds As New DataSet
        Dim sql As String
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=12"
        Clsmain.filldataset(CmbStats, ds, sql, "2")
        CmbStats.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Mirrors layout horizontally by giving each control a new Left equal to parent width minus
    ''' its old right edge; for example, on an 800-wide tab page a control at Left 10 with Width 100
    ''' moves to Left 690. Only controls placed directly on a TabPage, and controls one level inside
    ''' a Panel on that page, are moved.
    ''' </summary>
    Public Sub flipflop()
        For Each c As Control In Controls
            With c
            End With
            For Each tp As Control In c.Controls
                If TypeOf tp Is TabPage Then
                    For Each ctrl As Control In tp.Controls
                        With ctrl
                            .Location = New Point(Val(tp.Width - (.Left + .Width)), .Top)
                        End With
                        ' Flip controls within panels 
                        If TypeOf ctrl Is Panel Then
                            For Each pCtrl As Control In ctrl.Controls
                                With pCtrl
                                    .Location = New Point(Val(ctrl.Width - (.Left + .Width)), .Top)
                                End With
                            Next
                        End If
                    Next
                End If
            Next
        Next
        ' The product grid is kept left-to-right after the layout is mirrored.
        DGVINVOICE.RightToLeft = Windows.Forms.RightToLeft.No
    End Sub

    Private Sub FrmOrderProductionPlan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means an edit may be pending, so closing then needs confirmation;
        ' otherwise the form closes without asking.
        If BtnSave.Enabled = True Then
            ' The DialogResult is stored as its numeric text, which compares equal to vbYes under
            ' the project's loose conversion; No, the default button, cancels the close.
            Dim msgR = CStr(MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign))
            If msgR = vbYes Then
            Else
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub FrmOrderProductionPlan_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The permission string is read for this user and branch before the list is filled,
        ' because FILLCOMBOBOXUSER8 receives it and SetThisFormPermissions reads it later.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        BTNENABLEDTRUE()
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "27", LisNo, DocNoR, PermissionString)
        ' DocNoR is set through GetTypeAddj before the form is shown. If that code is not among
        ' the listed documents, LisNo.Text will not match it, so a message is shown and the last
        ' document opens instead.
        If Not DocNoR.ToString = "" Then
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                Call GetInvoiceShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        Else
            BTNLASTRECORD()
        End If
        ' Cleared so a later opening of the form does not reuse the same request.
        DocNoR = ""

    End Sub

    ''' <summary>
    ''' The order matters: ArchiveFiles runs last so that its locks override the buttons enabled by
    ''' SetThisFormPermissions inside LoadDispayInvoices.
    ''' </summary>
    Public Sub GetInvoiceShow()
        Try
            TxtID.Text = LisNo.SelectedValue
            Call LoadDispayInvoices()
            Call RecordCount()
            Call ArchiveFiles()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' When FYear is set, the editing buttons are disabled; it only disables them and never turns
    ''' any button back on.
    ''' </summary>
    Public Sub ArchiveFiles()
        Dim YearSt As Boolean = FYear
        If YearSt = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Each button follows its own permission code through ClsPer.HasPermission; Save and Undo are
    ''' left as they are.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 523)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 524)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 525)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 526)
        BtnFind.Enabled = ClsPer.HasPermission(PermissionString, 527)
    End Sub
    ''' <summary>
    ''' Stores the document code to open; FrmOrderProductionPlan_Shown reads DocNoR and then clears
    ''' it.
    ''' </summary>
    Public Function GetTypeAddj(ByVal Addj As String, ByVal DocNo As String)
        DocNoR = DocNo

    End Function
    Private Sub LoadDispayInvoices()
        Try
            Dim Str1 As String = ""

            Dim ConectionClass As New SqlConnection
            ConectionClass.ConnectionString = SqlConstring
            ConectionClass.Open()
            Dim cmditm As New SqlCommand
            cmditm.Connection = ConectionClass
            Dim I As Int16 = 0

            ' TxtID holds the InvoiceCode chosen in LisNo; the query also limits results to the
            ' current branch and FinancialID.
            cmditm.CommandText = "Select * from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=27 and InvoiceCode=@InvoiceCode"
            cmditm.Parameters.AddWithValue("@BranchID", BranchID)
            cmditm.Parameters.AddWithValue("@FinancialID", FinancialID)
            cmditm.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            Dim ReadSalesR As SqlDataReader = cmditm.ExecuteReader

            ' If no row matches, the header fields keep their previous contents, but both grids
            ' are still refilled for the code in TxtID.
            If ReadSalesR.Read Then
                TxtID.Text = ReadSalesR.Item("InvoiceCode").ToString
                TxtInvoiceNo.Text = ReadSalesR.Item("InvoiceID").ToString
                TxtNote.Text = ReadSalesR.Item("Note").ToString
                CmbStats.SelectedValue = ReadSalesR.Item("UpdatePrice").ToString
                DTStart.Text = ReadSalesR.Item("ProvInvDate").ToString
                DtEnd.Text = ReadSalesR.Item("DateEnd").ToString
                ' Val makes an empty OrderPurchase show as 0.
                TxtQutNo.Text = Val(ReadSalesR.Item("OrderPurchase").ToString)

                ' UserOldNo keeps the ID of the user stored on the document, and PostGaid shows
                ' that user's name in the title bar.
                UserOldNo = ReadSalesR.Item("UserID").ToString
                PostGaid(ReadSalesR.Item("UserID").ToString)
            End If
            ReadSalesR.Close()
            ConectionClass.Close()

            Call FillGridAdju()
            ' Permissions are applied only after the grids are filled, so they reflect the
            ' document that was just loaded.
            SetThisFormPermissions()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub PostGaid(ByVal UserIDR As String)
        Try
            ' TxtInvoiceNo is set only when LoadDispayInvoices found the document, so an unknown
            ' code leaves the title unchanged.
            If TxtInvoiceNo.Text <> "" Then
                Me.Text = Clsmain.GetMsg("OrderPlanProduction") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the planned products, which are detail rows with ProductItem '0'. The item name gets
    ''' the batch appended when there is one; for example, item "Cake" with batch "B7" shows as
    ''' "Cake # B7".
    ''' </summary>
    Private Sub FillGridAdju()

        Dim strItem As String = ""
        If currentLanguage = "ar-Sa" Then
            strItem = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            strItem = "ItemNameEng"
        End If
        Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then (Select " & strItem & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) else (select " & strItem & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem from AllInvoicesDetails where InvoiceCode =@InvoiceCode and ProductItem='0' Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        ' The builder generates save commands for Ad, but FillGridMat replaces both Ad and cmd
        ' straight after, so at the end they refer to the materials query.
        cmd = New SqlCommandBuilder(Ad)
        ' TbD is cleared first because Fill would otherwise add these rows to the previous
        ' document's rows.
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
        ' Materials are loaded only after the products grid and FillData have finished.
        Call FillData()
        Call FillGridMat()
    End Sub

    ''' <summary>
    ''' Loads the material rows (ProductItem not '0') into TbR, whose columns carry the R-suffixed
    ''' names that GetMatrialsItems also writes.
    ''' </summary>
    Private Sub FillGridMat()
        Dim strItem As String = "", strUnit As String = ""
        Dim strWarehouse As String = ""
        If currentLanguage = "ar-Sa" Then
            strItem = "ItemName"
            strUnit = "Unit"
            strWarehouse = "Warehouse"
        ElseIf currentLanguage = "en-Us" Then
            strItem = "ItemNameEng"
            strUnit = "UnitEng"
            strWarehouse = "WarehouseEng"
        End If
        ' QtyAv is the available stock for the same item, warehouse, batch and branch, divided by
        ' QuantityFull and rounded down; missing stock counts as 0. NetDetailsR is QtyAv minus the
        ' planned quantity. For example, stock 25 with QuantityFull 12 gives QtyAv 2, and a
        ' planned 3 gives NetDetailsR -1.
        Ad = New SqlDataAdapter("Select ItemID as ItemIDR, " &
                                "Case When  BatchNo ='' then " & strItem & " else " & strItem & " +' # '+ BatchNo end as ItemName," &
                                "UnitID as UnitIDR," & strUnit & " as Unit," &
                                "WarehouseID as WarehouseIDR," & strWarehouse & " as Warehouse," &
                                "Quantity as QuantityR," &
                                "floor(isnull((Select QuantityAv from Quantity where Quantity.ItemID=ViewAllInvoice_InvoiceDetails.ItemID and Quantity.WareHouseID=ViewAllInvoice_InvoiceDetails.WareHouseID and Quantity.BatchNo=ViewAllInvoice_InvoiceDetails.BatchNo and BranchID=@BranchID),0)/QuantityFull) as QtyAv,BatchNo as BatchNoR,QuantityFull as QuantityFullR,floor(isnull((Select QuantityAv from Quantity where Quantity.ItemID=ViewAllInvoice_InvoiceDetails.ItemID and Quantity.WareHouseID=ViewAllInvoice_InvoiceDetails.WareHouseID  and Quantity.BatchNo=ViewAllInvoice_InvoiceDetails.BatchNo and BranchID=@BranchID),0)/QuantityFull)-Quantity as NetDetailsR,ProductItem as ProductItemR,OfferItem as OfferItemR " &
                                       "from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and ProductItem<>'0'",
                                       SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        cmd = New SqlCommandBuilder(Ad)
        TbR.Clear()
        Ad.Fill(TbR)
        DGVINVOICER.DataSource = TbR
        ' Totals and the source-warehouse display are refreshed from the newly loaded TbR.
        Call ADDTotal()
        Call ShowWarehouseFrom()
    End Sub
    ''' <summary>
    ''' Rebuilds all materials from the current product rows. Clearing TbR first means merged
    ''' quantities are recalculated from zero rather than added on top of the old ones.
    ''' </summary>
    Private Sub FillPriceMatrila()
        TbR.Clear()
        If DGVINVOICE.Rows.Count > 0 Then
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                If Not r.IsNewRow Then
                    ' The grid's new-row placeholder is skipped because it has no product values.
                    Call GetMatrialsItems(r.Cells("ItemID").Value, r.Cells("Quantity").Value, r.Cells("QuantityFull").Value, r.Cells("WarehouseID").Value)
                End If
            Next
        End If
        Call ADDTotal()
    End Sub
    ''' <summary>
    ''' Expands one product into the components listed for it in View_ItemsProductionUnit for this
    ''' branch, adding new TbR rows or increasing rows that already exist.
    ''' </summary>
    Public Sub GetMatrialsItems(ByVal ItemsID As String, ByVal Qty As String, ByVal QtyF As String, ByVal WareID As String)
        Try
            Dim Str1 As String = ""

            Dim ConectionClass As New SqlConnection
            ConectionClass.ConnectionString = SqlConstring
            ConectionClass.Open()
            Dim cmditm As New SqlCommand
            cmditm.Connection = ConectionClass
            cmditm.CommandText = "Select * from View_ItemsProductionUnit where ProductItem=@ProductItem and BranchID=@BranchID"
            cmditm.Parameters.AddWithValue("@ProductItem", ItemsID)
            cmditm.Parameters.AddWithValue("@BranchID", BranchID)
            Dim ReadSalesR As SqlDataReader = cmditm.ExecuteReader
            While ReadSalesR.Read
                ' IsValis1 returns an empty string when no materials row yet matches this
                ' component's item, unit and batch; otherwise it returns the index of the row to
                ' add to.
                Dim i As String = IsValis1(ReadSalesR.Item("ItemID").ToString, ReadSalesR.Item("UnitID").ToString, ReadSalesR.Item("BatchNo").ToString)
                If i = "" Then

                    Dim row As DataRow = TbR.NewRow
                    row("ItemIDR") = ReadSalesR.Item("ItemID").ToString
                    If currentLanguage = "ar-Sa" Then
                        If ReadSalesR.Item("BatchNo").ToString = "" Then
                            row("ItemName") = ReadSalesR.Item("ItemName").ToString
                        Else
                            row("ItemName") = ReadSalesR.Item("ItemName").ToString & " # " & ReadSalesR.Item("BatchNo").ToString
                        End If
                        row("Unit") = ReadSalesR.Item("Unit").ToString
                    ElseIf currentLanguage = "en-Us" Then

                        If ReadSalesR.Item("BatchNo").ToString = "" Then
                            row("ItemName") = ReadSalesR.Item("ItemNameEng").ToString
                        Else
                            row("ItemName") = ReadSalesR.Item("ItemNameEng").ToString & " # " & ReadSalesR.Item("BatchNo").ToString
                        End If
                        row("Unit") = ReadSalesR.Item("UnitEng").ToString
                    End If
                    row("UnitIDR") = ReadSalesR.Item("UnitID").ToString
                    ' The material takes the product row's warehouse, while its unit and
                    ' QuantityFull come from the recipe.
                    row("WarehouseIDR") = WareID
                    ' Required quantity is the recipe quantity times the product quantity times
                    ' its unit fill, rounded to 4 places; for example, 0.5 × 3 × 12 = 18.
                    row("QuantityR") = Math.Round(ReadSalesR.Item("Quantity").ToString * Val(Qty * QtyF), 4)
                    row("QuantityFullR") = Val(ReadSalesR.Item("QuantityFull").ToString)
                    ' ProductItemR 1 marks the row as a material, which matches FillGridMat's
                    ' ProductItem filter when the document is reloaded.
                    row("ProductItemR") = 1
                    row("OfferItemR") = 1
                    row("BatchNoR") = ReadSalesR.Item("BatchNo").ToString
                    TbR.Rows.Add(row)
                    DGVINVOICER.DataSource = TbR

                Else
                    ' When a row already exists, the extra amount is added and the sum is rounded
                    ' to 2 places, while new rows are rounded to 4.
                    DGVINVOICER.Rows(i).Cells("QuantityR").Value = Math.Round(Val(DGVINVOICER.Rows(i).Cells("QuantityR").Value) + Val(ReadSalesR.Item("Quantity").ToString) * Val(Qty * QtyF), 2)

                End If
            End While
            ReadSalesR.Close()
            ConectionClass.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        Call BTNPREVIETRECORD()
    End Sub
    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        Call BTNNEXTRECORD()
    End Sub
    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        Call BTNLASTRECORD()
    End Sub
    ''' <summary>
    ''' Each navigation step only moves the selection in LisNo; GetInvoiceShow then loads the
    ''' selected document.
    ''' </summary>
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        Call GetInvoiceShow()
    End Sub
    Private Sub BTNPREVIETRECORD()
        ' RecordCount disables Previous on the first entry and Next on the last, which keeps these
        ' index changes in range.
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        Call GetInvoiceShow()
    End Sub
    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        Call GetInvoiceShow()
    End Sub
    Private Sub BTNLASTRECORD()
        ' With an empty list the index becomes -1, so TxtID becomes empty and RecordCount then
        ' calls CLEARDATA because the count is 0.
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        Call GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' Shows the position as FromN, index + 1, ToN, count, and enables the buttons by position. For
    ''' example, with 5 documents at index 2 the label shows 3 and 5 and all four buttons are
    ''' enabled; at index 0, First and Previous are disabled.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim RCD As Integer
            Dim RCI As Integer
            Dim EnableFirst As Boolean = False
            Dim EnablePrev As Boolean = False
            Dim EnableNext As Boolean = False
            Dim EnableLast As Boolean = False
            RCD = LisNo.Items.Count
            RCI = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") + RCI.ToString + Clsmain.GetMsg("ToN") + RCD.ToString
            If LisNo.SelectedIndex > 0 Then
                EnableFirst = True
                EnablePrev = True
            End If
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then
                EnableNext = True
                EnableLast = True
            End If
            BtnFirst.Enabled = EnableFirst
            BtnPrevious.Enabled = EnablePrev
            BtnNext.Enabled = EnableNext
            BtnLast.Enabled = EnableLast
            If RCD = 0 Then
                CLEARDATA()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        Call BTNFIRSTRECORD()
    End Sub

    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    ''' <summary>
    ''' Enables all four buttons regardless of position; RecordCount sets them according to the
    ''' actual position.
    ''' </summary>
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub

    ''' <summary>
    ''' Accepts digits, '.', backspace and '%'; any other key is dropped by setting Handled.
    ''' </summary>
    Private Sub TxtDiscountItems_KeyPress(sender As Object, e As KeyPressEventArgs)

        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
            Exit Sub
        ElseIf Asc(e.KeyChar) = 37 Then '%
            Exit Sub
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by the quantity and cost boxes; unlike the discount filter, it does not accept '%'.
    ''' </summary>
    Private Sub TxtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtQty.KeyPress, TxtPriceCost.KeyPress
        'Allow only numbers
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
            Exit Sub
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        ' Fill quantity comes from UnitsItems for the item, unit and branch, and Val turns a
        ' missing value into 0; the cost is rounded to 4 places.
        TxtQtyFill.Text = Val(Clsmain.GetEnter8("UnitsItems", "Qty", "ItemID", CmbItemNo.Text, "UnitID", CmbUnitName.SelectedValue, "BranchID", BranchID))
        TxtPriceCost.Text = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 2)), 4)
    End Sub

    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            ' Rows can be edited or deleted only while Save is enabled.
            If BtnSave.Enabled = False Then Exit Sub
            DeleteROW = ""
            DeleteROW = e.RowIndex.ToString
            ' A click in the Delete column asks for confirmation with No as the default; a click
            ' in any other column loads that row into the entry fields.
            If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                Dim MsgStr As String = CStr(MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign))
                If MsgStr = vbYes Then
                    ' Removing the row is followed by recalculating totals and rebuilding the
                    ' materials from the remaining products.
                    ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                    CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                    ' Totals are recalculated after the row has been removed from TbD.
                    Call FillData()
                    DeleteROW = ""
                    Call ClearText()
                    CmbItemNo.Focus()
                    Call FillPriceMatrila()
                End If
            Else
                TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString

                ' Fields are filled in dependency order: item, then unit, then warehouse, then
                ' batch. The batch list is refilled by GetBatchNo for this item and warehouse
                ' before the row's batch is selected.
                CmbItemNo_Leave(sender, e)
                CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                ' Setting SelectedValue from code does not raise SelectionChangeCommitted, so the
                ' handler is called directly to fill the unit quantity and price.
                CmbUnitName_SelectionChangeCommitted(sender, e)
                CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                Call Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
                ' The row's stored CostPrice replaces the price the unit handler just looked up,
                ' so the saved cost is kept.
                TxtPriceCost.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString), 4)
                TxtQty.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handling DataError stops the grid from showing its default error dialog when a cell value
    ''' cannot be displayed or converted.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
End Class
