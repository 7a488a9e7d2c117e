<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportEmployees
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportEmployees))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtPath = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Sr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeNameA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeNameE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DOBGR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ResidenceNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PassportNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mobile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Phone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Salary = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sr, Me.AccID, Me.EmployeeCode, Me.EmployeeNameA, Me.EmployeeNameE, Me.DOBGR, Me.ResidenceNo, Me.PassportNo, Me.Mobile, Me.Phone, Me.Email, Me.AddressA, Me.Salary})
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        Me.Sr.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Sr, "Sr")
        Me.Sr.Name = "Sr"
        Me.Sr.ReadOnly = True
        Me.Sr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AccID
        '
        Me.AccID.DataPropertyName = "AccID"
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AccID.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.AccID, "AccID")
        Me.AccID.Name = "AccID"
        Me.AccID.ReadOnly = True
        Me.AccID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'EmployeeCode
        '
        Me.EmployeeCode.DataPropertyName = "EmployeeCode"
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Navy
        Me.EmployeeCode.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.EmployeeCode, "EmployeeCode")
        Me.EmployeeCode.Name = "EmployeeCode"
        Me.EmployeeCode.ReadOnly = True
        Me.EmployeeCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'EmployeeNameA
        '
        Me.EmployeeNameA.DataPropertyName = "EmployeeNameA"
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle6.NullValue = Nothing
        Me.EmployeeNameA.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.EmployeeNameA, "EmployeeNameA")
        Me.EmployeeNameA.Name = "EmployeeNameA"
        Me.EmployeeNameA.ReadOnly = True
        Me.EmployeeNameA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'EmployeeNameE
        '
        Me.EmployeeNameE.DataPropertyName = "EmployeeNameE"
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Navy
        Me.EmployeeNameE.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.EmployeeNameE, "EmployeeNameE")
        Me.EmployeeNameE.Name = "EmployeeNameE"
        Me.EmployeeNameE.ReadOnly = True
        Me.EmployeeNameE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DOBGR
        '
        Me.DOBGR.DataPropertyName = "DOBGR"
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Green
        Me.DOBGR.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DOBGR, "DOBGR")
        Me.DOBGR.Name = "DOBGR"
        Me.DOBGR.ReadOnly = True
        Me.DOBGR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ResidenceNo
        '
        Me.ResidenceNo.DataPropertyName = "ResidenceNo"
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ResidenceNo.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ResidenceNo, "ResidenceNo")
        Me.ResidenceNo.Name = "ResidenceNo"
        Me.ResidenceNo.ReadOnly = True
        Me.ResidenceNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PassportNo
        '
        Me.PassportNo.DataPropertyName = "PassportNo"
        resources.ApplyResources(Me.PassportNo, "PassportNo")
        Me.PassportNo.Name = "PassportNo"
        Me.PassportNo.ReadOnly = True
        Me.PassportNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Mobile
        '
        Me.Mobile.DataPropertyName = "Mobile"
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.Mobile.DefaultCellStyle = DataGridViewCellStyle10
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
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.Email.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Email, "Email")
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        Me.Email.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AddressA
        '
        Me.AddressA.DataPropertyName = "AddressA"
        resources.ApplyResources(Me.AddressA, "AddressA")
        Me.AddressA.Name = "AddressA"
        Me.AddressA.ReadOnly = True
        Me.AddressA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Salary
        '
        Me.Salary.DataPropertyName = "Salary"
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.Salary.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Salary, "Salary")
        Me.Salary.Name = "Salary"
        Me.Salary.ReadOnly = True
        Me.Salary.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'FrmImportEmployees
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
        Me.Name = "FrmImportEmployees"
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
    Friend WithEvents EmployeeCode As DataGridViewTextBoxColumn
    Friend WithEvents EmployeeNameA As DataGridViewTextBoxColumn
    Friend WithEvents EmployeeNameE As DataGridViewTextBoxColumn
    Friend WithEvents DOBGR As DataGridViewTextBoxColumn
    Friend WithEvents ResidenceNo As DataGridViewTextBoxColumn
    Friend WithEvents PassportNo As DataGridViewTextBoxColumn
    Friend WithEvents Mobile As DataGridViewTextBoxColumn
    Friend WithEvents Phone As DataGridViewTextBoxColumn
    Friend WithEvents Email As DataGridViewTextBoxColumn
    Friend WithEvents AddressA As DataGridViewTextBoxColumn
    Friend WithEvents Salary As DataGridViewTextBoxColumn
End Class
