<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOrderInvoice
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOrderInvoice))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PnlCard = New System.Windows.Forms.Panel()
        Me.DGVINVOICE = New System.Windows.Forms.DataGridView()
        Me.PnlFooter = New System.Windows.Forms.Panel()
        Me.PnlNet = New System.Windows.Forms.Panel()
        Me.TxtNet = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtTaxTotal = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtDiscountAmount = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtTotals = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblNote = New System.Windows.Forms.Label()
        Me.PnlHeader = New System.Windows.Forms.Panel()
        Me.LblHeaderInfo = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmbItemNameD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PnlCard.SuspendLayout()
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlFooter.SuspendLayout()
        Me.PnlNet.SuspendLayout()
        Me.PnlHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlCard
        '
        resources.ApplyResources(Me.PnlCard, "PnlCard")
        Me.PnlCard.BackColor = System.Drawing.Color.White
        Me.PnlCard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlCard.Controls.Add(Me.DGVINVOICE)
        Me.PnlCard.Controls.Add(Me.PnlFooter)
        Me.PnlCard.Controls.Add(Me.PnlHeader)
        Me.PnlCard.Name = "PnlCard"
        '
        'DGVINVOICE
        '
        resources.ApplyResources(Me.DGVINVOICE, "DGVINVOICE")
        Me.DGVINVOICE.AllowUserToAddRows = False
        Me.DGVINVOICE.AllowUserToDeleteRows = False
        Me.DGVINVOICE.AllowUserToResizeColumns = False
        Me.DGVINVOICE.AllowUserToResizeRows = False
        Me.DGVINVOICE.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DGVINVOICE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGVINVOICE.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(117, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(117, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVINVOICE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVINVOICE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVINVOICE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.S, Me.CmbItemNameD, Me.UnitName, Me.Quantity, Me.NetDetails})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(251, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVINVOICE.EnableHeadersVisualStyles = False
        Me.DGVINVOICE.GridColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.DGVINVOICE.MultiSelect = False
        Me.DGVINVOICE.Name = "DGVINVOICE"
        Me.DGVINVOICE.ReadOnly = True
        Me.DGVINVOICE.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVINVOICE.RowHeadersVisible = False
        Me.DGVINVOICE.RowTemplate.Height = 32
        '
        'PnlFooter
        '
        resources.ApplyResources(Me.PnlFooter, "PnlFooter")
        Me.PnlFooter.BackColor = System.Drawing.Color.White
        Me.PnlFooter.Controls.Add(Me.PnlNet)
        Me.PnlFooter.Controls.Add(Me.TxtTaxTotal)
        Me.PnlFooter.Controls.Add(Me.Label8)
        Me.PnlFooter.Controls.Add(Me.TxtDiscountAmount)
        Me.PnlFooter.Controls.Add(Me.Label6)
        Me.PnlFooter.Controls.Add(Me.TxtTotals)
        Me.PnlFooter.Controls.Add(Me.Label7)
        Me.PnlFooter.Controls.Add(Me.LblNote)
        Me.PnlFooter.Name = "PnlFooter"
        '
        'PnlNet
        '
        resources.ApplyResources(Me.PnlNet, "PnlNet")
        Me.PnlNet.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.PnlNet.Controls.Add(Me.TxtNet)
        Me.PnlNet.Controls.Add(Me.Label3)
        Me.PnlNet.Name = "PnlNet"
        '
        'TxtNet
        '
        resources.ApplyResources(Me.TxtNet, "TxtNet")
        Me.TxtNet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtNet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.TxtNet.Name = "TxtNet"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.Label3.Name = "Label3"
        '
        'TxtTaxTotal
        '
        resources.ApplyResources(Me.TxtTaxTotal, "TxtTaxTotal")
        Me.TxtTaxTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtTaxTotal.ForeColor = System.Drawing.Color.Black
        Me.TxtTaxTotal.Name = "TxtTaxTotal"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label8.Name = "Label8"
        '
        'TxtDiscountAmount
        '
        resources.ApplyResources(Me.TxtDiscountAmount, "TxtDiscountAmount")
        Me.TxtDiscountAmount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtDiscountAmount.ForeColor = System.Drawing.Color.Black
        Me.TxtDiscountAmount.Name = "TxtDiscountAmount"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label6.Name = "Label6"
        '
        'TxtTotals
        '
        resources.ApplyResources(Me.TxtTotals, "TxtTotals")
        Me.TxtTotals.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtTotals.ForeColor = System.Drawing.Color.Black
        Me.TxtTotals.Name = "TxtTotals"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Label7.Name = "Label7"
        '
        'LblNote
        '
        resources.ApplyResources(Me.LblNote, "LblNote")
        Me.LblNote.ForeColor = System.Drawing.Color.DimGray
        Me.LblNote.Name = "LblNote"
        '
        'PnlHeader
        '
        resources.ApplyResources(Me.PnlHeader, "PnlHeader")
        Me.PnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.PnlHeader.Controls.Add(Me.LblHeaderInfo)
        Me.PnlHeader.Name = "PnlHeader"
        '
        'LblHeaderInfo
        '
        resources.ApplyResources(Me.LblHeaderInfo, "LblHeaderInfo")
        Me.LblHeaderInfo.ForeColor = System.Drawing.Color.White
        Me.LblHeaderInfo.Name = "LblHeaderInfo"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "S"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "CmbItemNameD"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Quantity"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "UnitName"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "NetDetails"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'S
        '
        Me.S.DataPropertyName = "S"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.S.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.S, "S")
        Me.S.Name = "S"
        Me.S.ReadOnly = True
        Me.S.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CmbItemNameD
        '
        Me.CmbItemNameD.DataPropertyName = "CmbItemNameD"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.DimGray
        Me.CmbItemNameD.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.CmbItemNameD, "CmbItemNameD")
        Me.CmbItemNameD.Name = "CmbItemNameD"
        Me.CmbItemNameD.ReadOnly = True
        Me.CmbItemNameD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UnitName
        '
        Me.UnitName.DataPropertyName = "UnitName"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.UnitName.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.UnitName, "UnitName")
        Me.UnitName.Name = "UnitName"
        Me.UnitName.ReadOnly = True
        Me.UnitName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Quantity
        '
        Me.Quantity.DataPropertyName = "Quantity"
        resources.ApplyResources(Me.Quantity, "Quantity")
        Me.Quantity.Name = "Quantity"
        Me.Quantity.ReadOnly = True
        Me.Quantity.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NetDetails
        '
        Me.NetDetails.DataPropertyName = "NetDetails"
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.NetDetails.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.NetDetails, "NetDetails")
        Me.NetDetails.Name = "NetDetails"
        Me.NetDetails.ReadOnly = True
        Me.NetDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FrmOrderInvoice
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(247, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Controls.Add(Me.PnlCard)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOrderInvoice"
        Me.PnlCard.ResumeLayout(False)
        Me.DGVINVOICE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullColumnSelect
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlFooter.ResumeLayout(False)
        Me.PnlNet.ResumeLayout(False)
        Me.PnlHeader.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlCard As Panel
    Friend WithEvents PnlHeader As Panel
    Friend WithEvents LblHeaderInfo As Label
    Friend WithEvents DGVINVOICE As DataGridView
    Friend WithEvents PnlFooter As Panel
    Friend WithEvents LblNote As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtTotals As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtDiscountAmount As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtTaxTotal As Label
    Friend WithEvents PnlNet As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtNet As Label
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents S As DataGridViewTextBoxColumn
    Friend WithEvents CmbItemNameD As DataGridViewTextBoxColumn
    Friend WithEvents UnitName As DataGridViewTextBoxColumn
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents NetDetails As DataGridViewTextBoxColumn
End Class
