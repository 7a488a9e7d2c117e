<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSettingBanksSpan
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettingBanksSpan))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.CmbTypeSpan = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelLink = New System.Windows.Forms.Label()
        Me.ListPorts = New System.Windows.Forms.ComboBox()
        Me.CmbLink = New System.Windows.Forms.ComboBox()
        Me.TxtIp = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Name = "Label1"
        '
        'BtnExit
        '
        Me.BtnExit.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnExit, "BtnExit")
        Me.BtnExit.ForeColor = System.Drawing.Color.Black
        Me.BtnExit.Image = My.Resources.Resources.Exit_32x32
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        Me.BtnSave.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.ForeColor = System.Drawing.Color.Black
        Me.BtnSave.Image = My.Resources.Resources.save_32x32
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'CmbTypeSpan
        '
        Me.CmbTypeSpan.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CmbTypeSpan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbTypeSpan, "CmbTypeSpan")
        Me.CmbTypeSpan.FormattingEnabled = True
        Me.CmbTypeSpan.Items.AddRange(New Object() {resources.GetString("CmbTypeSpan.Items"), resources.GetString("CmbTypeSpan.Items1"), resources.GetString("CmbTypeSpan.Items2"), resources.GetString("CmbTypeSpan.Items3"), resources.GetString("CmbTypeSpan.Items4")})
        Me.CmbTypeSpan.Name = "CmbTypeSpan"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Name = "Label3"
        '
        'LabelLink
        '
        Me.LabelLink.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LabelLink, "LabelLink")
        Me.LabelLink.ForeColor = System.Drawing.Color.Navy
        Me.LabelLink.Name = "LabelLink"
        '
        'ListPorts
        '
        Me.ListPorts.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ListPorts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ListPorts, "ListPorts")
        Me.ListPorts.ForeColor = System.Drawing.Color.Navy
        Me.ListPorts.FormattingEnabled = True
        Me.ListPorts.Name = "ListPorts"
        '
        'CmbLink
        '
        Me.CmbLink.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CmbLink.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbLink, "CmbLink")
        Me.CmbLink.Items.AddRange(New Object() {resources.GetString("CmbLink.Items"), resources.GetString("CmbLink.Items1")})
        Me.CmbLink.Name = "CmbLink"
        '
        'TxtIp
        '
        Me.TxtIp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtIp, "TxtIp")
        Me.TxtIp.ForeColor = System.Drawing.Color.Navy
        Me.TxtIp.Name = "TxtIp"
        '
        'FrmSettingBanksSpan
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.TxtIp)
        Me.Controls.Add(Me.CmbLink)
        Me.Controls.Add(Me.ListPorts)
        Me.Controls.Add(Me.LabelLink)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbTypeSpan)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSettingBanksSpan"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BtnExit As Button
    Friend WithEvents BtnSave As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents CmbTypeSpan As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents LabelLink As Label
    Friend WithEvents ListPorts As ComboBox
    Friend WithEvents CmbLink As ComboBox
    Friend WithEvents TxtIp As TextBox
End Class
