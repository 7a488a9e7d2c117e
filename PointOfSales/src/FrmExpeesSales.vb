' Shows every expense account listed in MainAccPurExp, together with any expense rows already
' saved in ExpensesPurchase_Sales for one invoice, and lets the user fill in a counter account,
' date, amount, tax rate, notes and cost center for each row. Load resolves the invoice's internal
' ID, binds the grid and records the starting totals. Shown then puts the form in read-only mode
' and applies permissions. New or Edit (F2/F3) unlocks the grid. Save (F5) validates the rows,
' replaces the stored rows in one transaction, posts the journal entry of type GaneralType, writes
' the audit log and closes the form. Delete (F8) removes the rows and this document's journal
' lines. PerAm (the fixed tax rate), TxtID (the internal invoice key) and TxtInvoiceNo (the
' document number used for journal lookups) are shared by almost every method.
Imports System.ComponentModel
Imports ECRLIB
Imports System.Data.SqlClient
Imports Classes

Public Class FrmExpeesSales
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    Dim ClsPoAcc As New ClsPostingAcc
    ''' <summary>
    ''' The system sales-tax rate as text, filled by GetSetting. Until then it is "0", and while it
    ''' is "0" every nonzero tax rate is rejected, because the only allowed values are 0 and this
    ''' rate.
    ''' </summary>
    Dim PerAm As String = "0"
    ''' <summary>
    ''' Invoice number set by the caller before the form loads; Load copies it into TxtInvoiceNo
    ''' once and does not read it again.
    ''' </summary>
    Public InExp As String = ""
    ''' <summary>
    ''' The invoices whose expenses these are: AllInvoices.FrmValue and ExpensesPurchase_Sales.TypeFrm (9 sales),
    ''' the journal type the expenses post as (19) and the title's message. FrmExpPurchases_Sales sets those of a
    ''' purchase invoice.
    ''' </summary>
    Protected TypeFrm As Integer = 9
    Protected GaneralType As Integer = 19
    Protected TitleMsg As String = "ExpSalesInvoice"

    ' Use ProcessCmdKey to handle shortcut keys
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean
        ' &H100 and &H104 are WM_KEYDOWN and WM_SYSKEYDOWN, so only key presses are handled. Each
        ' listed key returns True even when its button is disabled, so the grid never receives
        ' F2–F8 or Escape.
        If msg.Msg = &H100 Or msg.Msg = &H104 Then
            Select Case keyData
                ' F2 and F3 both enter edit mode through BtnEnableFalse, the same as BtnNew and
                ' BtnEdit.
                Case Keys.F2
                    If BtnNew.Enabled = True Then
                        BtnEnableFalse()
                    End If
                    Return True

                Case Keys.F3
                    If BtnEdit.Enabled = True Then
                        BtnEnableFalse()
                    End If
                    Return True

                Case Keys.F5
                    If BtnSave.Enabled = True Then
                        BTNSAVEANDUPDATERECORD()
                    End If
                    Return True

                Case Keys.F6
                    If BtnUndo.Enabled = True Then
                        BTNENABLEDTRUE()
                    End If
                    Return True

                Case Keys.F8
                    If BtnDelete.Enabled = True Then
                        DELETERECORDmESSGE()
                    End If
                    Return True
                ' Closing still passes through FormClosing, which can cancel it while in edit
                ' mode.
                Case Keys.Escape
                    Me.Close() ' Close the form when Escape is pressed
                    Return True


            End Select
        End If

        ' Keys not listed above keep their normal behaviour.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub FrmExpeesSales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ar-Sa fills the account combo column with AccName and en-Us with AccNameEng; any other
        ' language leaves it unfilled.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX6("TreeAccount", "AccName", "AccID", "MainOrSub", "1", AccNameTo)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX6("TreeAccount", "AccNameEng", "AccID", "MainOrSub", "1", AccNameTo)

        End If
        Clsmain.FillCostCenter(CmbCostCenter, BranchID)
        GetSetting()
        TxtInvoiceNo.Text = InExp
        ' TxtID becomes the InvoiceCode of the AllInvoices row with this number, branch, financial
        ' year and TypeFrm. It is the key stored as ExpensesPurchase_Sales.InvoiceID, while
        ' TxtInvoiceNo is what the journal is keyed on (DocNo).
        TxtID.Text = Clsmain.GetEnter10("AllInvoices", "InvoiceCode", "BranchID", BranchID, "FinancialID", FinancialID, "FrmValue", TypeFrm, "InvoiceID", TxtInvoiceNo.Text)
        LoadDisplayMainAccountExpress()
        PostGaid(UserLoginID)
        ' These baselines go to SaveRecord's audit log. A zero AmountBefer makes the save be
        ' logged as a first add rather than as a change.
        AmountBefer = TxtTotals.Text
        RecordBefer = DGVINVOICE.Rows.Count

    End Sub
    Private Sub FrmExpeesSales_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Asks only in edit mode. SaveRecord disables BtnSave before it calls Close, so a
            ' successful save closes without this prompt.
            If BtnSave.Enabled = True Then
                If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads the first SettingSystem row. Any error is swallowed, which leaves the earlier values
    ''' in place (PerAm stays "0"). CalnderID chooses the DateHi conversion in SaveRecord;
    ''' SelectCostCenterID of "True" makes a cost center required in Validations.
    ''' </summary>
    Public Sub GetSetting()
        Try
            Using Connection As New SqlClient.SqlConnection(SqlConstring)
                Connection.Open()
                Using cmd As New SqlClient.SqlCommand("SELECT * FROM  SettingSystem", Connection)
                    Using rd As SqlClient.SqlDataReader = cmd.ExecuteReader
                        If rd.Read Then
                            CalnderID = Val(rd("TypeCalendarNo"))
                            PerAm = Val(rd("PerSalesTax"))
                            SelectCostCenterID = rd("ChCostCenter")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Puts into the title whether this document already has a journal entry of type GaneralType,
    ''' with its MoveID and the user's name. An empty invoice number leaves the title unchanged.
    ''' </summary>
    Sub PostGaid(UserIDR As String)
        Try
            Dim ClsPermissions As New ClsPermissions()
            If TxtInvoiceNo.Text <> "" Then
                ' The journal type (GaneralType) must stay the same here, in SaveRecord and in DeleteRecord, or
                ' posting lookups miss this form's entries.
                Dim MoveID As String = Clsmain.DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, GaneralType)
                If MoveID <> 0 Then
                    Me.Text = Clsmain.GetMsg(TitleMsg) + " | " + Clsmain.GetMsg("PostInvoice") + " : " + MoveID + " | " + Clsmain.GetMsg("UserName") + " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    ' A posted document stays read-only unless the user holds permission 342.
                    ' BtnEnableFalse and SetThisFormPermissions call this method after enabling
                    ' BtnSave or BtnDelete, so this lock is applied last and wins.
                    If Not ClsPermissions.HasPermission(PermissionString, 342) Then
                        BtnSave.Enabled = False
                        BtnDelete.Enabled = False
                    End If
                Else
                    Me.Text = Clsmain.GetMsg(TitleMsg) + " | " + Clsmain.GetMsg("NotPostInvoice") + " | " + Clsmain.GetMsg("UserName") + " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Builds one grid row per MainAccPurExp account; AccID is the expense account. Each other
    ''' column is a scalar subquery against ExpensesPurchase_Sales for this branch, year and
    ''' invoice, so an account with no saved row gets null text columns and 0 for Amount, PerTaxExp
    ''' and TaxAmountExp.
    ''' </summary>
    Private Sub LoadDisplayMainAccountExpress()
        Try
            Dim AccNamLo As String = ""
            If currentLanguage = "ar-Sa" Then
                AccNamLo = " AccName"

            ElseIf currentLanguage = "en-Us" Then
                AccNamLo = " AccNameEng"
            End If
            Dim ds As New DataSet

            ' Every subquery is scalar, so the table is expected to hold at most one row per
            ' expense account for an invoice. SaveRecord's delete-then-insert of one row per grid
            ' row keeps it that way.
            Dim sql As String = "SELECT AccPurchasesID as AccID,(Select " + AccNamLo + " from TreeAccount where  TreeAccount.AccID=MainAccPurExp.AccPurchasesID) as AccName,(Select AccID from ExpensesPurchase_Sales where  AccIDExp=MainAccPurExp.AccPurchasesID and BranchID=@BranchID and FinancialID=@FinancialID and InvoiceID =@InvoiceID) as AccTo,(Select DateGr from ExpensesPurchase_Sales where  AccIDExp=MainAccPurExp.AccPurchasesID and BranchID=@BranchID and FinancialID=@FinancialID and InvoiceID =@InvoiceID) as DateGr,isnull((Select Amount from ExpensesPurchase_Sales where  AccIDExp=MainAccPurExp.AccPurchasesID and BranchID=@BranchID and FinancialID=@FinancialID and InvoiceID =@InvoiceID),0) as Amount,isnull((Select PerTaxExp from ExpensesPurchase_Sales where  AccIDExp=MainAccPurExp.AccPurchasesID and BranchID=@BranchID and FinancialID=@FinancialID and InvoiceID =@InvoiceID),0) as PerTaxExp,isnull((Select TaxAmountExp from ExpensesPurchase_Sales where  AccIDExp=MainAccPurExp.AccPurchasesID and BranchID=@BranchID and FinancialID=@FinancialID and InvoiceID =@InvoiceID),0) as TaxAmountExp,(Select Notes from ExpensesPurchase_Sales where  AccIDExp=MainAccPurExp.AccPurchasesID and BranchID=@BranchID and FinancialID=@FinancialID and InvoiceID =@InvoiceID) as Notes,(Select TaxNo from ExpensesPurchase_Sales where  AccIDExp=MainAccPurExp.AccPurchasesID and BranchID=@BranchID and FinancialID=@FinancialID and InvoiceID =@InvoiceID) as TaxNo,(Select CostCenterID from ExpensesPurchase_Sales where  AccIDExp=MainAccPurExp.AccPurchasesID and BranchID=@BranchID and FinancialID=@FinancialID and InvoiceID =@InvoiceID) as CostCenterID  FROM MainAccPurExp"
            Using Connection As New SqlConnection(SqlConstring)
                Connection.Open()
                Using DAPurchases = New SqlDataAdapter(sql, Connection)
                    DAPurchases.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                    DAPurchases.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
                    ' TxtID is sent as an int. An empty or non-numeric value makes Fill throw,
                    ' which the Catch swallows, leaving the grid as it was.
                    DAPurchases.SelectCommand.Parameters.Add("@InvoiceID", SqlDbType.Int).Value = TxtID.Text
                    ds.Clear()
                    DAPurchases.Fill(ds, "MainAccPurExp")
                    DGVINVOICE.DataSource = ds.Tables("MainAccPurExp")
                    ' The totals as loaded: Load keeps them as the baseline and the Edit button shows for them.
                    SUMTotal()
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The two combo columns are not part of the query. This copies the stored account ID and cost
    ''' center ID into them so they display names; Shown calls it after the grid is bound.
    ''' </summary>
    Private Sub FillData()
        Try
            For Each R As DataGridViewRow In DGVINVOICE.Rows
                R.Cells("AccNameTo").Value = R.Cells("AccTo").Value
                R.Cells("CmbCostCenter").Value = R.Cells("CostCenterID").Value
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            SaveRecord()
        End If
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Returns False at the first problem found, after showing a message. Only rows that are not
    ''' the new row and have Amount &gt; 0 are checked, which matches the rows SaveRecord inserts;
    ''' rows with zero or negative amounts are ignored.
    ''' </summary>
    Function Validations() As Boolean
        Validations = True
        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            Validations = False
            Exit Function
        End If
        For Each R As DataGridViewRow In DGVINVOICE.Rows
            If (R.IsNewRow = False) Then
                If Val(R.Cells("Amount").Value.ToString) > 0 Then

                    If R.Cells("AccNameTo").Value.ToString = "" Then
                        MessageBox.Show(Clsmain.GetMsg("TxtAccountNameN"), Clsmain.GetMsg("HeaderRepN"))
                        Validations = False
                        Exit Function
                    End If
                    Dim TaxNew As Double = Math.Round(Val(R.Cells("PerTaxExp").Value.ToString), 2)
                    Dim Taxfix As Double = Math.Round(Val(PerAm), 2)
                    ' The rate must be 0 or the system rate after rounding to 2 places. With PerAm
                    ' "15", the rates 15 and 0 pass and 5 fails.
                    If TaxNew <> 0 And TaxNew <> Taxfix Then
                        MessageBox.Show(Clsmain.GetMsg("TheTaxRateMustBe") + " " + Val(PerAm).ToString, Clsmain.GetMsg("HeaderRepN"))
                        Validations = False
                        Exit Function
                    End If


                    ' The dates are compared as text. That ordering matches calendar order only
                    ' when both sides use the zero-padded year-first yyyy/MM/dd form that this
                    ' form writes.
                    If (R.Cells("DateGr").Value.ToString > Clsmain.GetEnter4("FinancialYear", "EndingFYGr", "FinancialID", FinancialID)) Or (R.Cells("DateGr").Value.ToString < Clsmain.GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID)) Then
                        MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN"))
                        Validations = False
                        Exit Function
                    End If
                    ' SelectCostCenterID holds the boolean setting as text, so a cost center is
                    ' required only when it reads "True".
                    If SelectCostCenterID = "True" And R.Cells("CmbCostCenter").Value.ToString = "" Then
                        MessageBox.Show(Clsmain.GetMsg("SelectCostCenter"), Clsmain.GetMsg("HeaderRepN"))
                        Validations = False
                        Exit Function
                    End If
                End If
            End If
        Next
    End Function
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNENABLEDTRUE()
    End Sub
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            ' The search buttons in the grid work only in edit mode.
            If BtnSave.Enabled = True Then

                If e.ColumnIndex = DGVINVOICE.Columns("BtnAddAcc").Index.ToString Then
                    ' Mode "2" picks an account. The returned NOR fills both AccTo and the visible
                    ' combo. The date defaults to today and the rate to the system rate, so a row
                    ' picked here already passes Validations apart from its amount.
                    Dim FrmSearchData = New BasicData.FrmSearchData
                    FrmSearchData.Frm = "2"
                    FrmSearchData.ShowDialog()
                    DGVINVOICE.CurrentRow.Cells("AccTo").Value = FrmSearchData.NOR
                    DGVINVOICE.CurrentRow.Cells("AccNameTo").Value = FrmSearchData.NOR
                    DGVINVOICE.CurrentRow.Cells("DateGr").Value = Format(Now(), "yyyy/MM/dd")
                    DGVINVOICE.CurrentRow.Cells("PerTaxExp").Value = Val(PerAm)

                    ' A cost center ID other than "0" in CostCenterPosID is forced onto the row;
                    ' BtnEnableFalse also locks the cost center column in that case.
                    If CostCenterPosID <> "0" Then
                        DGVINVOICE.CurrentRow.Cells("CostCenterID").Value = CostCenterPosID
                        DGVINVOICE.CurrentRow.Cells("CmbCostCenter").Value = DGVINVOICE.CurrentRow.Cells("CostCenterID").Value
                    End If
                    ' The Tab presses move focus off the button cell, onto the next editable cell.
                    SendKeys.Send("{Tab}")
                    SendKeys.Send("{Tab}")

                ElseIf e.ColumnIndex = DGVINVOICE.Columns("BtnAddCoC").Index.ToString Then
                    Dim FrmSearchData = New BasicData.FrmSearchData
                    ' Mode "1" picks a cost center; the ID goes to the hidden CostCenterID column
                    ' and the combo then shows its name.
                    FrmSearchData.Frm = "1"
                    FrmSearchData.ShowDialog()
                    DGVINVOICE.CurrentRow.Cells("CostCenterID").Value = FrmSearchData.NOR
                    DGVINVOICE.CurrentRow.Cells("CmbCostCenter").Value = DGVINVOICE.CurrentRow.Cells("CostCenterID").Value
                    SendKeys.Send("{Tab}")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICE_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellValueChanged
        Try
            If DGVINVOICE IsNot Nothing AndAlso DGVINVOICE.CurrentRow IsNot Nothing Then
                ' Any account change re-syncs every row, not just the edited one: AccTo takes the
                ' combo value, the cost center is forced where one is configured, and an empty
                ' date is set to today. DBNull.ToString returns "", so the date check also covers
                ' rows loaded with no saved date.
                If e.ColumnIndex = DGVINVOICE.Columns("AccNameTo").Index.ToString Then
                    For Each R As DataGridViewRow In DGVINVOICE.Rows
                        If (R.IsNewRow = False) Then
                            If IsDBNull(R.Cells("AccNameTo").Value) Or R.Cells("AccNameTo").Value Is Nothing Then
                            Else
                                If R.Cells("AccNameTo").Value.ToString <> "" Then
                                    R.Cells("AccTo").Value = R.Cells("AccNameTo").Value
                                    If CostCenterPosID <> "0" Then
                                        R.Cells("CostCenterID").Value = CostCenterPosID
                                        R.Cells("CmbCostCenter").Value = R.Cells("CostCenterID").Value
                                    End If
                                    If R.Cells("DateGr").Value.ToString = "" Then
                                        R.Cells("DateGr").Value = Format(Now(), "yyyy/MM/dd")

                                    End If
                                End If
                            End If
                        End If
                    Next

                ElseIf e.ColumnIndex = DGVINVOICE.Columns("CmbCostCenter").Index.ToString Then
                    For Each R As DataGridViewRow In DGVINVOICE.Rows
                        If (R.IsNewRow = False) Then
                            If IsDBNull(R.Cells("CmbCostCenter").Value) Or R.Cells("CmbCostCenter").Value Is Nothing Then
                            Else
                                If R.Cells("CmbCostCenter").Value.ToString <> "" Then
                                    R.Cells("CostCenterID").Value = R.Cells("CmbCostCenter").Value
                                    ' Mono raises CellValueChanged even for the same value, so only a change is written back.
                                    If Not Equals(R.Cells("CmbCostCenter").Value, R.Cells("CostCenterID").Value) Then R.Cells("CmbCostCenter").Value = R.Cells("CostCenterID").Value
                                End If
                            End If
                        End If
                    Next

                ElseIf e.ColumnIndex = DGVINVOICE.Columns("Amount").Index.ToString Or e.ColumnIndex = DGVINVOICE.Columns("PerTaxExp").Index.ToString Then
                    ' Writing Amount inside this handler raises the event again. The inequality
                    ' guard stops the loop: 10.456 is written as 10.46, and the second pass finds
                    ' the value already rounded. The tax number comes from the expense account in
                    ' the AccID column.
                    If Val(DGVINVOICE.CurrentRow.Cells("Amount").Value) > 0 Then
                        If Val(DGVINVOICE.CurrentRow.Cells("Amount").Value) <> Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Amount").Value), 2) Then DGVINVOICE.CurrentRow.Cells("Amount").Value = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Amount").Value), 2)
                        DGVINVOICE.CurrentRow.Cells("TaxNo").Value = Clsmain.GetEnter4("TreeAccount", "TaxNo", "AccID", DGVINVOICE.CurrentRow.Cells("AccID").Value)
                    End If
                    ' Negative rates become 0. Any other nonzero rate that differs from PerAm is
                    ' then reset to PerAm, after a message.
                    If Val(DGVINVOICE.CurrentRow.Cells("PerTaxExp").Value) < 0 Then
                        DGVINVOICE.CurrentRow.Cells("PerTaxExp").Value = 0
                    End If
                    Dim TaxNew As Double = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("PerTaxExp").Value), 2)
                    Dim Taxfix As Double = Math.Round(Val(PerAm), 2)
                    If TaxNew <> 0 And TaxNew <> Taxfix Then
                        MessageBox.Show(Clsmain.GetMsg("TheTaxRateMustBe") + " " + Val(PerAm).ToString, Clsmain.GetMsg("HeaderRepN"))
                        DGVINVOICE.CurrentRow.Cells("PerTaxExp").Value = Taxfix
                    End If
                    ' Tax amount equals amount × rate ÷ 100, rounded to 2 places; for example 200
                    ' at 15 gives 30.00.
                    DGVINVOICE.CurrentRow.Cells("TaxAmountExp").Value = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Amount").Value) * Val(DGVINVOICE.CurrentRow.Cells("PerTaxExp").Value) * 0.01, 2)
                End If
            End If
        Catch ex As Exception
        End Try
        ' SUMTotal sits outside the Try, so the total is refreshed even when the handler above
        ' threw.
        SUMTotal()
    End Sub
    ''' <summary>
    ''' Renumbers the S column 1..n over all rows except the new row each time rows are added.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim LNO As Integer = 1
            For Each R As DataGridViewRow In DGVINVOICE.Rows
                If (R.IsNewRow = False) Then
                    R.Cells("S").Value = LNO
                    LNO = LNO + 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' In one transaction, removes every saved row for this InvoiceID and TypeFrm, then inserts one
    ''' row per grid row that has Amount &gt; 0 and a counter account. The grid therefore fully
    ''' replaces the stored set. Posting, logging and closing follow only after the commit.
    ''' </summary>
    Sub SaveRecord()
        Using ConnectionSale As New SqlConnection(SqlConstring)
            ConnectionSale.Open()
            Dim TransactionSale As SqlTransaction
            TransactionSale = ConnectionSale.BeginTransaction()
            Using cmdsale As New SqlCommand

                Dim rowaffectedsale As Integer
                With cmdsale
                    .Connection = ConnectionSale
                    .Transaction = TransactionSale
                    .CommandType = CommandType.Text
                    Try
                        .CommandText = "Delete From ExpensesPurchase_Sales where TypeFrm=@TypeFrm and InvoiceID=@InvoiceID"
                        .Parameters.Add("@InvoiceID", SqlDbType.Int).Value = TxtID.Text
                        .Parameters.AddWithValue("@TypeFrm", TypeFrm)
                        rowaffectedsale = .ExecuteNonQuery()
                        .Parameters.Clear()
                        .CommandText = "Insert Into ExpensesPurchase_Sales ([AccIDExp],[Amount],[InvoiceID],[BranchID],[UserID],[TypeExp],[TypeFrm],[AccID],[Notes],[FinancialID],[DateGr],[DateHi],[PerTaxExp],[TaxAmountExp],[TaxNo],[CostCenterID]) Values (@AccIDExp,@Amount,@InvoiceID,@BranchID,@UserID,@TypeExp,@TypeFrm,@AccID,@Notes,@FinancialID,@DateGr,@DateHi,@PerTaxExp,@TaxAmountExp,@TaxNo,@CostCenterID)"
                        ' The parameters are added once, in this order, and the loop sets them by
                        ' index 0–15, so this order and those indexes must stay in step.
                        .Parameters.Add("@AccIDExp", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters.Add("@Amount", SqlDbType.Float).Direction = ParameterDirection.Input
                        .Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters.Add("@TypeExp", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters.Add("@TypeFrm", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters.Add("@Notes", SqlDbType.NText).Direction = ParameterDirection.Input
                        .Parameters.Add("@FinancialID", SqlDbType.Money).Direction = ParameterDirection.Input
                        .Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters.Add("@PerTaxExp", SqlDbType.Float).Direction = ParameterDirection.Input
                        .Parameters.Add("@TaxAmountExp", SqlDbType.Float).Direction = ParameterDirection.Input
                        .Parameters.Add("@TaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input

                        For Each R As DataGridViewRow In DGVINVOICE.Rows
                            If (R.IsNewRow = False) Then
                                If Val(R.Cells("Amount").Value.ToString) > 0 Then
                                    If R.Cells("AccTo").Value.ToString <> "" Then
                                        ' @AccIDExp gets the grid's AccID (the expense account)
                                        ' and @AccID gets AccTo (the counter account).
                                        ' LoadDisplayMainAccountExpress reads these two columns
                                        ' back the same way round.
                                        .Parameters(0).Value = R.Cells("AccID").Value.ToString
                                        .Parameters(1).Value = Val(R.Cells("Amount").Value.ToString)
                                        .Parameters(2).Value = TxtID.Text
                                        .Parameters(3).Value = BranchID
                                        .Parameters(4).Value = UserLoginID
                                        .Parameters(5).Value = 0
                                        .Parameters(6).Value = TypeFrm
                                        .Parameters(7).Value = R.Cells("AccTo").Value.ToString
                                        .Parameters(8).Value = R.Cells("Notes").Value.ToString
                                        .Parameters(9).Value = FinancialID
                                        .Parameters(10).Value = R.Cells("DateGr").Value.ToString
                                        ' DateHi is derived from DateGr. CalnderID 0 uses
                                        ' ConvertDateCalendarH and any other value uses
                                        ' ConvertDateCalendarG.
                                        If CalnderID = 0 Then
                                            .Parameters(11).Value = Clsmain.ConvertDateCalendarH(.Parameters(10).Value)
                                        Else
                                            .Parameters(11).Value = Clsmain.ConvertDateCalendarG(.Parameters(10).Value)
                                        End If
                                        .Parameters(12).Value = Val(R.Cells("PerTaxExp").Value.ToString)
                                        .Parameters(13).Value = Val(R.Cells("TaxAmountExp").Value.ToString)
                                        .Parameters(14).Value = R.Cells("TaxNo").Value.ToString
                                        .Parameters(15).Value = Val(R.Cells("CostCenterID").Value.ToString)
                                        rowaffectedsale = .ExecuteNonQuery()
                                    End If
                                End If
                            End If
                        Next

                        TransactionSale.Commit()
                        ' rowaffectedsale holds the result of the last statement run. If no row
                        ' qualified, that is the delete's count, so a save that only cleared
                        ' existing rows still posts, logs and closes. If nothing was deleted or
                        ' inserted, the form stays open in edit mode with no message.
                        If rowaffectedsale > 0 Then
                            ' Posts when auto-posting is on for type GaneralType, or when an entry for this
                            ' document already exists and must be updated.
                            If Clsmain.GetPostDoc(GaneralType) Then
                                ClsPoAcc.ValdationPostDoc(GaneralType, TxtID.Text, Clsmain.GetDisNo(TxtTotals.Text), BranchID)
                            Else
                                If (Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", GaneralType)).ToString <> "" Then
                                    ClsPoAcc.ValdationPostDoc(GaneralType, TxtID.Text, Clsmain.GetDisNo(TxtTotals.Text), BranchID)
                                End If
                            End If
                            ' A baseline of zero is logged as a plain add. Otherwise the log
                            ' records the before and after totals and row counts taken at Load.
                            If Val(Clsmain.GetDisNo(AmountBefer)) = 0 Then
                                Clsmain.SaveAllTransfer("إضافة مصروفات المبيعات", 51, 0, TxtInvoiceNo.Text, BranchID)
                            Else
                                Clsmain.SaveAllTransferDoc("إضافة مصروفات المبيعات", 51, 0, TxtInvoiceNo.Text, BranchID, Clsmain.GetDisNo(AmountBefer), Clsmain.GetDisNo(TxtTotals.Text), RecordBefer, DGVINVOICE.Rows.Count, "", "")
                            End If
                            Beep()
                            ' BtnSave is disabled first so that FormClosing does not ask for
                            ' confirmation.
                            BtnSave.Enabled = False
                            Me.Close()
                        End If
                    Catch ex As Exception
                        ' After Commit, SqlTransaction.Connection is Nothing, so an error from
                        ' posting or logging shows its message without attempting a rollback.
                        If TransactionSale.Connection IsNot Nothing Then
                            TransactionSale.Rollback()
                        End If
                        MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                    End Try
                End With
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Adds Amount + TaxAmountExp over all rows; the new row adds 0 because Val of Nothing is 0.
    ''' Rows of 100+15 and 200+30 give 345. The result is formatted with GetDis, and SaveRecord and
    ''' DeleteRecord read it back through GetDisNo.
    ''' </summary>
    Private Sub SUMTotal()
        TxtTotals.Text = "0"
        For Each R As DataGridViewRow In DGVINVOICE.Rows
            TxtTotals.Text = Val(R.Cells("Amount").Value) + Val(R.Cells("TaxAmountExp").Value) + Val(TxtTotals.Text)
        Next
        TxtTotals.Text = Clsmain.GetDis(Math.Round(Val(TxtTotals.Text), 2))
    End Sub
    ''' <summary>
    ''' With a handler attached, the grid does not show its default dialog for bad cell values such
    ''' as an unknown combo ID.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick


    End Sub
    ''' <summary>
    ''' Needs a loaded invoice ID and a Yes. Without permission 581, the PIN dialog must return a
    ''' nonzero P before DeleteRecord runs.
    ''' </summary>
    Private Sub DELETERECORDmESSGE()
        If TxtID.Text <> "" Then
            If MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                If ClsPer.HasPermission(PermissionString, 581) = False Then
                    Dim f = New FrmConfimPasswordPIN
                    f.ShowDialog()
                    If f.P = 0 Then
                        Exit Sub
                    End If
                End If
                DeleteRecord()
            Else
                Exit Sub
            End If
        Else
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub
    ''' <summary>
    ''' MoveID and the line count are read before the transaction starts. If GetCountGaid returns
    ''' "0", the whole journal entry is removed with Delete_MoveGaid. Otherwise only this document's
    ''' lines are removed with Delete_MoveGaidDetail, and the remaining entry's debit and credit are
    ''' updated after the commit.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim MoveID As String = (Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtInvoiceNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", GaneralType)).ToString
        Dim countgid As String = Clsmain.GetCountGaid(MoveID, BranchID, FinancialID, TxtInvoiceNo.Text, GaneralType)
        Dim rowaffected As Integer
        Using Connection As New SqlClient.SqlConnection(SqlConstring)
            Connection.Open()
            Dim Transaction As SqlTransaction
            Transaction = Connection.BeginTransaction()
            Using cmd As New SqlClient.SqlCommand
                With cmd
                    .Connection = Connection
                    .Transaction = Transaction

                    Try
                        'يتم حذف بيانات الفاتورة 
                        .CommandType = CommandType.Text
                        .Parameters.Clear()
                        .CommandText = "Delete from ExpensesPurchase_Sales where BranchID=@BranchID  and FinancialID=@FinancialID and InvoiceID=@InvoiceCode  and TypeFrm=@TypeFrm"
                        .Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' CInt throws on a non-numeric ID; inside the Try, this rolls back without
                        ' a message.
                        .Parameters(0).Value = CInt(TxtID.Text)
                        .Parameters.AddWithValue("@BranchID", BranchID)
                        .Parameters.AddWithValue("@FinancialID", FinancialID)
                        .Parameters.AddWithValue("@TypeFrm", TypeFrm)
                        rowaffected = .ExecuteNonQuery()
                        'يتم حذف قيود اليومية 
                        If MoveID <> "" Then
                            If countgid = "0" Then
                                .CommandType = CommandType.StoredProcedure
                                .Parameters.Clear()
                                .CommandText = "Delete_MoveGaid"
                                .Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters(0).Value = CInt(MoveID)
                                rowaffected = .ExecuteNonQuery()
                            Else
                                .CommandType = CommandType.StoredProcedure
                                .Parameters.Clear()
                                .CommandText = "Delete_MoveGaidDetail"
                                .Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@DocNo", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters.Add("@GT", SqlDbType.Int).Direction = ParameterDirection.Input
                                .Parameters(0).Value = CInt(MoveID)
                                .Parameters(1).Value = TxtInvoiceNo.Text
                                .Parameters(2).Value = GaneralType
                                rowaffected = .ExecuteNonQuery
                            End If
                        End If
                        Transaction.Commit()
                        If MoveID <> "" Then
                            If countgid <> "0" Then
                                ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(MoveID, BranchID)
                            End If
                        End If
                        ' The log uses TxtTotals before the reload below recomputes it from the
                        ' now-empty expense rows.
                        Clsmain.SaveAllTransferDoc("حذف مصروفات المبيعات", 51, 2, TxtInvoiceNo.Text, BranchID, Clsmain.GetDisNo(TxtTotals.Text), 0, DGVINVOICE.Rows.Count, 0, "", "")
                        Beep()
                        LoadDisplayMainAccountExpress()
                    Catch ex As Exception
                        If Transaction.Connection IsNot Nothing Then
                            Transaction.Rollback()
                        End If
                    End Try
                End With
            End Using
        End Using
    End Sub
    Private Sub FrmExpeesSales_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' BTNENABLEDTRUE runs before PermissionString is read, so SetThisFormPermissions is called
        ' again below with the loaded value. The 342 check in PostGaid runs during Load, before
        ' this read, and again from SetThisFormPermissions.
        BTNENABLEDTRUE()
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()
        TxtInvoiceNo.Focus()
        FillData()
    End Sub
    ''' <summary>
    ''' View mode: the grid's editable columns are locked and Save and Undo are disabled. Edit is
    ''' shown when there is a nonzero total and New otherwise. SetThisFormPermissions then decides
    ''' which of New, Edit and Delete stay enabled.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        If Val(TxtTotals.Text) > 0 Then
            BtnEdit.Visible = True
            BtnNew.Visible = False
        Else
            BtnEdit.Visible = False
            BtnNew.Visible = True
        End If
        BtnSave.Enabled = False
        BtnUndo.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnDelete.Enabled = True
        DGVINVOICE.Columns("AccNameTo").ReadOnly = True
        DGVINVOICE.Columns("DateGr").ReadOnly = True
        DGVINVOICE.Columns("Amount").ReadOnly = True
        DGVINVOICE.Columns("PerTaxExp").ReadOnly = True
        DGVINVOICE.Columns("TaxNo").ReadOnly = True
        DGVINVOICE.Columns("Notes").ReadOnly = True
        DGVINVOICE.Columns("CmbCostCenter").ReadOnly = True
        SetThisFormPermissions()
    End Sub
    ''' <summary>
    ''' Edit mode mirrors BTNENABLEDTRUE. When a cost center ID other than "0" is configured in
    ''' CostCenterPosID, the cost center column stays locked and its search button is hidden,
    ''' leaving the forced value. PostGaid last re-applies the posted-document lock.
    ''' </summary>
    Private Sub BtnEnableFalse()
        If Val(TxtTotals.Text) > 0 Then
            BtnEdit.Visible = True
            BtnNew.Visible = False
        Else
            BtnEdit.Visible = False
            BtnNew.Visible = True
        End If
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnDelete.Enabled = False
        DGVINVOICE.Columns("AccNameTo").ReadOnly = False
        DGVINVOICE.Columns("DateGr").ReadOnly = False
        DGVINVOICE.Columns("Amount").ReadOnly = False
        DGVINVOICE.Columns("PerTaxExp").ReadOnly = False
        DGVINVOICE.Columns("TaxNo").ReadOnly = False
        DGVINVOICE.Columns("Notes").ReadOnly = False
        DGVINVOICE.Columns("CmbCostCenter").ReadOnly = False
        If CostCenterPosID <> "0" Then
            DGVINVOICE.Columns("CmbCostCenter").ReadOnly = True
            DGVINVOICE.Columns("BtnAddCoC").Visible = False
        End If
        PostGaid(UserLoginID)
    End Sub
    ''' <summary>
    ''' Permission 304 enables New, 872 Edit and 305 Delete; BtnSave is left as it is. PostGaid then
    ''' runs last so that its 342 lock on posted documents overrides these.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        Dim clsPermissions As New ClsPermissions()
        ' Enable/Disable buttons based on permissions
        BtnNew.Enabled = clsPermissions.HasPermission(PermissionString, 304)
        BtnEdit.Enabled = clsPermissions.HasPermission(PermissionString, 872)
        BtnDelete.Enabled = clsPermissions.HasPermission(PermissionString, 305)
        PostGaid(UserLoginID)
    End Sub
    ''' <summary>
    ''' New and Edit do the same thing, because the grid always lists every expense account; only
    ''' which of the two buttons is visible depends on the total.
    ''' </summary>
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        BtnEnableFalse()
    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BtnEnableFalse()
    End Sub
End Class
