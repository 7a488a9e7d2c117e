<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPaymentInvoiceBooking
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPaymentInvoiceBooking))
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtAmoutBank = New System.Windows.Forms.TextBox()
        Me.TxtAmountCash = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtRemain = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtNet = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TxtCommAmount = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnVis = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtCashNotes = New System.Windows.Forms.TextBox()
        Me.TxtVisaNote = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.BtnFu = New System.Windows.Forms.Button()
        Me.BtnUndo = New System.Windows.Forms.Button()
        Me.BtnOk = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ListFund = New System.Windows.Forms.ListBox()
        Me.ListTypeCard = New System.Windows.Forms.ListBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TxtPerCommTax = New System.Windows.Forms.TextBox()
        Me.TxtCommTax = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.BackColor = System.Drawing.Color.Khaki
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Name = "Label27"
        Me.Label27.Tag = ""
        '
        'TxtAmoutBank
        '
        resources.ApplyResources(Me.TxtAmoutBank, "TxtAmoutBank")
        Me.TxtAmoutBank.BackColor = System.Drawing.Color.White
        Me.TxtAmoutBank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAmoutBank.ForeColor = System.Drawing.Color.Maroon
        Me.TxtAmoutBank.Name = "TxtAmoutBank"
        '
        'TxtAmountCash
        '
        resources.ApplyResources(Me.TxtAmountCash, "TxtAmountCash")
        Me.TxtAmountCash.BackColor = System.Drawing.Color.White
        Me.TxtAmountCash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAmountCash.ForeColor = System.Drawing.Color.Maroon
        Me.TxtAmountCash.Name = "TxtAmountCash"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.ForeColor = System.Drawing.Color.Maroon
        Me.Label23.Name = "Label23"
        Me.Label23.Tag = ""
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.ForeColor = System.Drawing.Color.Maroon
        Me.Label22.Name = "Label22"
        Me.Label22.Tag = ""
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.BackColor = System.Drawing.Color.Khaki
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Name = "Label17"
        Me.Label17.Tag = ""
        '
        'TxtRemain
        '
        resources.ApplyResources(Me.TxtRemain, "TxtRemain")
        Me.TxtRemain.BackColor = System.Drawing.Color.White
        Me.TxtRemain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtRemain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtRemain.Name = "TxtRemain"
        Me.TxtRemain.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Name = "Label4"
        Me.Label4.Tag = ""
        '
        'TxtNet
        '
        resources.ApplyResources(Me.TxtNet, "TxtNet")
        Me.TxtNet.BackColor = System.Drawing.Color.White
        Me.TxtNet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNet.ForeColor = System.Drawing.Color.Navy
        Me.TxtNet.Name = "TxtNet"
        Me.TxtNet.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Name = "Label2"
        Me.Label2.Tag = ""
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Name = "Panel5"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Name = "Panel2"
        '
        'TxtCommAmount
        '
        resources.ApplyResources(Me.TxtCommAmount, "TxtCommAmount")
        Me.TxtCommAmount.BackColor = System.Drawing.Color.White
        Me.TxtCommAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCommAmount.ForeColor = System.Drawing.Color.Navy
        Me.TxtCommAmount.Name = "TxtCommAmount"
        Me.TxtCommAmount.ReadOnly = True
        '
        'Panel6
        '
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Name = "Panel6"
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'BtnVis
        '
        resources.ApplyResources(Me.BtnVis, "BtnVis")
        Me.BtnVis.BackColor = System.Drawing.Color.Khaki
        Me.BtnVis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnVis.ForeColor = System.Drawing.Color.Black
        Me.BtnVis.Image = My.Resources.Resources.payment_card_icon
        Me.BtnVis.Name = "BtnVis"
        Me.ToolTip1.SetToolTip(Me.BtnVis, resources.GetString("BtnVis.ToolTip"))
        Me.BtnVis.UseVisualStyleBackColor = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Khaki
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Name = "Label7"
        Me.Label7.Tag = ""
        '
        'TxtCashNotes
        '
        resources.ApplyResources(Me.TxtCashNotes, "TxtCashNotes")
        Me.TxtCashNotes.BackColor = System.Drawing.Color.White
        Me.TxtCashNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCashNotes.ForeColor = System.Drawing.Color.Green
        Me.TxtCashNotes.Name = "TxtCashNotes"
        '
        'TxtVisaNote
        '
        resources.ApplyResources(Me.TxtVisaNote, "TxtVisaNote")
        Me.TxtVisaNote.BackColor = System.Drawing.Color.White
        Me.TxtVisaNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtVisaNote.ForeColor = System.Drawing.Color.Green
        Me.TxtVisaNote.Name = "TxtVisaNote"
        '
        'Panel7
        '
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Name = "Panel7"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Khaki
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Name = "Label11"
        Me.Label11.Tag = ""
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.Color.Khaki
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Name = "Label14"
        Me.Label14.Tag = ""
        '
        'BtnFu
        '
        resources.ApplyResources(Me.BtnFu, "BtnFu")
        Me.BtnFu.BackColor = System.Drawing.Color.Khaki
        Me.BtnFu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnFu.ForeColor = System.Drawing.Color.Black
        Me.BtnFu.Image = My.Resources.Resources.cash_icon
        Me.BtnFu.Name = "BtnFu"
        Me.BtnFu.UseVisualStyleBackColor = False
        '
        'BtnUndo
        '
        resources.ApplyResources(Me.BtnUndo, "BtnUndo")
        Me.BtnUndo.BackColor = System.Drawing.Color.Wheat
        Me.BtnUndo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnUndo.ForeColor = System.Drawing.Color.Black
        Me.BtnUndo.Image = My.Resources.Resources.Exit_32x32
        Me.BtnUndo.Name = "BtnUndo"
        Me.BtnUndo.UseVisualStyleBackColor = False
        '
        'BtnOk
        '
        resources.ApplyResources(Me.BtnOk, "BtnOk")
        Me.BtnOk.BackColor = System.Drawing.Color.Wheat
        Me.BtnOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnOk.ForeColor = System.Drawing.Color.Black
        Me.BtnOk.Image = My.Resources.Resources.save_32x32
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Name = "Panel1"
        '
        'ListFund
        '
        resources.ApplyResources(Me.ListFund, "ListFund")
        Me.ListFund.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListFund.ForeColor = System.Drawing.Color.Navy
        Me.ListFund.FormattingEnabled = True
        Me.ListFund.Name = "ListFund"
        '
        'ListTypeCard
        '
        resources.ApplyResources(Me.ListTypeCard, "ListTypeCard")
        Me.ListTypeCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListTypeCard.ForeColor = System.Drawing.Color.Maroon
        Me.ListTypeCard.FormattingEnabled = True
        Me.ListTypeCard.Name = "ListTypeCard"
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Name = "Panel3"
        '
        'TxtPerCommTax
        '
        resources.ApplyResources(Me.TxtPerCommTax, "TxtPerCommTax")
        Me.TxtPerCommTax.BackColor = System.Drawing.Color.White
        Me.TxtPerCommTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtPerCommTax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPerCommTax.Name = "TxtPerCommTax"
        Me.TxtPerCommTax.ReadOnly = True
        '
        'TxtCommTax
        '
        resources.ApplyResources(Me.TxtCommTax, "TxtCommTax")
        Me.TxtCommTax.BackColor = System.Drawing.Color.White
        Me.TxtCommTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtCommTax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtCommTax.Name = "TxtCommTax"
        Me.TxtCommTax.ReadOnly = True
        '
        'FrmPaymentInvoiceBooking
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.TxtPerCommTax)
        Me.Controls.Add(Me.TxtCommTax)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.ListFund)
        Me.Controls.Add(Me.ListTypeCard)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.BtnVis)
        Me.Controls.Add(Me.BtnFu)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.TxtVisaNote)
        Me.Controls.Add(Me.TxtCashNotes)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.BtnUndo)
        Me.Controls.Add(Me.BtnOk)
        Me.Controls.Add(Me.TxtRemain)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtNet)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TxtAmoutBank)
        Me.Controls.Add(Me.TxtAmountCash)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TxtCommAmount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPaymentInvoiceBooking"
        Me.ShowInTaskbar = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TxtAmoutBank As System.Windows.Forms.TextBox
    Friend WithEvents TxtAmountCash As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TxtRemain As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtNet As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnOk As System.Windows.Forms.Button
    Friend WithEvents BtnUndo As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtCommAmount As System.Windows.Forms.TextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtCashNotes As System.Windows.Forms.TextBox
    Friend WithEvents TxtVisaNote As System.Windows.Forms.TextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BtnVis As System.Windows.Forms.Button
    Friend WithEvents BtnFu As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListFund As System.Windows.Forms.ListBox
    Friend WithEvents ListTypeCard As System.Windows.Forms.ListBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TxtPerCommTax As System.Windows.Forms.TextBox
    Friend WithEvents TxtCommTax As System.Windows.Forms.TextBox
End Class
