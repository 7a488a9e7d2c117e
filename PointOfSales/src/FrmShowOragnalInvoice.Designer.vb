<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmShowOragnalInvoice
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmShowOragnalInvoice))
    Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.DGVINVOICE = New System.Windows.Forms.DataGridView()
    Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.InvoiceCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.S = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.CmbItemNameD = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.CmbUnitD = New System.Windows.Forms.DataGridViewComboBoxColumn()
    Me.CmbWare = New System.Windows.Forms.DataGridViewComboBoxColumn()
    Me.UnitID = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.WarehouseID = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.BatchNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.QuantityBouns = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.QuantityFull = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.TotalDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DiscountDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.TaxDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.NetDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.St = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DateGr = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.TimeIN = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ProductItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.OfferItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ChR = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.BtnAdd = New System.Windows.Forms.Button()
    Me.BtnExit = New System.Windows.Forms.Button()
    Me.BtnSelectAll = New System.Windows.Forms.Button()
    Me.BtnUnselected = New System.Windows.Forms.Button()
    CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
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
    DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
    DataGridViewCellStyle8.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
    DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
    DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGVINVOICE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
    Me.DGVINVOICE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    Me.DGVINVOICE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.InvoiceCode, Me.S, Me.ItemID, Me.CmbItemNameD, Me.CmbUnitD, Me.CmbWare, Me.UnitID, Me.WarehouseID, Me.BatchNo, Me.Quantity, Me.QuantityBouns, Me.QuantityFull, Me.Price, Me.TotalDetails, Me.DiscountDetails, Me.TaxDetails, Me.NetDetails, Me.St, Me.DateGr, Me.TimeIN, Me.ProductItem, Me.OfferItem, Me.ChR})
    Me.DGVINVOICE.Cursor = System.Windows.Forms.Cursors.Hand
    DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle6.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
    DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGVINVOICE.DefaultCellStyle = DataGridViewCellStyle6
    Me.DGVINVOICE.EnableHeadersVisualStyles = False
    Me.DGVINVOICE.GridColor = System.Drawing.Color.Gray
    Me.DGVINVOICE.Name = "DGVINVOICE"
    Me.DGVINVOICE.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle15.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
    DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGVINVOICE.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
    Me.DGVINVOICE.RowHeadersVisible = False
    Me.DGVINVOICE.RowTemplate.Height = 28
    Me.DGVINVOICE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    '
    'ID
    '
    Me.ID.DataPropertyName = "ID"
    resources.ApplyResources(Me.ID, "ID")
    Me.ID.Name = "ID"
    '
    'InvoiceCode
    '
    Me.InvoiceCode.DataPropertyName = "InvoiceCode"
    resources.ApplyResources(Me.InvoiceCode, "InvoiceCode")
    Me.InvoiceCode.Name = "InvoiceCode"
    '
    'S
    '
    Me.S.DataPropertyName = "S"
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
    DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
    Me.S.DefaultCellStyle = DataGridViewCellStyle2
    resources.ApplyResources(Me.S, "S")
    Me.S.Name = "S"
    Me.S.ReadOnly = True
    Me.S.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'ItemID
    '
    Me.ItemID.DataPropertyName = "ItemID"
    DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Navy
    Me.ItemID.DefaultCellStyle = DataGridViewCellStyle3
    resources.ApplyResources(Me.ItemID, "ItemID")
    Me.ItemID.Name = "ItemID"
    Me.ItemID.ReadOnly = True
    Me.ItemID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'CmbItemNameD
    '
    Me.CmbItemNameD.DataPropertyName = "CmbItemNameD"
    resources.ApplyResources(Me.CmbItemNameD, "CmbItemNameD")
    Me.CmbItemNameD.Name = "CmbItemNameD"
    Me.CmbItemNameD.ReadOnly = True
    Me.CmbItemNameD.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.CmbItemNameD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'CmbUnitD
    '
    Me.CmbUnitD.DataPropertyName = "CmbUnitD"
    DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.CmbUnitD.DefaultCellStyle = DataGridViewCellStyle4
    Me.CmbUnitD.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
    resources.ApplyResources(Me.CmbUnitD, "CmbUnitD")
    Me.CmbUnitD.Name = "CmbUnitD"
    Me.CmbUnitD.ReadOnly = True
    Me.CmbUnitD.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    '
    'CmbWare
    '
    Me.CmbWare.DataPropertyName = "CmbWare"
    Me.CmbWare.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
    resources.ApplyResources(Me.CmbWare, "CmbWare")
    Me.CmbWare.Name = "CmbWare"
    Me.CmbWare.ReadOnly = True
    '
    'UnitID
    '
    Me.UnitID.DataPropertyName = "UnitID"
    resources.ApplyResources(Me.UnitID, "UnitID")
    Me.UnitID.Name = "UnitID"
    '
    'WarehouseID
    '
    Me.WarehouseID.DataPropertyName = "WarehouseID"
    resources.ApplyResources(Me.WarehouseID, "WarehouseID")
    Me.WarehouseID.Name = "WarehouseID"
    '
    'BatchNo
    '
    Me.BatchNo.DataPropertyName = "BatchNo"
    resources.ApplyResources(Me.BatchNo, "BatchNo")
    Me.BatchNo.Name = "BatchNo"
    '
    'Quantity
    '
    Me.Quantity.DataPropertyName = "Quantity"
    DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.Quantity.DefaultCellStyle = DataGridViewCellStyle5
    resources.ApplyResources(Me.Quantity, "Quantity")
    Me.Quantity.Name = "Quantity"
    Me.Quantity.ReadOnly = True
    Me.Quantity.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'QuantityBouns
    '
    Me.QuantityBouns.DataPropertyName = "QuantityBouns"
    resources.ApplyResources(Me.QuantityBouns, "QuantityBouns")
    Me.QuantityBouns.Name = "QuantityBouns"
    '
    'QuantityFull
    '
    Me.QuantityFull.DataPropertyName = "QuantityFull"
    resources.ApplyResources(Me.QuantityFull, "QuantityFull")
    Me.QuantityFull.Name = "QuantityFull"
    '
    'Price
    '
    Me.Price.DataPropertyName = "Price"
    DataGridViewCellStyle7.Format = "N2"
    DataGridViewCellStyle7.NullValue = Nothing
    Me.Price.DefaultCellStyle = DataGridViewCellStyle7
    resources.ApplyResources(Me.Price, "Price")
    Me.Price.Name = "Price"
    Me.Price.ReadOnly = True
    Me.Price.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'TotalDetails
    '
    Me.TotalDetails.DataPropertyName = "TotalDetails"
    DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Navy
    DataGridViewCellStyle16.Format = "N2"
    DataGridViewCellStyle16.NullValue = Nothing
    Me.TotalDetails.DefaultCellStyle = DataGridViewCellStyle16
    resources.ApplyResources(Me.TotalDetails, "TotalDetails")
    Me.TotalDetails.Name = "TotalDetails"
    Me.TotalDetails.ReadOnly = True
    Me.TotalDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'DiscountDetails
    '
    Me.DiscountDetails.DataPropertyName = "DiscountDetails"
    DataGridViewCellStyle9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    DataGridViewCellStyle9.Format = "N2"
    Me.DiscountDetails.DefaultCellStyle = DataGridViewCellStyle9
    resources.ApplyResources(Me.DiscountDetails, "DiscountDetails")
    Me.DiscountDetails.Name = "DiscountDetails"
    Me.DiscountDetails.ReadOnly = True
    Me.DiscountDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'TaxDetails
    '
    Me.TaxDetails.DataPropertyName = "TaxDetails"
    DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Green
    DataGridViewCellStyle14.Format = "N2"
    DataGridViewCellStyle14.NullValue = Nothing
    Me.TaxDetails.DefaultCellStyle = DataGridViewCellStyle14
    resources.ApplyResources(Me.TaxDetails, "TaxDetails")
    Me.TaxDetails.Name = "TaxDetails"
    Me.TaxDetails.ReadOnly = True
    Me.TaxDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'NetDetails
    '
    Me.NetDetails.DataPropertyName = "NetDetails"
    DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Navy
    DataGridViewCellStyle17.Format = "N2"
    DataGridViewCellStyle17.NullValue = Nothing
    Me.NetDetails.DefaultCellStyle = DataGridViewCellStyle17
    resources.ApplyResources(Me.NetDetails, "NetDetails")
    Me.NetDetails.Name = "NetDetails"
    Me.NetDetails.ReadOnly = True
    Me.NetDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'St
    '
    Me.St.DataPropertyName = "St"
    DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
    DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Yellow
    Me.St.DefaultCellStyle = DataGridViewCellStyle1
    resources.ApplyResources(Me.St, "St")
    Me.St.Name = "St"
    Me.St.ReadOnly = True
    Me.St.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'DateGr
    '
    Me.DateGr.DataPropertyName = "DateGr"
    resources.ApplyResources(Me.DateGr, "DateGr")
    Me.DateGr.Name = "DateGr"
    '
    'TimeIN
    '
    Me.TimeIN.DataPropertyName = "TimeIN"
    resources.ApplyResources(Me.TimeIN, "TimeIN")
    Me.TimeIN.Name = "TimeIN"
    Me.TimeIN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'ProductItem
    '
    Me.ProductItem.DataPropertyName = "ProductItem"
    resources.ApplyResources(Me.ProductItem, "ProductItem")
    Me.ProductItem.Name = "ProductItem"
    '
    'OfferItem
    '
    Me.OfferItem.DataPropertyName = "OfferItem"
    resources.ApplyResources(Me.OfferItem, "OfferItem")
    Me.OfferItem.Name = "OfferItem"
    '
    'ChR
    '
    Me.ChR.DataPropertyName = "ChR"
    resources.ApplyResources(Me.ChR, "ChR")
    Me.ChR.Name = "ChR"
    Me.ChR.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    '
    'BtnAdd
    '
    resources.ApplyResources(Me.BtnAdd, "BtnAdd")
    Me.BtnAdd.BackColor = System.Drawing.Color.Transparent
    Me.BtnAdd.ForeColor = System.Drawing.Color.Black
    Me.BtnAdd.Image = Global.PointOfSales.My.Resources.Resources.lens_32x32
    Me.BtnAdd.Name = "BtnAdd"
    Me.BtnAdd.UseVisualStyleBackColor = False
    '
    'BtnExit
    '
    resources.ApplyResources(Me.BtnExit, "BtnExit")
    Me.BtnExit.BackColor = System.Drawing.Color.Transparent
    Me.BtnExit.ForeColor = System.Drawing.Color.Black
    Me.BtnExit.Image = Global.PointOfSales.My.Resources.Resources.Exit_32x32
    Me.BtnExit.Name = "BtnExit"
    Me.BtnExit.UseVisualStyleBackColor = False
    '
    'BtnSelectAll
    '
    resources.ApplyResources(Me.BtnSelectAll, "BtnSelectAll")
    Me.BtnSelectAll.BackColor = System.Drawing.Color.Transparent
    Me.BtnSelectAll.Cursor = System.Windows.Forms.Cursors.Hand
    Me.BtnSelectAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.BtnSelectAll.Name = "BtnSelectAll"
    Me.BtnSelectAll.UseVisualStyleBackColor = False
    '
    'BtnUnselected
    '
    resources.ApplyResources(Me.BtnUnselected, "BtnUnselected")
    Me.BtnUnselected.BackColor = System.Drawing.Color.Transparent
    Me.BtnUnselected.Cursor = System.Windows.Forms.Cursors.Hand
    Me.BtnUnselected.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.BtnUnselected.Name = "BtnUnselected"
    Me.BtnUnselected.UseVisualStyleBackColor = False
    '
    'FrmShowOragnalInvoice
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
    Me.Controls.Add(Me.BtnSelectAll)
    Me.Controls.Add(Me.BtnUnselected)
    Me.Controls.Add(Me.BtnAdd)
    Me.Controls.Add(Me.BtnExit)
    Me.Controls.Add(Me.DGVINVOICE)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FrmShowOragnalInvoice"
    CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
  Friend WithEvents BtnAdd As System.Windows.Forms.Button
  Friend WithEvents BtnExit As System.Windows.Forms.Button
  Friend WithEvents BtnSelectAll As System.Windows.Forms.Button
  Friend WithEvents BtnUnselected As System.Windows.Forms.Button
  Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents InvoiceCode As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents S As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents CmbItemNameD As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents CmbUnitD As System.Windows.Forms.DataGridViewComboBoxColumn
  Friend WithEvents CmbWare As System.Windows.Forms.DataGridViewComboBoxColumn
  Friend WithEvents UnitID As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents WarehouseID As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents BatchNo As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Quantity As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents QuantityBouns As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents QuantityFull As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents Price As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents TotalDetails As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DiscountDetails As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents TaxDetails As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents NetDetails As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents St As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DateGr As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents TimeIN As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents ProductItem As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents OfferItem As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents ChR As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
