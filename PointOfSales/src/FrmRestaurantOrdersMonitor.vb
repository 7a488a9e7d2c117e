' Shows the current branch's open sales orders as cards on a scrolling panel. The orders are read
' on a thread-pool thread and the results are applied back on the UI thread. The header and card
' host are built in code at load. The first query is deferred until just after the form is shown;
' after that the refresh timer, the Refresh button and the group checkbox call LoadOrders again.
' ReadOrders runs a header query and one batched details query, then shapes each order's lines
' with CollectLines and either MergeLines or GroupLines, and RenderOrders and BuildCard lay the
' cards out. A timer refresh that finds more orders than last time plays a sound and flashes the
' count badge, and each card's close button marks its invoice closed and reloads.
Imports System.Data.SqlClient

Public Class FrmRestaurantOrdersMonitor

    ''' <summary>
    ''' Per-order data built on the background thread. Only one of Groups or Items is filled, chosen
    ''' by the group flag captured when the load started, and BuildCard picks between them by
    ''' testing Groups.Count.
    ''' </summary>
    Private Class OrderCardData
        Public InvoiceCode As Integer
        Public InvoiceId As Integer
        Public TablePosNo As Integer
        Public OrderPosNo As Integer
        Public DateGr As String
        Public TimeIn As String
        Public Note As String
        ''' <summary>
        ''' OrderAt is only meaningful when HasOrderAt is True; TryParseOrderAt sets both from
        ''' DateGr and TimeIn.
        ''' </summary>
        Public OrderAt As DateTime
        Public HasOrderAt As Boolean
        Public Groups As New List(Of ItemGroupData)
        Public Items As New List(Of LineItemData)
    End Class

    ''' <summary>
    ''' One section of a card in group mode; its Items already have duplicates merged.
    ''' </summary>
    Private Class ItemGroupData
        Public GroupName As String
        Public Items As New List(Of LineItemData)
    End Class

    ''' <summary>
    ''' One detail row of an order; GroupId comes from the item's MDCodeGroup and is 0 when that
    ''' column is null.
    ''' </summary>
    Private Class LineItemData
        Public GroupId As Integer
        Public ItemName As String
        Public Quantity As Double
        Public Unit As String
        Public NotesItem As String
    End Class

    Private Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Set once on Load; it selects every T text and mirrors the card layout horizontally.
    ''' </summary>
    Private IsArabic As Boolean
    Private ShowByItemGroup As Boolean = False
    ''' <summary>
    ''' -1 means no load has completed yet, so the first result can never raise the new-order alert;
    ''' after that it holds the order count of the last successful render.
    ''' </summary>
    Private LastOrderCount As Integer = -1
    ''' <summary>
    ''' True from the moment a load is queued until the UI callback's Finally runs, or until posting
    ''' fails, so overlapping calls return early instead of stacking up.
    ''' </summary>
    Private IsLoading As Boolean = False

    Private HeaderPanel As Panel
    Private LblTitle As Label
    Private LblCount As Label
    Private LblStatus As Label
    Private ChkGroups As CheckBox
    Private BtnRefresh As Button
    Private CardsHost As Panel

    ''' <summary>
    ''' The language must be known before BuildChrome runs, because BuildChrome reads Me.Text and T;
    ''' any exception here is shown in the title bar instead of being raised.
    ''' </summary>
    Private Sub FrmRestaurantOrdersMonitor_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            ' Only the exact text "ar-Sa" selects Arabic mode; any other value gives English.
            IsArabic = (currentLanguage = "ar-Sa")
            Me.Text = T("مراقبة طلبات المبيعات POS", "Sales Orders Monitor")
            BuildChrome()
        Catch ex As Exception
            Me.Text = ex.Message
        End Try
    End Sub

    Private Sub FrmRestaurantOrdersMonitor_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Defer first load so the form UI paints immediately
        Dim deferTimer As New Timer()
        deferTimer.Interval = 150
        ' The 150 ms one-shot lets the empty form paint first; the timer stops and disposes itself
        ' on its first tick, so it fires only once.
        AddHandler deferTimer.Tick, Sub()
                                        deferTimer.Stop()
                                        deferTimer.Dispose()
                                        Try
                                            ' Maximizing is wrapped so that a failure here cannot
                                            ' stop the first load.
                                            Me.WindowState = FormWindowState.Maximized
                                        Catch
                                        End Try
                                        LoadOrdersFirst()
                                    End Sub
        deferTimer.Start()
    End Sub

    Private Sub LoadOrdersFirst()
        ' LoadOrders only queues the work and returns, so the refresh timer is enabled right away.
        ' This first call passes False and therefore never raises the alert.
        LoadOrders(False)
        If RefreshTimer IsNot Nothing Then
            RefreshTimer.Enabled = True
        End If
    End Sub

    Private Sub FrmRestaurantOrdersMonitor_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stopping the timer here keeps ticks from starting loads while the form is being torn
        ' down.
        RefreshTimer.Enabled = False
    End Sub

    Private Sub RefreshTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshTimer.Tick
        ' This is the only caller that passes True, so only timer refreshes can play the new-order
        ' sound.
        LoadOrders(True)
    End Sub

    ''' <summary>
    ''' Picks the Arabic or English text by IsArabic; for example, T(..., "Refresh") gives "Refresh"
    ''' in English mode.
    ''' </summary>
    Private Function T(ByVal ar As String, ByVal en As String) As String
        If IsArabic Then
            Return ar
        Else
            Return en
        End If
    End Function

    ''' <summary>
    ''' Docked controls are laid out from the last added to the first. BtnRefresh therefore takes
    ''' the far right, followed leftwards by ChkGroups, LblStatus and LblCount, and LblTitle fills
    ''' the rest. In the same way HeaderPanel docks to the top before CardsHost fills the remaining
    ''' space.
    ''' </summary>
    Private Sub BuildChrome()
        HeaderPanel = New Panel()
        HeaderPanel.Dock = DockStyle.Top
        HeaderPanel.Height = 58
        HeaderPanel.BackColor = Color.White
        HeaderPanel.Padding = New Padding(12, 8, 12, 8)

        LblTitle = New Label()
        LblTitle.AutoSize = False
        ' Copies the caption, so Load must set Me.Text before calling this method.
        LblTitle.Text = Me.Text
        LblTitle.Font = New Font("Tahoma", 14, FontStyle.Bold)
        LblTitle.ForeColor = Color.FromArgb(47, 82, 117)
        LblTitle.TextAlign = ContentAlignment.MiddleLeft
        LblTitle.Dock = DockStyle.Fill

        LblCount = New Label()
        LblCount.AutoSize = False
        LblCount.Width = 140
        LblCount.Dock = DockStyle.Right
        LblCount.TextAlign = ContentAlignment.MiddleCenter
        LblCount.Font = New Font("Tahoma", 11, FontStyle.Bold)
        LblCount.ForeColor = Color.White
        LblCount.BackColor = Color.FromArgb(47, 82, 117)
        LblCount.Margin = New Padding(8)

        LblStatus = New Label()
        LblStatus.AutoSize = False
        LblStatus.Width = 180
        LblStatus.Dock = DockStyle.Right
        LblStatus.TextAlign = ContentAlignment.MiddleCenter
        LblStatus.ForeColor = Color.FromArgb(20, 120, 60)
        LblStatus.Font = New Font("Tahoma", 9, FontStyle.Bold)

        ChkGroups = New CheckBox()
        ChkGroups.AutoSize = False
        ChkGroups.Width = 150
        ChkGroups.Dock = DockStyle.Right
        ChkGroups.Text = T("حسب التصنيفات", "By Groups")
        ChkGroups.TextAlign = ContentAlignment.MiddleLeft
        ' Checked is assigned before the handler is attached, so building the controls never
        ' triggers a load.
        ChkGroups.Checked = ShowByItemGroup
        AddHandler ChkGroups.CheckedChanged, AddressOf ChkGroups_CheckedChanged

        BtnRefresh = New Button()
        BtnRefresh.Width = 110
        BtnRefresh.Dock = DockStyle.Right
        BtnRefresh.Text = T("تحديث", "Refresh")
        BtnRefresh.FlatStyle = FlatStyle.Flat
        BtnRefresh.BackColor = Color.FromArgb(47, 82, 117)
        BtnRefresh.ForeColor = Color.White
        BtnRefresh.Font = New Font("Tahoma", 9, FontStyle.Bold)
        AddHandler BtnRefresh.Click, AddressOf BtnRefresh_Click

        HeaderPanel.Controls.Add(LblTitle)
        HeaderPanel.Controls.Add(LblCount)
        HeaderPanel.Controls.Add(LblStatus)
        HeaderPanel.Controls.Add(ChkGroups)
        HeaderPanel.Controls.Add(BtnRefresh)

        CardsHost = New Panel()
        CardsHost.Dock = DockStyle.Fill
        CardsHost.AutoScroll = True
        ' Card coordinates are computed by hand for both languages, so mirroring is turned off
        ' here and on every card control.
        CardsHost.RightToLeft = RightToLeft.No
        CardsHost.BackColor = Color.FromArgb(245, 247, 250)

        Me.Controls.Add(CardsHost)
        Me.Controls.Add(HeaderPanel)
    End Sub

    ''' <summary>
    ''' If a load is already running, LoadOrders returns at once; that load's Finally then sees the
    ''' changed flag and starts a fresh load.
    ''' </summary>
    Private Sub ChkGroups_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ShowByItemGroup = ChkGroups.Checked
        LoadOrders(False)
    End Sub

    Private Sub BtnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs)
        LoadOrders(False)
    End Sub

    ' ----- Responsive card width -----
    Private Function CalcCardWidth() As Integer
        ' Example: a host 1200 px wide gives 3 columns and (1200-36)\3-8 = 380. At 800 px it gives
        ' 2 columns and 374; at 500 px, 1 column and 456. Any host narrower than 316 px is clamped
        ' to 280.
        Dim columns As Integer = 3
        Dim width As Integer = CardsHost.ClientSize.Width
        If width < 980 Then columns = 2
        If width < 660 Then columns = 1
        Dim w As Integer = (width - 36) \ columns - 8
        If w < 280 Then w = 280
        Return w
    End Function

    ' ----- Data loading (background thread) -----
    Private Sub LoadOrders(ByVal fromTimer As Boolean)
        ' The second guard covers calls made before BuildChrome has created the controls.
        If IsLoading Then Exit Sub
        If CardsHost Is Nothing OrElse LblStatus Is Nothing Then Exit Sub

        IsLoading = True
        LblStatus.Text = T("جاري التحميل", "Loading")

        ' The flags are copied so the worker uses the values as they were when the load was
        ' queued; byGroup is also compared later to detect a toggle made during the load.
        Dim arabic As Boolean = IsArabic
        Dim byGroup As Boolean = ShowByItemGroup

        System.Threading.ThreadPool.QueueUserWorkItem(
            Sub()
                ' Exceptions from ReadOrders are caught into errMsg, because an exception escaping
                ' a thread-pool work item would end the process.
                Dim orders As List(Of OrderCardData) = Nothing
                Dim errMsg As String = ""
                Try
                    orders = ReadOrders(arabic, byGroup)
                Catch ex As Exception
                    errMsg = ex.Message
                End Try

                ' Apply results on UI thread
                Try
                    ' BeginInvoke needs a live window handle. If the form is gone, the flag is
                    ' cleared and nothing is posted, and the outer Catch clears it if the form
                    ' closes between this check and the call.
                    If Me.IsDisposed OrElse Not Me.IsHandleCreated Then
                        Me.IsLoading = False
                        Exit Sub
                    End If
                    Me.BeginInvoke(CType(Sub()
                                             Try
                                                 ' The form can close between the posting of this
                                                 ' delegate and its execution, so disposal is checked
                                                 ' again on the UI thread.
                                                 If Me.IsDisposed Then Exit Sub
                                                 If errMsg <> "" Then
                                                     Me.LblStatus.Text = ""
                                                     Me.ShowLoadError(errMsg)
                                                 Else
                                                     Me.RenderOrders(orders)
                                                     Me.LblCount.Text = Me.T("العدد", "Count") & " : " & orders.Count.ToString()
                                                     Me.LblStatus.Text = ""
                                                     ' The alert fires only on a timer refresh, after at
                                                     ' least one earlier load, and when the count grows;
                                                     ' for example, last 4 and now 5. A Refresh click
                                                     ' that reads 5 just stores the count silently. Only
                                                     ' counts are compared, so one order closed and one
                                                     ' added between ticks gives no alert.
                                                     If fromTimer AndAlso Me.LastOrderCount >= 0 AndAlso orders.Count > Me.LastOrderCount Then
                                                         Me.PlayNewOrderSound()
                                                         Me.FlashCount()
                                                     End If
                                                     Me.LastOrderCount = orders.Count
                                                 End If
                                             Catch ex As Exception
                                                 Me.ShowLoadError(ex.Message)
                                             Finally
                                                 Me.IsLoading = False
                                                 ' Example: a load starts with byGroup False and the
                                                 ' user ticks the checkbox meanwhile. The checkbox's
                                                 ' own call returned early because IsLoading was
                                                 ' True, so this line reloads with the new mode.
                                                 If Not Me.IsDisposed AndAlso byGroup <> Me.ShowByItemGroup Then Me.LoadOrders(False)
                                             End Try
                                         End Sub, MethodInvoker))
                Catch
                    Me.IsLoading = False
                End Try
            End Sub)
    End Sub

    ''' <summary>
    ''' Replaces all cards with one red message label at least 420 px wide.
    ''' </summary>
    Private Sub ShowLoadError(ByVal message As String)
        CardsHost.SuspendLayout()
        ' DisposeChildren releases the old cards' handles and fonts, and Clear then empties the
        ' collection.
        DisposeChildren(CardsHost)
        CardsHost.Controls.Clear()
        Dim lbl As New Label()
        lbl.AutoSize = False
        lbl.Width = Math.Max(420, CardsHost.ClientSize.Width - 40)
        lbl.Height = 120
        lbl.TextAlign = ContentAlignment.MiddleCenter
        lbl.Font = New Font("Tahoma", 10, FontStyle.Bold)
        lbl.ForeColor = Color.Firebrick
        lbl.Text = message
        CardsHost.Controls.Add(lbl)
        CardsHost.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches no controls. It uses only its parameters, BranchID,
    ''' FinancialID and the connection string, and makes two or three queries in total.
    ''' </summary>
    Private Function ReadOrders(ByVal arabic As Boolean, ByVal byGroup As Boolean) As List(Of OrderCardData)
        Dim orders As New List(Of OrderCardData)

        ' Limit to open orders from the last day
        Dim sinceDate As String = DateAdd(DateInterval.Day, -1, Now()).ToString("yyyy/MM/dd")

        ' Open orders, excluding returns
        Dim SqlQuery As String = "Select TOP 200 InvoiceCode, InvoiceID, FrmValue, ISNULL(TablePosNo,0) as TablePosNo, ISNULL(OrderPosNo,0) as OrderPosNo, DateGr, TimeIN, ISNULL(CAST(Note as nvarchar(400)),'') as Note" &
                                 " from AllInvoices WITH (NOLOCK)" &
                                 " where BranchID=" & BranchID & " and FinancialID=" & FinancialID &
                                 " and ISNULL(TypeCloseOrderPos,0)=0 and (FrmValue=29 or (FrmValue=9 and ISNULL(TypeReturn,0)=0))" &
                                 " and DateGr>='" & sinceDate & "'" &
                                 " order by DateGr desc, TimeIN desc"
        ' The date filter compares DateGr with yesterday as yyyy/MM/dd text, so it keeps all of
        ' yesterday and today; the exact 24-hour cut is made per order below. At most the 200
        ' newest headers are read.
        Dim TableOrders As DataTable = FillTable(SqlQuery)
        ' Returning here also avoids building the details query with an empty IN list.
        If TableOrders.Rows.Count = 0 Then Return orders

        ' Collect invoice codes for a single details query
        Dim codes As New List(Of String)
        ' Each code passes through Val and ToString, so the IN list is built from numeric text
        ' only.
        For Each row As DataRow In TableOrders.Rows
            codes.Add(Val(row("InvoiceCode")).ToString())
        Next
        Dim codesCsv As String = String.Join(",", codes.ToArray())

        ' In English mode, ItemNameEng is used unless it is null or empty, in which case ItemName
        ' is used; Arabic mode always uses ItemName. Unit names follow the same rule.
        Dim nameColName As String = If(arabic, "ISNULL(i.ItemName,'')", "ISNULL(NULLIF(i.ItemNameEng,''), ISNULL(i.ItemName,''))")
        Dim unitColName As String = If(arabic, "ISNULL(u.MName,'')", "ISNULL(NULLIF(u.MNameEng,''), ISNULL(u.MName,''))")
        Dim SqlDetails As String = "Select h.InvoiceCode, h.InvoiceID, h.FrmValue, ISNULL(i.MDCodeGroup,0) as MDCodeGroup," &
                                   " " & nameColName & " as ItemName, " & unitColName & " as UnitName, ISNULL(d.Quantity,0) as Quantity," &
                                   " ISNULL(CAST(d.NotesItem as nvarchar(255)),'') as NotesItem" &
                                   " from AllInvoicesDetails d WITH (NOLOCK)" &
                                   " inner join AllInvoices h WITH (NOLOCK) on h.InvoiceCode=d.InvoiceCode" &
                                   " inner join Items i WITH (NOLOCK) on i.ItemID=d.ItemID" &
                                   " left join MainData u WITH (NOLOCK) on u.MDCode=d.UnitID" &
                                   " where d.InvoiceCode in (" & codesCsv & ") and ISNULL(d.ProductItem,'0')='0'"
        ' One query fetches the lines of every listed invoice, skipping rows whose ProductItem is
        ' not '0'; each order then picks its own rows from this table in CollectLines.
        Dim tableDetails As DataTable = FillTable(SqlDetails)

        ' Group names are only queried in group mode; otherwise the dictionary stays Nothing,
        ' which GroupLines also accepts.
        Dim groupNames As Dictionary(Of Integer, String) = Nothing
        If byGroup Then
            groupNames = ReadGroups(arabic)
        End If

        For Each order As DataRow In TableOrders.Rows
            Dim card As New OrderCardData()
            card.InvoiceCode = CInt(Val(order("InvoiceCode")))
            card.InvoiceId = CInt(Val(order("InvoiceID")))
            card.TablePosNo = CInt(Val(order("TablePosNo")))
            card.OrderPosNo = CInt(Val(order("OrderPosNo")))
            card.DateGr = order("DateGr").ToString()
            card.TimeIn = order("TimeIN").ToString()
            card.Note = order("Note").ToString()
            card.HasOrderAt = TryParseOrderAt(card.DateGr, card.TimeIn, card.OrderAt)

            ' Drop open orders older than 24 hours
            If card.HasOrderAt Then
                ' Orders whose date and time could not be parsed are kept, because only a parsed
                ' OrderAt can be compared with the cutoff.
                If card.OrderAt < DateTime.Now.AddHours(-24) Then
                    Continue For
                End If
            End If

            ' Lines are matched on the header's InvoiceID and FrmValue, which the details query
            ' takes from the joined header row.
            Dim lines As List(Of LineItemData) = CollectLines(tableDetails, card.InvoiceId, CInt(Val(order("FrmValue"))))

            ' Only one of the two lists is filled, matching the mode the load started in.
            If byGroup Then
                card.Groups = GroupLines(lines, groupNames)
            Else
                card.Items = MergeLines(lines)
            End If
            orders.Add(card)
        Next
        Return orders
    End Function

    ''' <summary>
    ''' Scans the whole details table for each order, keeping rows in table order, so the work grows
    ''' with orders times detail rows.
    ''' </summary>
    Private Function CollectLines(ByVal details As DataTable, ByVal invoiceId As Integer, ByVal frmValue As Integer) As List(Of LineItemData)
        Dim lines As New List(Of LineItemData)
        For Each row As DataRow In details.Rows
            If CInt(Val(row("InvoiceID"))) <> invoiceId Then Continue For
            If CInt(Val(row("FrmValue"))) <> frmValue Then Continue For
            Dim line As New LineItemData()
            line.GroupId = CInt(Val(row("MDCodeGroup")))
            line.ItemName = row("ItemName").ToString()
            line.Unit = row("UnitName").ToString()
            line.Quantity = Val(row("Quantity"))
            line.NotesItem = row("NotesItem").ToString()
            lines.Add(line)
        Next
        Return lines
    End Function

    ' Merge identical items (same name, unit and note) by summing quantity
    Private Function MergeLines(ByVal lines As List(Of LineItemData)) As List(Of LineItemData)
        ' The first occurrence fixes a line's position and GroupId. Example: "Tea / cup / no
        ' sugar" with quantity 1, then the same line with quantity 2, becomes one line with
        ' quantity 3; the same item with a different note stays separate.
        Dim merged As New List(Of LineItemData)
        For Each line As LineItemData In lines
            Dim existing As LineItemData = FindSameItem(merged, line)
            If existing Is Nothing Then
                merged.Add(CloneLine(line))
            Else
                existing.Quantity += line.Quantity
            End If
        Next
        Return merged
    End Function

    ''' <summary>
    ''' Groups are keyed by GroupId and named from groupNames, falling back to the id as text, such
    ''' as "0" for items with no group. Example: lines in groups 7, 3, 7 give sections 3 then 7,
    ''' with group 7's repeats merged.
    ''' </summary>
    Private Function GroupLines(ByVal lines As List(Of LineItemData), ByVal groupNames As Dictionary(Of Integer, String)) As List(Of ItemGroupData)
        Dim groupsMap As New Dictionary(Of Integer, ItemGroupData)
        Dim order As New List(Of Integer)
        For Each line As LineItemData In lines
            If Not groupsMap.ContainsKey(line.GroupId) Then
                Dim g As New ItemGroupData()
                If groupNames IsNot Nothing AndAlso groupNames.ContainsKey(line.GroupId) AndAlso groupNames(line.GroupId) <> "" Then
                    g.GroupName = groupNames(line.GroupId)
                Else
                    g.GroupName = line.GroupId.ToString()
                End If
                groupsMap.Add(line.GroupId, g)
                order.Add(line.GroupId)
            End If
            ' Merge identical items inside the group by summing quantity
            Dim dest As ItemGroupData = groupsMap(line.GroupId)
            Dim existing As LineItemData = FindSameItem(dest.Items, line)
            If existing Is Nothing Then
                dest.Items.Add(CloneLine(line))
            Else
                existing.Quantity += line.Quantity
            End If
        Next
        ' Sections are ordered by numeric group id, not by name or by first appearance.
        order.Sort()
        Dim result As New List(Of ItemGroupData)
        For Each key As Integer In order
            result.Add(groupsMap(key))
        Next
        Return result
    End Function

    ''' <summary>
    ''' Linear search on name, unit and note only; GroupId and Quantity are not compared, so in
    ''' MergeLines the same item from two groups becomes one line.
    ''' </summary>
    Private Function FindSameItem(ByVal items As List(Of LineItemData), ByVal line As LineItemData) As LineItemData
        For Each item As LineItemData In items
            If item.ItemName = line.ItemName AndAlso item.Unit = line.Unit AndAlso item.NotesItem = line.NotesItem Then
                Return item
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Merging adds to the copy, so the lines returned by CollectLines are never changed.
    ''' </summary>
    Private Function CloneLine(ByVal line As LineItemData) As LineItemData
        Dim copy As New LineItemData()
        copy.GroupId = line.GroupId
        copy.ItemName = line.ItemName
        copy.Unit = line.Unit
        copy.NotesItem = line.NotesItem
        copy.Quantity = line.Quantity
        Return copy
    End Function

    ''' <summary>
    ''' Reads group names for MFrmValue 2 rows belonging to branch 0 or to the current branch; when
    ''' an MDCode appears more than once, the first row read wins.
    ''' </summary>
    Private Function ReadGroups(ByVal arabic As Boolean) As Dictionary(Of Integer, String)
        Dim dict As New Dictionary(Of Integer, String)
        Dim colName As String = If(arabic, "MName", "ISNULL(NULLIF(MNameEng,''), MName)")
        Dim sql As String = "Select MDCode, " & colName & " as GName from MainData WITH (NOLOCK)" &
                            " where MFrmValue=2 and (MBranchID=0 or MBranchID=" & BranchID & ")"
        Dim table As DataTable = FillTable(sql)
        For Each row As DataRow In table.Rows
            Dim key As Integer = CInt(Val(row("MDCode")))
            If Not dict.ContainsKey(key) Then dict.Add(key, row("GName").ToString())
        Next
        Return dict
    End Function

    ''' <summary>
    ''' Opens a new connection per call; the adapter opens and closes it around Fill. The 20-second
    ''' timeout applies to each query, and errors propagate to the worker's Catch in LoadOrders.
    ''' </summary>
    Private Function FillTable(ByVal sql As String) As DataTable
        Dim table As New DataTable()
        Using cnn As New SqlConnection(SqlConstring)
            Using da As New SqlDataAdapter(sql, cnn)
                da.SelectCommand.CommandTimeout = 20
                da.Fill(table)
            End Using
        End Using
        Return table
    End Function

    ''' <summary>
    ''' Parses with invariant culture and exact formats only. If TimeIn is empty, Trim removes the
    ''' trailing space and a date-only pattern gives midnight; H:mm accepts one-digit hours. On
    ''' failure it returns False and orderAt holds DateTime's default.
    ''' </summary>
    Private Function TryParseOrderAt(ByVal dateGr As String, ByVal timeIn As String, ByRef orderAt As DateTime) As Boolean
        Dim combined As String = (dateGr & " " & timeIn).Trim()
        Dim formats() As String = {"yyyy/MM/dd HH:mm:ss", "yyyy/MM/dd HH:mm", "yyyy/MM/dd H:mm", "yyyy/MM/dd",
                                   "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd"}
        Return DateTime.TryParseExact(combined, formats, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, orderAt)
    End Function

    ''' <summary>
    ''' Example: 135 minutes gives "2 hours ago", 90 gives "1 hour ago", and 1500 gives hours 25 and
    ''' days 1, so "1 day ago". Times in the future are clamped to "Just now", and an unparsed time
    ''' shows a dash.
    ''' </summary>
    Private Function FormatTimeAgo(ByVal orderAt As DateTime, ByVal hasValue As Boolean) As String
        If Not hasValue Then Return "—"
        ' Floor means 59.9 minutes counts as 59, which still reads in minutes.
        Dim minutes As Integer = CInt(Math.Floor((DateTime.Now - orderAt).TotalMinutes))
        If minutes < 0 Then minutes = 0
        Dim hours As Integer = minutes \ 60
        Dim days As Integer = hours \ 24
        If IsArabic Then
            If minutes < 1 Then Return "منذ لحظات"
            If minutes < 60 Then Return "منذ " & minutes & " دقيقة"
            If minutes < 120 Then Return "منذ ساعة"
            If hours < 24 Then Return "منذ " & hours & " ساعة"
            If days = 1 Then Return "منذ يوم"
            Return "منذ " & days & " يوم"
        Else
            If minutes < 1 Then Return "Just now"
            If minutes < 60 Then Return minutes & " min ago"
            If minutes < 120 Then Return "1 hour ago"
            If hours < 24 Then Return hours & " hours ago"
            If days = 1 Then Return "1 day ago"
            Return days & " days ago"
        End If
    End Function

    ''' <summary>
    ''' Walks depth-first from the last index down, because disposing a control removes it from its
    ''' parent's collection and would shift higher indices. Each font is read before Dispose and
    ''' released afterwards, unless it is the very object the parent reports, meaning it was
    ''' inherited rather than created for that control.
    ''' </summary>
    Private Sub DisposeChildren(ByVal parent As Control)
        For i As Integer = parent.Controls.Count - 1 To 0 Step -1
            Dim c As Control = parent.Controls(i)
            DisposeChildren(c)
            Dim f As Font = c.Font
            c.Dispose()
            If f IsNot parent.Font Then f.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Cards are placed by hand in rows. Each card starts 8 px after the previous one, and a row's
    ''' height is set by its tallest card.
    ''' </summary>
    Private Sub RenderOrders(ByVal orders As List(Of OrderCardData))
        CardsHost.SuspendLayout()
        DisposeChildren(CardsHost)
        CardsHost.Controls.Clear()
        ' With no orders, a gray placeholder is shown and layout resumes before returning.
        If orders.Count = 0 Then
            Dim none As New Label()
            none.AutoSize = False
            none.Width = Math.Max(320, CardsHost.ClientSize.Width - 40)
            none.Height = 160
            none.TextAlign = ContentAlignment.MiddleCenter
            none.Font = New Font("Tahoma", 14, FontStyle.Bold)
            none.ForeColor = Color.Gray
            none.Text = T("لا توجد طلبات مفتوحة", "No open orders")
            CardsHost.Controls.Add(none)
            CardsHost.ResumeLayout()
            Exit Sub
        End If

        Dim cardWidth As Integer = CalcCardWidth()
        Dim x As Integer = 8
        Dim y As Integer = 8
        Dim rowHeight As Integer = 0
        Dim hostWidth As Integer = CardsHost.ClientSize.Width
        ' A host under 100 px wide is treated as not laid out yet, so the form's width is used
        ' instead.
        If hostWidth < 100 Then hostWidth = Me.ClientSize.Width
        For Each order As OrderCardData In orders
            Dim card As Panel = BuildCard(order, cardWidth)
            ' The x > 8 test lets the first card of a row be placed even if it is wider than the
            ' host. Example: host 1200 and card 380 place cards at x 8, 396 and 784, and the
            ' fourth card wraps because 1172 + 388 > 1200.
            If x > 8 AndAlso (x + card.Width + 8) > hostWidth Then
                x = 8
                y += rowHeight + 8
                rowHeight = 0
            End If
            card.Location = New Point(x, y)
            CardsHost.Controls.Add(card)
            x += card.Width + 8
            If card.Height > rowHeight Then rowHeight = card.Height
        Next
        CardsHost.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Builds a 78 px header with the table badge, the invoice text and the close button, above a
    ''' body of group titles, item rows and the note. The card's height is the sum of the two, and
    ''' positions are mirrored for Arabic mode.
    ''' </summary>
    Private Function BuildCard(ByVal order As OrderCardData, ByVal cardWidth As Integer) As Panel
        Dim card As New Panel()
        card.Width = cardWidth
        card.BackColor = Color.White
        card.Margin = New Padding(8)
        card.BorderStyle = BorderStyle.FixedSingle
        card.RightToLeft = RightToLeft.No

        ' Header
        Dim header As New Panel()
        header.Location = New Point(0, 0)
        header.Size = New Size(cardWidth, 78)
        header.BackColor = Color.FromArgb(47, 82, 117)
        header.RightToLeft = RightToLeft.No

        ' Table number badge
        Dim btnNo As New Label()
        btnNo.Size = New Size(36, 36)
        btnNo.TextAlign = ContentAlignment.MiddleCenter
        btnNo.BackColor = Color.White
        btnNo.ForeColor = Color.FromArgb(47, 82, 117)
        btnNo.Font = New Font("Tahoma", 9, FontStyle.Bold)
        btnNo.RightToLeft = RightToLeft.No
        ' Table number 0 is shown as "-".
        btnNo.Text = If(order.TablePosNo = 0, "-", order.TablePosNo.ToString())

        ' Invoice info
        Dim lblInv As New Label()
        lblInv.AutoSize = False
        lblInv.ForeColor = Color.White
        lblInv.Font = New Font("Tahoma", 9, FontStyle.Bold)
        lblInv.RightToLeft = RightToLeft.No
        lblInv.TextAlign = If(IsArabic, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
        Dim orderNoText As String = ""
        ' The order-number line is added only when OrderPosNo is non-zero, so the label then has
        ' three lines instead of two.
        If order.OrderPosNo <> 0 Then orderNoText = vbCrLf & T("رقم الطلب", "Order No.") & " : " & order.OrderPosNo.ToString()
        lblInv.Text = T("رقم الفاتورة", "Invoice No") & " : " & order.InvoiceId.ToString() & orderNoText & vbCrLf &
                      order.DateGr & "  " & order.TimeIn & "    " & FormatTimeAgo(order.OrderAt, order.HasOrderAt)

        Dim btnClose As New Button()
        btnClose.Size = New Size(96, 32)
        btnClose.Text = T("إقفال الطلب", "Close Order")
        btnClose.BackColor = Color.FromArgb(40, 167, 69)
        btnClose.ForeColor = Color.White
        btnClose.FlatStyle = FlatStyle.Flat
        btnClose.Font = New Font("Tahoma", 8, FontStyle.Bold)
        btnClose.RightToLeft = RightToLeft.No
        ' The button carries InvoiceCode, not the InvoiceId shown on the card, because
        ' CloseOrder_Click updates by InvoiceCode.
        btnClose.Tag = order.InvoiceCode
        AddHandler btnClose.Click, AddressOf CloseOrder_Click

        If IsArabic Then
            ' Table: far right; Close button: far left
            btnNo.Location = New Point(cardWidth - 46, 20)
            btnClose.Location = New Point(8, 22)
            lblInv.Location = New Point(112, 6)
            ' Example with a card 380 px wide: in Arabic mode the label spans 112 to 326 and the
            ' badge sits at 334. In English mode the label spans 50 to 268 and the button sits at
            ' 276, leaving 8 px gaps in both cases.
            lblInv.Size = New Size(cardWidth - 46 - 112 - 8, 66)
        Else
            ' Table: far left; Close button: far right
            btnNo.Location = New Point(8, 20)
            btnClose.Location = New Point(cardWidth - 104, 22)
            lblInv.Location = New Point(50, 6)
            lblInv.Size = New Size(cardWidth - 162, 66)
        End If

        header.Controls.Add(btnNo)
        header.Controls.Add(lblInv)
        header.Controls.Add(btnClose)

        ' Body
        Dim body As New Panel()
        ' The body starts at 78, directly under the header.
        body.Location = New Point(0, header.Bottom)
        body.Width = cardWidth
        body.BackColor = Color.White
        body.RightToLeft = RightToLeft.No

        Dim y As Integer = 6

        ' A card built in group mode that has no lines falls through to the Items branch, which
        ' then shows only the column headings.
        If order.Groups.Count > 0 Then
            For Each group As ItemGroupData In order.Groups
                Dim gLbl As New Label()
                gLbl.AutoSize = False
                gLbl.Location = New Point(8, y)
                gLbl.Size = New Size(cardWidth - 16, 22)
                gLbl.Font = New Font("Tahoma", 9, FontStyle.Bold)
                gLbl.ForeColor = Color.FromArgb(47, 82, 117)
                gLbl.RightToLeft = RightToLeft.No
                gLbl.TextAlign = If(IsArabic, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
                gLbl.Text = group.GroupName
                body.Controls.Add(gLbl)
                y += 24

                y = AddItemRows(body, group.Items, y, cardWidth)
            Next
        Else
            y = AddItemRows(body, order.Items, y, cardWidth)
        End If

        ' The note gets a fixed 36 px box and a 40 px step.
        If order.Note.Trim() <> "" Then
            Dim noteLbl As New Label()
            noteLbl.AutoSize = False
            noteLbl.Location = New Point(8, y)
            noteLbl.Size = New Size(cardWidth - 16, 36)
            noteLbl.ForeColor = Color.DimGray
            noteLbl.Font = New Font("Tahoma", 8, FontStyle.Bold)
            noteLbl.RightToLeft = RightToLeft.No
            noteLbl.TextAlign = If(IsArabic, ContentAlignment.TopRight, ContentAlignment.TopLeft)
            noteLbl.Text = T("الملاحظات", "Notes") & " : " & order.Note
            body.Controls.Add(noteLbl)
            y += 40
        End If

        ' Adds 8 px bottom padding below the last row.
        body.Height = y + 8

        card.Height = header.Height + body.Height
        card.Controls.Add(body)
        card.Controls.Add(header)
        Return card
    End Function

    Private Function AddItemRows(ByVal body As Panel, ByVal items As List(Of LineItemData), ByVal y As Integer, ByVal cardWidth As Integer) As Integer
        ' Layout: [item name] [qty] [unit]
        Dim unitCellW As Integer = 64     ' qty column
        Dim unitBoxW As Integer = 88      ' unit column
        Dim padX As Integer = 8
        Dim gap As Integer = 6

        ' Example with a card 380 px wide: the item column is 380-16-64-88-12 = 200. English mode
        ' places item at 8, qty at 214 and unit at 284, ending at 372; Arabic mode places item at
        ' 172, qty at 102 and unit at 8.
        Dim itemCellW As Integer = cardWidth - padX * 2 - unitCellW - unitBoxW - gap * 2
        If itemCellW < 80 Then itemCellW = 80
        Dim itemX As Integer, colX As Integer, unitContainerX As Integer
        If IsArabic Then
            ' item far right, qty then unit to the left of it
            itemX = cardWidth - padX - itemCellW
            colX = itemX - gap - unitCellW
            unitContainerX = colX - gap - unitBoxW
        Else
            ' item far left, qty then unit to the right of it
            itemX = padX
            colX = itemX + itemCellW + gap
            unitContainerX = colX + unitCellW + gap
        End If

        Dim hItem As Label = MakeCell(T("الصنف", "Item"), itemX, y, itemCellW, 22, True)
        Dim hQty As Label = MakeCell(T("الكمية", "Qty"), colX, y, unitCellW, 22, True)
        Dim hUnit As Label = MakeCell(T("الوحدة", "Unit"), unitContainerX, y, unitBoxW, 22, True)
        hItem.ForeColor = Color.FromArgb(47, 82, 117)
        hQty.ForeColor = Color.FromArgb(47, 82, 117)
        hUnit.ForeColor = Color.FromArgb(47, 82, 117)
        hQty.TextAlign = ContentAlignment.MiddleCenter
        hUnit.TextAlign = ContentAlignment.MiddleCenter
        body.Controls.Add(hItem)
        body.Controls.Add(hQty)
        body.Controls.Add(hUnit)
        y += 24

        Dim idx As Integer = 1
        For Each line As LineItemData In items
            ' A line with a note is 44 px tall and shows the note as a second line under the
            ' numbered item name.
            Dim rowHeight As Integer = If(line.NotesItem.Trim() = "", 28, 44)
            Dim itemText = idx.ToString() & ". " & line.ItemName
            If line.NotesItem.Trim() <> "" Then itemText &= vbCrLf & line.NotesItem
            Dim lItem As Label = MakeCell(itemText, itemX, y, itemCellW, rowHeight, False)
            ' "0.##" drops trailing zeros, so 2 shows "2", 1.5 shows "1.5" and 0.333 shows "0.33".
            ' The 3 px offset centres the 22 px box in a 28 px row.
            Dim lQty As Label = MakeCell(line.Quantity.ToString("0.##"), colX, y + 3, unitCellW, 22, False)
            lQty.TextAlign = ContentAlignment.MiddleCenter
            lQty.BackColor = Color.FromArgb(240, 240, 240)
            lQty.BorderStyle = BorderStyle.FixedSingle
            Dim lUnit As Label = MakeCell(line.Unit, unitContainerX, y + 3, unitBoxW, 22, False)
            lUnit.TextAlign = ContentAlignment.MiddleCenter
            lUnit.BackColor = Color.FromArgb(240, 240, 240)
            lUnit.BorderStyle = BorderStyle.FixedSingle
            Dim sep As New Panel()
            sep.BackColor = Color.FromArgb(220, 224, 230)
            ' A 1 px separator sits on the last pixel of the row.
            sep.Location = New Point(padX, y + rowHeight - 1)
            sep.Size = New Size(cardWidth - padX * 2, 1)
            body.Controls.Add(lItem)
            body.Controls.Add(lQty)
            body.Controls.Add(lUnit)
            body.Controls.Add(sep)
            y += rowHeight
            idx += 1
        Next
        Return y
    End Function

    ''' <summary>
    ''' Every cell gets its own Font, which DisposeChildren releases on the next render.
    ''' </summary>
    Private Function MakeCell(ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal header As Boolean) As Label
        Dim lbl As New Label()
        lbl.AutoSize = False
        lbl.Location = New Point(x, y)
        lbl.Size = New Size(width, height)
        lbl.Text = text
        lbl.RightToLeft = RightToLeft.No
        lbl.Font = New Font("Tahoma", 9, If(header, FontStyle.Bold, FontStyle.Regular))
        lbl.TextAlign = If(IsArabic, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
        Return lbl
    End Function

    ''' <summary>
    ''' Runs synchronously on the UI thread. The update uses the same branch, financial and FrmValue
    ''' conditions as the listing query, so it can only close orders of the kind this monitor lists.
    ''' </summary>
    Private Sub CloseOrder_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim btn As Button = TryCast(sender, Button)
        If btn Is Nothing OrElse btn.Tag Is Nothing Then Exit Sub
        Dim invoiceCode As Integer = CInt(Val(btn.Tag.ToString()))
        If invoiceCode <= 0 Then Exit Sub

        ' The button stays disabled while the update runs and is re-enabled on each failure path.
        btn.Enabled = False
        Try
            Using cnn As New SqlConnection(SqlConstring)
                cnn.Open()
                Using cmd As New SqlCommand("Update AllInvoices set TypeCloseOrderPos=1 where InvoiceCode=@InvoiceCode and BranchID=@BranchID and FinancialID=@FinancialID and (FrmValue=29 or (FrmValue=9 and ISNULL(TypeReturn,0)=0))", cnn)
                    cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Value = invoiceCode
                    cmd.Parameters.Add("@BranchID", SqlDbType.Int).Value = BranchID
                    cmd.Parameters.Add("@FinancialID", SqlDbType.Int).Value = FinancialID
                    Dim x As Integer = cmd.ExecuteNonQuery()
                    ' No row updated means the invoice no longer matches the conditions, so a
                    ' status is shown and the card stays.
                    If x <= 0 Then
                        LblStatus.Text = T("السجل غير موجود", "Record not found")
                        btn.Enabled = True
                        Exit Sub
                    End If
                End Using
            End Using
            LblStatus.Text = T("تم إقفال الطلب بنجاح", "Order Closed Successfully")
            ' The reload rebuilds and disposes all cards, including this button. If a load is
            ' already running, this call returns early and the closed card remains until the next
            ' load.
            LoadOrders(False)
        Catch ex As Exception
            LblStatus.Text = ex.Message
            btn.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Plays POS1.wav from the startup folder when that file exists, otherwise the system
    ''' exclamation sound, and falls back to Beep if playing throws.
    ''' </summary>
    Private Sub PlayNewOrderSound()
        Try
            Dim wavPath As String = Application.StartupPath & "\POS1.wav"
            If IO.File.Exists(wavPath) Then
                My.Computer.Audio.Play(wavPath, AudioPlayMode.Background)
            Else
                System.Media.SystemSounds.Exclamation.Play()
            End If
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    ''' <summary>
    ''' The count badge turns red for 2 seconds and then returns to the header blue. The one-shot
    ''' timer disposes itself and skips the colour reset if the label is already disposed.
    ''' </summary>
    Private Sub FlashCount()
        LblCount.BackColor = Color.FromArgb(192, 0, 0)
        Dim t As New Timer()
        t.Interval = 2000
        AddHandler t.Tick, Sub()
                               t.Stop()
                               t.Dispose()
                               If LblCount IsNot Nothing AndAlso Not LblCount.IsDisposed Then
                                   LblCount.BackColor = Color.FromArgb(47, 82, 117)
                               End If
                           End Sub
        t.Start()
    End Sub

End Class
