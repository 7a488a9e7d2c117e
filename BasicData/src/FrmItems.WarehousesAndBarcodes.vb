' Manages the item form's warehouse and batch grid and its barcode printing. Grid lines live in
' the DataTable TbWB, which is bound to DataGridView1. Clicking a line either deletes it or loads
' it into the editors and stores its index in RQ. BtnAddWare then either appends a checked new
' TbWB line or writes the editors back into line RQ, and afterwards clears the editors and calls
' FillData. The print routines build a query on ViewUnits for the current TxtItemNo and feed it to
' a .rpt template through the shared Report object. They send output to the printer named by the
' "printbarcode" registry value or open a preview form. Option Compare Text makes every string
' comparison here case-insensitive, so "true" matches "True" and "ar-SA" matches "ar-Sa".
Option Compare Text
Imports Classes.ClsMain
Imports Classes.ClsMain.Messages_And_Langauages
Imports Classes.ClsMain.Operations
Imports Classes
Imports Classes.ClsMain.Temp
Imports Classes.ClsMain.ClsConnection
Imports System.Data.SqlClient
Imports System.Resources
Imports Reports
Partial Public Class FrmItems
    Inherits Form

    ''' <summary>
    ''' Does nothing unless BtnSave is enabled. A click on the DeleteW column removes the line, and
    ''' a click on any other column loads the line for editing.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If BtnSave.Enabled = True Then
            Try
                ' A line can be deleted only when no invoice detail row exists for this item,
                ' warehouse, batch and branch. If any such row is found, the click is ignored
                ' without a message.
                If e.ColumnIndex = DataGridView1.CurrentRow.Cells("DeleteW").ColumnIndex Then
                    ' Appending "" to the BatchNo cell turns a null cell into empty text before
                    ' Replace runs, so a line without a batch matches invoice rows with an empty
                    ' BatchNo.
                    If MaxAccount("Select count(*) from ViewAllInvoice_InvoiceDetails where ItemID=N'" & TxtItemNo.Text.Replace("'", "''") & "' and WarehouseID=" & DataGridView1.CurrentRow.Cells("WarehouseID").Value & " and BatchNo='" & Replace(DataGridView1.CurrentRow.Cells("BatchNo").Value & "", "'", "''") & "' and BranchID=" & BranchID & "") = 0 Then
                        DeleteROW = e.RowIndex.ToString
                        ' The grid is bound to TbWB: the line goes from TbWB (Mono's RemoveAt drops only the grid's row).
                        CType(DataGridView1.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        ' RQ is cleared after a delete because the rows below shift up, and a
                        ' stored index would then point at a different line.
                        DeleteROW = ""
                        RQ = ""
                        ' When batch numbers are active, batch entry is re-enabled after loading a
                        ' line had disabled it.
                        If ActiveBatchNo = "True" Then
                            TxtNotesNo.Enabled = True
                        End If
                    End If
                Else
                    ' A non-empty RQ holds the row index as text and makes BtnAddWare overwrite
                    ' that row instead of adding one. It is set only once the whole row has loaded.
                    RQ = ""
                    CmbWarehouseNAme.SelectedValue = DataGridView1.CurrentRow.Cells("WarehouseID").Value
                    TxtQtyOpen.Text = DataGridView1.CurrentRow.Cells("QuantityInW").Value
                    TxtQtyAv.Text = DataGridView1.CurrentRow.Cells("QuantityAvW").Value
                    Txtrequset.Text = DataGridView1.CurrentRow.Cells("RequestQuantity").Value
                    Txtpoint.Text = DataGridView1.CurrentRow.Cells("RequestPoint").Value
                    TxtNotesNo.Text = DataGridView1.CurrentRow.Cells("BatchNo").Value
                    DtExpireData.Text = DataGridView1.CurrentRow.Cells("ExpireDate").Value
                    DUDayNo.Text = DataGridView1.CurrentRow.Cells("ExpireDayNo").Value
                    CmbColor.SelectedValue = DataGridView1.CurrentRow.Cells("ColorID").Value
                    CmbSize.SelectedValue = DataGridView1.CurrentRow.Cells("SizeID").Value
                    ChActiveItems.Checked = DataGridView1.CurrentRow.Cells("StatusItem").Value
                    ' RQ is set last. If any earlier cell assignment throws, for example a null
                    ' cell copied into Checked, the Catch leaves RQ empty and BtnAddWare adds a
                    ' new line instead of overwriting a half-loaded one.
                    RQ = e.RowIndex.ToString
                    TxtNotesNo.Enabled = False
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns True unless a check fails; a failing check shows a message, focuses the offending
    ''' control and exits. BtnAddWare calls it only on the new-line path.
    ''' </summary>
    Public Function ValidationsDataWare() As Boolean
        ValidationsDataWare = True
        If Len(CmbWarehouseNAme.Text) = 0 Then
            MessageBox.Show(GetMsg("SelectNameWareN"), GetMsg("HeaderRepN"))
            CmbWarehouseNAme.Focus()
            ValidationsDataWare = False
            Exit Function
        Else

            ' With request quantities enforced, at least one of reorder point or request quantity
            ' must be non-zero. Point 0 with request 5 passes, and both 0 fail. Val turns
            ' non-numeric text into 0, so such text also fails.
            If RequstQty = "True" Then
                If Val(Txtpoint.Text) = 0 And Val(Txtrequset.Text) = 0 Then
                    MessageBox.Show(GetMsg("SelectPointQty"), GetMsg("HeaderRepN"))
                    Txtpoint.Focus()
                    ValidationsDataWare = False
                    Exit Function
                End If
            End If
            If TxtNotesNo.Text.Trim = "" Then
            Else
                ' Looks up another item in this branch that already uses the typed batch number.
                ' MaxAccount's result is compared with "0", which the code takes as "no other
                ' item".
                Dim Namev As String = MaxAccount("Select ItemID from Quantity where BatchNo =N'" & TxtNotesNo.Text.Replace("'", "''") & "' and ItemID<>N'" & TxtItemNo.Text.Replace("'", "''") & "' and BranchID=" & BranchID & "")
                If Namev <> "0" Then
                    ' The user may still accept a shared batch number by choosing Yes. Choosing No
                    ' refocuses the batch box and fails validation.
                    Dim result As String = MessageBox.Show(GetMsg("BachnoRep") & vbCrLf & GetMsg("ItemNo") & Namev & vbCrLf & GetMsg("ConN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    If result = DialogResult.Yes Then
                    Else
                        TxtNotesNo.Focus()
                        ValidationsDataWare = False
                        Exit Function
                    End If
                Else
                End If
            End If
        End If
    End Function
    Private Sub BtnAddWare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddWare.Click
        If BtnSave.Enabled = True Then
            Dim CountRows As Integer = 0
            Try
                ' An empty result from GETEXPIRDATE means the line has no expiry, and the
                ' financial-year check is then skipped.
                Dim DateExpire As String = GETEXPIRDATE(DtExpireData.Text)
                If DateExpire <> "" Then
                    ' Rejects an expiry that sorts before the beginning of the current financial
                    ' year (FinancialID), as read from the FinancialYear table.
                    If DateExpire < GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID) Then
                        MessageBox.Show(GetMsg("DateExpirNotInYear"), GetMsg("HeaderRepN"))
                        DtExpireData.Focus()
                        Exit Sub
                    End If
                End If
                ' An empty RQ means no grid line is loaded, so the editors describe a new line.
                ' Otherwise RQ is the index of the line to overwrite.
                If RQ = "" Then
                    ' A new line is refused when the item already has invoice movements in this
                    ' warehouse, branch and batch. In that case the EditQtyWar message is shown.
                    If MaxAccount("Select count(*) from ViewAllInvoice_InvoiceDetails where ItemID=N'" & TxtItemNo.Text.Replace("'", "''") & "' and WarehouseID=" & CmbWarehouseNAme.SelectedValue & " and BranchID=" & BranchID & " and BatchNo='" & TxtNotesNo.Text.Trim.Replace("'", "''") & "'") = 0 Then
                        If ValidationsDataWare() = True Then
                            ' The line is added only when IsValisWa returns False for the selected
                            ' warehouse and trimmed batch number.
                            If IsValisWa(CmbWarehouseNAme.SelectedValue, TxtNotesNo.Text.Trim) = False Then
                                Dim row As DataRow = TbWB.NewRow()
                                row("WareHouseID") = CmbWarehouseNAme.SelectedValue
                                row("CmbWarehouse") = CmbWarehouseNAme.Text
                                row("QuantityInW") = Val(TxtQtyOpen.Text)
                                row("QuantityAvW") = Val(TxtQtyAv.Text)
                                row("RequestQuantity") = Val(Txtrequset.Text)
                                row("RequestPoint") = Val(Txtpoint.Text)
                                row("BatchNo") = TxtNotesNo.Text.Trim
                                row("ColorID") = CmbColor.SelectedValue
                                row("SizeID") = CmbSize.SelectedValue
                                row("ExpireDate") = DateExpire
                                ' Without an expiry date the expiry-days count is stored as 0,
                                ' whatever DUDayNo shows.
                                If DateExpire = "" Then
                                    row("ExpireDayNo") = 0
                                Else
                                    row("ExpireDayNo") = Val(DUDayNo.Text)
                                End If
                                row("StatusItem") = ChActiveItems.Checked
                                TbWB.Rows.Add(row)
                                ' Rebinding after Rows.Add makes the grid show the new TbWB line.
                                DataGridView1.DataSource = TbWB
                                TxtQtyOpen.Text = 0
                                TxtQtyAv.Text = 0
                                Txtpoint.Text = 0
                                Txtrequset.Text = 0
                                TxtNotesNo.Text = ""
                                ' Setting both combos to 0 resets colour and size for the next
                                ' line.
                                CmbColor.SelectedValue = 0
                                CmbSize.SelectedValue = 0
                                ChActiveItems.Checked = False
                                FillData()
                            End If
                        End If
                    Else
                        MessageBox.Show(GetMsg("EditQtyWar"), GetMsg("HeaderRepN"))
                    End If
                Else
                    ' The edit path writes straight into the bound grid cells of line RQ.
                    ' Warehouse and available quantity are not written back, so an edit keeps the
                    ' line in its original warehouse.
                    DataGridView1.Rows.Item(RQ).Cells("QuantityInW").Value = Val(TxtQtyOpen.Text)
                    DataGridView1.Rows.Item(RQ).Cells("RequestQuantity").Value = Val(Txtrequset.Text)
                    DataGridView1.Rows.Item(RQ).Cells("RequestPoint").Value = Val(Txtpoint.Text)
                    DataGridView1.Rows.Item(RQ).Cells("BatchNo").Value = TxtNotesNo.Text.Trim
                    DataGridView1.Rows.Item(RQ).Cells("ExpireDate").Value = DateExpire
                    DataGridView1.Rows.Item(RQ).Cells("ColorID").Value = CmbColor.SelectedValue
                    DataGridView1.Rows.Item(RQ).Cells("SizeID").Value = CmbSize.SelectedValue
                    If DateExpire = "" Then
                        DataGridView1.Rows.Item(RQ).Cells("ExpireDayNo").Value = 0
                    Else
                        DataGridView1.Rows.Item(RQ).Cells("ExpireDayNo").Value = Val(DUDayNo.Text)
                    End If
                    DataGridView1.Rows.Item(RQ).Cells("StatusItem").Value = ChActiveItems.Checked
                    DtExpireData.Text = ""
                    TxtQtyOpen.Text = 0
                    TxtQtyAv.Text = 0
                    Txtpoint.Text = 0
                    Txtrequset.Text = 0
                    TxtNotesNo.Text = ""
                    CmbColor.SelectedValue = 0
                    CmbSize.SelectedValue = 0
                    ChActiveItems.Checked = False
                    ' Clearing RQ ends edit mode, so the next click on BtnAddWare adds a new line
                    ' again.
                    RQ = ""
                    FillData()
                End If
            Catch ex As Exception

            End Try
        End If
        ' Runs whether or not BtnSave was enabled, re-enabling batch entry after an add or edit
        ' when batch numbers are active.
        If ActiveBatchNo = "True" Then
            TxtNotesNo.Enabled = True
        End If
    End Sub

    Private Sub TxtItemNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtItemNo.TextChanged
        ' Every change of item number, typed or set by code such as BtnTreeAcc, refreshes the
        ' barcode display.
        Call ShowBarCode()
    End Sub

    Private Sub BtnPrintBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintBar.Click
        Try
            ' A barcode printer must be configured in the registry before any count is asked for.
            If GetRegValue(GetApplicationName(), "printbarcode") = "" Then

                MessageBox.Show(GetMsg("SelectPrintBarcode"), GetMsg("HeaderRepN"))
                Exit Sub
            End If
            If TxtItemNo.Text.Trim = "" Then Exit Sub
            Dim NumberOfPrint As Integer
            ' InputBox returns text that is converted to Integer. Non-numeric input throws, and
            ' the outer Catch ends the click silently.
            NumberOfPrint = InputBox(GetMsg("CountPrintBarcode") & vbCrLf & GetMsg("LimitCountPrintBarcode"), GetMsg("PrintBarcode"))
            ' Allows 1 to 1000 labels. Zero, negative and larger counts are refused with the limit
            ' message.
            If NumberOfPrint <= 0 OrElse NumberOfPrint > 1000 Then
                MessageBox.Show(GetMsg("LimitCountPrintBarcode"), GetMsg("HeaderRepN"))
                Exit Sub
            End If
            Try
                ' Prints labels only for the unit currently selected in CmbUnitName.
                BtnPrintItemBarcode((NumberOfPrint), CmbUnitName.SelectedValue)
            Catch exPrint As Exception
                MessageBox.Show(exPrint.Message, GetMsg("HeaderRepN"))
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Prints NOP copies of the BarcodeItems.rpt label for one unit of the current item, reading
    ''' the item data from ViewUnits.
    ''' </summary>
    Public Function BtnPrintItemBarcode(NOP As String, UnID As String)
        Dim ConsName As String = ""
        Dim PriceView As String = ""
        Dim NameLan As String = ""
        ' Selects the Arabic or English item-name column by UI language. Because of Option Compare
        ' Text, the case of the language code does not matter.
        If currentLanguage = "ar-Sa" Then
            NameLan = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            NameLan = "ItemNameEng"
        End If
        ' With tax display on, the printed price includes the tax rate AmountVan as a percentage.
        ' For example, 100 at 15 gives 100 + 100*15*0.01 = 115, rounded to 2 places.
        If ShowTax = "True" Then
            PriceView = "Round(UnitSalesPrice+(UnitSalesPrice*AmountVan*0.01),2)"
        Else
            PriceView = "Round(UnitSalesPrice,2)"
        End If

        If GetRegValue(GetApplicationName(), "CompanyName") = "" Then
            ConsName = ""
        Else
            ConsName = GetRegValue(GetApplicationName(), "CompanyName")
        End If
        ' The label ItemID is the bare ItemID when the unit has no barcode of its own or its
        ' barcode equals the ItemID. Otherwise it is ItemID-UnitBarcode, so "A10" with unit
        ' barcode "555" becomes "A10-555", and the barcode text becomes "!555!". ExpireDate is the
        ' earliest expiry of the item across this branch's Quantity rows.
        Dim Qur As String = "Select Case When UnitBarcode='' then ItemID when UnitBarcode=ItemID then ItemID else ItemID +'-' + UnitBarcode end as ItemID," & NameLan & " as ItemName, case when UnitBarcode='' then '!'+ItemID+'!' else '!'+UnitBarcode+'!' end as Barcode," & PriceView & " as PriceSales,N'" & ConsName.Replace("'", "''") & "' as Location,Location as LocationItem,OtherData,(Select Min(ExpireDate) from Quantity where Quantity.ItemID=ViewUnits.ItemID and Quantity.BranchID=" & BranchID & ") as ExpireDate from ViewUnits  where ItemID=N'" & TxtItemNo.Text.Replace("'", "''") & "' and UnitID=" & UnID & " and BranchID=" & BranchID & ""

        Dim Reppath As String

        Dim DSR As New DataSet1
        Dim SqlCon As SqlConnection
        SqlCon = New SqlConnection(SqlConstring)
        Dim da As New SqlDataAdapter(Qur, SqlCon)
        DSR.Clear()
        ' Fills the typed DataSet1 under the table name "ViewAllMovement", which is the table the
        ' report is bound to.
        da.Fill(DSR, "ViewAllMovement")
        Reppath = Application.StartupPath & "\BarcodeItems.rpt"
        Report.Load(Reppath)
        Report.SetDataSource(DSR)
        Report.PrintOptions.NoPrinter = False
        Report.PrintOptions.PrinterName = GetRegValue(GetApplicationName(), "printbarcode")
        Dim NumberOfCopies As Double = Val(NOP)
        ' Sends one copy per loop pass. NOP passes through Val, so the count from BtnPrintBar's
        ' integer arrives unchanged.
        For I As Double = 1 To NumberOfCopies Step 1
            Report.PrintToPrinter(1, True, 0, 0)
        Next
        ' The adapter's Fill opens and closes the connection itself when it starts closed, so this
        ' Close has nothing left open to end.
        SqlCon.Close()
    End Function
    ''' <summary>
    ''' Prints one sheet covering every unit of the current item, each with its own barcode and
    ''' price. The template is chosen by the "StandBarcode" registry flag.
    ''' </summary>
    Public Function BTNPRINTEDBARCODE()
        Try
            Dim cmdB As SqlCommandBuilder
            Dim DTR As New DataSet
            Dim daR As SqlDataAdapter
            Dim NameLan As String = ""
            Dim NameLanUnit As String = ""
            Dim NameLanSuppl As String = ""
            Dim PriceView As String = ""
            Dim ConsName As String = ""

            If currentLanguage = "ar-Sa" Then
                NameLan = "ItemName"
                NameLanUnit = "MName"
                NameLanSuppl = "Groups"
            ElseIf currentLanguage = "en-Us" Then
                NameLan = "ItemNameEng"
                NameLanUnit = "MNameEng"
                NameLanSuppl = "GroupsEng"
            End If


            If ShowTax = "True" Then
                PriceView = "Round(UnitSalesPrice+(UnitSalesPrice*AmountVan*0.01),2)"
            Else
                PriceView = "Round(UnitSalesPrice,2)"
            End If

            If GetRegValue(GetApplicationName(), "CompanyName") = "" Then
                ConsName = ""
            Else
                ConsName = GetRegValue(GetApplicationName(), "CompanyName")
            End If
            ' Has no UnitID filter, unlike BtnPrintItemBarcode, so each unit row of the item in
            ' this branch becomes a report row. Unit and group names follow the UI language.
            daR = New SqlDataAdapter("Select UnitID,ItemID," & NameLan & " as ItemName," & NameLanUnit & " as Units," & NameLanSuppl & " as Groups, Case when UnitBarcode='' then '!'+ItemID+'!' else '!'+UnitBarcode+'!' end as Barcode," & PriceView & " as PriceAverage,N'" & ConsName.Replace("'", "''") & "' as Location,Location as LocationItem,OtherData,(Select Min(ExpireDate) from Quantity where Quantity.ItemID=ViewUnits.ItemID and Quantity.BranchID=" & BranchID & ") as ExpireDate from ViewUnits  where ItemID=N'" & TxtItemNo.Text.Replace("'", "''") & "' and BranchID=" & BranchID & "", SqlConstring)
            cmdB = New SqlCommandBuilder(daR)
            DTR.Clear()
            daR.Fill(DTR, "ViewIndexOfItems")
            Dim reppath As String = ""
            If GetRegValue(GetApplicationName(), "StandBarcode") = "True" Then
                reppath = Application.StartupPath & "\BarcodeItemsStandGroup1.rpt"
            Else
                reppath = Application.StartupPath & "\BarcodeItemsStand1.rpt"
            End If
            Report.Load(reppath)
            Report.SetDataSource(DTR)
            Report.PrintOptions.NoPrinter = False
            Report.PrintOptions.PrinterName = GetRegValue(GetApplicationName(), "printbarcode")
            ' Prints a single copy; any error is shown in a message box instead of being
            ' swallowed.
            Report.PrintToPrinter(1, True, 0, 0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' Builds the same all-units query as BTNPRINTEDBARCODE but opens a preview form instead of
    ''' printing. Errors are discarded without a message.
    ''' </summary>
    Public Function BTNPRINTEDBARCODEREPORT()
        Try
            Dim cmdB As SqlCommandBuilder
            Dim DTR As New DataSet
            Dim daR As SqlDataAdapter
            Dim NameLan As String = ""
            Dim NameLanUnit As String = ""
            Dim NameLanSuppl As String = ""
            Dim PriceView As String = ""
            Dim ConsName As String = ""

            If currentLanguage = "ar-Sa" Then
                NameLan = "ItemName"
                NameLanUnit = "MName"
                NameLanSuppl = "Groups"
            ElseIf currentLanguage = "en-Us" Then
                NameLan = "ItemNameEng"
                NameLanUnit = "MNameEng"
                NameLanSuppl = "GroupsEng"
            End If


            If ShowTax = "True" Then
                PriceView = "Round(UnitSalesPrice+(UnitSalesPrice*AmountVan*0.01),2)"
            Else
                PriceView = "Round(UnitSalesPrice,2)"
            End If

            If GetRegValue(GetApplicationName(), "CompanyName") = "" Then
                ConsName = ""
            Else
                ConsName = GetRegValue(GetApplicationName(), "CompanyName")
            End If
            daR = New SqlDataAdapter("Select ItemID," & NameLan & " as ItemName," & NameLanUnit & " as Units," & NameLanSuppl & " as Groups, Case when UnitBarcode='' then '!'+ItemID+'!' else '!'+UnitBarcode+'!' end as Barcode," & PriceView & " as PriceAverage,N'" & ConsName.Replace("'", "''") & "' as Location,Location as LocationItem,OtherData,(Select Min(ExpireDate) from Quantity where Quantity.ItemID=ViewUnits.ItemID and Quantity.BranchID=" & BranchID & ") as ExpireDate from ViewUnits  where ItemID=N'" & TxtItemNo.Text.Replace("'", "''") & "' and BranchID=" & BranchID & "", SqlConstring)
            cmdB = New SqlCommandBuilder(daR)
            DTR.Clear()
            daR.Fill(DTR, "ViewIndexOfItems")

            Dim Reppath As String = ""

            Dim DSReport As New DSReport
            Dim ReportName As String = ""
            ' Uses the template variants without the trailing 1 in their names, chosen by the same
            ' StandBarcode flag.
            If GetRegValue(GetApplicationName(), "StandBarcode") = "True" Then
                ReportName = Application.StartupPath & "\BarcodeItemsStandGroup.rpt"
            Else
                ReportName = Application.StartupPath & "\BarcodeItemsStand.rpt"
            End If
            Dim ClsBarcode As New ClsReport
            ' Hands the empty Reppath, the filled data, the template path and the table name to
            ' ClsReport before FrmMainReport is shown.
            ClsBarcode.SetvaluesForReport(Reppath, DTR, ReportName, "ViewIndexOfItems")
            Dim Frm As New FrmMainReport
            Frm.Show()
        Catch ex As Exception

        End Try
    End Function
    Private Sub CmbStats_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbStats.KeyUp
        On Error Resume Next
        ' Enter moves focus along the entry chain CmbType, CmbStats, CmbNotes.
        Select Case e.KeyCode
            Case Keys.Enter
                CmbNotes.Focus()
        End Select
    End Sub
    Private Sub CmbStats_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbStats.SelectedIndexChanged


    End Sub

    Private Sub CmbType_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbType.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbStats.Focus()
        End Select
    End Sub

    Private Sub CmbType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbType.SelectedIndexChanged
        ' Opening quantity is locked for the item types at combo positions 1 and 6 and editable
        ' for every other position.
        If CmbType.SelectedIndex = 1 Or CmbType.SelectedIndex = 6 Then
            TxtQtyOpen.ReadOnly = True
        Else
            TxtQtyOpen.ReadOnly = False
        End If
    End Sub

    Private Sub CmbUnitName_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbUnitItems.Focus()
                TabControl1.SelectedIndex = 0
            ' The Ctrl key reloads the unit list in the current language and then restores the
            ' unit selected before the reload.
            Case Keys.ControlKey
                Dim CurrentMRow As Integer = CmbUnitName.SelectedValue
                If currentLanguage = "ar-Sa" Then

                    FILLCOMBOBOX6("MainData", "MName", "MDCode", "MFrmValue", "1", CmbUnitName)
                ElseIf currentLanguage = "en-Us" Then

                    FILLCOMBOBOX6("MainData", "MNameEng", "MDCode", "MFrmValue", "1", CmbUnitName)
                End If
                CmbUnitName.SelectedValue = CurrentMRow

        End Select
    End Sub

    Private Sub CmbUnitName_Leave(sender As Object, e As EventArgs) Handles CmbUnitName.Leave
        ' Leaving the unit combo returns to the first tab and the unit-items control, matching the
        ' Enter key path.
        TabControl1.SelectedIndex = 0
        CmbUnitItems.Focus()
    End Sub


    Private Sub BtnTreeAcc_Click(sender As Object, e As EventArgs) Handles BtnTreeAcc.Click
        Try
            Dim Frmt As New FrmTreeItems

            ' The tree dialog is modal. When it closes, the chosen group and item are read from
            ' the shared GRTREE and ITTREE values, and setting TxtItemNo triggers ShowBarCode.
            Frmt.ShowDialog()
            CmbGruopName.SelectedValue = GRTREE
            TxtItemNo.Text = ITTREE
            TxtItemNameArb.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PBImageItem_Click(sender As Object, e As EventArgs) Handles PBImageItem.Click
        ' Opens the image window only for a non-empty item number, passing it to FrmImageItems
        ' before it is shown.
        If TxtItemNo.Text.Trim = "" Then Exit Sub
        Dim FrmImageIt As New FrmImageItems
        FrmImageIt.GETITEMSNO(TxtItemNo.Text)
        FrmImageIt.Show()
    End Sub
    Private Sub BtnPrintMBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintMBar.Click
        If TxtItemNo.Text.Trim = "" Then Exit Sub
        If GetRegValue(GetApplicationName(), "printbarcode") = "" Then
            MessageBox.Show(GetMsg("SelectPrintBarcode"), GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Dim Q As String = ""

        ' Passes FrmBarCode a filter fragment that begins with "And", so the receiving form can
        ' append it to its own condition.
        Q = Q & "  And ItemID=N'" & TxtItemNo.Text.Replace("'", "''") & "'"
        Dim FrmBar As New FrmBarCode
        FrmBar.GetAllNo(Q, "In", "2")
        ' Opens the barcode form as a child of this form's MDI parent, not as a child of this
        ' form.
        FrmBar.MdiParent = MdiParent
        FrmBar.Show()
    End Sub

End Class
