' Prints production order reports for the invoice code in TxtID and turns item entries into filled
' item, unit, warehouse and batch selections. Both print routines build a query over
' ViewAllInvoice_InvoiceDetails and pick an Arabic or English report file by currentLanguage. They
' pass both to ClsReport and show FrmMainReport with the rounded net total written out in words.
' Item lookup starts in the Leave handlers of the item number and item name boxes. A direct match
' fills the unit and warehouse lists; failing that, the item number box tries a unit barcode or
' batch number lookup. The last step is a search dialog, and each row picked there is added
' through BtnAddItem_Click. After any lookup, SearchAutoItem moves the grid's current cell to an
' existing row for the same item.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Classes
Imports Reports
Imports BasicData

Partial Public Class FrmOrderProductionSort
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the summary production order. It takes only invoice lines for the current code and
    ''' branch whose ProductItem is '0', ordered by ID. The print button is disabled while this runs
    ''' and re-enabled on both success and failure.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim STRreports As String = ""
            ' The copy counter goes up before anything else. A blank or non-numeric label gives
            ' Val 0, so the first print shows copy 1. The label is not rolled back if a later step
            ' throws.
            Dim DSReports As New DSReport : LblCopyNo.Text = Val(LblCopyNo.Text) + 1
            BtnPrint.Enabled = False
            ' TxtID goes through SqlTextLiteral so quotes in it are escaped. BranchID is placed
            ' between quotes as it stands.
            STRreports = "Select  InvNo as InvoiceID ,*  from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & SqlTextLiteral(TxtID.Text) & " and BranchID='" & BranchID & "' and ProductItem='" & "0" & "'" & " Order By ID"
            Dim Rptfile As String = ""
            ' If currentLanguage is neither "ar-Sa" nor "en-Us", Rptfile stays empty and is passed
            ' to ClsReport that way.
            If currentLanguage = "ar-Sa" Then
                Rptfile = Application.StartupPath & "\ProductionOrderSorted.rpt"
            ElseIf currentLanguage = "en-Us" Then
                Rptfile = Application.StartupPath & "\ProductionOrderSortedEng.rpt"
            End If
            Dim report As New ClsReport
            report.SetvaluesForReport(STRreports, DSReports, Rptfile, "ViewAllInvoice_InvoiceDetails")

            Dim RPT As New FrmMainReport
            RPT.CopyNo = Val(LblCopyNo.Text)
            ' A masked price box ("*") sends False as the last argument to GetValueHi; otherwise
            ' True is sent. In both cases the net total is rounded to two places before it is
            ' written in words, so 1234.567 is spelled as 1234.57 in CurrName and PartCurr.
            If TxtPrice.PasswordChar = "*" Then
                If currentLanguage = "ar-Sa" Then
                    RPT.GetValueHi(2, Clsmain.tafketArb(Math.Round(SUMTotalP("NetDetails"), 2), CurrName, PartCurr), False)
                ElseIf currentLanguage = "en-Us" Then
                    RPT.GetValueHi(2, Clsmain.tafketEng(Math.Round(SUMTotalP("NetDetails"), 2), CurrName, PartCurr), False)
                End If
            Else
                If currentLanguage = "ar-Sa" Then
                    RPT.GetValueHi(2, Clsmain.tafketArb(Math.Round(SUMTotalP("NetDetails"), 2), CurrName, PartCurr), True)
                ElseIf currentLanguage = "en-Us" Then
                    RPT.GetValueHi(2, Clsmain.tafketEng(Math.Round(SUMTotalP("NetDetails"), 2), CurrName, PartCurr), True)
                End If
            End If
            ' The copy count is stored only after the report window is shown. An exception earlier
            ' in this method skips the recording.
            RPT.Show() : Clsmain.UpdateCopayInNo(TxtInvoiceNo.Text, BranchID, 28)
            BtnPrint.Enabled = True
        Catch ex As Exception
            ' Re-enabling here keeps a failed print from leaving the button disabled.
            BtnPrint.Enabled = True
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Prints the detailed production order. Unlike BTNPRINTED it also filters on FinancialID and
    ''' keeps every ProductItem value. It does not touch the copy counter or the print button, and
    ''' any exception is caught and dropped without a message.
    ''' </summary>
    Function BTNPRINTEDWORK()
        Try
            Dim STRreports As String = "" : Dim STRreportsRecipt As String = ""
            Dim DSReports As New DSReport
            ' FinancialID and BranchID are joined unquoted, so they must be numeric text. Casting
            ' InvoiceID to int sorts numerically: 2, 9, 10 rather than 10, 2, 9. Lines of one
            ' invoice are then grouped by ProductItem.
            STRreports = "Select  InvNo as InvoiceID ,*  from dbo.ViewAllInvoice_InvoiceDetails where  FinancialID= " & FinancialID & " and " & "BranchID=" & BranchID & " and InvoiceCode=" & SqlTextLiteral(Me.TxtID.Text) & " Order By Cast(InvoiceID as int),ProductItem"
            Dim Rptfile As String = ""
            If currentLanguage = "ar-Sa" Then
                Rptfile = Application.StartupPath & "\ProductionDetialOrderSorted.rpt"
            ElseIf currentLanguage = "en-Us" Then
                Rptfile = Application.StartupPath & "\ProductionDetialOrderSortedEng.rpt"
            End If
            Dim report As New ClsReport
            report.SetvaluesForReport(STRreports, DSReports, Rptfile, "ViewAllInvoice_InvoiceDetails")

            Dim RPT As New FrmMainReport

            If TxtPrice.PasswordChar = "*" Then
                If currentLanguage = "ar-Sa" Then
                    ' GetValueHi5 also receives the invoice code from TxtID. The same masked-price
                    ' rule as in BTNPRINTED picks the boolean argument.
                    RPT.GetValueHi5(2, Clsmain.tafketArb(Math.Round(SUMTotalP("NetDetails"), 2), CurrName, PartCurr), Me.TxtID.Text, "", False, "")
                ElseIf currentLanguage = "en-Us" Then
                    RPT.GetValueHi5(2, Clsmain.tafketEng(Math.Round(SUMTotalP("NetDetails"), 2), CurrName, PartCurr), Me.TxtID.Text, "", False, "")
                End If
            Else
                If currentLanguage = "ar-Sa" Then
                    RPT.GetValueHi5(2, Clsmain.tafketArb(Math.Round(SUMTotalP("NetDetails"), 2), CurrName, PartCurr), Me.TxtID.Text, "", True, "")
                ElseIf currentLanguage = "en-Us" Then
                    RPT.GetValueHi5(2, Clsmain.tafketEng(Math.Round(SUMTotalP("NetDetails"), 2), CurrName, PartCurr), Me.TxtID.Text, "", True, "")
                End If
            End If
            RPT.Show()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Wraps text in single quotes and doubles any quote inside it, so O'Neil becomes 'O''Neil'.
    ''' Nothing is treated as an empty string and yields ''.
    ''' </summary>
    Private Shared Function SqlTextLiteral(ByVal value As String) As String
        Return "'" & If(value, "").Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Suppressing the key press stops Enter from reaching the box as a character. KeyUp still
    ''' fires, so TxtInvoiceNo_KeyUp can move the focus.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Lets through Enter (13), the null char (0), Backspace (8) and characters IsNumeric accepts,
    ''' such as digits. Every other key is swallowed for both boxes.
    ''' </summary>
    Private Sub TxtAdjuNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress, TxtTimeProd.KeyPress
        If (Asc(e.KeyChar) <> 13) AndAlso (Asc(e.KeyChar) <> 0) AndAlso (Asc(e.KeyChar) <> 8) AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    '====================================================================
    '
    ' Get Items Based On The Only Propertie Of BarCode Data Reader
    '=====================================================================
    Function GetBarcodeUnitItems(ByVal Ty As String) As Boolean
        ' Returns True only when a row is read and the fields have been filled. Ty "0" matches the
        ' text in CmbItemNo against UnitBarcode; any other value matches it against BatchNo. The
        ' connection is declared outside Try so that Finally can close it.
        Dim ConnectionBarcode As New SqlConnection
        Try
            ' Set first so that an exception before a match leaves the result False.
            GetBarcodeUnitItems = False
            ConnectionBarcode.ConnectionString = SqlConstring
            Dim CommandBarcode As New SqlCommand : CommandBarcode.Connection = ConnectionBarcode
            ConnectionBarcode.Open()
            If Ty = "0" Then
                CommandBarcode.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=@BranchID"
            Else
                CommandBarcode.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=@BranchID"
            End If
            ' The code being searched is the raw text of CmbItemNo, sent as a parameter.
            CommandBarcode.Parameters.AddWithValue("@Code", CmbItemNo.Text)
            CommandBarcode.Parameters.AddWithValue("@BranchID", BranchID)
            Dim DataReaderBarcode As SqlDataReader = CommandBarcode.ExecuteReader
            ' Only the first matching row is used. A row that is not found leaves every control
            ' unchanged.
            Dim GettingBarcode As Boolean = DataReaderBarcode.Read
            If GettingBarcode = True Then
                ' CmbItemNo is overwritten with the real ItemID before the lists are filled,
                ' because the fills below are keyed on CmbItemNo.Text.
                CmbItemNo.Text = DataReaderBarcode.Item("ItemID").ToString
                If currentLanguage = "ar-Sa" Then
                    CmbItemName.Text = DataReaderBarcode.Item("ItemName").ToString
                    ClsMain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                    ClsMain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                ElseIf currentLanguage = "en-Us" Then
                    CmbItemName.Text = DataReaderBarcode.Item("ItemNameEng").ToString
                    ClsMain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                    ClsMain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                End If
                CmbUnitName.SelectedValue = DataReaderBarcode.Item("UnitID").ToString
                ' Any value other than "0" in WarehousePosID locks the warehouse box to that
                ' warehouse.
                If WarehousePosID <> "0" Then
                    CmbWarehoseName.Enabled = False
                    CmbWarehoseName.SelectedValue = WarehousePosID
                End If
                ' Batches are loaded only after the warehouse is settled, since GetBatchNo reads
                ' the warehouse's SelectedValue. The batch from the barcode row is selected
                ' afterwards.
                ClsMain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                CmbBatchNo.SelectedValue = DataReaderBarcode.Item("BatchNo").ToString
                GetBarcodeUnitItems = True
            End If
            DataReaderBarcode.Close()
            ConnectionBarcode.Close()
        Catch ex As Exception
        Finally
            ConnectionBarcode.Close()
        End Try
    End Function
    ''' <summary>
    ''' Switches input to English when the item number box gets focus.
    ''' </summary>
    Private Sub CmbItemNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.GotFocus
        Try
            ClsMain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Resolves the typed item number in stages: a direct ItemID match, then a unit barcode, then a
    ''' batch number, then the search dialog. Errors anywhere are ignored, and SearchAutoItem runs
    ''' at the end whichever path was taken.
    ''' </summary>
    Private Sub CmbItemNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.Leave
        Try
            If CmbItemNo.Text.Trim <> "" Then
                Dim PartName As String = ""
                If currentLanguage = "ar-Sa" Then
                    PartName = ClsMain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                ElseIf currentLanguage = "en-Us" Then
                    PartName = ClsMain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                End If
                ' An empty name means no item has this ID, so the text is tried as a code instead.
                If PartName = "" Then
                    ' On the unit barcode path, the result of GetBarcodeUnitItems is not checked
                    ' before the unit handler runs.
                    If ClsMain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                        GetBarcodeUnitItems("0")
                        Me.CmbUnitName_SelectionChangeCommitted(sender, e)
                    Else
                        If GetBarcodeUnitItems("1") = True Then
                            Me.CmbUnitName_SelectionChangeCommitted(sender, e)
                        Else
                            ' ItemType 5 is set before ShowDialog. Every row left in table "T"
                            ' after the dialog closes is a selected item to add.
                            Dim GetItems As New FrmSearchItemsAll
                            GetItems.GETITEMSNO("", CmbItemNo.Text) : GetItems.ItemType = 5 : GetItems.ShowDialog()
                            If GetItems.TbI.Tables("T").Rows.Count > 0 Then
                                For I As Integer = 0 To GetItems.TbI.Tables("T").Rows.Count - 1
                                    CmbItemNo.Text = GetItems.TbI.Tables("T").Rows(I).Item("ItemIDI").ToString
                                    ' This calls the handler again with the chosen ID so the
                                    ' direct-match branch fills the lists. Then the unit,
                                    ' warehouse, batch and quantity from the dialog row override
                                    ' the defaults before the line is added.
                                    CmbItemNo_Leave(sender, e)


                                    CmbUnitName.SelectedValue = GetItems.TbI.Tables("T").Rows(I).Item("UnitIDI").ToString
                                    CmbWarehoseName.SelectedValue = GetItems.TbI.Tables("T").Rows(I).Item("WarehouseIDI").ToString
                                    CmbBatchNo.Text = GetItems.TbI.Tables("T").Rows(I).Item("BatchNoI").ToString
                                    ' Val turns a non-numeric quantity into 0.
                                    TxtQty.Text = Val(GetItems.TbI.Tables("T").Rows(I).Item("QtyI").ToString)
                                    BtnAddItem_Click(sender, e)

                                Next
                            Else
                                ' With no rows chosen, a blank ItemSearchNo means nothing was
                                ' picked, so focus returns to the item box. Otherwise the single
                                ' picked item's fields are copied in.
                                If GetItems.ItemSearchNo.Trim = "" Then
                                    CmbItemNo.Focus()
                                Else
                                    CmbItemNo.Text = GetItems.ItemSearchNo
                                    CmbItemName.Text = GetItems.ItemSearchName
                                    CmbItemNo.Focus()
                                    CmbUnitName.Focus()
                                    CmbWarehoseName.SelectedValue = GetItems.WareSearchNo
                                    CmbBatchNo.SelectedValue = GetItems.BacthSearchNo
                                End If
                            End If
                        End If
                    End If
                Else
                    CmbItemName.Text = PartName
                    If currentLanguage = "ar-Sa" Then
                        ClsMain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        ClsMain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        ClsMain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        ClsMain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    End If
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    Else
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        End If
                    End If
                    ' Running the unit and warehouse commit handlers refreshes whatever depends on
                    ' those selections, as if the user had chosen them.
                    Me.CmbUnitName_SelectionChangeCommitted(sender, e)
                    Me.CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            SearchAutoItem()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sets the keyboard layout to match the interface language for the item name and note boxes.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.GotFocus, TxtNote.GotFocus
        If currentLanguage = "ar-Sa" Then
            ClsMain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            ClsMain.SetKeyboardLanguage("EN")
        End If
    End Sub
    ''' <summary>
    ''' Returns the row index, as text, of the first grid row whose ItemID equals It. Returns ""
    ''' when no row matches or an error occurs.
    ''' </summary>
    Public Function IsValis(It As String) As String
        Try
            IsValis = ""
            For Each DGRow As DataGridViewRow In DGVINVOICE.Rows
                If DGRow.Cells("ItemID").Value = It Then
                    IsValis = DGRow.Cells("ItemID").RowIndex.ToString : Exit Function
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Skipped while DeleteROW holds a value. When no row has the item, IsValis gives "" and CInt
    ''' throws; the exception is caught, and the current cell stays where it was.
    ''' </summary>
    Sub SearchAutoItem()
        Try
            If DeleteROW = "" Then
                If CmbItemNo.Text.Trim <> "" Then
                    ' Moves to column 1 of the matching row.
                    If DGVINVOICE.Rows.Count > 0 Then DGVINVOICE.CurrentCell = DGVINVOICE(1, CInt(IsValis(CmbItemNo.Text)))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Works like CmbItemNo_Leave but starts from the item name. There is no barcode step: a name
    ''' with no match goes straight to the search dialog.
    ''' </summary>
    Private Sub CmbItemName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.Leave
        Try
            If CmbItemName.Text.Trim <> "" Then
                Dim PartNo As String = ""
                If currentLanguage = "ar-Sa" Then
                    PartNo = ClsMain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
                ElseIf currentLanguage = "en-Us" Then
                    PartNo = ClsMain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
                End If
                If PartNo = "" Then
                    Dim SearchItem3 As New FrmSearchItemsAll
                    SearchItem3.GETITEMSNO(CmbItemName.Text, "") : SearchItem3.ItemType = 5 : SearchItem3.ShowDialog()

                    If SearchItem3.TbI.Tables("T").Rows.Count > 0 Then
                        For I As Integer = 0 To SearchItem3.TbI.Tables("T").Rows.Count - 1
                            CmbItemNo.Text = SearchItem3.TbI.Tables("T").Rows(I).Item("ItemIDI").ToString
                            ' Reuses the item number handler so that the number path fills the
                            ' unit and warehouse lists for each picked item.
                            CmbItemNo_Leave(sender, e)
                            CmbUnitName.SelectedValue = SearchItem3.TbI.Tables("T").Rows(I).Item("UnitIDI").ToString
                            CmbWarehoseName.SelectedValue = SearchItem3.TbI.Tables("T").Rows(I).Item("WarehouseIDI").ToString
                            CmbBatchNo.Text = SearchItem3.TbI.Tables("T").Rows(I).Item("BatchNoI").ToString
                            TxtQty.Text = Val(SearchItem3.TbI.Tables("T").Rows(I).Item("QtyI").ToString)


                            BtnAddItem_Click(sender, e)
                        Next
                    Else
                        If SearchItem3.ItemSearchNo.Trim = "" Then
                            CmbItemName.Focus()
                        Else
                            CmbItemNo.Text = SearchItem3.ItemSearchNo
                            CmbItemName.Text = SearchItem3.ItemSearchName
                            CmbItemNo.Focus()
                            CmbUnitName.Focus()
                            CmbWarehoseName.SelectedValue = SearchItem3.WareSearchNo
                            CmbBatchNo.SelectedValue = SearchItem3.BacthSearchNo
                        End If
                    End If


                Else
                    CmbItemNo.Text = PartNo
                    If currentLanguage = "ar-Sa" Then
                        ClsMain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        ClsMain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        ClsMain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                        ClsMain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)
                    End If
                    If WarehousePosID <> "0" Then
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.SelectedValue = WarehousePosID
                    End If
                    Me.CmbUnitName_SelectionChangeCommitted(sender, e)
                    Me.CmbWarehoseName_SelectionChangeCommitted(sender, e)
                End If
            End If
            SearchAutoItem()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Enter moves to the cost center box when the invoice date is disabled, and to the date
    ''' otherwise. On Error Resume Next lets a failed Focus pass without a message.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        If DTInvoice.Enabled = False Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    CmbCostCenter.Focus()
                    Exit Sub
            End Select
        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    DTInvoice.Focus()
                    Exit Sub
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Enter on the New button moves focus to the invoice number so entry can begin.
    ''' </summary>
    Private Sub BtnNew_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceNo.Focus()
                Exit Sub
        End Select
    End Sub
End Class
