<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportCustomer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportCustomer))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtPath = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Sr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCNameEng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCPerson = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mobile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Phone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpenBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BbtCancelDevice = New System.Windows.Forms.Button()
        Me.BtnOkDevice = New System.Windows.Forms.Button()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtPath
        '
        Me.TxtPath.BackColor = System.Drawing.Color.White
        Me.TxtPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtPath, "TxtPath")
        Me.TxtPath.ForeColor = System.Drawing.Color.Navy
        Me.TxtPath.Name = "TxtPath"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sr, Me.AccID, Me.PCName, Me.PCNameEng, Me.PCPerson, Me.Mobile, Me.Phone, Me.Fax, Me.Email, Me.PCAddress, Me.TaxNo, Me.OpenBalance})
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.Gray
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 28
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Sr
        '
        Me.Sr.DataPropertyName = "Sr"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        Me.Sr.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.Sr, "Sr")
        Me.Sr.Name = "Sr"
        Me.Sr.ReadOnly = True
        Me.Sr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AccID
        '
        Me.AccID.DataPropertyName = "AccID"
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AccID.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.AccID, "AccID")
        Me.AccID.Name = "AccID"
        Me.AccID.ReadOnly = True
        Me.AccID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PCName
        '
        Me.PCName.DataPropertyName = "PCName"
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle9.NullValue = Nothing
        Me.PCName.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.PCName, "PCName")
        Me.PCName.Name = "PCName"
        Me.PCName.ReadOnly = True
        Me.PCName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PCNameEng
        '
        Me.PCNameEng.DataPropertyName = "PCNameEng"
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Navy
        Me.PCNameEng.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.PCNameEng, "PCNameEng")
        Me.PCNameEng.Name = "PCNameEng"
        Me.PCNameEng.ReadOnly = True
        Me.PCNameEng.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PCPerson
        '
        Me.PCPerson.DataPropertyName = "PCPerson"
        resources.ApplyResources(Me.PCPerson, "PCPerson")
        Me.PCPerson.Name = "PCPerson"
        Me.PCPerson.ReadOnly = True
        '
        'Mobile
        '
        Me.Mobile.DataPropertyName = "Mobile"
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.Mobile.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Mobile, "Mobile")
        Me.Mobile.Name = "Mobile"
        Me.Mobile.ReadOnly = True
        Me.Mobile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Phone
        '
        Me.Phone.DataPropertyName = "Phone"
        resources.ApplyResources(Me.Phone, "Phone")
        Me.Phone.Name = "Phone"
        Me.Phone.ReadOnly = True
        Me.Phone.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Fax
        '
        Me.Fax.DataPropertyName = "Fax"
        resources.ApplyResources(Me.Fax, "Fax")
        Me.Fax.Name = "Fax"
        Me.Fax.ReadOnly = True
        Me.Fax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.Email.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Email, "Email")
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        Me.Email.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PCAddress
        '
        Me.PCAddress.DataPropertyName = "PCAddress"
        resources.ApplyResources(Me.PCAddress, "PCAddress")
        Me.PCAddress.Name = "PCAddress"
        Me.PCAddress.ReadOnly = True
        Me.PCAddress.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TaxNo
        '
        Me.TaxNo.DataPropertyName = "TaxNo"
        resources.ApplyResources(Me.TaxNo, "TaxNo")
        Me.TaxNo.Name = "TaxNo"
        Me.TaxNo.ReadOnly = True
        Me.TaxNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OpenBalance
        '
        Me.OpenBalance.DataPropertyName = "OpenBalance"
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.OpenBalance.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.OpenBalance, "OpenBalance")
        Me.OpenBalance.Name = "OpenBalance"
        Me.OpenBalance.ReadOnly = True
        Me.OpenBalance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BbtCancelDevice
        '
        resources.ApplyResources(Me.BbtCancelDevice, "BbtCancelDevice")
        Me.BbtCancelDevice.BackColor = System.Drawing.Color.Transparent
        Me.BbtCancelDevice.ForeColor = System.Drawing.Color.Black
        Me.BbtCancelDevice.Image = My.Resources.Resources.Exit_32x32
        Me.BbtCancelDevice.Name = "BbtCancelDevice"
        Me.BbtCancelDevice.UseVisualStyleBackColor = False
        '
        'BtnOkDevice
        '
        resources.ApplyResources(Me.BtnOkDevice, "BtnOkDevice")
        Me.BtnOkDevice.BackColor = System.Drawing.Color.Transparent
        Me.BtnOkDevice.ForeColor = System.Drawing.Color.Black
        Me.BtnOkDevice.Image = My.Resources.Resources.save_32x32
        Me.BtnOkDevice.Name = "BtnOkDevice"
        Me.BtnOkDevice.UseVisualStyleBackColor = False
        '
        'BtnBrowse
        '
        resources.ApplyResources(Me.BtnBrowse, "BtnBrowse")
        Me.BtnBrowse.BackColor = System.Drawing.Color.Transparent
        Me.BtnBrowse.ForeColor = System.Drawing.Color.Black
        Me.BtnBrowse.Image = My.Resources.Resources.lens_32x32
        Me.BtnBrowse.Name = "BtnBrowse"
        Me.BtnBrowse.UseVisualStyleBackColor = False
        '
        'FrmImportCustomer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.BbtCancelDevice)
        Me.Controls.Add(Me.BtnOkDevice)
        Me.Controls.Add(Me.BtnBrowse)
        Me.Controls.Add(Me.TxtPath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "FrmImportCustomer"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents BbtCancelDevice As Button
    Friend WithEvents BtnOkDevice As Button
    Friend WithEvents BtnBrowse As Button
    Friend WithEvents TxtPath As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Sr As DataGridViewTextBoxColumn
    Friend WithEvents AccID As DataGridViewTextBoxColumn
    Friend WithEvents PCName As DataGridViewTextBoxColumn
    Friend WithEvents PCNameEng As DataGridViewTextBoxColumn
    Friend WithEvents PCPerson As DataGridViewTextBoxColumn
    Friend WithEvents Mobile As DataGridViewTextBoxColumn
    Friend WithEvents Phone As DataGridViewTextBoxColumn
    Friend WithEvents Fax As DataGridViewTextBoxColumn
    Friend WithEvents Email As DataGridViewTextBoxColumn
    Friend WithEvents PCAddress As DataGridViewTextBoxColumn
    Friend WithEvents TaxNo As DataGridViewTextBoxColumn
    Friend WithEvents OpenBalance As DataGridViewTextBoxColumn
End Class
