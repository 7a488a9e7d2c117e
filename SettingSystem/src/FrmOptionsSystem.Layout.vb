''' <summary>
''' The layout of FrmOptionsSystem: places every control the screen's code names, with the buttons along the
''' top and the options on the tab pages (the posting grid's columns bound to the query columns of the same
''' name).
''' </summary>
Partial Class FrmOptionsSystem
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally runs the base Dispose even if disposing components throws; components holds
        ' ImageList2.
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CmbTypePayCash = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MDDValueNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MDDCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MDDName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MDDNameEng = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PostAuto = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ChCostCenter = New System.Windows.Forms.CheckBox()
        Me.CmbTypeApprovedTax = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ChkZacatApproved = New System.Windows.Forms.CheckBox()
        Me.CkCreateBEP = New System.Windows.Forms.CheckBox()
        Me.TxtBackupPath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnPath = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DULanguege = New System.Windows.Forms.DomainUpDown()
        Me.DUCalendar = New System.Windows.Forms.DomainUpDown()
        Me.CKPrintNameC = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.CBBarcode = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ChkPrintInvoice = New System.Windows.Forms.CheckBox()
        Me.TxtReturnInvoice = New System.Windows.Forms.TextBox()
        Me.TxtDueInvoice = New System.Windows.Forms.TextBox()
        Me.ChICons = New System.Windows.Forms.CheckBox()
        Me.ChkPost = New System.Windows.Forms.CheckBox()
        Me.ChExpress = New System.Windows.Forms.CheckBox()
        Me.ChShowFormCashier = New System.Windows.Forms.CheckBox()
        Me.TxtDayChange = New System.Windows.Forms.TextBox()
        Me.CmbPrice = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ChSerialGroup = New System.Windows.Forms.CheckBox()
        Me.ChSerialItems = New System.Windows.Forms.CheckBox()
        Me.ChRepetDis = New System.Windows.Forms.CheckBox()
        Me.ChAddUnit = New System.Windows.Forms.CheckBox()
        Me.ChTableIn = New System.Windows.Forms.CheckBox()
        Me.ChGaidOnly = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.CmbType = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ChUpdatePrice = New System.Windows.Forms.CheckBox()
        Me.DGVPOST = New System.Windows.Forms.DataGridView()
        Me.ChOptionPrintDoc = New System.Windows.Forms.CheckBox()
        Me.CmbPriceTransfer = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ChPaymentPos = New System.Windows.Forms.CheckBox()
        Me.ChCloseOrderPos = New System.Windows.Forms.CheckBox()
        Me.ChDep = New System.Windows.Forms.CheckBox()
        Me.TxtBookDay = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TMClose = New System.Windows.Forms.DateTimePicker()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TxtExpirDate = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CmbQtyDei = New System.Windows.Forms.ComboBox()
        Me.CmbPriceDei = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BtnArchive = New System.Windows.Forms.Button()
        Me.TxtArchivePath = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TxtSalesTax = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.ChRoundSales = New System.Windows.Forms.CheckBox()
        Me.ChkTaxBounsPurchase = New System.Windows.Forms.CheckBox()
        Me.ChkTaxBounsSales = New System.Windows.Forms.CheckBox()
        Me.ChkNotesGaid = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ListBoxNameDataBase = New System.Windows.Forms.ComboBox()
        Me.ChGaidSerialNo = New System.Windows.Forms.CheckBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TxtDayPostNo = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.ChDetialDocForms = New System.Windows.Forms.CheckBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TxtPayInstallNo = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.DUDay = New System.Windows.Forms.DomainUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.ListBoxLeave = New System.Windows.Forms.CheckedListBox()
        Me.TxtCloTwo = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TxtOpTwo = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TxtCloOne = New System.Windows.Forms.TextBox()
        Me.TxtOpOne = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.CmbAbsentTime = New System.Windows.Forms.ComboBox()
        Me.CmbOverTime = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.CmbSettlemant = New System.Windows.Forms.ComboBox()
        Me.TxtID = New System.Windows.Forms.TextBox()
        Me.CmbTypeReport = New System.Windows.Forms.ComboBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.ChBatchNo = New System.Windows.Forms.CheckBox()
        Me.ChEditUnit = New System.Windows.Forms.CheckBox()
        Me.ChItemsPointQty = New System.Windows.Forms.CheckBox()
        Me.ChPrintInvoice = New System.Windows.Forms.CheckBox()
        Me.ChSerialBatchNo = New System.Windows.Forms.CheckBox()
        Me.ChExpiredItem = New System.Windows.Forms.CheckBox()
        Me.ChBarcodStock = New System.Windows.Forms.CheckBox()
        Me.ChAddWare = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ChUserOld = New System.Windows.Forms.CheckBox()
        Me.ChCustomerMobile = New System.Windows.Forms.CheckBox()
        Me.ChkShowBatchName = New System.Windows.Forms.CheckBox()
        Me.ChReturnInvoiceSMS = New System.Windows.Forms.CheckBox()
        Me.ChAddCustomerCards = New System.Windows.Forms.CheckBox()
        Me.ChkDeleiveryPrice = New System.Windows.Forms.CheckBox()
        Me.ChNotShowBalanceCustomer = New System.Windows.Forms.CheckBox()
        Me.ChDefinCustomerNo = New System.Windows.Forms.CheckBox()
        Me.ChDataBarnches = New System.Windows.Forms.CheckBox()
        Me.ChPostVouchares = New System.Windows.Forms.CheckBox()
        Me.ChKPriceTax = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SuspendLayout()
        Me.Name = "FrmOptionsSystem"
        Me.Text = "System options"
        Me.KeyPreview = True
        Me.ClientSize = New System.Drawing.Size(1010, 600)
        Dim PnlButtons As New System.Windows.Forms.FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34}
        Me.BtnSave.Name = "BtnSave" : Me.BtnSave.Text = "Save" : Me.BtnSave.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnSave)
        Me.BtnExit.Name = "BtnExit" : Me.BtnExit.Text = "Exit" : Me.BtnExit.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnExit)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Dock = DockStyle.Fill
        Me.MDDValueNo.Name = "MDDValueNo" : Me.MDDValueNo.HeaderText = "MDDValue No" : Me.MDDValueNo.DataPropertyName = "MDDValueNo"
        Me.MDDCode.Name = "MDDCode" : Me.MDDCode.HeaderText = "MDDCode" : Me.MDDCode.DataPropertyName = "MDDCode"
        Me.MDDName.Name = "MDDName" : Me.MDDName.HeaderText = "MDDName" : Me.MDDName.DataPropertyName = "MDDName"
        Me.MDDNameEng.Name = "MDDNameEng" : Me.MDDNameEng.HeaderText = "MDDName Eng" : Me.MDDNameEng.DataPropertyName = "MDDNameEng"
        Me.PostAuto.Name = "PostAuto" : Me.PostAuto.HeaderText = "Post Auto" : Me.PostAuto.DataPropertyName = "PostAuto"
        Me.MDDValueNo.Visible = False
        Me.MDDCode.Visible = False
        Me.MDDName.ReadOnly = True : Me.MDDNameEng.ReadOnly = True
        Me.DGVPOST.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MDDValueNo, Me.MDDCode, Me.MDDName, Me.MDDNameEng, Me.PostAuto})
        Me.DGVPOST.Name = "DGVPOST"
        Me.DGVPOST.AllowUserToAddRows = False
        Me.DULanguege.Items.AddRange(New Object() {"Arabic", "English"})
        Me.DULanguege.ReadOnly = True
        Me.DUCalendar.Items.AddRange(New Object() {"Gregorian", "Hijri"})
        Me.DUCalendar.ReadOnly = True
        Me.CmbTypeReport.Items.AddRange(New Object() {"Preview", "Print"})
        Me.CmbTypeReport.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CmbPrice.Items.AddRange(New Object() {"Sales price", "Cost price", "Average cost", "Minimum price", "Wholesale price"})
        Me.CmbPrice.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CmbPriceTransfer.Items.AddRange(New Object() {"None", "Sales price", "Cost price", "Average cost", "Minimum price", "Wholesale price"})
        Me.CmbPriceTransfer.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CmbType.Items.AddRange(New Object() {"As chosen", "Cash", "Credit"})
        Me.CmbType.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CmbTypePayCash.Items.AddRange(New Object() {"Cash", "Network"})
        Me.CmbTypePayCash.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CmbTypeApprovedTax.Items.AddRange(New Object() {"All invoices", "Standard tax invoices", "Simplified tax invoices"})
        Me.CmbTypeApprovedTax.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CmbPriceDei.Items.AddRange(New Object() {"0.0", "0.00", "0.000", "0.0000"})
        Me.CmbQtyDei.Items.AddRange(New Object() {"0.0", "0.00", "0.000", "0.0000"})
        Me.DUDay.Items.AddRange(New Object() {"Days of the month", "30 days"})
        Me.DUDay.ReadOnly = True
        Me.CmbOverTime.Items.AddRange(New Object() {"No", "Yes"})
        Me.CmbOverTime.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CmbAbsentTime.Items.AddRange(New Object() {"No", "Yes"})
        Me.CmbAbsentTime.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CmbSettlemant.Items.AddRange(New Object() {"No", "Yes"})
        Me.CmbSettlemant.DropDownStyle = ComboBoxStyle.DropDownList
        Me.TMClose.Format = DateTimePickerFormat.Time : Me.TMClose.ShowUpDown = True
        Me.CmbTypeApprovedTax.Enabled = False
        Me.TxtID.Visible = False
        Me.TxtBackupPath.ReadOnly = False
        Me.TabPage1.Name = "TabPage1" : Me.TabPage1.Text = "General"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.Label2.Name = "Label2" : Me.Label2.Text = "Languege" : Me.Label2.Location = New System.Drawing.Point(8, 13) : Me.Label2.AutoSize = True
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.DULanguege.Name = "DULanguege" : Me.DULanguege.Location = New System.Drawing.Point(168, 10) : Me.DULanguege.Width = 150
        Me.TabPage1.Controls.Add(Me.DULanguege)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Calendar", .Location = New System.Drawing.Point(338, 13), .AutoSize = True})
        Me.DUCalendar.Name = "DUCalendar" : Me.DUCalendar.Location = New System.Drawing.Point(498, 10) : Me.DUCalendar.Width = 150
        Me.TabPage1.Controls.Add(Me.DUCalendar)
        Me.Label64.Name = "Label64" : Me.Label64.Text = "Type Report" : Me.Label64.Location = New System.Drawing.Point(668, 13) : Me.Label64.AutoSize = True
        Me.TabPage1.Controls.Add(Me.Label64)
        Me.CmbTypeReport.Name = "CmbTypeReport" : Me.CmbTypeReport.Location = New System.Drawing.Point(828, 10) : Me.CmbTypeReport.Width = 150
        Me.TabPage1.Controls.Add(Me.CmbTypeReport)
        Me.Label43.Name = "Label43" : Me.Label43.Text = "Name Data Base" : Me.Label43.Location = New System.Drawing.Point(8, 41) : Me.Label43.AutoSize = True
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.ListBoxNameDataBase.Name = "ListBoxNameDataBase" : Me.ListBoxNameDataBase.Location = New System.Drawing.Point(168, 38) : Me.ListBoxNameDataBase.Width = 150
        Me.TabPage1.Controls.Add(Me.ListBoxNameDataBase)
        Me.Label1.Name = "Label1" : Me.Label1.Text = "Backup Path" : Me.Label1.Location = New System.Drawing.Point(338, 41) : Me.Label1.AutoSize = True
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TxtBackupPath.Name = "TxtBackupPath" : Me.TxtBackupPath.Location = New System.Drawing.Point(498, 38) : Me.TxtBackupPath.Width = 150
        Me.TabPage1.Controls.Add(Me.TxtBackupPath)
        Me.BtnPath.Name = "BtnPath" : Me.BtnPath.Text = "..." : Me.BtnPath.Location = New System.Drawing.Point(668, 38) : Me.BtnPath.AutoSize = True
        Me.TabPage1.Controls.Add(Me.BtnPath)
        Me.Label39.Name = "Label39" : Me.Label39.Text = "Archive Path" : Me.Label39.Location = New System.Drawing.Point(8, 69) : Me.Label39.AutoSize = True
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TxtArchivePath.Name = "TxtArchivePath" : Me.TxtArchivePath.Location = New System.Drawing.Point(168, 66) : Me.TxtArchivePath.Width = 150
        Me.TabPage1.Controls.Add(Me.TxtArchivePath)
        Me.BtnArchive.Name = "BtnArchive" : Me.BtnArchive.Text = "..." : Me.BtnArchive.Location = New System.Drawing.Point(338, 66) : Me.BtnArchive.AutoSize = True
        Me.TabPage1.Controls.Add(Me.BtnArchive)
        Me.CkCreateBEP.Name = "CkCreateBEP" : Me.CkCreateBEP.Text = "Create BEP" : Me.CkCreateBEP.Location = New System.Drawing.Point(668, 66) : Me.CkCreateBEP.Width = 320
        Me.TabPage1.Controls.Add(Me.CkCreateBEP)
        Me.ChICons.Name = "ChICons" : Me.ChICons.Text = "ICons" : Me.ChICons.Location = New System.Drawing.Point(8, 94) : Me.ChICons.Width = 320
        Me.TabPage1.Controls.Add(Me.ChICons)
        Me.ChUserOld.Name = "ChUserOld" : Me.ChUserOld.Text = "User Old" : Me.ChUserOld.Location = New System.Drawing.Point(338, 94) : Me.ChUserOld.Width = 320
        Me.TabPage1.Controls.Add(Me.ChUserOld)
        Me.ChDetialDocForms.Name = "ChDetialDocForms" : Me.ChDetialDocForms.Text = "Detial Doc Forms" : Me.ChDetialDocForms.Location = New System.Drawing.Point(668, 94) : Me.ChDetialDocForms.Width = 320
        Me.TabPage1.Controls.Add(Me.ChDetialDocForms)
        Me.ChOptionPrintDoc.Name = "ChOptionPrintDoc" : Me.ChOptionPrintDoc.Text = "Option Print Doc" : Me.ChOptionPrintDoc.Location = New System.Drawing.Point(8, 122) : Me.ChOptionPrintDoc.Width = 320
        Me.TabPage1.Controls.Add(Me.ChOptionPrintDoc)
        Me.ChDataBarnches.Name = "ChDataBarnches" : Me.ChDataBarnches.Text = "Data Barnches" : Me.ChDataBarnches.Location = New System.Drawing.Point(338, 122) : Me.ChDataBarnches.Width = 320
        Me.TabPage1.Controls.Add(Me.ChDataBarnches)
        Me.CKPrintNameC.Name = "CKPrintNameC" : Me.CKPrintNameC.Text = "Print Name C" : Me.CKPrintNameC.Location = New System.Drawing.Point(668, 122) : Me.CKPrintNameC.Width = 320
        Me.TabPage1.Controls.Add(Me.CKPrintNameC)
        Me.ChkPrintInvoice.Name = "ChkPrintInvoice" : Me.ChkPrintInvoice.Text = "Select Print" : Me.ChkPrintInvoice.Location = New System.Drawing.Point(8, 150) : Me.ChkPrintInvoice.Width = 320
        Me.TabPage1.Controls.Add(Me.ChkPrintInvoice)
        Me.CBBarcode.Name = "CBBarcode" : Me.CBBarcode.Text = "Barcode" : Me.CBBarcode.Location = New System.Drawing.Point(338, 150) : Me.CBBarcode.Width = 320
        Me.TabPage1.Controls.Add(Me.CBBarcode)
        Me.ChExpress.Name = "ChExpress" : Me.ChExpress.Text = "Express" : Me.ChExpress.Location = New System.Drawing.Point(668, 150) : Me.ChExpress.Width = 320
        Me.TabPage1.Controls.Add(Me.ChExpress)
        Me.ChPrintInvoice.Name = "ChPrintInvoice" : Me.ChPrintInvoice.Text = "Print Invoice" : Me.ChPrintInvoice.Location = New System.Drawing.Point(8, 178) : Me.ChPrintInvoice.Width = 320
        Me.TabPage1.Controls.Add(Me.ChPrintInvoice)
        Me.Label9.Name = "Label9" : Me.Label9.Text = "Contact" : Me.Label9.Location = New System.Drawing.Point(338, 181) : Me.Label9.AutoSize = True : Me.Label9.Cursor = Cursors.Hand
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage3.Name = "TabPage3" : Me.TabPage3.Text = "Sales"
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabPage3.Controls.Add(New System.Windows.Forms.Label With {.Text = "Due Invoice", .Location = New System.Drawing.Point(8, 13), .AutoSize = True})
        Me.TxtDueInvoice.Name = "TxtDueInvoice" : Me.TxtDueInvoice.Location = New System.Drawing.Point(168, 10) : Me.TxtDueInvoice.Width = 150
        Me.TabPage3.Controls.Add(Me.TxtDueInvoice)
        Me.TabPage3.Controls.Add(New System.Windows.Forms.Label With {.Text = "Return Invoice", .Location = New System.Drawing.Point(338, 13), .AutoSize = True})
        Me.TxtReturnInvoice.Name = "TxtReturnInvoice" : Me.TxtReturnInvoice.Location = New System.Drawing.Point(498, 10) : Me.TxtReturnInvoice.Width = 150
        Me.TabPage3.Controls.Add(Me.TxtReturnInvoice)
        Me.TabPage3.Controls.Add(New System.Windows.Forms.Label With {.Text = "Day Change", .Location = New System.Drawing.Point(668, 13), .AutoSize = True})
        Me.TxtDayChange.Name = "TxtDayChange" : Me.TxtDayChange.Location = New System.Drawing.Point(828, 10) : Me.TxtDayChange.Width = 150
        Me.TabPage3.Controls.Add(Me.TxtDayChange)
        Me.Label6.Name = "Label6" : Me.Label6.Text = "Price" : Me.Label6.Location = New System.Drawing.Point(8, 41) : Me.Label6.AutoSize = True
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.CmbPrice.Name = "CmbPrice" : Me.CmbPrice.Location = New System.Drawing.Point(168, 38) : Me.CmbPrice.Width = 150
        Me.TabPage3.Controls.Add(Me.CmbPrice)
        Me.Label13.Name = "Label13" : Me.Label13.Text = "Type" : Me.Label13.Location = New System.Drawing.Point(338, 41) : Me.Label13.AutoSize = True
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.CmbType.Name = "CmbType" : Me.CmbType.Location = New System.Drawing.Point(498, 38) : Me.CmbType.Width = 150
        Me.TabPage3.Controls.Add(Me.CmbType)
        Me.Label11.Name = "Label11" : Me.Label11.Text = "Type Pay Cash" : Me.Label11.Location = New System.Drawing.Point(668, 41) : Me.Label11.AutoSize = True
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.CmbTypePayCash.Name = "CmbTypePayCash" : Me.CmbTypePayCash.Location = New System.Drawing.Point(828, 38) : Me.CmbTypePayCash.Width = 150
        Me.TabPage3.Controls.Add(Me.CmbTypePayCash)
        Me.Label19.Name = "Label19" : Me.Label19.Text = "Book Day" : Me.Label19.Location = New System.Drawing.Point(8, 69) : Me.Label19.AutoSize = True
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TxtBookDay.Name = "TxtBookDay" : Me.TxtBookDay.Location = New System.Drawing.Point(168, 66) : Me.TxtBookDay.Width = 150
        Me.TabPage3.Controls.Add(Me.TxtBookDay)
        Me.Label28.Name = "Label28" : Me.Label28.Text = "Close" : Me.Label28.Location = New System.Drawing.Point(338, 69) : Me.Label28.AutoSize = True
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TMClose.Name = "TMClose" : Me.TMClose.Location = New System.Drawing.Point(498, 66) : Me.TMClose.Width = 150
        Me.TabPage3.Controls.Add(Me.TMClose)
        Me.Label45.Name = "Label45" : Me.Label45.Text = "Day Post No" : Me.Label45.Location = New System.Drawing.Point(668, 69) : Me.Label45.AutoSize = True
        Me.TabPage3.Controls.Add(Me.Label45)
        Me.TxtDayPostNo.Name = "TxtDayPostNo" : Me.TxtDayPostNo.Location = New System.Drawing.Point(828, 66) : Me.TxtDayPostNo.Width = 150
        Me.TabPage3.Controls.Add(Me.TxtDayPostNo)
        Me.Label47.Name = "Label47" : Me.Label47.Text = "Pay Install No" : Me.Label47.Location = New System.Drawing.Point(8, 97) : Me.Label47.AutoSize = True
        Me.TabPage3.Controls.Add(Me.Label47)
        Me.TxtPayInstallNo.Name = "TxtPayInstallNo" : Me.TxtPayInstallNo.Location = New System.Drawing.Point(168, 94) : Me.TxtPayInstallNo.Width = 150
        Me.TabPage3.Controls.Add(Me.TxtPayInstallNo)
        Me.Label41.Name = "Label41" : Me.Label41.Text = "Sales Tax" : Me.Label41.Location = New System.Drawing.Point(338, 97) : Me.Label41.AutoSize = True
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TxtSalesTax.Name = "TxtSalesTax" : Me.TxtSalesTax.Location = New System.Drawing.Point(498, 94) : Me.TxtSalesTax.Width = 150
        Me.TabPage3.Controls.Add(Me.TxtSalesTax)
        Me.Label15.Name = "Label15" : Me.Label15.Text = "Price Dei" : Me.Label15.Location = New System.Drawing.Point(668, 97) : Me.Label15.AutoSize = True
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.CmbPriceDei.Name = "CmbPriceDei" : Me.CmbPriceDei.Location = New System.Drawing.Point(828, 94) : Me.CmbPriceDei.Width = 150
        Me.TabPage3.Controls.Add(Me.CmbPriceDei)
        Me.Label38.Name = "Label38" : Me.Label38.Text = "Qty Dei" : Me.Label38.Location = New System.Drawing.Point(8, 125) : Me.Label38.AutoSize = True
        Me.TabPage3.Controls.Add(Me.Label38)
        Me.CmbQtyDei.Name = "CmbQtyDei" : Me.CmbQtyDei.Location = New System.Drawing.Point(168, 122) : Me.CmbQtyDei.Width = 150
        Me.TabPage3.Controls.Add(Me.CmbQtyDei)
        Me.Label12.Name = "Label12" : Me.Label12.Text = "Type Approved Tax" : Me.Label12.Location = New System.Drawing.Point(338, 125) : Me.Label12.AutoSize = True
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.CmbTypeApprovedTax.Name = "CmbTypeApprovedTax" : Me.CmbTypeApprovedTax.Location = New System.Drawing.Point(498, 122) : Me.CmbTypeApprovedTax.Width = 150
        Me.TabPage3.Controls.Add(Me.CmbTypeApprovedTax)
        Me.ChkZacatApproved.Name = "ChkZacatApproved" : Me.ChkZacatApproved.Text = "Zacat Approved" : Me.ChkZacatApproved.Location = New System.Drawing.Point(668, 122) : Me.ChkZacatApproved.Width = 320
        Me.TabPage3.Controls.Add(Me.ChkZacatApproved)
        Me.ChShowFormCashier.Name = "ChShowFormCashier" : Me.ChShowFormCashier.Text = "Show Form Cashier" : Me.ChShowFormCashier.Location = New System.Drawing.Point(8, 150) : Me.ChShowFormCashier.Width = 320
        Me.TabPage3.Controls.Add(Me.ChShowFormCashier)
        Me.ChTableIn.Name = "ChTableIn" : Me.ChTableIn.Text = "Table In" : Me.ChTableIn.Location = New System.Drawing.Point(338, 150) : Me.ChTableIn.Width = 320
        Me.TabPage3.Controls.Add(Me.ChTableIn)
        Me.ChPaymentPos.Name = "ChPaymentPos" : Me.ChPaymentPos.Text = "Payment Pos" : Me.ChPaymentPos.Location = New System.Drawing.Point(668, 150) : Me.ChPaymentPos.Width = 320
        Me.TabPage3.Controls.Add(Me.ChPaymentPos)
        Me.ChCloseOrderPos.Name = "ChCloseOrderPos" : Me.ChCloseOrderPos.Text = "Close Order Pos" : Me.ChCloseOrderPos.Location = New System.Drawing.Point(8, 178) : Me.ChCloseOrderPos.Width = 320
        Me.TabPage3.Controls.Add(Me.ChCloseOrderPos)
        Me.ChDep.Name = "ChDep" : Me.ChDep.Text = "Dep" : Me.ChDep.Location = New System.Drawing.Point(338, 178) : Me.ChDep.Width = 320
        Me.TabPage3.Controls.Add(Me.ChDep)
        Me.ChCustomerMobile.Name = "ChCustomerMobile" : Me.ChCustomerMobile.Text = "Customer Mobile" : Me.ChCustomerMobile.Location = New System.Drawing.Point(668, 178) : Me.ChCustomerMobile.Width = 320
        Me.TabPage3.Controls.Add(Me.ChCustomerMobile)
        Me.ChAddCustomerCards.Name = "ChAddCustomerCards" : Me.ChAddCustomerCards.Text = "Add Customer Cards" : Me.ChAddCustomerCards.Location = New System.Drawing.Point(8, 206) : Me.ChAddCustomerCards.Width = 320
        Me.TabPage3.Controls.Add(Me.ChAddCustomerCards)
        Me.ChReturnInvoiceSMS.Name = "ChReturnInvoiceSMS" : Me.ChReturnInvoiceSMS.Text = "Return Invoice SMS" : Me.ChReturnInvoiceSMS.Location = New System.Drawing.Point(338, 206) : Me.ChReturnInvoiceSMS.Width = 320
        Me.TabPage3.Controls.Add(Me.ChReturnInvoiceSMS)
        Me.ChkDeleiveryPrice.Name = "ChkDeleiveryPrice" : Me.ChkDeleiveryPrice.Text = "Deleivery Price" : Me.ChkDeleiveryPrice.Location = New System.Drawing.Point(668, 206) : Me.ChkDeleiveryPrice.Width = 320
        Me.TabPage3.Controls.Add(Me.ChkDeleiveryPrice)
        Me.ChNotShowBalanceCustomer.Name = "ChNotShowBalanceCustomer" : Me.ChNotShowBalanceCustomer.Text = "Not Show Balance Customer" : Me.ChNotShowBalanceCustomer.Location = New System.Drawing.Point(8, 234) : Me.ChNotShowBalanceCustomer.Width = 320
        Me.TabPage3.Controls.Add(Me.ChNotShowBalanceCustomer)
        Me.ChDefinCustomerNo.Name = "ChDefinCustomerNo" : Me.ChDefinCustomerNo.Text = "Defin Customer No" : Me.ChDefinCustomerNo.Location = New System.Drawing.Point(338, 234) : Me.ChDefinCustomerNo.Width = 320
        Me.TabPage3.Controls.Add(Me.ChDefinCustomerNo)
        Me.ChRoundSales.Name = "ChRoundSales" : Me.ChRoundSales.Text = "Round Sales" : Me.ChRoundSales.Location = New System.Drawing.Point(668, 234) : Me.ChRoundSales.Width = 320
        Me.TabPage3.Controls.Add(Me.ChRoundSales)
        Me.ChKPriceTax.Name = "ChKPriceTax" : Me.ChKPriceTax.Text = "Price Tax" : Me.ChKPriceTax.Location = New System.Drawing.Point(8, 262) : Me.ChKPriceTax.Width = 320
        Me.TabPage3.Controls.Add(Me.ChKPriceTax)
        Me.ChkTaxBounsSales.Name = "ChkTaxBounsSales" : Me.ChkTaxBounsSales.Text = "Tax Bouns Sales" : Me.ChkTaxBounsSales.Location = New System.Drawing.Point(338, 262) : Me.ChkTaxBounsSales.Width = 320
        Me.TabPage3.Controls.Add(Me.ChkTaxBounsSales)
        Me.ChkTaxBounsPurchase.Name = "ChkTaxBounsPurchase" : Me.ChkTaxBounsPurchase.Text = "Tax Bouns Purchase" : Me.ChkTaxBounsPurchase.Location = New System.Drawing.Point(668, 262) : Me.ChkTaxBounsPurchase.Width = 320
        Me.TabPage3.Controls.Add(Me.ChkTaxBounsPurchase)
        Me.TabPage5.Name = "TabPage5" : Me.TabPage5.Text = "Items"
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.Label14.Name = "Label14" : Me.Label14.Text = "Price Transfer" : Me.Label14.Location = New System.Drawing.Point(8, 13) : Me.Label14.AutoSize = True
        Me.TabPage5.Controls.Add(Me.Label14)
        Me.CmbPriceTransfer.Name = "CmbPriceTransfer" : Me.CmbPriceTransfer.Location = New System.Drawing.Point(168, 10) : Me.CmbPriceTransfer.Width = 150
        Me.TabPage5.Controls.Add(Me.CmbPriceTransfer)
        Me.ChSerialGroup.Name = "ChSerialGroup" : Me.ChSerialGroup.Text = "Serial Group" : Me.ChSerialGroup.Location = New System.Drawing.Point(338, 10) : Me.ChSerialGroup.Width = 320
        Me.TabPage5.Controls.Add(Me.ChSerialGroup)
        Me.ChSerialItems.Name = "ChSerialItems" : Me.ChSerialItems.Text = "Serial Items" : Me.ChSerialItems.Location = New System.Drawing.Point(668, 10) : Me.ChSerialItems.Width = 320
        Me.TabPage5.Controls.Add(Me.ChSerialItems)
        Me.ChAddUnit.Name = "ChAddUnit" : Me.ChAddUnit.Text = "Add Unit" : Me.ChAddUnit.Location = New System.Drawing.Point(8, 38) : Me.ChAddUnit.Width = 320
        Me.TabPage5.Controls.Add(Me.ChAddUnit)
        Me.ChEditUnit.Name = "ChEditUnit" : Me.ChEditUnit.Text = "Edit Unit" : Me.ChEditUnit.Location = New System.Drawing.Point(338, 38) : Me.ChEditUnit.Width = 320
        Me.TabPage5.Controls.Add(Me.ChEditUnit)
        Me.ChUpdatePrice.Name = "ChUpdatePrice" : Me.ChUpdatePrice.Text = "Update Price" : Me.ChUpdatePrice.Location = New System.Drawing.Point(668, 38) : Me.ChUpdatePrice.Width = 320
        Me.TabPage5.Controls.Add(Me.ChUpdatePrice)
        Me.ChItemsPointQty.Name = "ChItemsPointQty" : Me.ChItemsPointQty.Text = "Items Point Qty" : Me.ChItemsPointQty.Location = New System.Drawing.Point(8, 66) : Me.ChItemsPointQty.Width = 320
        Me.TabPage5.Controls.Add(Me.ChItemsPointQty)
        Me.ChBarcodStock.Name = "ChBarcodStock" : Me.ChBarcodStock.Text = "Barcod Stock" : Me.ChBarcodStock.Location = New System.Drawing.Point(338, 66) : Me.ChBarcodStock.Width = 320
        Me.TabPage5.Controls.Add(Me.ChBarcodStock)
        Me.ChAddWare.Name = "ChAddWare" : Me.ChAddWare.Text = "Add Ware" : Me.ChAddWare.Location = New System.Drawing.Point(668, 66) : Me.ChAddWare.Width = 320
        Me.TabPage5.Controls.Add(Me.ChAddWare)
        Me.TabPage7.Name = "TabPage7" : Me.TabPage7.Text = "Batches and expiry"
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.Label35.Name = "Label35" : Me.Label35.Text = "Expir Date" : Me.Label35.Location = New System.Drawing.Point(8, 13) : Me.Label35.AutoSize = True
        Me.TabPage7.Controls.Add(Me.Label35)
        Me.TxtExpirDate.Name = "TxtExpirDate" : Me.TxtExpirDate.Location = New System.Drawing.Point(168, 10) : Me.TxtExpirDate.Width = 150
        Me.TabPage7.Controls.Add(Me.TxtExpirDate)
        Me.ChExpiredItem.Name = "ChExpiredItem" : Me.ChExpiredItem.Text = "Expired Item" : Me.ChExpiredItem.Location = New System.Drawing.Point(338, 10) : Me.ChExpiredItem.Width = 320
        Me.TabPage7.Controls.Add(Me.ChExpiredItem)
        Me.ChBatchNo.Name = "ChBatchNo" : Me.ChBatchNo.Text = "Batch No" : Me.ChBatchNo.Location = New System.Drawing.Point(668, 10) : Me.ChBatchNo.Width = 320
        Me.TabPage7.Controls.Add(Me.ChBatchNo)
        Me.ChSerialBatchNo.Name = "ChSerialBatchNo" : Me.ChSerialBatchNo.Text = "Serial Batch No" : Me.ChSerialBatchNo.Location = New System.Drawing.Point(8, 38) : Me.ChSerialBatchNo.Width = 320
        Me.TabPage7.Controls.Add(Me.ChSerialBatchNo)
        Me.ChkShowBatchName.Name = "ChkShowBatchName" : Me.ChkShowBatchName.Text = "Show Batch Name" : Me.ChkShowBatchName.Location = New System.Drawing.Point(338, 38) : Me.ChkShowBatchName.Width = 320
        Me.TabPage7.Controls.Add(Me.ChkShowBatchName)
        Me.TabPage2.Name = "TabPage2" : Me.TabPage2.Text = "Posting"
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.ChkPost.Name = "ChkPost" : Me.ChkPost.Text = "Post" : Me.ChkPost.Location = New System.Drawing.Point(8, 10) : Me.ChkPost.Width = 320
        Me.TabPage2.Controls.Add(Me.ChkPost)
        Me.ChGaidOnly.Name = "ChGaidOnly" : Me.ChGaidOnly.Text = "Gaid Only" : Me.ChGaidOnly.Location = New System.Drawing.Point(338, 10) : Me.ChGaidOnly.Width = 320
        Me.TabPage2.Controls.Add(Me.ChGaidOnly)
        Me.ChRepetDis.Name = "ChRepetDis" : Me.ChRepetDis.Text = "Repet Dis" : Me.ChRepetDis.Location = New System.Drawing.Point(668, 10) : Me.ChRepetDis.Width = 320
        Me.TabPage2.Controls.Add(Me.ChRepetDis)
        Me.ChkNotesGaid.Name = "ChkNotesGaid" : Me.ChkNotesGaid.Text = "Notes Gaid" : Me.ChkNotesGaid.Location = New System.Drawing.Point(8, 38) : Me.ChkNotesGaid.Width = 320
        Me.TabPage2.Controls.Add(Me.ChkNotesGaid)
        Me.ChGaidSerialNo.Name = "ChGaidSerialNo" : Me.ChGaidSerialNo.Text = "Gaid Serial No" : Me.ChGaidSerialNo.Location = New System.Drawing.Point(338, 38) : Me.ChGaidSerialNo.Width = 320
        Me.TabPage2.Controls.Add(Me.ChGaidSerialNo)
        Me.ChCostCenter.Name = "ChCostCenter" : Me.ChCostCenter.Text = "Cost Center" : Me.ChCostCenter.Location = New System.Drawing.Point(668, 38) : Me.ChCostCenter.Width = 320
        Me.TabPage2.Controls.Add(Me.ChCostCenter)
        Me.ChPostVouchares.Name = "ChPostVouchares" : Me.ChPostVouchares.Text = "Post Vouchares" : Me.ChPostVouchares.Location = New System.Drawing.Point(8, 66) : Me.ChPostVouchares.Width = 320
        Me.TabPage2.Controls.Add(Me.ChPostVouchares)
        Me.DGVPOST.Location = New System.Drawing.Point(4, 94) : Me.DGVPOST.Size = New System.Drawing.Size(990, 406)
        Me.DGVPOST.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.TabPage2.Controls.Add(Me.DGVPOST)
        Me.TabPage6.Name = "TabPage6" : Me.TabPage6.Text = "Personnel"
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.Label48.Name = "Label48" : Me.Label48.Text = "Day" : Me.Label48.Location = New System.Drawing.Point(8, 13) : Me.Label48.AutoSize = True
        Me.TabPage6.Controls.Add(Me.Label48)
        Me.DUDay.Name = "DUDay" : Me.DUDay.Location = New System.Drawing.Point(168, 10) : Me.DUDay.Width = 150
        Me.TabPage6.Controls.Add(Me.DUDay)
        Me.Label52.Name = "Label52" : Me.Label52.Text = "Over Time" : Me.Label52.Location = New System.Drawing.Point(338, 13) : Me.Label52.AutoSize = True
        Me.TabPage6.Controls.Add(Me.Label52)
        Me.CmbOverTime.Name = "CmbOverTime" : Me.CmbOverTime.Location = New System.Drawing.Point(498, 10) : Me.CmbOverTime.Width = 150
        Me.TabPage6.Controls.Add(Me.CmbOverTime)
        Me.Label51.Name = "Label51" : Me.Label51.Text = "Absent Time" : Me.Label51.Location = New System.Drawing.Point(668, 13) : Me.Label51.AutoSize = True
        Me.TabPage6.Controls.Add(Me.Label51)
        Me.CmbAbsentTime.Name = "CmbAbsentTime" : Me.CmbAbsentTime.Location = New System.Drawing.Point(828, 10) : Me.CmbAbsentTime.Width = 150
        Me.TabPage6.Controls.Add(Me.CmbAbsentTime)
        Me.TabPage6.Controls.Add(New System.Windows.Forms.Label With {.Text = "Settlemant", .Location = New System.Drawing.Point(8, 41), .AutoSize = True})
        Me.CmbSettlemant.Name = "CmbSettlemant" : Me.CmbSettlemant.Location = New System.Drawing.Point(168, 38) : Me.CmbSettlemant.Width = 150
        Me.TabPage6.Controls.Add(Me.CmbSettlemant)
        Me.Label56.Name = "Label56" : Me.Label56.Text = "Op One" : Me.Label56.Location = New System.Drawing.Point(338, 41) : Me.Label56.AutoSize = True
        Me.TabPage6.Controls.Add(Me.Label56)
        Me.TxtOpOne.Name = "TxtOpOne" : Me.TxtOpOne.Location = New System.Drawing.Point(498, 38) : Me.TxtOpOne.Width = 150
        Me.TabPage6.Controls.Add(Me.TxtOpOne)
        Me.TabPage6.Controls.Add(New System.Windows.Forms.Label With {.Text = "Clo One", .Location = New System.Drawing.Point(668, 41), .AutoSize = True})
        Me.TxtCloOne.Name = "TxtCloOne" : Me.TxtCloOne.Location = New System.Drawing.Point(828, 38) : Me.TxtCloOne.Width = 150
        Me.TabPage6.Controls.Add(Me.TxtCloOne)
        Me.Label55.Name = "Label55" : Me.Label55.Text = "Op Two" : Me.Label55.Location = New System.Drawing.Point(8, 69) : Me.Label55.AutoSize = True
        Me.TabPage6.Controls.Add(Me.Label55)
        Me.TxtOpTwo.Name = "TxtOpTwo" : Me.TxtOpTwo.Location = New System.Drawing.Point(168, 66) : Me.TxtOpTwo.Width = 150
        Me.TabPage6.Controls.Add(Me.TxtOpTwo)
        Me.Label54.Name = "Label54" : Me.Label54.Text = "Clo Two" : Me.Label54.Location = New System.Drawing.Point(338, 69) : Me.Label54.AutoSize = True
        Me.TabPage6.Controls.Add(Me.Label54)
        Me.TxtCloTwo.Name = "TxtCloTwo" : Me.TxtCloTwo.Location = New System.Drawing.Point(498, 66) : Me.TxtCloTwo.Width = 150
        Me.TabPage6.Controls.Add(Me.TxtCloTwo)
        Me.TxtID.Name = "TxtID" : Me.TxtID.Location = New System.Drawing.Point(828, 66) : Me.TxtID.Width = 150
        Me.TabPage6.Controls.Add(Me.TxtID)
        Me.Label49.Name = "Label49" : Me.Label49.Text = "Leave days" : Me.Label49.Location = New System.Drawing.Point(8, 97) : Me.Label49.AutoSize = True
        Me.TabPage6.Controls.Add(Me.Label49)
        Me.ListBoxLeave.Name = "ListBoxLeave" : Me.ListBoxLeave.Location = New System.Drawing.Point(168, 94) : Me.ListBoxLeave.Size = New System.Drawing.Size(200, 130) : Me.ListBoxLeave.CheckOnClick = True
        Me.TabPage6.Controls.Add(Me.ListBoxLeave)
        Me.Label10.Name = "Label10" : Me.Label10.Text = "" : Me.Label10.AutoSize = True : Me.Label10.Visible = False
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.Label5.Name = "Label5" : Me.Label5.Text = "" : Me.Label5.AutoSize = True : Me.Label5.Visible = False
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.Label27.Name = "Label27" : Me.Label27.Text = "" : Me.Label27.AutoSize = True : Me.Label27.Visible = False
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.Label29.Name = "Label29" : Me.Label29.Text = "" : Me.Label29.AutoSize = True : Me.Label29.Visible = False
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.Label30.Name = "Label30" : Me.Label30.Text = "" : Me.Label30.AutoSize = True : Me.Label30.Visible = False
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.Label32.Name = "Label32" : Me.Label32.Text = "" : Me.Label32.AutoSize = True : Me.Label32.Visible = False
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.Label31.Name = "Label31" : Me.Label31.Text = "" : Me.Label31.AutoSize = True : Me.Label31.Visible = False
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.Label34.Name = "Label34" : Me.Label34.Text = "" : Me.Label34.AutoSize = True : Me.Label34.Visible = False
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.Label33.Name = "Label33" : Me.Label33.Text = "" : Me.Label33.AutoSize = True : Me.Label33.Visible = False
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.Label36.Name = "Label36" : Me.Label36.Text = "" : Me.Label36.AutoSize = True : Me.Label36.Visible = False
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.Label37.Name = "Label37" : Me.Label37.Text = "" : Me.Label37.AutoSize = True : Me.Label37.Visible = False
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.Label40.Name = "Label40" : Me.Label40.Text = "" : Me.Label40.AutoSize = True : Me.Label40.Visible = False
        Me.TabPage1.Controls.Add(Me.Label40)
        Me.Label44.Name = "Label44" : Me.Label44.Text = "" : Me.Label44.AutoSize = True : Me.Label44.Visible = False
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.Label46.Name = "Label46" : Me.Label46.Text = "" : Me.Label46.AutoSize = True : Me.Label46.Visible = False
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.Label57.Name = "Label57" : Me.Label57.Text = "" : Me.Label57.AutoSize = True : Me.Label57.Visible = False
        Me.TabPage1.Controls.Add(Me.Label57)
        Me.Label58.Name = "Label58" : Me.Label58.Text = "" : Me.Label58.AutoSize = True : Me.Label58.Visible = False
        Me.TabPage1.Controls.Add(Me.Label58)
        Me.Label59.Name = "Label59" : Me.Label59.Text = "" : Me.Label59.AutoSize = True : Me.Label59.Visible = False
        Me.TabPage1.Controls.Add(Me.Label59)
        Me.Label60.Name = "Label60" : Me.Label60.Text = "" : Me.Label60.AutoSize = True : Me.Label60.Visible = False
        Me.TabPage1.Controls.Add(Me.Label60)
        Me.Label61.Name = "Label61" : Me.Label61.Text = "" : Me.Label61.AutoSize = True : Me.Label61.Visible = False
        Me.TabPage1.Controls.Add(Me.Label61)
        Me.Label62.Name = "Label62" : Me.Label62.Text = "" : Me.Label62.AutoSize = True : Me.Label62.Visible = False
        Me.TabPage1.Controls.Add(Me.Label62)
        Me.Label50.Name = "Label50" : Me.Label50.Text = "" : Me.Label50.AutoSize = True : Me.Label50.Visible = False
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.Label3.Name = "Label3" : Me.Label3.Text = "" : Me.Label3.AutoSize = True : Me.Label3.Visible = False
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.Label4.Name = "Label4" : Me.Label4.Text = "" : Me.Label4.AutoSize = True : Me.Label4.Visible = False
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.Label7.Name = "Label7" : Me.Label7.Text = "" : Me.Label7.AutoSize = True : Me.Label7.Visible = False
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.Label8.Name = "Label8" : Me.Label8.Text = "" : Me.Label8.AutoSize = True : Me.Label8.Visible = False
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(PnlButtons)
        ' Laid out now, so the pages have their width when Load mirrors them for English.
        Me.ResumeLayout(True)
    End Sub
End Class
