''' <summary>
''' Places the parts of the account search boxes (UserControl2, UserControl3, UserAccount) as they
''' load: the account number on the right, the name beside it, the list button on the left, and the
''' list of matches below, shown when the box is expanded. The box starts collapsed.
''' </summary>
Friend Module SearchBoxLayout
    Friend Sub Arrange(ByVal Box As UserControl, ByVal Value As TextBox, ByVal Search As TextBox, ByVal Btn As Button, ByVal List As ListBox, ByVal CollapsedHeight As Integer)
        Dim w As Integer = Math.Max(Box.Width, 120)
        Box.Height = CollapsedHeight
        Dim valueWidth As Integer = Math.Min(90, w \ 3)
        Btn.SetBounds(0, 0, 26, 26)
        Search.SetBounds(27, 2, w - valueWidth - 29, 22)
        Value.SetBounds(w - valueWidth, 2, valueWidth, 22)
        List.SetBounds(0, 28, w, 286)
        Btn.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        Search.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Value.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        List.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
    End Sub
End Module
