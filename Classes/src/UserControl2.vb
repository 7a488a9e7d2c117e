''' <summary>
''' An account picker that pairs a numeric ID box (TxtValue) with a name box (TxtSearchItem). Typing
''' a name runs a LIKE query on TreeAccount that fills LisBSearch, and picking a row writes both the
''' name and the ID. The control's height switches between 28 (collapsed) and 318 (list open). The
''' shared flags SettingValue and LoadedValue let code-driven changes skip the query and skip the
''' blocked-account check. When the control is named TxtAccountNo, a per-user, per-branch list of
''' blocked IDs is loaded once, excluded from searches and cleared from the ID box on leave.
''' </summary>
Public Class UserControl2

	Protected Class Calendar
		Public Cl As New ClsClasses
	End Class
	Const BorderThickness As Integer = 1
    Dim Cal As Calendar
    Public Cl As New ClsClasses

	Public Event TextChanged(ByVal sender As Object, ByVal e As EventArgs)

	Public Sub New()

		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

	End Sub
	Public Sub FILLcom()
        Account()
    End Sub
    Private _noSearch As Boolean = False
    ''' <summary>
    ''' Every assignment collapses the control to 28 pixels, whether search is being switched on or
    ''' off. Only BtnShow's enabled state follows the value.
    ''' </summary>
    Public Property NoSearch As Boolean
        Get
            Return _noSearch
        End Get
        Set(value As Boolean)
            _noSearch = value
            ' لما يكون السيرج مقفول، نخفي الليست ونقفل الزر
            Me.Height = 28

            BtnShow.Enabled = Not value
        End Set
    End Property
    ''' <summary>
    ''' Recurses into every child that has children, so pickers nested inside panels or group boxes
    ''' are reached as well.
    ''' </summary>
    Public Shared Sub SetSearchMode(root As Control, noSearch As Boolean)
        For Each ctrl As Control In root.Controls
            If TypeOf ctrl Is UserControl2 Then
                CType(ctrl, UserControl2).NoSearch = noSearch
            End If
            If ctrl.HasChildren Then
                SetSearchMode(ctrl, noSearch)
            End If
        Next
    End Sub
    ''' <summary>
    ''' The getter has a side effect. Each read looks up the name for the current ID again and
    ''' overwrites TxtSearchItem. For any language other than the two handled, the name box is left
    ''' unchanged.
    ''' </summary>
    Public Overrides Property Text As String
        Get
            If currentLanguage = "ar-Sa" Then
                TxtSearchItem.Text = Cl.GetEnter4("TreeAccount", "AccName", "AccID", TxtValue.Text)
            ElseIf currentLanguage = "en-Us" Then
                TxtSearchItem.Text = Cl.GetEnter4("TreeAccount", "AccNameEng", "AccID", TxtValue.Text)
            End If
            Return TxtValue.Text
        End Get
        Set(value As String)
            ' SettingValue is raised before assigning, so the name-box change below returns before
            ' querying and TxtValue_TextChanged keeps LoadedValue True. That exempts the code-set
            ' ID from the blocked check in TxtValue_Leave.
            SettingValue = True
            LoadedValue = True
            TxtValue.Text = value
            If currentLanguage = "ar-Sa" Then
                TxtSearchItem.Text = Cl.GetEnter4("TreeAccount", "AccName", "AccID", TxtValue.Text)
            ElseIf currentLanguage = "en-Us" Then
                TxtSearchItem.Text = Cl.GetEnter4("TreeAccount", "AccNameEng", "AccID", TxtValue.Text)
            End If
            SettingValue = False
        End Set
    End Property
    ''' <summary>
    ''' Only rows with MainOrSub=1 are listed, and the cached blocked-ID clause is appended. On any
    ''' error the message is shown and the list keeps its previous contents.
    ''' </summary>
    Public Sub Account()

        Try
            Dim ds As New DataSet
            Dim adp As SqlClient.SqlDataAdapter
            Dim sql As String = ""
            Dim blockedSql As String = BlockedAccountFilter()
            If currentLanguage = "ar-Sa" Then
                sql = "SELECT DISTINCT AccID,AccName  FROM TreeAccount WHERE  (AccName LIKE @Search)   and MainOrSub=1" & blockedSql
            Else
                sql = "SELECT DISTINCT AccID,AccNameEng as AccName FROM TreeAccount WHERE  (AccNameEng LIKE @Search) and MainOrSub=1" & blockedSql
            End If

            adp = New SqlClient.SqlDataAdapter(sql, SqlConstring)
            ' The search text is wrapped for a match anywhere, so typing "ban" sends "%ban%".
            adp.SelectCommand.Parameters.AddWithValue("@Search", "%" & TxtSearchItem.Text & "%")
            adp.Fill(ds, "TBL")
            LisBSearch.DataSource = ds.Tables("TBL")
            LisBSearch.DisplayMember = "AccName"
            LisBSearch.ValueMember = "AccID"
            adp.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub TxtSearchItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearchItem.GotFocus
        If currentLanguage = "ar-Sa" Then
            Try
                Cl.SetKeyboardLanguage("AR") ' ✅ Switch to Arabic input
            Catch ex As Exception
            End Try
        ElseIf currentLanguage = "en-Us" Then
            Cl.SetKeyboardLanguage("EN") ' ✅ Switch to English input
        End If
    End Sub
    Private Sub TxtSearchItem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSearchItem.TextChanged
        Try

            ' Emptying the name also empties the ID. This check runs before the SettingValue exit,
            ' so it applies to code-driven changes too.
            If TxtSearchItem.Text = "" Then
                TxtValue.Text = ""
            End If
            If SettingValue Then Exit Sub
            ' اذا كان البحث مقفول: خله صغير
            If NoSearch Then
                Me.Height = 28
            Else
                Me.Height = 318
            End If


            ' After a pick, the name box equals the list's text, so no new query replaces the list
            ' the user just chose from.
            If TxtSearchItem.Text = LisBSearch.Text Then
                Exit Sub
            End If
            FILLcom()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub UserControl2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtSearchItem.Focus()
    End Sub
    Private Sub TxtValue_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtValue.KeyPress
        ' Enter, the null character and Backspace (8) pass through. Any other key that is not a
        ' digit is dropped.
        If Asc(e.KeyChar) = 13 Then
        ElseIf Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub LisBSearch_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles LisBSearch.DoubleClick

    End Sub
    Private Sub TxtSearchItem_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtSearchItem.KeyUp
        On Error Resume Next

        Select Case e.KeyCode

            Case Keys.Down
                LisBSearch.Focus()
        End Select
    End Sub

    Private Sub LisBSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LisBSearch.KeyUp
        On Error Resume Next

        Select Case e.KeyCode

            Case Keys.Enter

                ' Enter in the list copies the shown name and its ID, collapses the control, then
                ' tabs on from the ID box.
                TxtSearchItem.Text = LisBSearch.Text
                TxtValue.Text = LisBSearch.SelectedValue
                Me.Height = 28
                TxtValue.Focus()
                SendKeys.Send("{Tab}")
        End Select
    End Sub
    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        ' The first time the list opens while empty, it is filled with the current search text.
        If Me.Height = 28 Then
            Me.Height = 318
            If (LisBSearch.Items.Count = 0) Then
                FILLcom()
            End If
        Else
            Me.Height = 28
        End If

        TxtSearchItem.Focus()
    End Sub
    ' Function Get Value to User Control
    Public Function GetVal(ByVal Frm As String)
        FrmR = Frm
    End Function
    Public Function GetValType(ByVal FrmType As String)
        ' Only "NS" turns search off; any other value turns it back on.
        NoSearch = FrmType = "NS"
        FrmTypeR = FrmType

    End Function
    Private Sub TxtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtValue.KeyUp
        On Error Resume Next

        Select Case e.KeyCode

            Case Keys.Enter
                If TxtValue.Text.Trim = "" Then
                    TxtSearchItem.Focus()
                Else
                    SendKeys.Send("{Tab}")
                End If


        End Select
    End Sub

	Private Sub TxtValue_Leave(sender As Object, e As EventArgs) Handles TxtValue.Leave
		' A user-typed blocked ID is wiped. SettingValue guards the clear, and clearing the ID
		' also empties the name box through TxtValue_TextChanged.
		If TxtValue.Text <> "" AndAlso Not LoadedValue AndAlso IsBlockedAccount(TxtValue.Text) Then
            SettingValue = True
            TxtValue.Text = ""
            SettingValue = False
            TxtSearchItem.Text = ""
            TxtSearchItem.Focus()
            Me.Height = 28
            Return
        End If
        ' The name is looked up only among MainOrSub=1 accounts. If none comes back, the block
        ' below treats the ID as invalid and clears it.
        If TxtValue.Text <> "" Then
            If currentLanguage = "ar-Sa" Then
                TxtSearchItem.Text = Cl.GetEnter6("TreeAccount", "AccName", "AccID", TxtValue.Text, "MainOrSub", "1")

            ElseIf currentLanguage = "en-Us" Then
                TxtSearchItem.Text = Cl.GetEnter6("TreeAccount", "AccNameEng", "AccID", TxtValue.Text, "MainOrSub", "1")
            End If
        End If
        If TxtSearchItem.Text.Trim = "" Then
            TxtValue.Text = ""
            TxtSearchItem.Focus()

        End If
        Me.Height = 28
    End Sub

	Private Sub TxtValue_TextChanged(sender As Object, e As EventArgs) Handles TxtValue.TextChanged
		' A user edit clears LoadedValue so the blocked check applies on leave. The outer
		' TextChanged event is raised for every change, including code-set ones.
		If Not SettingValue Then LoadedValue = False
		RaiseEvent TextChanged(Me, e)
		If TxtValue.Text = "" Then
			TxtSearchItem.Text = ""

		End If
	End Sub
    Private Sub LisBSearch_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LisBSearch.MouseClick

        ' A mouse click picks the same way Enter does. It then sends three Tab keystrokes to move
        ' focus onward.
        TxtSearchItem.Text = LisBSearch.Text
        TxtValue.Text = LisBSearch.SelectedValue
        Me.Height = 28
        SendKeys.Send("{Tab}")
        SendKeys.Send("{Tab}")
        SendKeys.Send("{Tab}")
    End Sub

    Private Sub LisBSearch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LisBSearch.SelectedIndexChanged
    End Sub
	Private BlockedFilterLoaded As Boolean = False
	Private BlockedFilterSql As String = ""
	Private BlockedIds As New List(Of String)
	''' <summary>
	''' The clause is built once per instance and cached, so later changes to the user's permissions
	''' are not seen by this instance.
	''' </summary>
	Private Function BlockedAccountFilter() As String
		If Me.Name <> "TxtAccountNo" Then Return ""
		If Not BlockedFilterLoaded Then
			BlockedFilterSql = BuildBlockedAccountFilter()
			BlockedFilterLoaded = True
		End If
		Return BlockedFilterSql
	End Function
	Private Function BuildBlockedAccountFilter() As String
		BlockedIds.Clear()
		' The stored value is read as comma-separated IDs. Quotes are stripped and each ID is
		' re-wrapped, so "12, 'A7'" becomes " AND AccID NOT IN (N'12',N'A7')".
		Dim blockedList As String = Cl.GetEnter6("UserDataPermission", "PermssisonStringAcc", "UserID", UserLoginID, "BranchID", BranchID).ToString()
		If blockedList.Trim = "" Then Return ""
		Dim ids As New List(Of String)
		For Each part As String In blockedList.Split(","c)
			Dim accId As String = part.Trim().Replace("'", "")
			If accId <> "" Then
				BlockedIds.Add(accId)
				ids.Add("N'" & accId & "'")
			End If
		Next
		If ids.Count = 0 Then Return ""
		Return " AND AccID NOT IN (" & String.Join(",", ids.ToArray()) & ")"
	End Function
	Private Function IsBlockedAccount(accId As String) As Boolean
		If Me.Name <> "TxtAccountNo" Then Return False
		' Called for its side effect, which fills BlockedIds on first use. The match is exact
		' after trimming.
		BlockedAccountFilter()
		Return BlockedIds.Contains(accId.Trim())
	End Function
	Private SettingValue As Boolean = False
	Private LoadedValue As Boolean = False
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' The layout is arranged before the base call, which raises Load, so the Load handler
        ' already sees the final positions.
        SearchBoxLayout.Arrange(Me, TxtValue, TxtSearchItem, BtnShow, LisBSearch, 28)
        MyBase.OnLoad(e)
    End Sub
End Class
