' Checks and edits the lines of a point-of-sale invoice held in the DGVINVOICE grid. Validations
' checks the invoice header (table, persons, financial year, cost center). ValidationsData checks
' the item entry fields. IsValis, IsValisOfferFree and SumQtyOfferFree scan the grid for matching
' rows, and EditInvoice writes the entry fields back into a chosen row. CmbItemNoAdd is a button
' handler that loads an item from the button's name and can add it to the grid at once. Rows are
' told apart by string flags in their OfferItem and ProductItem cells, where "0" marks an ordinary
' sale line.
Imports System.Net.Mail
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates


Partial Public Class FrmSalesInvoicesLocalPos
    Inherits Form

    ''' <summary>
    ''' Returns True unless a check below returns False, and it may fill in the table and person
    ''' numbers through modal pickers on the way.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True
        'Check if there is not table no has selected
        If TxtTableNo.Text.Trim() = "" Or TxtTableNo.Text.Trim() = "0" Then
            ' With no table chosen, the rooms map opens modally, and the shared TabNo is read
            ' after it closes; "0" there means nothing was picked, so validation stops.
            Dim Frm As New FrmRoomsMap()
            Frm.FrmTy = "A"
            Frm.WindowState = FormWindowState.Maximized
            Frm.ShowDialog()
            If TabNo <> "0" Then
                TxtTableNo.Text = TabNo
            Else
                Validations = False
                Return Validations
            End If
        End If

        'Check if there is not person no has selected
        If TxtPersonNo.Text.Trim() = "" Or TxtPersonNo.Text.Trim() = "0" Then
            ' The person picker is also read back through TabNo, so the person number takes
            ' whatever TabNo holds when the dialog closes, with no check for "0".
            Dim F As New FrmNumbersAll()
            F.TritleNumber = "PersonNo"
            F.ShowDialog()
            TxtPersonNo.Text = TabNo
        End If

        'Check in fininacal year
        CLsYear.GetFinancialYear(FinancialID)
        ' GetFinancialYear must run first so the start and end bounds match the current
        ' FinancialID; a date outside either bound is rejected.
        If DTInvoice.Text > CLsYear.DateEndYear Or DTInvoice.Text < CLsYear.DateStartYear Then
            MessageBox.Show(GetMsg("DateNotInYearN"), GetMsg("HeaderRepN"))
            DTInvoice.Focus()
            Return False
        End If
        If TxtTableNo.Text.Trim() = "" Then
            TxtTableNo.Text = "0"
        End If

        ' When the cost-center setting is on, a POS cost center of "0" means none is set, and
        ' saving is refused.
        If SelectCostCenterID = "True" And CostCenterPosID = "0" Then
            MessageBox.Show(GetMsg("SelectCostCenter"), GetMsg("HeaderRepN"))
            Return False
        End If

    End Function
    Private Sub BTNUNDORECORD()
        Dim IIUND As String
        ' The dialog result is stored as a string and compared with vbYes; only Yes resets the
        ' form through NEWRECORD.
        IIUND = MessageBox.Show(GetMsg("UndoDocNo"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
        If IIUND = vbYes Then
            Call NEWRECORD()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    'Edit Item quantity in Invoice Update Row 
    Public Function EditInvoice(ROW As Integer)

        Try
            ' Price is written before the totals so TotalDetails below uses the new price, not the
            ' row's old one.
            DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
            DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("Price").Value = Math.Round(Val(TxtPrice.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("TaxPerItem").Value = Math.Round(Val(TxtTaxPerItem.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text).ToString()
            DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = Math.Round(Val(TxtCostPrice.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("TaxCode").Value = TxtTaxCode.Text

            ' With DeleteROW set, the row is replaced: quantity, discount and tax come straight
            ' from the entry fields, and net is total minus discount plus tax.
            If DeleteROW <> "" Then
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(TxtQty.Text).ToString()
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountItems.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round(Val(TxtTaxItem.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            Else
                ' Otherwise the entry is merged into the row: quantity and discount are added, and
                ' tax is recomputed on the new net. For example, a row of qty 2 at 10 with
                ' discount 1, plus qty 1 and discount 0.5 at 15%, gives qty 3, total 30, discount
                ' 1.5, tax 28.5 × 0.15 = 4.275 and net 32.775.
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) + Val(TxtQty.Text), 3)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(TxtDiscountItems.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)) * Val(TxtTaxPerItem.Text) * 0.01, 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            End If

            ' Sends the row's new net amount to the customer display.
            DisplayLEDCustomerWelcome("P", DGVINVOICE.Rows(ROW).Cells("NetDetails").Value)

            Dim I As Integer = ROW
            ' Moves the current cell to the edited row's first column. Errors are caught silently,
            ' so any cells written before a failure stay changed.
            DGVINVOICE.CurrentCell = DGVINVOICE(0, I)
        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' Resets the item entry fields and the pending serial and note values. Unit, warehouse and
    ''' TxtQtyFill keep their values.
    ''' </summary>
    Public Sub ClearText()
        TxtQty.Text = ""
        TxtPrice.Text = ""
        TxtDiscountItems.Text = ""
        TxtNetItems.Text = ""
        TxtTaxItem.Text = ""
        TxtTaxPerItem.Text = ""
        TxtQtyNo.Text = ""
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        TxtCostPrice.Text = ""
        TxtTaxCode.Text = ""
        SerialNoR = ""
        NotesItemR = ""
    End Sub

    Private Sub FillData()
        For Each Row As DataGridViewRow In DGVINVOICE.Rows
            If Not Row.IsNewRow Then
                ' Copies the stored UnitID into the unit combo column so each row shows its unit.
                Row.Cells("CmbUnitD").Value = Row.Cells("UnitID").Value
                ' ProductItem rows win over offer rows: they turn pink whatever OfferItem holds.
                ' Offer rows get the image in Delete and turn light green, and all others are
                ' reset to white.
                If Row.Cells("ProductItem").Value <> "0" Then
                    Row.DefaultCellStyle.BackColor = Color.Pink
                Else
                    If Row.Cells("OfferItem").Value <> "0" Then
                        Row.Cells("Delete").Value = ImageList1.Images(0)
                        Row.DefaultCellStyle.BackColor = Color.LightGreen
                    Else
                        Row.DefaultCellStyle.BackColor = Color.White
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the index, as a string, of the first ordinary row (no offer, no product, St not "1",
    ''' SNo "0") with the same item, unit, warehouse and batch. It returns "" when none matches or
    ''' the scan throws.
    ''' </summary>
    Public Function IsValis(It As String, Un As String, Wr As String, Ba As String) As String
        Try
            IsValis = ""
            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                If Row.Cells("OfferItem").Value = "0" And Row.Cells("ProductItem").Value = "0" And Row.Cells("St").Value <> "1" And Row.Cells("SNo").Value = "0" Then
                    If Row.Cells("ItemID").Value = It And Row.Cells("UnitID").Value = Un And Row.Cells("WareHouseID").Value = Wr And Row.Cells("BatchNo").Value = Ba Then
                        Return Row.Cells("ItemID").RowIndex.ToString()
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Checks run in order and stop at the first failure. For the first five, focus moves to the
    ''' faulty field only when BarCodeAdd is not "True", so scanner entry keeps its focus.
    ''' </summary>
    Public Function ValidationsData() As Boolean
        ValidationsData = True
        If Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbItemNameN"), GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbItemName.Focus()
            End If

            Return False
        End If

        If Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbUnitN"), GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbUnitName.Focus()
            End If

            Return False
        End If

        If CmbWarehoseName.Text.Trim() = "" Then
            MessageBox.Show(GetMsg("CmbWareN"), GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                CmbWarehoseName.Focus()
            End If

            Return False
        End If

        ' Only a zero quantity is refused; Val gives 0 for empty or non-numeric text, so those are
        ' refused too.
        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(GetMsg("EnterQunatityN"), GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtQty.Focus()
            End If

            Return False
        End If
        ' A zero price passes; only a negative one is refused.
        If Val(TxtPrice.Text) < 0 Then
            MessageBox.Show(GetMsg("EnterPriceItemN"), GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtPrice.Focus()
            End If

            Return False
        End If
        If Val(TxtQtyFill.Text) = 0 Then
            MessageBox.Show(GetMsg("NotAddQuelZeroN"), GetMsg("HeaderRepN"))
            TxtQtyFill.Focus()
            Return False
        End If
        If Val(TxtNetItems.Text) < 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(GetMsg("ItemTotalLessThanZero"), GetMsg("HeaderRepN"))
            TxtNetItems.Focus()
            Return False
        End If
        ' Items with tax code "Z" or "E" must carry a reason code before they can be added.
        If ClsItem.ItemTaxCode = "Z" Or ClsItem.ItemTaxCode = "E" Then
            If ClsItem.ItemReasonCode = "" Then
                PlayBackgroundSoundFile()
                MessageBox.Show(GetMsg("SelectExempReason"), GetMsg("HeaderRepN"))
                CmbItemNo.Focus()
                Return False
            Else
            End If

        Else
        End If
    End Function
    ''' <summary>
    ''' Like IsValis but for offer rows: the offer number and ItemSpID must also match, and "" means
    ''' no such offer line exists yet.
    ''' </summary>
    Public Function IsValisOfferFree(It As String, Un As String, Wa As String, Ba As String, Off As String, ItSp As String) As String
        Try
            IsValisOfferFree = ""
            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                If Row.Cells("OfferItem").Value <> "0" And Row.Cells("ProductItem").Value = "0" Then
                    If Row.Cells("ItemID").Value = It And Row.Cells("UnitID").Value = Un And
                Row.Cells("WareHouseID").Value = Wa And Row.Cells("BatchNo").Value = Ba And
                Row.Cells("OfferItem").Value = Off And Row.Cells("ItemSpID").Value = ItSp Then
                        Return Row.Cells("ItemID").RowIndex.ToString()
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns the summed quantity as text, or "" if no row matches; Val turns that "" into 0 for
    ''' the next addition. For example, matching rows of 2 and 3 give "5".
    ''' </summary>
    Function SumQtyOfferFree(It As String, Un As String, Wr As String, Ba As String) As String
        Dim Sum As String = ""
        Try
            ' Without DeleteROW, every matching row with St "0" counts, offer lines included. With
            ' it, only non-offer rows count, whatever their St.
            If DeleteROW = "" Then
                For Each Row As DataGridViewRow In DGVINVOICE.Rows
                    If Row.Cells("ItemID").Value = It And Row.Cells("UnitID").Value = Un And Row.Cells("WareHouseID").Value = Wr And Row.Cells("BatchNo").Value = Ba And Row.Cells("St").Value = "0" Then
                        Sum = Val(Row.Cells("Quantity").Value) + Val(Sum)
                    End If
                Next
            Else
                For Each Row As DataGridViewRow In DGVINVOICE.Rows
                    If Row.Cells("OfferItem").Value = "0" Then
                        If Row.Cells("ItemID").Value = It And Row.Cells("UnitID").Value = Un And Row.Cells("WareHouseID").Value = Wr And Row.Cells("BatchNo").Value = Ba Then
                            Sum = Val(Row.Cells("Quantity").Value) + Val(Sum)
                        End If
                    End If

                Next
            End If

        Catch ex As Exception
        End Try

        Return Sum

    End Function

    ''' <summary>
    ''' Click handler for item buttons: the button's Name is taken as the item number. Its colour is
    ''' saved first so a failure can restore it.
    ''' </summary>
    Private Sub CmbItemNoAdd(sender As Object, e As EventArgs)

        Dim PickBtn As Button = TryCast(sender, Button)
        Dim PickBtnColor As Color = If(PickBtn IsNot Nothing, PickBtn.BackColor, Color.Empty)

        Try
            Dim btn As New Button()
            ' DirectCast throws if the sender is not a Button; the Catch then shows the message,
            ' and there is no colour to restore.
            btn = DirectCast(sender, Button)
            Dim value As String = btn.Name
            CmbItemNo.Text = value

            btn.BackColor = Color.LightGreen


            If Not CmbItemNo.Text.Trim() = "" Then


                Dim ItemNameLang = ""
                ' Only "ar-Sa" and "en-Us" look up a name; any other language leaves the name
                ' empty, so the text is treated as a barcode.
                If currentLanguage = "ar-Sa" Then
                    ItemNameLang = GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    ItemNameLang = GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If

                ' With no item name found, the text goes down the barcode path. If neither barcode
                ' lookup succeeds, it is treated as a weighed item and the handler ends before
                ' quantity and adding.
                If ItemNameLang = "" Then
                    If GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        If GetBarcodeUnitItems("0") = True Then

                        End If
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") = True Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            GetItemWeight(CmbItemNo.Text)
                            Exit Sub
                        End If
                    End If
                Else
                    ' A known item loads its unit and warehouse lists for this branch in the
                    ' current language before the unit is committed.
                    CmbItemName.Text = ItemNameLang
                    If currentLanguage = "ar-Sa" Then
                        'Fill data for unit number
                        FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        'Fill Data Warehouse Name
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        'Fill data for unit number
                        FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        'Fill Data Warehouse Name
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    ' A configured POS warehouse overrides the default selection.
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If


                    CmbUnitName_SelectionChangeCommitted(sender, e)

                End If

                'Fill Qty By No
                If Val(TxtQtyNo.Text) = 0 Then
                    ' TxtQtyNo works as a preset multiplier; when it is empty or zero, one unit is
                    ' added.
                    TxtQty.Text = 1
                Else
                    TxtQty.Text = Val(TxtQtyNo.Text)
                End If

                LoadDisplaySalesDateialsUnit(CmbItemNo.Text)

                ' When DataGridView2 is hidden, the line is added at once and the item box is
                ' cleared for the next button.
                If DataGridView2.Visible = False Then
                    BtnAddItem()
                    CmbItemNo.Focus()
                    CmbItemNo.Text = ""
                End If
            End If

        Catch ex As Exception
            If PickBtn IsNot Nothing Then
                PickBtn.BackColor = PickBtnColor
            End If
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try

    End Sub

End Class
