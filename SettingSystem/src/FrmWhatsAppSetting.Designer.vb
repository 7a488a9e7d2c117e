<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWhatsAppSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmWhatsAppSetting))
        Me.TxtAccessToken = New System.Windows.Forms.TextBox()
        Me.TxtBusinessAccountID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtBusinessID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DUType = New System.Windows.Forms.DomainUpDown()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.DuTypeTemplete = New System.Windows.Forms.DomainUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtNameTemplete = New System.Windows.Forms.TextBox()
        Me.TxtBusinessPhoneNumberID = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TxtAccessToken
        '
        resources.ApplyResources(Me.TxtAccessToken, "TxtAccessToken")
        Me.TxtAccessToken.BackColor = System.Drawing.Color.White
        Me.TxtAccessToken.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAccessToken.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtAccessToken.Name = "TxtAccessToken"
        '
        'TxtBusinessAccountID
        '
        resources.ApplyResources(Me.TxtBusinessAccountID, "TxtBusinessAccountID")
        Me.TxtBusinessAccountID.BackColor = System.Drawing.Color.White
        Me.TxtBusinessAccountID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBusinessAccountID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBusinessAccountID.Name = "TxtBusinessAccountID"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'TxtBusinessID
        '
        resources.ApplyResources(Me.TxtBusinessID, "TxtBusinessID")
        Me.TxtBusinessID.BackColor = System.Drawing.Color.White
        Me.TxtBusinessID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBusinessID.ForeColor = System.Drawing.Color.Black
        Me.TxtBusinessID.Name = "TxtBusinessID"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Name = "Panel2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Name = "Label4"
        '
        'DUType
        '
        resources.ApplyResources(Me.DUType, "DUType")
        Me.DUType.BackColor = System.Drawing.SystemColors.Control
        Me.DUType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DUType.Items.Add(resources.GetString("DUType.Items"))
        Me.DUType.Items.Add(resources.GetString("DUType.Items1"))
        Me.DUType.Items.Add(resources.GetString("DUType.Items2"))
        Me.DUType.Items.Add(resources.GetString("DUType.Items3"))
        Me.DUType.Items.Add(resources.GetString("DUType.Items4"))
        Me.DUType.Name = "DUType"
        Me.DUType.ReadOnly = True
        '
        'BtnSave
        '
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.BackColor = System.Drawing.Color.Transparent
        Me.BtnSave.ForeColor = System.Drawing.Color.Black
        Me.BtnSave.Image = My.Resources.Resources.save_32x32
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'DuTypeTemplete
        '
        resources.ApplyResources(Me.DuTypeTemplete, "DuTypeTemplete")
        Me.DuTypeTemplete.BackColor = System.Drawing.SystemColors.Control
        Me.DuTypeTemplete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DuTypeTemplete.Items.Add(resources.GetString("DuTypeTemplete.Items"))
        Me.DuTypeTemplete.Items.Add(resources.GetString("DuTypeTemplete.Items1"))
        Me.DuTypeTemplete.Name = "DuTypeTemplete"
        Me.DuTypeTemplete.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Name = "Label6"
        '
        'TxtNameTemplete
        '
        resources.ApplyResources(Me.TxtNameTemplete, "TxtNameTemplete")
        Me.TxtNameTemplete.BackColor = System.Drawing.Color.White
        Me.TxtNameTemplete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNameTemplete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtNameTemplete.Name = "TxtNameTemplete"
        '
        'TxtBusinessPhoneNumberID
        '
        resources.ApplyResources(Me.TxtBusinessPhoneNumberID, "TxtBusinessPhoneNumberID")
        Me.TxtBusinessPhoneNumberID.BackColor = System.Drawing.Color.White
        Me.TxtBusinessPhoneNumberID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBusinessPhoneNumberID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBusinessPhoneNumberID.Name = "TxtBusinessPhoneNumberID"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Name = "Label7"
        '
        'BtnExit
        '
        resources.ApplyResources(Me.BtnExit, "BtnExit")
        Me.BtnExit.BackColor = System.Drawing.Color.Transparent
        Me.BtnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnExit.ForeColor = System.Drawing.Color.Black
        Me.BtnExit.Image = My.Resources.Resources.Exit_32x32
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        resources.ApplyResources(Me.BtnDelete, "BtnDelete")
        Me.BtnDelete.BackColor = System.Drawing.Color.Transparent
        Me.BtnDelete.ForeColor = System.Drawing.Color.Black
        Me.BtnDelete.Image = My.Resources.Resources.delete_32x32
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'FrmWhatsAppSetting
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.TxtBusinessPhoneNumberID)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtNameTemplete)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DuTypeTemplete)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DUType)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.TxtAccessToken)
        Me.Controls.Add(Me.TxtBusinessID)
        Me.Controls.Add(Me.TxtBusinessAccountID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmWhatsAppSetting"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtAccessToken As TextBox
    Friend WithEvents TxtBusinessAccountID As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtBusinessID As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents BtnSave As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents DUType As DomainUpDown
    Friend WithEvents DuTypeTemplete As DomainUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtNameTemplete As TextBox
    Friend WithEvents TxtBusinessPhoneNumberID As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents BtnExit As Button
    Friend WithEvents BtnDelete As Button
End Class
