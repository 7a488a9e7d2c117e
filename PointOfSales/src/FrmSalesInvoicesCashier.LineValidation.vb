' Checks and totals the invoice lines held in the DGVINVOICE grid before a line is added or
' changed. The lookup functions scan the grid rows and return the index, as text, of the first row
' that matches an item, unit, warehouse and batch key plus its offer or joined-product link. They
' return an empty string when nothing matches. The summing functions total quantities for a key,
' optionally leaving out the row named in DeleteROW. ValidationsData loads the item into ClsItem
' and then runs field, price, stock and tax checks in a fixed order, stopping at the first that
' fails. DeleteMulteRows removes a group's linked offer and joined-product lines from the bound
' data.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Math
Imports System.Xml.XPath
Imports Classes

Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only offer lines (OfferItem not "0") can match, and all six cells must equal the arguments.
    ''' The result is the matching row's index as text, so a match on the third row gives "2". If no
    ''' row matches, or a comparison throws, the result stays "" because the Catch swallows the
    ''' error after the empty string was assigned.
    ''' </summary>
    Function IsValisOfferFree(ByVal It As String, ByVal Un As String, ByVal Wa As String, ByVal Ba As String, ByVal Off As String, ByVal ItSp As String) As String
        Try
            IsValisOfferFree = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("OfferItem").Value <> "0" Then
                    If row.Cells("ItemID").Value = It And row.Cells("UnitID").Value = Un And row.Cells("WareHouseID").Value = Wa And row.Cells("BatchNo").Value = Ba And row.Cells("OfferItem").Value = Off And row.Cells("ItemSpID").Value = ItSp Then
                        IsValisOfferFree = row.Cells("ItemID").RowIndex.ToString
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Works like IsValisOfferFree but only for joined-product lines (ProductItem not "0").
    ''' ProductItem must equal ItemJoID, UnitSpID must equal UnitJoID, and ItemSpID is compared with
    ''' PrBa rather than with a separate batch argument.
    ''' </summary>
    Function IsValisJoin(ByVal It As String, ByVal Un As String, ByVal Wr As String, ByVal Ba As String, ByVal PrBa As String, ByVal ItemJoID As String, ByVal UnitJoID As String) As String
        Try
            IsValisJoin = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ProductItem").Value <> "0" Then
                    If row.Cells("ItemID").Value = It And row.Cells("UnitID").Value = Un And row.Cells("WareHouseID").Value = Wr And row.Cells("BatchNo").Value = Ba And row.Cells("ItemSpID").Value = PrBa And row.Cells("ProductItem").Value = ItemJoID And row.Cells("UnitSpID").Value = UnitJoID Then
                        IsValisJoin = row.Cells("ItemID").RowIndex.ToString
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Gives the item's total in base units across all of its units for one warehouse and batch.
    ''' Each row adds Quantity times QuantityFull, so 2 lines at QuantityFull 12 plus 5 at
    ''' QuantityFull 1 give 29. No return type is declared, so the result is an Object.
    ''' </summary>
    Function SumQty(ByVal It As String, ByVal Wr As String, ByVal Ba As String)
        Try
            SumQty = 0
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                ' The row whose index, as text, equals DeleteROW is left out of the total. When
                ' DeleteROW is empty, no index matches and every row counts.
                If DeleteROW <> row.Cells("ItemID").RowIndex.ToString Then
                    If row.Cells("ItemID").Value = It And row.Cells("WareHouseID").Value = Wr And row.Cells("BatchNo").Value = Ba Then
                        ' Val turns blank or non-numeric cells into 0, so such rows add nothing to
                        ' the sum.
                        SumQty = Val(row.Cells("Quantity").Value) * Val(row.Cells("QuantityFull").Value) + Val(SumQty)

                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Adds the raw Quantity, not multiplied by QuantityFull, of rows that match item, unit,
    ''' warehouse and batch and have St equal to "0". Val("") is 0 on the first match, so quantities
    ''' 3 and 4 return "7", and no match returns "".
    ''' </summary>
    Function SumQtyOfferFree(ByVal It As String, ByVal Un As String, ByVal Wr As String, ByVal Ba As String) As String
        Try
            SumQtyOfferFree = ""
            ' With no DeleteROW set, every matching row counts. Otherwise only rows with OfferItem
            ' "0" are added, which keeps offer lines out of the sum.
            If DeleteROW = "" Then
                For Each row As DataGridViewRow In DGVINVOICE.Rows
                    If row.Cells("ItemID").Value = It And row.Cells("UnitID").Value = Un And row.Cells("WareHouseID").Value = Wr And row.Cells("BatchNo").Value = Ba And row.Cells("St").Value = "0" Then
                        SumQtyOfferFree = Val(row.Cells("Quantity").Value) + Val(SumQtyOfferFree)
                    End If
                Next
            Else
                For Each rowDa As DataGridViewRow In DGVINVOICE.Rows
                    If rowDa.Cells("OfferItem").Value = "0" Then
                        If rowDa.Cells("ItemID").Value = It And rowDa.Cells("UnitID").Value = Un And rowDa.Cells("WareHouseID").Value = Wr And rowDa.Cells("BatchNo").Value = Ba And rowDa.Cells("St").Value = "0" Then
                            SumQtyOfferFree = Val(rowDa.Cells("Quantity").Value) + Val(SumQtyOfferFree)
                        End If
                    End If
                Next
            End If

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Looks up the typed item code with the chosen unit and branch into ClsItem, then checks the
    ''' entry in a fixed order. The first failing check plays a sound, shows a message, usually
    ''' moves focus to the field at fault, and returns False. A line that passes every check returns
    ''' True.
    ''' </summary>
    Public Function ValidationsData() As Boolean
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, "5")
        ' The box is overwritten with the code the lookup resolved, so an unknown code leaves it
        ' empty and later checks use the resolved code.
        CmbItemNo.Text = ClsItem.ItemCodeID
        ValidationsData = True
        If ClsItem.ItemCodeID = "" Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            ' In barcode entry mode the focus is not moved. The same pattern repeats in the
            ' branches below, except the stop check and the TxtQtyFill check.
            If BarCodeAdd = "True" Then

            Else
                CmbItemNo.Focus()
            End If
            ValidationsData = False
        ElseIf ClsItem.ItemStats = "1" Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("NotActive"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbItemNo.Focus()
            End If
            ValidationsData = False
        ElseIf Len(CmbItemName.Text) = 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbItemName.Focus()
            End If

            ValidationsData = False
        ElseIf Len(CmbUnitName.Text) = 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbUnitName.Focus()
            End If
            ValidationsData = False
        ElseIf CmbWarehoseName.Text.Trim = "" Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbWarehoseName.Focus()
            End If
            ValidationsData = False
        ElseIf Clsmain.GetActiveItemsW(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) = "1" Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("ItemStop"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            ValidationsData = False
        ElseIf Val(TxtQty.Text) = 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtQty.Focus()
            End If
            ValidationsData = False
        ElseIf Val(TxtPrice.Text) < 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("EnterPriceItemN"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtPrice.Focus()
            End If
            ValidationsData = False
        ElseIf Val(TxtQtyFill.Text) = 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("NotAddQuelZeroN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQtyFill.Focus()
            ValidationsData = False
        ElseIf Val(TxtQty.Text) > 100000 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CheckQunatity"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtQty.Focus()
            End If
            ValidationsData = False
        ElseIf Val(TxtNetItems.Text) < 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("ItemTotalLessThanZero"), Clsmain.GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtPrice.Focus()
            End If
            ValidationsData = False
        Else
            ' The unit price without tax is (net − tax) / quantity, rounded to 2 decimals. For
            ' example, net 115, tax 15 and quantity 4 give 25.00, which fails against a cost of
            ' 26. Permission 287 lets the sale go below cost. A holder who also has 553 is asked
            ' to confirm, while a holder without 553 passes silently. Anyone without 287 is
            ' blocked.
            If SkipOffersOnTransfer = False Then
                If Round((Val(TxtNetItems.Text) - Val(TxtTaxItem.Text)) / Val(TxtQty.Text), 2) < Round(Val(TxtCostPrice.Text), 2) Then
                    If ClsPer.HasPermission(PermissionString, 287) Then
                        If ClsPer.HasPermission(PermissionString, 553) Then
                            PlayBackgroundSoundFile()
                            Dim SecondChance As String = MessageBox.Show(Clsmain.GetMsg("EnterCostN") & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            ' Only Yes continues to the next check. Any other answer rejects the
                            ' line without changing the price.
                            If SecondChance = vbYes Then
                            Else
                                ValidationsData = False
                                Exit Function
                            End If
                        End If
                    Else
                        PlayBackgroundSoundFile()
                        MessageBox.Show(Clsmain.GetMsg("EnterCostN"), Clsmain.GetMsg("HeaderRepN"))
                        TxtPrice.Focus()
                        ValidationsData = False
                        Exit Function
                    End If
                End If
                ' Repeats the unit-price test against the item's minimum sales price, using
                ' permission 343 with the same 553 confirmation rule. If the user declines,
                ' TxtPrice is reset to the minimum, rounded to 4 decimals, before the line is
                ' rejected.
                If Round((Val(TxtNetItems.Text) - Val(TxtTaxItem.Text)) / Val(TxtQty.Text), 2) < Round(Val(ClsItem.ItemMinSalesPrics), 2) Then
                    If ClsPer.HasPermission(PermissionString, 343) Then
                        If ClsPer.HasPermission(PermissionString, 553) Then
                            PlayBackgroundSoundFile()
                            Dim SecondChance As String = MessageBox.Show(Clsmain.GetMsg("MinPrice") & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                            If SecondChance = vbYes Then
                            Else
                                TxtPrice.Text = Round(Val(ClsItem.ItemMinSalesPrics), 4)
                                ValidationsData = False
                                Exit Function
                            End If
                        End If
                    Else
                        PlayBackgroundSoundFile()
                        MessageBox.Show(Clsmain.GetMsg("MinPrice"), Clsmain.GetMsg("HeaderRepN"))
                        TxtPrice.Focus()
                        ValidationsData = False
                        Exit Function
                    End If
                End If
            End If
            ' The stock check is skipped on transfer and for item types 1 and 6. When GetQuantity
            ' returns True the line is rejected and the entry fields are cleared through
            ' ClearText.
            If SkipOffersOnTransfer = False Then
                If ClsItem.ItemType <> 1 And ClsItem.ItemType <> 6 Then
                    If GetQuantity() = True Then
                        ValidationsData = False
                        ClearText()
                        CmbItemNo.Focus()
                        Exit Function
                    End If
                End If
            End If
            ' Tax codes Z and E need an exemption reason code on the item.
            If ClsItem.ItemTaxCode = "Z" Or ClsItem.ItemTaxCode = "E" Then
                If ClsItem.ItemReasonCode = "" Then
                    PlayBackgroundSoundFile()
                    MessageBox.Show(Clsmain.GetMsg("SelectExempReason"), Clsmain.GetMsg("HeaderRepN"))
                    CmbItemNo.Focus()
                    ValidationsData = False
                    Exit Function
                Else
                    ' For these two reason codes the customer must have CustomerPCType 0 and must
                    ' have both an identity number and a name filled in. Any other customer type
                    ' is refused with CustomerOut.
                    If ClsItem.ItemReasonCode = "VATEX-SA-EDU" Or ClsItem.ItemReasonCode = "VATEX-SA-HEA" Then
                        If ClsCust.CustomerPCType = 0 Then
                            If TxtIdNo.Text = "" Then
                                PlayBackgroundSoundFile()
                                MessageBox.Show(Clsmain.GetMsg("IdentNoCustomer"), Clsmain.GetMsg("HeaderRepN"))
                                CmbNameCustomers.Focus()
                                ValidationsData = False
                                Exit Function
                            ElseIf CmbNameCustomers.Text = "" Then
                                PlayBackgroundSoundFile()
                                MessageBox.Show(Clsmain.GetMsg("CmbCustomerN"), Clsmain.GetMsg("HeaderRepN"))
                                CmbNameCustomers.Focus()
                                ValidationsData = False
                                Exit Function
                            Else

                            End If
                        Else
                            PlayBackgroundSoundFile()
                            MessageBox.Show(Clsmain.GetMsg("CustomerOut"), Clsmain.GetMsg("HeaderRepN"))
                            CmbNameCustomers.Focus()
                            ValidationsData = False
                            Exit Function
                        End If
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' In the group whose SGroNo equals RowOf, deletes every row that is either an offer line for
    ''' IteID with ItemSpID BatNo, or a joined-product line for IteID with UnitSpID UniID and
    ''' ItemSpID BatNo. Rows of other groups are left alone.
    ''' </summary>
    Sub DeleteMulteRows(ByVal IteID As String, ByVal UniID As String, ByVal BatNo As String, ByVal RowOf As String)
        Dim Un As Integer = (DGVINVOICE.Rows.Count) - 1
        ' Walks backward so a deletion does not shift the rows still to be visited.
        For a = Un To 0 Step -1
            If DGVINVOICE.Rows(a).Cells("SGroNo").Value.ToString = RowOf Then
                If (DGVINVOICE.Rows(a).Cells("OfferItem").Value.ToString = IteID And DGVINVOICE.Rows(a).Cells("ItemSpID").Value.ToString = BatNo) Or (DGVINVOICE.Rows(a).Cells("ProductItem").Value.ToString = IteID And DGVINVOICE.Rows(a).Cells("UnitSpID").Value.ToString = UniID And DGVINVOICE.Rows(a).Cells("ItemSpID").Value.ToString = BatNo) Then
                    ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                    CType(DGVINVOICE.Rows(a).DataBoundItem, DataRowView).Delete()
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adding a line from the button goes through BtnAddItems, the same routine used elsewhere.
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        BtnAddItems()
    End Sub
End Class
