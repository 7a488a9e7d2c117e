<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReportOfSalesCycleTrackingDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReportOfSalesCycleTrackingDetails))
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
        Me.PnlItems = New System.Windows.Forms.Panel()
        Me.LblItemsValue = New System.Windows.Forms.Label()
        Me.LblItemsCaption = New System.Windows.Forms.Label()
        Me.PnlRequested = New System.Windows.Forms.Panel()
        Me.LblRequestedValue = New System.Windows.Forms.Label()
        Me.LblRequestedCaption = New System.Windows.Forms.Label()
        Me.PnlDisbursed = New System.Windows.Forms.Panel()
        Me.LblDisbursedValue = New System.Windows.Forms.Label()
        Me.LblDisbursedCaption = New System.Windows.Forms.Label()
        Me.PnlInvoiced = New System.Windows.Forms.Panel()
        Me.LblInvoicedValue = New System.Windows.Forms.Label()
        Me.LblInvoicedCaption = New System.Windows.Forms.Label()
        Me.PnlRemainDisburse = New System.Windows.Forms.Panel()
        Me.LblDisbursingPercent = New System.Windows.Forms.Label()
        Me.LblRemainDisburseValue = New System.Windows.Forms.Label()
        Me.LblRemainDisburseCaption = New System.Windows.Forms.Label()
        Me.PnlRemainInvoice = New System.Windows.Forms.Panel()
        Me.LblInvoicingPercent = New System.Windows.Forms.Label()
        Me.LblRemainInvoiceValue = New System.Windows.Forms.Label()
        Me.LblRemainInvoiceCaption = New System.Windows.Forms.Label()
        Me.DGVINVOICE = New System.Windows.Forms.DataGridView()
        Me.CmsDetails = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Sr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RequestedQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DisbursedQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemainingToDisburse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoicedQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemainingToInvoice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnDetails = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.CycleStatusCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PnlItems.SuspendLayout()
        Me.PnlRequested.SuspendLayout()
        Me.PnlDisbursed.SuspendLayout()
        Me.PnlInvoiced.SuspendLayout()
        Me.PnlRemainDisburse.SuspendLayout()
        Me.PnlRemainInvoice.SuspendLayout()
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlItems
        '
        Me.PnlItems.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.PnlItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlItems.Controls.Add(Me.LblItemsValue)
        Me.PnlItems.Controls.Add(Me.LblItemsCaption)
        resources.ApplyResources(Me.PnlItems, "PnlItems")
        Me.PnlItems.Name = "PnlItems"
        '
        'LblItemsValue
        '
        Me.LblItemsValue.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblItemsValue, "LblItemsValue")
        Me.LblItemsValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.LblItemsValue.Name = "LblItemsValue"
        '
        'LblItemsCaption
        '
        Me.LblItemsCaption.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblItemsCaption, "LblItemsCaption")
        Me.LblItemsCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.LblItemsCaption.Name = "LblItemsCaption"
        '
        'PnlRequested
        '
        Me.PnlRequested.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PnlRequested.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlRequested.Controls.Add(Me.LblRequestedValue)
        Me.PnlRequested.Controls.Add(Me.LblRequestedCaption)
        resources.ApplyResources(Me.PnlRequested, "PnlRequested")
        Me.PnlRequested.Name = "PnlRequested"
        '
        'LblRequestedValue
        '
        Me.LblRequestedValue.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblRequestedValue, "LblRequestedValue")
        Me.LblRequestedValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.LblRequestedValue.Name = "LblRequestedValue"
        '
        'LblRequestedCaption
        '
        Me.LblRequestedCaption.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblRequestedCaption, "LblRequestedCaption")
        Me.LblRequestedCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.LblRequestedCaption.Name = "LblRequestedCaption"
        '
        'PnlDisbursed
        '
        Me.PnlDisbursed.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.PnlDisbursed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlDisbursed.Controls.Add(Me.LblDisbursedValue)
        Me.PnlDisbursed.Controls.Add(Me.LblDisbursedCaption)
        resources.ApplyResources(Me.PnlDisbursed, "PnlDisbursed")
        Me.PnlDisbursed.Name = "PnlDisbursed"
        '
        'LblDisbursedValue
        '
        Me.LblDisbursedValue.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblDisbursedValue, "LblDisbursedValue")
        Me.LblDisbursedValue.ForeColor = System.Drawing.Color.Green
        Me.LblDisbursedValue.Name = "LblDisbursedValue"
        '
        'LblDisbursedCaption
        '
        Me.LblDisbursedCaption.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblDisbursedCaption, "LblDisbursedCaption")
        Me.LblDisbursedCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblDisbursedCaption.Name = "LblDisbursedCaption"
        '
        'PnlInvoiced
        '
        Me.PnlInvoiced.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.PnlInvoiced.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlInvoiced.Controls.Add(Me.LblInvoicedValue)
        Me.PnlInvoiced.Controls.Add(Me.LblInvoicedCaption)
        resources.ApplyResources(Me.PnlInvoiced, "PnlInvoiced")
        Me.PnlInvoiced.Name = "PnlInvoiced"
        '
        'LblInvoicedValue
        '
        Me.LblInvoicedValue.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblInvoicedValue, "LblInvoicedValue")
        Me.LblInvoicedValue.ForeColor = System.Drawing.Color.Teal
        Me.LblInvoicedValue.Name = "LblInvoicedValue"
        '
        'LblInvoicedCaption
        '
        Me.LblInvoicedCaption.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblInvoicedCaption, "LblInvoicedCaption")
        Me.LblInvoicedCaption.ForeColor = System.Drawing.Color.Teal
        Me.LblInvoicedCaption.Name = "LblInvoicedCaption"
        '
        'PnlRemainDisburse
        '
        Me.PnlRemainDisburse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.PnlRemainDisburse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlRemainDisburse.Controls.Add(Me.LblDisbursingPercent)
        Me.PnlRemainDisburse.Controls.Add(Me.LblRemainDisburseValue)
        Me.PnlRemainDisburse.Controls.Add(Me.LblRemainDisburseCaption)
        resources.ApplyResources(Me.PnlRemainDisburse, "PnlRemainDisburse")
        Me.PnlRemainDisburse.Name = "PnlRemainDisburse"
        '
        'LblDisbursingPercent
        '
        Me.LblDisbursingPercent.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblDisbursingPercent, "LblDisbursingPercent")
        Me.LblDisbursingPercent.ForeColor = System.Drawing.Color.Gray
        Me.LblDisbursingPercent.Name = "LblDisbursingPercent"
        '
        'LblRemainDisburseValue
        '
        Me.LblRemainDisburseValue.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblRemainDisburseValue, "LblRemainDisburseValue")
        Me.LblRemainDisburseValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblRemainDisburseValue.Name = "LblRemainDisburseValue"
        '
        'LblRemainDisburseCaption
        '
        Me.LblRemainDisburseCaption.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblRemainDisburseCaption, "LblRemainDisburseCaption")
        Me.LblRemainDisburseCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblRemainDisburseCaption.Name = "LblRemainDisburseCaption"
        '
        'PnlRemainInvoice
        '
        Me.PnlRemainInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.PnlRemainInvoice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlRemainInvoice.Controls.Add(Me.LblInvoicingPercent)
        Me.PnlRemainInvoice.Controls.Add(Me.LblRemainInvoiceValue)
        Me.PnlRemainInvoice.Controls.Add(Me.LblRemainInvoiceCaption)
        resources.ApplyResources(Me.PnlRemainInvoice, "PnlRemainInvoice")
        Me.PnlRemainInvoice.Name = "PnlRemainInvoice"
        '
        'LblInvoicingPercent
        '
        Me.LblInvoicingPercent.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblInvoicingPercent, "LblInvoicingPercent")
        Me.LblInvoicingPercent.ForeColor = System.Drawing.Color.Gray
        Me.LblInvoicingPercent.Name = "LblInvoicingPercent"
        '
        'LblRemainInvoiceValue
        '
        Me.LblRemainInvoiceValue.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblRemainInvoiceValue, "LblRemainInvoiceValue")
        Me.LblRemainInvoiceValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblRemainInvoiceValue.Name = "LblRemainInvoiceValue"
        '
        'LblRemainInvoiceCaption
        '
        Me.LblRemainInvoiceCaption.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblRemainInvoiceCaption, "LblRemainInvoiceCaption")
        Me.LblRemainInvoiceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblRemainInvoiceCaption.Name = "LblRemainInvoiceCaption"
        '
        'DGVINVOICE
        '
        Me.DGVINVOICE.AllowUserToAddRows = False
        Me.DGVINVOICE.AllowUserToDeleteRows = False
        Me.DGVINVOICE.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DGVINVOICE, "DGVINVOICE")
        Me.DGVINVOICE.BackgroundColor = System.Drawing.Color.White
        Me.DGVINVOICE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGVINVOICE.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVINVOICE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVINVOICE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sr, Me.ItemID, Me.ItemName, Me.RequestedQuantity, Me.DisbursedQuantity, Me.RemainingToDisburse, Me.InvoicedQuantity, Me.RemainingToInvoice, Me.StatusOrder, Me.BtnDetails, Me.CycleStatusCode})
        Me.DGVINVOICE.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVINVOICE.EnableHeadersVisualStyles = False
        Me.DGVINVOICE.GridColor = System.Drawing.Color.Gray
        Me.DGVINVOICE.Name = "DGVINVOICE"
        Me.DGVINVOICE.ReadOnly = True
        Me.DGVINVOICE.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVINVOICE.RowHeadersVisible = False
        Me.DGVINVOICE.RowTemplate.Height = 28
        Me.DGVINVOICE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'CmsDetails
        '
        Me.CmsDetails.Name = "CmsDetails"
        resources.ApplyResources(Me.CmsDetails, "CmsDetails")
        '
        'Sr
        '
        Me.Sr.DataPropertyName = "Sr"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        Me.Sr.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Sr, "Sr")
        Me.Sr.Name = "Sr"
        Me.Sr.ReadOnly = True
        Me.Sr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ItemID
        '
        Me.ItemID.DataPropertyName = "ItemID"
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Navy
        Me.ItemID.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ItemID, "ItemID")
        Me.ItemID.Name = "ItemID"
        Me.ItemID.ReadOnly = True
        Me.ItemID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ItemName
        '
        Me.ItemName.DataPropertyName = "ItemName"
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Navy
        Me.ItemName.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ItemName, "ItemName")
        Me.ItemName.Name = "ItemName"
        Me.ItemName.ReadOnly = True
        Me.ItemName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RequestedQuantity
        '
        Me.RequestedQuantity.DataPropertyName = "RequestedQuantity"
        resources.ApplyResources(Me.RequestedQuantity, "RequestedQuantity")
        Me.RequestedQuantity.Name = "RequestedQuantity"
        Me.RequestedQuantity.ReadOnly = True
        Me.RequestedQuantity.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DisbursedQuantity
        '
        Me.DisbursedQuantity.DataPropertyName = "DisbursedQuantity"
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Green
        Me.DisbursedQuantity.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DisbursedQuantity, "DisbursedQuantity")
        Me.DisbursedQuantity.Name = "DisbursedQuantity"
        Me.DisbursedQuantity.ReadOnly = True
        Me.DisbursedQuantity.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RemainingToDisburse
        '
        Me.RemainingToDisburse.DataPropertyName = "RemainingToDisburse"
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RemainingToDisburse.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.RemainingToDisburse, "RemainingToDisburse")
        Me.RemainingToDisburse.Name = "RemainingToDisburse"
        Me.RemainingToDisburse.ReadOnly = True
        Me.RemainingToDisburse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'InvoicedQuantity
        '
        Me.InvoicedQuantity.DataPropertyName = "InvoicedQuantity"
        resources.ApplyResources(Me.InvoicedQuantity, "InvoicedQuantity")
        Me.InvoicedQuantity.Name = "InvoicedQuantity"
        Me.InvoicedQuantity.ReadOnly = True
        Me.InvoicedQuantity.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RemainingToInvoice
        '
        Me.RemainingToInvoice.DataPropertyName = "RemainingToInvoice"
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RemainingToInvoice.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.RemainingToInvoice, "RemainingToInvoice")
        Me.RemainingToInvoice.Name = "RemainingToInvoice"
        Me.RemainingToInvoice.ReadOnly = True
        Me.RemainingToInvoice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'StatusOrder
        '
        Me.StatusOrder.DataPropertyName = "StatusOrder"
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.StatusOrder.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.StatusOrder, "StatusOrder")
        Me.StatusOrder.Name = "StatusOrder"
        Me.StatusOrder.ReadOnly = True
        Me.StatusOrder.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BtnDetails
        '
        Me.BtnDetails.DataPropertyName = "BtnDetails"
        resources.ApplyResources(Me.BtnDetails, "BtnDetails")
        Me.BtnDetails.Name = "BtnDetails"
        Me.BtnDetails.ReadOnly = True
        Me.BtnDetails.Text = "عرض"
        Me.BtnDetails.UseColumnTextForButtonValue = True
        '
        'CycleStatusCode
        '
        Me.CycleStatusCode.DataPropertyName = "CycleStatusCode"
        resources.ApplyResources(Me.CycleStatusCode, "CycleStatusCode")
        Me.CycleStatusCode.Name = "CycleStatusCode"
        Me.CycleStatusCode.ReadOnly = True
        '
        'FrmReportOfSalesCycleTrackingDetails
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.DGVINVOICE)
        Me.Controls.Add(Me.PnlItems)
        Me.Controls.Add(Me.PnlRequested)
        Me.Controls.Add(Me.PnlDisbursed)
        Me.Controls.Add(Me.PnlInvoiced)
        Me.Controls.Add(Me.PnlRemainDisburse)
        Me.Controls.Add(Me.PnlRemainInvoice)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "FrmReportOfSalesCycleTrackingDetails"
        Me.PnlItems.ResumeLayout(False)
        Me.PnlRequested.ResumeLayout(False)
        Me.PnlDisbursed.ResumeLayout(False)
        Me.PnlInvoiced.ResumeLayout(False)
        Me.PnlRemainDisburse.ResumeLayout(False)
        Me.PnlRemainInvoice.ResumeLayout(False)
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlItems As Panel
    Friend WithEvents LblItemsCaption As Label
    Friend WithEvents LblItemsValue As Label
    Friend WithEvents PnlRequested As Panel
    Friend WithEvents LblRequestedCaption As Label
    Friend WithEvents LblRequestedValue As Label
    Friend WithEvents PnlDisbursed As Panel
    Friend WithEvents LblDisbursedCaption As Label
    Friend WithEvents LblDisbursedValue As Label
    Friend WithEvents PnlInvoiced As Panel
    Friend WithEvents LblInvoicedCaption As Label
    Friend WithEvents LblInvoicedValue As Label
    Friend WithEvents PnlRemainDisburse As Panel
    Friend WithEvents LblRemainDisburseCaption As Label
    Friend WithEvents LblRemainDisburseValue As Label
    Friend WithEvents LblDisbursingPercent As Label
    Friend WithEvents PnlRemainInvoice As Panel
    Friend WithEvents LblRemainInvoiceCaption As Label
    Friend WithEvents LblRemainInvoiceValue As Label
    Friend WithEvents LblInvoicingPercent As Label
    Friend WithEvents DGVINVOICE As DataGridView
    Friend WithEvents CmsDetails As ContextMenuStrip
    Friend WithEvents Sr As DataGridViewTextBoxColumn
    Friend WithEvents ItemID As DataGridViewTextBoxColumn
    Friend WithEvents ItemName As DataGridViewTextBoxColumn
    Friend WithEvents RequestedQuantity As DataGridViewTextBoxColumn
    Friend WithEvents DisbursedQuantity As DataGridViewTextBoxColumn
    Friend WithEvents RemainingToDisburse As DataGridViewTextBoxColumn
    Friend WithEvents InvoicedQuantity As DataGridViewTextBoxColumn
    Friend WithEvents RemainingToInvoice As DataGridViewTextBoxColumn
    Friend WithEvents StatusOrder As DataGridViewTextBoxColumn
    Friend WithEvents BtnDetails As DataGridViewButtonColumn
    Friend WithEvents CycleStatusCode As DataGridViewTextBoxColumn
End Class
