<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSettingSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettingSetup))
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtPBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtFax = New System.Windows.Forms.TextBox()
        Me.TxtPhone = New System.Windows.Forms.TextBox()
        Me.TxtNameArb = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtAddressArb = New System.Windows.Forms.TextBox()
        Me.TxtNameEng = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtAddressEng = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtBranchMobile = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtBranchFax = New System.Windows.Forms.TextBox()
        Me.TxtBranchPhone = New System.Windows.Forms.TextBox()
        Me.TxtBranchNo = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtConfirmPassword = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtUserNo = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DTFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.CmbCity = New System.Windows.Forms.ComboBox()
        Me.CmbCountry = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtID = New System.Windows.Forms.TextBox()
        Me.TxtBID = New System.Windows.Forms.TextBox()
        Me.TxtImageLog = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtVatNo = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtBulidNo = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CmbTypeDif = New System.Windows.Forms.ComboBox()
        Me.TxtDefinNo = New System.Windows.Forms.TextBox()
        Me.TxtBranchNameEng = New System.Windows.Forms.TextBox()
        Me.TxtBranchAddressArb = New System.Windows.Forms.TextBox()
        Me.TxtBranchContactArb = New System.Windows.Forms.TextBox()
        Me.TxtBranchNameArb = New System.Windows.Forms.TextBox()
        Me.TxtUserArb = New System.Windows.Forms.TextBox()
        Me.DTTo = New System.Windows.Forms.DateTimePicker()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TxtFinicialName = New System.Windows.Forms.TextBox()
        Me.tabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TxtBranchEmail = New System.Windows.Forms.TextBox()
        Me.TxtBranchSubNo = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TxtBranchBulidNo = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TxtBranchZip = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TxtBranchDist = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TxtBranchAddressEng = New System.Windows.Forms.TextBox()
        Me.TxtBranchIdnitityNo = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtBranchTax = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TxtSubNo = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TxtGroupVatNo = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TxtDist = New System.Windows.Forms.TextBox()
        Me.BtnAddIm = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.PCBLog = New System.Windows.Forms.PictureBox()
        Me.BtnCountry = New System.Windows.Forms.Button()
        Me.BtnCity = New System.Windows.Forms.Button()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label29 = New System.Windows.Forms.Label()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.BtnP = New System.Windows.Forms.Button()
        Me.BtnN = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PCBLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtEmail
        '
        resources.ApplyResources(Me.TxtEmail, "TxtEmail")
        Me.TxtEmail.BackColor = System.Drawing.Color.White
        Me.TxtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtEmail.ForeColor = System.Drawing.Color.Black
        Me.TxtEmail.Name = "TxtEmail"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Name = "Label4"
        '
        'TxtPBox
        '
        resources.ApplyResources(Me.TxtPBox, "TxtPBox")
        Me.TxtPBox.BackColor = System.Drawing.Color.White
        Me.TxtPBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPBox.ForeColor = System.Drawing.Color.Black
        Me.TxtPBox.Name = "TxtPBox"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Name = "Label3"
        '
        'TxtFax
        '
        resources.ApplyResources(Me.TxtFax, "TxtFax")
        Me.TxtFax.BackColor = System.Drawing.Color.White
        Me.TxtFax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFax.ForeColor = System.Drawing.Color.Black
        Me.TxtFax.Name = "TxtFax"
        '
        'TxtPhone
        '
        resources.ApplyResources(Me.TxtPhone, "TxtPhone")
        Me.TxtPhone.BackColor = System.Drawing.Color.White
        Me.TxtPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPhone.ForeColor = System.Drawing.Color.Black
        Me.TxtPhone.Name = "TxtPhone"
        '
        'TxtNameArb
        '
        resources.ApplyResources(Me.TxtNameArb, "TxtNameArb")
        Me.TxtNameArb.BackColor = System.Drawing.Color.White
        Me.TxtNameArb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNameArb.ForeColor = System.Drawing.Color.Navy
        Me.TxtNameArb.Name = "TxtNameArb"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Name = "Label1"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Name = "Label6"
        '
        'TxtAddressArb
        '
        resources.ApplyResources(Me.TxtAddressArb, "TxtAddressArb")
        Me.TxtAddressArb.BackColor = System.Drawing.Color.White
        Me.TxtAddressArb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAddressArb.ForeColor = System.Drawing.Color.Navy
        Me.TxtAddressArb.Name = "TxtAddressArb"
        '
        'TxtNameEng
        '
        resources.ApplyResources(Me.TxtNameEng, "TxtNameEng")
        Me.TxtNameEng.BackColor = System.Drawing.Color.White
        Me.TxtNameEng.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNameEng.ForeColor = System.Drawing.Color.Navy
        Me.TxtNameEng.Name = "TxtNameEng"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label10.Name = "Label10"
        '
        'TxtAddressEng
        '
        resources.ApplyResources(Me.TxtAddressEng, "TxtAddressEng")
        Me.TxtAddressEng.BackColor = System.Drawing.Color.White
        Me.TxtAddressEng.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAddressEng.ForeColor = System.Drawing.Color.Navy
        Me.TxtAddressEng.Name = "TxtAddressEng"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Name = "Label12"
        '
        'TxtBranchMobile
        '
        resources.ApplyResources(Me.TxtBranchMobile, "TxtBranchMobile")
        Me.TxtBranchMobile.BackColor = System.Drawing.Color.White
        Me.TxtBranchMobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchMobile.ForeColor = System.Drawing.Color.Maroon
        Me.TxtBranchMobile.Name = "TxtBranchMobile"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label18.Name = "Label18"
        '
        'TxtBranchFax
        '
        resources.ApplyResources(Me.TxtBranchFax, "TxtBranchFax")
        Me.TxtBranchFax.BackColor = System.Drawing.Color.White
        Me.TxtBranchFax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchFax.ForeColor = System.Drawing.Color.Maroon
        Me.TxtBranchFax.Name = "TxtBranchFax"
        '
        'TxtBranchPhone
        '
        resources.ApplyResources(Me.TxtBranchPhone, "TxtBranchPhone")
        Me.TxtBranchPhone.BackColor = System.Drawing.Color.White
        Me.TxtBranchPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchPhone.ForeColor = System.Drawing.Color.Maroon
        Me.TxtBranchPhone.Name = "TxtBranchPhone"
        '
        'TxtBranchNo
        '
        resources.ApplyResources(Me.TxtBranchNo, "TxtBranchNo")
        Me.TxtBranchNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtBranchNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchNo.ForeColor = System.Drawing.Color.Navy
        Me.TxtBranchNo.Name = "TxtBranchNo"
        Me.TxtBranchNo.ReadOnly = True
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label19.Name = "Label19"
        '
        'TxtConfirmPassword
        '
        resources.ApplyResources(Me.TxtConfirmPassword, "TxtConfirmPassword")
        Me.TxtConfirmPassword.BackColor = System.Drawing.Color.White
        Me.TxtConfirmPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtConfirmPassword.ForeColor = System.Drawing.Color.Navy
        Me.TxtConfirmPassword.Name = "TxtConfirmPassword"
        Me.TxtConfirmPassword.UseSystemPasswordChar = True
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label20.Name = "Label20"
        '
        'TxtPassword
        '
        resources.ApplyResources(Me.TxtPassword, "TxtPassword")
        Me.TxtPassword.BackColor = System.Drawing.Color.White
        Me.TxtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPassword.ForeColor = System.Drawing.Color.Navy
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.UseSystemPasswordChar = True
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label21.Name = "Label21"
        '
        'TxtUserNo
        '
        resources.ApplyResources(Me.TxtUserNo, "TxtUserNo")
        Me.TxtUserNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtUserNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtUserNo.ForeColor = System.Drawing.Color.Navy
        Me.TxtUserNo.Name = "TxtUserNo"
        Me.TxtUserNo.ReadOnly = True
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label24.Name = "Label24"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.DTFrom)
        Me.Panel1.Name = "Panel1"
        '
        'DTFrom
        '
        resources.ApplyResources(Me.DTFrom, "DTFrom")
        Me.DTFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTFrom.Name = "DTFrom"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Name = "Label7"
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'CmbCity
        '
        resources.ApplyResources(Me.CmbCity, "CmbCity")
        Me.CmbCity.BackColor = System.Drawing.SystemColors.Control
        Me.CmbCity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCity.ForeColor = System.Drawing.Color.Navy
        Me.CmbCity.FormattingEnabled = True
        Me.CmbCity.Name = "CmbCity"
        '
        'CmbCountry
        '
        resources.ApplyResources(Me.CmbCountry, "CmbCountry")
        Me.CmbCountry.BackColor = System.Drawing.SystemColors.Control
        Me.CmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCountry.ForeColor = System.Drawing.Color.Navy
        Me.CmbCountry.FormattingEnabled = True
        Me.CmbCountry.Name = "CmbCountry"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Name = "Label8"
        '
        'TxtID
        '
        resources.ApplyResources(Me.TxtID, "TxtID")
        Me.TxtID.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TxtID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtID.Name = "TxtID"
        '
        'TxtBID
        '
        resources.ApplyResources(Me.TxtBID, "TxtBID")
        Me.TxtBID.BackColor = System.Drawing.Color.White
        Me.TxtBID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBID.ForeColor = System.Drawing.Color.Navy
        Me.TxtBID.Name = "TxtBID"
        Me.TxtBID.ReadOnly = True
        '
        'TxtImageLog
        '
        resources.ApplyResources(Me.TxtImageLog, "TxtImageLog")
        Me.TxtImageLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtImageLog.ForeColor = System.Drawing.Color.Navy
        Me.TxtImageLog.Name = "TxtImageLog"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label11.Name = "Label11"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label25.Name = "Label25"
        '
        'TxtVatNo
        '
        resources.ApplyResources(Me.TxtVatNo, "TxtVatNo")
        Me.TxtVatNo.BackColor = System.Drawing.Color.White
        Me.TxtVatNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtVatNo.ForeColor = System.Drawing.Color.Maroon
        Me.TxtVatNo.Name = "TxtVatNo"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label26.Name = "Label26"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label9.Name = "Label9"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label27.Name = "Label27"
        '
        'TxtBulidNo
        '
        resources.ApplyResources(Me.TxtBulidNo, "TxtBulidNo")
        Me.TxtBulidNo.BackColor = System.Drawing.Color.White
        Me.TxtBulidNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBulidNo.ForeColor = System.Drawing.Color.Black
        Me.TxtBulidNo.Name = "TxtBulidNo"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label28.Name = "Label28"
        '
        'CmbTypeDif
        '
        resources.ApplyResources(Me.CmbTypeDif, "CmbTypeDif")
        Me.CmbTypeDif.BackColor = System.Drawing.SystemColors.Control
        Me.CmbTypeDif.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTypeDif.ForeColor = System.Drawing.Color.Navy
        Me.CmbTypeDif.FormattingEnabled = True
        Me.CmbTypeDif.Name = "CmbTypeDif"
        '
        'TxtDefinNo
        '
        resources.ApplyResources(Me.TxtDefinNo, "TxtDefinNo")
        Me.TxtDefinNo.BackColor = System.Drawing.Color.White
        Me.TxtDefinNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDefinNo.ForeColor = System.Drawing.Color.Maroon
        Me.TxtDefinNo.Name = "TxtDefinNo"
        '
        'TxtBranchNameEng
        '
        resources.ApplyResources(Me.TxtBranchNameEng, "TxtBranchNameEng")
        Me.TxtBranchNameEng.BackColor = System.Drawing.Color.White
        Me.TxtBranchNameEng.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchNameEng.ForeColor = System.Drawing.Color.Black
        Me.TxtBranchNameEng.Name = "TxtBranchNameEng"
        '
        'TxtBranchAddressArb
        '
        resources.ApplyResources(Me.TxtBranchAddressArb, "TxtBranchAddressArb")
        Me.TxtBranchAddressArb.BackColor = System.Drawing.Color.White
        Me.TxtBranchAddressArb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchAddressArb.ForeColor = System.Drawing.Color.Black
        Me.TxtBranchAddressArb.Name = "TxtBranchAddressArb"
        '
        'TxtBranchContactArb
        '
        resources.ApplyResources(Me.TxtBranchContactArb, "TxtBranchContactArb")
        Me.TxtBranchContactArb.BackColor = System.Drawing.Color.White
        Me.TxtBranchContactArb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchContactArb.ForeColor = System.Drawing.Color.Black
        Me.TxtBranchContactArb.Name = "TxtBranchContactArb"
        '
        'TxtBranchNameArb
        '
        resources.ApplyResources(Me.TxtBranchNameArb, "TxtBranchNameArb")
        Me.TxtBranchNameArb.BackColor = System.Drawing.Color.White
        Me.TxtBranchNameArb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchNameArb.ForeColor = System.Drawing.Color.Black
        Me.TxtBranchNameArb.Name = "TxtBranchNameArb"
        '
        'TxtUserArb
        '
        resources.ApplyResources(Me.TxtUserArb, "TxtUserArb")
        Me.TxtUserArb.BackColor = System.Drawing.Color.White
        Me.TxtUserArb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtUserArb.ForeColor = System.Drawing.Color.Black
        Me.TxtUserArb.Name = "TxtUserArb"
        '
        'DTTo
        '
        resources.ApplyResources(Me.DTTo, "DTTo")
        Me.DTTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTTo.Name = "DTTo"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.DTTo)
        Me.Panel2.Name = "Panel2"
        '
        'TxtFinicialName
        '
        resources.ApplyResources(Me.TxtFinicialName, "TxtFinicialName")
        Me.TxtFinicialName.BackColor = System.Drawing.Color.White
        Me.TxtFinicialName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtFinicialName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtFinicialName.Name = "TxtFinicialName"
        '
        'tabControl1
        '
        resources.ApplyResources(Me.tabControl1, "tabControl1")
        Me.tabControl1.Controls.Add(Me.TabPage1)
        Me.tabControl1.Controls.Add(Me.TabPage2)
        Me.tabControl1.Controls.Add(Me.TabPage3)
        Me.tabControl1.Controls.Add(Me.TabPage4)
        Me.tabControl1.ImageList = Me.ImageList2
        Me.tabControl1.Name = "tabControl1"
        Me.tabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.TxtNote)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.TxtID)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.TxtFinicialName)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Name = "TabPage1"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label33.Name = "Label33"
        '
        'TxtNote
        '
        resources.ApplyResources(Me.TxtNote, "TxtNote")
        Me.TxtNote.BackColor = System.Drawing.Color.White
        Me.TxtNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtNote.Name = "TxtNote"
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.TxtBranchEmail)
        Me.TabPage2.Controls.Add(Me.TxtBranchSubNo)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.TxtBranchBulidNo)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.TxtBranchZip)
        Me.TabPage2.Controls.Add(Me.Label42)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.TxtBranchDist)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.TxtBranchAddressEng)
        Me.TabPage2.Controls.Add(Me.TxtBranchIdnitityNo)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.TxtBranchTax)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.TxtBranchMobile)
        Me.TabPage2.Controls.Add(Me.TxtBranchNameArb)
        Me.TabPage2.Controls.Add(Me.TxtBranchPhone)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.TxtBranchNameEng)
        Me.TabPage2.Controls.Add(Me.TxtBranchContactArb)
        Me.TabPage2.Controls.Add(Me.TxtBranchFax)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.TxtBranchAddressArb)
        Me.TabPage2.Controls.Add(Me.TxtBranchNo)
        Me.TabPage2.Controls.Add(Me.TxtBID)
        Me.TabPage2.Name = "TabPage2"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label43.Name = "Label43"
        '
        'TxtBranchEmail
        '
        resources.ApplyResources(Me.TxtBranchEmail, "TxtBranchEmail")
        Me.TxtBranchEmail.BackColor = System.Drawing.Color.White
        Me.TxtBranchEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchEmail.ForeColor = System.Drawing.Color.Black
        Me.TxtBranchEmail.Name = "TxtBranchEmail"
        '
        'TxtBranchSubNo
        '
        resources.ApplyResources(Me.TxtBranchSubNo, "TxtBranchSubNo")
        Me.TxtBranchSubNo.BackColor = System.Drawing.Color.White
        Me.TxtBranchSubNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchSubNo.ForeColor = System.Drawing.Color.Black
        Me.TxtBranchSubNo.Name = "TxtBranchSubNo"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label40.Name = "Label40"
        '
        'TxtBranchBulidNo
        '
        resources.ApplyResources(Me.TxtBranchBulidNo, "TxtBranchBulidNo")
        Me.TxtBranchBulidNo.BackColor = System.Drawing.Color.White
        Me.TxtBranchBulidNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchBulidNo.ForeColor = System.Drawing.Color.Black
        Me.TxtBranchBulidNo.Name = "TxtBranchBulidNo"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label41.Name = "Label41"
        '
        'TxtBranchZip
        '
        resources.ApplyResources(Me.TxtBranchZip, "TxtBranchZip")
        Me.TxtBranchZip.BackColor = System.Drawing.Color.White
        Me.TxtBranchZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchZip.ForeColor = System.Drawing.Color.Black
        Me.TxtBranchZip.Name = "TxtBranchZip"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label42.Name = "Label42"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label39.Name = "Label39"
        '
        'TxtBranchDist
        '
        resources.ApplyResources(Me.TxtBranchDist, "TxtBranchDist")
        Me.TxtBranchDist.BackColor = System.Drawing.Color.White
        Me.TxtBranchDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchDist.ForeColor = System.Drawing.Color.Black
        Me.TxtBranchDist.Name = "TxtBranchDist"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label38.Name = "Label38"
        '
        'TxtBranchAddressEng
        '
        resources.ApplyResources(Me.TxtBranchAddressEng, "TxtBranchAddressEng")
        Me.TxtBranchAddressEng.BackColor = System.Drawing.Color.White
        Me.TxtBranchAddressEng.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchAddressEng.ForeColor = System.Drawing.Color.Black
        Me.TxtBranchAddressEng.Name = "TxtBranchAddressEng"
        '
        'TxtBranchIdnitityNo
        '
        resources.ApplyResources(Me.TxtBranchIdnitityNo, "TxtBranchIdnitityNo")
        Me.TxtBranchIdnitityNo.BackColor = System.Drawing.Color.White
        Me.TxtBranchIdnitityNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchIdnitityNo.ForeColor = System.Drawing.Color.Black
        Me.TxtBranchIdnitityNo.Name = "TxtBranchIdnitityNo"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label36.Name = "Label36"
        '
        'TxtBranchTax
        '
        resources.ApplyResources(Me.TxtBranchTax, "TxtBranchTax")
        Me.TxtBranchTax.BackColor = System.Drawing.Color.White
        Me.TxtBranchTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBranchTax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBranchTax.Name = "TxtBranchTax"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label37.Name = "Label37"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label31.Name = "Label31"
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.TxtPassword)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.TxtUserNo)
        Me.TabPage3.Controls.Add(Me.TxtConfirmPassword)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.TxtUserArb)
        Me.TabPage3.Name = "TabPage3"
        '
        'TabPage4
        '
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.Controls.Add(Me.TxtSubNo)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.TxtGroupVatNo)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.TxtDist)
        Me.TabPage4.Controls.Add(Me.BtnAddIm)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.TxtDefinNo)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.TxtNameEng)
        Me.TabPage4.Controls.Add(Me.CmbTypeDif)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.TxtPhone)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.TxtAddressEng)
        Me.TabPage4.Controls.Add(Me.TxtFax)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.CmbCountry)
        Me.TabPage4.Controls.Add(Me.TxtBulidNo)
        Me.TabPage4.Controls.Add(Me.TxtNameArb)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.CmbCity)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.TxtEmail)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.TxtVatNo)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.TxtPBox)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.TxtAddressArb)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.BtnClear)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.PCBLog)
        Me.TabPage4.Controls.Add(Me.Label25)
        Me.TabPage4.Controls.Add(Me.BtnCountry)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.BtnCity)
        Me.TabPage4.Controls.Add(Me.TxtImageLog)
        Me.TabPage4.Name = "TabPage4"
        '
        'TxtSubNo
        '
        resources.ApplyResources(Me.TxtSubNo, "TxtSubNo")
        Me.TxtSubNo.BackColor = System.Drawing.Color.White
        Me.TxtSubNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSubNo.ForeColor = System.Drawing.Color.Black
        Me.TxtSubNo.Name = "TxtSubNo"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label35.Name = "Label35"
        '
        'TxtGroupVatNo
        '
        resources.ApplyResources(Me.TxtGroupVatNo, "TxtGroupVatNo")
        Me.TxtGroupVatNo.BackColor = System.Drawing.Color.White
        Me.TxtGroupVatNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtGroupVatNo.ForeColor = System.Drawing.Color.Maroon
        Me.TxtGroupVatNo.Name = "TxtGroupVatNo"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label34.Name = "Label34"
        '
        'TxtDist
        '
        resources.ApplyResources(Me.TxtDist, "TxtDist")
        Me.TxtDist.BackColor = System.Drawing.Color.White
        Me.TxtDist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtDist.ForeColor = System.Drawing.Color.Navy
        Me.TxtDist.Name = "TxtDist"
        '
        'BtnAddIm
        '
        resources.ApplyResources(Me.BtnAddIm, "BtnAddIm")
        Me.BtnAddIm.BackColor = System.Drawing.Color.Transparent
        Me.BtnAddIm.ForeColor = System.Drawing.Color.Black
        Me.BtnAddIm.Image = My.Resources.Resources.add_32x32
        Me.BtnAddIm.Name = "BtnAddIm"
        Me.BtnAddIm.UseVisualStyleBackColor = False
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label32.Name = "Label32"
        '
        'BtnClear
        '
        resources.ApplyResources(Me.BtnClear, "BtnClear")
        Me.BtnClear.BackColor = System.Drawing.Color.Transparent
        Me.BtnClear.ForeColor = System.Drawing.Color.Black
        Me.BtnClear.Image = My.Resources.Resources.delete_32x32
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.UseVisualStyleBackColor = False
        '
        'PCBLog
        '
        resources.ApplyResources(Me.PCBLog, "PCBLog")
        Me.PCBLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PCBLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.PCBLog.Name = "PCBLog"
        Me.PCBLog.TabStop = False
        '
        'BtnCountry
        '
        resources.ApplyResources(Me.BtnCountry, "BtnCountry")
        Me.BtnCountry.BackColor = System.Drawing.Color.Transparent
        Me.BtnCountry.Name = "BtnCountry"
        Me.BtnCountry.UseVisualStyleBackColor = False
        '
        'BtnCity
        '
        resources.ApplyResources(Me.BtnCity, "BtnCity")
        Me.BtnCity.BackColor = System.Drawing.Color.Transparent
        Me.BtnCity.Name = "BtnCity"
        Me.BtnCity.UseVisualStyleBackColor = False
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "Glyphish-Glyphish-112-group.ico")
        Me.ImageList2.Images.SetKeyName(1, "Glyphish-Glyphish-53-house.ico")
        Me.ImageList2.Images.SetKeyName(2, "Glyphish-Glyphish-11-clock.ico")
        Me.ImageList2.Images.SetKeyName(3, "Glyphish-Glyphish-162-receipt.ico")
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Name = "Label29"
        '
        'BtnExit
        '
        resources.ApplyResources(Me.BtnExit, "BtnExit")
        Me.BtnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnExit.ForeColor = System.Drawing.Color.Black
        Me.BtnExit.Image = My.Resources.Resources.Exit_32x32
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BtnSave.ForeColor = System.Drawing.Color.Black
        Me.BtnSave.Image = My.Resources.Resources.save_32x32
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureBox3.Image = My.Resources.Resources.LOG3
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.BackColor = System.Drawing.Color.White
        Me.Label30.Name = "Label30"
        '
        'BtnP
        '
        resources.ApplyResources(Me.BtnP, "BtnP")
        Me.BtnP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnP.ForeColor = System.Drawing.Color.White
        Me.BtnP.Name = "BtnP"
        Me.BtnP.UseVisualStyleBackColor = True
        '
        'BtnN
        '
        resources.ApplyResources(Me.BtnN, "BtnN")
        Me.BtnN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnN.ForeColor = System.Drawing.Color.White
        Me.BtnN.Name = "BtnN"
        Me.BtnN.UseVisualStyleBackColor = True
        '
        'FrmSettingSetup
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(47, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.Controls.Add(Me.BtnN)
        Me.Controls.Add(Me.BtnP)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.tabControl1)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.PictureBox3)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "FrmSettingSetup"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PCBLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtEmail As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label5 As Global.System.Windows.Forms.Label
    Friend WithEvents Label4 As Global.System.Windows.Forms.Label
    Friend WithEvents BtnExit As Global.System.Windows.Forms.Button
    Friend WithEvents BtnSave As Global.System.Windows.Forms.Button
    Friend WithEvents TxtPBox As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label2 As Global.System.Windows.Forms.Label
    Friend WithEvents Label3 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtFax As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtPhone As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtNameArb As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label1 As Global.System.Windows.Forms.Label
    Friend WithEvents Label6 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtAddressArb As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtNameEng As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label10 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtAddressEng As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label12 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtBranchMobile As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label13 As Global.System.Windows.Forms.Label
    Friend WithEvents Label14 As Global.System.Windows.Forms.Label
    Friend WithEvents Label15 As Global.System.Windows.Forms.Label
    Friend WithEvents Label16 As Global.System.Windows.Forms.Label
    Friend WithEvents Label17 As Global.System.Windows.Forms.Label
    Friend WithEvents Label18 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtBranchFax As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtBranchPhone As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtBranchNo As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label19 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtConfirmPassword As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label20 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtPassword As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label21 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtUserNo As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label22 As Global.System.Windows.Forms.Label
    Friend WithEvents Label23 As Global.System.Windows.Forms.Label
    Friend WithEvents Label24 As Global.System.Windows.Forms.Label
    Friend WithEvents Panel1 As Global.System.Windows.Forms.Panel
    Friend WithEvents DTFrom As Global.System.Windows.Forms.DateTimePicker
    Friend WithEvents PCBLog As Global.System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As Global.System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As Global.System.Windows.Forms.OpenFileDialog
    Friend WithEvents CmbCity As Global.System.Windows.Forms.ComboBox
    Friend WithEvents CmbCountry As Global.System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtID As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtBID As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtImageLog As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label11 As Global.System.Windows.Forms.Label
    Friend WithEvents BtnClear As Global.System.Windows.Forms.Button
    Friend WithEvents BtnCity As Global.System.Windows.Forms.Button
    Friend WithEvents BtnCountry As Global.System.Windows.Forms.Button
    Friend WithEvents Label25 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtVatNo As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label26 As Global.System.Windows.Forms.Label
    Friend WithEvents Label9 As Global.System.Windows.Forms.Label
    Friend WithEvents Label27 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtBulidNo As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label28 As Global.System.Windows.Forms.Label
    Friend WithEvents CmbTypeDif As Global.System.Windows.Forms.ComboBox
    Friend WithEvents TxtDefinNo As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtBranchNameEng As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtBranchAddressArb As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtBranchContactArb As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtBranchNameArb As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtUserArb As Global.System.Windows.Forms.TextBox
    Friend WithEvents DTTo As Global.System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel2 As Global.System.Windows.Forms.Panel
    Friend WithEvents TxtFinicialName As Global.System.Windows.Forms.TextBox
    Private WithEvents tabControl1 As Global.System.Windows.Forms.TabControl
    Private WithEvents TabPage1 As Global.System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As Global.System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As Global.System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As Global.System.Windows.Forms.TabPage
    Friend WithEvents PictureBox3 As Global.System.Windows.Forms.PictureBox
    Friend WithEvents Label29 As Global.System.Windows.Forms.Label
    Friend WithEvents ImageList2 As Global.System.Windows.Forms.ImageList
    Friend WithEvents Label30 As Global.System.Windows.Forms.Label
    Friend WithEvents Label31 As Global.System.Windows.Forms.Label
    Friend WithEvents BtnAddIm As Global.System.Windows.Forms.Button
    Friend WithEvents Label32 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtNote As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label33 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtSubNo As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label35 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtGroupVatNo As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label34 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtDist As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtBranchIdnitityNo As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label36 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtBranchTax As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label37 As Global.System.Windows.Forms.Label
    Friend WithEvents BtnP As Global.System.Windows.Forms.Button
    Friend WithEvents BtnN As Global.System.Windows.Forms.Button
    Friend WithEvents Label39 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtBranchDist As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label38 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtBranchAddressEng As Global.System.Windows.Forms.TextBox
    Friend WithEvents TxtBranchSubNo As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label40 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtBranchBulidNo As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label41 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtBranchZip As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label42 As Global.System.Windows.Forms.Label
    Friend WithEvents Label43 As Global.System.Windows.Forms.Label
    Friend WithEvents TxtBranchEmail As Global.System.Windows.Forms.TextBox
End Class
