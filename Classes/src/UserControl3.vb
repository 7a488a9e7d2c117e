' Provides an account picker that pairs a numeric account ID box (TxtValue) with a name search box
' (TxtSearchItem) and a drop-down list (LisBSearch) filled from TreeAccount. The control grows
' from 28 to 318 pixels high to show the list and shrinks back once a pick is made. SettingValue
' and LoadedValue track whether a change came from code through the Text property or from the
' user, and the event handlers check them. Account IDs read from the user's permission string are
' excluded from the list and rejected when typed, using a list that is built once per instance and
' then cached.
Imports System.Data.SqlClient
Imports System.Globalization
Public Class UserControl3
    Public Cl As New ClsClasses
    Event TextChanged(sender As Object, e As EventArgs)
    Private Const BorderThickness As Integer = 1
    Dim Cal As Calendar
    Private _noSearch As Boolean = False

    ' Blocked-account cache (loaded on demand once)
    Private BlockedFilterLoaded As Boolean = False
    ''' <summary>
    ''' Holds the SQL fragment appended to the list query; stays empty when the permission string
    ''' yields no IDs.
    ''' </summary>
    Private BlockedFilterSql As String = ""
    ''' <summary>
    ''' Holds the trimmed, quote-stripped IDs from the same build as BlockedFilterSql, so the
    ''' typed-value check and the list query use the same set.
    ''' </summary>
    Private BlockedIds As New List(Of String)

    ' ------- حالة منع فراغ الحساب -------
    Private SettingValue As Boolean = False   ' true أثناء البرمجة من الكود
    Private LoadedValue As Boolean = False   ' true after a value was set through the Text property
    ' -------------------------------------

    Property NoSearch As Boolean
        Get
            Return _noSearch
        End Get
        Set(value As Boolean)
            _noSearch = value
            ' Collapses the control to its 28-pixel compact height, the same height the other
            ' handlers use when the list is closed.
            Me.Height = 28
            BtnShow.Enabled = Not value         ' disable button when in NS mode
        End Set
    End Property

    ' Shared helper: call from any form to set search mode on all UserControl3s
    Public Shared Sub SetSearchMode(root As Control, noSearch As Boolean)
        ' Walks the whole control tree recursively, so nested containers such as panels and tabs
        ' are covered too.
        For Each ctrl As Control In root.Controls
            If TypeOf ctrl Is UserControl3 Then
                CType(ctrl, UserControl3).NoSearch = noSearch
            End If
            If ctrl.HasChildren Then
                SetSearchMode(ctrl, noSearch)
            End If
        Next
    End Sub

    Public Overrides Property Text As String
        Get
            ' Reading the value also refreshes the displayed name from TreeAccount; for any
            ' language other than these two exact strings, the name box is left as it is.
            If currentLanguage = "ar-Sa" Then
                TxtSearchItem.Text = Cl.GetEnter4("TreeAccount", "AccName", "AccID", TxtValue.Text)
            ElseIf currentLanguage = "en-Us" Then
                TxtSearchItem.Text = Cl.GetEnter4("TreeAccount", "AccNameEng", "AccID", TxtValue.Text)
            End If
            Return TxtValue.Text
        End Get
        Set(ByVal Value As String)
            ' Both flags go up before TxtValue changes, so the TextChanged handlers see the change
            ' as coming from code and keep LoadedValue true.
            SettingValue = True
            LoadedValue = True
            TxtValue.Text = Value

            If currentLanguage = "ar-Sa" Then
                TxtSearchItem.Text = Cl.GetEnter4("TreeAccount", "AccName", "AccID", TxtValue.Text)
            ElseIf currentLanguage = "en-Us" Then
                TxtSearchItem.Text = Cl.GetEnter4("TreeAccount", "AccNameEng", "AccID", TxtValue.Text)
            End If
            SettingValue = False
        End Set
    End Property
    Public Sub FILLcom()
        Call Account()
    End Sub
    ''' <summary>
    ''' The permission lookup runs only on the first call; later calls return the cached fragment,
    ''' so permission changes are not picked up until a new instance is created.
    ''' </summary>
    Private Function BlockedAccountFilter() As String
        If Not BlockedFilterLoaded Then
            BlockedFilterSql = BuildBlockedAccountFilter()
            BlockedFilterLoaded = True
        End If
        Return BlockedFilterSql
    End Function

    Private Function BuildBlockedAccountFilter() As String
        BlockedIds.Clear()

        ' The permission string is looked up by the current user and branch; an empty or blank
        ' result means nothing is excluded.
        Dim AccStr As String = Cl.GetEnter6("UserDataPermission", "PermssisonStringAcc", "UserID", UserLoginID, "BranchID", BranchID).ToString()
        If AccStr.Trim() = "" Then Return ""

        Dim parts As String() = AccStr.Split(",")
        Dim sb As New List(Of String)()
        For Each part As String In parts
            ' Example: "101, '205',,300" gives the IDs 101, 205 and 300 and the fragment " AND
            ' AccID NOT IN (N'101',N'205',N'300')"; the empty entry is skipped.
            Dim accID As String = part.Trim().Replace("'", "")
            If accID <> "" Then
                BlockedIds.Add(accID)
                sb.Add("N'" & accID & "'")
            End If
        Next
        If sb.Count = 0 Then Return ""
        Return " AND AccID NOT IN (" & String.Join(",", sb.ToArray()) & ")"
    End Function

    ' Returns True when the account is in the BLOCKED list for the current user/branch.
    ' Used by TxtValue_Leave to reject a blocked value.
    Private Function IsBlockedAccount(ByVal accId As String) As Boolean
        ' Make sure the cache is loaded (lazy) before checking.
        Call BlockedAccountFilter()
        ' The cache is filled first, and the input is trimmed before it is compared with the
        ' stored IDs.
        Return BlockedIds.Contains(accId.Trim())
    End Function

    Sub Account()
        Try
            Dim ds As New DataSet
            Dim s As String = ""
            Dim msBlocked As String = BlockedAccountFilter()

            If currentLanguage = "ar-Sa" Then
                ' Only rows with MainOrSub=1 are listed, and the exclusion fragment is appended to
                ' the end of the WHERE clause.
                s = "SELECT DISTINCT AccID,AccName  FROM TreeAccount WHERE  (AccName LIKE @Search)   and MainOrSub=1" & msBlocked
            Else
                s = "SELECT DISTINCT AccID,AccNameEng as AccName FROM TreeAccount WHERE  (AccNameEng LIKE @Search) and MainOrSub=1" & msBlocked
            End If

            Dim ada As New SqlDataAdapter(s, SqlConstring)
            ' The search text is passed as a parameter and wrapped in % so that it matches
            ' anywhere in the name; an empty box lists every allowed account.
            ada.SelectCommand.Parameters.AddWithValue("@Search", "%" & TxtSearchItem.Text & "%")
            ada.Fill(ds, "TBL")
            LisBSearch.DataSource = ds.Tables("TBL")
            LisBSearch.DisplayMember = "AccName"
            LisBSearch.ValueMember = "AccID"
            ada.Dispose()

            ' On error a message is shown, and the list keeps its previous contents.
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub TxtSearchItem_GotFocus(sender As Object, e As EventArgs) Handles TxtSearchItem.GotFocus
        If currentLanguage = "ar-Sa" Then
            Try
                Cl.SetKeyboardLanguage("AR")
            Catch ex As Exception

            End Try

        ElseIf currentLanguage = "en-Us" Then
            Cl.SetKeyboardLanguage("EN")
        End If
    End Sub

    Private Sub TxtSearchItem_TextChanged(sender As Object, e As EventArgs) Handles TxtSearchItem.TextChanged
        Try
            ' Clearing the name box always clears the ID, even while code is setting the value.
            If TxtSearchItem.Text = "" Then
                TxtValue.Text = ""
            End If
            ' Changes made by code stop here, so the list neither opens nor re-queries.
            If SettingValue Then Exit Sub
            ' NS mode: keep the control compact and never expand the search list.
            If NoSearch Then
                Me.Height = 28

            Else
                Me.Height = 318

            End If
            ' Text copied from the selected list item does not trigger a new query, which would
            ' otherwise rebuild the list the user just picked from.
            If TxtSearchItem.Text = LisBSearch.Text Then
                Exit Sub
            End If
            Call FILLcom()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub UserControl3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxtSearchItem.Focus()

    End Sub

    Private Sub LisBSearch_DoubleClick(sender As Object, e As EventArgs) Handles LisBSearch.DoubleClick

    End Sub

    Private Sub TxtSearchItem_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSearchItem.KeyUp
        ' Errors are ignored, so the Down key only tries to move focus into the list.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Down
                LisBSearch.Focus()
            Case Else
        End Select
    End Sub

    Private Sub LisBSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles LisBSearch.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter on a list item copies both the name and the ID, collapses the control and
                ' moves on to the next control.
                TxtSearchItem.Text = LisBSearch.Text
                TxtValue.Text = LisBSearch.SelectedValue
                Me.Height = 28
                TxtValue.Focus()
                SendKeys.Send("{Tab}")
            Case Else
        End Select
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        ' Works as a toggle based on the current height; the list is queried only when it has
        ' never been filled.
        If Me.Height = 28 Then
            Me.Height = 318
            If LisBSearch.Items.Count = 0 Then
                Call FILLcom()
            End If
        Else
            Me.Height = 28
        End If
        TxtSearchItem.Focus()
    End Sub

    Public Function GetVal(ByVal Frm As String)
        ' Only stores the form name in FrmR and always returns Nothing.
        FrmR = Frm
        Return Nothing
    End Function
    Public Function GetValType(ByVal FrmType As String)
        ' Only the exact value "NS" switches to compact mode; any other value turns searching back
        ' on.
        If FrmType = "NS" Then
            NoSearch = True
        Else
            NoSearch = False
        End If
        FrmTypeR1 = FrmType
        Return Nothing
    End Function

    Private Sub TxtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtValue.KeyPress
        ' Allows only digits, Enter (13), Backspace (8) and code 0 in the ID box, and drops every
        ' other key.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub TxtValue_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtValue.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' An empty ID sends focus back to the search box instead of moving on.
                If TxtValue.Text.Trim = "" Then
                    TxtSearchItem.Focus()
                Else
                    SendKeys.Send("{Tab}")
                End If
        End Select
    End Sub

    Private Sub TxtValue_Leave(sender As Object, e As EventArgs) Handles TxtValue.Leave
        ' Hard block, runs BEFORE the lookup that fills TxtSearchItem. If the user
        ' typed/pasted an account that is NOT allowed for this user/branch, reject it:
        ' clear the value, focus the search box and stop here.
        ' LoadedValue = value assigned through the Text property.
        If TxtValue.Text <> "" AndAlso Not LoadedValue AndAlso IsBlockedAccount(TxtValue.Text) Then
            ' The check is skipped when LoadedValue is still true, meaning the value was set
            ' through the Text property and has not been retyped since; a rejected value is
            ' cleared with SettingValue raised so this does not re-enter the flag logic.
            SettingValue = True
            TxtValue.Text = ""
            SettingValue = False
            TxtSearchItem.Text = ""
            TxtSearchItem.Focus()
            Me.Height = 28
            Exit Sub
        End If
        ' The name is looked up from the ID; if no account matches, the lookup gives a blank name,
        ' and the next check clears the ID.
        If TxtValue.Text <> "" Then

            If currentLanguage = "ar-Sa" Then
                TxtSearchItem.Text = Cl.GetEnter4("TreeAccount", "AccName", "AccID", TxtValue.Text)
            ElseIf currentLanguage = "en-Us" Then
                TxtSearchItem.Text = Cl.GetEnter4("TreeAccount", "AccNameEng", "AccID", TxtValue.Text)
            End If
        End If
        If TxtSearchItem.Text.Trim = "" Then
            TxtValue.Text = ""
            TxtSearchItem.Focus()
        End If
        Me.Height = 28
    End Sub

    Private Sub TxtValue_TextChanged(sender As Object, e As EventArgs) Handles TxtValue.TextChanged
        ' Any user-typed value (not from the Text property) invalidates the loaded flag.
        If Not SettingValue Then LoadedValue = False
        ' The control's own TextChanged event is raised for every ID change, whether it comes from
        ' code or from the user.
        RaiseEvent TextChanged(Me, e)

        ' An empty ID also clears the name, which keeps the two boxes consistent.
        If TxtValue.Text = "" Then
            TxtSearchItem.Text = ""
        End If
    End Sub

    Private Sub LisBSearch_MouseClick(sender As Object, e As MouseEventArgs) Handles LisBSearch.MouseClick
        ' A mouse click does the same copy as Enter in the list, then moves focus forward three
        ' tab stops.
        TxtSearchItem.Text = LisBSearch.Text
        TxtValue.Text = LisBSearch.SelectedValue
        Me.Height = 28
        SendKeys.Send("{Tab}")
        SendKeys.Send("{Tab}")
        SendKeys.Send("{Tab}")
    End Sub

    Private Sub LisBSearch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LisBSearch.SelectedIndexChanged

    End Sub
    Protected Class Calendar
        Public Cl As New ClsClasses
    End Class
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Layout runs before MyBase.OnLoad raises the Load event, so UserControl3_Load focuses the
        ' search box only after it has been placed.
        SearchBoxLayout.Arrange(Me, TxtValue, TxtSearchItem, BtnShow, LisBSearch, 28)
        MyBase.OnLoad(e)
    End Sub
End Class
