<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSettingBranchOrders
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettingBranchOrders))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.S = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBranchID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColBranchName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColReceiveOrders = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColCheckPeriod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTransferType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColPaymentType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColCostType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColApply = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV
        '
        resources.ApplyResources(Me.DGV, "DGV")
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.S, Me.ColBranchID, Me.ColBranchName, Me.ColReceiveOrders, Me.ColCheckPeriod, Me.ColTransferType, Me.ColPaymentType, Me.ColCostType, Me.ColApply})
        Me.DGV.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.GridColor = System.Drawing.Color.Gray
        Me.DGV.MultiSelect = False
        Me.DGV.Name = "DGV"
        Me.DGV.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowTemplate.Height = 27
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'BtnExit
        '
        resources.ApplyResources(Me.BtnExit, "BtnExit")
        Me.BtnExit.BackColor = System.Drawing.Color.Transparent
        Me.BtnExit.ForeColor = System.Drawing.Color.Black
        Me.BtnExit.Image = My.Resources.Resources.Exit_32x32
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.UseVisualStyleBackColor = False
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
        'S
        '
        Me.S.DataPropertyName = "S"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        Me.S.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.S, "S")
        Me.S.Name = "S"
        Me.S.ReadOnly = True
        Me.S.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColBranchID
        '
        Me.ColBranchID.DataPropertyName = "ColBranchID"
        resources.ApplyResources(Me.ColBranchID, "ColBranchID")
        Me.ColBranchID.Name = "ColBranchID"
        '
        'ColBranchName
        '
        Me.ColBranchName.DataPropertyName = "ColBranchName"
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ColBranchName.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ColBranchName, "ColBranchName")
        Me.ColBranchName.Name = "ColBranchName"
        Me.ColBranchName.ReadOnly = True
        Me.ColBranchName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColReceiveOrders
        '
        Me.ColReceiveOrders.FalseValue = False
        resources.ApplyResources(Me.ColReceiveOrders, "ColReceiveOrders")
        Me.ColReceiveOrders.Name = "ColReceiveOrders"
        Me.ColReceiveOrders.TrueValue = True
        '
        'ColCheckPeriod
        '
        Me.ColCheckPeriod.DataPropertyName = "ColCheckPeriod"
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ColCheckPeriod.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColCheckPeriod, "ColCheckPeriod")
        Me.ColCheckPeriod.Name = "ColCheckPeriod"
        Me.ColCheckPeriod.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColTransferType
        '
        Me.ColTransferType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.ColTransferType, "ColTransferType")
        Me.ColTransferType.Items.AddRange(New Object() {"فاتورة مبيعات كاشير", "فاتورة مبيعات POS"})
        Me.ColTransferType.Name = "ColTransferType"
        Me.ColTransferType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ColPaymentType
        '
        Me.ColPaymentType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.ColPaymentType, "ColPaymentType")
        Me.ColPaymentType.Items.AddRange(New Object() {"حسب الطلب", "نقدي", "شبكة", "تابي", "تمارا", "STC Pay"})
        Me.ColPaymentType.Name = "ColPaymentType"
        Me.ColPaymentType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ColCostType
        '
        Me.ColCostType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        resources.ApplyResources(Me.ColCostType, "ColCostType")
        Me.ColCostType.Items.AddRange(New Object() {"تكلفة النظام", "تكلفة المتجر"})
        Me.ColCostType.Name = "ColCostType"
        Me.ColCostType.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ColApply
        '
        resources.ApplyResources(Me.ColApply, "ColApply")
        Me.ColApply.Name = "ColApply"
        Me.ColApply.ReadOnly = True
        Me.ColApply.Text = "تعميم"
        Me.ColApply.UseColumnTextForButtonValue = True
        '
        'FrmSettingBranchOrders
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSettingBranchOrders"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents S As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBranchID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColBranchName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColReceiveOrders As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColCheckPeriod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTransferType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColPaymentType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColCostType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColApply As System.Windows.Forms.DataGridViewButtonColumn
End Class
