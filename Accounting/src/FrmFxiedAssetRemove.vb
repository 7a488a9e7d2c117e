' Drives a form that records, reverses and posts the removal (disposal) of a single fixed asset.
' On load it reads calendar and financial-year settings. On first show it fills the asset's price,
' opening and period depreciation, and saved removal data. The text boxes then derive book value
' and profit from those figures. Saving updates the asset and its depreciation detail rows in one
' transaction, logs the action and may post a journal document of type 22. Deleting clears the
' removal fields and reloads the asset. Once a document is posted, PostGaid and PostDone lock the
' inputs.
Imports System.Data.SqlClient
Imports Classes
Public Class FrmFxiedAssetRemove
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    Dim ClsPoAcc As New ClsPostingAcc
    ''' <summary>
    ''' BeginYear holds the financial year's start date as text; GetSetting fills it and ShowAsstes
    ''' uses it as the lower bound of the period depreciation query.
    ''' </summary>
    Dim adjuR As String = ""
    Dim BeginYear As String = ""
    Private Sub FrmFxiedAssetRemove_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' Arabic is the designed layout, so only the English setting mirrors the controls. GetSetting
    ''' runs here, before the Shown event, so BeginYear and CalnderID are already set when
    ''' ShowAsstes and UPDATERECORD read them.
    ''' </summary>
    Private Sub FrmFxiedAssetRemove_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblBrCode.Text = BranchCodeNo
        If currentLanguage = "ar-Sa" Then
        ElseIf currentLanguage = "en-Us" Then
            flipflop()
        End If
        GetSetting()
        ArchiveFiles()
    End Sub
    ''' <summary>
    ''' Any database error is swallowed, which leaves CalnderID unchanged and BeginYear as an empty
    ''' string.
    ''' </summary>
    Sub GetSetting()
        Try
            Using MainConnection As New SqlConnection(SqlConstring)
                MainConnection.Open()
                ' Check CalendarID
                Using cmd As New SqlCommand("SELECT TypeCalendarNo FROM SettingSystem", MainConnection)
                    Using reader As SqlDataReader = cmd.ExecuteReader()
                        If reader.Read() Then
                            CalnderID = Val(reader("TypeCalendarNo"))
                        End If
                    End Using
                End Using

                ' Check BeginYear
                Using cmd As New SqlCommand("SELECT BeginingFYGr FROM FinancialYear WHERE FinancialID=@FinancialID", MainConnection)
                    cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                    Using reader As SqlDataReader = cmd.ExecuteReader()
                        If reader.Read() Then
                            BeginYear = reader("BeginingFYGr").ToString
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors each child of every top-level GroupBox horizontally: new left = group width − (left
    ''' + width). For a 300-wide group, a child at left 20 with width 100 moves to 180. Controls
    ''' outside GroupBoxes and deeper nesting keep their positions.
    ''' </summary>
    Sub flipflop()
        Dim cont As Control
        Dim chil As Control
        For Each cont In Me.Controls
            If TypeOf cont Is GroupBox Then

                For Each chil In cont.Controls
                    With chil
                        .Location = New Point(Val(cont.Width - (chil.Left + chil.Width)), chil.Top)
                    End With
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' With an archived financial year (FYear), the form opens read-only for saving and deleting;
    ''' ShowAsstes later keeps delete disabled in the same case.
    ''' </summary>
    Sub ArchiveFiles()
        If FYear = True Then
            BtnSave.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Empties TextBox and ComboBox values on the form and one level down inside containers; deeper
    ''' nesting is not reached.
    ''' </summary>
    Private Sub CLEARDATA()
        Dim ctrlText As Control
        Dim sbt As Control
        Dim childsbt As Control
        For Each ctrlText In Me.Controls
            With ctrlText
                sbt = ctrlText
                If TypeOf sbt Is TextBox Or TypeOf sbt Is ComboBox Then
                    sbt.Text = ""
                End If
                For Each childsbt In sbt.Controls
                    With childsbt
                        If TypeOf childsbt Is TextBox Or TypeOf childsbt Is ComboBox Then
                            childsbt.Text = ""
                        End If
                    End With
                Next
            End With
        Next
    End Sub
    ''' <summary>
    ''' Depth-first recursion disables every TextBox, ComboBox and Panel at any depth under root,
    ''' children before their parent; PostGaid calls it with the whole form once a document is
    ''' posted.
    ''' </summary>
    Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).Enabled = False
            End If

            If TypeOf ctrl Is ComboBox Then
                CType(ctrl, ComboBox).Enabled = False
            End If
            If TypeOf ctrl Is Panel Then
                CType(ctrl, Panel).Enabled = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirror of EnableFalseTextBox that re-enables the same control types at every depth.
    ''' </summary>
    Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then
                CType(ctrl, TextBox).Enabled = True
            End If

            If TypeOf ctrl Is ComboBox Then
                CType(ctrl, ComboBox).Enabled = True
            End If
            If TypeOf ctrl Is Panel Then
                CType(ctrl, Panel).Enabled = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Shared by the Save button and the F5 key, so both run the same validation before writing.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            UPDATERECORD()
        Else
            Exit Sub
        End If
    End Sub
   
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Starts as True and turns False at the first failing check, in order: asset code, cash
    ''' account, profit account, price above zero, removal amount above zero. Only the missing asset
    ''' code shows a message; the other failures just move focus to the offending field.
    ''' </summary>
    Public Function Validations() As Boolean
        Validations = True
        If TxtAssetNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtAssetNo.Focus() : Validations = False
        ElseIf TxtAccountNo.Text = "" Then
            TxtAccountNo.Focus() : Validations = False : Exit Function
        ElseIf TxtAccountProfitNo.Text = "" Then
            TxtAccountProfitNo.Focus() : Validations = False : Exit Function
        ElseIf Val(TxtPrice.Text) <= 0 Then
            TxtPrice.Focus() : Validations = False : Exit Function
        ElseIf Val(TxtAmountRemove.Text) <= 0 Then
            TxtAmountRemove.Focus() : Validations = False : Exit Function
        End If
    End Function
    ''' <summary>
    ''' Writes the removal inside a transaction and then commits. After that come the transfer log,
    ''' the optional posting of document type 22, refreshing the posted state, and closing the form.
    ''' </summary>
    Sub UPDATERECORD()
        Using MainConnection As New SqlConnection(SqlConstring)
            MainConnection.Open()
            Using MainTransaction As SqlTransaction = MainConnection.BeginTransaction()
                Using cmd As New SqlCommand With {.Connection = MainConnection, .Transaction = MainTransaction, .CommandType = CommandType.Text}
                    With cmd
                        Try
                            .CommandText = "Update FxiedAssets set  AccCashID=@AccCashID,AccProfitID=@AccProfitID,AmountRemove=@AmountRemove,AssetStats=@AssetStats,DateRemove=@DateRemove,NotesRemove=@NotesRemove,DateRemoveHi=@DateRemoveHi where AssetID=@AssetID and BranchID=@BranchID"
                            ' Parameters are added in a fixed order and then set by index below,
                            ' so indexes 0–8 must stay aligned with this Add sequence.
                            .Parameters.Add("@AssetID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters.Add("@AmountRemove", SqlDbType.Float).Direction = ParameterDirection.Input
                            .Parameters.Add("@DateRemove", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters.Add("@NotesRemove", SqlDbType.NText).Direction = ParameterDirection.Input
                            .Parameters.Add("@AccCashID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters.Add("@AccProfitID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters.Add("@AssetStats", SqlDbType.Int).Direction = ParameterDirection.Input
                            .Parameters.Add("@DateRemoveHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                            .Parameters(0).Value = TxtID.Text
                            .Parameters(1).Value = BranchID
                            .Parameters(2).Value = Val(TxtAmountRemove.Text)
                            .Parameters(3).Value = DTRemove.Text
                            .Parameters(4).Value = TxtNotes.Text
                            .Parameters(5).Value = TxtAccountNo.Text
                            .Parameters(6).Value = TxtAccountProfitNo.Text
                            ' AssetStats 1 marks the asset as removed; ShowAsstes treats a
                            ' non-zero value as a removal that may be deleted.
                            .Parameters(7).Value = 1
                            ' CalnderID from GetSetting selects which converter fills the second
                            ' date column DateRemoveHi from the same removal date.
                            If CalnderID = 0 Then
                                .Parameters(8).Value = Clsmain.ConvertDateCalendarH(CDate(DTRemove.Text))
                            Else
                                .Parameters(8).Value = Clsmain.ConvertDateCalendarG(CDate(DTRemove.Text))
                            End If
                            Dim Count As Integer = .ExecuteNonQuery
                            .Parameters.Clear()
                            '===========================================================
                            .CommandText = "Update FxiedAssetsDetails set SubAmountValue=1 ,SubAmount=0 where AssetID=@AssetID "
                            .Parameters.AddWithValue("@AssetID", TxtID.Text)
                            Count = .ExecuteNonQuery
                            .Parameters.Clear()
                            ' Rows whose period ends after the removal date get SubAmountValue 0.
                            .CommandText = "Update FxiedAssetsDetails set SubAmountValue=0  where AssetID=@AssetID  and ToDate>@DateRemove"
                            .Parameters.AddWithValue("@AssetID", TxtID.Text)
                            .Parameters.AddWithValue("@DateRemove", DTRemove.Text)
                            Count = .ExecuteNonQuery
                            .Parameters.Clear()
                            ' Only the row whose FromDate–ToDate range contains the removal date
                            ' receives the removed amount.
                            .CommandText = "Update FxiedAssetsDetails set SubAmount=@SubAmount where AssetID=@AssetID  and FromDate<=@DateRemove and ToDate>=@DateRemove"
                            .Parameters.AddWithValue("@SubAmount", Val(TxtAmountRemove.Text))
                            .Parameters.AddWithValue("@AssetID", TxtID.Text)
                            .Parameters.AddWithValue("@DateRemove", DTRemove.Text)
                            Count = .ExecuteNonQuery
                            ' The log and posting calls that follow run after the commit, so they
                            ' are not part of the transaction.
                            MainTransaction.Commit()
                            Clsmain.SaveAllTransfer("استبعاد أصل ثابت", 87, 1, TxtAssetNo.Text, BranchID)
                            ' When setting "22" is on, the document is always posted. Otherwise it
                            ' is re-posted only if a movement entry already exists for this asset
                            ' code, branch and financial year.
                            If Clsmain.GetPostDoc("22") = True Then
                                ClsPoAcc.ValdationPostDoc(22, TxtAssetNo.Text, Clsmain.GetDisNo(TxtAmountRemove.Text), BranchID)
                            Else
                                If Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtAssetNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 22).ToString = "" Then
                                Else
                                    ClsPoAcc.ValdationPostDoc(22, TxtAssetNo.Text, Clsmain.GetDisNo(TxtAmountRemove.Text), BranchID)
                                End If
                            End If

                            ' Refreshes the title and locks inputs if a posted document now
                            ' exists. When posting happened, the save button is disabled, so the
                            ' closing prompt in FormClosing is skipped.
                            PostGaid(UserLoginID)
                            CloseForm()
                        Catch ex As Exception
                            ' After a commit, SqlTransaction.Connection is Nothing, so a failure
                            ' in the post-commit steps skips the rollback and only shows the
                            ' error.
                            If MainTransaction.Connection IsNot Nothing Then MainTransaction.Rollback()
                            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                        End Try

                    End With
                End Using
            End Using
        End Using

    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        CloseForm()
    End Sub

   
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETEDRECORD()
    End Sub
    ''' <summary>
    ''' Opens the fixed-asset report in the same MDI parent and closes this form first, so the
    ''' closing prompt can still appear.
    ''' </summary>
    Public Sub BTNFINDRECORD()
        Dim LogFrm As New FrmReportOfFexidAssets
        LogFrm.MdiParent = Me.MdiParent
        Me.Close()
        LogFrm.Show()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Handles only key-down (&H100) and system key-down (&H104) messages, so each shortcut
        ' fires once per press. F5 and F8 respect the buttons' enabled state. Escape closes
        ' whenever save or exit is enabled. These three keys are consumed even when nothing runs.
        If msg.Msg = &H100 OrElse msg.Msg = &H104 Then
            Select Case keyData
                Case Keys.F5
                    If BtnSave.Enabled = True Then BTNSAVEANDUPDATERECORD()
                    Return True

                Case Keys.F8
                    If BtnDelete.Enabled = True Then DELETEDRECORD()
                    Return True
                Case Keys.Escape
                    If BtnSave.Enabled = True Or BtnExit.Enabled = True Then CloseForm()
                    Return True
            End Select
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Sub CloseForm()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Blocked when no asset code is loaded or when a movement entry of type 22 already exists for
    ''' it. A posted removal must therefore not be deleted here; after confirmation it clears the
    ''' removal data.
    ''' </summary>
    Sub DELETEDRECORD()
        If TxtAssetNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Dim ch As String
        ch = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", TxtAssetNo.Text, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 22).ToString
        If ch <> "" Then
            MessageBox.Show(Clsmain.GetMsg("NotDeletPost"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = DialogResult.Yes Then
        Else
            Exit Sub
        End If
        Using MainConnection As New SqlConnection(SqlConstring)
            MainConnection.Open()

            Using cmd As New SqlCommand With {.Connection = MainConnection, .CommandType = CommandType.Text}
                With cmd
                    Try

                        .CommandText = "Update FxiedAssets set  AccCashID=@AccCashID,AccProfitID=@AccProfitID,AmountRemove=@AmountRemove,AssetStats=@AssetStats,DateRemove=@DateRemove,NotesRemove=@NotesRemove where AssetID=@AssetID and BranchID=@BranchID"
                        .Parameters.Add("@AssetID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters.Add("@AmountRemove", SqlDbType.Float).Direction = ParameterDirection.Input
                        .Parameters.Add("@DateRemove", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters.Add("@NotesRemove", SqlDbType.NText).Direction = ParameterDirection.Input
                        .Parameters.Add("@AccCashID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters.Add("@AccProfitID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters.Add("@AssetStats", SqlDbType.Int).Direction = ParameterDirection.Input

                        .Parameters(0).Value = TxtID.Text
                        .Parameters(1).Value = BranchID
                        ' Clears the removal: zero amount, empty date and notes, zero account
                        ' codes, and AssetStats 0, which ShowAsstes reads as not removed.
                        .Parameters(2).Value = 0
                        .Parameters(3).Value = ""
                        .Parameters(4).Value = ""
                        .Parameters(5).Value = 0
                        .Parameters(6).Value = 0
                        .Parameters(7).Value = 0

                        Dim Count As Integer = .ExecuteNonQuery
                        .Parameters.Clear()
                        '=================================================
                        .CommandText = "Update FxiedAssetsDetails set SubAmountValue=1 ,SubAmount=0 where AssetID=@AssetID "
                        .Parameters.AddWithValue("@AssetID", TxtID.Text)
                        Count = .ExecuteNonQuery
                        Clsmain.SaveAllTransferDoc("حذف استبعاد أصل ثابت", 86, 1, TxtAssetNo.Text, BranchID, Clsmain.GetDisNo(TxtAmountRemove.Text), 0, 2, 0, DTRemove.Text, "")
                        ' Count here is the number of detail rows just reset; the form reloads the
                        ' asset only when at least one existed.
                        If Count > 0 Then
                            ShowAsstes(TxtID.Text)
                        End If
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                    End Try

                End With
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' DocmentPost returns the posted voucher number as text. A non-zero value puts the number in
    ''' the title and enables the browse button. It also disables save, delete and every input
    ''' through EnableFalseTextBox. Any exception is swallowed.
    ''' </summary>
    Sub PostGaid(ByVal UserIDR As String)
        Try
            If TxtAssetNo.Text = "" Then
                Exit Sub
            Else
                Dim Tibi As String = Clsmain.DocmentPost(BranchID, FinancialID, TxtAssetNo.Text, 22)
                If Tibi <> 0 Then
                    Me.Text = Clsmain.GetMsg("AssetsFxiedRemove") & " | " & Clsmain.GetMsg("PostVochers") & " : " & Tibi & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = True
                    BtnSave.Enabled = False
                    BtnDelete.Enabled = False
                    EnableFalseTextBox(Me)
                Else
                    Me.Text = Clsmain.GetMsg("AssetsFxiedRemove") & " | " & Clsmain.GetMsg("NotPostVochers") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = False
                End If
                ' The button text keeps the voucher number; BtnBrowseGaid_Click passes it on as
                ' the document number.
                BtnBrowseGaid.Text = Tibi
                ' Re-enables account search here. PostDone, called right after from ShowAsstes,
                ' sets it back to True for users without permission 342 on a posted document.
                TxtAccountNo.NoSearch = False
                TxtAccountProfitNo.NoSearch = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Applies only to users lacking permission 342. For them, a posted document disables the
    ''' individual removal fields and the account searches.
    ''' </summary>
    Sub PostDone()
        If ClsPer.HasPermission(PermissionString, 342) = False Then
            If Clsmain.DocmentPost(BranchID, FinancialID, TxtAssetNo.Text, 22) <> 0 Then
                BtnSave.Enabled = False
                BtnDelete.Enabled = False
                TxtAmountRemove.Enabled = False
                DTRemove.Enabled = False
                TxtAccountNo.Enabled = False
                TxtAccountProfitNo.Enabled = False
                TxtNotes.Enabled = False
                TxtAccountNo.NoSearch = True
                TxtAccountProfitNo.NoSearch = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the asset by id and fills the derived figures. The order matters: the asset code and
    ''' removal date are set before the queries that use them. TxtPrice and TxtAmountOpen are set
    ''' before TxtAmountPeriod and TxtAmountRemove. Those two fire TextChanged, which recomputes
    ''' book value and profit. Posted-state locking runs after the reader is closed.
    ''' </summary>
    Public Function ShowAsstes(ByVal ValueID As String)
        '========================================================
        Try

            Using MainConnection As New SqlConnection(SqlConstring)
                MainConnection.Open()
                Using MainCommand As New SqlCommand("Select * from FxiedAssets where AssetID =@AssetID", MainConnection)
                    MainCommand.Parameters.AddWithValue("@AssetID", ValueID)
                    Using reader As SqlDataReader = MainCommand.ExecuteReader()
                        If reader.Read Then
                            TxtAssetNo.Text = reader("AssetCode").ToString
                            TxtNotes.Text = reader("NotesRemove").ToString
                            DtStart.Text = reader("DatestrartDep").ToString
                            DTRemove.Text = reader("DateRemove").ToString
                            ' Opening accumulated depreciation is the credit-minus-debit start
                            ' balance of the asset's AccDeID account for this branch and financial
                            ' year. An empty result from ScalarText becomes 0 through Val.
                            TxtAmountOpen.Text = Val(ScalarText("select Sum(StartCredit-StartDebit) as D from AccountBalance where AccID=(Select AccDeID from FxiedAssets where AssetCode=@AssetCode and BranchID=@BranchID) and BranchID=@BranchID and FinancialID=@FinancialID",
                                New SqlParameter("@AssetCode", TxtAssetNo.Text),
                                New SqlParameter("@BranchID", BranchID),
                                New SqlParameter("@FinancialID", FinancialID)))
                            ' Price is purchase price plus all recorded additions, rounded to 2
                            ' places: 10000 plus additions of 500 and 250 gives 10750.
                            TxtPrice.Text = Math.Round(Val(reader("PurchasePrice").ToString) + Val(ScalarText("select Sum(PriceAdded) as D from FxiedAssetsAdded where AssetID=@AssetID and BranchID=@BranchID",
                                New SqlParameter("@AssetID", ValueID),
                                New SqlParameter("@BranchID", BranchID))), 2)
                            ' Period depreciation sums entries whose ToDate falls between the
                            ' financial year start and the loaded removal date.
                            TxtAmountPeriod.Text = Val(ScalarText("select Sum(AccAmount) as D from View_FexidAssetsDepration where AssetCode=@AssetCode and ToDate BETWEEN @BeginYear AND @DateRemove and BranchID=@BranchID",
                                New SqlParameter("@AssetCode", TxtAssetNo.Text),
                                New SqlParameter("@BeginYear", BeginYear),
                                New SqlParameter("@DateRemove", DTRemove.Text),
                                New SqlParameter("@BranchID", BranchID)))
                            TxtAmountRemove.Text = Math.Round(Val(reader("AmountRemove").ToString), 2)
                            Try
                                TxtAccountNo.Text = reader("AccCashID").ToString
                                TxtAccountProfitNo.Text = reader("AccProfitID").ToString
                            Catch ex As Exception
                            End Try
                            ' An asset not marked removed can't have its removal deleted; a
                            ' removed one can, unless the year is archived.
                            If Val(reader("AssetStats").ToString) = 0 Then
                                BtnDelete.Enabled = False
                            Else
                                BtnDelete.Enabled = Not FYear
                            End If
                        Else
                            ' With no matching asset row, the voucher browse button is hidden.
                            BtnBrowseGaid.Visible = False
                        End If
                    End Using
                End Using
            End Using
            PostGaid(UserLoginID)
            PostDone()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Runs one scalar query on its own connection and returns its value as text. A null, DBNull or
    ''' any error yields an empty string, which Val turns into 0 at every caller.
    ''' </summary>
    Private Function ScalarText(ByVal sql As String, ByVal ParamArray values() As SqlParameter) As String
        Try
            Using con As New SqlConnection(SqlConstring)
                con.Open()
                Using cmd As New SqlCommand(sql, con)
                    cmd.Parameters.AddRange(values)
                    Dim result As Object = cmd.ExecuteScalar()
                    If result Is Nothing OrElse IsDBNull(result) Then Return ""
                    Return result.ToString
                End Using
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Allows Enter, NUL, Backspace and digits. TxtPrice and TxtAssetNo are also wired to
    ''' TxtPayment_KeyPress, which rejects Enter and this handler rejects '.'. On those two boxes
    ''' only digits and Backspace get through.
    ''' </summary>
    Private Sub TxtCustomerNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrice.KeyPress, TxtAssetNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 Then
            If Not IsNumeric(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub
 
    ''' <summary>
    ''' While saving is still possible, closing needs a Yes confirmation; answering No cancels the
    ''' close.
    ''' </summary>
    Private Sub FrmFxiedAssetRemove_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If BtnSave.Enabled = True Then
                If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                Else
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The permission string is loaded before ShowAsstes because PostDone checks it. The asset
    ''' shown is the one whose id is in TxtID.
    ''' </summary>
    Private Sub FrmFxiedAssetRemove_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        ShowAsstes(TxtID.Text)
    End Sub

    ''' <summary>
    ''' Accepts digits 0–9, the period (46) and Backspace (8) and drops every other character; on
    ''' TxtAmountRemove this is the only filter, so decimals are allowed there.
    ''' </summary>
    Private Sub TxtPayment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPrice.KeyPress, TxtAmountRemove.KeyPress, TxtAssetNo.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If

    End Sub
    Private Sub TxtAmountPeriod_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtAmountRemove.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Return : TxtAccountNo.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Current accumulated depreciation = opening + period. Book value = price − opening − period.
    ''' Profit = removal amount − book value. Example: price 10000, opening 3000, period 1200 gives
    ''' 4200 accumulated and 5800 book value; removing for 6500 yields 700 profit. Changes to
    ''' TxtPrice or TxtAmountOpen alone do not trigger this.
    ''' </summary>
    Private Sub TxtAmountPeriod_TextChanged(sender As Object, e As EventArgs) Handles TxtAmountPeriod.TextChanged, TxtAmountRemove.TextChanged
        TxtAmountCurrent.Text = Math.Round(Val(TxtAmountOpen.Text) + Val(TxtAmountPeriod.Text), 2)
        TxtBookingAmount.Text = Math.Round(Val(TxtPrice.Text) - Val(TxtAmountOpen.Text) - Val(TxtAmountPeriod.Text), 2)
        TxtProfit.Text = Math.Round(Val(TxtAmountRemove.Text) - Val(TxtBookingAmount.Text), 2)
    End Sub

    ''' <summary>
    ''' Only while saving is possible, re-estimates period depreciation when the removal date is
    ''' left. It takes the whole calendar year's depreciation for the asset and prorates it by the
    ''' removal month. A yearly 1200 with a May date gives 1200 / 12 × 5 = 500. Setting the text
    ''' fires TextChanged, so profit updates too.
    ''' </summary>
    Private Sub DTRemove_Leave(sender As Object, e As EventArgs) Handles DTRemove.Leave
        If BtnSave.Enabled = True Then
            Dim dateD As DateTime = CDate(DTRemove.Text)
            Dim Curmon As Integer
            Curmon = dateD.Month

            Dim AccAmount As Decimal

            AccAmount = Val(Clsmain.MaxAccount("SELECT ISNULL(SUM(AccAmount),0) AS D FROM View_FexidAssetsDepration WHERE AssetCode=" & Val(TxtAssetNo.Text) & " AND YEAR(ToDate)=" & dateD.Year & " AND BranchID=" & (BranchID)))

            TxtAmountPeriod.Text = Math.Round(AccAmount / 12 * Curmon, 2)


        End If
    End Sub

    ''' <summary>
    ''' Opens the movement entries form in the same MDI parent for the voucher number stored on this
    ''' button, the asset code and document type 22.
    ''' </summary>
    Private Sub BtnBrowseGaid_Click(sender As Object, e As EventArgs) Handles BtnBrowseGaid.Click
        Dim IFrm As New FrmMovementsEntry
        IFrm.DocNoR = BtnBrowseGaid.Text
        IFrm.DocDetailNoR = TxtAssetNo.Text
        IFrm.DocDetailTypeR = 22
        IFrm.MdiParent = Me.MdiParent
        IFrm.Show()
    End Sub

    ''' <summary>
    ''' Enter in the notes moves focus to Save; like Enter on the removal amount, it gives
    ''' keyboard-only entry a forward path through the form.
    ''' </summary>
    Private Sub TxtNotes_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNotes.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Return
                BtnSave.Focus()
        End Select

    End Sub
End Class
