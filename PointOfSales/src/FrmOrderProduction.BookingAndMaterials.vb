' Loads a production document's lines back into this form, looks up an earlier transfer for the
' same booking, and works out cost amounts for the costs tab. It also drives keyboard entry of raw
' materials. FillGridAdjuReturn replays each product line through the entry combos and
' BtnAddItems, then fills TbR with the material lines and recomputes totals. GetBookingNo relies
' on GetBookingPurduction, and GetDateAcc applies a CostProduction record to the grid totals. The
' methods share the form-level Ad, cmd, TbD and TbR with the rest of the form, as well as
' BranchID, WarehousePosID and currentLanguage. Most of them do something only while BtnSave is
' enabled, that is, while the document can still be edited.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports BasicData
Imports Classes
Partial Public Class FrmOrderProduction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the product grid and, when it is empty, the material grid from invoice ID. Product
    ''' lines are pushed one at a time through the same entry controls and BtnAddItems that manual
    ''' entry uses, so the grid gets the same derived quantities and prices.
    ''' </summary>
    Private Sub FillGridAdjuReturn(ByVal ID As String)


        ' These hold column names, not values, and are spliced into the material query. They are
        ' chosen by language so that the names come back in Arabic ("ar-Sa") or English ("en-Us").
        Dim ItemName As String = ""
        Dim Unit As String = ""
        Dim Warehouse As String = ""

        If currentLanguage = "ar-Sa" Then
            ItemName = "ItemName"
            Unit = "Unit"
            Warehouse = "Warehouse"

        ElseIf currentLanguage = "en-Us" Then
            ItemName = "ItemNameEng"
            Unit = "UnitEng"
            Warehouse = "WarehouseEng"

        End If

        Dim MyDataSet As New DataSet

        ' Product lines are the non-offer rows (OfferItem='0') whose item has TypeItems=4, in
        ' insertion order by ID.
        Ad = New SqlClient.SqlDataAdapter("Select * from AllInvoicesDetails where InvoiceCode =@ID and OfferItem='0' and ItemID in (Select ItemID from Items Where TypeItems=4) Order By ID ", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@ID", If(ID, ""))
        cmd = New SqlClient.SqlCommandBuilder(Ad)
        MyDataSet.Clear()
        ' TbD is cleared first, so lines from a document loaded earlier are not left in the
        ' product grid.
        TbD.Clear()

        Ad.Fill(MyDataSet, "Pro")
        For i As Integer = 0 To MyDataSet.Tables("Pro").Rows.Count - 1 Step 1

            ' The order of steps below matters. The item number must be set before the unit and
            ' warehouse lists are filled for it, and the warehouse must be chosen before the batch
            ' list, which depends on it, is filled.
            CmbItemNo.Text = MyDataSet.Tables("Pro").Rows(i).Item("ItemID").ToString
            If currentLanguage = "ar-Sa" Then
                CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)

            ElseIf currentLanguage = "en-Us" Then
                CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
            End If
            ' A configured point-of-sale warehouse replaces the warehouse the list would otherwise
            ' show. The invoice line's own warehouse is not read.
            If WarehousePosID <> "0" Then

                CmbWarehoseName.SelectedValue = WarehousePosID
            End If

            CmbUnitName.SelectedValue = MyDataSet.Tables("Pro").Rows(i).Item("UnitID").ToString


            Call Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
            CmbBatchNo.SelectedValue = MyDataSet.Tables("Pro").Rows(i).Item("BatchNo").ToString

            ' TxtQtyFill gets the Qty column of UnitsItems for this item, unit and branch. Val
            ' turns a missing value into 0.
            TxtQtyFill.Text = Val(Clsmain.GetEnter8("UnitsItems", "Qty", "ItemID", CmbItemNo.Text, "UnitID", CmbUnitName.SelectedValue, "BranchID", BranchID))
            ' The cost price comes from PricsItems with mode 2 and is rounded to 4 decimals, for
            ' example 3.141592 becomes 3.1416.
            TxtPriceCost.Text = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 2)), 4)
            TxtQty.Text = Val(MyDataSet.Tables("Pro").Rows(i).Item("Quantity").ToString)
            ' Each pass overwrites the entry controls, so the line must be committed here before
            ' the next row is loaded.
            BtnAddItems()
        Next

        ' The material lines are loaded only when DGVINVOICER holds exactly two rows.
        If DGVINVOICER.Rows.Count - 2 = 0 Then
            ' Material lines are the OfferItem='1' rows. When a line has a batch, the name gets "
            ' # " and the batch appended. QuantityR is Quantity minus OtherPrice. QtyAv is the
            ' branch's available stock in that warehouse, in whole units of QuantityFull: with 25
            ' available and QuantityFull 12, floor(25/12) gives 2, and no stock row gives 0.
            ' Prices and totals start at 0 and are recomputed by the calls that follow the fill.
            Ad = New SqlClient.SqlDataAdapter("Select ItemID as ItemIDR, Case When  BatchNo ='' then " & ItemName & "  else " & ItemName & "  +' # '+ BatchNo end  as ItemName,UnitID as UnitIDR," & Unit & " as Unit,WarehouseID as WarehouseIDR," & Warehouse & " as Warehouse,BatchNo as BatchNoR ,(Quantity-OtherPrice) as QuantityR,floor(isnull((Select QuantityAv from Quantity where Quantity.ItemID=ViewAllInvoice_InvoiceDetails.ItemID and Quantity.WareHouseID=ViewAllInvoice_InvoiceDetails.WareHouseID  and BranchID=@BranchID),0)/QuantityFull) as QtyAv,QuantityFull as QuantityFullR,0 as PriceR,0 as TotalDetailsR ,0 as DiscountDetailsR,0 as NetDetailsR,@ProductItem as ProductItemR,OfferItem as OfferItemR,0 as OtherPriceR from ViewAllInvoice_InvoiceDetails where InvoiceCode =@ID and OfferItem='1'", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            ' Every material row is tagged with the ItemID of the first product line as
            ' ProductItemR, or with "" when there is no product row.
            Ad.SelectCommand.Parameters.AddWithValue("@ProductItem", If(MyDataSet.Tables("Pro").Rows.Count > 0, MyDataSet.Tables("Pro").Rows(0).Item("ItemID").ToString, ""))
            Ad.SelectCommand.Parameters.AddWithValue("@ID", If(ID, ""))
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            TbR.Clear()
            Ad.Fill(TbR)
            ' Binding TbR replaces whatever DGVINVOICER showed before. ADDTotal, FillPriceExpress
            ' and FillQuantity then work on these freshly loaded rows.
            DGVINVOICER.DataSource = TbR
            ADDTotal()
            FillPriceExpress()
            FillQuantity()
        End If

    End Sub
    ''' <summary>
    ''' Returns the InvoiceID of the first FrmValue=23 document in AllInvoices that matches the
    ''' selected branch (as OrderPurchase), the current branch, the financial period and the booking
    ''' number. It returns "" when there is no match or when any error occurs, because the result is
    ''' set to "" first and exceptions are swallowed.
    ''' </summary>
    Public Function GetBookingPurduction() As Object
        Try
            GetBookingPurduction = ""
            Dim Connection As New SqlConnection
            Connection.ConnectionString = SqlConstring
            Dim command As New SqlCommand
            command.Connection = Connection
            Connection.Open()
            command.CommandText = "SELECT InvoiceID FROM AllInvoices WHERE  OrderPurchase=@OrderPurchase and BranchID =@BranchID and  FinancialID=@FinancialID and BookingID=@BookingID and FrmValue=23"
            command.Parameters.AddWithValue("@OrderPurchase", CmbBranchName.SelectedValue)
            command.Parameters.AddWithValue("@BranchID", BranchID)
            command.Parameters.AddWithValue("@FinancialID", FinancialID)
            command.Parameters.AddWithValue("@BookingID", TxtBooking.Text)
            Dim reader As SqlDataReader

            reader = command.ExecuteReader()
            If reader.Read Then


                GetBookingPurduction = reader.Item(0).ToString
            End If
            command.Dispose()
            reader.Close()
            Connection.Close()


        Catch ex As Exception

        End Try
    End Function
    Private Sub TxtBooking_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBooking.Leave
        GetBookingNo()
    End Sub
    ''' <summary>
    ''' Runs when the booking box is left during editing. If GetBookingPurduction finds an earlier
    ''' document, the user must confirm before the booking's lines are loaded. Answering No leaves
    ''' the form unchanged.
    ''' </summary>
    Public Sub GetBookingNo()
        Try
            If BtnSave.Enabled = True Then
                If TxtBooking.Text <> "" Then
                    Dim bookingInvoice As String
                    Dim msg As String

                    ' Val maps both "" and a non-numeric ID to 0, so the string "0" here means no
                    ' earlier document. For example, an invoice ID of "15" becomes "15" and
                    ' triggers the prompt.
                    bookingInvoice = Val(GetBookingPurduction())
                    If bookingInvoice <> "0" Then
                        msg = MessageBox.Show(Clsmain.GetMsg("ProdcutionTransfer") & bookingInvoice & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
                        If msg = vbYes Then
                        Else

                            Exit Sub
                        End If
                    End If

                    ' Reached either when no earlier document exists or when the user answers Yes.
                    LoadDispayInvoicesReturn()
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub CmbMainAcc_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbMainAcc.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves on to the sub-account only after a real main account (any value
                ' other than "0") is chosen.
                If CmbMainAcc.SelectedValue = "0" Then
                    CmbMainAcc.Focus()

                Else
                    CmbSubAcc.Focus()
                End If
        End Select
    End Sub

    Private Sub CmbMainAcc_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbMainAcc.SelectionChangeCommitted
        FillSubCost()
    End Sub
    ''' <summary>
    ''' Reloads CmbSubAcc with the View_CostProduction rows whose CostValue equals the chosen main
    ''' account. When the main account is "0", all rows are listed.
    ''' </summary>
    Public Sub FillSubCost()

        Dim MyADOdbCostSel As String = ""
        Dim MyDataCostSel As New DataSet
        If CmbMainAcc.SelectedValue <> "0" Then

            MyADOdbCostSel = " where CostValue=" & CmbMainAcc.SelectedValue & ""
        End If
        MyADOdbCostSel = "SELECT CostNo,AccName,AccNameEng FROM View_CostProduction" + MyADOdbCostSel
        Clsmain.filldataset(CmbSubAcc, MyDataCostSel, MyADOdbCostSel, "2")

        ' The selection is reset to 0 so that a sub-account from the previous list does not stay
        ' selected.
        CmbSubAcc.SelectedValue = 0
    End Sub
    Private Sub CmbSubAcc_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbSubAcc.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If CmbSubAcc.SelectedValue = "0" Then
                    CmbSubAcc.Focus()

                Else

                    TxtAmount.Focus()
                End If
        End Select
    End Sub
    Private Sub TxtAmount_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAmount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                TxtDetails.Focus()
        End Select
    End Sub
    Private Sub BtnAddAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddAcc.Click
        BtnAddItemsAcc()
    End Sub
    Private Sub TxtDetails_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDetails.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                BtnAddAcc.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' A new sub-account recalculates the amount only while editing, so the amounts of a saved
    ''' document are not changed just by browsing it.
    ''' </summary>
    Private Sub CmbSubAcc_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbSubAcc.SelectionChangeCommitted
        If BtnSave.Enabled = True Then
            GetDateAcc()
        End If
    End Sub
    ''' <summary>
    ''' Fills the percent, the type marker and the amount from the CostProduction row of the chosen
    ''' sub-account. CostType 0 takes a percentage of the grid total: a total of 500 at 10 gives
    ''' 500*10*0.01 = 50. Any other type multiplies the summed quantity by the rate: 20 units at 3
    ''' give 60. Both results are rounded to 2 decimals.
    ''' </summary>
    Public Sub GetDateAcc()
        ' Both sums are read before the query runs. SUMTotal is taken over the TotalDetailsR
        ' column and SUMTotalN over Quantity.
        Dim total As String = SUMTotal("TotalDetailsR")
        Dim Qty As String = SUMTotalN("Quantity")
        Dim connection As New SqlConnection
        connection.ConnectionString = SqlConstring
        Dim command As New SqlCommand
        command.Connection = connection
        connection.Open()
        command.CommandText = "Select CostPercent,CostValue,CostType from CostProduction where CostNo = @CostNo"
        command.Parameters.AddWithValue("@CostNo", CmbSubAcc.SelectedValue)

        Dim reader As SqlDataReader
        reader = command.ExecuteReader()
        If reader.Read Then
            TxtPer.Text = reader("CostPercent").ToString
            If Val(reader("CostType").ToString) = 0 Then
                TxtCode.Text = "(%)"
                TxtAmount.Text = Math.Round((Val(total) * Val(TxtPer.Text) * 0.01), 2)
            Else
                TxtCode.Text = "(*)"
                TxtAmount.Text = Math.Round((Val(Qty) * Val(TxtPer.Text)), 2)
            End If

        Else
            ' When no cost row matches, all three boxes are cleared, so an old amount cannot be
            ' added by mistake.
            TxtPer.Text = ""
            TxtCode.Text = ""
            TxtAmount.Text = ""


        End If
        command.Dispose()
        reader.Close()
        connection.Close()
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Switching to the third tab puts the cursor straight on the main cost account.
        If TabControl1.SelectedIndex = 2 Then
            CmbMainAcc.Focus()
        End If
    End Sub
    Private Sub DGVINVOICE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ' Header clicks have RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' The item card opens only for a saved document (BtnSave disabled) and only when the user
        ' holds permission 22.
        If BtnSave.Enabled = False Then
            If ClsPer.HasPermission(PermissionString, 22) Then
                Dim OpenFrm As New FrmItems
                OpenFrm.MdiParent = Me.MdiParent
                OpenFrm.GetItemNo(DGVINVOICE.Rows(e.RowIndex).Cells("ItemID").Value)
                OpenFrm.Show()
            End If
        End If
    End Sub

    Private Sub CmbItemNoMr_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNoMr.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter

                If CmbItemNoMr.Text.Trim() = "" Then
                    CmbItemNoMr.Focus()
                Else
                    CmbUnitNameMr.Focus()
                End If


            ' Pressing Ctrl with text typed opens the item search dialog pre-filtered by item
            ' number. An empty ItemSearchNo after the dialog means nothing was picked, and focus
            ' stays on the item box.
            Case Keys.ControlKey
                If CmbItemNoMr.Text.Trim() <> "" Then
                    Dim OpenItems As New FrmSearchItemsAll
                    OpenItems.GETITEMSNO("", CmbItemNoMr.Text)
                    OpenItems.ShowDialog()

                    If OpenItems.ItemSearchNo.Trim() = "" Then
                        CmbItemNoMr.Focus()
                    Else

                        CmbItemNoMr.Text = OpenItems.ItemSearchNo
                        CmbItemNameMr.Text = OpenItems.ItemSearchName
                        CmbUnitNameMr.Focus()

                        CmbWarehoseNameMr.SelectedValue = OpenItems.WareSearchNo
                        CmbBatchNoR.SelectedValue = OpenItems.BacthSearchNo

                    End If

                End If


        End Select
    End Sub

    ''' <summary>
    ''' Resolves the typed item number to a name in the current language. An unknown number opens
    ''' the search dialog instead. A known number fills the unit and warehouse lists for that item
    ''' in this branch.
    ''' </summary>
    Private Sub CmbItemNoMr_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemNoMr.Leave
        Try

            If CmbItemNoMr.Text.Trim() <> "" Then
                Dim Name As String = ""

                If currentLanguage = "ar-Sa" Then
                    Name = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNoMr.Text)
                ElseIf currentLanguage = "en-Us" Then
                    Name = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNoMr.Text)
                End If

                If Name = "" Then

                    Dim OpenItems As New FrmSearchItemsAll
                    OpenItems.GETITEMSNO("", CmbItemNoMr.Text)
                    OpenItems.ShowDialog()

                    If OpenItems.ItemSearchNo.Trim() = "" Then
                        CmbItemNoMr.Focus()
                    Else

                        CmbItemNoMr.Text = OpenItems.ItemSearchNo
                        CmbItemNameMr.Text = OpenItems.ItemSearchName
                        CmbItemNoMr.Focus()
                        CmbUnitNameMr.Focus()


                        CmbWarehoseNameMr.SelectedValue = OpenItems.WareSearchNo
                        CmbItemNoMr.SelectedValue = OpenItems.BacthSearchNo


                    End If

                Else


                    CmbItemNameMr.Text = Name

                    If currentLanguage = "ar-Sa" Then

                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, "Qty", CmbUnitNameMr)

                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, CmbWarehoseNameMr)

                    ElseIf currentLanguage = "en-Us" Then

                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, "Qty", CmbUnitNameMr)

                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, CmbWarehoseNameMr)


                    End If
                    ' With a point-of-sale warehouse configured, the warehouse is fixed to it and
                    ' the list is disabled, so Enter on the unit box then skips to BtnAddMt.
                    If WarehousePosID <> "0" Then
                        CmbWarehoseNameMr.Enabled = False
                        CmbWarehoseNameMr.SelectedValue = WarehousePosID
                    End If

                    ' SelectionChangeCommitted fires only on user changes, so the handlers are
                    ' called directly here. Without these calls the quantity and price fields
                    ' would keep the previous item's values.
                    CmbUnitNameMr_SelectionChangeCommitted(sender, e)

                    CmbWarehoseNameMr_SelectionChangeCommitted(sender, e)

                End If

            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub CmbItemNameMr_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNameMr.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter

                If CmbItemNameMr.Text.Trim() = "" Then
                    CmbItemNameMr.Focus()
                Else
                    CmbUnitNameMr.Focus()
                End If


            ' Same search as on the item-number box, except the dialog is pre-filtered by name.
            Case Keys.ControlKey
                If CmbItemNameMr.Text.Trim() <> "" Then
                    Dim OpenItems As New FrmSearchItemsAll
                    OpenItems.GETITEMSNO(CmbItemNameMr.Text, "")
                    OpenItems.ShowDialog()

                    If OpenItems.ItemSearchNo.Trim() = "" Then
                        CmbItemNameMr.Focus()
                    Else

                        CmbItemNoMr.Text = OpenItems.ItemSearchNo
                        CmbItemNameMr.Text = OpenItems.ItemSearchName
                        CmbUnitNameMr.Focus()

                        CmbWarehoseNameMr.SelectedValue = OpenItems.WareSearchNo
                        CmbItemNoMr.SelectedValue = OpenItems.BacthSearchNo

                    End If

                End If


        End Select
    End Sub
    ''' <summary>
    ''' Mirror of the item-number Leave handler: the typed name is looked up in the current
    ''' language's name column to find the ItemID, and that ItemID then drives the same list filling
    ''' and refresh.
    ''' </summary>
    Private Sub CmbItemNameMr_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemNameMr.Leave
        Try


            If CmbItemNameMr.Text.Trim() <> "" Then
                Dim Code As String = ""

                If currentLanguage = "ar-Sa" Then
                    Code = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemNameMr.Text)
                ElseIf currentLanguage = "en-Us" Then
                    Code = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemNameMr.Text)
                End If

                If Code = "" Then

                    Dim OpenItems As New FrmSearchItemsAll
                    OpenItems.GETITEMSNO(CmbItemNameMr.Text, "")
                    OpenItems.ShowDialog()

                    If OpenItems.ItemSearchNo.Trim() = "" Then
                        CmbItemNameMr.Focus()
                    Else

                        CmbItemNoMr.Text = OpenItems.ItemSearchNo
                        CmbItemNameMr.Text = OpenItems.ItemSearchName
                        CmbItemNoMr.Focus()
                        CmbUnitNameMr.Focus()


                        CmbWarehoseNameMr.SelectedValue = OpenItems.WareSearchNo
                        CmbItemNoMr.SelectedValue = OpenItems.BacthSearchNo


                    End If

                Else


                    ' Setting the number is required before the list fills, because they filter on
                    ' CmbItemNoMr.Text.
                    CmbItemNoMr.Text = Code


                    If currentLanguage = "ar-Sa" Then

                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, "Qty", CmbUnitNameMr)

                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, CmbWarehoseNameMr)

                    ElseIf currentLanguage = "en-Us" Then

                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, "Qty", CmbUnitNameMr)

                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNoMr.Text, "BranchID", BranchID, CmbWarehoseNameMr)


                    End If
                    If WarehousePosID <> "0" Then
                        CmbWarehoseNameMr.Enabled = False
                        CmbWarehoseNameMr.SelectedValue = WarehousePosID
                    End If
                    CmbUnitNameMr_SelectionChangeCommitted(sender, e)
                    CmbWarehoseNameMr_SelectionChangeCommitted(sender, e)

                End If

            End If
        Catch ex As Exception

        End Try


    End Sub
    Private Sub CmbUnitNameMr_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitNameMr.KeyUp
        On Error Resume Next
        Select Case e.KeyCode



            Case Keys.Enter

                If CmbWarehoseNameMr.Enabled = True Then
                    CmbWarehoseNameMr.Focus()
                Else

                    BtnAddMt.Focus()
                End If
        End Select
    End Sub
    Private Sub CmbWarehoseNameMr_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehoseNameMr.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter

                ' Enter goes to the batch box only when a batch is selected. Otherwise the batch
                ' controls are hidden and the cursor jumps to the quantity.
                If CmbBatchNoR.SelectedValue = "" Then
                    LblBatchNoR.Visible = False
                    CmbBatchNoR.Visible = False
                    TxtQtymr.Focus()
                Else
                    LblBatchNoR.Visible = True
                    CmbBatchNoR.Visible = True
                    CmbBatchNoR.Focus()
                End If


            ' Ctrl toggles the batch controls by hand, for items whose batch has to be chosen
            ' explicitly.
            Case Keys.ControlKey
                If LblBatchNoR.Visible = True Then
                    LblBatchNoR.Visible = False
                    CmbBatchNoR.Visible = False

                Else
                    LblBatchNoR.Visible = True
                    CmbBatchNoR.Visible = True
                    CmbBatchNoR.Focus()
                End If


        End Select
    End Sub
    Private Sub BtnAddMt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddMt.Click
        BtnAddItemsMr()
    End Sub

    ''' <summary>
    ''' Uses the same lookups as the product path: the UnitsItems Qty goes to TxtQtyFillMr, and the
    ''' mode-2 price, rounded to 4 decimals, goes to TxtPriceMr.
    ''' </summary>
    Private Sub CmbUnitNameMr_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbUnitNameMr.SelectionChangeCommitted

        TxtQtyFillMr.Text = Val(Clsmain.GetEnter8("UnitsItems", "Qty", "ItemID", CmbItemNoMr.Text, "UnitID", CmbUnitNameMr.SelectedValue, "BranchID", BranchID))
        TxtPriceMr.Text = Math.Round(Val(Clsmain.PricsItems(CmbItemNoMr.Text, CmbUnitNameMr.SelectedValue, BranchID, 2)), 4)

    End Sub

    Private Sub BtnAddCostPriceMr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddCostPriceMr.Click
        ' Material cost prices are refreshed only while the document is editable.
        If BtnSave.Enabled = True Then
            FillPriceMatrila()
        End If
    End Sub
    Private Sub TxtQtymr_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQtymr.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                BtnAddMt.Focus()

        End Select
    End Sub
    ''' <summary>
    ''' GetReturnNo runs first, and the label text it leaves is the receipt number. A value of "0"
    ''' means there is none, and nothing opens.
    ''' </summary>
    Private Sub LblReturnInNo_Click(sender As Object, e As EventArgs) Handles LblReturnInNo.Click
        GetReturnNo()
        If LblReturnInNo.Text <> "0" Then
            If ClsPer.HasPermission(PermissionString, 428) Then

                Dim OpenForm As New FrmReceiptProduction
                ' A saved width for "RPro" is applied when one exists, and "0" means the form
                ' keeps its default width.
                If Clsmain.GetSizeWForm("RPro") <> "0" Then
                    OpenForm.Width = Clsmain.GetSizeWForm("RPro")
                End If
                OpenForm.GetTypeAddj(0, LblReturnInNo.Text)
                OpenForm.MdiParent = Me.MdiParent
                OpenForm.Show()
            End If
        End If

    End Sub

End Class
