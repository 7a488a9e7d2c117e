' Runs the new, save and delete cycle of a production-plan order form and wires its function keys
' to the same routines as the toolbar buttons. The enabled state of each button acts as the form's
' mode: BTNENABLEDTRUE sets browse mode and BtnEnableFalse sets edit mode, and a shortcut fires
' only when its button is enabled. NEWRECORD clears the screen, fetches the next codes and
' switches to edit mode. Saving needs Validations and at least one grid row before SaveRecord
' runs. Deleting asks for confirmation, and for a PIN when a permission is missing, then runs a
' stored procedure in a transaction before logging, reloading the list and moving to the last
' record.
Imports System.Math
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmOrderProductionPlan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' No path sets a return value, so every path, handled key or not, ends with the default False
    ''' result and no base key processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' Mapping: F8 delete, F2 new, F6 undo, F7 find, F3 edit, F4 print, F5 save, Escape close;
        ' a disabled button makes its key do nothing.
        If keyData = Keys.F8 Then
            If BtnDelete.Enabled = True Then
                DELETERECORDmESSGE()
            Else
                Exit Function
            End If
            Exit Function
        End If
        If keyData = Keys.F2 Then
            If BtnNew.Enabled = True Then
                NEWRECORD()
            Else
                Exit Function
            End If
            Exit Function
        End If
        If keyData = Keys.F6 Then
            If BtnUndo.Enabled = True Then
                BTNUNDORECORD()
            Else
                Exit Function
            End If
            Exit Function
        End If
        If keyData = Keys.F7 Then
            If BtnFind.Enabled = True Then
                BTNFINDRECORD()
            Else
                Exit Function
            End If
            Exit Function
        End If
        If keyData = Keys.F3 Then
            If BtnEdit.Enabled = True Then
                BTNEDITRECORD()
            Else
                Exit Function
            End If
            Exit Function
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
                Exit Function
            End If
            Exit Function
        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then
                BTNSAVEANDUPDATERECORD()
            Else
                Exit Function
            End If
            Exit Function
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then
                Me.Close()
            Else
                Exit Function
            End If
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Browse mode: inputs are locked, the grid fills the form with headers shown, and only New,
    ''' Edit, Find, Delete, Print, Transfer and Exit are available.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnFind.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        BtnTransfer.Enabled = True
        Me.DGVINVOICE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVINVOICE.ColumnHeadersVisible = True
        BTNCONTRALTRUE()
        EnableFalseTextBox(Me)
        ' Runs after all buttons are enabled, so the permission rules have the last word on which
        ' buttons stay available.
        SetThisFormPermissions()
        TxtPriceCost.Visible = False
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
    End Sub
    ''' <summary>
    ''' Edit mode: only Save and Undo stay enabled, and inputs are unlocked and cleared, which
    ''' blocks leaving or deleting until the entry is saved or undone.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnFind.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        BtnTransfer.Enabled = False
        Me.DGVINVOICE.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DGVINVOICE.ColumnHeadersVisible = False
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()

        ' NEWRECORD sets the invoice number to writable just before calling this, so this check
        ' relocks it for users without permission 741.
        If ClsPer.HasPermission(PermissionString, 741) = "False" Then
            TxtInvoiceNo.ReadOnly = True
        End If
        TxtPriceCost.Visible = False
        ClearText()
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
    End Sub

    ''' <summary>
    ''' Recurses before testing each control, so text and combo boxes inside nested containers such
    ''' as panels and tab pages are reached too.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)

            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = False
            End If

        Next
    End Sub
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)

            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = True
            End If

        Next
    End Sub

    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub
    Private Sub NEWRECORD()
        Try
            X = False
            CLEARDATA()
            TbD.Clear()
            TbR.Clear()
            ' The internal code and the visible invoice number are fetched separately, and the
            ' number is scoped to form value 27, the current branch and the financial year.
            TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 27, "BranchID", ModPointOfSales.BranchID, "FinancialID", FinancialID)
            DTStart.Text = Format(Now, "yyyy/MM/dd")
            DtEnd.Text = Format(Now, "yyyy/MM/dd")
            TxtInvoiceNo.ReadOnly = False
            BtnEnableFalse()
            CmbStats.SelectedValue = 0
            TabControl1.SelectedIndex = 0
            TxtInvoiceNo.Focus()
            TxtCustomerBalance.Text = 0
            CmbItemNo.Text = ""
            CmbItemName.Text = ""

            TxtInvoiceNo.SelectAll()
            ' Edit mode is entered only after the new codes and dates are set, so a lookup failure
            ' jumps to the message and leaves the previous mode.
            PostGaid(UserLoginID)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' Visits only the form's direct children, unlike the recursive enable routines, so boxes held
    ''' inside containers keep their text here.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each Ctl As Control In Me.Controls
            If TypeOf Ctl Is TextBox Or TypeOf Ctl Is ComboBox Then
                Ctl.Text = ""
            End If
        Next
        TsPeriodCustomer.Text = 0
        TxtCustomerBalance.Text = 0
        TsMaxCreditCustomers.Text = 0
    End Sub
    ''' <summary>
    ''' Adds column T over DGVINVOICER, skipping rows whose ItemIDR is DBNull; Val turns non-numeric
    ''' text into 0, so cells 2.5, "abc" and 3 give 5.5.
    ''' </summary>
    Function SUMTotal(ByVal T As String)
        Dim Totl As Object = 0
        For Each DGVR As DataGridViewRow In DGVINVOICER.Rows
            If IsDBNull(DGVR.Cells("ItemIDR").Value) Then
                Continue For
            End If
            Totl = Val(DGVR.Cells(If(T, "")).Value) + Val(Totl)
        Next
        Return Totl
    End Function
    ''' <summary>
    ''' Same sum over DGVINVOICE, but a row is skipped only when the summed cell itself is DBNull.
    ''' </summary>
    Function SUMTotalN(ByVal T As String)
        Dim Totl As Object = 0
        For Each DGVR As DataGridViewRow In DGVINVOICE.Rows
            If IsDBNull(DGVR.Cells(If(T, "")).Value) Then
                Continue For
            End If
            Totl = Val(DGVR.Cells(If(T, "")).Value) + Val(Totl)
        Next
        SUMTotalN = Totl
    End Function

    ''' <summary>
    ''' Appends a separator row and then a totals row to TbR, with quantity, available quantity and
    ''' net each rounded to two places; any error is swallowed and the table is left with whatever
    ''' was already added.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim DR As DataRow
            DR = TbR.NewRow
            DR("ItemName") = "================"
            DR("Unit") = "====="
            TbR.Rows.Add(DR)
            DR = TbR.NewRow
            DR("ItemName") = Clsmain.GetMsg("TotalN")
            DR("QuantityR") = Math.Round(Val(SUMTotal("QuantityR")), 2)
            DR("QtyAv") = Math.Round(Val(SUMTotal("QtyAv")), 2)
            DR("NetDetailsR") = Math.Round(Val(SUMTotal("NetDetailsR")), 2)
            TbR.Rows.Add(DR)
        Catch ex As Exception

        End Try

    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub

    ''' <summary>
    ''' A save with zero grid rows is refused with a message even after validation passes.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() Then
            If Me.DGVINVOICE.Rows.Count > 0 Then
                SaveRecord()
            Else
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If
    End Sub


    Private Sub DELETERECORDmESSGE()
        If BtnDelete.Enabled = True Then
            If TxtID.Text <> "" Then

                ' The default button is No, so pressing Enter cancels the delete.
                Dim ASK As String = MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                If ASK = vbYes Then
                    ' Users without permission 581 must pass the PIN dialog; a P value of 0 from
                    ' it aborts the delete.
                    If Not ClsPer.HasPermission(PermissionString, 581) Then
                        Using FI As New Classes.FrmConfimPasswordPIN
                            FI.ShowDialog()
                            If FI.P = 0 Then
                                Exit Sub
                            End If
                        End Using
                    End If

                    DeleteRecord()
                Else
                    Exit Sub
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        Else
            Exit Sub
        End If
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()

    End Sub
    ''' <summary>
    ''' A non-numeric TxtID makes CInt throw inside the Try, so the user sees the error message and
    ''' no row is deleted.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim InvoiceID As Integer

        Dim conDel As New SqlClient.SqlConnection
        conDel.ConnectionString = SqlConstring
        conDel.Open()
        Dim cmdDel As New SqlClient.SqlCommand
        cmdDel.Connection = conDel
        Dim MyTrans As SqlTransaction

        MyTrans = conDel.BeginTransaction()
        cmdDel.Transaction = MyTrans
        cmdDel.CommandType = CommandType.StoredProcedure
        Try
            cmdDel.Parameters.Clear()
            cmdDel.CommandText = "Delete_AllInvioces"
            cmdDel.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            cmdDel.Parameters(0).Value = CInt(TxtID.Text)

            ' ExecuteNonQuery returns the affected row count, not an invoice ID.
            InvoiceID = cmdDel.ExecuteNonQuery()

            ' The commit comes before logging and refreshing, so these follow-up steps are not
            ' part of the transaction and a failure in them does not undo the delete.
            MyTrans.Commit()
            ' Logs the deletion with the invoice number, branch, the grid's row count and the
            ' start date.
            Clsmain.SaveAllTransferDoc("حذف أمر خطة إنتاج", 99, 2, TxtInvoiceNo.Text, BranchID, 0, 0, DGVINVOICE.Rows.Count, 0, DTStart.Text, "")
            ' Reloads the invoice list for form value 27 in the current branch so the deleted
            ' document no longer appears.
            Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", ModPointOfSales.BranchID, "FrmValue", "27", LisNo, "", ModPointOfSales.PermissionString)
            BTNLASTRECORD()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        ' Runs after the Try whether or not an error was caught, so the command and connection are
        ' always released.
        cmdDel.Dispose()
        conDel.Close()
    End Sub

End Class
