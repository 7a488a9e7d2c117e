' Adds and edits the individual debit-or-credit lines of a journal movement on a form, and opens
' the search, report and print screens from it. A line is validated, then either written over an
' existing grid row or appended to the bound table. The shared field DeleteROW chooses the path:
' it holds a grid row index while a row is being edited and is reset to empty after every add.
' Key, focus and leave handlers keep input numeric, move focus on Enter, allow only one nonzero
' amount per line, and prefill the difference between the two net totals.
Partial Public Class FrmMovementsEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only if every check passes. Each failing check shows a message, focuses the
    ''' offending control and exits at once, so only the first problem is reported. An exception is
    ''' shown and also yields False.
    ''' </summary>
    Public Function ValidationsData() As Boolean
        Try

            ValidationsData = True
            If CmbAccountName.SelectedValue Is Nothing Then
                MessageBox.Show(Clsmain.GetMsg("NotAccNoN"), Clsmain.GetMsg("HeaderRepN"))
                CmbAccountName.Focus()
                ValidationsData = False
                Exit Function
            Else
                ' The typed name must also be found in TreeAccount under the name column for the
                ' current UI language, and an empty lookup result counts as not found. For any
                ' other language value this lookup is skipped.
                If currentLanguage = "ar-Sa" Then

                    If Clsmain.GetEnter4("TreeAccount", "AccID", "AccName", CmbAccountName.Text) = "" Then
                        MessageBox.Show(Clsmain.GetMsg("NotAccNoN"), Clsmain.GetMsg("HeaderRepN"))

                        CmbAccountName.Focus()
                        ValidationsData = False
                        Exit Function
                    End If
                ElseIf currentLanguage = "en-Us" Then
                    If Clsmain.GetEnter4("TreeAccount", "AccID", "AccNameEng", CmbAccountName.Text) = "" Then
                        MessageBox.Show(Clsmain.GetMsg("NotAccNoN"), Clsmain.GetMsg("HeaderRepN"))

                        CmbAccountName.Focus()
                        ValidationsData = False
                        Exit Function
                    End If
                End If

            End If
            If CmbAccountName.Text.Trim = "" Then
                MessageBox.Show(Clsmain.GetMsg("TxtAccountNameN"), Clsmain.GetMsg("HeaderRepN"))
                CmbAccountName.Focus()
                ValidationsData = False
                Exit Function
            End If

            ' Val turns blank or non-numeric text into 0, so a line whose two amounts both
            ' evaluate to zero is rejected. Nonzero values in both boxes are not caught by this
            ' check.
            If Val(TxtDebit.Text) = 0 And Val(TxtCredit.Text) = 0 Then
                MessageBox.Show(Clsmain.GetMsg("DebitCreditAmountN"), Clsmain.GetMsg("HeaderRepN"))

                TxtCredit.Focus()
                ValidationsData = False
                Exit Function
            End If
            ' Loads the start and end of the year for FinancialID into CLsYear. The date
            ' comparison that follows depends on these values, so this call must come first.
            CLsYear.GetFinancialYear(FinancialID)


            If (DTDocNo.Text > CLsYear.DateEndYear) Or (DTDocNo.Text < CLsYear.DateStartYear) Then
                MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN"))
                DTDocNo.Focus()
                ValidationsData = False
                Exit Function
            End If
            ' A True result from GetBalanceAcc means the account is blocked. The message shows the
            ' account id and name joined by "=".
            If (Clsmain.GetBalanceAcc(CmbAccountName.SelectedValue, PermissionStringAcc) = True) Then
                MessageBox.Show(Clsmain.GetMsg("AccountBlock") & vbNewLine & CmbAccountName.SelectedValue & "=" & CmbAccountName.Text, Clsmain.GetMsg("HeaderRepN"))
                CmbAccountName.Focus()
                ValidationsData = False
                Exit Function
            End If
            ' A cost center is required only when the setting holds the text "True", and a
            ' selected value of "0" counts as none chosen.
            If (SelectCostCenterID = "True") And CmbCostCenter.SelectedValue = "0" Then
                MessageBox.Show(Clsmain.GetMsg("SelectCostCenter"), Clsmain.GetMsg("HeaderRepN"))

                CmbCostCenter.Focus()
                ValidationsData = False
                Exit Function
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            ValidationsData = False
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the cells of grid row ROW with the current inputs and returns True, or shows the
    ''' error and returns False, for example for a bad index. Val stores 0 for non-numeric amounts,
    ''' and unlike the append path the detail ID text is written as is.
    ''' </summary>
    Public Function EditInvoice(ByVal ROW As Integer)
        Try

            DGVINVOICE.Rows(ROW).Cells("ID").Value = TxtIDDe.Text
            DGVINVOICE.Rows(ROW).Cells("AccID").Value = CmbAccountName.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("DocNo").Value = Val(TxtDocNo.Text)
            DGVINVOICE.Rows(ROW).Cells("DateGr").Value = DTDocNo.Text
            DGVINVOICE.Rows(ROW).Cells("DebitLocal").Value = Val(TxtDebit.Text)
            DGVINVOICE.Rows(ROW).Cells("CreditLocal").Value = Val(TxtCredit.Text)
            DGVINVOICE.Rows(ROW).Cells("Details").Value = TxtNote.Text
            DGVINVOICE.Rows(ROW).Cells("CostCenterID").Value = CmbCostCenter.SelectedValue
            DGVINVOICE.Rows(ROW).Cells("GaneralType").Value = Val(TxtGT.Text)
            EditInvoice = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            EditInvoice = False
        End Try
    End Function

    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click


        Dim Z As Integer = 0
        Try


            If ValidationsData() = True Then

                ' A non-empty DeleteROW means an existing row is being edited, and its text is
                ' converted to the row index passed to EditInvoice.
                If DeleteROW <> "" Then
                    If EditInvoice(DeleteROW) = False Then Exit Sub


                Else

                    Dim R As DataRow = Tb.NewRow()

                    ' An empty detail ID is stored as 0; otherwise the typed text is kept.
                    If TxtIDDe.Text = "" Then
                        R.Item("ID") = 0
                    Else
                        R.Item("ID") = TxtIDDe.Text

                    End If

                    R.Item("AccID") = CmbAccountName.SelectedValue
                    R.Item("DocNo") = Val(TxtDocNo.Text)
                    R.Item("DateGr") = DTDocNo.Text
                    R.Item("DebitLocal") = Val(TxtDebit.Text)
                    R.Item("CreditLocal") = Val(TxtCredit.Text)
                    R.Item("Details") = TxtNote.Text
                    R.Item("CostCenterID") = CmbCostCenter.SelectedValue
                    R.Item("GaneralType") = Val(TxtGT.Text)
                    Tb.Rows.Add(R)
                    ' Rebinds the grid to Tb so the appended row is displayed.
                    DGVINVOICE.DataSource = Tb

                End If

                ' This runs after either path. It clears the inputs, recomputes totals and
                ' refreshes the data, then empties DeleteROW so the next add appends instead of
                ' editing.
                ClearText()
                SUMTotal()
                FillData()
                DeleteROW = ""

                CmbAccountName.Focus()
                MoveRow(1)

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try


    End Sub
    ''' <summary>
    ''' Selects the first cell of the last grid row, whatever i holds. An empty grid is left alone,
    ''' and errors are ignored.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If DGVINVOICE.Rows.Count > 0 Then

                Dim index As Integer = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE.Item(0, index)

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Renumbers the S column from 1 on every add and skips the new-row placeholder. With three
    ''' data rows, for example, the cells get 1, 2 and 3.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    row.Cells("S").Value = i
                    i += 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The report form joins the same MDI parent, and this form closes before the report form is
    ''' shown.
    ''' </summary>
    Public Sub BTNFINDRECORD()
        Dim FREP As New FrmReportOfMovementsGaid

        FREP.MdiParent = Me.MdiParent
        Me.Close()
        FREP.Show()
    End Sub
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    Sub BTNPRINTED()
        Try
            Dim ComNa As String = ""
            Dim RDoc As New Reports.DSReport
            Dim RPT As String = ""
            ' For the movement in TxtID (0 if non-numeric), DocNo comes from DocNo when
            ' GaneralType is 16 and from EntDocNo otherwise. Rows are ordered by ID.
            ComNa = "Select EntNo as MoveCode,Case When GaneralType=16 then DocNo  else  EntDocNo End as DocNo,* from ViewMovementsEntry where MoveID=" & Val(TxtID.Text) & " Order By ID"

            Dim Reportpath As String = ""
            ' Only the two listed languages choose a report file; any other language leaves the
            ' path empty. Errors in this method are swallowed without a message.
            If currentLanguage = "ar-Sa" Then
                Reportpath = Application.StartupPath & "\MovementGaid.rpt"
            ElseIf currentLanguage = "en-Us" Then
                Reportpath = Application.StartupPath & "\MovementGaidEng.rpt"
            End If

            Dim objRpt As New Reports.ClsReport
            objRpt.SetvaluesForReport(ComNa, RDoc, Reportpath, "ViewMovementsEntry")
            Dim Frm As New Reports.FrmMainReport
            Frm.Show()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TxtEntryNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtEntryNo.KeyDown
        ' Suppressing Enter stops the key from reaching the text box as a character.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True

        End If

    End Sub
    Private Sub TxtDocNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtDocNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtEntryNo.KeyPress, TxtDocNo.KeyPress

        ' Allows Enter (13), NUL (0), backspace (8) and characters that IsNumeric accepts, which
        ' in practice means single digits. Everything else is blocked.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TxtDebit_GotFocus(sender As Object, e As EventArgs) Handles TxtDebit.GotFocus

        ' Only while saving is enabled and both amounts are zero. If the net debit is below the
        ' net credit, the gap is prefilled, rounded to 2 places. For example, debit net 100 and
        ' credit net 150.5 give a debit of 50.5.
        If BtnSave.Enabled = True Then
            If Val(TxtCredit.Text) = 0 And Val(TxtDebit.Text) = 0 Then
                If Val(Clsmain.GetDisNo(TxtDebitNet.Text)) < Val(Clsmain.GetDisNo(TxtCreditNet.Text)) Then
                    TxtDebit.Text = Math.Round((Val(Clsmain.GetDisNo(TxtCreditNet.Text)) - Clsmain.GetDisNo(TxtDebitNet.Text)), 2)

                End If
            End If
        End If

    End Sub
    Private Sub TxtDebit_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtDebit.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub TxtCredit_GotFocus(sender As Object, e As EventArgs) Handles TxtCredit.GotFocus

        ' Mirrors the debit prefill but fires when the net debit is greater than or equal to the
        ' net credit, and rounds to 3 places. Debit net 200 and credit net 120 give 80, and equal
        ' totals give 0.
        If BtnSave.Enabled = True Then
            If Val(TxtCredit.Text) = 0 And Val(TxtDebit.Text) = 0 Then
                If Val(Clsmain.GetDisNo(TxtDebitNet.Text)) >= Val(Clsmain.GetDisNo(TxtCreditNet.Text)) Then
                    TxtCredit.Text = Math.Round((Val(Clsmain.GetDisNo(TxtDebitNet.Text)) - Val(Clsmain.GetDisNo(TxtCreditNet.Text))), 3)

                End If
            End If
        End If


    End Sub
    Private Sub TxtCredit_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtCredit.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TxtDebit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCredit.KeyPress, TxtDebit.KeyPress


        ' Permits digits 48-57, the period (46) and backspace (8), and blocks every other
        ' character. Enter is already suppressed in KeyDown.
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub TxtDebit_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDebit.KeyUp
        ' Errors here are ignored, and Enter moves focus from debit to credit.
        On Error Resume Next


        Select Case e.KeyCode
            Case Keys.Enter


                TxtCredit.Focus()

        End Select

    End Sub
    Private Sub TxtDebit_Leave(sender As Object, e As EventArgs) Handles TxtDebit.Leave
        ' Rounds to 2 places, so 12.346 becomes 12.35. A nonzero debit then zeroes the credit,
        ' which keeps each line one-sided.
        TxtDebit.Text = Math.Round(Val(TxtDebit.Text), 2)
        If Val(TxtDebit.Text) <> 0 Then
            TxtCredit.Text = 0

        End If
    End Sub

    Private Sub TxtCredit_Leave(sender As Object, e As EventArgs) Handles TxtCredit.Leave
        ' Same rule as the debit: a nonzero credit, after rounding, zeroes the debit.
        TxtCredit.Text = Math.Round(Val(TxtCredit.Text), 2)
        If Val(TxtCredit.Text) <> 0 Then
            TxtDebit.Text = 0
        End If

    End Sub
    Private Sub TxtCredit_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtCredit.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter keeps focus on the credit box while both amounts are zero; otherwise it
                ' moves on to the note.
                If Val(TxtDebit.Text) = 0 And Val(TxtCredit.Text) = 0 Then
                    TxtCredit.Focus()
                Else
                    TxtNote.Focus()
                End If
        End Select
    End Sub

    Private Sub TxtCredit_TextChanged(sender As Object, e As EventArgs) Handles TxtCredit.TextChanged

    End Sub

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        ' Opens the search dialog modally, then puts its returned NOR into the account combo as
        ' the selected value.
        Dim fr As New BasicData.FrmSearchData
        fr.Frm = "2"
        fr.ShowDialog()
        CmbAccountName.SelectedValue = fr.NOR
        CmbAccountName.Focus()
    End Sub
    Private Sub TxtDocNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDocNo.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves from the document number to the date picker.
                DTDocNo.Focus()
        End Select

    End Sub
End Class
