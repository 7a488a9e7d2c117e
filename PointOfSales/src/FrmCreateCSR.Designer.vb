<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCreateCSR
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCreateCSR))
        Me.CmbCsrType = New System.Windows.Forms.ComboBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.TxtCompanyEmail = New System.Windows.Forms.TextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.TxtCompanyCategory = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.TxtCompanyAddress = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.TxtCompanyName = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.CmbInvoiceTypes = New System.Windows.Forms.ComboBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.TxtVatNo = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.BtnGenerateCsr = New System.Windows.Forms.Button()
        Me.TxtBranchName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'CmbCsrType
        '
        Me.CmbCsrType.BackColor = System.Drawing.SystemColors.Control
        Me.CmbCsrType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbCsrType, "CmbCsrType")
        Me.CmbCsrType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CmbCsrType.FormattingEnabled = True
        Me.CmbCsrType.Items.AddRange(New Object() {resources.GetString("CmbCsrType.Items"), resources.GetString("CmbCsrType.Items1")})
        Me.CmbCsrType.Name = "CmbCsrType"
        '
        'label7
        '
        Me.label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.label7, "label7")
        Me.label7.ForeColor = System.Drawing.Color.Black
        Me.label7.Name = "label7"
        '
        'TxtCompanyEmail
        '
        resources.ApplyResources(Me.TxtCompanyEmail, "TxtCompanyEmail")
        Me.TxtCompanyEmail.Name = "TxtCompanyEmail"
        '
        'label6
        '
        Me.label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.label6, "label6")
        Me.label6.ForeColor = System.Drawing.Color.Black
        Me.label6.Name = "label6"
        '
        'TxtCompanyCategory
        '
        resources.ApplyResources(Me.TxtCompanyCategory, "TxtCompanyCategory")
        Me.TxtCompanyCategory.Name = "TxtCompanyCategory"
        '
        'label5
        '
        Me.label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.label5, "label5")
        Me.label5.ForeColor = System.Drawing.Color.Black
        Me.label5.Name = "label5"
        '
        'TxtCompanyAddress
        '
        resources.ApplyResources(Me.TxtCompanyAddress, "TxtCompanyAddress")
        Me.TxtCompanyAddress.Name = "TxtCompanyAddress"
        '
        'label4
        '
        Me.label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.label4, "label4")
        Me.label4.ForeColor = System.Drawing.Color.Black
        Me.label4.Name = "label4"
        '
        'TxtCompanyName
        '
        resources.ApplyResources(Me.TxtCompanyName, "TxtCompanyName")
        Me.TxtCompanyName.Name = "TxtCompanyName"
        '
        'label3
        '
        Me.label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.label3, "label3")
        Me.label3.ForeColor = System.Drawing.Color.Black
        Me.label3.Name = "label3"
        '
        'CmbInvoiceTypes
        '
        Me.CmbInvoiceTypes.BackColor = System.Drawing.SystemColors.Control
        Me.CmbInvoiceTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbInvoiceTypes, "CmbInvoiceTypes")
        Me.CmbInvoiceTypes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbInvoiceTypes.FormattingEnabled = True
        Me.CmbInvoiceTypes.Name = "CmbInvoiceTypes"
        '
        'label2
        '
        Me.label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.label2, "label2")
        Me.label2.ForeColor = System.Drawing.Color.Black
        Me.label2.Name = "label2"
        '
        'TxtVatNo
        '
        resources.ApplyResources(Me.TxtVatNo, "TxtVatNo")
        Me.TxtVatNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtVatNo.Name = "TxtVatNo"
        '
        'label1
        '
        Me.label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.ForeColor = System.Drawing.Color.Black
        Me.label1.Name = "label1"
        '
        'BtnGenerateCsr
        '
        resources.ApplyResources(Me.BtnGenerateCsr, "BtnGenerateCsr")
        Me.BtnGenerateCsr.Image = Global.PointOfSales.My.Resources.Resources.key
        Me.BtnGenerateCsr.Name = "BtnGenerateCsr"
        Me.BtnGenerateCsr.UseVisualStyleBackColor = True
        '
        'TxtBranchName
        '
        resources.ApplyResources(Me.TxtBranchName, "TxtBranchName")
        Me.TxtBranchName.Name = "TxtBranchName"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Name = "Label8"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'FrmCreateCSR
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.TxtBranchName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CmbCsrType)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.BtnGenerateCsr)
        Me.Controls.Add(Me.TxtCompanyEmail)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.TxtCompanyCategory)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.TxtCompanyAddress)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.TxtCompanyName)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.CmbInvoiceTypes)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.TxtVatNo)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "FrmCreateCSR"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents CmbCsrType As ComboBox
    Private WithEvents label7 As Label
    Private WithEvents BtnGenerateCsr As Button
    Private WithEvents TxtCompanyEmail As TextBox
    Private WithEvents label6 As Label
    Private WithEvents TxtCompanyCategory As TextBox
    Private WithEvents label5 As Label
    Private WithEvents TxtCompanyAddress As TextBox
    Private WithEvents label4 As Label
    Private WithEvents TxtCompanyName As TextBox
    Private WithEvents label3 As Label
    Private WithEvents CmbInvoiceTypes As ComboBox
    Private WithEvents label2 As Label
    Private WithEvents TxtVatNo As TextBox
    Private WithEvents label1 As Label
    Private WithEvents TxtBranchName As TextBox
    Private WithEvents Label8 As Label
    Friend WithEvents Panel4 As Panel
End Class
