Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Classes.ClsMain.clsConnection
Imports Classes.ClsMain
Imports Classes.ClsMain.ClsDGV
Imports ECRLIB.SpsNetworkLib
Imports ECRLIB.cls
Imports ECRLIB
Imports System.Security.Cryptography
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports DGVPrinterHelper
Imports System.Xml.Serialization
Imports EInvoiceZatca
Imports System.Data.SqlTypes

Partial Public Class FrmSalesInvoicesPos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' ClsPer decides whether Save is enabled, CLsYear supplies the year bounds that Validations
    ''' checks, and ClsItem keeps the cost, salesman price, tax code and reason code of the last
    ''' item it loaded, which ValidationsData and GetOfferFree read afterwards.
    ''' </summary>
    Dim ClsPer As New Classes.ClsPermissions
    Dim ClsTlv As New Classes.ClsTLV
    Dim ClsItem As New Classes.ClsItemsUnitPrice
    Dim CLsYear As New Classes.ClsFinancialYear
    Dim ClsCom As New Classes.ClsCompanyInfo
    Dim ClsPoAcc As New Classes.ClsPostingAcc
    Dim ClsXml As New Classes.ClsInvoiceXml
    Dim ClsZCsr As New Classes.ClsSettingZacat
    Dim ClsCust As New Classes.ClsCustomerData
    Dim ClsZactSend As New ClsSendDataToZacat

    ''' <summary>
    ''' TbD holds the invoice lines and is the grid's DataSource, so lines are added to TbD and the
    ''' grid is rebound; TbU holds the unit choices shown in DataGridView2.
    ''' </summary>
    Dim TbD As New DataTable
    Dim TbG As New DataTable
    Dim TbU As New DataTable
    Dim TbI As New DataTable
    ''' <summary>
    ''' DSJ gathers joined-item component rows in its "ViewQuantityProdectN" table; each
    ''' loadDispalyItemJoin call adds rows to that same table.
    ''' </summary>
    Dim DSJ As New DataSet




    ''' <summary>
    ''' One report object is reused: OpenCashDrower and BTNPRINTED each load their own .rpt file
    ''' into it before printing.
    ''' </summary>
    Dim Report As New ReportDocument

    ''' <summary>
    ''' Filled by GetOffer and read by BtnAddItem: element 0 is the offer's InvoiceID ("0" or 0 when
    ''' there is no offer), element 1 the offer quantity and element 2 the offer price, which is 0
    ''' when the offer's UpdatePrice is set.
    ''' </summary>
    Dim ObOffer(2) As Object


    ''' <summary>
    ''' Text boxes created in code; the ID fields start at "0" so that reading them as numbers gives
    ''' zero before anything is set.
    ''' </summary>
    Dim TxtCountryID As New TextBox With {.Text = "0"}
    Dim TxtCityID As New TextBox With {.Text = "0"}
    Dim TxtDist As New TextBox
    Dim TxtBulidNo As New TextBox
    Dim TxtSubNo As New TextBox
    Dim TxtZip As New TextBox
    Dim TxtTypeIdnitityNo As New TextBox With {.Text = "0"}
    Dim ShowDep As String = ""
    Dim TypeCloseOrder As String = "0"
    ''' <summary>
    ''' When "True", validation errors leave the focus where it is, and GetItemWeight adds the line
    ''' as soon as a scale barcode is read.
    ''' </summary>
    Dim BarCodeAdd As String = ""
    Dim PrintAuto As String = ""
    Dim SMSSend As String = "False"
    Dim SelectMobile As String = ""
    Dim CloseOrder As String = ""
    Dim MinInvoiceDiscount As String = ""
    Dim PointInvoiceDiscount As String = ""
    Dim CloseOrderPos As String = "False"
    ''' <summary>
    ''' BranchProTax scales every tax amount and percentage in GetBarcodeUnitItems and GetOfferFree,
    ''' so 0 removes tax from those lines; in LoadDisplaySalesDateialsUnit a value of 1 makes the
    ''' unit prices include tax.
    ''' </summary>
    Dim ProTax As Integer = 1
    Dim BranchProTax As Integer = 1
    Dim CustOffer As String = "0"
    Public SitNo As String = "0"
    Public PerNo As String = "0"
    Dim RoomNo As String = "False"
    Dim NameComPrint As String = ""
    ''' <summary>
    ''' Non-empty means quantities are replaced, not added, in EditInvoice, and SumQtyOfferFree
    ''' counts every non-free line; BtnAddItem sets it back to "" after each add.
    ''' </summary>
    Dim DeleteROW As String = ""
    Public TransferOrderCode As String = ""
    Public TransferOrderID As String = ""
    Dim TransferOrderPayType As Integer = 0
    Dim SkipOffersOnTransfer As Boolean = False

    Dim RWG As Integer = 0
    Dim RUG As Integer = 0
    Dim RWI As Integer = 0
    Dim RUI As Integer = 0
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    ''' <summary>
    ''' Save needs at least one grid line whose ProductItem is 0 (ValdtionData) and permission 564;
    ''' ArchiveFiles runs only in that case.
    ''' </summary>
    Sub EnbledDG()
        If ValdtionData("0") = True Then
            BtnSave.Enabled = ClsPer.HasPermission(PermissionString, 564)
            ArchiveFiles()
        Else
            BtnSave.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Returns True unless a check below fails; the table and person prompts may open dialogs
    ''' before the date and cost-centre checks.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True
        'Check if there is not table no has selected
        If TxtTableNo.Text.Trim() = "" Or TxtTableNo.Text.Trim() = "0" Then
            ' With no table chosen, the rooms map opens in mode "A"; the table picked comes back
            ' through the shared TabNo, and "0" means the user cancelled, which stops the save.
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
            ' The number dialog also reports through TabNo, so whatever TabNo holds afterwards
            ' becomes the person count.
            Dim F As New FrmNumbersAll()
            F.TritleNumber = "PersonNo"
            F.ShowDialog()
            TxtPersonNo.Text = TabNo
        End If

        'Check in fininacal year
        CLsYear.GetFinancialYear(FinancialID)
        ' The invoice date must fall inside the financial year that was just loaded for
        ' FinancialID; otherwise the user goes back to the date field.
        If DTInvoice.Text > CLsYear.DateEndYear Or DTInvoice.Text < CLsYear.DateStartYear Then
            MessageBox.Show(GetMsg("DateNotInYearN"), GetMsg("HeaderRepN"))
            DTInvoice.Focus()
            Return False
        End If
        ' Any table number still empty at this point is stored as "0".
        If TxtTableNo.Text.Trim() = "" Then
            TxtTableNo.Text = "0"
        End If

        ' When cost centres are required, the POS must have one set (CostCenterPosID not "0").
        If SelectCostCenterID = "True" And CostCenterPosID = "0" Then
            MessageBox.Show(GetMsg("SelectCostCenter"), GetMsg("HeaderRepN"))
            Return False
        End If

    End Function

    'Edit Item quantity in Invoice Update Row 
    Public Function EditInvoice(ROW As Integer)

        ' Updates an existing line from the entry fields. With DeleteROW empty, the quantity and
        ' discount are added to the line and tax is worked out again from the new total. Example:
        ' a line of 2 at 10, scanned with 3 more, discount 5 and tax 15: quantity 5, total 50,
        ' discount 5, tax (50-5)*0.15 = 6.75, net 51.75. Errors are ignored and nothing is
        ' returned.
        Try
            DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
            DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("Price").Value = Math.Round(Val(TxtPrice.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("TaxPerItem").Value = Math.Round(Val(TxtTaxPerItem.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text).ToString()
            DGVINVOICE.Rows(ROW).Cells("CostPrice").Value = Math.Round(Val(TxtCostPrice.Text), 4)
            DGVINVOICE.Rows(ROW).Cells("TaxCode").Value = TxtTaxCode.Text

            ' Replace mode: the quantity, discount and tax come straight from the entry fields,
            ' and only the total and net are worked out.
            If DeleteROW <> "" Then
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(TxtQty.Text).ToString()
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountItems.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round(Val(TxtTaxItem.Text), 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            Else
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) + Val(TxtQty.Text), 3)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 4)
                DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(TxtDiscountItems.Text), 4)
                ' Tax is the line percentage applied to the total after the discount, then rounded
                ' to 4 places.
                DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value)) * Val(TxtTaxPerItem.Text) * 0.01, 4)
                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(ROW).Cells("TaxDetails").Value), 4)
            End If

            ' Shows the line's new net amount on the customer display.
            DisplayLEDCustomerWelcome("P", DGVINVOICE.Rows(ROW).Cells("NetDetails").Value)

            Dim I As Integer = ROW
            ' Makes the edited line the current row so the user sees the change.
            DGVINVOICE.CurrentCell = DGVINVOICE(0, I)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Resets the entry fields and the pending serial and note values before the next item; the
    ''' unit and warehouse combos and TxtQtyFill are left as they are.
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

    ''' <summary>
    ''' Copies each line's UnitID into the unit combo column and colours the line. ProductItem is
    ''' checked first, so a line with both markers is pink. A free-offer line (OfferItem not "0")
    ''' turns green and gets the first ImageList1 icon in its Delete cell.
    ''' </summary>
    Private Sub FillData()
        For Each Row As DataGridViewRow In DGVINVOICE.Rows
            If Not Row.IsNewRow Then
                Row.Cells("CmbUnitD").Value = Row.Cells("UnitID").Value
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
    ''' Returns, as a string, the row index of the first ordinary line with the same item, unit,
    ''' warehouse and batch, or "" when there is none or on an error. Free lines, ProductItem lines,
    ''' St "1" lines and lines with a non-zero SNo are skipped. Lines added under a quantity offer
    ''' carry that offer's ID in SNo, so later scans of the item never merge into them.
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
    ''' Checks run in order and stop at the first failure, with a message each. A zero price passes,
    ''' because only a negative price is refused. A negative quantity also passes, because only zero
    ''' is refused.
    ''' </summary>
    Public Function ValidationsData() As Boolean
        ValidationsData = True
        If Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(GetMsg("CmbItemNameN"), GetMsg("HeaderRepN"))
            ' While scanning with BarCodeAdd on, the focus stays on the scan field rather than
            ' moving to the field that failed.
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

        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(GetMsg("EnterQunatityN"), GetMsg("HeaderRepN"))
            If BarCodeAdd = "True" Then

            Else
                TxtQty.Focus()
            End If

            Return False
        End If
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
        ' A line whose discount makes the net negative is refused with a sound.
        If Val(TxtNetItems.Text) < 0 Then
            PlayBackgroundSoundFile()
            MessageBox.Show(GetMsg("ItemTotalLessThanZero"), GetMsg("HeaderRepN"))
            TxtNetItems.Focus()
            Return False
        End If
        ' Items taxed at code "Z" or "E" need a reason code; both values come from the item
        ' ClsItem loaded last.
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
    ''' Finds the free line for an offer and returns its row index as a string, or "" when there is
    ''' none. Off must equal the line's OfferItem, which GetOfferFree sets to the paid item ID. ItSp
    ''' must equal the line's ItemSpID, which GetOfferFree sets to the paid line's batch.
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
    ''' Adds up the Quantity of the matching lines and returns the sum as a string; "" when none
    ''' match, which Val reads as 0.
    ''' </summary>
    Function SumQtyOfferFree(It As String, Un As String, Wr As String, Ba As String) As String
        Dim Sum As String = ""
        Try
            ' In normal mode the sum includes every matching St "0" line, including a same-item
            ' free line. GetOfferFree relies on that when it splits the total back into paid and
            ' free parts.
            If DeleteROW = "" Then
                For Each Row As DataGridViewRow In DGVINVOICE.Rows
                    If Row.Cells("ItemID").Value = It And Row.Cells("UnitID").Value = Un And Row.Cells("WareHouseID").Value = Wr And Row.Cells("BatchNo").Value = Ba And Row.Cells("St").Value = "0" Then
                        Sum = Val(Row.Cells("Quantity").Value) + Val(Sum)
                    End If
                Next
            Else
                ' In replace mode only non-free lines (OfferItem "0") are counted, whatever their
                ' St.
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
    ''' Click handler for the item buttons: the button's Name is the item code. The button turns
    ''' light green and gets its old colour back only if an error occurs.
    ''' </summary>
    Private Sub CmbItemNoAdd(sender As Object, e As EventArgs)

        Dim PickBtn As Button = TryCast(sender, Button)
        Dim PickBtnColor As Color = If(PickBtn IsNot Nothing, PickBtn.BackColor, Color.Empty)

        Try
            Dim btn As New Button()
            btn = DirectCast(sender, Button)
            Dim value As String = btn.Name
            CmbItemNo.Text = value

            btn.BackColor = Color.LightGreen


            If Not CmbItemNo.Text.Trim() = "" Then


                Dim ItemNameLang = ""
                If currentLanguage = "ar-Sa" Then
                    ItemNameLang = GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    ItemNameLang = GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If

                ' No item has this ID, so the code is tried as a unit barcode (when GetUnitBarcode
                ' returns 1) or else as a batch number. If neither matches, it is read as a scale
                ' barcode, and GetItemWeight then finishes the entry by itself.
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
                    ' The POS's own warehouse is chosen when one is set.
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If


                    CmbUnitName_SelectionChangeCommitted(sender, e)

                End If

                'Fill Qty By No
                If Val(TxtQtyNo.Text) = 0 Then
                    TxtQty.Text = 1
                Else
                    TxtQty.Text = Val(TxtQtyNo.Text)
                End If

                ' LoadDisplaySalesDateialsUnit shows DataGridView2 only when it has more than one
                ' row; otherwise the line is added at once. When the grid is shown, adding waits
                ' for the user to pick a unit there.
                LoadDisplaySalesDateialsUnit(CmbItemNo.Text)

                If DataGridView2.Visible = False Then
                    BtnAddItem()
                    CmbItemNo.Focus()
                    CmbItemNo.Text = ""
                End If
            End If

        Catch ex As Exception
            ' Only a failure restores the button colour; after a successful add the button stays
            ' green.
            If PickBtn IsNot Nothing Then
                PickBtn.BackColor = PickBtnColor
            End If
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try

    End Sub

    ''' <summary>
    ''' Ty "0" looks the code up as a unit barcode and any other value looks it up as a batch
    ''' number, both in the current branch. Only the first matching row is used, and it fills the
    ''' item, name, unit and warehouse combos, the tax percentage and a quantity of 1.
    ''' </summary>
    Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        Try
            ' The result stays False on no match. An exception is passed on to the caller.
            GetBarcodeUnitItems = False
            Dim SelectCmd As String = ""
            Using CN2 As New SqlClient.SqlConnection(SqlConstring)
                CN2.Open()
                If Ty = "0" Then
                    SelectCmd = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=@BranchID"
                Else
                    SelectCmd = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=@BranchID"
                End If
                Using CMD As New SqlClient.SqlCommand(SelectCmd, CN2)
                    CMD.Parameters.AddWithValue("@Code", CmbItemNo.Text)
                    CMD.Parameters.AddWithValue("@BranchID", BranchID)
                    Using DR As SqlClient.SqlDataReader = CMD.ExecuteReader
                        If DR.Read = True Then
                            CmbItemNo.Text = DR("ItemID").ToString
                            If currentLanguage = "ar-Sa" Then
                                CmbItemName.Text = DR("ItemName").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            ElseIf currentLanguage = "en-Us" Then
                                CmbItemName.Text = DR("ItemNameEng").ToString
                                Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                                Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                            End If
                            ' The item's tax rate is scaled by BranchProTax: AmountVan 15 gives 15
                            ' with BranchProTax 1 and 0 with BranchProTax 0.
                            TxtTaxPerItem.Text = Val(DR("AmountVan").ToString) * Val(BranchProTax)
                            CmbUnitName.SelectedValue = DR("UnitID").ToString
                            ' With a POS warehouse set, the warehouse is fixed and the combo is
                            ' disabled.
                            If WarehousePosID <> "0" Then
                                CmbWarehoseName.Enabled = False
                                CmbWarehoseName.SelectedValue = WarehousePosID
                            End If

                            TxtQty.Text = 1
                            GetBarcodeUnitItems = True
                        End If
                    End Using
                End Using
            End Using
        Catch
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Reads a scale barcode. Each setting (POSFlag, PosCode, TotalPriceCategory, Weight,
    ''' CheckDigit) is the 1-based position of the character that ends a segment, and a dot is put
    ''' after it. Example: POSFlag 2, PosCode 7 and TotalPriceCategory 12 make "2112345001234" into
    ''' "21.12345.00123.4". Any failure is reported as an unknown item.
    ''' </summary>
    Public Sub GetItemWeight(ByVal BarCode As String)
        Try
            Dim str As String = ""
            WeightValue = 0
            Dim index As Integer = 0
            Dim counter As Integer = BarCode.Length
            For index = 1 To counter
                str &= (BarCode(index - 1))
                ' The branches are ElseIf, so when two settings name the same position only one
                ' dot is added there.
                If index = Val(POSFlag) And Val(POSFlag) > 0 Then
                    str &= "."

                ElseIf index = Val(PosCode) And Val(PosCode) > 0 Then
                    str &= "."

                ElseIf index = Val(TotalPriceCategory) And Val(TotalPriceCategory) > 0 Then
                    str &= "."

                ElseIf index = Val(Weight) And Val(Weight) > 0 Then
                    str &= "."

                ElseIf index = Val(CheckDigit) And Val(CheckDigit) > 0 Then
                    str &= "."

                End If
            Next
            TotalPriceCategoryValue = 0
            Dim deliminator As Char = "."
            Dim words As String() = str.Split(deliminator)
            ' Segments are taken in order. When a flag position is set, the first segment is the
            ' flag and is skipped; the next is the item code, then the embedded price or weight digits.
            Dim FlagShift As Integer = If(Val(POSFlag) > 0, 1, 0)
            ' In the example, FlagShift is 1, so PosCodeValue is "12345" and
            ' TotalPriceCategoryValue is "00123". The trailing "4" lands in WeightValue, which is
            ' reset below.
            If words.Length > FlagShift Then PosCodeValue = words(FlagShift)
            If words.Length > 1 + FlagShift Then TotalPriceCategoryValue = words(1 + FlagShift)
            If words.Length > 2 + FlagShift Then WeightValue = words(2 + FlagShift)
            If words.Length > 3 + FlagShift Then CheckDigitValue = words(3 + FlagShift)
            CmbItemNo.Text = PosCodeValue
            Dim ItemName As String = ""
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
                'LOAD WARHOUSE
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If
                ' The unit and warehouse are chosen before any price is read below.
                FillUnitPrice()
                Dim Pr
                Dim StrSS As String = ""
                ' Price barcode: the segment is read as three whole digits and two decimals,
                ' "00123" becoming "001.23", so 1.23. The quantity is that amount divided by the
                ' unit price. It needs at least five digits; fewer throw and end in the not-found
                ' message.
                If Val(TotalPriceCategory) > 0 Then
                    StrSS = TotalPriceCategoryValue.Substring(0, 3)
                    StrSS += "." & TotalPriceCategoryValue.Substring(3, StrSS.Length - 1)
                    TotalPriceCategoryValue = StrSS

                    WeightValue = "0"
                    ' With WeightTax "True" the barcode amount includes tax, so it is divided by
                    ' the unit price with tax added. For a price of 0.5 and tax 15, that is 0.575,
                    ' and 1.23 / 0.575 gives a quantity of 2.1391.
                    If WeightTax = "True" Then
                        Pr = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                        Pr = Math.Round(Val(Pr) + (Val(Pr) * Val(TxtTaxPerItem.Text) * 0.01), 4)
                    Else
                        Pr = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                    End If
                    If Pr > 0 Then
                        WeightValue = TotalPriceCategoryValue / Pr
                    End If
                    If Val(WeightValue) > 0 Then
                        TxtQty.Text = Math.Round(Val(WeightValue), 4)
                    Else
                        TxtQty.Text = 1
                    End If
                    ' The price is worked back from the amount: 1.23 less its tax part (1.23 -
                    ' 1.23/1.15 = 0.1604), plus any discount, divided by 2.1391, gives 0.5000. The
                    ' line therefore totals the barcode amount.
                    If WeightTax = "True" Then
                        TxtNetItems.Text = TotalPriceCategoryValue
                        If Val(TxtQty.Text) > 0 Then

                            Dim TxtTaxPerItemValue As String = Math.Round(Val(TxtNetItems.Text) - (Val(TxtNetItems.Text) / ((Val(TxtTaxPerItem.Text) * 0.01) + 1)), 4)
                            TxtPrice.Text = Math.Round((Val(TxtNetItems.Text) + Val(TxtDiscountItems.Text) - Val(TxtTaxPerItemValue)) / Val(TxtQty.Text), 4)
                        Else
                            TxtPrice.Text = 0
                        End If
                    Else
                        TxtPrice.Text = Pr
                    End If

                ElseIf Val(Weight) > 0 Then
                    StrSS = TotalPriceCategoryValue.Substring(0, 2)
                    StrSS += "." & TotalPriceCategoryValue.Substring(2, StrSS.Length + 1)
                    TotalPriceCategoryValue = StrSS

                    WeightValue = "0"
                    Pr = Math.Round(Val(Clsmain.PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0)), 4)
                    If Val(TotalPriceCategoryValue) > 0 Then
                        TxtQty.Text = Math.Round(Val(TotalPriceCategoryValue), 4)
                    Else
                        TxtQty.Text = 1
                    End If
                    TxtPrice.Text = Pr
                End If
                ' With BarCodeAdd on, a scale scan adds its line straight away and clears the code
                ' for the next scan.
                If BarCodeAdd = "True" Then
                    BtnAddItem()
                    CmbItemNo.Focus()
                    CmbItemNo.Text = ""
                End If
            End If
        Catch ex As Exception
            ' Any failure, a short segment included, is shown as an unknown item and the entry is
            ' cleared.
            PlayBackgroundSoundFile()
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            CmbItemNo.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the item's units in this branch into TbU for DataGridView2, ordered by unit size and
    ''' then price. The unit price is rounded to 2 places and includes tax when BranchProTax is 1.
    ''' Errors are ignored and leave the grid as it was.
    ''' </summary>
    Private Sub LoadDisplaySalesDateialsUnit(ByVal ItemID As String)
        Try
            Dim ItemName As String = ""
            Dim MName As String = ""
            If currentLanguage = "ar-Sa" Then
                ItemName = "ItemName"
                MName = "MName"
            ElseIf currentLanguage = "en-Us" Then
                ItemName = "ItemNameEng"
                MName = "MNameEng"
            End If
            Dim LastPrice As String = ""
            If Val(BranchProTax) = 1 Then
                LastPrice = "Round(UnitSalesPrice+(UnitSalesPrice*AmountVan*0.01),2)"
            Else
                LastPrice = "Round(UnitSalesPrice,2)"
            End If
            ' QtyActual is the item's positive stock balances in the branch, added up, divided by
            ' the unit's Qty and rounded down: balances of 20, 5 and -3 with Qty 12 give 25/12, so
            ' 2. QtyActual1 is the smallest component balance of a joined item, divided the same
            ' way.
            Dim AdU As New SqlClient.SqlDataAdapter("select ItemID as ItemIDU," & ItemName & " as ItemNameU,UnitID as UnitIDU," & MName & " as UnitNameU," & LastPrice & " as PriceU,Qty as QuantityU,UnitPriceAverage,isnull(Floor((Select sum(QuantityAv) from Quantity where Quantity.ItemID=ViewUnits.ItemID and Quantity.BranchID=ViewUnits.BranchID and Quantity.QuantityAv>0)/Qty),0) as QtyActual,isnull(Floor((Select min(qtyav) from ViewQuantityJoin where ViewQuantityJoin.JoinItem=ViewUnits.ItemID and ViewQuantityJoin.JoinUnitID=ViewUnits.UnitID and ViewQuantityJoin.BranchID=ViewUnits.BranchID)/Qty),0) as QtyActual1 from ViewUnits where ItemID=@ItemID and BranchID=@BranchID order by Qty,UnitSalesPrice", SqlConstring)
            AdU.SelectCommand.Parameters.AddWithValue("@ItemID", If(ItemID, ""))
            AdU.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            TbU.Clear()
            AdU.Fill(TbU)
            ' Each unit shows the larger of its own stock and its joined-item stock.
            For x As Integer = 0 To TbU.Rows.Count - 1
                If Val(TbU.Rows(x)("QtyActual")) < Val(TbU.Rows(x)("QtyActual1")) Then
                    TbU.Rows(x)("QtyActual") = Val(TbU.Rows(x)("QtyActual1"))
                End If
            Next
            DataGridView2.DataSource = TbU
            If DataGridView2.Rows.Count > 1 Then
                DataGridView2.Visible = True
            Else
                DataGridView2.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies free-item offers that match this item and unit, are active at the current minute and
    ''' have PayType 1. One offer applies directly; several are narrowed down and offered in a
    ''' dialog. The free line is linked to the paid line through SGroNo "FR" plus the paid line's
    ''' row index.
    ''' </summary>
    Sub GetOfferFree(ByVal ItemsID As String, ByVal UnitID As String, ByVal BatchNo As String)
        ' Every error is shown. Changes already made to TbD or the grid before a failure stay
        ' in place.
        Try

            Dim Language As String = ""
            If currentLanguage = "ar-Sa" Then
                Language = "ItemNameSp"
            ElseIf currentLanguage = "en-Us" Then
                Language = "ItemNameSpEng"
            End If
            Dim Str As String = ""
            Dim QtySelc As String = ""
            Dim FreeQty As String = ""
            Dim QtyTotal As String = ""
            Dim IndexSearch As Integer = 0
            Dim IndexOfferFree As Integer = 0
            ' A setting of "0" turns free-item offers off.
            If OfferItems = "0" Then
                Exit Sub
            End If
            Dim ItemSpID As String = ""
            Dim AmountVan As Int16 = 0
            Dim tbOffers As New DataTable
            ' The current time, formatted "yyyy/MM/dd HH:mm", is compared as text with the offer's
            ' start and end dates and times joined together. The stored values must therefore sort
            ' the same way as text.
            Ad = New SqlDataAdapter("Select InvoiceID,ItemID,ItemName,UnitID,ItemSpID," + Language + " as ItemNameSp,UnitSpID,Quantity,QuantityBouns,Price,DiscountDetails,NetDetails,AmountVan,BatchNo,TaxCode,ItemTaxCode,PayType,Note from ViewAllInvoice_InvoiceDetails where BranchID=" + BranchID + " and FinancialID=" + FinancialID + " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" + Format(Now, "yyyy/MM/dd HH:mm") + "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=1", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", If(ItemsID, ""))
            Ad.SelectCommand.Parameters.AddWithValue("@UnitID", If(UnitID, ""))
            cmd = New SqlCommandBuilder(Ad)
            tbOffers.Clear()
            Ad.Fill(tbOffers)
            If tbOffers.Rows.Count > 0 Then

                If tbOffers.Rows.Count = 1 Then
                    Str = "ItemSpID='" + tbOffers.Rows(0)("ItemSpID").ToString + "'"
                    Dim FoundRows() As DataRow = tbOffers.Select(Str)
                    For Each Drow In FoundRows
                        ' Same-item offer: the free item and unit equal the paid ones and the
                        ' batch matches. BtnAddItem always passes an empty batch.
                        If Drow("ItemID").ToString = Drow("ItemSpID").ToString And Drow("UnitID").ToString = Drow("UnitSpID").ToString And Drow("BatchNo").ToString = BatchNo Then

                            ' Only offers that give no more free units than they require are used.
                            If Val(Drow("QuantityBouns").ToString) <= Val(Drow("Quantity").ToString) Then

                                ' The total counts the paid line and any earlier free line. With
                                ' buy 2 get 1 and 7 units on the lines: 7 \ 3 = 2 bundles, so 2
                                ' free and 5 paid. The \ operator rounds both sides to whole
                                ' numbers before it divides.
                                QtyTotal = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")), 2)
                                FreeQty = Math.Round(Val(QtyTotal) \ (Val(Drow("Quantity").ToString) + Val(Drow("QuantityBouns").ToString)), 0) * Val(Drow("QuantityBouns").ToString)
                                QtySelc = Math.Round(Val(QtyTotal) - Val(FreeQty), 2)
                                IndexSearch = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")
                                ' No free line yet, so one is built from the offer row and the
                                ' paid line is then cut down to the paid share.
                                If IsValisOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "", CmbItemNo.Text, BatchNo) = "" Then
                                    If FreeQty <> 0 Then
                                        ' Loads the item's cost, salesman price and tax code for
                                        ' the free line.
                                        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, PriceSalesman)
                                        Dim drNew As DataRow
                                        drNew = TbD.NewRow()
                                        drNew("ItemID") = CmbItemNo.Text
                                        drNew("CmbItemNameD") = CmbItemName.Text
                                        drNew("UnitID") = CmbUnitName.SelectedValue
                                        drNew("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                        drNew("Quantity") = Val(FreeQty)
                                        drNew("QuantityBouns") = 0
                                        drNew("Price") = Math.Round(Val(Drow("Price").ToString), 4)
                                        drNew("TotalDetails") = Math.Round((Val(drNew("Quantity"))) * Val(drNew("Price")), 4)
                                        drNew("DiscountDetails") = Math.Round((Val(drNew("Quantity"))) * Val(Drow("DiscountDetails").ToString), 4)
                                        ' Tax is taken on the free line's total after the
                                        ' discount, at the offer's AmountVan, scaled by
                                        ' BranchProTax.
                                        drNew("TaxDetails") = Math.Round((((Val(drNew("TotalDetails") - Val(drNew("DiscountDetails"))))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        drNew("TaxPerItem") = Math.Round((Val(Drow("AmountVan").ToString())), 4) * Val(BranchProTax)
                                        drNew("NetDetails") = Math.Round(Val(drNew("TotalDetails")) - Val(drNew("DiscountDetails")) + Val(drNew("TaxDetails")), 4)
                                        drNew("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                        drNew("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                                        drNew("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                        ' OfferItem holds the paid item ID, which marks the line
                                        ' as free for FillData, IsValis and IsValisOfferFree;
                                        ' ItemSpID holds the paid line's batch.
                                        drNew("OfferItem") = drNew("ItemID")
                                        drNew("ProductItem") = 0
                                        drNew("NotesItem") = ""
                                        drNew("BatchNo") = ""
                                        drNew("ItemSpID") = BatchNo
                                        drNew("SNo") = 0
                                        drNew("QuantityS") = Val(Drow("QuantityBouns").ToString)
                                        drNew("PriceS") = 0
                                        drNew("St") = "0"
                                        drNew("SGroNo") = "FR" & IndexSearch
                                        drNew("TaxCode") = ClsItem.ItemTaxCode
                                        drNew("AmountVan") = Math.Round(Val(Drow("AmountVan").ToString()), 2)
                                        TbD.Rows.Add(drNew)
                                        DGVINVOICE.DataSource = TbD

                                        ' The paid line keeps only its paid share, and its
                                        ' discount shrinks in proportion: a discount of 7 over 7
                                        ' units becomes 7*5/7 = 5 on 5 units.
                                        If QtySelc <> 0 Then
                                            DGVINVOICE.Rows(IndexSearch).Cells("Quantity").Value = Val(QtySelc)

                                            DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexSearch).Cells("Quantity").Value)) * Val(DGVINVOICE.Rows(IndexSearch).Cells("Price").Value), 4)
                                            DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value = Math.Round(((Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value) * Val(QtySelc)) / Val(QtyTotal)), 4)
                                            DGVINVOICE.Rows(IndexSearch).Cells("TaxDetails").Value = Math.Round((((Val(DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                            DGVINVOICE.Rows(IndexSearch).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexSearch).Cells("TaxDetails").Value), 4)
                                            DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = "FR" & IndexSearch
                                            DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 0
                                            ' The paid line's QuantityS records how many units the
                                            ' offer requires.
                                            DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = Val(Drow("Quantity").ToString)
                                        End If
                                    End If
                                Else


                                    ' A free line already exists: the paid line is reset to its
                                    ' paid share and the free line to the new free quantity.
                                    If QtySelc <> 0 Then
                                        DGVINVOICE.Rows(IndexSearch).Cells("Quantity").Value = Val(QtySelc)

                                        DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexSearch).Cells("Quantity").Value)) * Val(DGVINVOICE.Rows(IndexSearch).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value) * Val(QtySelc)) / Val(QtyTotal), 4)
                                        DGVINVOICE.Rows(IndexSearch).Cells("TaxDetails").Value = Math.Round((((Val(DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexSearch).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexSearch).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexSearch).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexSearch).Cells("TaxDetails").Value), 4)
                                    End If
                                    IndexOfferFree = IsValisOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "", CmbItemNo.Text, BatchNo)
                                    If FreeQty <> 0 Then
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value = Val(FreeQty)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("Price").Value = Math.Round(Val(Drow("Price").ToString), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value)) * Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value)) * Val(Drow("DiscountDetails").ToString), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("TaxDetails").Value = Math.Round((((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TaxDetails").Value), 4)
                                    Else
                                        ' The total has fallen below one bundle, so the free line
                                        ' is removed and the paid line's link fields are cleared.
                                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                                        CType(DGVINVOICE.Rows(IndexOfferFree).DataBoundItem, DataRowView).Delete()
                                        DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = ""
                                        DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 0
                                        DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = 0
                                    End If
                                    ClearText()
                                End If
                            End If
                        Else
                            ' Different free item: every full multiple of the required quantity
                            ' earns the bonus. With 3 required, 1 free and 7 units on the lines, 7
                            ' \ 3 = 2 free units of the other item. The paid line's quantity is
                            ' not changed.
                            Dim Totalofferfree As String = 0
                            If Val(Drow("QuantityBouns").ToString) <= Val(Drow("Quantity").ToString) Then
                                FreeQty = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")) \ CLng(Drow("Quantity").ToString), 0) * Val(Drow("QuantityBouns").ToString)
                                IndexSearch = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")
                                ' The existing free line is looked up by the free item, its unit
                                ' and the offer's batch, linked to this paid item.
                                If IsValisOfferFree(Drow("ItemSpID").ToString, Drow("UnitSpID").ToString, CmbWarehoseName.SelectedValue, Drow("BatchNo").ToString, CmbItemNo.Text, BatchNo) = "" Then
                                    If FreeQty <> 0 Then
                                        ' Cost, salesman price and tax code are loaded for the
                                        ' free item.
                                        ClsItem.GetItemsUintPrice(Drow("ItemSpID").ToString, Drow("UnitSpID").ToString, BranchID, 0, PriceSalesman)
                                        Dim drNew As DataRow
                                        drNew = TbD.NewRow()
                                        drNew("ItemID") = Drow("ItemSpID").ToString
                                        drNew("CmbItemNameD") = Drow("ItemNameSp").ToString
                                        drNew("UnitID") = Drow("UnitSpID").ToString
                                        drNew("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                        drNew("Quantity") = Val(FreeQty)
                                        drNew("QuantityBouns") = 0
                                        drNew("Price") = Math.Round(Val(Drow("Price").ToString), 4)
                                        drNew("TotalDetails") = Math.Round((Val(drNew("Quantity"))) * Val(drNew("Price")), 4)
                                        drNew("DiscountDetails") = Math.Round((Val(drNew("Quantity"))) * Val(Drow("DiscountDetails").ToString), 4)
                                        drNew("TaxDetails") = Math.Round((((Val(drNew("TotalDetails") - Val(drNew("DiscountDetails"))))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        drNew("TaxPerItem") = Math.Round((Val(Drow("AmountVan").ToString())), 4) * Val(BranchProTax)
                                        drNew("NetDetails") = Math.Round(Val(drNew("TotalDetails")) - Val(drNew("DiscountDetails")) + Val(drNew("TaxDetails")), 4)
                                        drNew("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                        drNew("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                                        drNew("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                        drNew("OfferItem") = Drow("ItemID").ToString
                                        drNew("ProductItem") = 0
                                        drNew("NotesItem") = ""
                                        drNew("BatchNo") = Drow("BatchNo").ToString

                                        drNew("ItemSpID") = BatchNo
                                        drNew("QuantityS") = Val(Drow("QuantityBouns").ToString)
                                        drNew("PriceS") = 0
                                        drNew("SNo") = 0
                                        drNew("St") = "0"
                                        drNew("SGroNo") = "FR" & IndexSearch
                                        drNew("TaxCode") = ClsItem.ItemTaxCode
                                        drNew("AmountVan") = Math.Round(Val(Drow("AmountVan").ToString()), 2)
                                        TbD.Rows.Add(drNew)
                                        DGVINVOICE.DataSource = TbD

                                        ' The paid line is linked to its new free line without
                                        ' changing its quantity.
                                        DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = "FR" & IndexSearch
                                        DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 0
                                        DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = Val(Drow("Quantity").ToString)
                                    End If
                                Else

                                    IndexOfferFree = IsValisOfferFree(Drow("ItemSpID").ToString, Drow("UnitSpID").ToString, CmbWarehoseName.SelectedValue, Drow("BatchNo").ToString, CmbItemNo.Text, BatchNo)
                                    If FreeQty <> 0 Then
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value = Val(FreeQty)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("Price").Value = Math.Round(Val(Drow("Price").ToString), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value)) * Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Price").Value), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value = Math.Round((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("Quantity").Value)) * Val(Drow("DiscountDetails").ToString), 4)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("TaxDetails").Value = Math.Round((((Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                        DGVINVOICE.Rows(IndexOfferFree).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(IndexOfferFree).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(IndexOfferFree).Cells("TaxDetails").Value), 4)
                                    Else
                                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                                        CType(DGVINVOICE.Rows(IndexOfferFree).DataBoundItem, DataRowView).Delete()
                                        DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = ""
                                        DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 0
                                        DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = 0
                                    End If
                                    ClearText()
                                End If
                            End If
                        End If

                        ' Only the first matching offer row is applied.
                        Exit Sub
                    Next
                Else


                    ' With several offers, those needing more than the units already on the lines
                    ' are dropped before the user chooses.
                    QtyTotal = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")), 2)
                    For i = 0 To tbOffers.Rows.Count - 1
                        If tbOffers.Rows(i)("Quantity") > QtyTotal Then
                            tbOffers.Rows(i).BeginEdit()
                            ' Deleted rows stay in the table until AcceptChanges, so the index
                            ' loop does not skip rows.
                            tbOffers.Rows(i).Delete()
                        End If
                    Next
                    tbOffers.AcceptChanges()

                    ' If no offer qualifies, nothing is shown or added.
                    If tbOffers.Rows.Count < 1 Then
                        Exit Sub
                    End If

                    Dim FrmOffer As New FrmShowOffersItems
                    FrmOffer.TbOfferItems = tbOffers
                    FrmOffer.ShowDialog()
                    ' The filter uses the free item and unit the user picked, together with the
                    ' batch passed in.
                    Str = "ItemSpID='" + FrmOffer.IndexItemID + "'" + " and UnitSpID=" + FrmOffer.IndexUnitID + " and BatchNo='" + BatchNo + "'"
                    FrmOffer.Dispose()
                    ' Closing the dialog without a choice leaves the lines as they are.
                    If FrmOffer.IndexItemID = "" Then Exit Sub
                    Dim FoundRows() As DataRow = tbOffers.Select(Str)
                    For Each Drow In FoundRows
                        If Val(Drow("QuantityBouns").ToString) <= Val(Drow("Quantity").ToString) Then
                            ' Free units here are the whole multiples of the required quantity
                            ' times the bonus, as in the different-item case.
                            FreeQty = Math.Round(Val(SumQtyOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")) \ CLng(Drow("Quantity").ToString), 0) * Val(Drow("QuantityBouns").ToString)
                            IndexSearch = IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "")
                            ' This path always adds a new free line and does not look for an
                            ' existing one.
                            If FreeQty <> 0 Then
                                ClsItem.GetItemsUintPrice(Drow("ItemSpID").ToString, Drow("UnitSpID").ToString, BranchID, 0, PriceSalesman)
                                Dim drNew As DataRow
                                drNew = TbD.NewRow()
                                drNew("ItemID") = Drow("ItemSpID").ToString
                                drNew("CmbItemNameD") = Drow("ItemNameSp").ToString
                                drNew("UnitID") = Drow("UnitSpID").ToString
                                drNew("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                                drNew("Quantity") = Val(FreeQty)
                                drNew("QuantityBouns") = 0
                                drNew("Price") = Math.Round(Val(Drow("Price").ToString), 4)
                                drNew("TotalDetails") = Math.Round((Val(drNew("Quantity"))) * Val(drNew("Price")), 4)
                                drNew("DiscountDetails") = Math.Round((Val(drNew("Quantity"))) * Val(Drow("DiscountDetails").ToString), 4)
                                drNew("TaxDetails") = Math.Round((((Val(drNew("TotalDetails") - Val(drNew("DiscountDetails"))))) * Val(Drow("AmountVan").ToString()) * 0.01), 4) * Val(BranchProTax)
                                drNew("TaxPerItem") = Math.Round((Val(Drow("AmountVan").ToString())), 4) * Val(BranchProTax)
                                drNew("NetDetails") = Math.Round(Val(drNew("TotalDetails")) - Val(drNew("DiscountDetails")) + Val(drNew("TaxDetails")), 4)
                                drNew("QuantityFull") = Val(TxtQtyFill.Text).ToString
                                drNew("CostPrice") = Math.Round(Val(ClsItem.ItemCostPrice), 4)
                                drNew("OtherPrice") = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
                                drNew("OfferItem") = Drow("ItemID").ToString
                                drNew("ProductItem") = 0
                                drNew("NotesItem") = ""
                                drNew("BatchNo") = Drow("BatchNo").ToString
                                drNew("ItemSpID") = BatchNo
                                drNew("QuantityS") = Val(Drow("QuantityBouns").ToString)
                                drNew("PriceS") = 0
                                ' Both the free line and the paid line get the offer's InvoiceID
                                ' in SNo and St 2. The non-zero SNo keeps IsValis from merging
                                ' later scans into the paid line.
                                drNew("SNo") = Drow("InvoiceID").ToString
                                drNew("St") = "2"
                                drNew("SGroNo") = "FR" & IndexSearch
                                drNew("TaxCode") = ClsItem.ItemTaxCode
                                drNew("AmountVan") = Math.Round(Val(Drow("AmountVan").ToString()), 2)
                                TbD.Rows.Add(drNew)
                                DGVINVOICE.DataSource = TbD

                                DGVINVOICE.Rows(IndexSearch).Cells("SGroNo").Value = "FR" & IndexSearch
                                DGVINVOICE.Rows(IndexSearch).Cells("SNo").Value = Drow("InvoiceID").ToString
                                DGVINVOICE.Rows(IndexSearch).Cells("St").Value = 2
                                DGVINVOICE.Rows(IndexSearch).Cells("QuantityS").Value = Val(Drow("Quantity").ToString)
                            End If
                        End If

                        Exit Sub
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

    End Sub

    ''' <summary>
    ''' Adds the entry as a new line, or merges it into an ordinary line with the same item, unit
    ''' and warehouse. It then runs the price offers, totals, row colours and the Save check, and
    ''' leaves the entry cleared and the focus on the item code.
    ''' </summary>
    Private Sub BtnAddItem(Optional ByVal T As Integer = 0)
        DataGridView2.Visible = False
        Dim Sort As Integer = 0
        ' With no item code, the focus goes back to the field and nothing is checked.
        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Return
        End If

        Try
            ' A failed check has already shown its message, so nothing else happens.
            If ValidationsData() = False Then
            Else
                If IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "") = "" Then
                    Dim dr As DataRow = TbD.NewRow
                    dr("ItemID") = CmbItemNo.Text
                    dr("CmbItemNameD") = CmbItemName.Text
                    ' Fills ObOffer with any quantity offer for the item and unit.
                    GetOffer(CmbItemNo.Text, CmbUnitName.SelectedValue)
                    dr("UnitID") = CmbUnitName.SelectedValue
                    dr("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                    ' Under a quantity offer the quantity is rounded down to whole offer lots: lot
                    ' 6 and 14 typed gives 12. Less than one lot becomes 1.
                    If ObOffer(0) <> "0" Then
                        If Val(TxtQty.Text) >= Val(ObOffer(1)) Then
                            TxtQty.Text = Math.Floor(Val(TxtQty.Text) / ObOffer(1)) * Val(ObOffer(1))
                        Else
                            TxtQty.Text = 1
                        End If
                    End If
                    ' This must run after the quantity is rounded and before the row's amounts are
                    ' set, because it overwrites TxtPrice and TxtDiscountItems used below.
                    GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, "")
                    dr("Quantity") = Val(TxtQty.Text).ToString
                    dr("Price") = Math.Round(Val(TxtPrice.Text), 4)
                    ' The total is worked out again from the quantity and price rather than read
                    ' from a field.
                    dr("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                    dr("DiscountDetails") = Math.Round(Val(TxtDiscountItems.Text), 4)
                    dr("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
                    dr("TaxPerItem") = Val(TxtTaxPerItem.Text).ToString
                    dr("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)
                    dr("QuantityFull") = Val(TxtQtyFill.Text).ToString
                    dr("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                    ' OtherPrice is set from the cost price here, while GetOfferFree uses the
                    ' salesman price.
                    dr("OtherPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                    dr("NotesItem") = ItemsNotes
                    dr("ProductItem") = 0
                    dr("OfferItem") = 0
                    dr("BatchNo") = ""
                    dr("ItemSpID") = ""
                    ' The line keeps the quantity offer it was added under; a non-zero SNo stops
                    ' later scans from merging into it.
                    dr("SNo") = ObOffer(0)
                    dr("QuantityS") = ObOffer(1)
                    dr("PriceS") = ObOffer(2)
                    dr("St") = "0"
                    dr("TaxCode") = TxtTaxCode.Text
                    TbD.Rows.Add(dr)
                    ' Rebinding after the add shows the new line in the grid.
                    DGVINVOICE.DataSource = TbD
                    ' Runs after the line exists, so SumQtyOfferFree and IsValis can see it.
                    GetOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, "")
                    DisplayLEDCustomerWelcome("P", dr("NetDetails"))
                    ClearText()
                    ' Makes the last line current.
                    MoveRow(1)
                Else
                    GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, "")
                    ' The merge target is found again after GetOfferDiscount has refreshed the
                    ' entry fields.
                    EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, ""))
                    GetOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, "")
                    ClearText()
                End If
                ' Line and offer changes are in place, so the price offers and totals are worked
                ' out again, and the colours and Save state are refreshed.
                GetOfferPrice("S")
                SUMTotal()
                FillData()
                EnbledDG()
                DeleteROW = ""
                ClearText()
                CmbItemNo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the current cell to column 4 of the last row; any error, such as that cell being
    ''' unavailable, is ignored.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)

        Try

            If DGVINVOICE.Rows.Count > 0 Then
                Dim rowindex As Integer = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(4, rowindex)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the first active offer with PayType 2 for the item and unit in this branch and year
    ''' into ObOffer. The time window is compared as text, as in GetOfferFree.
    ''' </summary>
    Public Function GetOffer(ItemsID As String, UnitsID As String)
        Dim Cn1 As New SqlConnection
        Dim Dr As SqlDataReader = Nothing
        Try
            Cn1.ConnectionString = SqlConstring
            Cn1.Open()
            Dim Cmd1 As New SqlCommand
            Cmd1.Connection = Cn1
            Dim Qty As Short = 0
            Cmd1.CommandText = "Select Quantity,Price,InvoiceID,UpdatePrice from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=2"
            Cmd1.Parameters.AddWithValue("@ItemID", ItemsID)
            Cmd1.Parameters.AddWithValue("@UnitID", UnitsID)
            Dr = Cmd1.ExecuteReader
            If Dr.Read Then
                ObOffer(0) = Dr.Item("InvoiceID").ToString
                ObOffer(1) = Math.Round(Val(Dr.Item("Quantity").ToString), 3)
                ' With UpdatePrice 0 the offer price is kept; otherwise it is stored as 0.
                If Val(Dr.Item("UpdatePrice").ToString) = 0 Then
                    ObOffer(2) = Math.Round(Val(Dr.Item("Price").ToString), 4)
                Else
                    ObOffer(2) = 0
                End If

            Else
                ' No matching offer sets all three elements to 0.
                ObOffer(0) = 0
                ObOffer(1) = 0
                ObOffer(2) = 0
            End If
            Cmd1.Dispose()
            Cn1.Close()
            Dr.Close()
            ' Callers read ObOffer directly. On an exception this returns Nothing and ObOffer
            ' is reset to no offer.
            Return ObOffer
        Catch ex As Exception
            ObOffer(0) = 0
            ObOffer(1) = 0
            ObOffer(2) = 0
        Finally
            ' The reader and connection are closed whether or not the query worked.
            If Dr IsNot Nothing Then Dr.Close()
            Cn1.Close()
        End Try
    End Function

    ''' <summary>
    ''' True when any grid row's ProductItem, read as a number, equals T; False for an empty grid.
    ''' </summary>
    Public Function ValdtionData(T As String) As Boolean
        ValdtionData = False
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Val(row.Cells("ProductItem").Value) = T Then
                ValdtionData = True
            End If
        Next
        Return ValdtionData
    End Function

    ''' <summary>
    ''' GetDisNo prepares the total before the percentage is applied.
    ''' </summary>
    Sub GetDiscountPer()
        ' The percentage becomes an amount of the total: 10 percent of 200 is 20.
        TxtDiscountAmount.Text = Math.Round(Val(Clsmain.GetDisNo(TxtTotals.Text)) * Val(TxtDiscountPer.Text) * 0.01, 4)
        GetDiscountAmount()
    End Sub

    ''' <summary>
    ''' Only acts when a coupon is applied. The percentage goes back to 0 and the totals are worked
    ''' out again, then the coupon field and both discount fields are unlocked.
    ''' </summary>
    Sub CouponDelete()
        If TxtCopenDiscount.Text.Trim <> "" Then
            TxtDiscountPer.Text = 0
            GetDiscountPer()
            PictureBox3.Image = My.Resources.Resources.coupon_icon
            TxtCopenDiscount.Text = ""
            TxtCopenDiscount.Enabled = True
            TxtDiscountAmount.ReadOnly = False
            TxtDiscountPer.ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' "D" removes the card and reopens the field; any other value keeps the card but locks it.
    ''' </summary>
    Sub DiscountDelete(T As String)
        If TxtCardNo.Text.Trim <> "" Then
            ' The percentage is reset only when the card actually gave a cash discount.
            If Val(TxtDiscountCash.Text) <> 0 Then
                TxtDiscountPer.Text = 0
                GetDiscountPer()
            End If
            If T = "D" Then
                PictureBox1.Image = My.Resources.Resources.gift_ico55n
                TxtCardNo.Enabled = True
                TxtCardNo.Text = ""
            Else
                PictureBox1.Image = My.Resources.Resources.scissors_icon
                TxtCardNo.Enabled = False
            End If
        End If
    End Sub

    Sub BtnGetDiscountUser()
        ' The override dialog opens only while the percentage is locked.
        If TxtDiscountPer.ReadOnly = True Then
            Dim F As New FrmDiscountCashier
            ' The dialog is told whether the invoice is on credit (1) or not (0).
            F.TypeIn = If(RBCredit.Checked, 1, 0)
            F.ShowDialog()
            ' Only a "Yes" answer applies the new percentage and works out the discount again.
            If F.CancelOk = "Yes" Then
                TxtDiscountPer.Text = F.DisPer
                GetDiscountPer()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The drawer report is printed only when the "printcashier" registry value names a printer.
    ''' </summary>
    Public Function OpenCashDrower()
        Try
            If Clsmain.GetRegValue(Clsmain.GetApplicationName, "printcashier") <> "" Then
                ' The report file is loaded from the program folder and sent to the printer named
                ' in the registry, one copy. Print errors are ignored, and the focus always
                ' returns to the item code.
                Report.Load(Application.StartupPath & "\OpenCashDrower.rpt")
                Report.PrintOptions.NoPrinter = False
                Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName, "printcashier")
                Report.PrintToPrinter(1, True, 0, 0)
            End If
        Catch ex As Exception
        End Try
        CmbItemNo.Focus()
    End Function

    ''' <summary>
    ''' F4: prints the invoice shown, or else this user's last cashier invoice.
    ''' </summary>
    Sub BTNPRINTLASTINVOICE()
        Try
            ' With no invoice shown, this user's highest cashier invoice code in this branch and
            ' year is used; MaxAccount comes back empty when there is none, and then nothing is
            ' printed.
            If TxtID.Text = "" Then TxtID.Text = Clsmain.MaxAccount("Select  max(InvoiceCode) from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and UserID=" & UserLoginID & " and FrmValue=9")
            If TxtID.Text <> "" Then
                BTNPRINTED()
                ' With Save disabled a new invoice is started; otherwise the code is cleared, so
                ' the next F4 looks up the last invoice again.
                If BtnSave.Enabled = False Then NEWRECORD() Else TxtID.Text = ""
            End If
            CmbItemNo.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Prints the invoice in TxtID on the cashier printer.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim Ds As New Reports.DSReport
            Using Cn As New SqlClient.SqlConnection(SqlConstring)
                ' Only lines whose ProductItem is '0' are printed, together with the company data,
                ' and the English or Arabic layout is chosen by the current language.
                Dim da As New SqlClient.SqlDataAdapter("Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=" & BranchID & " and ProductItem='0'", Cn)
                da.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                da.Fill(Ds, "ViewAllInvoice_InvoiceDetails")
                Dim dc As New SqlClient.SqlDataAdapter("SELECT * FROM ViewCompanyData", Cn)
                dc.Fill(Ds, "ViewCompanyData")
            End Using
            If currentLanguage = "en-Us" Then
                Report.Load(Application.StartupPath & "\SalesInvoicesCashEng.rpt")
            Else
                Report.Load(Application.StartupPath & "\SalesInvoicesCash.rpt")
            End If
            Report.SetDataSource(Ds)
            paramFields = Report.DataDefinition.ParameterFields
            ' Per1 takes the company name for printing and Per2 the cashier footer saved in the
            ' registry.
            SetParameter(paramFields, "Per", 0)
            SetParameter(paramFields, "Per1", NameComPrint)
            SetParameter(paramFields, "Per2", Clsmain.GetRegValue(Clsmain.GetApplicationName, "CashierFooter"))
            Report.PrintOptions.NoPrinter = False
            Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName, "printcashier")
            Report.PrintToPrinter(1, True, 0, 0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Function

    ''' <summary>
    ''' F1: the customer's details (name, card, mobile, tax number, address) typed on the keyboard.
    ''' </summary>
    Sub ShowCustomer()
        Dim FGD As New FrmKeyBored
        ' Setting DataKeyBordEn to 1 before the keyboard opens chooses its layout; the text typed
        ' comes back in DataKeyBord, and an empty result keeps the current name.
        DataKeyBordEn = 1
        FGD.ShowDialog()
        If DataKeyBord <> "" Then TxtCustomerName.Text = DataKeyBord
        UpdateInvoiceTypeByTaxNo()
    End Sub

    ''' <summary>
    ''' Clears the customer: no name, tax number or card, customer ID "0", first price list, and
    ''' then the invoice type for a missing tax number.
    ''' </summary>
    Sub GetDeflutCustomer()
        TxtCustomerName.Text = ""
        TxtTaxNo.Text = ""
        TxtCardNo.Text = ""
        CustomerID = "0"
        CmbPrice.SelectedIndex = 0
        UpdateInvoiceTypeByTaxNo()
    End Sub

    ''' <summary>
    ''' A customer with a tax number gets the standard tax invoice, else the simplified one.
    ''' </summary>
    Sub UpdateInvoiceTypeByTaxNo()
        Try
            ' Errors, such as a combo with fewer entries, are ignored.
            If TxtTaxNo.Text.Trim = "" Then CmbTypeInvoiceVat.SelectedIndex = 1 Else CmbTypeInvoiceVat.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' F9: closes the open invoice shown (its BookMark is cleared) and starts a new one.
    ''' </summary>
    Sub UpdateCloseInvoiceOnly()
        Try
            Using Cnn As New SqlClient.SqlConnection(SqlConstring)
                Cnn.Open()
                ' The invoice is found by the InvoiceID in TxtInvoiceNo within this branch and
                ' year; the new invoice starts only if the update works.
                Dim command As New SqlClient.SqlCommand("Update AllInvoices set [BookMark]='False' where FinancialID=@FinancialID and BranchID=@BranchID and InvoiceID=@InvoiceID and FrmValue=9", Cnn)
                command.Parameters.AddWithValue("@FinancialID", FinancialID)
                command.Parameters.AddWithValue("@BranchID", BranchID)
                command.Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)
                command.ExecuteNonQuery()
            End Using
            NEWRECORD()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' After a save, the table's pending waiter orders (FrmValue 29) are closed.
    ''' </summary>
    Sub UpdateCloseInvoiceSite()
        Try
            ' Table 0 means no table, so there are no orders to close; errors are ignored.
            If Val(TxtTableNo.Text) = 0 Then Exit Sub
            Using Cnn As New SqlClient.SqlConnection(SqlConstring)
                Cnn.Open()
                Dim command As New SqlClient.SqlCommand("Update AllInvoices set [BookMark]='False' where FinancialID=@FinancialID and BranchID=@BranchID and FrmValue=29 and BookMark='True' and TablePosNo=@TablePosNo", Cnn)
                command.Parameters.AddWithValue("@FinancialID", FinancialID)
                command.Parameters.AddWithValue("@BranchID", BranchID)
                command.Parameters.AddWithValue("@TablePosNo", Val(TxtTableNo.Text))
                command.ExecuteNonQuery()
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds to DSJ ("ViewQuantityProdectN") the component items of a joined item line, each at
    ''' the line quantity times its share; the save takes their stock out.
    ''' </summary>
    Public Sub loadDispalyItemJoin(ItemID As String, UnitID As String, Qty As String, WarID As String, BatchNo As String)
        Try
            Using Cn As New SqlClient.SqlConnection(SqlConstring)
                ' Each component quantity is its share times the line quantity, so a share of 0.5
                ' on a line of 4 gives 2. The warehouse and batch come from the line, and the cost
                ' is the component's average unit price.
                Dim da As New SqlClient.SqlDataAdapter("SELECT ItemID As ItemIDJ,UnitID as UnitIDJ,@WarID as WareHouseIDJ,Quantity*@Qty as QuantityJ,Quantity,Qty as QuantityFullJ,JoinItem As JoinItemID,JoinUnitID,UnitPriceAverage as CostPriceJ,AmountVan,@BatchNo as BatchNoJ,TaxCode FROM View_ItemsJoin where BranchID=@BranchID And JoinItem=@JoinItem And JoinUnitID=@JoinUnitID", Cn)
                da.SelectCommand.Parameters.AddWithValue("@WarID", Val(WarID))
                da.SelectCommand.Parameters.AddWithValue("@Qty", Val(Qty))
                da.SelectCommand.Parameters.AddWithValue("@BatchNo", If(BatchNo, ""))
                da.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                da.SelectCommand.Parameters.AddWithValue("@JoinItem", ItemID)
                da.SelectCommand.Parameters.AddWithValue("@JoinUnitID", UnitID)
                ' Errors are ignored, so a failed load leaves DSJ without that line's components.
                da.Fill(DSJ, "ViewQuantityProdectN")
            End Using
        Catch ex As Exception
        End Try
    End Sub

End Class
