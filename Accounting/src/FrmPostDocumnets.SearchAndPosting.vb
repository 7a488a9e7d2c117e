' Loads the documents waiting to be posted, from one or more branches, into one grid, then posts
' the unposted rows to accounts on a background worker in timed batches. Show runs the PostDocment
' stored procedure once per selected branch and merges the rows into one table, tagging each row
' with its BranchID. Post turns the unposted rows into a MyWorkerClass job. DoWork groups that job
' by branch and posts each batch through ClsPoAcc, then reports grid row indexes back so the UI
' thread can colour rows and update the counters. When the run finishes, the grid is queried again
' for unposted documents only, and the posted count is the difference. The flags isPostingRunning,
' postLockedUntilShow and cancelPostingOnClose tie the Post button, the Show button and form
' closing to the worker's state.
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmPostDocumnets
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs DoWork off the UI thread; progress reporting and cancellation are switched on in the
    ''' Shown handler, before any run can start.
    ''' </summary>
    Private WithEvents backgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Prepares the filters in a fixed order and leaves the grid empty until Show is pressed.
    ''' </summary>
    Private Sub PostDocumnets_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' PermissionString must be loaded first, because FillCombBox and the permission checks
        ' made later read it.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", CStr(UserLoginID), "BranchID", CStr(BranchID))
        DTFrom.Text = Clsmain.GetSetting("D")
        ' Only the exact texts "ar-Sa" and "en-Us" fill the document-type list; any other language
        ' value leaves it empty.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX66("MainDataDefault", "MDDName", "MDDValueNo", "MDDFrmValue in (4,7) and MDDValueNo Not IN(8,11,20,25,26,27,29,35,36,38,104,105,107,103)", CmbDocmnetType)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX66("MainDataDefault", "MDDNameEng", "MDDValueNo", "MDDFrmValue in (4,7) and MDDValueNo Not IN(8,11,20,25,26,27,29,35,36,38,104,105,107,103)", CmbDocmnetType)
        End If
        CmbBranchName.BringToFront()
        FillPostSpeedCombo()
        FillCostCenter()
        FillCombBox()
        GetSetting()
        ' FillGridSearch treats index 0 of this combo as no document-type filter.
        CmbDocmnetType.SelectedValue = 0
        ' Index 2 is sent as @TypePost 0, and it is the only index that UpdatePostButtonEnabled
        ' lets post.
        CmbType.SelectedIndex = 2
        ' Index 0 sends @TypeIn "0,1", so both values are included.
        CmbTypeInvoice.SelectedIndex = 0
        ResetPostStatsDisplay()
    End Sub

    ''' <summary>
    ''' When the branch combo is empty, fills it with the logged-in BranchID, unless that is empty
    ''' or "0"; any error is ignored so callers can always go on.
    ''' </summary>
    Private Sub EnsureCurrentPostBranch()
        Try
            Dim currentBranchText As String = If(CmbBranchName.Text, "").Trim()
            If currentBranchText = "" AndAlso BranchID <> "" AndAlso BranchID <> "0" Then
                CmbBranchName.Text = BranchID
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Reads the branch combo as a comma-separated list and returns distinct ids in order of first
    ''' appearance, dropping blanks and "0". For example, " 3, 5,3,0," gives 3 and 5. It falls back
    ''' to BranchID only when nothing usable was typed, so the list is empty only if BranchID is
    ''' also empty or "0".
    ''' </summary>
    Private Function GetSelectedPostBranchIds() As List(Of String)
        EnsureCurrentPostBranch()

        Dim branchIds As New List(Of String)()
        Dim rawBranchText As String = ""

        Try
            rawBranchText = If(CmbBranchName.Text, "").Trim()
        Catch
        End Try

        If rawBranchText <> "" Then
            Dim parts As String() = rawBranchText.Split(","c)
            For Each part As String In parts
                Dim branchId As String = part.Trim()
                If branchId <> "" AndAlso branchId <> "0" AndAlso Not branchIds.Contains(branchId) Then
                    branchIds.Add(branchId)
                End If
            Next
        End If

        If branchIds.Count = 0 AndAlso BranchID <> "" AndAlso BranchID <> "0" Then
            branchIds.Add(BranchID)
        End If

        Return branchIds
    End Function

    ''' <summary>
    ''' Looks up the branch row with BWType 0 and returns its English or Arabic name, depending on
    ''' the current language.
    ''' </summary>
    Private Function GetBranchDisplayName(ByVal branchId As String) As String
        If currentLanguage = "en-Us" Then
            Return CStr(Clsmain.GetEnter6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", branchId, "BWType", "0"))
        Else
            Return CStr(Clsmain.GetEnter6("BranchsAndWarehouse", "BWBrWaName", "BWCode", branchId, "BWType", "0"))
        End If
    End Function

    ''' <summary>
    ''' Shows the branch being posted, or "-" when the id is empty, "0", or has no name.
    ''' </summary>
    Private Sub UpdateCurrentPostingBranchLabel(ByVal branchId As String, Optional ByVal branchIndex As Integer = 0, Optional ByVal branchCount As Integer = 0)
        If String.IsNullOrEmpty(branchId) OrElse branchId = "0" Then
            lblPostCurrentBranch.Text = "-"
        Else
            Dim branchName As String = GetBranchDisplayName(branchId)

            If String.IsNullOrEmpty(branchName) Then
                lblPostCurrentBranch.Text = "-"
            Else

                lblPostCurrentBranch.Text = branchName
            End If
        End If

    End Sub

    Private Sub ClearCurrentPostingBranchLabel()
        lblPostCurrentBranch.Text = "-"
    End Sub

    ''' <summary>
    ''' Adds a "branch-" prefix unless it is already there. For example, "120" with branch "4" gives
    ''' "4-120", and "4-120" stays as it is. An empty doc number, or an empty or "0" branch, returns
    ''' the trimmed number unchanged.
    ''' </summary>
    Private Function FormatDocNoWithBranch(ByVal docNo As String, ByVal branchId As String) As String
        Dim docNoText As String = If(docNo, "").Trim()
        Dim branchText As String = If(branchId, "").Trim()

        If docNoText = "" Then Return docNoText
        If branchText = "" OrElse branchText = "0" Then Return docNoText

        Dim prefix As String = branchText & "-"
        If docNoText.StartsWith(prefix, StringComparison.Ordinal) Then Return docNoText
        Return prefix & docNoText
    End Function

    ''' <summary>
    ''' Trims the number, turning Nothing into an empty string, before passing it to
    ''' Clsmain.GetInvoiceRef.
    ''' </summary>
    Private Function GetDocNoWithoutBranch(ByVal docNo As String) As String
        Return Clsmain.GetInvoiceRef(If(docNo, "").Trim()).ToString()
    End Function

    ''' <summary>
    ''' Uses the localized message when one exists; otherwise en-Us gets the English fallback and
    ''' every other language gets the Arabic one.
    ''' </summary>
    Private Function GetPostSpeedItem(ByVal msgKey As String, ByVal arabicFallback As String, ByVal englishFallback As String) As String
        Dim txt As String = Clsmain.GetMsg(msgKey)
        If String.IsNullOrEmpty(txt) Then
            If currentLanguage = "en-Us" Then
                Return englishFallback
            End If
            Return arabicFallback
        End If
        Return txt
    End Function

    ''' <summary>
    ''' The order of these items matters, because GetPostTargetDocsPerSecond maps the selected index
    ''' to a rate; reordering them would change the posting speed. Errors are ignored and can leave
    ''' the combo partly filled.
    ''' </summary>
    Private Sub FillPostSpeedCombo()
        Try
            CmbPostSpeed.Items.Clear()
            CmbPostSpeed.Items.Add(GetPostSpeedItem("Default", "[افتراضي]", "[Default]"))
            CmbPostSpeed.Items.Add(GetPostSpeedItem("DocPosting1", "1 مستند / ثانية", "1 Doc / Sec"))
            CmbPostSpeed.Items.Add(GetPostSpeedItem("DocPosting3", "3 مستندات / ثانية", "3 Docs / Sec"))
            CmbPostSpeed.Items.Add(GetPostSpeedItem("DocPosting5", "5 مستندات / ثانية", "5 Docs / Sec"))
            CmbPostSpeed.Items.Add(GetPostSpeedItem("DocPosting8", "8 مستندات / ثانية", "8 Docs / Sec"))
            CmbPostSpeed.Items.Add(GetPostSpeedItem("DocPosting10", "10 مستندات / ثانية", "10 Docs / Sec"))
            CmbPostSpeed.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the first selected branch, or BranchID when the list is empty. Cost centers, the
    ''' worker's PostBranchId and rows without a branch all use this value.
    ''' </summary>
    Private Function GetSelectedPostBranchId() As String
        Dim branchIds As List(Of String) = GetSelectedPostBranchIds()
        If branchIds.Count = 0 Then
            Return BranchID
        End If

        Return branchIds(0)
    End Function

    ''' <summary>
    ''' The cost-center list is filtered by the first selected branch, so it is rebuilt whenever the
    ''' branch text may have changed.
    ''' </summary>
    Private Sub CmbBranchName_Leave(sender As Object, e As EventArgs) Handles CmbBranchName.Leave
        EnsureCurrentPostBranch()
        FillCostCenter()
    End Sub

    ''' <summary>
    ''' Maps the speed combo index to documents per second. A result of 0 means no pacing, and index
    ''' 5 returns PostDefaultBatchSize.
    ''' </summary>
    Private Function GetPostTargetDocsPerSecond() As Integer
        Select Case CmbPostSpeed.SelectedIndex
            Case 0 : Return 0
            Case 1 : Return 1
            Case 2 : Return 3
            Case 3 : Return 5
            Case 4 : Return 8
            Case 5 : Return PostDefaultBatchSize
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>
    ''' The batch size equals the rate, so each paced batch is about one second of work; for
    ''' example, speed 3 gives batches of 3. Unpaced runs use PostDefaultBatchSize.
    ''' </summary>
    Private Function GetPostBatchSize() As Integer
        Dim speed As Integer = GetPostTargetDocsPerSecond()
        If speed > 0 Then Return speed
        Return PostDefaultBatchSize
    End Function

    Private Sub FocusPostBranchCombo()
        Try
            If CmbBranchName.Enabled Then
                CmbBranchName.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Counts real rows only, skipping the placeholder new row. After the post-run re-query this
    ''' gives the number of documents still unposted.
    ''' </summary>
    Private Function GetGridDocumentCount() As Integer
        Dim count As Integer = 0
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Not row.IsNewRow Then
                count += 1
            End If
        Next
        Return count
    End Function

    ''' <summary>
    ''' TypePost may arrive as a Boolean or as other data. Anything else is compared as text to
    ''' "True" ignoring case, and a missing row or a DBNull value counts as not posted.
    ''' </summary>
    Private Function IsGridRowPosted(ByVal row As DataGridViewRow) As Boolean
        If row Is Nothing OrElse row.IsNewRow OrElse IsDBNull(row.Cells("TypePost").Value) Then
            Return False
        End If

        If TypeOf row.Cells("TypePost").Value Is Boolean Then
            Return CBool(row.Cells("TypePost").Value)
        End If

        Return String.Equals(row.Cells("TypePost").Value.ToString(), "True", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Shows the unposted rows as the total to post and sets the percent to 0. The elapsed label is
    ''' left alone, because updateElapsed is False.
    ''' </summary>
    Private Sub UpdatePostStatsFromGrid()
        Dim remainingCount As Integer = 0
        Dim postedCount As Integer = 0

        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If row.IsNewRow Then
                Continue For
            End If

            If IsGridRowPosted(row) Then
                postedCount += 1
            Else
                remainingCount += 1
            End If
        Next

        UpdatePostStatsDisplay(remainingCount, postedCount, remainingCount, lastPostingElapsed, 0, False)
    End Sub

    ''' <summary>
    ''' For example, 10 sent with 3 still unposted gives 7. The result is clamped at 0 when the
    ''' re-query returns more unposted rows than were sent.
    ''' </summary>
    Private Function CalcPostedCount(ByVal sentCount As Integer, ByVal notPostedCount As Integer) As Integer
        Return Math.Max(0, sentCount - notPostedCount)
    End Function

    ''' <summary>
    ''' A percent below 0 leaves the percent label and the bar untouched. The bar value is clamped
    ''' to 0..PostProgressMax so an out-of-range percent cannot throw. lastPostingElapsed is saved
    ''' only when elapsed is shown.
    ''' </summary>
    Private Sub UpdatePostStatsDisplay(ByVal totalToPost As Integer, ByVal postedCount As Integer, ByVal remainingCount As Integer, ByVal elapsed As TimeSpan, Optional ByVal percent As Integer = -1, Optional ByVal updateElapsed As Boolean = True)
        lblPostTotal.Text = totalToPost.ToString()
        lblPostPosted.Text = postedCount.ToString()
        lblPostRemain.Text = remainingCount.ToString()

        If updateElapsed Then
            lblPostElapsed.Text = FormatPostingElapsed(elapsed)
            lastPostingElapsed = elapsed
        End If

        If percent >= 0 Then
            lblPostPercent.Text = percent.ToString() & " %"
            progressBarPost.Value = Math.Min(PostProgressMax, Math.Max(0, percent))
        End If
    End Sub

    Private Sub ResetPostStatsDisplay()
        UpdatePostStatsDisplay(0, 0, 0, TimeSpan.Zero, 0, True)
        ClearCurrentPostingBranchLabel()
    End Sub

    ''' <summary>
    ''' Without permission 134 the user filter is locked to the logged-in user; otherwise it starts
    ''' at value 0.
    ''' </summary>
    Sub FillCombBox()
        Dim Tb As New DataSet
        Dim Sql As String
        Sql = "SELECT UserID,UserName,UserName FROM UsersData "
        Clsmain.filldataset(CmbUserName, Tb, Sql, "1")
        CmbUserName.SelectedValue = 0
        If ClsPer.HasPermission(PermissionString, 134) = False Then
            CmbUserName.Enabled = False
            CmbUserName.SelectedValue = UserLoginID
        End If
    End Sub

    ''' <summary>
    ''' Lists the cost centers of the first selected branch, leaving out those whose code appears as
    ''' a PerNo in that branch. When CostCenterPosID is not "0", the combo is locked to that cost
    ''' center.
    ''' </summary>
    Public Sub FillCostCenter()
        Dim Tb As New DataSet
        Dim Sql As String
        Dim selectedBranchId As String = GetSelectedPostBranchId()
        If selectedBranchId = "" OrElse selectedBranchId = "0" Then
            selectedBranchId = "0"
        End If
        ' Only all-digit text is put into the SQL text; for example, "12" is kept and "1a" becomes
        ' "0".
        If selectedBranchId IsNot Nothing AndAlso Not selectedBranchId.All(AddressOf Char.IsDigit) Then
            selectedBranchId = "0"
        End If
        Sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & selectedBranchId & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID=" & selectedBranchId & " )"
        Clsmain.filldataset(CmbCostCenter, Tb, Sql, "1")
        CmbCostCenter.SelectedValue = 0
        If CostCenterPosID <> "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        Else
            CmbCostCenter.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the first SettingSystem row. Price3D is the length of PriceDeci minus 2 and becomes
    ''' the decimal places of the Net column; for example, a PriceDeci of "0.000" has length 5 and
    ''' gives "N3". Errors are ignored, which leaves the column format as it was.
    ''' </summary>
    Sub GetSetting()
        Try
            Using connection = New SqlClient.SqlConnection(SqlConstring)
                connection.Open()
                Using command = New SqlClient.SqlCommand("SELECT * FROM  SettingSystem", connection)
                    Using reader = command.ExecuteReader
                        If reader.Read Then
                            Price3 = reader("PriceDeci")
                            Price3D = Val(Len(Price3)) - 2
                            Price3T = "##,##" & Price3
                            DGVINVOICE.Columns("Net").DefaultCellStyle.Format = "N" & Price3D
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The Ctrl key opens the search form in mode "1"; a NOR of "0" means nothing was picked, so
    ''' the current selection stays.
    ''' </summary>
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim obj As New BasicData.FrmSearchData
                obj.Frm = "1"
                obj.ShowDialog()
                If obj.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = obj.NOR
                End If
                CmbCostCenter.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Same search form, in mode "24", for picking a user; errors are skipped by On Error Resume
    ''' Next.
    ''' </summary>
    Private Sub CmbUserName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUserName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim obj As New BasicData.FrmSearchData
                obj.Frm = "24"
                obj.ShowDialog()
                If obj.NOR <> "0" Then
                    CmbUserName.SelectedValue = obj.NOR
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Applied when the form is shown; permission 968 decides whether the branch combo can be
    ''' edited.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnShow.Enabled = ClsPer.HasPermission(PermissionString, 219)
        CmbBranchName.Enabled = ClsPer.HasPermission(PermissionString, 968) ' ترحيل متعدد اول فرع
        UpdatePostButtonEnabled()
    End Sub

    ''' <summary>
    ''' Post is enabled only with permission 220, with index 2 selected, while no run is active and
    ''' no post-run lock is set, and while the worker is idle.
    ''' </summary>
    Private Sub UpdatePostButtonEnabled()
        Dim hasPostPermission As Boolean = ClsPer.HasPermission(PermissionString, 220)
        Dim isSendSelected As Boolean = (CmbType.SelectedIndex = 2)
        BtnPost.Enabled = hasPostPermission AndAlso isSendSelected AndAlso Not isPostingRunning AndAlso Not postLockedUntilShow AndAlso Not backgroundWorker1.IsBusy
    End Sub

    Private Sub CmbType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbType.SelectedIndexChanged
        UpdatePostButtonEnabled()
    End Sub

    ''' <summary>
    ''' updatePostStats refreshes the counters from the new rows, forceUnpostedOnly ignores CmbType,
    ''' and unlockPostButton clears the post-run lock. The run-completion handler passes False,
    ''' True, False.
    ''' </summary>
    Private Sub FillGridSearch(Optional ByVal updatePostStats As Boolean = True, Optional ByVal forceUnpostedOnly As Boolean = False, Optional ByVal unlockPostButton As Boolean = True)
        Dim o2 As New Classes.FrmPleaseWait : o2.Show()
        ' Lets the wait form paint before the queries block the UI thread.
        Application.DoEvents()

        Dim filterValue As Integer = 0
        Dim ccFilter As Integer = 0
        Dim filterValueInvoice As String = ""
        Dim selectedBranchIds As List(Of String)
        Dim ln As Integer
        Dim costCenterValue As Object
        Dim userValue As Object
        Dim combinedTable As DataTable

        Try
            ' The post-run re-query always asks for TypePost 0, whatever CmbType shows.
            If forceUnpostedOnly Then
                ccFilter = 0
            Else
                ' Index 0 sends 2, index 1 sends 1 and index 2 sends 0.
                If CmbType.SelectedIndex = 0 Then
                    ccFilter = 2
                ElseIf CmbType.SelectedIndex = 1 Then
                    ccFilter = 1
                ElseIf CmbType.SelectedIndex = 2 Then
                    ccFilter = 0
                End If
            End If

            If CmbTypeInvoice.SelectedIndex = 0 Then
                filterValueInvoice = "0,1"
            ElseIf CmbTypeInvoice.SelectedIndex = 1 Then
                filterValueInvoice = "0"
            ElseIf CmbTypeInvoice.SelectedIndex = 2 Then
                filterValueInvoice = "1"
            End If

            ' Index 0 means no document-type filter; otherwise the selected value is sent as @Frm.
            If CmbDocmnetType.SelectedIndex = "0" Then
                filterValue = 0
            Else
                filterValue = CmbDocmnetType.SelectedValue
            End If

            selectedBranchIds = GetSelectedPostBranchIds()
            ' Exit Sub inside Try still runs the Finally block, so the wait form closes, but the
            ' DBOperation call at the end is skipped, which is why it is called here.
            If selectedBranchIds.Count = 0 Then
                Clsmain.DBOperation()
                MessageBox.Show(Clsmain.GetMsg("SelectBranch"), Clsmain.GetMsg("SelectBranchN"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ln = 0
            If currentLanguage = "en-Us" Then
                ln = 1
            End If

            costCenterValue = CmbCostCenter.SelectedValue
            If costCenterValue Is Nothing Then costCenterValue = 0

            userValue = CmbUserName.SelectedValue
            If userValue Is Nothing Then userValue = 0

            ' Tb is the form's dataset; clearing it empties the previous grid data before the new
            ' query.
            Tb.Clear()
            combinedTable = Nothing

            ' One connection serves every branch; each stored-procedure call differs only in
            ' @BranchID.
            Using connection = New SqlClient.SqlConnection(SqlConstring)
                connection.Open()

                For Each selectedBranchId As String In selectedBranchIds

                    Using command = New SqlClient.SqlCommand("PostDocment", connection)
                        command.CommandType = CommandType.StoredProcedure

                        command.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
                        command.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
                        command.Parameters.AddWithValue("@FromDate", DTFrom.Text)
                        command.Parameters.AddWithValue("@ToDate", DTTo.Text)
                        command.Parameters.AddWithValue("@BranchID", selectedBranchId)

                        command.Parameters.AddWithValue("@FileYear", FinancialID)
                        command.Parameters.AddWithValue("@Frm", filterValue)
                        command.Parameters.AddWithValue("@TypePost", ccFilter)
                        command.Parameters.AddWithValue("@FromTime", FromTime.Text)
                        command.Parameters.AddWithValue("@ToTime", ToTime.Text)
                        command.Parameters.AddWithValue("@Ln", ln)
                        command.Parameters.AddWithValue("@CostCenterID", costCenterValue)
                        command.Parameters.AddWithValue("@UserID", userValue)
                        command.Parameters.AddWithValue("@TypeIn", filterValueInvoice)

                        Dim branchTable As New DataTable()
                        Using adapter As New SqlClient.SqlDataAdapter(command)
                            adapter.Fill(branchTable)
                        End Using

                        ' Tags each row with its branch so that BtnPost_Click and DoWork can group
                        ' the documents by branch.
                        EnsurePostBranchColumns(branchTable, selectedBranchId)

                        ' The first branch's schema becomes the combined schema; ImportRow copies
                        ' rows column by column into it.
                        If combinedTable Is Nothing Then
                            combinedTable = branchTable.Clone()
                        End If

                        For Each branchRow As DataRow In branchTable.Rows
                            combinedTable.ImportRow(branchRow)
                        Next
                    End Using
                Next
            End Using

            If combinedTable Is Nothing Then
                combinedTable = New DataTable("View_PostDocment")
            End If

            ' A table with the same name must be removed first, because adding a duplicate table
            ' name to a DataSet throws.
            If Tb.Tables.Contains("View_PostDocment") Then
                Tb.Tables.Remove("View_PostDocment")
            End If
            combinedTable.TableName = "View_PostDocment"
            ' Numbers SR 1..n over the merged rows, so the serials run on across branches.
            RenumberPostGridRows(combinedTable)
            Tb.Tables.Add(combinedTable)

            EnsureBranchGridColumns()
            DGVINVOICE.DataSource = Tb.Tables("View_PostDocment")

            ' Multi-print is offered only when a specific document type is selected.
            If CmbDocmnetType.SelectedValue <> 0 Then
                BtnMultPrint.Enabled = True
            Else
                BtnMultPrint.Enabled = False
            End If

            ' After a posting run this stays locked, so Show must be pressed again before another
            ' post.
            If unlockPostButton Then postLockedUntilShow = False
            UpdatePostButtonEnabled()

            If updatePostStats Then
                UpdatePostStatsFromGrid()
            End If

            MoveRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            o2.Close()
        End Try
        Clsmain.DBOperation()
    End Sub

    ''' <summary>
    ''' Adds BranchID when the procedure did not return it, and fills only the empty cells, so
    ''' branch values returned by the procedure are kept.
    ''' </summary>
    Private Sub EnsurePostBranchColumns(ByVal table As DataTable, ByVal branchId As String)
        If table Is Nothing Then Exit Sub

        If Not table.Columns.Contains("BranchID") Then
            table.Columns.Add("BranchID", GetType(String))
        End If

        For Each tableRow As DataRow In table.Rows
            If IsDBNull(tableRow("BranchID")) OrElse tableRow("BranchID").ToString().Trim() = "" Then
                tableRow("BranchID") = branchId
            End If
        Next
    End Sub

    Private Sub RenumberPostGridRows(ByVal table As DataTable)
        If table Is Nothing OrElse Not table.Columns.Contains("SR") Then Exit Sub

        Dim serial As Integer = 1
        For Each tableRow As DataRow In table.Rows
            tableRow("SR") = serial
            serial += 1
        Next
    End Sub

    ''' <summary>
    ''' Hides the branch columns; a hidden BranchID column bound to the data is added when the grid
    ''' has none, so GetRowBranchId can read each row's branch.
    ''' </summary>
    Private Sub EnsureBranchGridColumns()
        If DGVINVOICE.Columns.Contains("BranchName") Then
            DGVINVOICE.Columns("BranchName").Visible = False
        End If

        If Not DGVINVOICE.Columns.Contains("BranchID") Then
            Dim col = New DataGridViewTextBoxColumn()
            col.Name = "BranchID"
            col.DataPropertyName = "BranchID"
            col.Visible = False
            DGVINVOICE.Columns.Add(col)
        Else
            DGVINVOICE.Columns("BranchID").Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Uses the row's own branch when it is set and not "0"; otherwise it falls back to the first
    ''' selected branch.
    ''' </summary>
    Private Function GetRowBranchId(ByVal row As DataGridViewRow) As String
        If row IsNot Nothing AndAlso DGVINVOICE.Columns.Contains("BranchID") AndAlso Not IsDBNull(row.Cells("BranchID").Value) Then
            Dim branchIdText As String = row.Cells("BranchID").Value.ToString().Trim()
            If branchIdText <> "" AndAlso branchIdText <> "0" Then
                Return branchIdText
            End If
        End If
        Return GetSelectedPostBranchId()
    End Function

    ''' <summary>
    ''' Moves the current cell to the DocNo cell of the last row; errors such as a missing column
    ''' are ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE("DocNo", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmPostDocumnets_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The worker posts the documents in batches, reports each batch and can be stopped.
        backgroundWorker1.WorkerReportsProgress = True
        backgroundWorker1.WorkerSupportsCancellation = True
        EnsureCurrentPostBranch()
        SetThisFormPermissions()
        suppressBranchAutoSearch = False
        FocusPostBranchCombo()
    End Sub

    Private Sub FrmPostDocumnets_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' While a run is going on the form stays open: the worker is asked to stop after the
        ' current batch, and the form closes when it has (RunWorkerCompleted).
        If backgroundWorker1 IsNot Nothing AndAlso backgroundWorker1.IsBusy Then
            ' Makes RunWorkerCompleted close the form instead of refreshing the grid; by then
            ' IsBusy is False, so this handler lets the close go through.
            cancelPostingOnClose = True
            backgroundWorker1.CancelAsync()
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Elapsed posting time as hh:mm:ss, e.g. 75 seconds gives "00:01:15".
    ''' </summary>
    Private Function FormatPostingElapsed(ByVal elapsed As TimeSpan) As String
        ' Flooring TotalHours keeps hours beyond a day; for example, 26 hours shows as "26:00:00".
        Return String.Format("{0:00}:{1:00}:{2:00}", Math.Floor(elapsed.TotalHours), elapsed.Minutes, elapsed.Seconds)
    End Function

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Posts every unposted document of the grid, branch by branch, in batches of
    ''' GetPostBatchSize at the chosen speed. The Post button stays locked until the next Show.
    ''' </summary>
    Private Sub BtnPost_Click(sender As Object, e As EventArgs) Handles BtnPost.Click
        If backgroundWorker1 Is Nothing OrElse backgroundWorker1.IsBusy Then Exit Sub
        Dim items As New List(Of MyWorkerClass.PostDocumentItem)
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            ' Posted rows and the placeholder new row are skipped, so a second Post sends only the
            ' documents still unposted.
            If row.IsNewRow OrElse IsGridRowPosted(row) Then Continue For
            Dim item As New MyWorkerClass.PostDocumentItem
            ' The grid row index travels through the worker and back in the progress reports, so
            ' results can be coloured on the right rows.
            item.RowIndex = row.Index
            item.BranchId = GetRowBranchId(row)
            item.FrmValue = row.Cells("FrmValue").Value.ToString
            item.InvoiceCode = row.Cells("InvoiceCode").Value.ToString
            item.Net = row.Cells("Net").Value.ToString
            items.Add(item)
        Next
        ' With nothing to post, no flags, timer or worker are touched.
        If items.Count = 0 Then Exit Sub

        Dim work As New MyWorkerClass(items)
        work.PostTargetRate = GetPostTargetDocsPerSecond()
        work.PostBatchSize = GetPostBatchSize()
        work.PostBranchId = GetSelectedPostBranchId()

        ' These flags lock Post through UpdatePostButtonEnabled; a close during the run sets
        ' cancelPostingOnClose again.
        isPostingRunning = True
        postLockedUntilShow = True
        cancelPostingOnClose = False
        postingStartTime = DateTime.Now
        ' The timer is created and its handler attached only once, then reused by later runs; it
        ' ticks on the UI thread every 1000 ms.
        If postingElapsedTimer Is Nothing Then
            postingElapsedTimer = New Timer
            postingElapsedTimer.Interval = 1000
            AddHandler postingElapsedTimer.Tick, Sub() lblPostElapsed.Text = FormatPostingElapsed(DateTime.Now - postingStartTime)
        End If
        postingElapsedTimer.Start()
        ' The total shown here is read back from lblPostTotal by ProgressChanged and
        ' RunWorkerCompleted.
        UpdatePostStatsDisplay(work.TotalCount, 0, work.TotalCount, TimeSpan.Zero, 0)
        UpdatePostButtonEnabled()
        ' Show is disabled so the grid cannot be rebound while row indexes are still being
        ' reported.
        BtnShow.Enabled = False
        backgroundWorker1.RunWorkerAsync(work)
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and changes no controls; it sends all grid updates through
    ''' ReportProgress. Branches are posted in order of first appearance among the items.
    ''' </summary>
    Private Sub backgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles backgroundWorker1.DoWork
        Dim work As MyWorkerClass = CType(e.Argument, MyWorkerClass)
        Dim branches As List(Of String) = work.Items.Select(Function(i) i.BranchId).Distinct().ToList()
        work.CurrentPostBranchCount = branches.Count
        For b As Integer = 0 To branches.Count - 1
            Dim branchId As String = branches(b)
            work.CurrentPostBranchId = branchId
            work.CurrentPostBranchIndex = b + 1
            Dim docs As List(Of MyWorkerClass.PostDocumentItem) = work.Items.Where(Function(i) i.BranchId = branchId).ToList()
            ' One connection for the whole branch; ZeroGaid ends it and clears the posting state.
            ClsPoAcc.BeginBatchPostConnection()
            Try
                ' Needs a positive batch size. For example, 7 documents in batches of 3 start at
                ' 0, 3 and 6, giving batches of 3, 3 and 1.
                For start As Integer = 0 To docs.Count - 1 Step work.PostBatchSize
                    ' Cancellation is checked only between batches, so a batch already started
                    ' always finishes.
                    If backgroundWorker1.CancellationPending Then
                        e.Cancel = True
                        Exit For
                    End If
                    Dim batchStart As DateTime = DateTime.Now
                    Dim batch As New List(Of ClsPostingAcc.PostBatchItem)
                    For Each d As MyWorkerClass.PostDocumentItem In docs.Skip(start).Take(work.PostBatchSize)
                        Dim bi As New ClsPostingAcc.PostBatchItem
                        bi.FrmValue = d.FrmValue
                        bi.InvoiceCode = d.InvoiceCode
                        bi.Net = d.Net
                        bi.RowIndex = d.RowIndex
                        batch.Add(bi)
                    Next
                    ' Each result carries the grid row index and whether that document was posted.
                    Dim results As List(Of ClsPostingAcc.PostBatchItemResult) = ClsPoAcc.ValdationPostBatch(batch, branchId)
                    Dim rowIndexes As New List(Of Integer)
                    Dim succeeded As New List(Of Boolean)
                    For Each r As ClsPostingAcc.PostBatchItemResult In results
                        rowIndexes.Add(r.RowIndex)
                        succeeded.Add(r.Succeeded)
                        work.ProcessedCount += 1
                        If r.Succeeded Then work.SucceededCount += 1 Else work.FailedCount += 1
                        work.LastRowIndex = r.RowIndex
                        work.LastPostSucceeded = r.Succeeded
                    Next
                    work.BatchRowIndexes = rowIndexes
                    work.BatchSucceeded = succeeded
                    ' The percent is processed × PostProgressMax / total; for example, 7 of 20
                    ' with a maximum of 100 gives 35. The state array is read by position in
                    ' ProgressChanged: branch, branch number, branch count, rows, successes,
                    ' processed, succeeded. New lists are built for every batch, so the UI thread
                    ' never reads a list the worker is still filling.
                    backgroundWorker1.ReportProgress(CInt(work.ProcessedCount * PostProgressMax / work.TotalCount), New Object() {branchId, b + 1, branches.Count, rowIndexes, succeeded, work.ProcessedCount, work.SucceededCount})
                    ' At a chosen speed a batch takes at least batch size / rate seconds.
                    If work.PostTargetRate > 0 Then
                        ' For example, a batch of 3 at 3 per second must take 1000 ms; if 400 ms
                        ' were spent, the worker sleeps 600 ms, and slower batches do not wait.
                        Dim waitMs As Integer = CInt(1000 * batch.Count / work.PostTargetRate - (DateTime.Now - batchStart).TotalMilliseconds)
                        If waitMs > 0 Then Threading.Thread.Sleep(waitMs)
                    End If
                Next
            Finally
                ' Runs in Finally, so the branch is closed after an exception or a cancel as well.
                ClsPoAcc.ZeroGaid(branchId)
            End Try
            ' A cancel stops all remaining branches, not just the current one.
            If e.Cancel Then Exit For
        Next
        work.IsFinishing = True
        e.Result = work
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Posted rows get TypePost True and turn green; failed rows only turn
    ''' pink, so they still count as unposted. Failures are counted as processed, so they are not
    ''' included in the remaining count.
    ''' </summary>
    Private Sub backgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles backgroundWorker1.ProgressChanged
        Dim state As Object() = CType(e.UserState, Object())
        Dim rowIndexes As List(Of Integer) = CType(state(3), List(Of Integer))
        Dim succeeded As List(Of Boolean) = CType(state(4), List(Of Boolean))
        For i As Integer = 0 To rowIndexes.Count - 1
            If rowIndexes(i) >= 0 AndAlso rowIndexes(i) < DGVINVOICE.Rows.Count Then
                Dim row As DataGridViewRow = DGVINVOICE.Rows(rowIndexes(i))
                If succeeded(i) Then
                    row.Cells("TypePost").Value = True
                    row.DefaultCellStyle.BackColor = Color.PaleGreen
                Else
                    row.DefaultCellStyle.BackColor = Color.LightPink
                End If
            End If
        Next
        UpdateCurrentPostingBranchLabel(CStr(state(0)), CInt(state(1)), CInt(state(2)))
        Dim total As Integer = CInt(lblPostTotal.Text)
        UpdatePostStatsDisplay(total, CInt(state(6)), total - CInt(state(5)), DateTime.Now - postingStartTime, e.ProgressPercentage)
    End Sub

    Private Sub backgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles backgroundWorker1.RunWorkerCompleted
        ' Elapsed time is taken before the re-query, so reloading the grid is not counted.
        If postingElapsedTimer IsNot Nothing Then postingElapsedTimer.Stop()
        isPostingRunning = False
        Dim elapsed As TimeSpan = DateTime.Now - postingStartTime
        ' When a close was requested during the run, the form closes without refreshing.
        If cancelPostingOnClose Then
            Me.Close()
            Exit Sub
        End If
        ' lblPostTotal still holds the count set when Post started.
        Dim sentCount As Integer = CInt(lblPostTotal.Text)
        ' The grid is read again with only what is still unposted; the Post button stays locked.
        FillGridSearch(False, True, False)
        Dim notPosted As Integer = GetGridDocumentCount()
        ' Posted is the difference between sent and still unposted, and the bar is set to full.
        UpdatePostStatsDisplay(sentCount, CalcPostedCount(sentCount, notPosted), notPosted, elapsed, PostProgressMax)
        ClearCurrentPostingBranchLabel()
        ' Show is re-enabled only with permission 219; Post stays locked until the next Show.
        BtnShow.Enabled = ClsPer.HasPermission(PermissionString, 219)
        UpdatePostButtonEnabled()
    End Sub

End Class
