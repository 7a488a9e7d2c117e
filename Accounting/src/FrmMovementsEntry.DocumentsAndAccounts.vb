' Part of the entry form that opens the source document behind a row of the document grid, moves
' focus between the entry fields on Enter, and keeps the account and cost-centre pickers in step
' with their number boxes. A double-click on the grid reads the row's GaneralType and DocNo, turns
' DocNo into a reference through Clsmain.GetInvoiceRef, and passes that reference to the form for
' that document kind, shown inside the same MDI parent as this form. The account combo's DataTable
' is pruned of the accounts listed in ModAccounting.PermissionStringAcc, and that pruning is run
' again after the account lists are refilled. Renumbering writes a new MoveCode straight to
' MoveGaid, then refills the entry-number list and redisplays the entry.
Imports Classes

Partial Public Class FrmMovementsEntry
    Inherits System.Windows.Forms.Form


#Region "DGVINVOICE_CellDoubleClick"
    ''' <summary>
    ''' Dispatches on the row's GaneralType code to one form per document kind, and a code with no
    ''' branch does nothing. Each test compares the cell's string with a number, so VB converts the
    ''' string to a number first. A non-numeric type throws, as does a click with no current row or
    ''' an empty cell. Every such exception is swallowed by the empty Catch and the click does
    ''' nothing.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            ' Types 14 and 15 each have two possible viewers. A GetCount9 result of exactly 1 for
            ' this voucher code, FrmValueVoucher flag, branch and year opens the single voucher
            ' form. Any other result, zero included, opens the composite form.
            If DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 14 Then
                If Clsmain.GetCount9("ViewAllVouchers_VouchersDetails", "VoucherCode", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString), "FrmValueVoucher", "0", "BranchID", BranchID, "FinancialID", FinancialID) = 1 Then
                    Dim Frm As New FrmPaymentVouchers

                    ' When GetSizeWForm returns "0" the form keeps its own width. Any other value
                    ' is assigned to Width, so it has to convert to a number.
                    If Clsmain.GetSizeWForm("Vou") <> "0" Then
                        Frm.Width = Clsmain.GetSizeWForm("Vou")
                    End If
                    ' GetTypeAddj receives the reference with 0 as its first argument. Setting
                    ' MdiParent before Show opens the document as a sibling child window of this
                    ' form.
                    Frm.GetTypeAddj(0, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                    Frm.MdiParent = Me.MdiParent
                    Frm.Show()
                Else
                    Dim Frm As New FrmPaymentVouchersComposite

                    If Clsmain.GetSizeWForm("Vou") <> "0" Then
                        Frm.Width = Clsmain.GetSizeWForm("Vou")
                    End If
                    Frm.GetTypeAddj(0, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                    Frm.MdiParent = Me.MdiParent
                    Frm.Show()
                End If

            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 15 Then
                ' Same choice as type 14, but with the FrmValueVoucher filter set to "1". A result
                ' of 1 opens the receipt voucher form and anything else opens the composite one.
                If Clsmain.GetCount9("ViewAllVouchers_VouchersDetails", "VoucherCode", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString), "FrmValueVoucher", "1", "BranchID", BranchID, "FinancialID", FinancialID) = 1 Then
                    Dim Frm As New FrmReceiptVouchers

                    If Clsmain.GetSizeWForm("Vou") <> "0" Then
                        Frm.Width = Clsmain.GetSizeWForm("Vou")
                    End If
                    Frm.GetTypeAddj(0, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                    Frm.MdiParent = Me.MdiParent
                    Frm.Show()
                Else
                    Dim Frm As New FrmReceiptVouchersComposite

                    If Clsmain.GetSizeWForm("Vou") <> "0" Then
                        Frm.Width = Clsmain.GetSizeWForm("Vou")
                    End If
                    Frm.GetTypeAddj(0, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                    Frm.MdiParent = Me.MdiParent
                    Frm.Show()
                End If

            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 9 Then
                ' Types 9, 10, 30, 31, 12 and 13 pass an empty string, not 0, as GetTypeAddj's
                ' first argument. Each reads its width from the saved-size key written beside it,
                ' and types 9 and 10 share "Sales".
                Dim Frm As New PointOfSales.FrmSalesInvoices
                If Clsmain.GetSizeWForm("Sales") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("Sales")
                End If
                Frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 10 Then
                Dim Frm As New PointOfSales.FrmReturnSalesInvoices
                If Clsmain.GetSizeWForm("Sales") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("Sales")
                End If
                Frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 31 Then
                Dim Frm As New PointOfSales.FrmReturnInvoiceJobOrder
                If Clsmain.GetSizeWForm("RBook") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("RBook")
                End If
                Frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()

            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 30 Then
                Dim Frm As New PointOfSales.FrmInvoiceJobOrder
                If Clsmain.GetSizeWForm("Book") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("Book")
                End If
                Frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 12 Then
                Dim Frm As New Purchases.FrmPurchaseInvoices
                If Clsmain.GetSizeWForm("Purch") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("Purch")
                End If
                Frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 13 Then
                Dim Frm As New Purchases.FrmReturnPurchasesInvoices
                If Clsmain.GetSizeWForm("RPurch") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("RPurch")
                End If
                Frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 17 Then

                Dim Frm As New FrmDiscountVouchers

                If Clsmain.GetSizeWForm("Vou") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("Vou")
                End If
                Frm.GetTypeAddj(0, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()

            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 18 Then

                ' Types 18 and 19 set the reference on InExp instead of calling GetTypeAddj, and
                ' they apply no saved width.
                Dim Frm As New Purchases.FrmExpPurchases_Sales

                Frm.InExp = Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString)
                Frm.MdiParent = Me.MdiParent
                Frm.Show()

            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 19 Then

                Dim Frm As New PointOfSales.FrmExpeesSales

                Frm.InExp = Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString)
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 5 Then
                ' Types 5, 6, 3 and 4 all use the "TrRe" width key with an empty first argument to
                ' GetTypeAddj.
                Dim Frm As New Inventory_Stocks.FrmTransferBranches

                If Clsmain.GetSizeWForm("TrRe") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("TrRe")
                End If
                Frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 6 Then
                Dim Frm As New Inventory_Stocks.FrmReceivesBranches

                If Clsmain.GetSizeWForm("TrRe") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("TrRe")
                End If
                Frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 1 Then
                ' Types 1 and 2 open the same FrmEditAdjustment. Only GetTypeAddj's first argument
                ' differs: 0 here and 1 for type 2.
                Dim Frm As New Inventory_Stocks.FrmEditAdjustment

                If Clsmain.GetSizeWForm("SoEd") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("SoEd")
                End If
                Frm.GetTypeAddj(0, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 2 Then
                Dim Frm As New Inventory_Stocks.FrmEditAdjustment

                If Clsmain.GetSizeWForm("SoEd") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("SoEd")
                End If
                Frm.GetTypeAddj(1, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 7 Then
                Dim Frm As New Inventory_Stocks.FrmInventoryStocks

                If Clsmain.GetSizeWForm("Dif") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("Dif")
                End If
                Frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 3 Then
                Dim Frm As New Inventory_Stocks.FrmSalemanOutStocks

                If Clsmain.GetSizeWForm("TrRe") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("TrRe")
                End If
                Frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 4 Then
                Dim Frm As New Inventory_Stocks.FrmSalemanIncomingStocks

                If Clsmain.GetSizeWForm("TrRe") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("TrRe")
                End If
                Frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 21 Then
                Dim Frm As New FrmFxiedAsset

                If Clsmain.GetSizeWForm("Ass") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("Ass")
                End If
                ' Asset types open FrmFxiedAsset through GetTypeAddjR. It is given GetEnter6's
                ' result for the reference within this branch. Type 21 matches the reference
                ' against AssetNo in FxiedAssetsDetails, and type 22 matches it against AssetCode
                ' in FxiedAssets, both asking for AssetID.
                Frm.GetTypeAddjR(Clsmain.GetEnter6("FxiedAssetsDetails", "AssetID", "AssetNo", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString), "BranchID", BranchID))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 22 Then
                Dim Frm As New FrmFxiedAsset

                If Clsmain.GetSizeWForm("Ass") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("Ass")
                End If
                Frm.GetTypeAddjR(Clsmain.GetEnter6("FxiedAssets", "AssetID", "AssetCode", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString), "BranchID", BranchID))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            ElseIf DGVINVOICE.CurrentRow.Cells("GaneralType").Value.ToString = 37 Then

                ' Type 37 uses the voucher width key and the same GetTypeAddj(0, reference) call
                ' as the voucher forms.
                Dim Frm As New FrmBankDeposits

                If Clsmain.GetSizeWForm("Vou") <> "0" Then
                    Frm.Width = Clsmain.GetSizeWForm("Vou")
                End If
                Frm.GetTypeAddj(0, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("DocNo").Value.ToString))
                Frm.MdiParent = Me.MdiParent
                Frm.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "FrmMovementsEntry"

    Private Sub CmbAccountName_GotFocus(sender As Object, e As EventArgs) Handles CmbAccountName.GotFocus

        ' Only the exact strings "ar-Sa" and "en-Us" switch the keyboard layout when the account
        ' combo gains focus. Any other language value leaves the layout as it was.
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    Private Sub CmbAccountName_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbAccountName.KeyDown
        ' Suppressing Enter on KeyDown keeps the key from reaching the control, so only the KeyUp
        ' handler acts on Enter. The other KeyDown handlers below do the same for their controls.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub CmbAccountName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbAccountName.KeyUp
        ' Any runtime error in this handler is ignored, and execution carries on at the next
        ' statement.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter with a blank account keeps focus on the combo. Any non-blank text moves
                ' focus on to the document number box.
                If CmbAccountName.Text.Trim() = "" Then
                    CmbAccountName.Focus()
                    Return
                End If

                TxtDocNo.Focus()
            Case Keys.ControlKey
                ' Ctrl opens the search dialog in mode "2". A returned NOR other than "0" is
                ' selected in the account combo, and "0" leaves the selection as it was.
                Dim Frm As New BasicData.FrmSearchData

                Frm.Frm = "2"
                Frm.ShowDialog()
                If Frm.NOR <> "0" Then
                    CmbAccountName.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter jumps from the cost centre to the debit box. Ctrl opens the same search dialog in mode
    ''' "1" and selects the returned NOR unless it is "0".
    ''' </summary>
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtDebit.Focus()
            Case Keys.ControlKey
                Dim Frm As New BasicData.FrmSearchData

                Frm.Frm = "1"
                Frm.ShowDialog()
                If Frm.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Deletes from the account combo's bound DataTable every row whose trimmed AccID appears in
    ''' the comma-separated PermissionStringAcc. It acts on whatever table is bound at call time. A
    ''' source that is not a DataTable, or a Nothing or blank list, returns with nothing removed.
    ''' Example: "12, 7,,30" yields 12, 7 and 30 once parts are trimmed and empties skipped.
    ''' Matching is by exact string, so an AccID of "007" would not match "7".
    ''' </summary>
    Private Sub HideBlockedAccounts()
        Try

            Dim dt = TryCast(CmbAccountName.DataSource, DataTable)
            If dt Is Nothing OrElse ModAccounting.PermissionStringAcc Is Nothing OrElse ModAccounting.PermissionStringAcc.ToString().Trim() = "" Then Return

            Dim blocked As New List(Of String)
            For Each part In ModAccounting.PermissionStringAcc.ToString().Split(","c)
                Dim id = part.Trim()
                If id <> "" Then blocked.Add(id)
            Next
            If blocked.Count = 0 Then Return

            ' Walks backwards so that each RemoveAt only shifts rows already checked. A forward
            ' loop would skip the row that follows each removed one.
            For i = dt.Rows.Count - 1 To 0 Step -1
                If blocked.Contains(dt.Rows(i)("AccID").ToString().Trim()) Then
                    dt.Rows.RemoveAt(i)
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    Private Sub CmbAccountName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbAccountName.SelectedIndexChanged
        Try
            ' Nothing is updated while BtnSave is disabled.
            If Not BtnSave.Enabled Then Exit Sub

            If CmbAccountName.SelectedIndex >= 0 AndAlso CmbAccountName.SelectedValue IsNot Nothing Then
                ' The mask is cleared first so that a balance hidden for the previous account does
                ' not stay hidden for this one.
                TxtBalance.PasswordChar = ""
                TxtAccountNo.Text = CmbAccountName.SelectedValue

                ' When GetBalanceAcc returns True for this account and permission list, the
                ' balance is masked with '*'. The box is still filled either way.
                If Clsmain.GetBalanceAcc(TxtAccountNo.Text, ModAccounting.PermissionStringAcc) Then
                    TxtBalance.PasswordChar = "*"
                End If

                ' Val turns a non-numeric GetBalanceCurrent result into 0, so the box then shows
                ' GetDis(0).
                TxtBalance.Text = Clsmain.GetDis(Val(Clsmain.GetBalanceCurrent(TxtAccountNo.Text)))
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtCreditNet_TextChanged(sender As Object, e As EventArgs) Handles TxtCreditNet.TextChanged

    End Sub

    Private Sub TxtEntryNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtEntryNo.KeyUp
        ' Enter moves focus to the entry type combo when the date picker is disabled and to the
        ' date picker otherwise, so focus never goes to a disabled picker.
        If DTInvoice.Enabled = False Then
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    CmbGaidType.Focus()
            End Select
        Else
            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    DTInvoice.Focus()
            End Select
        End If
    End Sub

    Private Sub TxtEntryNo_TextChanged(sender As Object, e As EventArgs) Handles TxtEntryNo.TextChanged

    End Sub

    Private Sub DTInvoice_KeyDown(sender As Object, e As KeyEventArgs) Handles DTInvoice.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub CmbGaidType_KeyDown(sender As Object, e As KeyEventArgs) Handles CmbGaidType.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub BtnBrowse_KeyDown(sender As Object, e As KeyEventArgs) Handles BtnBrowse.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub TxtNote_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtNote.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub TxtNote_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNote.KeyUp
        On Error Resume Next
        ' Enter moves focus to the add-line button. Ctrl opens the document-details picker in mode
        ' "GD" and copies its Des into the note only when Des is not empty.
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddItem.Focus()
            Case Keys.ControlKey
                Dim Frm As New BasicData.FrmDetailsDocments
                Frm.Frm = "GD"
                Frm.ShowDialog()
                If Frm.Des <> "" Then
                    TxtNote.Text = Frm.Des
                End If
        End Select
    End Sub

    Private Sub TxtNote_TextChanged(sender As Object, e As EventArgs) Handles TxtNote.TextChanged

    End Sub

    Private Sub DTDocNo_KeyDown(sender As Object, e As KeyEventArgs) Handles DTDocNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub CmbCostCenter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCostCenter.SelectedIndexChanged
        ' The number box beside the combo shows the chosen cost centre's code.
        Try
            ' With no selection, TxtCenterNo keeps its previous text.
            If CmbCostCenter.SelectedValue IsNot Nothing Then
                TxtCenterNo.Text = CmbCostCenter.SelectedValue.ToString
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FrmRepGaid_Click(sender As Object, e As EventArgs) Handles FrmRepGaid.Click
        ' Repeats the entry on screen as a new entry (NEWRECORD1 keeps its lines).
        If TxtEntryNo.Text <> "" Then
            NEWRECORD1()
        End If
    End Sub

    Private Sub FrmShowCost_Click(sender As Object, e As EventArgs) Handles FrmShowCost.Click
        ' The cost-centre list, as Ctrl in the cost-centre box opens it.
        Dim Frm As New BasicData.FrmSearchData
        Frm.Frm = "1"
        Frm.ShowDialog()
        If Frm.NOR <> "0" Then
            CmbCostCenter.SelectedValue = Frm.NOR
        End If
    End Sub

    Private Sub FrmAddAcc_Click(sender As Object, e As EventArgs) Handles FrmAddAcc.Click
        ' Adds accounts of the chart to this branch and year, then reloads the account lists.
        Dim Frm As New FrmTreeAccountCopyBranch
        Frm.ShowDialog()
        FillAccount()
        ' HideBlockedAccounts has to follow FillAccount, because it only prunes the table the
        ' combo is bound to at the moment it runs.
        HideBlockedAccounts()
    End Sub

    Private Sub FrmTransferDocNo_Click(sender As Object, e As EventArgs) Handles FrmTransferDocNo.Click
        ' Gives the saved entry on screen another entry number, one not used in this branch and year.
        If TxtID.Text = "" Or TxtEntryNo.Text = "" Then Exit Sub
        ' The prompt is prefilled with the current entry number.
        Dim NewNo As String = InputBox(GetMsg("GaidNoN"), GetMsg("HeaderRepN"), TxtEntryNo.Text)
        ' Cancel returns an empty string. Like an unchanged number, it ends the method with
        ' nothing written.
        If NewNo = "" Or NewNo = TxtEntryNo.Text Then Exit Sub
        If Not IsNumeric(NewNo) Then
            MessageBox.Show(GetMsg("GaidNoN"), GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' GetCount7 is asked about MoveGaid rows in this branch and year with the new MoveCode.
        ' Any result other than "0" is reported as a number already in use, and nothing is
        ' written.
        If GetCount7("MoveGaid", "BranchID", BranchID, "FinancialID", FinancialID, "MoveCode", NewNo) <> "0" Then
            MessageBox.Show(GetMsg("GaidFoundN"), GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' The row is matched by MoveID and BranchID, and all three values are passed as
        ' parameters. Using disposes the command and connection even if ExecuteNonQuery throws.
        Using Con As New SqlClient.SqlConnection(SqlConstring)
            Con.Open()
            Using Cmd As New SqlClient.SqlCommand("Update MoveGaid set MoveCode=@MoveCode where MoveID=@MoveID and BranchID=@BranchID", Con)
                Cmd.Parameters.AddWithValue("@MoveCode", NewNo)
                Cmd.Parameters.AddWithValue("@MoveID", TxtID.Text)
                Cmd.Parameters.AddWithValue("@BranchID", BranchID)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
        ' After the write, the entry-number list is refilled for this branch and permission
        ' string, and its text is set to the new number. GetInvoiceShow is then called with LisNo
        ' holding that number.
        FILLCOMBOBOXUSER6("MoveGaid", "MoveCode", "MoveID", "BranchID", BranchID, LisNo, NewNo, PermissionString)
        LisNo.Text = NewNo
        GetInvoiceShow()
    End Sub

#End Region

End Class
