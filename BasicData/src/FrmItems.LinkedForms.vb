' Handles the item form's events that link it to other screens and move keyboard focus between
' fields. Buttons that need an item read TxtItemNo and do nothing when it is blank or only spaces.
' Each such button then passes the number to a report form through GetItem and opens that form as
' an MDI child of the same parent window. Enter presses move focus along a fixed chain of fields,
' the grid handlers renumber rows and absorb data errors, and the color and size combos build a
' code from the item number. Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports Classes

Partial Public Class FrmItems
    Inherits System.Windows.Forms.Form

    Private Sub ChKDefu_KeyUp(sender As Object, e As KeyEventArgs) Handles ChKDefu.KeyUp

        ' Any error while moving focus is ignored, so the key press never raises. Enter moves
        ' focus to BtnAddUnit.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddUnit.Focus()

        End Select
    End Sub


    Private Sub BtnDeleteAll_Click(sender As Object, e As EventArgs) Handles BtnDeleteAll.Click
        ' Without permission 581 the user must pass the password or PIN dialog. A P value of 0
        ' from that dialog cancels the whole action.
        If ClsPer.HasPermission(PermissionString, 581) = False Then

            Dim F As New FrmConfimPasswordPIN

            F.ShowDialog()
            If F.P = 0 Then
                Exit Sub
            End If
        End If

        Dim f3 As FrmDeleteMulteItems
        f3 = New FrmDeleteMulteItems
        f3.MdiParent = MdiParent
        ' This form is closed before the bulk-delete form is shown. Both forms share the same MDI
        ' parent.
        Me.Close()
        f3.Show()

        ' This block runs only if Close left the form undisposed. It refills LisNo from the Items
        ' table and moves to the last record.
        If Not Me.IsDisposed Then
            Clsmain.FILLCOMBOBOXORDERUSER4("Items", "ItemID", "ID", LisNo, "", PermissionString)

            BTNLASTRECORD()
        End If
    End Sub

    Private Sub BtnItemOnly_Click(sender As Object, e As EventArgs) Handles BtnItemOnly.Click
        If Me.TxtItemNo.Text.Trim <> "" Then
            Dim F As New Inventory_Stocks.FrmMovementItemsOnly
            ' GetItem is called before Show, so the movement form already has the item number when
            ' it first appears.
            F.GetItem(Me.TxtItemNo.Text)
            F.MdiParent = Me.MdiParent : F.Show()
        End If
    End Sub


    Private Sub PriePurchase_Click(sender As Object, e As EventArgs) Handles PriePurchase.Click
        If Me.TxtItemNo.Text.Trim <> "" Then

            Dim F As New Purchases.FrmPricePurchaseItems
            F.GetItem(Me.TxtItemNo.Text)
            F.MdiParent = Me.MdiParent : F.Show()
        End If
    End Sub

    Private Sub PriceSales_Click(sender As Object, e As EventArgs) Handles PriceSales.Click
        If Me.TxtItemNo.Text.Trim <> "" Then

            Dim F As New PointOfSales.FrmPriceSalesItems
            F.GetItem(Me.TxtItemNo.Text)
            F.MdiParent = Me.MdiParent : F.Show()
        End If
    End Sub


    Private Sub BtnItemMult_Click(sender As Object, e As EventArgs) Handles BtnItemMult.Click
        If Me.TxtItemNo.Text.Trim <> "" Then

            Dim F As New Inventory_Stocks.FrmAllMovementItems
            F.GetItem(Me.TxtItemNo.Text)
            F.MdiParent = Me.MdiParent : F.Show()
        End If
    End Sub

    Private Sub BtnProfitItem_Click(sender As Object, e As EventArgs) Handles BtnProfitItem.Click
        If Me.TxtItemNo.Text.Trim <> "" Then

            Dim F As New Inventory_Stocks.FrmProfitItems
            F.GetItem(Me.TxtItemNo.Text)
            F.MdiParent = Me.MdiParent : F.Show()
        End If
    End Sub

    Private Sub DUDayNo_KeyUp(sender As Object, e As KeyEventArgs) Handles DUDayNo.KeyUp
        ' Errors are ignored here as well. This is the next step of the Enter chain that starts at
        ' DtExpireData and goes through DUDayNo to BtnAddWare.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddWare.Focus()
        End Select
    End Sub
    '-------------------تكرار الصنف
    Private Sub BtnRepetItem_Click(sender As Object, e As EventArgs) Handles BtnRepetItem.Click
        If Me.TxtItemNo.Text.Trim <> "" Then
            ' Copies the current item through BTNADDRECORDCOPY and then returns focus to the item
            ' number field.
            BTNADDRECORDCOPY()
            Me.TxtItemNo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Every row is renumbered each time rows are added, so the SS column stays a gap-free sequence
    ''' starting at 1.
    ''' </summary>
    Private Sub DGVINVOICEALTER_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICEALTER.RowsAdded

        Try
            Dim X = 1
            For Each row As DataGridViewRow In DGVINVOICEALTER.Rows

                ' The grid's blank new row is skipped, so three data rows plus the new row get the
                ' numbers 1, 2 and 3.
                If Not row.IsNewRow Then

                    row.Cells("SS").Value = X

                    X += 1

                End If
            Next

        Catch ex As Exception

        End Try

    End Sub

    Private Sub TxtItemNameArb_TextChanged(sender As Object, e As EventArgs) Handles TxtItemNameArb.TextChanged
    End Sub

    Private Sub CmbNotes_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNotes.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbUnitName.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Because this DataError handler exists, the grid does not show its default error dialog, and
    ''' the error is ignored.
    ''' </summary>
    Private Sub DataGridView1_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        Try

        Catch ex As Exception
            ex.ToString()

        End Try

    End Sub
    Private Sub DtExpireData_KeyUp(sender As Object, e As KeyEventArgs) Handles DtExpireData.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DUDayNo.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' The checkbox state is mirrored in PBFav, which is enabled with the colored bookmark icon or
    ''' disabled with the silver one.
    ''' </summary>
    Private Sub ChFav_CheckedChanged(sender As Object, e As EventArgs) Handles ChFav.CheckedChanged

        Try
            If ChFav.Checked = True Then

                PBFav.Enabled = True

                PBFav.Image = My.Resources.Resources.Actions_bookmark_icon

            Else
                PBFav.Enabled = False
                PBFav.Image = My.Resources.Resources.Action_bookmark_silver_icon

            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs for both the size and the color combo. The code is rebuilt only when the SerialBatchNo
    ''' setting equals "True" and both combos hold a value other than "0".
    ''' </summary>
    Private Sub CmbSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbSize.SelectedIndexChanged, CmbColor.SelectedIndexChanged
        If SerialBatchNo = "True" Then

            If CmbColor.SelectedValue <> "0" And CmbSize.SelectedValue <> "0" Then
                ' The item number is joined with the looked-up color code and then the size code.
                ' For example, item "100" with codes "R" and "L" gives "100RL".
                TxtNotesNo.Text = TxtItemNo.Text & Clsmain.GetEnter6("MainData", "MDCodeID", "MFrmValue", "18", "MDCode", CmbColor.SelectedValue) & Clsmain.GetEnter6("MainData", "MDCodeID", "MFrmValue", "19", "MDCode", CmbSize.SelectedValue)
            End If
        End If

    End Sub

    ''' <summary>
    ''' As with DataGridView1, handling the event keeps the default error dialog from appearing.
    ''' </summary>
    Private Sub DGVINVOICEALTER_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICEALTER.DataError
        Try

        Catch ex As Exception
            ex.ToString()

        End Try
    End Sub
    Private Sub BtnVatItems_Click(sender As Object, e As EventArgs) Handles BtnVatItems.Click
        ' Opens the tax copy tool for all items. Unlike the item buttons above, it needs no
        ' current item.
        Dim F As New FrmCopyTaxAllItems
        F.MdiParent = Me.MdiParent
        F.Show()

    End Sub

    Private Sub BtnStopItems_Click(sender As Object, e As EventArgs) Handles BtnStopItems.Click
        Dim F As New FrmStopAllItems
        F.MdiParent = Me.MdiParent
        F.Show()

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only when the user picks a value, so filling the VAT category
    ''' list from code does not trigger this handler.
    ''' </summary>
    Private Sub CmbCategoriesVat_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbCategoriesVat.SelectionChangeCommitted

        FillCmbCategoryVat(CmbCategoriesVat.SelectedValue)

    End Sub


    Private Sub TxtItemNameEng_TextChanged(sender As Object, e As EventArgs) Handles TxtItemNameEng.TextChanged

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub TxtUPriceAfter_TextChanged(sender As Object, e As EventArgs) Handles TxtUPriceAfter.TextChanged

    End Sub
End Class
