' Drives the stock-receipt invoice form's toolbar and the totals shown for its grid lines.
' Function keys and button clicks lead to the same record routines. BTNENABLEDTRUE puts the form
' into browse mode and BtnEnableFalse into edit mode, and the Enabled state of each button then
' decides which key shortcuts act. NEWRECORD, save and delete all depend on the shared BranchID
' and FinancialID and on the invoice fields TxtID and TxtInvoiceNo. SUMTotal recalculates the
' displayed totals from the grid rows, while SUMTotalSave sums a separate net column.
Imports System.Data.SqlClient

Imports System.Drawing.Printing
Imports Classes.ClsMain.Checking
Imports Accounting.ClsMain2


Partial Public Class FrmSalemanIncomingStocks
    Inherits System.Windows.Forms.Form

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' 256 and 260 are the Windows WM_KEYDOWN and WM_SYSKEYDOWN messages, so shortcuts fire on
        ' key press only. Any other message is left to the base class.
        If msg.Msg = 256 OrElse msg.Msg = 260 Then
            ' Each function key runs the same routine as its button, but only while that button is
            ' enabled, and the key is consumed either way. This keeps the keyboard in step with
            ' the current browse or edit mode.
            Select Case keyData
                Case Keys.F2
                    If BtnNew.Enabled = True Then
                        NEWRECORD()

                    End If
                    Return True
                Case Keys.F3
                    If BtnEdit.Enabled = True Then
                        BTNEDITRECORD()
                    End If
                    Return True
                Case Keys.F4
                    If BtnPrint.Enabled = True Then

                        BTNPRINTED()
                    End If
                    Return True
                Case Keys.F5
                    If BtnSave.Enabled = True Then

                        BTNSAVEANDUPDATERECORD()
                    End If
                    Return True
                Case Keys.F6
                    If BtnUndo.Enabled = True Then
                        BTNUNDORECORD()
                    End If
                    Return True
                Case Keys.F7
                    If BtnFind.Enabled = True Then
                        BTNFINDRECORD()
                    End If
                    Return True
                Case Keys.F8
                    If BtnDelete.Enabled = True Then
                        DELETERECORDmESSGE()
                    End If
                    Return True
                Case Keys.Escape
                    ' In edit mode Exit is disabled but Save is enabled, so Escape closes the form
                    ' in both modes.
                    If BtnSave.Enabled = True OrElse BtnExit.Enabled = True Then
                        Me.Close()
                    End If


                    Return True

                Case Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
            End Select

        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Browse mode: the record is read-only, the navigation and record buttons are active, and the
    ''' grid fills the form with its headers shown. SetThisFormPermissions runs after the buttons
    ''' are switched on, so it can take back any of them.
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
        BtnInventoryDevice.Visible = False
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        EnableFalseTextBox(Me)
        BTNCONTRALTRUE()
        SetThisFormPermissions()
        TxtTime.Enabled = False
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True

        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
    End Sub

    ''' <summary>
    ''' Edit mode: it reverses BTNENABLEDTRUE and shrinks the grid to the bottom. The permission
    ''' checks come after EnableTrueTextBox because they re-disable fields that the blanket enable
    ''' has just switched on.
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
        BtnInventoryDevice.Visible = True
        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()

        If ClsPer.HasPermission(ModInventory.PermissionString, 729) = "False" Then
            TxtInvoiceNo.ReadOnly = True
        End If
        If Not ClsPer.HasPermission(ModInventory.PermissionString, 690) Then
            CmbPrice.Enabled = False
            TxtPrice.ReadOnly = True
        Else
            TxtPrice.ReadOnly = False
        End If
        DTInvoice.Enabled = ClsPer.HasPermission(ModInventory.PermissionString, 730)
        TxtTime.Enabled = False

        ' A non-"0" CostCenterPosID locks the cost center to that value. When X is False, which
        ' NEWRECORD sets, the combo is also preselected; otherwise it defaults to 0.
        If CostCenterPosID <> "0" Then
            If X = False Then CmbCostCenter.SelectedValue = CostCenterPosID
            CmbCostCenter.Enabled = False
            BtnBrowse.Enabled = False
        Else
            If X = False Then CmbCostCenter.SelectedValue = 0
        End If


        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
        ClearText()

    End Sub

    ''' <summary>
    ''' It recurses before testing each control, so text and combo boxes nested inside panels are
    ''' disabled as well. The two fixed controls are disabled again at each level of the recursion.
    ''' </summary>
    Sub EnableFalseTextBox(ByVal root As Control)

        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)

            If TypeOf ctrl Is TextBox Then
                TryCast(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                TryCast(ctrl, ComboBox).Enabled = False
            End If
        Next

        CmbPrice.Enabled = False
        BtnBrowse.Enabled = False


    End Sub

    ''' <summary>
    ''' This mirrors EnableFalseTextBox but re-enables the controls, leaving CmbPrice to the
    ''' permission check that follows in BtnEnableFalse.
    ''' </summary>
    Sub EnableTrueTextBox(ByVal root As Control)


        For Each ctrl As Control In root.Controls

            EnableTrueTextBox(ctrl)

            If TypeOf ctrl Is TextBox Then
                TryCast(ctrl, TextBox).Enabled = True
            End If

            If TypeOf ctrl Is ComboBox Then
                TryCast(ctrl, ComboBox).Enabled = True
            End If

        Next
        BtnBrowse.Enabled = True


    End Sub


    ''' <summary>
    ''' DocmentPost returns the posting number for this invoice, or 0 if it is unposted. The title
    ''' bar, LblGaidNo and the browse-posting button all follow that value. Nothing happens while
    ''' the invoice number is empty, and any exception leaves the title as it was.
    ''' </summary>
    Public Sub PostGaid(ByVal UserIDR As String)

        Try
            If TxtInvoiceNo.Text <> "" Then
                Dim InvoiceCheckPost As String

                InvoiceCheckPost = Clsmain.DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, CStr(4))
                If InvoiceCheckPost <> 0 Then
                    Me.Text = Clsmain.GetMsg("IncomingStock") & " | " & Clsmain.GetMsg("PostInvoice") & " : " & InvoiceCheckPost & " | " & Clsmain.GetMsg("UserName") + " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = True

                Else
                    Me.Text = Clsmain.GetMsg("IncomingStock") & " | " & Clsmain.GetMsg("NotPostInvoice") & " | " & Clsmain.GetMsg("UserName") + " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = False
                End If
                LblGaidNo.Text = InvoiceCheckPost
                LblUserNo.Text = UserIDR
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        NEWRECORD()


    End Sub
    ''' <summary>
    ''' The read-only flag on the invoice number is cleared before BtnEnableFalse runs, so that
    ''' method's permission check can still set it back to read-only. The two numbers come from
    ''' MaxRecord2 and MaxRecord8 queries on AllInvoices, and the second is scoped to FrmValue 4
    ''' within the current branch and financial year.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            X = False

            CLEARDATA()
            Tb.Clear()
            TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", CStr(4), "BranchID", BranchID, "FinancialID", FinancialID)
            TxtInvoiceNo.ReadOnly = False

            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            BtnEnableFalse()
            TxtInvoiceNo.Focus()
            ' Index 1 is selected before ApplyTypeOutStock, so that routine starts each new record
            ' from the same type.
            CmbTypeOutStock.SelectedIndex = 1
            ApplyTypeOutStock()
            PostGaid(UserLoginID)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    Private Sub CLEARDATA()
        Dim CTRL As Control
        ' This loop reaches only the form's direct children, not controls inside containers. The
        ' named resets below apply wherever those controls sit.
        For Each CTRL In Me.Controls
            If TypeOf CTRL Is TextBox Or TypeOf CTRL Is ComboBox Then
                CTRL.Text = ""
            End If

        Next
        CmbItemNo.Text = ""
        CmbItemName.Text = ""
        LblQtyUnit.Text = ""
        LblCustomerBalance.Text = 0
        LblID.Text = 0
        LblCountNo.Text = 0
        LbLItemQty.Text = 0
        LblCopyNo.Text = 0
        LblProfit.Text = 0

    End Sub

    ''' <summary>
    ''' The total is the sum of Quantity times Price, and the margin is that total minus the sum of
    ''' CostPrice times Quantity. For example, rows of 2 at 5 (cost 3) and 1 at 10 (cost 8) give a
    ''' total of 20, a cost of 14, a margin of 6 and a quantity of 3.
    ''' </summary>
    Private Sub SUMTotal()
        LblCountNo.Text = DGVINVOICE.Rows.Count
        LblProfit.Text = "0"
        LbLItemQty.Text = "0"
        TxtTotal.Text = "0"
        ' The running sums are kept as plain text in the labels and read back with Val. For this
        ' reason GetDis formatting is applied only after the loop ends.
        For Each rw As DataGridViewRow In DGVINVOICE.Rows
            TxtTotal.Text = Val(rw.Cells("Quantity").Value) * Val(rw.Cells("Price").Value) + Val(TxtTotal.Text)
            LblProfit.Text = Val(rw.Cells("CostPrice").Value) * Val(rw.Cells("Quantity").Value) + Val(LblProfit.Text)
            LbLItemQty.Text = Val(rw.Cells("Quantity").Value) + Val(LbLItemQty.Text)
        Next
        LbLItemQty.Text = Clsmain.GetDis(Math.Round(Val(LbLItemQty.Text), 2))
        LblProfit.Text = Clsmain.GetDis(Math.Round((Val(TxtTotal.Text) - Val(LblProfit.Text)), 2))
        TxtTotal.Text = Math.Round(Val(TxtTotal.Text), 2)
        ' Without permission 337 the margin is masked once it has been calculated.
        If Not ClsPer.HasPermission(ModInventory.PermissionString, 337) Then
            LblProfit.Text = "****"
        End If
        FillGridUnit()
    End Sub

    ''' <summary>
    ''' This sums the NetDetails column rather than Quantity times Price and rounds to 4 places,
    ''' whereas TxtTotal is rounded to 2. For example, net values of 1.23456 and 2 give 3.2346.
    ''' </summary>
    Public Function SUMTotalSave() As Object
        Dim Y As Object = 0

        For Each rw As DataGridViewRow In DGVINVOICE.Rows
            Y = Val(Val(rw.Cells("NetDetails").Value)) + Val(Y)
        Next
        Y = Math.Round(Val(Y), 4)
        SUMTotalSave = Y
    End Function
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    Private Sub BTNSAVEANDUPDATERECORD()
        ' Saving needs Validations to pass and at least one grid row; otherwise a message is shown
        ' and nothing is written.
        If Validations() = True Then
            If DGVINVOICE.Rows.Count > 0 Then
                SaveRecord()
            Else
                MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If
    End Sub

    Private Sub DELETERECORDmESSGE()
        If TxtID.Text <> "" Then
            If MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo,
                MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                ' Users without permission 581 must pass the PIN dialog, and a P of 0 cancels the
                ' delete.
                If Not ClsPer.HasPermission(ModInventory.PermissionString, 581) Then

                    Using Frm As Classes.FrmConfimPasswordPIN = New Classes.FrmConfimPasswordPIN
                        Frm.ShowDialog()
                        If Frm.P = 0 Then
                            Exit Sub
                        End If
                    End Using

                End If
                DeleteRecord()
            End If
        Else
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
        End If


    End Sub
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()

    End Sub

    Private Sub DeleteRecord()
        ' The linked movement ID and its posting count are read before the transaction opens. An
        ' empty ID skips all the movement steps.
        Dim GRTIDM As String = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", ModInventory.BranchID, "FinancialID", ModInventory.FinancialID, "GaneralType", CStr(4)).ToString
        Dim GaidCount As String = Clsmain.GetCountGaid(GRTIDM, ModInventory.BranchID, ModInventory.FinancialID, TxtInvoiceNo.Text, CStr(4))
        Dim i As Integer

        Using cn As New SqlConnection(SqlConstring)
            cn.Open()

            Dim tran As SqlTransaction

            tran = cn.BeginTransaction
            Using cmd As New SqlCommand
                With cmd
                    .Connection = cn
                    .Transaction = tran
                    .CommandType = CommandType.StoredProcedure

                    Try


                        .Parameters.Clear()
                        .CommandText = "Delete_AllInvioces"
                        .Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input

                        ' The invoice is deleted by InvoiceCode from TxtID, not by the invoice
                        ' number. A non-numeric value throws here, and the catch block then rolls
                        ' back.
                        .Parameters(0).Value = CInt(TxtID.Text)
                        i = .ExecuteNonQuery()

                        If GRTIDM <> "" Then


                            ' A count of "0" removes the whole movement. Otherwise only this
                            ' document's detail lines are removed, with type 4, and the movement's
                            ' debit and credit totals are recomputed after the commit.
                            If GaidCount = "0" Then
                                .Parameters.Clear()
                                .CommandText = "Delete_MoveGaid"
                                .Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input

                                .Parameters(0).Value = CInt(GRTIDM)
                                i = .ExecuteNonQuery()
                            Else
                                .Parameters.Clear()
                                .CommandText = "Delete_MoveGaidDetail"
                                .Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@DocNo", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@GT", SqlDbType.Int).Direction = ParameterDirection.Input

                                .Parameters(0).Value = CInt(GRTIDM)
                                .Parameters(1).Value = TxtInvoiceNo.Text
                                .Parameters(2).Value = 4

                                i = .ExecuteNonQuery()
                            End If
                        End If
                        ' Every command shares one transaction, so the invoice and its movement
                        ' rows are removed together or not at all.
                        tran.Commit()
                        If GRTIDM <> "" Then

                            If GaidCount <> "0" Then
                                ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(GRTIDM, BranchID)
                            End If
                        End If

                        ' The deletion is logged with the invoice number, total, row count and
                        ' date. The invoice list is then refilled and the form moves to the last
                        ' record.
                        Clsmain.SaveAllTransferDoc("حذف أمر صرف مخزني", 31, 2, TxtInvoiceNo.Text, BranchID,
                                                   Clsmain.GetDisNo(TxtTotal.Text), "0", DGVINVOICE.Rows.Count, 0,
                                                   DTInvoice.Text, "")
                        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode",
                                                  "BranchID", BranchID, "FrmValue", "4",
                                                  LisNo, "", PermissionString)

                        BTNLASTRECORD()
                        Beep()
                    Catch ex As Exception
                        ' After a commit the transaction's Connection is Nothing, so an error in
                        ' the post-commit steps skips the rollback and only shows the message.
                        If tran.Connection IsNot Nothing Then
                            tran.Rollback()
                        End If
                        MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                    End Try
                End With
            End Using
        End Using
    End Sub
End Class
