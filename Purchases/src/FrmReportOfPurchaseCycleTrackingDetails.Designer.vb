<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmReportOfPurchaseCycleTrackingDetails
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReportOfPurchaseCycleTrackingDetails))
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
        Me.PnlReceived = New System.Windows.Forms.Panel()
        Me.LblReceivedValue = New System.Windows.Forms.Label()
        Me.LblReceivedCaption = New System.Windows.Forms.Label()
        Me.PnlInvoiced = New System.Windows.Forms.Panel()
        Me.LblInvoicedValue = New System.Windows.Forms.Label()
        Me.LblInvoicedCaption = New System.Windows.Forms.Label()
        Me.PnlRemainReceive = New System.Windows.Forms.Panel()
        Me.LblReceivingPercent = New System.Windows.Forms.Label()
        Me.LblRemainReceiveValue = New System.Windows.Forms.Label()
        Me.LblRemainReceiveCaption = New System.Windows.Forms.Label()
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
        Me.ReceivedQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemainingToReceive = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoicedQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemainingToInvoice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnDetails = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.CycleStatusCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PnlItems.SuspendLayout()
        Me.PnlRequested.SuspendLayout()
        Me.PnlReceived.SuspendLayout()
        Me.PnlInvoiced.SuspendLayout()
        Me.PnlRemainReceive.SuspendLayout()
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
        'PnlReceived
        '
        Me.PnlReceived.BackColor = System.Drawing.Color.FromArgb(CType(CType(209, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.PnlReceived.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlReceived.Controls.Add(Me.LblReceivedValue)
        Me.PnlReceived.Controls.Add(Me.LblReceivedCaption)
        resources.ApplyResources(Me.PnlReceived, "PnlReceived")
        Me.PnlReceived.Name = "PnlReceived"
        '
        'LblReceivedValue
        '
        Me.LblReceivedValue.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblReceivedValue, "LblReceivedValue")
        Me.LblReceivedValue.ForeColor = System.Drawing.Color.Green
        Me.LblReceivedValue.Name = "LblReceivedValue"
        '
        'LblReceivedCaption
        '
        Me.LblReceivedCaption.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblReceivedCaption, "LblReceivedCaption")
        Me.LblReceivedCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblReceivedCaption.Name = "LblReceivedCaption"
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
        'PnlRemainReceive
        '
        Me.PnlRemainReceive.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.PnlRemainReceive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlRemainReceive.Controls.Add(Me.LblReceivingPercent)
        Me.PnlRemainReceive.Controls.Add(Me.LblRemainReceiveValue)
        Me.PnlRemainReceive.Controls.Add(Me.LblRemainReceiveCaption)
        resources.ApplyResources(Me.PnlRemainReceive, "PnlRemainReceive")
        Me.PnlRemainReceive.Name = "PnlRemainReceive"
        '
        'LblReceivingPercent
        '
        Me.LblReceivingPercent.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblReceivingPercent, "LblReceivingPercent")
        Me.LblReceivingPercent.ForeColor = System.Drawing.Color.Gray
        Me.LblReceivingPercent.Name = "LblReceivingPercent"
        '
        'LblRemainReceiveValue
        '
        Me.LblRemainReceiveValue.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblRemainReceiveValue, "LblRemainReceiveValue")
        Me.LblRemainReceiveValue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblRemainReceiveValue.Name = "LblRemainReceiveValue"
        '
        'LblRemainReceiveCaption
        '
        Me.LblRemainReceiveCaption.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.LblRemainReceiveCaption, "LblRemainReceiveCaption")
        Me.LblRemainReceiveCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblRemainReceiveCaption.Name = "LblRemainReceiveCaption"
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
        Me.DGVINVOICE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sr, Me.ItemID, Me.ItemName, Me.RequestedQuantity, Me.ReceivedQuantity, Me.RemainingToReceive, Me.InvoicedQuantity, Me.RemainingToInvoice, Me.StatusOrder, Me.BtnDetails, Me.CycleStatusCode})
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
        'ReceivedQuantity
        '
        Me.ReceivedQuantity.DataPropertyName = "ReceivedQuantity"
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Green
        Me.ReceivedQuantity.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ReceivedQuantity, "ReceivedQuantity")
        Me.ReceivedQuantity.Name = "ReceivedQuantity"
        Me.ReceivedQuantity.ReadOnly = True
        Me.ReceivedQuantity.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RemainingToReceive
        '
        Me.RemainingToReceive.DataPropertyName = "RemainingToReceive"
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RemainingToReceive.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.RemainingToReceive, "RemainingToReceive")
        Me.RemainingToReceive.Name = "RemainingToReceive"
        Me.RemainingToReceive.ReadOnly = True
        Me.RemainingToReceive.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'FrmReportOfPurchaseCycleTrackingDetails
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.DGVINVOICE)
        Me.Controls.Add(Me.PnlItems)
        Me.Controls.Add(Me.PnlRequested)
        Me.Controls.Add(Me.PnlReceived)
        Me.Controls.Add(Me.PnlInvoiced)
        Me.Controls.Add(Me.PnlRemainReceive)
        Me.Controls.Add(Me.PnlRemainInvoice)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "FrmReportOfPurchaseCycleTrackingDetails"
        Me.PnlItems.ResumeLayout(False)
        Me.PnlRequested.ResumeLayout(False)
        Me.PnlReceived.ResumeLayout(False)
        Me.PnlInvoiced.ResumeLayout(False)
        Me.PnlRemainReceive.ResumeLayout(False)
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
    Friend WithEvents PnlReceived As Panel
    Friend WithEvents LblReceivedCaption As Label
    Friend WithEvents LblReceivedValue As Label
    Friend WithEvents PnlInvoiced As Panel
    Friend WithEvents LblInvoicedCaption As Label
    Friend WithEvents LblInvoicedValue As Label
    Friend WithEvents PnlRemainReceive As Panel
    Friend WithEvents LblRemainReceiveCaption As Label
    Friend WithEvents LblRemainReceiveValue As Label
    Friend WithEvents LblReceivingPercent As Label
    Friend WithEvents PnlRemainInvoice As Panel
    Friend WithEvents LblRemainInvoiceCaption As Label
    Friend WithEvents LblRemainInvoiceValue As Label
    Friend WithEvents LblInvoicingPercent As Label
    Friend WithEvents DGVINVOICE As DataGridView
    Friend WithEvents CmsDetails As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Sr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RequestedQuantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReceivedQuantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemainingToReceive As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoicedQuantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemainingToInvoice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnDetails As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents CycleStatusCode As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
