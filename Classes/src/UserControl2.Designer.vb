<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UserControl2
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl2))
        Me.BtnShow = New System.Windows.Forms.Button()
        Me.LisBSearch = New System.Windows.Forms.ListBox()
        Me.TxtSearchItem = New System.Windows.Forms.TextBox()
        Me.TxtValue = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'BtnShow
        '
        Me.BtnShow.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.BtnShow, "BtnShow")
        Me.BtnShow.Image = My.Resources.Resources.props
        Me.BtnShow.Name = "BtnShow"
        Me.BtnShow.UseVisualStyleBackColor = False
        '
        'LisBSearch
        '
        Me.LisBSearch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.LisBSearch, "LisBSearch")
        Me.LisBSearch.ForeColor = System.Drawing.Color.Navy
        Me.LisBSearch.FormattingEnabled = True
        Me.LisBSearch.Name = "LisBSearch"
        '
        'TxtSearchItem
        '
        Me.TxtSearchItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtSearchItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtSearchItem, "TxtSearchItem")
        Me.TxtSearchItem.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.TxtSearchItem.Name = "TxtSearchItem"
        '
        'TxtValue
        '
        Me.TxtValue.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtValue, "TxtValue")
        Me.TxtValue.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.TxtValue.Name = "TxtValue"
        '
        'UserControl2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnShow)
        Me.Controls.Add(Me.LisBSearch)
        Me.Controls.Add(Me.TxtSearchItem)
        Me.Controls.Add(Me.TxtValue)
        Me.Name = "UserControl2"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BtnShow As Button
    Friend WithEvents LisBSearch As ListBox
    Friend WithEvents TxtSearchItem As TextBox
    Friend WithEvents TxtValue As TextBox
End Class
