' Builds the lines of a return document stored with FrmValue 26. It also checks, edits, prints and
' finds those documents. BtnAddItem_Click is the entry point for a line: ValidationsData checks
' the item, then the line either replaces the row named by DeleteROW, merges into a row with the
' same item, warehouse and batch (IsValis, then EditInvoice), or becomes a new row of TbD, the
' table bound to DGVINVOICE. DeleteROW holds a grid row index as a string, with "" meaning no row
' is being edited, and it is reset after every successful add. X is set while a document is open
' for editing and cleared on undo.
Partial Public Class FrmReturnOrderComplex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Editing needs a document number on screen. A user without permission 581 must pass the PIN
    ''' dialog, and a result of 0 from it cancels the edit.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditDocN"), Clsmain.GetMsg("HeaderRepN"))
            Return
        End If
        If Not Me.ClsPer.HasPermission(PermissionString, 581) Then

            Using P = New Classes.FrmConfimPasswordPIN
                P.ShowDialog()
                If P.P = 0 Then
                    Return
                Else
                End If
            End Using
        Else
        End If

        X = True
        BtnEnableFalse()
        ClearText()
        CmbItemNo.Focus()
        ' Records the document's date and grid row count at the moment editing starts, before any
        ' line is changed.
        DateBefer = DTInvoice.Text
        RecordBefer = DGVINVOICE.Rows.Count
    End Sub
    ''' <summary>
    ''' Returns at the first failed check, so the user sees one message per attempt.
    ''' </summary>
    Function Validations() As Boolean
        Dim R As Boolean
        R = True
        If IsNumeric(TxtInvoiceNo.Text) = False Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            R = False
            Return R
        End If

        If Not IsDate(DTInvoice.Text) Then
            DTInvoice.Focus()
            R = False
            Return R
        End If

        ' Rejects a date outside the begin and end dates read from FinancialYear for the current
        ' FinancialID.
        If (DTInvoice.Text > Clsmain.GetEnter4("FinancialYear", "EndingFYGr", "FinancialID", FinancialID)) Or (DTInvoice.Text < Clsmain.GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID)) Then
            MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN"))
            DTInvoice.Focus()
            R = False
            Return R
        End If


        ' The number is checked for duplicates only while it can be typed. Any existing type-26
        ' document with the same branch, financial year and number blocks the save.
        If TxtInvoiceNo.ReadOnly = False Then
            If Clsmain.GetCount9("AllInvoices", "FrmValue", 26, "BranchID", BranchID, "FinancialID", FinancialID, "InvoiceID", TxtInvoiceNo.Text) = "0" Then

            Else
                MessageBox.Show(Clsmain.GetMsg("NoFoundDocN"), Clsmain.GetMsg("HeaderRepN"))
                TxtInvoiceNo.Focus()
                R = False
                Return R

            End If


        Else

        End If
        Return R
    End Function

    Private Sub BtnEdit_Click(sender As System.Object, e As System.EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()
    End Sub
    ''' <summary>
    ''' The dialog's default button is No. Only Yes leaves edit mode, re-enables the buttons and
    ''' calls BTNLASTRECORD.
    ''' </summary>
    Private Sub BTNUNDORECORD()
        Dim makeUndo As String

        makeUndo = MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
        If makeUndo = vbYes Then

            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
        Else

        End If
    End Sub
    Private Sub BtnUndo_Click(sender As System.Object, e As System.EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub

    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' ROW is the grid index to update, either DeleteROW or a matching row found by IsValis. With
    ''' DeleteROW set, the row's quantity is replaced by TxtQty. Without it, the quantity is added.
    ''' For example, an existing 2 plus 3 entered gives 5. Any exception is swallowed and leaves the
    ''' row partly updated.
    ''' </summary>
    Function EditInvoice(ByVal ROW As Integer)
        Try

            If DeleteROW <> "" Then


                DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
                ' A chosen batch is shown in the name as "name # batch", so the same item in two
                ' batches reads differently in the grid.
                If CmbBatchNo.SelectedValue = "" Then
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text
                Else
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                End If

                DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue

                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = Val(TxtQty.Text)
                ' TotalDetails is Quantity × Price and NetDetails subtracts DiscountDetails, both
                ' rounded to 3 places. Rows added by BtnAddItem_Click have Price 0, so both totals
                ' stay 0.
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 3)

                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val((Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value))), 3)
                DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
            Else


                DGVINVOICE.Rows(ROW).Cells("ItemID").Value = CmbItemNo.Text
                If CmbBatchNo.SelectedValue = "" Then
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text
                Else
                    DGVINVOICE.Rows(ROW).Cells("CmbItemNameD").Value = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                End If


                DGVINVOICE.Rows(ROW).Cells("UnitID").Value = CmbUnitName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("WarehouseID").Value = CmbWarehoseName.SelectedValue
                DGVINVOICE.Rows(ROW).Cells("BatchNo").Value = CmbBatchNo.SelectedValue
                ' Merge branch: this is reached when DeleteROW is "", and the new amount is added
                ' to what the row already holds.
                DGVINVOICE.Rows(ROW).Cells("Quantity").Value = DGVINVOICE.Rows(ROW).Cells("Quantity").Value + Val(TxtQty.Text)
                DGVINVOICE.Rows(ROW).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value), 3)

                DGVINVOICE.Rows(ROW).Cells("NetDetails").Value = Math.Round(Val((Val(DGVINVOICE.Rows(ROW).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(ROW).Cells("Price").Value) - Val(DGVINVOICE.Rows(ROW).Cells("DiscountDetails").Value))), 3)
                DGVINVOICE.Rows(ROW).Cells("QuantityFull").Value = Val(TxtQtyFill.Text)
            End If

            ClearText()
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Clears only the line-entry inputs. TxtQtyFill and the unit, warehouse and batch choices keep
    ''' their values for the next line.
    ''' </summary>
    Sub ClearText()
        TxtQty.Text = ""

        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        SerialNoR = ""
        NotesItemR = ""
    End Sub
    ''' <summary>
    ''' Copies the stored UnitID and WarehouseID into the combo columns so they show each row's
    ''' values. It runs after every add because TbD rows carry only the IDs.
    ''' </summary>
    Private Sub FillData()
        For Each X As DataGridViewRow In DGVINVOICE.Rows
            If X.IsNewRow Then
                Continue For
            End If
            X.Cells("CmbUnitD").Value = X.Cells("UnitID").Value
            X.Cells("CmbWare").Value = X.Cells("WarehouseID").Value
        Next
    End Sub
    ''' <summary>
    ''' Returns the index, as a string, of the first row matching item, warehouse and batch, or ""
    ''' when there is none or on error. BtnAddItem_Click uses "" to choose a new row over a merge.
    ''' </summary>
    Function IsValis(ByVal i As String, ByVal i2 As String, ByVal i3 As String) As String
        Try
            IsValis = ""
            For Each X As DataGridViewRow In DGVINVOICE.Rows
                If X.Cells("ItemID").Value = i And X.Cells("WareHouseID").Value = i2 And X.Cells("BatchNo").Value = i3 Then
                    IsValis = X.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Sums Quantity × QuantityFull over matching rows. For example, rows of 2 and 1 with
    ''' QuantityFull 12 give 36.
    ''' </summary>
    Function SumQty(ByVal i As String, ByVal i1 As String, ByVal i2 As String)
        Try
            SumQty = 0

            For Each X As DataGridViewRow In DGVINVOICE.Rows
                If X.Cells("ItemID").Value = i And X.Cells("WareHouseID").Value = i1 And X.Cells("BatchNo").Value = i2 Then
                    SumQty = Val(X.Cells("Quantity").Value) * Val(X.Cells("QuantityFull").Value) + Val(SumQty)
                End If
            Next
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Checks run in this order: the item exists, is not inactive (StatsItems "1") and has a name,
    ''' unit and warehouse. Then it must not be stopped for that warehouse and batch, quantity and
    ''' QuantityFull must be nonzero, and TypeItems must be 5. Val turns non-numeric quantity text
    ''' into 0, so such text is rejected too.
    ''' </summary>
    Function ValidationsData() As Boolean
        Dim R As Boolean
        R = True
        If Clsmain.GetEnter4("Items", "ItemID", "ItemID", CmbItemNo.Text) = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameNotN"), Clsmain.GetMsg("HeaderRepN"))
            R = False
            Return R
        End If
        If Clsmain.GetEnter4("Items", "StatsItems", "ItemID", CmbItemNo.Text) = "1" Then
            MessageBox.Show(Clsmain.GetMsg("NotActive"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            R = False
            Return R
        End If
        If Len(CmbItemName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbItemNameN"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemName.Focus()
            R = False
            Return R

        End If
        If Len(CmbUnitName.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("CmbUnitN"), Clsmain.GetMsg("HeaderRepN"))
            CmbUnitName.Focus()
            R = False
            Return R

        End If

        If CmbWarehoseName.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            R = False
            Return R
        End If

        If Clsmain.GetActiveItemsW(CmbItemNo.Text, CmbWarehoseName.SelectedValue, BranchID, CmbBatchNo.SelectedValue) = "1" Then
            MessageBox.Show(Clsmain.GetMsg("ItemStop"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            R = False
            Return R
        End If

        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehoseName.Focus()
            R = False
            Return R
        End If

        If Val(TxtQtyFill.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("NotAddQuelZeroN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQtyFill.Focus()
            R = False
            Return R
        End If

        If Clsmain.GetEnter4("Items", "TypeItems", "ItemID", CmbItemNo.Text) <> 5 Then
            MessageBox.Show(Clsmain.GetMsg("AddOnlyCompilation"), Clsmain.GetMsg("HeaderRepN"))
            CmbItemNo.Focus()
            R = False
            Return R
        End If

        Return R
    End Function
    Private Sub BtnAddItem_Click(sender As System.Object, e As System.EventArgs) Handles BtnAddItem.Click
        Dim I As Integer
        I = 0

        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Exit Sub
        End If

        Try


            ' Nothing is changed unless every check passes. FillPriceMatrila and hiding the batch
            ' controls below still run either way.
            If ValidationsData() = True Then

                ' When a row was picked for editing, it is overwritten in place. DeleteROW stays
                ' set, so the new-or-merge block below is skipped.
                If DeleteROW <> "" Then
                    EditInvoice(DeleteROW)
                End If


                If DeleteROW = "" Then

                    If IsValis(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue) = "" Then

                        ' A new line has zero price and cost and ProductItem 0, which puts it
                        ' among the lines that BTNPRINTED and FrmReportComplexItem select and
                        ' count. OfferItem is set to the item's own ID.
                        Dim S As DataRow
                        S = TbD.NewRow
                        S("ItemID") = CmbItemNo.Text

                        If CmbBatchNo.SelectedValue = "" Then
                            S("CmbItemNameD") = CmbItemName.Text
                        Else
                            S("CmbItemNameD") = CmbItemName.Text & " # " & CmbBatchNo.SelectedValue
                        End If


                        S("UnitID") = CmbUnitName.SelectedValue
                        ' Unlike EditInvoice, which stores the raw SelectedValue, the warehouse
                        ' here goes through Val.
                        S("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                        S("Quantity") = Val(TxtQty.Text)
                        S("QuantityBouns") = 0
                        S("Price") = 0
                        S("DiscountDetails") = 0
                        S("TotalDetails") = 0
                        S("NetDetails") = 0
                        S("QuantityFull") = Val(TxtQtyFill.Text)
                        S("CostPrice") = 0
                        S("OtherPrice") = 0
                        S("OfferItem") = CmbItemNo.Text
                        S("ProductItem") = 0
                        S("SerialNo") = ""
                        S("NotesItem") = ""
                        S("BatchNo") = CmbBatchNo.SelectedValue
                        TbD.Rows.Add(S)
                        ' Rebinding after Rows.Add keeps the grid on TbD. The rows-added handler
                        ' then renumbers the S column.
                        Me.DGVINVOICE.DataSource = TbD
                        ClearText()

                        CmbItemNo.Text = ""
                        CmbItemName.Text = ""
                        MoveRow()
                    Else
                        ' A row with the same item, warehouse and batch already exists, so the
                        ' quantity is merged into it instead of adding a duplicate line.
                        I = CInt(IsValis(CmbItemNo.Text, CmbWarehoseName.SelectedValue, CmbBatchNo.SelectedValue))
                        EditInvoice(I)
                    End If
                End If
                FillData()
                DeleteROW = ""
                CmbItemNo.Focus()
            End If

            FillPriceMatrila()
            LblBatchNo.Visible = False
            CmbBatchNo.Visible = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Selects the first cell of the grid's last row, so the newest line is brought into view.
    ''' Errors are ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If Me.DGVINVOICE.Rows.Count > 0 Then
                Dim I As Integer = Me.DGVINVOICE.Rows.Count - 1

                Me.DGVINVOICE.CurrentCell = Me.DGVINVOICE(0, I)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Renumbers column S from 1 across all rows on every add, skipping the new-row placeholder.
    ''' The numbers stay consecutive after merges and rebinding.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As System.Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try

            Dim S As Integer = 1

            For Each row As DataGridViewRow In Me.DGVINVOICE.Rows

                If row.IsNewRow Then Continue For
                row.Cells("S").Value = S
                S = S + 1

            Next


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Closes this screen before showing FrmReportComplexItem in the same MDI parent. That report
    ''' lists both type 25 and type 26 documents, and a double-click on a row reopens it here.
    ''' </summary>
    Public Sub BTNFINDRECORD()
        Dim FindInvoice As New FrmReportComplexItem
        FindInvoice.MdiParent = Me.MdiParent
        Me.Close()
        FindInvoice.Show()
    End Sub
    Private Sub BtnFind_Click(sender As System.Object, e As System.EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub
    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Prints only the ProductItem '0' lines of the document whose InvoiceCode is Val(TxtID),
    ''' ordered by ID. The report file follows currentLanguage, and any other language leaves the
    ''' file name "". Any exception is swallowed, so a failed print shows no message.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim SqlText As String = ""
            Dim DS As DataSet
            Dim REPORTfILENAME As String = ""
            DS = New Reports.DSReport
            Dim cls As Reports.ClsReport
            cls = New Reports.ClsReport
            Dim FRM As Reports.FrmMainReport
            SqlText = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails " & "Where InvoiceCode=" & Val(TxtID.Text) & " and BranchID='" & BranchID & "' and ProductItem='0' Order By ID"


            If currentLanguage = "ar-Sa" Then
                REPORTfILENAME = Application.StartupPath() & "\ComplexOrder.rpt"

            ElseIf currentLanguage = "en-Us" Then
                REPORTfILENAME = Application.StartupPath() & "\ComplexOrderEng.rpt"
            End If
            cls.SetvaluesForReport(SqlText, DS, REPORTfILENAME, "ViewAllInvoice_InvoiceDetails")
            FRM = New Reports.FrmMainReport
            FRM.GetValue(2, "", "", "", "")
            FRM.Show()
            ' Called after the report form is shown, with the same 26 used in the duplicate check
            ' in Validations.
            Clsmain.UpdateCopayInNo(TxtInvoiceNo.Text, BranchID, "26")
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Prints every line of the document, with no ProductItem filter. Ordering by OfferItem, then
    ''' ProductItem, brings together the lines that share an OfferItem value. Errors are swallowed.
    ''' </summary>
    Function BTNPRINTEDWORK()
        Try
            Dim SqlText As String = ""
            Dim SqlText1 As String = ""
            Dim DS As DataSet
            Dim REPORTfILENAME As String = ""
            DS = New Reports.DSReport
            Dim cls As Reports.ClsReport
            cls = New Reports.ClsReport
            Dim FRM As Reports.FrmMainReport

            SqlText = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails " & "where InvoiceCode=" & Val(TxtID.Text) & " and BranchID='" & BranchID & "' Order By Cast(InvoiceID as int),OfferItem,ProductItem "

            If currentLanguage = "ar-Sa" Then
                REPORTfILENAME = Application.StartupPath() & "\ComplexDetialOrder.rpt"
            ElseIf currentLanguage = "en-Us" Then
                REPORTfILENAME = Application.StartupPath() & "\ComplexDetialOrderEng.rpt"
            End If
            cls.SetvaluesForReport(SqlText, DS, REPORTfILENAME, "ViewAllInvoice_InvoiceDetails")
            FRM = New Reports.FrmMainReport
            FRM.GetValue(2, "", TxtID.Text, "", "")
            FRM.Show()

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Suppressing Enter also stops the KeyPress that would follow it.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress


        ' Allows only digits, backspace, Enter and character 0 in the document number. Every other
        ' key is discarded.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub
End Class
