' A user control that searches accounts by name as the user types and fills a list with the
' matches. Each text change expands the control, queries TreeAccount for accounts with a balance
' row in the current branch, and leaves out IDs from the user's permission record. Picking an item
' stores its ID in TxtValue and its name in TxtSearchItem, then collapses the control to 25
' pixels. The exclusion clause is built once per instance and reused.
Imports System.Data.SqlClient
Public Class UserAccount
    Public Cl As New ClsClasses
    ''' <summary>
    ''' Raised after every search text change, even when the query failed.
    ''' </summary>
    Public Event TextChanged(ByVal sender As Object, e As System.EventArgs) ' custome event

    ''' <summary>
    ''' Setting this runs a new search, because it writes TxtSearchItem and so fires its TextChanged
    ''' handler.
    ''' </summary>
    Public Overrides Property Text() As String ' text define as  TxtSearchItem.Text
        Get                                    ' get data from TxtSearchItem.Text
            Return TxtSearchItem.Text
        End Get
        Set(ByVal value As String)
            TxtSearchItem.Text = value 'put data into TxtSearchItem.Text
        End Set
    End Property

    Protected Class Calendar
        Public Cl As New ClsClasses
        Public Sub New() 'Constructor method 
        End Sub

    End Class

    Dim Cal As Calendar
    Private Const BorderThickness As Integer = 1

    Public Sub New()
        InitializeComponent()

    End Sub

    Public Sub Account()
        Dim ds As New DataSet
        Dim cmd1 As SqlDataAdapter
        Dim sqlSTR As String = ""
        Dim blockedAccountFilterSql As String = BlockedAccountFilter()

        ' If the language is neither value, sqlSTR stays empty and Fill throws; the TextChanged
        ' handler's Try swallows that.
        If currentLanguage = "ar-Sa" Then
            sqlSTR = "SELECT DISTINCT AccID,AccName FROM TreeAccount WHERE   (AccName LIKE N'%' + @SearchText + N'%') and MainOrSub=1 and  AccID in (Select AccID from AccountBalance where BranchID=@BranchID) " & blockedAccountFilterSql
        ElseIf currentLanguage = "en-Us" Then
            sqlSTR = "SELECT DISTINCT AccID,AccNameEng as AccName FROM TreeAccount WHERE   (AccNameEng LIKE N'%' + @SearchText + N'%') and MainOrSub=1 and  AccID in (Select AccID from AccountBalance where BranchID=@BranchID) " & blockedAccountFilterSql
        End If

        cmd1 = New SqlDataAdapter(sqlSTR, sqlConstring)
        cmd1.SelectCommand.Parameters.AddWithValue("@SearchText", TxtSearchItem.Text)
        cmd1.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        cmd1.Fill(ds, "TBL")
        LisBSearch.DataSource = ds.Tables("TBL")
        LisBSearch.DisplayMember = "AccName"
        LisBSearch.ValueMember = "AccID"
        cmd1.Dispose()
    End Sub

    Private blockedFilterLoaded As Boolean = False
    Private blockedFilterSql As String = ""

    ''' <summary>
    ''' Built on the first call only, so permission changes after that are not seen by this
    ''' instance.
    ''' </summary>
    Private Function BlockedAccountFilter() As String
        If Not blockedFilterLoaded Then
            blockedFilterSql = BuildBlockedAccountFilter()
            blockedFilterLoaded = True
        End If
        Return blockedFilterSql
    End Function

    ''' <summary>
    ''' For a stored value like "12, 'A7' ,,5", the parts are trimmed, quotes are stripped and empty
    ''' parts are dropped, giving " AND AccID NOT IN (N'12',N'A7',N'5')".
    ''' </summary>
    Private Function BuildBlockedAccountFilter() As String
        Dim blockedIds As String = Cl.GetEnter6("UserDataPermission", "PermssisonStringAcc", "UserID", UserLoginID, "BranchID", BranchID).ToString()
        ' A blank permission value adds no clause, so all matching accounts are listed.
        If blockedIds.Trim() = "" Then
            Return ""
        End If

        Dim values As New List(Of String)()
        Dim splitIds() As String = blockedIds.Split(","c)
        For Each item In splitIds
            Dim id = item.Trim().Replace("'", "")
            If id <> "" Then
                values.Add("N'" & id & "'")
            End If
        Next

        ' Input made only of commas or quotes, such as ",,", leaves no IDs.
        If values.Count = 0 Then
            Return ""
        End If

        Return " AND AccID NOT IN (" & String.Join(",", values.ToArray()) & ")"
    End Function

    Private Sub TxtSearchItem_GotFocus(sender As Object, e As EventArgs) Handles TxtSearchItem.GotFocus
        If currentLanguage = "ar-Sa" Then
            ' Errors while switching to Arabic are ignored; errors while switching to English are
            ' not caught here.
            Try
                Cl.SetKeyboardLanguage("AR") ' For change a keyboard language
            Catch ex As Exception
            End Try
        ElseIf currentLanguage = "en-Us" Then
            Cl.SetKeyboardLanguage("EN") ' For change a keyboard language
        End If
    End Sub

    Private Sub TxtSearchItem_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSearchItem.KeyPress
    End Sub

    Private Sub TxtSearchItem_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSearchItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Down
                LisBSearch.Focus()
        End Select
    End Sub

    Private Sub TxtSearchItem_TextChanged(sender As Object, e As EventArgs) Handles TxtSearchItem.TextChanged
        Try
            ' The control is expanded before querying, so the list is visible when it fills.
            Me.Height = 313 ' First change a control height
            Me.Account()  'Then enter a function Name in the usercontrol
        Catch ex As Exception
        End Try
        RaiseEvent TextChanged(Me, e)
    End Sub
    Private Sub UserControl1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.TxtSearchItem.Focus()
    End Sub
    Private Sub LisBSearch_DoubleClick(sender As Object, e As EventArgs) Handles LisBSearch.DoubleClick
        ' The text must be set before the height, because setting it fires TextChanged, which
        ' expands the control and searches again; the line after it then collapses the control.
        TxtValue.Text = LisBSearch.SelectedValue
        TxtSearchItem.Text = LisBSearch.Text
        Me.Height = 25 ' mean that is to see only a textbox
    End Sub
    Private Sub LisBSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles LisBSearch.KeyUp
        On Error Resume Next
        Select Case e.KeyCode 'Choice the key that have Pressed
            Case Keys.Enter
                TxtValue.Text = LisBSearch.SelectedValue
                TxtSearchItem.Text = LisBSearch.Text
                Me.Height = 25 ' mean that is to see only a textbox
        End Select
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        ' Any height other than 25 counts as open and collapses it.
        If Me.Height = 25 Then
            Me.Height = 313
        Else
            Me.Height = 25
        End If
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' The layout is arranged before the base call raises Load, so the focus call in the Load
        ' handler runs on the arranged control.
        SearchBoxLayout.Arrange(Me, TxtValue, TxtSearchItem, BtnShow, LisBSearch, 25)
        MyBase.OnLoad(e)
    End Sub
End Class
