<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmReportOfInventoryCashClose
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReportOfInventoryCashClose))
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DGVINVOICE = New System.Windows.Forms.DataGridView()
        Me.Sr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BraID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BWBrWaName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FromDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalCashClose = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalBankClose = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalCash = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalBank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalCharitable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalChange = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalPoint = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalJobOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalOthers = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalRemain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalCredit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalNetSales = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalNetClose = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalCashDiff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateClose = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeClose = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmbUserName = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ToTime = New Classes.NullableDateTimePicker4()
        Me.FromTime = New Classes.NullableDateTimePicker3()
        Me.DTTo = New Classes.NullableDateTimePicker1()
        Me.DTFrom = New Classes.NullableDateTimePicker1()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnShow = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbBranch = New Classes.UserBranches()
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.LightGray
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Name = "Label3"
        Me.Label3.Tag = ""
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
        Me.DGVINVOICE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sr, Me.BraID, Me.UserID, Me.BWBrWaName, Me.InvNo, Me.FromDate, Me.ToDate, Me.TotalCashClose, Me.TotalBankClose, Me.TotalCash, Me.TotalBank, Me.TotalCharitable, Me.TotalChange, Me.TotalPoint, Me.TotalJobOrder, Me.TotalOthers, Me.TotalRemain, Me.TotalCredit, Me.TotalNetSales, Me.TotalNetClose, Me.TotalCashDiff, Me.DateClose, Me.TimeClose})
        Me.DGVINVOICE.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVINVOICE.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVINVOICE.EnableHeadersVisualStyles = False
        Me.DGVINVOICE.GridColor = System.Drawing.Color.Gray
        Me.DGVINVOICE.Name = "DGVINVOICE"
        Me.DGVINVOICE.ReadOnly = True
        Me.DGVINVOICE.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVINVOICE.RowHeadersVisible = False
        Me.DGVINVOICE.RowTemplate.Height = 34
        Me.DGVINVOICE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Sr
        '
        Me.Sr.DataPropertyName = "Sr"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        Me.Sr.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Sr, "Sr")
        Me.Sr.Name = "Sr"
        Me.Sr.ReadOnly = True
        Me.Sr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BraID
        '
        Me.BraID.DataPropertyName = "BraID"
        resources.ApplyResources(Me.BraID, "BraID")
        Me.BraID.Name = "BraID"
        Me.BraID.ReadOnly = True
        Me.BraID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UserID
        '
        Me.UserID.DataPropertyName = "UserID"
        resources.ApplyResources(Me.UserID, "UserID")
        Me.UserID.Name = "UserID"
        Me.UserID.ReadOnly = True
        Me.UserID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BWBrWaName
        '
        Me.BWBrWaName.DataPropertyName = "BWBrWaName"
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BWBrWaName.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.BWBrWaName, "BWBrWaName")
        Me.BWBrWaName.Name = "BWBrWaName"
        Me.BWBrWaName.ReadOnly = True
        Me.BWBrWaName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'InvNo
        '
        Me.InvNo.DataPropertyName = "InvNo"
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.InvNo.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.InvNo, "InvNo")
        Me.InvNo.Name = "InvNo"
        Me.InvNo.ReadOnly = True
        Me.InvNo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FromDate
        '
        Me.FromDate.DataPropertyName = "FromDate"
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FromDate.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.FromDate, "FromDate")
        Me.FromDate.Name = "FromDate"
        Me.FromDate.ReadOnly = True
        Me.FromDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ToDate
        '
        Me.ToDate.DataPropertyName = "ToDate"
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToDate.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ToDate, "ToDate")
        Me.ToDate.Name = "ToDate"
        Me.ToDate.ReadOnly = True
        Me.ToDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalCashClose
        '
        Me.TotalCashClose.DataPropertyName = "TotalCashClose"
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle9.Format = "N2"
        Me.TotalCashClose.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.TotalCashClose, "TotalCashClose")
        Me.TotalCashClose.Name = "TotalCashClose"
        Me.TotalCashClose.ReadOnly = True
        Me.TotalCashClose.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalBankClose
        '
        Me.TotalBankClose.DataPropertyName = "TotalBankClose"
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle10.Format = "N2"
        Me.TotalBankClose.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.TotalBankClose, "TotalBankClose")
        Me.TotalBankClose.Name = "TotalBankClose"
        Me.TotalBankClose.ReadOnly = True
        Me.TotalBankClose.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalCash
        '
        Me.TotalCash.DataPropertyName = "TotalCash"
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.TotalCash.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.TotalCash, "TotalCash")
        Me.TotalCash.Name = "TotalCash"
        Me.TotalCash.ReadOnly = True
        Me.TotalCash.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalBank
        '
        Me.TotalBank.DataPropertyName = "TotalBank"
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle12.Format = "N2"
        Me.TotalBank.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.TotalBank, "TotalBank")
        Me.TotalBank.Name = "TotalBank"
        Me.TotalBank.ReadOnly = True
        Me.TotalBank.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalCharitable
        '
        Me.TotalCharitable.DataPropertyName = "TotalCharitable"
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Olive
        DataGridViewCellStyle13.Format = "N2"
        Me.TotalCharitable.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.TotalCharitable, "TotalCharitable")
        Me.TotalCharitable.Name = "TotalCharitable"
        Me.TotalCharitable.ReadOnly = True
        Me.TotalCharitable.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalChange
        '
        Me.TotalChange.DataPropertyName = "TotalChange"
        DataGridViewCellStyle14.Format = "N2"
        Me.TotalChange.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.TotalChange, "TotalChange")
        Me.TotalChange.Name = "TotalChange"
        Me.TotalChange.ReadOnly = True
        Me.TotalChange.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalPoint
        '
        Me.TotalPoint.DataPropertyName = "TotalPoint"
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Teal
        DataGridViewCellStyle15.Format = "N2"
        Me.TotalPoint.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.TotalPoint, "TotalPoint")
        Me.TotalPoint.Name = "TotalPoint"
        Me.TotalPoint.ReadOnly = True
        Me.TotalPoint.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalJobOrder
        '
        Me.TotalJobOrder.DataPropertyName = "TotalJobOrder"
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Olive
        DataGridViewCellStyle16.Format = "N2"
        Me.TotalJobOrder.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.TotalJobOrder, "TotalJobOrder")
        Me.TotalJobOrder.Name = "TotalJobOrder"
        Me.TotalJobOrder.ReadOnly = True
        Me.TotalJobOrder.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalOthers
        '
        Me.TotalOthers.DataPropertyName = "TotalOthers"
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle17.Format = "N2"
        Me.TotalOthers.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.TotalOthers, "TotalOthers")
        Me.TotalOthers.Name = "TotalOthers"
        Me.TotalOthers.ReadOnly = True
        Me.TotalOthers.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalRemain
        '
        Me.TotalRemain.DataPropertyName = "TotalRemain"
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Purple
        DataGridViewCellStyle18.Format = "N2"
        Me.TotalRemain.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.TotalRemain, "TotalRemain")
        Me.TotalRemain.Name = "TotalRemain"
        Me.TotalRemain.ReadOnly = True
        Me.TotalRemain.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalCredit
        '
        Me.TotalCredit.DataPropertyName = "TotalCredit"
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle19.Format = "N2"
        Me.TotalCredit.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.TotalCredit, "TotalCredit")
        Me.TotalCredit.Name = "TotalCredit"
        Me.TotalCredit.ReadOnly = True
        Me.TotalCredit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalNetSales
        '
        Me.TotalNetSales.DataPropertyName = "TotalNetSales"
        DataGridViewCellStyle20.Format = "N2"
        Me.TotalNetSales.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.TotalNetSales, "TotalNetSales")
        Me.TotalNetSales.Name = "TotalNetSales"
        Me.TotalNetSales.ReadOnly = True
        Me.TotalNetSales.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalNetClose
        '
        Me.TotalNetClose.DataPropertyName = "TotalNetClose"
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.TotalNetClose.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.TotalNetClose, "TotalNetClose")
        Me.TotalNetClose.Name = "TotalNetClose"
        Me.TotalNetClose.ReadOnly = True
        Me.TotalNetClose.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalCashDiff
        '
        Me.TotalCashDiff.DataPropertyName = "TotalCashDiff"
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.TotalCashDiff.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.TotalCashDiff, "TotalCashDiff")
        Me.TotalCashDiff.Name = "TotalCashDiff"
        Me.TotalCashDiff.ReadOnly = True
        Me.TotalCashDiff.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DateClose
        '
        Me.DateClose.DataPropertyName = "DateClose"
        resources.ApplyResources(Me.DateClose, "DateClose")
        Me.DateClose.Name = "DateClose"
        Me.DateClose.ReadOnly = True
        '
        'TimeClose
        '
        Me.TimeClose.DataPropertyName = "TimeClose"
        resources.ApplyResources(Me.TimeClose, "TimeClose")
        Me.TimeClose.Name = "TimeClose"
        Me.TimeClose.ReadOnly = True
        '
        'CmbUserName
        '
        resources.ApplyResources(Me.CmbUserName, "CmbUserName")
        Me.CmbUserName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbUserName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbUserName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmbUserName.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbUserName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbUserName.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.CmbUserName.FormattingEnabled = True
        Me.CmbUserName.Name = "CmbUserName"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.Color.LightGray
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.Name = "Label14"
        Me.Label14.Tag = ""
        '
        'ToTime
        '
        resources.ApplyResources(Me.ToTime, "ToTime")
        Me.ToTime.BackColor = System.Drawing.Color.Transparent
        Me.ToTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ToTime.Name = "ToTime"
        Me.ToTime.Value = Nothing
        '
        'FromTime
        '
        resources.ApplyResources(Me.FromTime, "FromTime")
        Me.FromTime.BackColor = System.Drawing.Color.Transparent
        Me.FromTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FromTime.Name = "FromTime"
        Me.FromTime.Value = Nothing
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
        'BtnPrint
        '
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.BackColor = System.Drawing.Color.Transparent
        Me.BtnPrint.ForeColor = System.Drawing.Color.Black
        Me.BtnPrint.Image = My.Resources.Resources.print_32x32
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = False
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
        'BtnExit
        '
        resources.ApplyResources(Me.BtnExit, "BtnExit")
        Me.BtnExit.BackColor = System.Drawing.Color.Transparent
        Me.BtnExit.ForeColor = System.Drawing.Color.Black
        Me.BtnExit.Image = My.Resources.Resources.Exit_32x32
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.UseVisualStyleBackColor = False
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
        'CmbBranch
        '
        resources.ApplyResources(Me.CmbBranch, "CmbBranch")
        Me.CmbBranch.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CmbBranch.Name = "CmbBranch"
        '
        'FrmReportOfInventoryCashClose
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.CmbBranch)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DGVINVOICE)
        Me.Controls.Add(Me.ToTime)
        Me.Controls.Add(Me.FromTime)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.DTTo)
        Me.Controls.Add(Me.DTFrom)
        Me.Controls.Add(Me.CmbUserName)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.BtnShow)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "FrmReportOfInventoryCashClose"
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents DGVINVOICE As DataGridView
    Friend WithEvents BtnExit As Button
    Friend WithEvents BtnShow As Button
    Friend WithEvents CmbUserName As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents DTFrom As Classes.NullableDateTimePicker1
    Friend WithEvents DTTo As Classes.NullableDateTimePicker1
    Friend WithEvents FromTime As Classes.NullableDateTimePicker3
    Friend WithEvents BtnPrint As Button
    Friend WithEvents ToTime As Classes.NullableDateTimePicker4
    Friend WithEvents Label5 As Label
    Friend WithEvents CmbBranch As Classes.UserBranches
    Friend WithEvents Sr As DataGridViewTextBoxColumn
    Friend WithEvents BraID As DataGridViewTextBoxColumn
    Friend WithEvents UserID As DataGridViewTextBoxColumn
    Friend WithEvents BWBrWaName As DataGridViewTextBoxColumn
    Friend WithEvents InvNo As DataGridViewTextBoxColumn
    Friend WithEvents FromDate As DataGridViewTextBoxColumn
    Friend WithEvents ToDate As DataGridViewTextBoxColumn
    Friend WithEvents TotalCashClose As DataGridViewTextBoxColumn
    Friend WithEvents TotalBankClose As DataGridViewTextBoxColumn
    Friend WithEvents TotalCash As DataGridViewTextBoxColumn
    Friend WithEvents TotalBank As DataGridViewTextBoxColumn
    Friend WithEvents TotalCharitable As DataGridViewTextBoxColumn
    Friend WithEvents TotalChange As DataGridViewTextBoxColumn
    Friend WithEvents TotalPoint As DataGridViewTextBoxColumn
    Friend WithEvents TotalJobOrder As DataGridViewTextBoxColumn
    Friend WithEvents TotalOthers As DataGridViewTextBoxColumn
    Friend WithEvents TotalRemain As DataGridViewTextBoxColumn
    Friend WithEvents TotalCredit As DataGridViewTextBoxColumn
    Friend WithEvents TotalNetSales As DataGridViewTextBoxColumn
    Friend WithEvents TotalNetClose As DataGridViewTextBoxColumn
    Friend WithEvents TotalCashDiff As DataGridViewTextBoxColumn
    Friend WithEvents DateClose As DataGridViewTextBoxColumn
    Friend WithEvents TimeClose As DataGridViewTextBoxColumn
End Class
