<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmManCostPriceItemsDetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmManCostPriceItemsDetail))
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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PanelInvCard = New System.Windows.Forms.Panel()
        Me.LblInvDiffValue = New System.Windows.Forms.Label()
        Me.LblInvDiffCaption = New System.Windows.Forms.Label()
        Me.LblInvAfterValue = New System.Windows.Forms.Label()
        Me.LblInvBeforeValue = New System.Windows.Forms.Label()
        Me.LblInvAfterCaption = New System.Windows.Forms.Label()
        Me.LblInvBeforeCaption = New System.Windows.Forms.Label()
        Me.PanelSalesCard = New System.Windows.Forms.Panel()
        Me.LblSalesDiffValue = New System.Windows.Forms.Label()
        Me.LblSalesDiffCaption = New System.Windows.Forms.Label()
        Me.LblSalesAfterValue = New System.Windows.Forms.Label()
        Me.LblSalesBeforeValue = New System.Windows.Forms.Label()
        Me.LblSalesAfterCaption = New System.Windows.Forms.Label()
        Me.LblSalesBeforeCaption = New System.Windows.Forms.Label()
        Me.DGVINVOICE = New System.Windows.Forms.DataGridView()
        Me.StepNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateDoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocumentType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocumentQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocumentCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtyBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AverageCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SystemCostAtMovement = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AverageCostDiff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviationStatusText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviationStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsOpeningBalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostIncluded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FrmValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DetailID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityFull = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnUpdateSalesCost = New System.Windows.Forms.Button()
        Me.PanelInvCard.SuspendLayout()
        Me.PanelSalesCard.SuspendLayout()
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelInvCard
        '
        resources.ApplyResources(Me.PanelInvCard, "PanelInvCard")
        Me.PanelInvCard.BackColor = System.Drawing.Color.White
        Me.PanelInvCard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelInvCard.Controls.Add(Me.LblInvDiffValue)
        Me.PanelInvCard.Controls.Add(Me.LblInvDiffCaption)
        Me.PanelInvCard.Controls.Add(Me.LblInvAfterValue)
        Me.PanelInvCard.Controls.Add(Me.LblInvBeforeValue)
        Me.PanelInvCard.Controls.Add(Me.LblInvAfterCaption)
        Me.PanelInvCard.Controls.Add(Me.LblInvBeforeCaption)
        Me.PanelInvCard.Name = "PanelInvCard"
        '
        'LblInvDiffValue
        '
        Me.LblInvDiffValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblInvDiffValue, "LblInvDiffValue")
        Me.LblInvDiffValue.Name = "LblInvDiffValue"
        '
        'LblInvDiffCaption
        '
        Me.LblInvDiffCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblInvDiffCaption, "LblInvDiffCaption")
        Me.LblInvDiffCaption.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LblInvDiffCaption.Name = "LblInvDiffCaption"
        '
        'LblInvAfterValue
        '
        Me.LblInvAfterValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblInvAfterValue, "LblInvAfterValue")
        Me.LblInvAfterValue.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.LblInvAfterValue.Name = "LblInvAfterValue"
        '
        'LblInvBeforeValue
        '
        Me.LblInvBeforeValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblInvBeforeValue, "LblInvBeforeValue")
        Me.LblInvBeforeValue.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.LblInvBeforeValue.Name = "LblInvBeforeValue"
        '
        'LblInvAfterCaption
        '
        Me.LblInvAfterCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblInvAfterCaption, "LblInvAfterCaption")
        Me.LblInvAfterCaption.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LblInvAfterCaption.Name = "LblInvAfterCaption"
        '
        'LblInvBeforeCaption
        '
        Me.LblInvBeforeCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblInvBeforeCaption, "LblInvBeforeCaption")
        Me.LblInvBeforeCaption.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LblInvBeforeCaption.Name = "LblInvBeforeCaption"
        '
        'PanelSalesCard
        '
        Me.PanelSalesCard.BackColor = System.Drawing.Color.White
        Me.PanelSalesCard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSalesCard.Controls.Add(Me.LblSalesDiffValue)
        Me.PanelSalesCard.Controls.Add(Me.LblSalesDiffCaption)
        Me.PanelSalesCard.Controls.Add(Me.LblSalesAfterValue)
        Me.PanelSalesCard.Controls.Add(Me.LblSalesBeforeValue)
        Me.PanelSalesCard.Controls.Add(Me.LblSalesAfterCaption)
        Me.PanelSalesCard.Controls.Add(Me.LblSalesBeforeCaption)
        resources.ApplyResources(Me.PanelSalesCard, "PanelSalesCard")
        Me.PanelSalesCard.Name = "PanelSalesCard"
        '
        'LblSalesDiffValue
        '
        Me.LblSalesDiffValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblSalesDiffValue, "LblSalesDiffValue")
        Me.LblSalesDiffValue.Name = "LblSalesDiffValue"
        '
        'LblSalesDiffCaption
        '
        Me.LblSalesDiffCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblSalesDiffCaption, "LblSalesDiffCaption")
        Me.LblSalesDiffCaption.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LblSalesDiffCaption.Name = "LblSalesDiffCaption"
        '
        'LblSalesAfterValue
        '
        Me.LblSalesAfterValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblSalesAfterValue, "LblSalesAfterValue")
        Me.LblSalesAfterValue.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.LblSalesAfterValue.Name = "LblSalesAfterValue"
        '
        'LblSalesBeforeValue
        '
        Me.LblSalesBeforeValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblSalesBeforeValue, "LblSalesBeforeValue")
        Me.LblSalesBeforeValue.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.LblSalesBeforeValue.Name = "LblSalesBeforeValue"
        '
        'LblSalesAfterCaption
        '
        Me.LblSalesAfterCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblSalesAfterCaption, "LblSalesAfterCaption")
        Me.LblSalesAfterCaption.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LblSalesAfterCaption.Name = "LblSalesAfterCaption"
        '
        'LblSalesBeforeCaption
        '
        Me.LblSalesBeforeCaption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblSalesBeforeCaption, "LblSalesBeforeCaption")
        Me.LblSalesBeforeCaption.ForeColor = System.Drawing.Color.RoyalBlue
        Me.LblSalesBeforeCaption.Name = "LblSalesBeforeCaption"
        '
        'DGVINVOICE
        '
        Me.DGVINVOICE.AllowUserToAddRows = False
        Me.DGVINVOICE.AllowUserToDeleteRows = False
        Me.DGVINVOICE.AllowUserToResizeColumns = False
        Me.DGVINVOICE.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DGVINVOICE, "DGVINVOICE")
        Me.DGVINVOICE.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DGVINVOICE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGVINVOICE.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVINVOICE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVINVOICE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StepNo, Me.DocNo, Me.DateDoc, Me.DocumentType, Me.DocumentQty, Me.DocumentCost, Me.QtyBalance, Me.TotalCost, Me.AverageCost, Me.SystemCostAtMovement, Me.AverageCostDiff, Me.DeviationStatusText, Me.DeviationStatus, Me.IsOpeningBalance, Me.CostIncluded, Me.FrmValue, Me.InvoiceID, Me.DetailID, Me.QuantityFull})
        Me.DGVINVOICE.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVINVOICE.EnableHeadersVisualStyles = False
        Me.DGVINVOICE.GridColor = System.Drawing.Color.Gray
        Me.DGVINVOICE.Name = "DGVINVOICE"
        Me.DGVINVOICE.ReadOnly = True
        Me.DGVINVOICE.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVINVOICE.RowHeadersVisible = False
        Me.DGVINVOICE.RowTemplate.Height = 28
        Me.DGVINVOICE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'StepNo
        '
        Me.StepNo.DataPropertyName = "StepNo"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        Me.StepNo.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.StepNo, "StepNo")
        Me.StepNo.Name = "StepNo"
        Me.StepNo.ReadOnly = True
        Me.StepNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DocNo
        '
        Me.DocNo.DataPropertyName = "DocNo"
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Navy
        Me.DocNo.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DocNo, "DocNo")
        Me.DocNo.Name = "DocNo"
        Me.DocNo.ReadOnly = True
        Me.DocNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DateDoc
        '
        Me.DateDoc.DataPropertyName = "DateDoc"
        resources.ApplyResources(Me.DateDoc, "DateDoc")
        Me.DateDoc.Name = "DateDoc"
        Me.DateDoc.ReadOnly = True
        Me.DateDoc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DocumentType
        '
        Me.DocumentType.DataPropertyName = "DocumentType"
        resources.ApplyResources(Me.DocumentType, "DocumentType")
        Me.DocumentType.Name = "DocumentType"
        Me.DocumentType.ReadOnly = True
        Me.DocumentType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DocumentQty
        '
        Me.DocumentQty.DataPropertyName = "DocumentQty"
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DocumentQty.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DocumentQty, "DocumentQty")
        Me.DocumentQty.Name = "DocumentQty"
        Me.DocumentQty.ReadOnly = True
        Me.DocumentQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DocumentCost
        '
        Me.DocumentCost.DataPropertyName = "DocumentCost"
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.DocumentCost.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DocumentCost, "DocumentCost")
        Me.DocumentCost.Name = "DocumentCost"
        Me.DocumentCost.ReadOnly = True
        Me.DocumentCost.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'QtyBalance
        '
        Me.QtyBalance.DataPropertyName = "QtyBalance"
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle8.Format = "N2"
        Me.QtyBalance.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.QtyBalance, "QtyBalance")
        Me.QtyBalance.Name = "QtyBalance"
        Me.QtyBalance.ReadOnly = True
        Me.QtyBalance.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalCost
        '
        Me.TotalCost.DataPropertyName = "TotalCost"
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle9.Format = "N2"
        Me.TotalCost.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.TotalCost, "TotalCost")
        Me.TotalCost.Name = "TotalCost"
        Me.TotalCost.ReadOnly = True
        Me.TotalCost.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AverageCost
        '
        Me.AverageCost.DataPropertyName = "AverageCost"
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.RoyalBlue
        DataGridViewCellStyle10.Format = "N4"
        Me.AverageCost.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.AverageCost, "AverageCost")
        Me.AverageCost.Name = "AverageCost"
        Me.AverageCost.ReadOnly = True
        Me.AverageCost.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SystemCostAtMovement
        '
        Me.SystemCostAtMovement.DataPropertyName = "SystemCostAtMovement"
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.DarkSlateGray
        DataGridViewCellStyle11.Format = "N4"
        Me.SystemCostAtMovement.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.SystemCostAtMovement, "SystemCostAtMovement")
        Me.SystemCostAtMovement.Name = "SystemCostAtMovement"
        Me.SystemCostAtMovement.ReadOnly = True
        Me.SystemCostAtMovement.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AverageCostDiff
        '
        Me.AverageCostDiff.DataPropertyName = "AverageCostDiff"
        DataGridViewCellStyle12.Format = "N4"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.AverageCostDiff.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.AverageCostDiff, "AverageCostDiff")
        Me.AverageCostDiff.Name = "AverageCostDiff"
        Me.AverageCostDiff.ReadOnly = True
        Me.AverageCostDiff.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DeviationStatusText
        '
        Me.DeviationStatusText.DataPropertyName = "DeviationStatusText"
        resources.ApplyResources(Me.DeviationStatusText, "DeviationStatusText")
        Me.DeviationStatusText.Name = "DeviationStatusText"
        Me.DeviationStatusText.ReadOnly = True
        Me.DeviationStatusText.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DeviationStatus
        '
        Me.DeviationStatus.DataPropertyName = "DeviationStatus"
        resources.ApplyResources(Me.DeviationStatus, "DeviationStatus")
        Me.DeviationStatus.Name = "DeviationStatus"
        Me.DeviationStatus.ReadOnly = True
        Me.DeviationStatus.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'IsOpeningBalance
        '
        Me.IsOpeningBalance.DataPropertyName = "IsOpeningBalance"
        resources.ApplyResources(Me.IsOpeningBalance, "IsOpeningBalance")
        Me.IsOpeningBalance.Name = "IsOpeningBalance"
        Me.IsOpeningBalance.ReadOnly = True
        '
        'CostIncluded
        '
        Me.CostIncluded.DataPropertyName = "CostIncluded"
        resources.ApplyResources(Me.CostIncluded, "CostIncluded")
        Me.CostIncluded.Name = "CostIncluded"
        Me.CostIncluded.ReadOnly = True
        '
        'FrmValue
        '
        Me.FrmValue.DataPropertyName = "FrmValue"
        resources.ApplyResources(Me.FrmValue, "FrmValue")
        Me.FrmValue.Name = "FrmValue"
        Me.FrmValue.ReadOnly = True
        '
        'InvoiceID
        '
        Me.InvoiceID.DataPropertyName = "InvoiceID"
        resources.ApplyResources(Me.InvoiceID, "InvoiceID")
        Me.InvoiceID.Name = "InvoiceID"
        Me.InvoiceID.ReadOnly = True
        '
        'DetailID
        '
        Me.DetailID.DataPropertyName = "DetailID"
        resources.ApplyResources(Me.DetailID, "DetailID")
        Me.DetailID.Name = "DetailID"
        Me.DetailID.ReadOnly = True
        '
        'QuantityFull
        '
        Me.QuantityFull.DataPropertyName = "QuantityFull"
        resources.ApplyResources(Me.QuantityFull, "QuantityFull")
        Me.QuantityFull.Name = "QuantityFull"
        Me.QuantityFull.ReadOnly = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "StepNo"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "DocNo"
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "DateDoc"
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "DocumentType"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "DocumentQty"
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle16.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "DocumentQty"
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle17.NullValue = Nothing
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "DocumentCost"
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle18.Format = "N4"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "DocumentCost"
        DataGridViewCellStyle19.Format = "N4"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "DocumentCost"
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle20.Format = "N4"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "DocumentCost"
        DataGridViewCellStyle21.Format = "N4"
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "QtyBalance"
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle22.Format = "N2"
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "TotalCost"
        DataGridViewCellStyle23.Format = "N4"
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "AverageCost"
        DataGridViewCellStyle24.Format = "N4"
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "SystemCostAtMovement"
        DataGridViewCellStyle25.Format = "N4"
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "DeviationStatusText"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "DeviationStatus"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "IsOpeningBalance"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "CostIncluded"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'BtnUpdateSalesCost
        '
        resources.ApplyResources(Me.BtnUpdateSalesCost, "BtnUpdateSalesCost")
        Me.BtnUpdateSalesCost.BackColor = System.Drawing.Color.Transparent
        Me.BtnUpdateSalesCost.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnUpdateSalesCost.ForeColor = System.Drawing.Color.Black
        Me.BtnUpdateSalesCost.Image = Global.Inventory_Stocks.My.Resources.Resources.refresh_icon
        Me.BtnUpdateSalesCost.Name = "BtnUpdateSalesCost"
        Me.BtnUpdateSalesCost.UseVisualStyleBackColor = False
        '
        'FrmManCostPriceItemsDetail
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.BtnUpdateSalesCost)
        Me.Controls.Add(Me.DGVINVOICE)
        Me.Controls.Add(Me.PanelInvCard)
        Me.Controls.Add(Me.PanelSalesCard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "FrmManCostPriceItemsDetail"
        Me.PanelInvCard.ResumeLayout(False)
        Me.PanelSalesCard.ResumeLayout(False)
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGVINVOICE As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PanelInvCard As System.Windows.Forms.Panel
    Friend WithEvents LblInvAfterCaption As System.Windows.Forms.Label
    Friend WithEvents LblInvBeforeValue As System.Windows.Forms.Label
    Friend WithEvents LblInvAfterValue As System.Windows.Forms.Label
    Friend WithEvents LblInvDiffCaption As System.Windows.Forms.Label
    Friend WithEvents LblInvDiffValue As System.Windows.Forms.Label
    Friend WithEvents LblInvBeforeCaption As System.Windows.Forms.Label
    Friend WithEvents PanelSalesCard As System.Windows.Forms.Panel
    Friend WithEvents LblSalesBeforeCaption As System.Windows.Forms.Label
    Friend WithEvents LblSalesAfterCaption As System.Windows.Forms.Label
    Friend WithEvents LblSalesBeforeValue As System.Windows.Forms.Label
    Friend WithEvents LblSalesAfterValue As System.Windows.Forms.Label
    Friend WithEvents LblSalesDiffCaption As System.Windows.Forms.Label
    Friend WithEvents LblSalesDiffValue As System.Windows.Forms.Label
    Friend WithEvents BtnUpdateSalesCost As System.Windows.Forms.Button
    Friend WithEvents StepNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateDoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocumentType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocumentQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocumentCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtyBalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AverageCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SystemCostAtMovement As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AverageCostDiff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviationStatusText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviationStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsOpeningBalance As DataGridViewTextBoxColumn
    Friend WithEvents CostIncluded As DataGridViewTextBoxColumn
    Friend WithEvents FrmValue As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceID As DataGridViewTextBoxColumn
    Friend WithEvents DetailID As DataGridViewTextBoxColumn
    Friend WithEvents QuantityFull As DataGridViewTextBoxColumn
End Class
