' Handles the purchase invoice form's context-menu commands, label links and field events. Most
' handlers read the invoice number, item code or provider from the form's controls, hand them to
' another form and show it under the same MDI parent. The search picture box feeds the items it
' returns back through CmbItemNo_Leave and BtnAddItem_Click, so bulk adds depend on those two
' handlers. The leave handlers round quantity, bonus and price text. The quantity and discount
' handlers recompute the line tax and net amount from price, quantity, discount and tax percent.
Imports Classes
Imports BasicData
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports PointOfSales
Imports Inventory_Stocks
Imports System.Math
Imports Accounting
Imports System.Security.Cryptography

Partial Public Class FrmPurchaseInvoices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the item price editor for the invoice in TxtID and does nothing while TxtID is empty;
    ''' any exception while opening the form is caught without a message.
    ''' </summary>
    Public Function EditPriceItems()
        Try
            If TxtID.Text <> "" Then
                Dim frm As New FrmEditPriceItems
                frm.MdiParent = Me.MdiParent
                frm.InvoiceNo = TxtID.Text
                frm.Show()
            End If
        Catch ex As Exception

        End Try
    End Function
    Private Sub LblGaidNo_Click(sender As Object, e As EventArgs) Handles LblGaidNo.Click
        ' A label text of "0" means there is no linked entry. The movements form opens only when
        ' there is one and the user holds permission 44; it receives the label number, the invoice
        ' number and detail type 12.
        If LblGaidNo.Text <> "0" Then
            If ClsPer.HasPermission(PermissionString, 44) Then
                Dim FRM As New FrmMovementsEntry
                FRM.DocNoR = LblGaidNo.Text
                FRM.DocDetailNoR = TxtInvoiceNo.Text
                FRM.DocDetailTypeR = 12
                FRM.MdiParent = Me.MdiParent
                FRM.Show()
            End If
        End If
    End Sub
    Private Sub LblUserNo_Click(sender As Object, e As EventArgs) Handles LblUserNo.Click
        ' The same pattern as the entry link, but gated on permission 477: the transactions report
        ' opens with form type 18 and the invoice number.
        If LblUserNo.Text <> "0" Then
            If ClsPer.HasPermission(PermissionString, 477) Then
                Dim FRM As New FrmReportOfAllTransUser
                FRM.FrmTypeID = 18
                FRM.FrmInINo = TxtInvoiceNo.Text
                FRM.MdiParent = Me.MdiParent
                FRM.Show()
            End If
        End If
    End Sub

    Private Sub LblReturnInNo_Click(sender As Object, e As EventArgs) Handles LblReturnInNo.Click
        ' GetReturnNo runs before the check, so the "0" test and the form below use the label text
        ' as GetReturnNo leaves it.
        GetReturnNo()
        If LblReturnInNo.Text <> "0" Then
            If ClsPer.HasPermission(PermissionString, 40) Then
                Dim frm As New FrmReturnPurchasesInvoices
                ' A stored width of "0" means none is saved for "RPurch", so the designer width is
                ' kept.
                If Clsmain.GetSizeWForm("RPurch") <> "0" Then
                    frm.Width = Clsmain.GetSizeWForm("RPurch")
                End If
                frm.GetTypeAddj("", LblReturnInNo.Text)
                frm.MdiParent = Me.MdiParent
                frm.Show()
            End If
        End If
    End Sub
    Private Sub CmbFund_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbFund.SelectionChangeCommitted

    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        ' An invoice number is required before NEWRECORD1 runs; otherwise a message is shown.
        If TxtInvoiceNo.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectInvoiceReN"), Clsmain.GetMsg("HeaderRepN"))
        Else
            NEWRECORD1()
        End If

    End Sub
    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        If TxtInvoiceNo.Text <> "" Then
            Dim frm As New FrmExpPurchases_Sales
            frm.InExp = TxtInvoiceNo.Text
            ' ShowDialog blocks, so LoadDisplayExp("0") runs only after the expenses form closes
            ' and picks up whatever it changed.
            frm.ShowDialog()
            LoadDisplayExp("0")
        End If
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        Dim frm As New FrmPricePurchaseItems
        ' ProID is taken from the selected provider before the price history form loads the item.
        ProID = CmbNameProvider.SelectedValue
        frm.GetItems(CmbItemNo.Text)
        frm.MdiParent = Me.MdiParent
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        ' ItemsNo is set before the sales price form is created and shown.
        ItemsNo = CmbItemNo.Text
        Dim frm As New FrmPriceSalesItems
        frm.MdiParent = Me.MdiParent
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        ' Barcode printing needs the "printbarcode" registry value. When it is empty, a bilingual
        ' message is shown and no form opens.
        If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "printbarcode")) = "" Then
            MessageBox.Show("الرجاء تحديد طابعة الباركود في خيارات النظام - please select print barcode", "")
        Else
            Dim FRM As New FrmBarCode
            FRM.GetAllNo(TxtID.Text, "Pu", "2")
            FRM.MdiParent = Me.MdiParent
            FRM.Show()
        End If
    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        ' When BtnSave is enabled, the item typed in CmbItemNo is used; otherwise the ItemID of
        ' the grid's current row is used.
        If BtnSave.Enabled = True Then
            If CmbItemNo.Text.Trim <> "" Then
                Dim FRM As New FrmImageItems
                FRM.GETITEMSNO(CmbItemNo.Text)
                FRM.Show()
            End If
        Else
            If DGVINVOICE.Rows.Count > 0 Then
                Dim frm As New FrmImageItems
                frm.GETITEMSNO(DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString)
                frm.Show()
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem13.Click
        BTNARCHIVERECORED()
    End Sub

    Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        TrasferToQuotation()
    End Sub

    Private Sub ToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem15.Click
        TrasferToSales()
    End Sub

    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        TrasferToOutStock()
    End Sub

    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        TrasferToBranch()
    End Sub
    Private Sub ToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem18.Click
        EditPriceItems()
    End Sub

    Private Sub BtnBrowseGaid_Click(sender As Object, e As EventArgs) Handles BtnBrowseGaid.Click
        ' Reuses the label click handler, so the same "0" and permission checks apply.
        LblGaidNo_Click(sender, e)
    End Sub
    Private Sub Label7_MouseHover(sender As Object, e As EventArgs) Handles Label7.MouseHover
        ' Val turns non-numeric text into 0, so the tooltip shows 0 for empty tax totals; both
        ' values are rounded to 2 places.
        ToolTip1.Show(Clsmain.GetMsg("WithTax") & Clsmain.GetDis(Math.Round(Val(TxtVat1.Text), 2)) & vbNewLine & Clsmain.GetMsg("NotWithTax") & Clsmain.GetDis(Math.Round(Val(TxtVat0.Text), 2)), Label7)
    End Sub
    Private Sub Label15_MouseHover(sender As Object, e As EventArgs) Handles Label15.MouseHover
        ' The same tooltip as Label7, built from the T1 and T0 values instead of the text boxes.
        ToolTip1.Show(Clsmain.GetMsg("WithTax") & Clsmain.GetDis(Math.Round(Val(T1), 2)) & vbNewLine & Clsmain.GetMsg("NotWithTax") & Clsmain.GetDis(Math.Round(Val(T0), 2)), Label15)
    End Sub
    Private Sub PBS_Click(sender As Object, e As EventArgs) Handles PBS.Click

        Try

            Dim Frm As New FrmSearchItemsAll
            Frm.GETITEMSNO("", CmbItemNo.Text)
            ' The search form's add-only button is usable only while the invoice is editable.
            Frm.BInAddOnly.Enabled = BtnSave.Enabled

            Frm.ShowDialog()

            ' There are three outcomes after the dialog closes. When the invoice is editable and
            ' table "T" has rows, each row becomes one invoice line. When it is editable but no
            ' rows came back, the single pick is copied into the entry fields. When it is not
            ' editable, the pick is passed to SearchAutoItem.
            If BtnSave.Enabled = True Then
                If Frm.TbI.Tables("T").Rows.Count > 0 Then
                    For i = 0 To Frm.TbI.Tables("T").Rows.Count - 1 Step 1

                        CmbItemNo.Text = Frm.TbI.Tables("T").Rows(i)("ItemIDI").ToString

                        ' The leave handler runs before unit, warehouse and batch are set, so the
                        ' row's own values are applied last.
                        CmbItemNo_Leave(sender, e)

                        CmbUnitName.SelectedValue = Frm.TbI.Tables("T").Rows(i)("UnitIDI").ToString
                        CmbWarehoseName.SelectedValue = Frm.TbI.Tables("T").Rows(i)("WarehouseIDI").ToString
                        CmbBatchNo.Text = Frm.TbI.Tables("T").Rows(i)("BatchNoI").ToString

                        ' Val gives 0 for an empty or non-numeric quantity.
                        TxtQty.Text = Val(Frm.TbI.Tables("T").Rows(i)("QtyI").ToString)
                        BtnAddItem_Click(sender, e)
                    Next
                Else

                    If Frm.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbItemNo.Text = Frm.ItemSearchNo
                        CmbItemName.Text = Frm.ItemSearchName
                        ' Focusing CmbItemNo and then CmbUnitName raises CmbItemNo's Leave event,
                        ' which runs CmbItemNo_Leave for the picked item before warehouse and
                        ' batch are set.
                        CmbItemNo.Focus()
                        CmbUnitName.Focus()
                        CmbWarehoseName.SelectedValue = Frm.WareSearchNo
                        CmbBatchNo.SelectedValue = Frm.BacthSearchNo
                    End If
                End If
            Else
                ' The picked number passes through CmbItemNo to SearchAutoItem, and the box is
                ' cleared afterwards.
                CmbItemNo.Text = Frm.ItemSearchNo
                SearchAutoItem()
                CmbItemNo.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub TxtRefNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtRefNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter

                ' When Enter is pressed, focus goes to the item code if TxtCheckNo is disabled.
                ' Otherwise the first tab is selected so that TxtCheckNo can take focus.
                If TxtCheckNo.Enabled = False Then
                    CmbItemNo.Focus()
                Else
                    TabControl2.SelectedIndex = 0
                    TxtCheckNo.Focus()
                End If


        End Select
    End Sub


    Private Sub TxtContractNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtContractNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
        End Select
    End Sub

    Private Sub TxtPriceTransfer_TextChanged(sender As Object, e As EventArgs) Handles TxtPriceTransfer.TextChanged

    End Sub

    Private Sub BtnAddContract_Click(sender As Object, e As EventArgs) Handles BtnAddContract.Click
        Dim frm As New FrmInvoiceContract()
        ' The contract form gets the save mode. Its text is copied back only when the invoice is
        ' editable, so edits made in a read-only view are dropped.
        frm.TypeSave = BtnSave.Enabled
        frm.ContAll = TxtContractDetail.Text
        frm.ShowDialog()
        If BtnSave.Enabled = True Then
            TxtContractDetail.Text = frm.ContAll
            CmbItemNo.Focus()
        End If
    End Sub

    Private Sub DTInvoice_Leave(sender As Object, e As EventArgs) Handles DTInvoice.Leave
        ' Leaving the invoice date recalculates the due date through DueDataProvider.
        DueDataProvider()
    End Sub


    Private Sub TxtBounsQty_Leave(sender As Object, e As EventArgs) Handles TxtBounsQty.Leave
        ' Rounds to 6 places; for example "2.1234567" becomes 2.123457, and non-numeric text
        ' becomes 0.
        TxtBounsQty.Text = Math.Round(Val(TxtBounsQty.Text), 6)
    End Sub

    Private Sub TxtQty_Leave(sender As Object, e As EventArgs) Handles TxtQty.Leave
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
    End Sub


    Private Sub TxtPrice_Leave(sender As Object, e As EventArgs) Handles TxtPrice.Leave
        ' Price is rounded to 4 places, unlike quantities, which keep 6.
        TxtPrice.Text = Math.Round(Val(TxtPrice.Text), 4)

    End Sub
    Private Sub TxtDiscountItems_Leave(sender As Object, e As EventArgs) Handles TxtDiscountItems.Leave

        ' Turns a percent discount such as "10%" into an amount before the totals use it.
        ShowAmountPercent(TxtDiscountItems.Text)

    End Sub
    Private Sub TxtQty_TextChanged(sender As Object, e As EventArgs) Handles TxtQty.TextChanged
        Try

            ' A tax percent above 100 is reset to 0 and focused, and the calculation below uses 0.
            If Val(TxtTaxPerItem.Text) > 100 Then
                TxtTaxPerItem.Text = "0"
                TxtTaxPerItem.Focus()
            End If
            ' Worked case: price 50 and quantity 4 give P = 200. A discount of "10%" gives D = 20,
            ' and a tax of 15 gives tax = (200 − 20) × 0.15 = 27. The net is then 200 − 20 + 27 =
            ' 207.
            Dim P As String = Val(TxtPrice.Text) * Val(TxtQty.Text)
            Dim D As String = TxtDiscountItems.Text
            Dim Pos As Boolean = D.Contains("%")

            If Pos = True Then
                Dim StrPer As String = D.Replace("%", "").Trim()
                D = Val(P) * (Val(StrPer) * 0.01)
            End If

            ' Tax is charged on the amount after the discount, not on the gross amount.
            TxtTaxItem.Text = Math.Round((Val(P) - Val(D)) * (Val(TxtTaxPerItem.Text) * 0.01), 4)

            TxtNetItems.Text = Math.Round(Val(P) - Val(D) + Val(TxtTaxItem.Text), 4)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' With price 50 and quantity 4, a discount of "10%" is rewritten as 20. Text without "%" is
    ''' not taken from S: the box's current text is rounded to 4 places instead.
    ''' </summary>
    Sub ShowAmountPercent(ByVal S As String)
        Try


            Dim Pos As Boolean = S.Contains("%")
            Dim P As String = Val(TxtPrice.Text) * Val(TxtQty.Text)

            If Pos = True Then
                Dim StrPer As String = S.Replace("%", "").Trim()
                TxtDiscountItems.Text = Math.Round(Val(P) * (Val(StrPer) * 0.01), 4)
            Else
                TxtDiscountItems.Text = Math.Round(Val(TxtDiscountItems.Text), 4)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
