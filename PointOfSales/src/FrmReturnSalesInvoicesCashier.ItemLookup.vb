Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Media

Partial Public Class FrmReturnSalesInvoicesCashier
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Splits a scale barcode into its fields, shows the item, and fills quantity and price from
    ''' the embedded value. A "." is placed after each position set in POSFlag, PosCode,
    ''' TotalPriceCategory, Weight or CheckDigit. The segments are then assigned in order, whatever
    ''' marker made each cut. Example with PosCode=6 and Weight=11: "1234560150012" becomes
    ''' "123456.01500.12". That gives item "123456", TotalPriceCategoryValue "01500" and WeightValue
    ''' "12".
    ''' </summary>
    Public Sub GetItemWeight(ByVal BarCode As String)
        Try
            Dim ItemData As String = ""

            WeightValue = 0
            Dim NoOfI As Integer = 0

            Dim ItemBarCodelength As Integer = BarCode.Length
            ' The loop is 1-based so NoOfI matches the configured positions. The ElseIf chain adds
            ' at most one separator after any position, even if two settings share it.
            For NoOfI = 1 To ItemBarCodelength
                ItemData = ItemData & BarCode(NoOfI - 1)
                If NoOfI = Val(POSFlag) And Val(POSFlag) > 0 Then
                    ItemData = ItemData & "."
                ElseIf NoOfI = Val(PosCode) And Val(PosCode) > 0 Then
                    ItemData = ItemData & "."
                ElseIf NoOfI = Val(TotalPriceCategory) And Val(TotalPriceCategory) > 0 Then
                    ItemData = ItemData & "."
                ElseIf NoOfI = Val(Weight) And Val(Weight) > 0 Then
                    ItemData = ItemData & "."
                ElseIf NoOfI = Val(CheckDigit) And Val(CheckDigit) > 0 Then
                    ItemData = ItemData & "."
                End If
            Next
            ' This is reset before the split so a barcode with too few segments does not keep the
            ' previous scan's value.
            TotalPriceCategoryValue = 0

            Dim chars As Char() = {"."c}
            Dim parts As String() = ItemData.Split(chars)
            If parts.Length > 0 Then
                PosCodeValue = parts(0)
            End If
            If parts.Length > 1 Then
                TotalPriceCategoryValue = parts(1)
            End If
            If parts.Length > 2 Then
                WeightValue = parts(2)
            End If
            If parts.Length > 3 Then
                CheckDigitValue = parts(3)
            End If

            ' The first segment is taken as the item number and looked up by ItemID. An empty name
            ' means no such item, which gives the sound, the message and cleared fields.
            CmbItemNo.Text = PosCodeValue
            Dim ItemName = ""
            If currentLanguage = "ar-Sa" Then
                ItemName = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
            ElseIf currentLanguage = "en-Us" Then
                ItemName = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
            End If
            If ItemName = "" Then
                PlayBackgroundSoundFile()

                MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
                CmbItemNo.Text = ""
                CmbItemName.Text = ""
                CmbItemNo.Focus()
            Else
                CmbItemName.Text = ItemName
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)

                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                    Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                End If

                ' When a POS warehouse is configured, the combo is locked to it.
                ' ApplyReturnWarehouseToCombo runs afterwards, so its choice is the one that
                ' remains.
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If
                ApplyReturnWarehouseToCombo()
                FillUnitPrice()

                Dim TotalPriceCategoryVal
                Dim Mystr As String = ""
                ' A price-embedded code takes precedence over a weight-embedded code when both
                ' positions are set.
                If Val(TotalPriceCategory) > 0 Then
                    ' Inserts a decimal point after the third digit. The length argument is
                    ' Mystr.Length - 1 evaluated while Mystr is still 3 characters, so two
                    ' decimals follow. Example: "01250" becomes "012.50", a total of 12.5. A
                    ' segment shorter than five characters throws and falls into the Catch.
                    Mystr = TotalPriceCategoryValue.Substring(0, 3)
                    Mystr = Mystr & "." & TotalPriceCategoryValue.Substring(3, Mystr.Length - 1)
                    TotalPriceCategoryValue = Mystr
                    WeightValue = "0"

                    If WeightTax = "True" Then


                        ' With WeightTax on, the unit price is grossed up by TxtTaxPerItem
                        ' percent. Example: 5 at 15% gives 5.75.
                        TotalPriceCategoryVal = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                        TotalPriceCategoryVal = Math.Round(Val(TotalPriceCategoryVal) + (Val(TotalPriceCategoryVal) * Val(TxtTaxPerItem.Text) * 0.01), 4)
                    Else
                        TotalPriceCategoryVal = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                    End If

                    If TotalPriceCategoryVal > 0 Then
                        ' Quantity is derived as the embedded total divided by the unit price.
                        ' Example: 12.5 / 5.75 ≈ 2.1739. A zero price leaves WeightValue at "0",
                        ' so the quantity falls back to 1.
                        WeightValue = TotalPriceCategoryValue / TotalPriceCategoryVal
                    End If

                    If Val(WeightValue) > 0 Then
                        TxtQty.Text = Math.Round(Val(WeightValue), 4)
                    Else
                        TxtQty.Text = "1"
                    End If


                    If WeightTax = "True" Then
                        TxtNetItems.Text = TotalPriceCategoryValue
                        If Val(TxtQty.Text) > 0 Then

                            ' Backs the tax out of the gross total and divides by quantity to
                            ' recover the net unit price. Example: 12.5 - 12.5/1.15 = 1.6304 tax,
                            ' and (12.5 + discount - 1.6304) / 2.1739 ≈ 5.0 when the discount is
                            ' zero.
                            Dim ItemTaxVal As String = Math.Round((Val(TxtNetItems.Text) - (Val(TxtNetItems.Text) / ((Val(TxtTaxPerItem.Text) * 0.01) + 1))), 4)
                            TxtPrice.Text = Math.Round((Val(TxtNetItems.Text) + Val(TxtDiscountItems.Text) - Val(ItemTaxVal)) / Val(TxtQty.Text), 4)
                        Else
                            TxtPrice.Text = 0
                        End If
                    Else
                        TxtPrice.Text = TotalPriceCategoryVal
                    End If



                ElseIf Val(Weight) > 0 Then
                    ' Inserts a decimal point after the second digit. Mystr.Length + 1 is 3 here,
                    ' so three decimals follow. Example: "01500" becomes "01.500", giving quantity
                    ' 1.5 at the plain unit price.
                    Mystr = TotalPriceCategoryValue.Substring(0, 2)
                    Mystr = Mystr & "." & TotalPriceCategoryValue.Substring(2, Mystr.Length + 1)
                    TotalPriceCategoryValue = Mystr

                    WeightValue = "0"

                    TotalPriceCategoryVal = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)

                    If Val(TotalPriceCategoryValue) > 0 Then
                        TxtQty.Text = Math.Round(Val(TotalPriceCategoryValue), 4)
                    Else
                        TxtQty.Text = "1"
                    End If

                    TxtPrice.Text = TotalPriceCategoryVal

                End If

                ' In auto-add mode the line is added at once and the item box is cleared for the
                ' next scan.
                If BarCodeAdd = "True" Then
                    BtnAddItems()
                    CmbItemNo.Focus()
                    CmbItemNo.Text = ""
                End If
            End If

        Catch EX As Exception
            ' Any failure, including a short segment or a failed lookup, is reported to the user
            ' as an unknown item.
            PlayBackgroundSoundFile()

            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            CmbItemNo.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Resolves what was typed or scanned into CmbItemNo. A plain item number is tried first, then
    ''' a unit barcode, and finally a scale barcode.
    ''' </summary>
    Private Sub CmbItemNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemNo.Leave
        Try
            If CmbItemNo.DroppedDown = True Then
                CmbItemNo.DroppedDown = False
            End If
            If CmbItemNo.Text.Trim <> "" Then
                Dim ItemName = ""
                If currentLanguage = "ar-Sa" Then
                    ItemName = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    ItemName = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If
                If ItemName = "" Then
                    ' GetBarcodeUnitItems runs with "0" when GetUnitBarcode returns 1, and
                    ' otherwise with "1". If the "1" attempt returns False, the text is parsed as
                    ' a scale barcode.
                    If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        GetBarcodeUnitItems("0")
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") = True Then
                            CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            GetItemWeight(CmbItemNo.Text)
                            ' This exits here because GetItemWeight does its own auto-add. Falling
                            ' through would add the line a second time.
                            Exit Sub
                        End If
                    End If
                Else
                    CmbItemName.Text = ItemName
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)

                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If

                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    ApplyReturnWarehouseToCombo()

                    ' These reset the quantity to 1 and raise the unit and warehouse handlers as
                    ' if the user had chosen them, so dependent fields are refreshed for the new
                    ' item.
                    TxtQty.Text = 1
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If

                If BarCodeAdd = "True" Then
                    BtnAddItem_Click(sender, e)

                End If
            Else
                CmbItemName.Text = ""

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Switches the keyboard layout to match the UI language, so typed names match the name column
    ''' that is searched.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub
    ''' <summary>
    ''' Resolves a typed item name to its ItemID. If the name has no exact match, a search dialog
    ''' opens in which one or several items can be picked.
    ''' </summary>
    Private Sub CmbItemName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbItemName.Leave
        Try

            If CmbItemName.Text.Trim <> "" Then
                Dim ItemID = ""
                If currentLanguage = "ar-Sa" Then
                    ItemID = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    ItemID = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If

                If ItemID = "" Then
                    Dim FrmSearchItems As New BasicData.FrmSearchItemsAll
                    FrmSearchItems.GETITEMSNO(CmbItemName.Text, "")
                    FrmSearchItems.ShowDialog()
                    ' Each row returned by the dialog becomes its own invoice line, using that
                    ' row's unit, warehouse, batch and quantity.
                    If FrmSearchItems.TbI.Tables("T").Rows.Count > 0 Then
                        Dim I As Integer
                        For I = 0 To FrmSearchItems.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = FrmSearchItems.TbI.Tables("T").Rows(I)("ItemIDI").ToString
                            ' Auto-add is switched off around CmbItemNo_Leave so it does not add a
                            ' line before this row's unit, warehouse and quantity are applied. The
                            ' saved value is restored before BtnAddItem_Click.
                            Dim SavedBarCodeAdd As String = BarCodeAdd
                            BarCodeAdd = "False"
                            CmbItemNo_Leave(sender, e)
                            BarCodeAdd = SavedBarCodeAdd

                            CmbUnitName.SelectedValue = FrmSearchItems.TbI.Tables("T").Rows(I)("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = FrmSearchItems.TbI.Tables("T").Rows(I)("WarehouseIDI").ToString
                            CmbBatchNo.Text = FrmSearchItems.TbI.Tables("T").Rows(I)("BatchNoI").ToString
                            TxtQty.Text = Val(FrmSearchItems.TbI.Tables("T").Rows(I)("QtyI").ToString)
                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        ' If there are no rows and no single selection, the dialog was dismissed
                        ' and focus returns to the name box.
                        If FrmSearchItems.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = FrmSearchItems.ItemSearchNo
                            CmbItemName.Text = FrmSearchItems.ItemSearchName
                            CmbItemNo.Focus()
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = FrmSearchItems.WareSearchNo
                            CmbBatchNo.SelectedValue = FrmSearchItems.BacthSearchNo
                        End If

                    End If
                    FrmSearchItems.Dispose()
                Else


                    CmbItemNo.Text = ItemID
                    If currentLanguage = "ar-Sa" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)

                    ElseIf currentLanguage = "en-Us" Then
                        Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    ApplyReturnWarehouseToCombo()
                End If
                ' This runs on every path through the non-empty branch, including after the
                ' multi-row loop. The form is therefore left with quantity 1 and refreshed unit
                ' and warehouse data.
                TxtQty.Text = 1

                CmbUnitName_SelectionChangeCommitted(sender, e)
                CmbWarehoseName_SelectionChangeCommitted(sender, e)
            Else
                CmbItemNo.Text = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtInvoiceSalesNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceSalesNo.KeyUp
        ' Errors in this handler are ignored line by line. Enter moves on to item entry only when
        ' an invoice number is present.
        On Error Resume Next
        Select Case e.KeyCode
            Case Is = Keys.Enter
                If TxtInvoiceSalesNo.Text.Trim = "" Then
                    TxtInvoiceSalesNo.Focus()
                Else

                    CmbItemNo.Focus()
                End If
        End Select


    End Sub
    Private Sub TxtInvoiceSalesNo_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtInvoiceSalesNo.Leave
        Try
            ' The Enabled test together with disabling the box guards against re-entry. A Leave
            ' raised again while the invoice loads finds the box disabled and does nothing.
            If TxtInvoiceSalesNo.Enabled = True Then
                TxtInvoiceSalesNo.Enabled = False
                LoadDispayInvoicesReturn()
                DeletePermission()
                TxtInvoiceSalesNo.Enabled = True
                If TxtInvoiceSalesNo.Text = "" Then
                Else
                    CmbItemNo.Focus()
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns "YES" (as Object) unless a settings row with the flag on says the period is over.
    ''' Missing settings also give "YES", and any error gives "NO". Index 0 of CmbTypePay uses
    ''' afterDays, and any other index uses WarningDaysCh.
    ''' </summary>
    Function GETRETURNSALES(ByVal DATEINVOICE As String)
        Try
            GETRETURNSALES = "YES"
            ' Only the first settings row is read. If there is no row, the "YES" set above stands.
            Using sqlConnection1 As New SqlConnection(sqlconstring)
                sqlConnection1.Open()
                Dim mySQLStr As String
                If CmbTypePay.SelectedIndex = 0 Then
                    mySQLStr = "SELECT afterDays as Da FROM SettingSystem where InvoiceReturn='True'"
                Else

                    mySQLStr = "SELECT WarningDaysCh as Da FROM SettingSystem where InvoiceReturnCh='True'"
                End If
                Using cmd As New SqlCommand(mySQLStr, sqlConnection1)
                    Using reader As SqlDataReader = cmd.ExecuteReader()
                        If reader.Read Then

                            ' The deadline is the invoice date plus Da days, and a return is
                            ' allowed only while Today is strictly before it. Example: an invoice
                            ' on day 1 with Da=7 gives day 8, so day 7 gives "YES" and day 8 gives
                            ' "NO". A non-numeric Da or invoice date throws and gives "NO".
                            If DateTime.Compare(DateTime.Today, DateAdd("d", CDbl(reader("Da").ToString), DATEINVOICE)) < 0 Then
                                GETRETURNSALES = "YES"

                            Else
                                GETRETURNSALES = "NO"
                            End If


                        End If
                    End Using
                End Using


            End Using
        Catch ex As Exception
            GETRETURNSALES = "NO"
        End Try
    End Function
    ''' <summary>
    ''' Returns False when a return invoice (FrmValue 10) already references this sales invoice in
    ''' the same financial period and branch. If the query throws, the True set at the start stands.
    ''' </summary>
    Function ReturnInvoice() As Boolean
        Try
            ReturnInvoice = True
            Using sqlConnection1 As New SqlConnection(sqlconstring)
                sqlConnection1.Open()
                Dim mySQLStr As String
                mySQLStr = "Select InvoiceID from AllInvoices where ReturnInvoiceID=@ReturnInvoiceID And FinancialID=@FinancialID and FrmValue=10 and BranchID=@BranchID"
                Using cmd As New SqlCommand(mySQLStr, sqlConnection1)
                    cmd.Parameters.AddWithValue("@ReturnInvoiceID", TxtInvoiceSalesNo.Text)
                    cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                    cmd.Parameters.AddWithValue("@BranchID", BranchID)
                    Using reader As SqlDataReader = cmd.ExecuteReader()

                        If reader.Read Then
                            ' The message names the existing return invoice number. The entry, the
                            ' loaded lines in TbD and SalesInvoicePreparationID are then cleared
                            ' so that sales invoice cannot be returned twice.
                            MessageBox.Show(Clsmain.GetMsg("ReturnSalesFoundN") & reader("InvoiceID").ToString, Clsmain.GetMsg("HeaderRepN"))
                            ReturnInvoice = False
                            TxtInvoiceSalesNo.Text = ""
                            TxtInvoiceSalesNo.Focus()
                            TbD.Clear()
                            SalesInvoicePreparationID = 0
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception

        End Try
    End Function

End Class
