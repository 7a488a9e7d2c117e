<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPaymentInvoicePosCredit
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
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPaymentInvoicePosCredit))
    Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Label5 = New System.Windows.Forms.Label()
    Me.DGVINVOICE = New System.Windows.Forms.DataGridView()
    Me.SalesManCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.SalName = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.BtnUndo = New System.Windows.Forms.Button()
    Me.BtnOk = New System.Windows.Forms.Button()
    Me.DGVINVOICC = New System.Windows.Forms.DataGridView()
    Me.Sr = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ProviderCustomerID = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.PCName = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.TxtCustomerName = New System.Windows.Forms.TextBox()
    CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DGVINVOICC, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Label17
    '
    resources.ApplyResources(Me.Label17, "Label17")
    Me.Label17.BackColor = System.Drawing.Color.Khaki
    Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Label17.ForeColor = System.Drawing.Color.Black
    Me.Label17.Name = "Label17"
    Me.Label17.Tag = ""
    '
    'Panel4
    '
    resources.ApplyResources(Me.Panel4, "Panel4")
    Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel4.Name = "Panel4"
    '
    'ToolTip1
    '
    Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
    '
    'Label5
    '
    resources.ApplyResources(Me.Label5, "Label5")
    Me.Label5.BackColor = System.Drawing.Color.Khaki
    Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Label5.ForeColor = System.Drawing.Color.Black
    Me.Label5.Name = "Label5"
    Me.Label5.Tag = ""
    '
    'DGVINVOICE
    '
    Me.DGVINVOICE.AllowUserToAddRows = False
    Me.DGVINVOICE.AllowUserToResizeColumns = False
    Me.DGVINVOICE.AllowUserToResizeRows = False
    DataGridViewCellStyle6.BackColor = System.Drawing.Color.LemonChiffon
    Me.DGVINVOICE.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
    resources.ApplyResources(Me.DGVINVOICE, "DGVINVOICE")
    Me.DGVINVOICE.BackgroundColor = System.Drawing.Color.PapayaWhip
    Me.DGVINVOICE.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
    DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.InactiveCaptionText
    DataGridViewCellStyle7.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
    DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
    DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGVINVOICE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
    Me.DGVINVOICE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    Me.DGVINVOICE.ColumnHeadersVisible = False
    Me.DGVINVOICE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SalesManCode, Me.SalName})
    Me.DGVINVOICE.Cursor = System.Windows.Forms.Cursors.Hand
    DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle8.Font = New System.Drawing.Font("Cairo SemiBold", 16.0!)
    DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DGVINVOICE.DefaultCellStyle = DataGridViewCellStyle8
    Me.DGVINVOICE.EnableHeadersVisualStyles = False
    Me.DGVINVOICE.GridColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.DGVINVOICE.Name = "DGVINVOICE"
    Me.DGVINVOICE.ReadOnly = True
    Me.DGVINVOICE.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle9.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
    DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGVINVOICE.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
    Me.DGVINVOICE.RowHeadersVisible = False
    Me.DGVINVOICE.RowTemplate.Height = 40
    Me.DGVINVOICE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    '
    'SalesManCode
    '
    Me.SalesManCode.DataPropertyName = "SalesManCode"
    DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Navy
    Me.SalesManCode.DefaultCellStyle = DataGridViewCellStyle10
    resources.ApplyResources(Me.SalesManCode, "SalesManCode")
    Me.SalesManCode.Name = "SalesManCode"
    Me.SalesManCode.ReadOnly = True
    Me.SalesManCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'SalName
    '
    Me.SalName.DataPropertyName = "SalName"
    DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
    Me.SalName.DefaultCellStyle = DataGridViewCellStyle11
    resources.ApplyResources(Me.SalName, "SalName")
    Me.SalName.Name = "SalName"
    Me.SalName.ReadOnly = True
    Me.SalName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'Panel2
    '
    resources.ApplyResources(Me.Panel2, "Panel2")
    Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
    Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel2.Name = "Panel2"
    '
    'BtnUndo
    '
    resources.ApplyResources(Me.BtnUndo, "BtnUndo")
    Me.BtnUndo.BackColor = System.Drawing.Color.Wheat
    Me.BtnUndo.Cursor = System.Windows.Forms.Cursors.Hand
    Me.BtnUndo.ForeColor = System.Drawing.Color.Black
    Me.BtnUndo.Image = My.Resources.Resources.undo_32x32
    Me.BtnUndo.Name = "BtnUndo"
    Me.BtnUndo.UseVisualStyleBackColor = False
    '
    'BtnOk
    '
    resources.ApplyResources(Me.BtnOk, "BtnOk")
    Me.BtnOk.BackColor = System.Drawing.Color.Wheat
    Me.BtnOk.Cursor = System.Windows.Forms.Cursors.Hand
    Me.BtnOk.ForeColor = System.Drawing.Color.Black
    Me.BtnOk.Image = My.Resources.Resources.save_32x32
    Me.BtnOk.Name = "BtnOk"
    Me.BtnOk.UseVisualStyleBackColor = False
    '
    'DGVINVOICC
    '
    Me.DGVINVOICC.AllowUserToAddRows = False
    Me.DGVINVOICC.AllowUserToResizeColumns = False
    Me.DGVINVOICC.AllowUserToResizeRows = False
    DataGridViewCellStyle5.BackColor = System.Drawing.Color.LemonChiffon
    Me.DGVINVOICC.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
    resources.ApplyResources(Me.DGVINVOICC, "DGVINVOICC")
    Me.DGVINVOICC.BackgroundColor = System.Drawing.Color.PapayaWhip
    Me.DGVINVOICC.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.InactiveCaptionText
    DataGridViewCellStyle3.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
    DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
    DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGVINVOICC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
    Me.DGVINVOICC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    Me.DGVINVOICC.ColumnHeadersVisible = False
    Me.DGVINVOICC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sr, Me.ProviderCustomerID, Me.PCName})
    Me.DGVINVOICC.Cursor = System.Windows.Forms.Cursors.Hand
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Cairo SemiBold", 16.0!)
    DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DGVINVOICC.DefaultCellStyle = DataGridViewCellStyle1
    Me.DGVINVOICC.EnableHeadersVisualStyles = False
    Me.DGVINVOICC.GridColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.DGVINVOICC.Name = "DGVINVOICC"
    Me.DGVINVOICC.ReadOnly = True
    Me.DGVINVOICC.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
    DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGVINVOICC.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
    Me.DGVINVOICC.RowHeadersVisible = False
    Me.DGVINVOICC.RowTemplate.Height = 40
    Me.DGVINVOICC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    '
    'Sr
    '
    Me.Sr.DataPropertyName = "Sr"
    DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
    DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
    Me.Sr.DefaultCellStyle = DataGridViewCellStyle4
    resources.ApplyResources(Me.Sr, "Sr")
    Me.Sr.Name = "Sr"
    Me.Sr.ReadOnly = True
    Me.Sr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'ProviderCustomerID
    '
    Me.ProviderCustomerID.DataPropertyName = "ProviderCustomerID"
    DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Navy
    Me.ProviderCustomerID.DefaultCellStyle = DataGridViewCellStyle12
    resources.ApplyResources(Me.ProviderCustomerID, "ProviderCustomerID")
    Me.ProviderCustomerID.Name = "ProviderCustomerID"
    Me.ProviderCustomerID.ReadOnly = True
    Me.ProviderCustomerID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'PCName
    '
    Me.PCName.DataPropertyName = "PCName"
    DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Navy
    Me.PCName.DefaultCellStyle = DataGridViewCellStyle13
    resources.ApplyResources(Me.PCName, "PCName")
    Me.PCName.Name = "PCName"
    Me.PCName.ReadOnly = True
    Me.PCName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'TxtCustomerName
    '
    resources.ApplyResources(Me.TxtCustomerName, "TxtCustomerName")
    Me.TxtCustomerName.BackColor = System.Drawing.Color.White
    Me.TxtCustomerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.TxtCustomerName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
    Me.TxtCustomerName.Name = "TxtCustomerName"
    '
    'FrmPaymentInvoicePosCredit
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
    Me.ControlBox = False
    Me.Controls.Add(Me.TxtCustomerName)
    Me.Controls.Add(Me.DGVINVOICC)
    Me.Controls.Add(Me.DGVINVOICE)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Panel4)
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.BtnUndo)
    Me.Controls.Add(Me.BtnOk)
    Me.Controls.Add(Me.Label17)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FrmPaymentInvoicePosCredit"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DGVINVOICC, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents BtnOk As System.Windows.Forms.Button
  Friend WithEvents BtnUndo As System.Windows.Forms.Button
  Friend WithEvents Panel4 As System.Windows.Forms.Panel
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents DGVINVOICC As System.Windows.Forms.DataGridView
  Friend WithEvents TxtCustomerName As System.Windows.Forms.TextBox
  Friend WithEvents SalesManCode As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents SalName As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Sr As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents ProviderCustomerID As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents PCName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
