' Handles the point-of-sale invoice form's input filtering, line deletion, totals, order
' numbering, enabling of controls, and the save and update path. Deleting a grid line takes out
' its data row and any offer or bundle lines tied to it. It then recomputes offers and totals,
' refills the data and re-decides whether saving is allowed. State is shared through form-level
' fields such as DeleteROW, DeleteDone, Undo and FYear, which the dialogs opened here and the rest
' of the class read or set. Saving runs only after the grid holds at least one row whose
' ProductItem is 0 and Validations passes.
Imports System.Data.SqlClient

Imports System.Drawing.Imaging
Imports Accounting.Accounting


Partial Public Class FrmSalesInvoicesLocalPos
    Inherits System.Windows.Forms.Form

    Private Sub TxtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrice.KeyPress, TxtQty.KeyPress
        ' Digits (codes 48 to 57), the period (46) and backspace (8) fall through untouched; every
        ' other key is swallowed by setting Handled.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        FillUnitPrice()
    End Sub
    Public Sub FillUnitPrice()
        ' GetItemsUintPrice fills ClsItem's item fields for the chosen item, unit and branch, so
        ' it must run before they are read below.
        ClsItem.GetItemsUintPrice(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, PriceSalesman)
        TxtQtyFill.Text = Val(ClsItem.ItemQtyFill)
        TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesPrics), 4)
        TxtCostPrice.Text = Math.Round(Val(ClsItem.ItemCostPrice), 4)
        TxtTaxCode.Text = ClsItem.ItemTaxCode
        ' The item tax rate is scaled by the branch factor: a rate of 15 with BranchProTax 1 gives
        ' 15, and with BranchProTax 0 gives 0.
        TxtTaxPerItem.Text = Val(ClsItem.ItemTaxPer) * Val(BranchProTax)
    End Sub
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If BtnSave.Enabled Then
                ' Only rows whose ProductItem is "0" can be deleted by a click; other rows go only
                ' through DeleteMulteRows, together with the item they belong to.
                If DGVINVOICE.CurrentRow.Cells("ProductItem").Value = "0" Then
                    DeleteROW = ""
                    DeleteROW = e.RowIndex.ToString
                    ' Without permission 346, FrmDeleteItemCashier must set DeleteDone to a
                    ' non-empty value before the deletion goes ahead; DeleteDone is then cleared
                    ' so the next deletion asks again.
                    If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index AndAlso ClsPer.HasPermission(PermissionString, 346) = False Then
                        Dim frm5 As New FrmDeleteItemCashier
                        frm5.ShowDialog()
                        If DeleteDone = "" Then Exit Sub
                        DeleteDone = ""
                    End If
                    If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                        ' The item ID is read before the deletion, because CurrentRow moves to another
                        ' row once this one is gone.
                        Dim ItemIDDel As String = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        ' An empty batch matches lines whose ItemSpID is empty, because
                        ' Convert.ToString turns Nothing and DBNull into an empty string.
                        DeleteMulteRows(ItemIDDel, "")
                        ' Offers are recomputed before the totals, so SUMTotal sums the grid as
                        ' the offer logic left it.
                        GetOfferPrice("D")
                        SUMTotal()
                        FillData()
                        DeleteROW = ""
                        ClearText()
                        ' This comes after ClearText, so the save button reflects the reduced grid
                        ' and is disabled once no ProductItem-0 line is left.
                        EnbledDG()
                        CmbItemNo.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Because a handler is attached, the grid does not show its default error dialog for bad cell
    ''' values, and the error is dropped.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    Sub ArchiveFiles()
        If Demo <> "1" Then
            ' Outside demo mode, a branch with more than 100 invoices of FrmValue 9 sets FYear.
            ' Nothing here clears FYear, so saving stays disabled for as long as it is True.
            If Val(Clsmain.MaxAccount("Select Count(*) from AllInvoices where FrmValue =9 and BranchID=" & BranchID & "")) > 100 Then
                FYear = True
            End If
        End If
        If FYear = True Then
            BtnSave.Enabled = False
        End If
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' &H100 and &H104 are the Win32 key-down and system-key-down messages, so each shortcut
        ' fires once per press.
        If msg.Msg = &H100 OrElse msg.Msg = &H104 Then
            If keyData = Keys.F7 Then BTNSEARCHRECOD()
            If keyData = Keys.F5 Then If BtnSave.Enabled Then BTNSAVEANDUPDATERECORD()

            If keyData = Keys.Escape Then If BtnExit.Enabled Then Me.Close()
            Select Case keyData
                ' Returning True marks F5, F7 and Escape as consumed, so the focused control never
                ' receives them, even when their action was skipped.
                Case Keys.Escape, Keys.F5, Keys.F7
                    Return True
            End Select
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub BTNENABLEDTRUE()
        BtnSave.Enabled = False


        ' The walk is recursive, so text and combo boxes inside panels are disabled too.
        EnableFalseTextBox(Me)


    End Sub
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnPrint.Enabled = False


        EnableTrueTextBox(Me)
        ' The discount fields are made read-only after everything was enabled, so users without
        ' permission 413 can see the discounts but cannot edit them.
        If ClsPer.HasPermission(PermissionString, 413) = False Then
            TxtDiscountItems.ReadOnly = True
            TxtDiscountAmount.ReadOnly = True
            TxtDiscountPer.ReadOnly = True
        End If
        PanelGroup.Enabled = True
        PanelItem.Enabled = True
        DGVINVOICE.Enabled = True
        DataGridView2.Visible = False
        DGVINVOICE.Dock = DockStyle.Bottom

    End Sub

    ''' <summary>
    ''' Each child is visited depth-first, with its own children first; only TextBox and ComboBox
    ''' controls change, and other controls keep their state.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each cot As Control In root.Controls
            EnableFalseTextBox(cot)
            If TypeOf cot Is TextBox Then

                DirectCast(cot, TextBox).Enabled = False

            End If
            If TypeOf cot Is ComboBox Then

                DirectCast(cot, ComboBox).Enabled = False

            End If

        Next
    End Sub
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each cot As Control In root.Controls
            EnableTrueTextBox(cot)
            If TypeOf cot Is TextBox Then

                DirectCast(cot, TextBox).Enabled = True

            End If
            If TypeOf cot Is ComboBox Then

                DirectCast(cot, ComboBox).Enabled = True

            End If

        Next
    End Sub
    Private Sub NEWRECORD()
        Try
            ' CLEARDATA reaches only the form's direct children, so boxes inside panels keep their
            ' text.
            CLEARDATA()

            FillGridAdju()
            ' The next invoice number is taken within the current branch and financial year for
            ' FrmValue 29.
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 29, "BranchID", BranchID, "FinancialID", FinancialID)
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")

            TxtInvoiceNo.ReadOnly = False


            ' BtnEnableFalse turns saving on, and EnbledDG below turns it off again while the grid
            ' has no ProductItem-0 line.
            BtnEnableFalse()
            TxtInvoiceNo.SelectAll()
            PostGaid(UserLoginID)
            GetOrderNo()

            ColorButton()
            PanelItem.Controls.Clear()
            EnbledDG()
            OfferItems = Clsmain.GetOfferSales
            DisplayLEDCustomerWelcome("N", "0")
        Catch ex As Exception
        End Try
    End Sub

    Sub EnbledDG()
        ' Saving needs both a ProductItem-0 line and permission 564, and ArchiveFiles runs last so
        ' it can still switch saving off.
        If ValdtionData("0") = True Then
            BtnSave.Enabled = ClsPer.HasPermission(PermissionString, 564)
            ArchiveFiles()
        Else
            BtnSave.Enabled = False
        End If

    End Sub
    Private Sub CLEARDATA()
        For Each c As Control In Me.Controls
            If TypeOf c Is TextBox Or TypeOf c Is ComboBox Then
                c.Text = ""
            End If
        Next

        TxtTableNo.Text = "0"
        TxtDiscountPer.Text = "0"
        CmbItemNo.Focus()
        CmbItemNo.Text = ""
        CmbItemName.Text = ""

    End Sub
    ''' <summary>
    ''' The sums accumulate in the text boxes themselves, read back each time with Val.
    ''' </summary>
    Private Sub SUMTotal()
        TxtTotals.Text = "0"
        TxtDiscountAmount.Text = "0"
        TxtTaxTotal.Text = "0"
        TxtNet.Text = "0"
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            ' The gross total is the sum of quantity times price. The discount, tax and net totals
            ' add up the per-row values already held in the grid.
            TxtTotals.Text = (Val(row.Cells("Quantity").Value) * Val(row.Cells("Price").Value)) + Val(TxtTotals.Text)
            TxtDiscountAmount.Text = Val(row.Cells("DiscountDetails").Value) + Val(TxtDiscountAmount.Text)
            TxtTaxTotal.Text = Val(row.Cells("TaxDetails").Value) + Val(TxtTaxTotal.Text)
            TxtNet.Text = Val(row.Cells("NetDetails").Value) + Val(TxtNet.Text)
        Next
        ' With a zero total the percentage is set to 0 rather than dividing by zero.
        If Val(TxtTotals.Text) = 0 Then
            TxtDiscountPer.Text = 0
        Else
            ' The percentage uses the unrounded sums: a total of 200 with a discount of 15 gives
            ' 7.5.
            TxtDiscountPer.Text = Math.Round(Val(TxtDiscountAmount.Text) * 100 / Val(TxtTotals.Text), 2)
        End If

        TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(TxtTotals.Text), 2))
        TxtDiscountAmount.Text = Math.Round(Val(TxtDiscountAmount.Text), 2)
        TxtTaxTotal.Text = Clsmain.GetDis(Math.Round(Val(TxtTaxTotal.Text), 2))

        TxtNet.Text = Clsmain.GetDis(Math.Round(Val(TxtNet.Text), 2))
    End Sub
    ''' <summary>
    ''' The result is True if any row matches. The loop does not stop at the first match, and a grid
    ''' with no rows gives False.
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
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    Private Sub BTNSAVEANDUPDATERECORD()
        If DGVINVOICE.Rows.Count > 0 Then
            ' A grid holding only non-zero ProductItem lines fails silently here; the message
            ' below is shown only for an empty grid.
            If ValdtionData("0") = True Then
                If Validations() Then
                    ' With print type 3, the confirmation dialog is skipped and Undo is set
                    ' directly. Otherwise FrmPOSOk must set Undo to "1" for the record to be
                    ' saved.
                    If Val(Clsmain.GetRegValue(Clsmain.GetApplicationName, "TypePrint")) = 3 Then
                        PrinterBar = "PrintName"
                        Undo = "1"
                    Else
                        Dim Frm As New FrmPOSOk
                        Frm.ShowDialog()

                    End If
                    If Undo = "1" Then
                        SaveRecord()
                    End If
                    ' Undo is cleared so the next save needs a fresh confirmation.
                    Undo = ""
                End If
            End If
        Else
            MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
    End Sub
    Function GetOrderNo()
        Dim YS As String = ""
        Dim YE As String = ""
        YS = DateAdd("D", -1, Date.Now).ToString("yyyy/MM/dd")
        YE = Format(Now, "yyyy/MM/dd")
        ' TimeClose splits the business day, and "HH:mm" strings compare correctly as text because
        ' both are zero-padded. With TimeClose "04:00" at 10:30, today's invoices after 04:00 are
        ' counted. At 02:00, those from yesterday 04:00 to today 04:00 are counted. The result
        ' plus 1 is the order number.
        If Format(Now, "HH:mm") > TimeClose Then
            GetOrderNo = Val(Clsmain.MaxAccount("SELECT count(*) from AllInvoices WHERE  BranchID=" & BranchID & "  and FinancialID=" & FinancialID & " and DateGr='" & Format(Now, "yyyy/MM/dd") & "' AND TimeIN>'" & TimeClose & "' and FrmValue=29")) + 1
        Else
            GetOrderNo = Val(Clsmain.MaxAccount("SELECT count(*) from AllInvoices WHERE  BranchID=" & BranchID & "  and FinancialID=" & FinancialID & " and DateGr +' '+ TimeIN  BETWEEN '" & YS & " " & TimeClose & "' AND '" & YE & " " & TimeClose & "' and FrmValue=29")) + 1
        End If

        TxtOrderNo.Text = GetOrderNo
        Return GetOrderNo
    End Function
    Private Sub UpdateRecord()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Using Connection As New SqlConnection(SqlConstring)
                    Connection.Open()
                    Using cmd As New SqlCommand("Update AllInvoices set TypeOrderPos=1,DateDelivery=@DateDelivery,TimeDelivery=@TimeDelivery where FinancialID=@FinancialID and BranchID=@BranchID and InvoiceCode=@InvoiceCode and FrmValue=29", Connection)

                        cmd.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Value = Format(Now, "yyyy/MM/dd")
                        cmd.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Value = Format(Now, "HH:mm")
                        cmd.Parameters.Add("@FinancialID", SqlDbType.Int).Value = FinancialID
                        cmd.Parameters.Add("@BranchID", SqlDbType.Int).Value = BranchID
                        cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Value = Val(TxtID.Text)

                        ' The print and close steps run only when at least one matching invoice
                        ' was updated; otherwise the form stays open and nothing is shown.
                        If cmd.ExecuteNonQuery() > 0 Then
                            If PrintAuto = True Then
                                BTNPRINTEDC()
                            End If
                            Clsmain.GetSaveExit(1)
                            Me.Close()
                        End If
                    End Using
                End Using
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes the offer and bundle lines tied to a removed item: lines whose OfferItem or ProductItem is the item and whose ItemSpID is its batch.
    ''' Walks backward so a deletion does not shift the rows still to be visited.
    ''' </summary>
    Sub DeleteMulteRows(ByVal IteID As String, ByVal BatNo As String)
        For a = DGVINVOICE.Rows.Count - 1 To 0 Step -1
            Dim R As DataGridViewRow = DGVINVOICE.Rows(a)
            ' The grid's placeholder row for new entries is not a data line and is skipped.
            If R.IsNewRow Then Continue For
            If (Convert.ToString(R.Cells("OfferItem").Value) = IteID Or Convert.ToString(R.Cells("ProductItem").Value) = IteID) And Convert.ToString(R.Cells("ItemSpID").Value) = BatNo Then
                ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                CType(DGVINVOICE.Rows(a).DataBoundItem, DataRowView).Delete()
            End If
        Next
    End Sub
End Class
