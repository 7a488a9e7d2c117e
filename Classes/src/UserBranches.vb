Imports System.Data.SqlClient
''' <summary>
''' Chooses one or more branches: Text holds their codes (BWCode) as a comma list, e.g. "1,3". The
''' button opens the list of branches (BranchsAndWarehouse rows of BWType 0) to tick them; the
''' codes can also be typed.
''' </summary>
Public Class UserBranches
    Inherits UserControl
    ''' <summary>
    ''' Holds the comma list itself; Text reads and writes this box directly, so codes typed by hand
    ''' are not checked against the branch list.
    ''' </summary>
    Friend WithEvents TxtBranches As New TextBox
    Friend WithEvents BtnShow As New Button
    Friend WithEvents LstBranches As New CheckedListBox
    ''' <summary>
    ''' True while BtnShow_Click refills the list, so any ItemCheck raised as items are added with
    ''' their ticks does not rebuild the text box halfway through the fill.
    ''' </summary>
    Private Filling As Boolean = False

    Public Sub New()
        TxtBranches.SetBounds(27, 2, 150, 22)
        TxtBranches.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        BtnShow.SetBounds(0, 0, 26, 26)
        BtnShow.Text = "..."
        LstBranches.SetBounds(0, 28, 177, 150)
        LstBranches.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        LstBranches.CheckOnClick = True
        Me.Controls.AddRange(New Control() {TxtBranches, BtnShow, LstBranches})
        ' Height 26 shows only the text box and button, and 180 also shows the list; the handlers
        ' use the height itself as the open or closed state.
        Me.Size = New Size(177, 26)
    End Sub

    Public Overrides Property Text As String
        Get
            Return TxtBranches.Text
        End Get
        Set(ByVal value As String)
            TxtBranches.Text = value
        End Set
    End Property

    Public Overrides Property BackColor As Color
        Get
            Return TxtBranches.BackColor
        End Get
        Set(ByVal value As Color)
            ' Only fully opaque colours reach the text box, since a TextBox does not take a
            ' transparent back colour; other values are dropped without effect.
            If value.A = 255 Then TxtBranches.BackColor = value
        End Set
    End Property

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        ' A click while the list is open only collapses it, without reloading.
        If Me.Height > 26 Then
            Me.Height = 26
            Exit Sub
        End If
        Try
            Filling = True
            ' The current text decides which branches start ticked, e.g. "1, 3" gives "1" and "3"
            ' after trimming; codes are compared as text, so "01" would not tick branch 1.
            Dim chosen As New List(Of String)(TxtBranches.Text.Split(","c).Select(Function(x) x.Trim))
            Dim dt As New DataTable
            ' The Arabic name column is used only when currentLanguage is exactly "ar-Sa", the
            ' English one otherwise.
            Dim nameCol As String = If(currentLanguage = "ar-Sa", "BWBrWaName", "BWBrWaNameEng")
            Using con As New SqlConnection(SqlConstring)
                Using ad As New SqlDataAdapter("Select BWCode," & nameCol & " As BName From BranchsAndWarehouse Where BWType=0 Order By BWCode", con)
                    ad.Fill(dt)
                End Using
            End Using
            LstBranches.Items.Clear()
            For Each r As DataRow In dt.Rows
                LstBranches.Items.Add(New BranchItem(r("BWCode").ToString, r("BName").ToString), chosen.Contains(r("BWCode").ToString))
            Next
        Catch ex As Exception
        Finally
            Filling = False
        End Try
        ' Runs even when the load failed; the list is then not cleared and opens with the items of
        ' an earlier opening, or none on first use.
        Me.Height = 180
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the tick changes, so the clicked row uses e.NewValue instead of
    ''' GetItemChecked; e.g. rows 1, 2, 3 with 1 ticked and a click on 3 give "1,3". The text is
    ''' rebuilt in list order, so hand-typed codes not in the list are dropped.
    ''' </summary>
    Private Sub LstBranches_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles LstBranches.ItemCheck
        If Filling Then Exit Sub
        Dim codes As New List(Of String)
        For i As Integer = 0 To LstBranches.Items.Count - 1
            Dim isOn As Boolean = If(i = e.Index, e.NewValue = CheckState.Checked, LstBranches.GetItemChecked(i))
            If isOn Then codes.Add(CType(LstBranches.Items(i), BranchItem).Code)
        Next
        TxtBranches.Text = String.Join(",", codes)
    End Sub

    ''' <summary>
    ''' Leaving the control collapses the list.
    ''' </summary>
    Private Sub UserBranches_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        Me.Height = 26
    End Sub

    Private Class BranchItem
        Public ReadOnly Code As String, Name As String
        Public Sub New(ByVal Code As String, ByVal Name As String)
            Me.Code = Code
            Me.Name = Name
        End Sub
        Public Overrides Function ToString() As String
            Return Code & " - " & Name
        End Function
    End Class
End Class
