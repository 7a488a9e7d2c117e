''' <summary>
''' The icons of the screens (main menu item FrmIconsForm): a button, with its icon, for each item of MainMDI's menus
''' that the user may use (visible and enabled), under the name of its menu; a button does what its menu item does.
''' </summary>
Public Class FrmIconsForm
    Inherits System.Windows.Forms.Form

    Public PanelIcons As New FlowLayoutPanel

    Public Sub New()
        Me.Name = "FrmIconsForm"
        Me.Text = "Icons"
        Me.ClientSize = New Size(900, 560)
        PanelIcons.Name = "PanelIcons"
        PanelIcons.Dock = DockStyle.Fill
        PanelIcons.AutoScroll = True
        Me.Controls.Add(PanelIcons)
    End Sub

    Private Sub FrmIconsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Main As MainMDI = TryCast(MdiParent, MainMDI)
        If Main Is Nothing Then Exit Sub
        For Each Menu As ToolStripMenuItem In Main.MenuStrip1.Items.OfType(Of ToolStripMenuItem)()
            If Not Menu.Available OrElse Not Menu.Enabled Then Continue For
            Dim Items As New List(Of ToolStripMenuItem)
            AddItems(Menu, Items)
            If Items.Count = 0 Then Continue For
            Dim Header As New Label With {.Text = Menu.Text.Replace("&", ""), .AutoSize = True, .Font = New Font(Font, FontStyle.Bold), .Margin = New Padding(6, 12, 6, 4)}
            If PanelIcons.Controls.Count > 0 Then PanelIcons.SetFlowBreak(PanelIcons.Controls(PanelIcons.Controls.Count - 1), True)
            PanelIcons.Controls.Add(Header)
            PanelIcons.SetFlowBreak(Header, True)
            For Each Item As ToolStripMenuItem In Items
                Dim Btn As New Button With {.Name = "Btn" & Item.Name, .Text = Item.Text.Replace("&", ""), .Image = Item.Image, .Size = New Size(130, 64),
                    .TextImageRelation = TextImageRelation.ImageAboveText, .Tag = Item}
                AddHandler Btn.Click, Sub(s, a) CType(CType(s, Button).Tag, ToolStripMenuItem).PerformClick()
                PanelIcons.Controls.Add(Btn)
            Next
        Next
    End Sub

    ''' <summary>The items under a menu that open something (no items of their own), the user's only.</summary>
    Private Sub AddItems(ByVal Menu As ToolStripMenuItem, ByVal Items As List(Of ToolStripMenuItem))
        For Each Item As ToolStripMenuItem In Menu.DropDownItems.OfType(Of ToolStripMenuItem)()
            If Not Item.Available OrElse Not Item.Enabled OrElse Item.Name = Me.Name Then Continue For
            If Item.DropDownItems.Count > 0 Then AddItems(Item, Items) Else Items.Add(Item)
        Next
    End Sub
End Class
