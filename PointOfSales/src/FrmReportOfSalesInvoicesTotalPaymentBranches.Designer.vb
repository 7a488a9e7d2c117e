<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReportOfSalesInvoicesTotalPaymentBranches
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReportOfSalesInvoicesTotalPaymentBranches))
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DGVINVOICE = New System.Windows.Forms.DataGridView()
        Me.Sr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BWCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountCash = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReturnAmountCash = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RoundAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountVBank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountTabbyTamara = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChangeAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PointAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BookingAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemainInv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetInv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RemainAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmbUserName = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ToTime = New Classes.NullableDateTimePicker4()
        Me.FromTime = New Classes.NullableDateTimePicker3()
        Me.DTTo = New Classes.NullableDateTimePicker1()
        Me.DTFrom = New Classes.NullableDateTimePicker1()
        Me.btnPrintCashier = New System.Windows.Forms.Button()
        Me.BtnShow = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbBranch = New Classes.UserBranches()
        Me.CmbTypeReport = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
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
        resources.ApplyResources(Me.DGVINVOICE, "DGVINVOICE")
        Me.DGVINVOICE.AllowUserToAddRows = False
        Me.DGVINVOICE.AllowUserToDeleteRows = False
        Me.DGVINVOICE.AllowUserToResizeColumns = False
        Me.DGVINVOICE.AllowUserToResizeRows = False
        Me.DGVINVOICE.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DGVINVOICE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGVINVOICE.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DGVINVOICE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVINVOICE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sr, Me.BWCode, Me.MName, Me.AmountCash, Me.ReturnAmountCash, Me.RoundAmount, Me.AmountVBank, Me.AmountTabbyTamara, Me.ChangeAmount, Me.PointAmount, Me.BookingAmount, Me.RemainInv, Me.NetInv, Me.RemainAmount, Me.Amount})
        Me.DGVINVOICE.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVINVOICE.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGVINVOICE.EnableHeadersVisualStyles = False
        Me.DGVINVOICE.GridColor = System.Drawing.Color.Gray
        Me.DGVINVOICE.Name = "DGVINVOICE"
        Me.DGVINVOICE.ReadOnly = True
        Me.DGVINVOICE.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGVINVOICE.RowHeadersVisible = False
        Me.DGVINVOICE.RowTemplate.Height = 30
        Me.DGVINVOICE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Sr
        '
        Me.Sr.DataPropertyName = "Sr"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        Me.Sr.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Sr, "Sr")
        Me.Sr.Name = "Sr"
        Me.Sr.ReadOnly = True
        Me.Sr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BWCode
        '
        Me.BWCode.DataPropertyName = "BWCode"
        resources.ApplyResources(Me.BWCode, "BWCode")
        Me.BWCode.Name = "BWCode"
        Me.BWCode.ReadOnly = True
        '
        'MName
        '
        Me.MName.DataPropertyName = "MName"
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MName.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.MName, "MName")
        Me.MName.Name = "MName"
        Me.MName.ReadOnly = True
        Me.MName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AmountCash
        '
        Me.AmountCash.DataPropertyName = "AmountCash"
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.AmountCash.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.AmountCash, "AmountCash")
        Me.AmountCash.Name = "AmountCash"
        Me.AmountCash.ReadOnly = True
        Me.AmountCash.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ReturnAmountCash
        '
        Me.ReturnAmountCash.DataPropertyName = "ReturnAmountCash"
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.ReturnAmountCash.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ReturnAmountCash, "ReturnAmountCash")
        Me.ReturnAmountCash.Name = "ReturnAmountCash"
        Me.ReturnAmountCash.ReadOnly = True
        Me.ReturnAmountCash.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RoundAmount
        '
        Me.RoundAmount.DataPropertyName = "RoundAmount"
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Olive
        DataGridViewCellStyle9.Format = "N2"
        Me.RoundAmount.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.RoundAmount, "RoundAmount")
        Me.RoundAmount.Name = "RoundAmount"
        Me.RoundAmount.ReadOnly = True
        Me.RoundAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AmountVBank
        '
        Me.AmountVBank.DataPropertyName = "AmountVBank"
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle10.Format = "N2"
        Me.AmountVBank.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.AmountVBank, "AmountVBank")
        Me.AmountVBank.Name = "AmountVBank"
        Me.AmountVBank.ReadOnly = True
        Me.AmountVBank.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AmountTabbyTamara
        '
        Me.AmountTabbyTamara.DataPropertyName = "AmountTabbyTamara"
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle11.Format = "N2"
        Me.AmountTabbyTamara.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.AmountTabbyTamara, "AmountTabbyTamara")
        Me.AmountTabbyTamara.Name = "AmountTabbyTamara"
        Me.AmountTabbyTamara.ReadOnly = True
        Me.AmountTabbyTamara.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ChangeAmount
        '
        Me.ChangeAmount.DataPropertyName = "ChangeAmount"
        DataGridViewCellStyle12.Format = "N2"
        Me.ChangeAmount.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.ChangeAmount, "ChangeAmount")
        Me.ChangeAmount.Name = "ChangeAmount"
        Me.ChangeAmount.ReadOnly = True
        Me.ChangeAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PointAmount
        '
        Me.PointAmount.DataPropertyName = "PointAmount"
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Teal
        DataGridViewCellStyle13.Format = "N2"
        Me.PointAmount.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.PointAmount, "PointAmount")
        Me.PointAmount.Name = "PointAmount"
        Me.PointAmount.ReadOnly = True
        Me.PointAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BookingAmount
        '
        Me.BookingAmount.DataPropertyName = "BookingAmount"
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Olive
        DataGridViewCellStyle14.Format = "N2"
        Me.BookingAmount.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.BookingAmount, "BookingAmount")
        Me.BookingAmount.Name = "BookingAmount"
        Me.BookingAmount.ReadOnly = True
        Me.BookingAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RemainInv
        '
        Me.RemainInv.DataPropertyName = "RemainInv"
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Purple
        DataGridViewCellStyle15.Format = "N2"
        Me.RemainInv.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.RemainInv, "RemainInv")
        Me.RemainInv.Name = "RemainInv"
        Me.RemainInv.ReadOnly = True
        Me.RemainInv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NetInv
        '
        Me.NetInv.DataPropertyName = "NetInv"
        DataGridViewCellStyle16.Format = "N2"
        Me.NetInv.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.NetInv, "NetInv")
        Me.NetInv.Name = "NetInv"
        Me.NetInv.ReadOnly = True
        Me.NetInv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RemainAmount
        '
        Me.RemainAmount.DataPropertyName = "RemainAmount"
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle17.Format = "N2"
        Me.RemainAmount.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.RemainAmount, "RemainAmount")
        Me.RemainAmount.Name = "RemainAmount"
        Me.RemainAmount.ReadOnly = True
        Me.RemainAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Amount
        '
        Me.Amount.DataPropertyName = "Amount"
        DataGridViewCellStyle18.Format = "N2"
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.Amount, "Amount")
        Me.Amount.Name = "Amount"
        Me.Amount.ReadOnly = True
        Me.Amount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'btnPrintCashier
        '
        resources.ApplyResources(Me.btnPrintCashier, "btnPrintCashier")
        Me.btnPrintCashier.BackColor = System.Drawing.Color.Transparent
        Me.btnPrintCashier.ForeColor = System.Drawing.Color.Black
        Me.btnPrintCashier.Image = My.Resources.Resources.print_32x32
        Me.btnPrintCashier.Name = "btnPrintCashier"
        Me.btnPrintCashier.UseVisualStyleBackColor = False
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
        'CmbTypeReport
        '
        resources.ApplyResources(Me.CmbTypeReport, "CmbTypeReport")
        Me.CmbTypeReport.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmbTypeReport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTypeReport.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.CmbTypeReport.FormattingEnabled = True
        Me.CmbTypeReport.Items.AddRange(New Object() {resources.GetString("CmbTypeReport.Items"), resources.GetString("CmbTypeReport.Items1")})
        Me.CmbTypeReport.Name = "CmbTypeReport"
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
        'FrmReportOfSalesInvoicesTotalPaymentBranches
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.CmbTypeReport)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmbBranch)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DGVINVOICE)
        Me.Controls.Add(Me.ToTime)
        Me.Controls.Add(Me.FromTime)
        Me.Controls.Add(Me.btnPrintCashier)
        Me.Controls.Add(Me.DTTo)
        Me.Controls.Add(Me.DTFrom)
        Me.Controls.Add(Me.CmbUserName)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.BtnShow)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "FrmReportOfSalesInvoicesTotalPaymentBranches"
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnShow As System.Windows.Forms.Button
    Friend WithEvents CmbUserName As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DTFrom As Classes.NullableDateTimePicker1
    Friend WithEvents DTTo As Classes.NullableDateTimePicker1
    Friend WithEvents FromTime As Classes.NullableDateTimePicker3
    Friend WithEvents btnPrintCashier As System.Windows.Forms.Button
    Friend WithEvents ToTime As Classes.NullableDateTimePicker4
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CmbBranch As Classes.UserBranches
    Friend WithEvents CmbTypeReport As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Sr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BWCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountCash As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReturnAmountCash As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RoundAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountVBank As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountTabbyTamara As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChangeAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PointAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BookingAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemainInv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetInv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemainAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
