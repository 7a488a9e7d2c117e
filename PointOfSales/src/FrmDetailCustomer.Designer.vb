<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDetailCustomer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDetailCustomer))
        Me.LblType = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtMobileNo = New System.Windows.Forms.TextBox()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtCardNo = New System.Windows.Forms.TextBox()
        Me.TxtAddressCus = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtBulidNo = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtSubNo = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtDist = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtZip = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CmbCountry = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CmbCity = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.CmbTypeDif = New System.Windows.Forms.ComboBox()
        Me.TxtCustomerName = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbCarName = New System.Windows.Forms.ComboBox()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnUndo = New System.Windows.Forms.Button()
        Me.DTDateInc = New System.Windows.Forms.DateTimePicker()
        Me.TMInc = New System.Windows.Forms.DateTimePicker()
        Me.TxtTaxNo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtWaybillNo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtEmialCustomer = New System.Windows.Forms.TextBox()
        Me.TxtIdNo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LblType
        '
        Me.LblType.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.LblType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblType, "LblType")
        Me.LblType.ForeColor = System.Drawing.Color.White
        Me.LblType.Name = "LblType"
        Me.LblType.Tag = ""
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        Me.Label20.Tag = ""
        '
        'TxtMobileNo
        '
        Me.TxtMobileNo.BackColor = System.Drawing.Color.White
        Me.TxtMobileNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtMobileNo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtMobileNo, "TxtMobileNo")
        Me.TxtMobileNo.ForeColor = System.Drawing.Color.Green
        Me.TxtMobileNo.Name = "TxtMobileNo"
        Me.ToolTip1.SetToolTip(Me.TxtMobileNo, resources.GetString("TxtMobileNo.ToolTip"))
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.DataPropertyName = "DeleteU"
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.error_32x32
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        Me.Label3.Tag = ""
        '
        'TxtCardNo
        '
        Me.TxtCardNo.BackColor = System.Drawing.Color.White
        Me.TxtCardNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCardNo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtCardNo, "TxtCardNo")
        Me.TxtCardNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtCardNo.Name = "TxtCardNo"
        '
        'TxtAddressCus
        '
        Me.TxtAddressCus.BackColor = System.Drawing.Color.White
        Me.TxtAddressCus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAddressCus.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtAddressCus, "TxtAddressCus")
        Me.TxtAddressCus.ForeColor = System.Drawing.Color.Black
        Me.TxtAddressCus.Name = "TxtAddressCus"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        Me.Label4.Tag = ""
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Name = "Label28"
        Me.Label28.Tag = ""
        '
        'TxtBulidNo
        '
        Me.TxtBulidNo.BackColor = System.Drawing.Color.White
        Me.TxtBulidNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBulidNo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtBulidNo, "TxtBulidNo")
        Me.TxtBulidNo.ForeColor = System.Drawing.Color.Black
        Me.TxtBulidNo.Name = "TxtBulidNo"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        Me.Label17.Tag = ""
        '
        'TxtSubNo
        '
        Me.TxtSubNo.BackColor = System.Drawing.Color.White
        Me.TxtSubNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSubNo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtSubNo, "TxtSubNo")
        Me.TxtSubNo.ForeColor = System.Drawing.Color.Black
        Me.TxtSubNo.Name = "TxtSubNo"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Name = "Label24"
        Me.Label24.Tag = ""
        '
        'TxtDist
        '
        Me.TxtDist.BackColor = System.Drawing.Color.White
        Me.TxtDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDist.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtDist, "TxtDist")
        Me.TxtDist.ForeColor = System.Drawing.Color.Black
        Me.TxtDist.Name = "TxtDist"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Name = "Label36"
        Me.Label36.Tag = ""
        '
        'TxtZip
        '
        Me.TxtZip.BackColor = System.Drawing.Color.White
        Me.TxtZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtZip.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtZip, "TxtZip")
        Me.TxtZip.ForeColor = System.Drawing.Color.Black
        Me.TxtZip.Name = "TxtZip"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Name = "Label38"
        Me.Label38.Tag = ""
        '
        'CmbCountry
        '
        Me.CmbCountry.BackColor = System.Drawing.SystemColors.Control
        Me.CmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbCountry, "CmbCountry")
        Me.CmbCountry.ForeColor = System.Drawing.Color.Navy
        Me.CmbCountry.FormattingEnabled = True
        Me.CmbCountry.Name = "CmbCountry"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        Me.Label11.Tag = ""
        '
        'CmbCity
        '
        Me.CmbCity.BackColor = System.Drawing.SystemColors.Control
        Me.CmbCity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbCity, "CmbCity")
        Me.CmbCity.ForeColor = System.Drawing.Color.Navy
        Me.CmbCity.FormattingEnabled = True
        Me.CmbCity.Name = "CmbCity"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Name = "Label29"
        Me.Label29.Tag = ""
        '
        'CmbTypeDif
        '
        Me.CmbTypeDif.BackColor = System.Drawing.SystemColors.Control
        Me.CmbTypeDif.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbTypeDif, "CmbTypeDif")
        Me.CmbTypeDif.ForeColor = System.Drawing.Color.Navy
        Me.CmbTypeDif.FormattingEnabled = True
        Me.CmbTypeDif.Name = "CmbTypeDif"
        '
        'TxtCustomerName
        '
        Me.TxtCustomerName.BackColor = System.Drawing.Color.White
        Me.TxtCustomerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCustomerName.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtCustomerName, "TxtCustomerName")
        Me.TxtCustomerName.ForeColor = System.Drawing.Color.Black
        Me.TxtCustomerName.Name = "TxtCustomerName"
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        Me.Label1.Tag = ""
        '
        'CmbCarName
        '
        Me.CmbCarName.BackColor = System.Drawing.SystemColors.Control
        Me.CmbCarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbCarName, "CmbCarName")
        Me.CmbCarName.ForeColor = System.Drawing.Color.Navy
        Me.CmbCarName.FormattingEnabled = True
        Me.CmbCarName.Items.AddRange(New Object() {resources.GetString("CmbCarName.Items"), resources.GetString("CmbCarName.Items1")})
        Me.CmbCarName.Name = "CmbCarName"
        '
        'BtnSave
        '
        Me.BtnSave.BackColor = System.Drawing.Color.Transparent
        Me.BtnSave.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.ForeColor = System.Drawing.Color.Black
        Me.BtnSave.Image = My.Resources.Resources.save_32x32
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnUndo
        '
        Me.BtnUndo.BackColor = System.Drawing.Color.Transparent
        Me.BtnUndo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.BtnUndo, "BtnUndo")
        Me.BtnUndo.ForeColor = System.Drawing.Color.Black
        Me.BtnUndo.Image = My.Resources.Resources.undo_32x32
        Me.BtnUndo.Name = "BtnUndo"
        Me.BtnUndo.UseVisualStyleBackColor = False
        '
        'DTDateInc
        '
        resources.ApplyResources(Me.DTDateInc, "DTDateInc")
        Me.DTDateInc.Name = "DTDateInc"
        '
        'TMInc
        '
        Me.TMInc.CalendarTitleForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.TMInc, "TMInc")
        Me.TMInc.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TMInc.Name = "TMInc"
        Me.TMInc.ShowUpDown = True
        '
        'TxtTaxNo
        '
        Me.TxtTaxNo.BackColor = System.Drawing.Color.White
        Me.TxtTaxNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTaxNo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtTaxNo, "TxtTaxNo")
        Me.TxtTaxNo.ForeColor = System.Drawing.Color.Black
        Me.TxtTaxNo.Name = "TxtTaxNo"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        Me.Label5.Tag = ""
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        Me.Label6.Tag = ""
        '
        'TxtWaybillNo
        '
        Me.TxtWaybillNo.BackColor = System.Drawing.Color.White
        Me.TxtWaybillNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtWaybillNo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtWaybillNo, "TxtWaybillNo")
        Me.TxtWaybillNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TxtWaybillNo.Name = "TxtWaybillNo"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        Me.Label7.Tag = ""
        '
        'TxtEmialCustomer
        '
        Me.TxtEmialCustomer.BackColor = System.Drawing.Color.White
        Me.TxtEmialCustomer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtEmialCustomer.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtEmialCustomer, "TxtEmialCustomer")
        Me.TxtEmialCustomer.ForeColor = System.Drawing.Color.Black
        Me.TxtEmialCustomer.Name = "TxtEmialCustomer"
        '
        'TxtIdNo
        '
        Me.TxtIdNo.BackColor = System.Drawing.Color.White
        Me.TxtIdNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtIdNo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtIdNo, "TxtIdNo")
        Me.TxtIdNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtIdNo.Name = "TxtIdNo"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        Me.Label9.Tag = ""
        '
        'FrmDetailCustomer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtIdNo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtEmialCustomer)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtWaybillNo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtTaxNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.BtnUndo)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.CmbCarName)
        Me.Controls.Add(Me.TxtCustomerName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtAddressCus)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.TxtBulidNo)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TxtSubNo)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.TxtDist)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.TxtZip)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.CmbCountry)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.CmbCity)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.CmbTypeDif)
        Me.Controls.Add(Me.TxtCardNo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtMobileNo)
        Me.Controls.Add(Me.LblType)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.DTDateInc)
        Me.Controls.Add(Me.TMInc)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDetailCustomer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents LblType As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents TxtMobileNo As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtCardNo As TextBox
    Friend WithEvents TxtAddressCus As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TxtBulidNo As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TxtSubNo As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents TxtDist As TextBox
    Friend WithEvents Label36 As Label
    Friend WithEvents TxtZip As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents CmbCountry As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents CmbCity As ComboBox
    Friend WithEvents Label29 As Label
    Friend WithEvents CmbTypeDif As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtCustomerName As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label1 As Label
    Friend WithEvents CmbCarName As ComboBox
    Friend WithEvents BtnSave As Button
    Friend WithEvents BtnUndo As Button
    Friend WithEvents DTDateInc As DateTimePicker
    Friend WithEvents TMInc As DateTimePicker
    Friend WithEvents TxtTaxNo As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtWaybillNo As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtEmialCustomer As TextBox
    Friend WithEvents TxtIdNo As TextBox
    Friend WithEvents Label9 As Label
End Class
