<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmAccountSalesmanBalance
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAccountSalesmanBalance))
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
        Me.DGVINVOICE = New System.Windows.Forms.DataGridView()
        Me.Sr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalesManCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalesCash = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalesCredit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalSales = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalRecipt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalReciptDue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Net = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CommisAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProfitSales = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CommissionType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TargetIncomeRequired = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TargetSalesMonthly = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CommissionValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CommissionOthersValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmbNameSalesman = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BtnShow = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.DTTo = New Classes.NullableDateTimePicker1()
        Me.DTFrom = New Classes.NullableDateTimePicker1()
        Me.CmbOrder = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CmbTypeSalesman = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbCustomerName = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbTypeComi = New System.Windows.Forms.ComboBox()
        Me.LabelCostCenter = New System.Windows.Forms.Label()
        Me.CmbCostCenter = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ChCom = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ChKStartBalance = New System.Windows.Forms.CheckBox()
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.DGVINVOICE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sr, Me.SalesManCode, Me.SalName, Me.SalesCash, Me.SalesCredit, Me.TotalSales, Me.TotalRecipt, Me.TotalReciptDue, Me.Net, Me.ExpAmount, Me.CommisAmount, Me.ProfitSales, Me.CommissionType, Me.TargetIncomeRequired, Me.TargetSalesMonthly, Me.CommissionValue, Me.CommissionOthersValue})
        Me.DGVINVOICE.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVINVOICE.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVINVOICE.EnableHeadersVisualStyles = False
        Me.DGVINVOICE.GridColor = System.Drawing.Color.Gray
        Me.DGVINVOICE.Name = "DGVINVOICE"
        Me.DGVINVOICE.ReadOnly = True
        Me.DGVINVOICE.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DGVINVOICE.RowHeadersVisible = False
        Me.DGVINVOICE.RowTemplate.Height = 28
        Me.DGVINVOICE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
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
        'SalesManCode
        '
        Me.SalesManCode.DataPropertyName = "SalesManCode"
        resources.ApplyResources(Me.SalesManCode, "SalesManCode")
        Me.SalesManCode.Name = "SalesManCode"
        Me.SalesManCode.ReadOnly = True
        Me.SalesManCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SalName
        '
        Me.SalName.DataPropertyName = "SalName"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.SalName.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.SalName, "SalName")
        Me.SalName.Name = "SalName"
        Me.SalName.ReadOnly = True
        Me.SalName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SalesCash
        '
        Me.SalesCash.DataPropertyName = "SalesCash"
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.SalesCash.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.SalesCash, "SalesCash")
        Me.SalesCash.Name = "SalesCash"
        Me.SalesCash.ReadOnly = True
        Me.SalesCash.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SalesCredit
        '
        Me.SalesCredit.DataPropertyName = "SalesCredit"
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.SalesCredit.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.SalesCredit, "SalesCredit")
        Me.SalesCredit.Name = "SalesCredit"
        Me.SalesCredit.ReadOnly = True
        Me.SalesCredit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalSales
        '
        Me.TotalSales.DataPropertyName = "TotalSales"
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle7.Format = "N2"
        Me.TotalSales.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.TotalSales, "TotalSales")
        Me.TotalSales.Name = "TotalSales"
        Me.TotalSales.ReadOnly = True
        Me.TotalSales.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalRecipt
        '
        Me.TotalRecipt.DataPropertyName = "TotalRecipt"
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.TotalRecipt.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.TotalRecipt, "TotalRecipt")
        Me.TotalRecipt.Name = "TotalRecipt"
        Me.TotalRecipt.ReadOnly = True
        Me.TotalRecipt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalReciptDue
        '
        Me.TotalReciptDue.DataPropertyName = "TotalReciptDue"
        resources.ApplyResources(Me.TotalReciptDue, "TotalReciptDue")
        Me.TotalReciptDue.Name = "TotalReciptDue"
        Me.TotalReciptDue.ReadOnly = True
        Me.TotalReciptDue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Net
        '
        Me.Net.DataPropertyName = "Net"
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.Net.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Net, "Net")
        Me.Net.Name = "Net"
        Me.Net.ReadOnly = True
        Me.Net.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ExpAmount
        '
        Me.ExpAmount.DataPropertyName = "ExpAmount"
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.ExpAmount.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.ExpAmount, "ExpAmount")
        Me.ExpAmount.Name = "ExpAmount"
        Me.ExpAmount.ReadOnly = True
        Me.ExpAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CommisAmount
        '
        Me.CommisAmount.DataPropertyName = "CommisAmount"
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.CommisAmount.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.CommisAmount, "CommisAmount")
        Me.CommisAmount.Name = "CommisAmount"
        Me.CommisAmount.ReadOnly = True
        Me.CommisAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ProfitSales
        '
        Me.ProfitSales.DataPropertyName = "ProfitSales"
        resources.ApplyResources(Me.ProfitSales, "ProfitSales")
        Me.ProfitSales.Name = "ProfitSales"
        Me.ProfitSales.ReadOnly = True
        Me.ProfitSales.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CommissionType
        '
        Me.CommissionType.DataPropertyName = "CommissionType"
        resources.ApplyResources(Me.CommissionType, "CommissionType")
        Me.CommissionType.Name = "CommissionType"
        Me.CommissionType.ReadOnly = True
        '
        'TargetIncomeRequired
        '
        Me.TargetIncomeRequired.DataPropertyName = "TargetIncomeRequired"
        resources.ApplyResources(Me.TargetIncomeRequired, "TargetIncomeRequired")
        Me.TargetIncomeRequired.Name = "TargetIncomeRequired"
        Me.TargetIncomeRequired.ReadOnly = True
        '
        'TargetSalesMonthly
        '
        Me.TargetSalesMonthly.DataPropertyName = "TargetSalesMonthly"
        resources.ApplyResources(Me.TargetSalesMonthly, "TargetSalesMonthly")
        Me.TargetSalesMonthly.Name = "TargetSalesMonthly"
        Me.TargetSalesMonthly.ReadOnly = True
        '
        'CommissionValue
        '
        Me.CommissionValue.DataPropertyName = "CommissionValue"
        resources.ApplyResources(Me.CommissionValue, "CommissionValue")
        Me.CommissionValue.Name = "CommissionValue"
        Me.CommissionValue.ReadOnly = True
        '
        'CommissionOthersValue
        '
        Me.CommissionOthersValue.DataPropertyName = "CommissionOthersValue"
        resources.ApplyResources(Me.CommissionOthersValue, "CommissionOthersValue")
        Me.CommissionOthersValue.Name = "CommissionOthersValue"
        Me.CommissionOthersValue.ReadOnly = True
        '
        'CmbNameSalesman
        '
        resources.ApplyResources(Me.CmbNameSalesman, "CmbNameSalesman")
        Me.CmbNameSalesman.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbNameSalesman.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbNameSalesman.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmbNameSalesman.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbNameSalesman.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.CmbNameSalesman.FormattingEnabled = True
        Me.CmbNameSalesman.Name = "CmbNameSalesman"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.LightGray
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Name = "Label2"
        Me.Label2.Tag = ""
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.LightGray
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Name = "Label4"
        Me.Label4.Tag = ""
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.LightGray
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Name = "Label8"
        Me.Label8.Tag = ""
        '
        'BtnShow
        '
        resources.ApplyResources(Me.BtnShow, "BtnShow")
        Me.BtnShow.BackColor = System.Drawing.Color.Transparent
        Me.BtnShow.ForeColor = System.Drawing.Color.Black
        Me.BtnShow.Image = My.Resources.Resources.lens_32x32
        Me.BtnShow.Name = "BtnShow"
        Me.BtnShow.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.BackColor = System.Drawing.Color.Transparent
        Me.BtnPrint.ForeColor = System.Drawing.Color.Black
        Me.BtnPrint.Image = My.Resources.Resources.print_32x32
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = False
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
        'DTTo
        '
        resources.ApplyResources(Me.DTTo, "DTTo")
        Me.DTTo.BackColor = System.Drawing.Color.Transparent
        Me.DTTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DTTo.Name = "DTTo"
        Me.DTTo.Value = Nothing
        '
        'DTFrom
        '
        resources.ApplyResources(Me.DTFrom, "DTFrom")
        Me.DTFrom.BackColor = System.Drawing.Color.Transparent
        Me.DTFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DTFrom.Name = "DTFrom"
        Me.DTFrom.Value = Nothing
        '
        'CmbOrder
        '
        resources.ApplyResources(Me.CmbOrder, "CmbOrder")
        Me.CmbOrder.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbOrder.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbOrder.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmbOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOrder.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.CmbOrder.FormattingEnabled = True
        Me.CmbOrder.Items.AddRange(New Object() {resources.GetString("CmbOrder.Items"), resources.GetString("CmbOrder.Items1")})
        Me.CmbOrder.Name = "CmbOrder"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.LightGray
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Name = "Label13"
        Me.Label13.Tag = ""
        '
        'CmbTypeSalesman
        '
        resources.ApplyResources(Me.CmbTypeSalesman, "CmbTypeSalesman")
        Me.CmbTypeSalesman.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmbTypeSalesman.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTypeSalesman.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.CmbTypeSalesman.FormattingEnabled = True
        Me.CmbTypeSalesman.Items.AddRange(New Object() {resources.GetString("CmbTypeSalesman.Items"), resources.GetString("CmbTypeSalesman.Items1"), resources.GetString("CmbTypeSalesman.Items2"), resources.GetString("CmbTypeSalesman.Items3")})
        Me.CmbTypeSalesman.Name = "CmbTypeSalesman"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.LightGray
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Name = "Label5"
        Me.Label5.Tag = ""
        '
        'CmbCustomerName
        '
        resources.ApplyResources(Me.CmbCustomerName, "CmbCustomerName")
        Me.CmbCustomerName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbCustomerName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbCustomerName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmbCustomerName.DropDownWidth = 258
        Me.CmbCustomerName.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.CmbCustomerName.FormattingEnabled = True
        Me.CmbCustomerName.Name = "CmbCustomerName"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.BackColor = System.Drawing.Color.LightGray
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label30.Name = "Label30"
        Me.Label30.Tag = ""
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.LightGray
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Name = "Label1"
        Me.Label1.Tag = ""
        '
        'CmbTypeComi
        '
        resources.ApplyResources(Me.CmbTypeComi, "CmbTypeComi")
        Me.CmbTypeComi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmbTypeComi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTypeComi.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.CmbTypeComi.FormattingEnabled = True
        Me.CmbTypeComi.Items.AddRange(New Object() {resources.GetString("CmbTypeComi.Items"), resources.GetString("CmbTypeComi.Items1"), resources.GetString("CmbTypeComi.Items2"), resources.GetString("CmbTypeComi.Items3"), resources.GetString("CmbTypeComi.Items4")})
        Me.CmbTypeComi.Name = "CmbTypeComi"
        '
        'LabelCostCenter
        '
        resources.ApplyResources(Me.LabelCostCenter, "LabelCostCenter")
        Me.LabelCostCenter.BackColor = System.Drawing.Color.LightGray
        Me.LabelCostCenter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCostCenter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LabelCostCenter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelCostCenter.Name = "LabelCostCenter"
        Me.LabelCostCenter.Tag = ""
        '
        'CmbCostCenter
        '
        resources.ApplyResources(Me.CmbCostCenter, "CmbCostCenter")
        Me.CmbCostCenter.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbCostCenter.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbCostCenter.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmbCostCenter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCostCenter.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.CmbCostCenter.FormattingEnabled = True
        Me.CmbCostCenter.Name = "CmbCostCenter"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ChCom)
        Me.Panel2.Name = "Panel2"
        '
        'ChCom
        '
        resources.ApplyResources(Me.ChCom, "ChCom")
        Me.ChCom.BackColor = System.Drawing.Color.LightGray
        Me.ChCom.Checked = True
        Me.ChCom.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChCom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ChCom.Name = "ChCom"
        Me.ChCom.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ChKStartBalance)
        Me.Panel1.Name = "Panel1"
        '
        'ChKStartBalance
        '
        resources.ApplyResources(Me.ChKStartBalance, "ChKStartBalance")
        Me.ChKStartBalance.BackColor = System.Drawing.Color.LightGray
        Me.ChKStartBalance.Checked = True
        Me.ChKStartBalance.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChKStartBalance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ChKStartBalance.Name = "ChKStartBalance"
        Me.ChKStartBalance.UseVisualStyleBackColor = False
        '
        'FrmAccountSalesmanBalance
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LabelCostCenter)
        Me.Controls.Add(Me.CmbCostCenter)
        Me.Controls.Add(Me.DGVINVOICE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbTypeComi)
        Me.Controls.Add(Me.CmbCustomerName)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.DTFrom)
        Me.Controls.Add(Me.DTTo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbTypeSalesman)
        Me.Controls.Add(Me.CmbNameSalesman)
        Me.Controls.Add(Me.CmbOrder)
        Me.Controls.Add(Me.BtnShow)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "FrmAccountSalesmanBalance"
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DGVINVOICE As DataGridView
    Friend WithEvents BtnShow As Button
    Friend WithEvents BtnPrint As Button
    Friend WithEvents BtnExit As Button
    Friend WithEvents CmbNameSalesman As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents DTTo As Classes.NullableDateTimePicker1
    Friend WithEvents DTFrom As Classes.NullableDateTimePicker1
    Friend WithEvents CmbOrder As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents CmbTypeSalesman As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents CmbCustomerName As ComboBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents CmbTypeComi As ComboBox
    Friend WithEvents LabelCostCenter As Label
    Friend WithEvents CmbCostCenter As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ChCom As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ChKStartBalance As CheckBox
    Friend WithEvents Sr As DataGridViewTextBoxColumn
    Friend WithEvents SalesManCode As DataGridViewTextBoxColumn
    Friend WithEvents SalName As DataGridViewTextBoxColumn
    Friend WithEvents SalesCash As DataGridViewTextBoxColumn
    Friend WithEvents SalesCredit As DataGridViewTextBoxColumn
    Friend WithEvents TotalSales As DataGridViewTextBoxColumn
    Friend WithEvents TotalRecipt As DataGridViewTextBoxColumn
    Friend WithEvents TotalReciptDue As DataGridViewTextBoxColumn
    Friend WithEvents Net As DataGridViewTextBoxColumn
    Friend WithEvents ExpAmount As DataGridViewTextBoxColumn
    Friend WithEvents CommisAmount As DataGridViewTextBoxColumn
    Friend WithEvents ProfitSales As DataGridViewTextBoxColumn
    Friend WithEvents CommissionType As DataGridViewTextBoxColumn
    Friend WithEvents TargetIncomeRequired As DataGridViewTextBoxColumn
    Friend WithEvents TargetSalesMonthly As DataGridViewTextBoxColumn
    Friend WithEvents CommissionValue As DataGridViewTextBoxColumn
    Friend WithEvents CommissionOthersValue As DataGridViewTextBoxColumn
End Class
