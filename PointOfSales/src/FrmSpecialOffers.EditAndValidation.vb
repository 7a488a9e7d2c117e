' Manages the edit, validation, line-entry and printing actions of the special-offer document
' form. Adding a line goes from BtnAddItem_Click through ValidationsData and then takes one of
' three paths: it overwrites the row named by DeleteROW, merges into a matching row found by
' IsValis, or appends a new row to TbD. FillData then rebuilds the display columns. BTNEDITRECORD
' enters edit mode (X = True) and records the date and row count, and BTNUNDORECORD leaves it.
' CmbTypeInvoice.SelectedIndex sets the mode: 1 adds a second "Sp" item to each row, and 2 takes
' quantity and price from TxtQtyIn/TxtPriceIn.
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports Reports

Partial Public Class FrmSpecialOffers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the loaded document into edit mode. It stops with a message when no document number is
    ''' shown. A user without permission 581 must pass the PIN dialog, and a result of P = 0
    ''' cancels.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If Me.TxtInvoiceNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditDocN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If ClsPer.HasPermission(ModPointOfSales.PermissionString, 581) = False Then
            Dim ConfPass As New Classes.FrmConfimPasswordPIN
            ConfPass.ShowDialog()
            If ConfPass.P = 0 Then
                Exit Sub
            End If
        End If
        ' Clears the item entry combos so the next line typed starts empty rather than showing the
        ' last selected item.
        Me.CmbItemNo.Text = ""
        Me.CmbItemName.Text = ""
        Me.CmbItemSpNo.Text = ""
        Me.CmbItemSpName.Text = ""
        X = True
        BtnEnableFalse()
        GetTypeOffer()
        ' Stores the document date and the grid row count as they were before editing, in
        ' DateBefer and RecordBefer.
        DateBefer = Me.DTInvoice.Text
        RecordBefer = DGVINVOICE.Rows.Count
    End Sub
    ''' <summary>
    ''' Checks the header before a save and returns False at the first failure, focusing the field
    ''' at fault. When every check passes, it also calls FillData to refresh the display columns.
    ''' </summary>
    Function Validations() As Boolean
        Validations = True
        If IsNumeric(Me.TxtInvoiceNo.Text) = False Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN"))
            Me.TxtInvoiceNo.Focus()
            Validations = False


        ElseIf IsDate(Me.DTInvoice.Text) = False Then
            Me.DTInvoice.Focus()
            Validations = False
            Exit Function

        Else
            CLsYear.GetFinancialYear(ModPointOfSales.FinancialID)
            ' Compares the date picker's text with the financial-year bounds loaded just before by
            ' GetFinancialYear, so those bounds must be fetched for FinancialID first.
            If Me.DTInvoice.Text > CLsYear.DateEndYear Or Me.DTInvoice.Text < CLsYear.DateStartYear Then
                MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN"))
                Me.DTInvoice.Focus()
                Validations = False

            ElseIf Me.DTInvoice.Text > Me.DTTo.Text Then
                Me.DTTo.Focus()
                Validations = False
            Else
                ' Runs only while the number box is editable. Any count other than "0" of form-21
                ' documents with this number, branch and year blocks the save.
                If TxtInvoiceNo.ReadOnly = False Then
                    If Clsmain.GetCount9("AllInvoices", "FrmValue", 21, "BranchID", ModPointOfSales.BranchID, "FinancialID", FinancialID, "InvoiceID", Me.TxtInvoiceNo.Text) <> "0" Then
                        MessageBox.Show(Clsmain.GetMsg("NoFoundDocN"), Clsmain.GetMsg("HeaderRepN"))
                        Me.TxtInvoiceNo.Focus()
                        Validations = False
                        Exit Function
                    End If
                End If
                ' In mode 2 the header's own quantity must be non-zero and its price must not be
                ' negative.
                If CmbTypeInvoice.SelectedIndex = 2 Then
                    If Val(TxtQtyIn.Text) = 0 Then
                        MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
                        TxtQtyIn.Focus()
                        Validations = False
                        Exit Function
                    End If
                    If Val(Me.TxtPriceIn.Text) < 0 Then
                        MessageBox.Show(Clsmain.GetMsg("EnterPriceItemN"), Clsmain.GetMsg("HeaderRepN"))

                        Me.TxtPriceIn.Focus()
                        Validations = False
                        Exit Function
                    End If
                End If
                FillData()
            End If
        End If
    End Function

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub
    ''' <summary>
    ''' Asks for confirmation. On Yes it clears the edit flag, re-enables the buttons and reloads
    ''' the last record, which discards unsaved changes.
    ''' </summary>
    Private Sub BTNUNDORECORD()

        If MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = System.Windows.Forms.DialogResult.Yes Then
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
            Exit Sub
        End If
    End Sub

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes the entry controls into grid row ROW. When DeleteROW is set, the user is editing a
    ''' chosen row, so its quantities are replaced. Otherwise the row is a duplicate match, so the
    ''' new quantities are added to the existing ones. Any exception is swallowed and the row may be
    ''' left partly updated.
    ''' </summary>
    Function EditInvoice(ROW As Integer)
        Try
            DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
            DGVINVOICE.Rows(ROW).Cells("ItemSpID").Value = CmbItemSpNo.Text
            DGVINVOICE.Rows(ROW).Cells("ItemName").Value = CmbItemName.Text
            DGVINVOICE.Rows(ROW).Cells("ItemNameSp").Value = CmbItemSpName.Text
            DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("UnitSpID").Value = CmbUnitSpName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNoSp.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
            DGVINVOICE.Rows(ROW).Cells("Price").Value = Math.Round(Val(TxtPrice.Text), 4)
            If DeleteROW <> "" Then
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(TxtQty.Text)
                DGVINVOICE.Rows(ROW).Cells("QuantityBouns").Value = Val(TxtQtyBouns.Text)
            Else
                ' Merging example: an existing quantity of 4 plus a newly entered 3 gives 7, and
                ' the bonus quantity is summed the same way.
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = DGVINVOICE.Rows(ROW).Cells("Quantity").Value + Val(TxtQty.Text)
                DGVINVOICE.Rows(ROW).Cells("QuantityBouns").Value = DGVINVOICE.Rows(ROW).Cells("QuantityBouns").Value + Val(TxtQtyBouns.Text)
            End If
            DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value = Math.Round(Val(Me.TxtDiscountItems.Text), 4)
            ' Total and net are both price minus the line discount, rounded to four places. For
            ' example, a price of 10.5 with a discount of 1.25 gives 9.25. Quantity does not enter
            ' into either figure.
            DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Price").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value), 4)
            DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Price").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value), 4)
            ClearText()

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Resets the per-line entry fields after a row is stored. Unit, warehouse, batch and
    ''' fill-quantity controls keep their values, so they carry over to the next line.
    ''' </summary>
    Public Sub ClearText()
        TxtQty.Text = ""
        TxtQtyBouns.Text = ""
        TxtPrice.Text = ""
        TxtDiscountItems.Text = ""
        TxtNetItems.Text = ""
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        CmbItemSpNo.Text = ""
        CmbItemSpName.Text = ""
        SerialNoR = ""
        NotesItemR = ""
    End Sub
    ''' <summary>
    ''' Rebuilds the display-only columns from the stored ID columns on every real row, skipping the
    ''' grid's new-row placeholder. In mode 1 the main and Sp codes and names are stacked on two
    ''' lines in a single cell.
    ''' </summary>
    Private Sub FillData()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If row.IsNewRow = False Then
                row.Cells("CmbUnitD").Value = row.Cells("UnitID").Value
                row.Cells("CmbWare").Value = row.Cells("WarehouseID").Value
                If CmbTypeInvoice.SelectedIndex = 1 Then
                    row.Cells("ItemIDA").Value = row.Cells("ItemID").Value & vbNewLine & row.Cells("ItemSpID").Value
                    row.Cells("ItemNameA").Value = row.Cells("ItemName").Value.ToString & vbNewLine & row.Cells("ItemNameSp").Value.ToString
                Else
                    row.Cells("ItemIDA").Value = row.Cells("ItemID").Value
                    row.Cells("ItemNameA").Value = row.Cells("ItemName").Value.ToString
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns the row index, as a string, of the first grid row whose item, unit, warehouse, batch
    ''' and Sp item all match. It returns "" when no row matches or when a comparison throws.
    ''' Callers treat "" as meaning a new line is needed.
    ''' </summary>
    Function IsValis(ByVal i As String, ByVal i1 As String, ByVal i2 As String, ByVal i3 As String, ByVal i4 As String) As String
        Dim a As String = ""
        Try
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ItemID").Value = i And row.Cells("UnitID").Value = i1 And row.Cells("WareHouseID").Value = i2 And row.Cells("BatchNo").Value = i3 And row.Cells("ItemSpID").Value = i4 Then
                    a = row.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
        Return a
    End Function
    ''' <summary>
    ''' Validates the line entry and stops at the first failing check. For mode 2 it first copies
    ''' TxtQtyIn and TxtPriceIn into TxtQty and TxtPrice, so the later checks and row writes use
    ''' those values.
    ''' </summary>
    Function ValidationsData() As Boolean
        If CmbTypeInvoice.SelectedIndex = 2 Then
            TxtQty.Text = TxtQtyIn.Text
            TxtPrice.Text = TxtPriceIn.Text
        End If
        ' Looks the item up for the chosen unit and branch and replaces the typed code with the
        ' ItemCodeID returned. An empty code means the item was not found, and an ItemStats value
        ' of "1" is refused.
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, ModPointOfSales.BranchID, 0, 5)
        Me.CmbItemNo.Text = ClsItem.ItemCodeID
        ValidationsData = True
        If ClsItem.ItemCodeID = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            Me.CmbItemNo.Focus()
            ValidationsData = False
            Exit Function
        ElseIf ClsItem.ItemStats = "1" Then
            MessageBox.Show(Clsmain.GetMsg("NotActive"), Clsmain.GetMsg("HeaderRepN"))
            Me.CmbItemNo.Focus()
            ValidationsData = False
            Exit Function
        End If
        If Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            Me.CmbItemName.Focus()
            ValidationsData = False
            Exit Function
        End If


        If Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            Me.CmbUnitName.Focus()
            ValidationsData = False
            Exit Function
        End If
        If Me.CmbWarehoseName.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            Me.CmbWarehoseName.Focus()
            ValidationsData = False
            Exit Function
        End If

        ' A zero quantity is refused. The focus goes to the warehouse combo rather than the
        ' quantity box.
        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            Me.CmbWarehoseName.Focus()
            ValidationsData = False
            Exit Function
        End If
        ' In mode 1 the Sp item gets the same lookup, status, name and unit checks as the main
        ' item.
        If CmbTypeInvoice.SelectedIndex = 1 Then
            ClsItem.GetItemsUintPrice(CmbItemSpNo.Text, CmbUnitSpName.SelectedValue, ModPointOfSales.BranchID, 0, 5)
            Me.CmbItemSpNo.Text = ClsItem.ItemCodeID
            If ClsItem.ItemCodeID = "" Then
                MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
                Me.CmbItemSpNo.Focus()
                ValidationsData = False
                Exit Function
            ElseIf ClsItem.ItemStats = "1" Then
                MessageBox.Show(Clsmain.GetMsg("NotActive"), Clsmain.GetMsg("HeaderRepN"))
                Me.CmbItemSpNo.Focus()
                ValidationsData = False
                Exit Function
            End If
            If Len(CmbItemSpName.Text) = 0 Then
                MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
                Me.CmbItemSpName.Focus()
                ValidationsData = False
                Exit Function
            End If


            If Len(CmbUnitSpName.Text) = 0 Then
                MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
                Me.CmbUnitSpName.Focus()
                ValidationsData = False
                Exit Function
            End If

        End If
        If Val(TxtPrice.Text) < 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterPriceItemN"), Clsmain.GetMsg("HeaderRepN"))
            Me.TxtQty.Focus()
            ValidationsData = False
            Exit Function
        End If

        If Val(Me.TxtNetItems.Text) < 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterPriceItemN"), Clsmain.GetMsg("HeaderRepN"))
            Me.TxtNetItems.Focus()
            ValidationsData = False
            Exit Function
        End If

        If Val(Me.TxtQtyFill.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("NotAddQuelZeroN"), Clsmain.GetMsg("HeaderRepN"))
            Me.TxtQtyFill.Focus()
            ValidationsData = False
            Exit Function
        End If

        ' When the Sp item is the same as the main item, the bonus quantity may not exceed the
        ' quantity. For example, a quantity of 2 with a bonus of 3 is rejected, while 3 and 3 is
        ' accepted.
        If CmbTypeInvoice.SelectedIndex = 1 Then
            If CmbItemNo.Text = CmbItemSpNo.Text Then
                If Val(TxtQty.Text) < Val(Me.TxtQtyBouns.Text) Then
                    MessageBox.Show(Clsmain.GetMsg("FreeQty"), Clsmain.GetMsg("HeaderRepN"))
                    Me.TxtQty.Focus()
                    ValidationsData = False
                    Exit Function
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds or updates a line from the entry controls. A blank item code just returns focus to the
    ''' item box. Exceptions from validation or row building are shown in a message box.
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click

        Dim FoundRows As Integer = 0
        If Me.CmbItemNo.Text.Trim = "" Then
            Me.CmbItemNo.Focus()
            Exit Sub
        End If

        Try
            If ValidationsData() = False Then Exit Sub
            If DeleteROW <> "" Then

                ' DeleteROW holds the index of the row chosen for editing, so that row is
                ' overwritten. The duplicate search below is skipped in that case.
                EditInvoice(DeleteROW)
            End If
            Dim i As String = ""
            If DeleteROW = "" Then
                i = IsValis(Me.CmbItemNo.Text, Me.CmbUnitName.SelectedValue, Me.CmbWarehoseName.SelectedValue, CmbBatchNoSp.SelectedValue, CmbItemSpNo.Text)
                If i = "" Then
                    ' No matching row exists, so a new DataRow is built in TbD. The cost,
                    ' other-price, offer and product fields start at zero.
                    Dim r As DataRow = TbD.NewRow
                    r("ItemID") = Me.CmbItemNo.Text
                    r("ItemName") = Me.CmbItemName.Text
                    r("UnitID") = Me.CmbUnitName.SelectedValue
                    r("WarehouseID") = Val(Me.CmbWarehoseName.SelectedValue)
                    r("Quantity") = Val(Me.TxtQty.Text)
                    r("QuantityBouns") = Val(Me.TxtQtyBouns.Text)
                    r("Price") = Math.Round(Val(Me.TxtPrice.Text), 4)
                    r("DiscountDetails") = Math.Round(Val(Me.TxtDiscountItems.Text), 4)
                    r("TotalDetails") = Math.Round(Val(Me.TxtPrice.Text) - Val(Me.TxtDiscountItems.Text), 4)
                    r("NetDetails") = Math.Round(Val(Me.TxtPrice.Text()) - Val(Me.TxtDiscountItems.Text()), 4)
                    r("QuantityFull") = Val(Me.TxtQtyFill.Text)
                    r("CostPrice") = 0
                    r("OtherPrice") = 0
                    r("OfferItem") = 0
                    r("ProductItem") = 0
                    r("SerialNo") = ""
                    r("NotesItem") = ""
                    If CmbTypeInvoice.SelectedIndex = 1 Then
                        r("ItemSpID") = CmbItemSpNo.Text
                        r("ItemNameSp") = CmbItemSpName.Text
                        r("UnitSpID") = CmbUnitSpName.SelectedValue
                        r("QuantitySpFull") = Val(Me.TxtQtySpFill.Text)
                        r("BatchNo") = CmbBatchNoSp.SelectedValue
                    Else
                        ' Outside mode 1 the Sp columns still get empty or zero values so the row
                        ' has no nulls there.
                        r("ItemSpID") = ""
                        r("ItemNameSp") = ""
                        r("UnitSpID") = 0
                        r("QuantitySpFull") = 0
                        r("BatchNo") = ""
                    End If
                    TbD.Rows.Add(r)
                    ' Rebinds the grid to TbD and then moves the current cell to the last row.
                    DGVINVOICE.DataSource = TbD
                    ClearText()
                    MoveRow()
                Else
                    ' A row with the same five keys already exists. With DeleteROW empty,
                    ' EditInvoice adds the new quantities to that row instead of creating a
                    ' duplicate.
                    EditInvoice(IsValis(Me.CmbItemNo.Text, Me.CmbUnitName.SelectedValue, Me.CmbWarehoseName.SelectedValue, CmbBatchNoSp.SelectedValue, CmbItemSpNo.Text))
                End If
            End If

            FillData()
            ' Clearing DeleteROW ends row-edit mode, so the next add searches for duplicates
            ' again.
            DeleteROW = ""
            Me.CmbItemNo.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Makes the last grid row, column 0, the current cell. It does nothing on an empty grid, and
    ''' any exception is ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim NewRowIndex = DGVINVOICE.Rows.Count() - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(0, NewRowIndex)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Renumbers the serial column S from 1 on every row addition, skipping the new-row
    ''' placeholder, so the numbers stay consecutive after rebinding.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.IsNewRow = False Then
                    row.Cells("S").Value = i
                    i += 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens the special-offer report form under the same MDI parent and closes this form before
    ''' showing it.
    ''' </summary>
    Sub BTNFINDRECORD()
        Dim REPORT As New FrmReportOfSpecailOffer
        REPORT.MdiParent = Me.MdiParent
        Me.Close()
        REPORT.Show()
    End Sub
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Prints the document by querying the invoice view for TxtID within the current branch. The
    ''' query and the .rpt file chosen by language go to ClsReport, and the report form is shown
    ''' with an amount-in-words value. Any other language leaves the report path empty.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim VbString As String = ""
            Dim ReportObject As New Reports.DSReport
            VbString = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & Val(TxtID.Text) & " and BranchID='" & ModPointOfSales.BranchID & "'"
            Dim pathReport As String = ""
            If currentLanguage = "ar-Sa" Then
                pathReport = Application.StartupPath() & "\SpecialOffer.rpt"
            ElseIf currentLanguage = "en-Us" Then
                pathReport = Application.StartupPath() & "\SpecialOfferEng.rpt"
            End If
            Dim Report As New Reports.ClsReport
            Report.SetvaluesForReport(VbString, ReportObject, pathReport, "ViewAllInvoice_InvoiceDetails")
            Dim FrmReportShow As New Reports.FrmMainReport
            If currentLanguage = "ar-Sa" Then
                FrmReportShow.GetValue(2, Clsmain.tafketArb(0, CurrName, PartCurr), "", "", "")
            ElseIf currentLanguage = "en-Us" Then
                FrmReportShow.GetValue(2, Clsmain.tafketEng(0, CurrName, PartCurr), "", "", "")
            End If
            FrmReportShow.Show()
            ' After the report is shown, UpdateCopayInNo is called with the document number, the
            ' branch and form code "21". This is the same code used in the duplicate-number check.
            Clsmain.UpdateCopayInNo(Me.TxtInvoiceNo.Text, BranchID, "21")
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' Enter key presses on the document number and type combo are suppressed so they never reach
    ''' the control.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown, CmbTypeInvoice.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress
        ' Allows only digits, Enter (13), backspace (8) and character code 0 in the document
        ' number. Every other key is discarded.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

End Class
