<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLeaveYear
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLeaveYear))
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
		Me.TxtNoL = New System.Windows.Forms.TextBox()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.DTEndDate = New System.Windows.Forms.DateTimePicker()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.DtStartDate = New System.Windows.Forms.DateTimePicker()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.TxtJobDiscription = New System.Windows.Forms.TextBox()
		Me.TxtNameComp = New System.Windows.Forms.TextBox()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.DataGridView1 = New System.Windows.Forms.DataGridView()
		Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.LeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.NoOfDays = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.StartDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.EndDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.BtnPrint = New System.Windows.Forms.Button()
		Me.BtnUndo = New System.Windows.Forms.Button()
		Me.BtnExit = New System.Windows.Forms.Button()
		Me.BtnDelete = New System.Windows.Forms.Button()
		Me.BtnEdit = New System.Windows.Forms.Button()
		Me.BtnSave = New System.Windows.Forms.Button()
		Me.BtnNew = New System.Windows.Forms.Button()
		Me.TxtID = New System.Windows.Forms.TextBox()
		Me.Panel2 = New System.Windows.Forms.Panel()
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'OpenFileDialog1
		'
		resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
		'
		'TxtNoL
		'
		resources.ApplyResources(Me.TxtNoL, "TxtNoL")
		Me.TxtNoL.BackColor = System.Drawing.Color.White
		Me.TxtNoL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TxtNoL.Name = "TxtNoL"
		Me.TxtNoL.ReadOnly = True
		'
		'Label5
		'
		resources.ApplyResources(Me.Label5, "Label5")
		Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label5.ForeColor = System.Drawing.Color.Black
		Me.Label5.Name = "Label5"
		'
		'DTEndDate
		'
		resources.ApplyResources(Me.DTEndDate, "DTEndDate")
		Me.DTEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DTEndDate.Name = "DTEndDate"
		'
		'Label2
		'
		resources.ApplyResources(Me.Label2, "Label2")
		Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label2.Name = "Label2"
		'
		'Label3
		'
		resources.ApplyResources(Me.Label3, "Label3")
		Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label3.Name = "Label3"
		'
		'DtStartDate
		'
		resources.ApplyResources(Me.DtStartDate, "DtStartDate")
		Me.DtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
		Me.DtStartDate.Name = "DtStartDate"
		'
		'Label1
		'
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label1.Name = "Label1"
		'
		'TxtJobDiscription
		'
		resources.ApplyResources(Me.TxtJobDiscription, "TxtJobDiscription")
		Me.TxtJobDiscription.BackColor = System.Drawing.Color.White
		Me.TxtJobDiscription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TxtJobDiscription.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TxtJobDiscription.Name = "TxtJobDiscription"
		'
		'TxtNameComp
		'
		resources.ApplyResources(Me.TxtNameComp, "TxtNameComp")
		Me.TxtNameComp.BackColor = System.Drawing.Color.White
		Me.TxtNameComp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TxtNameComp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.TxtNameComp.Name = "TxtNameComp"
		'
		'Label17
		'
		resources.ApplyResources(Me.Label17, "Label17")
		Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label17.Name = "Label17"
		'
		'DataGridView1
		'
		resources.ApplyResources(Me.DataGridView1, "DataGridView1")
		Me.DataGridView1.AllowUserToAddRows = False
		DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightCyan
		Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
		Me.DataGridView1.BackgroundColor = System.Drawing.Color.WhiteSmoke
		Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
		DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
		DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
		Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.LeName, Me.NoOfDays, Me.StartDate, Me.EndDate})
		Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle3.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
		DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
		Me.DataGridView1.EnableHeadersVisualStyles = False
		Me.DataGridView1.GridColor = System.Drawing.Color.Gray
		Me.DataGridView1.Name = "DataGridView1"
		Me.DataGridView1.ReadOnly = True
		Me.DataGridView1.RowHeadersVisible = False
		Me.DataGridView1.RowTemplate.Height = 30
		Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		'
		'ID
		'
		Me.ID.DataPropertyName = "ID"
		resources.ApplyResources(Me.ID, "ID")
		Me.ID.Name = "ID"
		Me.ID.ReadOnly = True
		'
		'LeName
		'
		Me.LeName.DataPropertyName = "LeName"
		resources.ApplyResources(Me.LeName, "LeName")
		Me.LeName.Name = "LeName"
		Me.LeName.ReadOnly = True
		Me.LeName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.LeName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'NoOfDays
		'
		Me.NoOfDays.DataPropertyName = "NoOfDays"
		DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		DataGridViewCellStyle4.NullValue = Nothing
		Me.NoOfDays.DefaultCellStyle = DataGridViewCellStyle4
		resources.ApplyResources(Me.NoOfDays, "NoOfDays")
		Me.NoOfDays.Name = "NoOfDays"
		Me.NoOfDays.ReadOnly = True
		Me.NoOfDays.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'StartDate
		'
		Me.StartDate.DataPropertyName = "StartDate"
		resources.ApplyResources(Me.StartDate, "StartDate")
		Me.StartDate.Name = "StartDate"
		Me.StartDate.ReadOnly = True
		Me.StartDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		'
		'EndDate
		'
		Me.EndDate.DataPropertyName = "EndDate"
		resources.ApplyResources(Me.EndDate, "EndDate")
		Me.EndDate.Name = "EndDate"
		Me.EndDate.ReadOnly = True
		Me.EndDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
		'BtnUndo
		'
		resources.ApplyResources(Me.BtnUndo, "BtnUndo")
		Me.BtnUndo.BackColor = System.Drawing.Color.Transparent
		Me.BtnUndo.ForeColor = System.Drawing.Color.Black
		Me.BtnUndo.Image = My.Resources.Resources.undo_32x32
		Me.BtnUndo.Name = "BtnUndo"
		Me.BtnUndo.UseVisualStyleBackColor = False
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
		'BtnDelete
		'
		resources.ApplyResources(Me.BtnDelete, "BtnDelete")
		Me.BtnDelete.BackColor = System.Drawing.Color.Transparent
		Me.BtnDelete.ForeColor = System.Drawing.Color.Black
		Me.BtnDelete.Image = My.Resources.Resources.delete_32x32
		Me.BtnDelete.Name = "BtnDelete"
		Me.BtnDelete.UseVisualStyleBackColor = False
		'
		'BtnEdit
		'
		resources.ApplyResources(Me.BtnEdit, "BtnEdit")
		Me.BtnEdit.BackColor = System.Drawing.Color.Transparent
		Me.BtnEdit.ForeColor = System.Drawing.Color.Black
		Me.BtnEdit.Image = My.Resources.Resources.edit_32x32
		Me.BtnEdit.Name = "BtnEdit"
		Me.BtnEdit.UseVisualStyleBackColor = False
		'
		'BtnSave
		'
		resources.ApplyResources(Me.BtnSave, "BtnSave")
		Me.BtnSave.BackColor = System.Drawing.Color.Transparent
		Me.BtnSave.ForeColor = System.Drawing.Color.Black
		Me.BtnSave.Image = My.Resources.Resources.save_32x32
		Me.BtnSave.Name = "BtnSave"
		Me.BtnSave.UseVisualStyleBackColor = False
		'
		'BtnNew
		'
		resources.ApplyResources(Me.BtnNew, "BtnNew")
		Me.BtnNew.BackColor = System.Drawing.Color.Transparent
		Me.BtnNew.ForeColor = System.Drawing.Color.Black
		Me.BtnNew.Image = My.Resources.Resources.add_32x32
		Me.BtnNew.Name = "BtnNew"
		Me.BtnNew.UseVisualStyleBackColor = False
		'
		'TxtID
		'
		resources.ApplyResources(Me.TxtID, "TxtID")
		Me.TxtID.BackColor = System.Drawing.Color.White
		Me.TxtID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TxtID.Name = "TxtID"
		Me.TxtID.ReadOnly = True
		'
		'Panel2
		'
		resources.ApplyResources(Me.Panel2, "Panel2")
		Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel2.Name = "Panel2"
		'
		'FrmLeaveYear
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.Controls.Add(Me.TxtNoL)
		Me.Controls.Add(Me.DTEndDate)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.DtStartDate)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.DataGridView1)
		Me.Controls.Add(Me.BtnNew)
		Me.Controls.Add(Me.BtnPrint)
		Me.Controls.Add(Me.BtnUndo)
		Me.Controls.Add(Me.BtnExit)
		Me.Controls.Add(Me.TxtJobDiscription)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.TxtNameComp)
		Me.Controls.Add(Me.BtnDelete)
		Me.Controls.Add(Me.BtnEdit)
		Me.Controls.Add(Me.BtnSave)
		Me.Controls.Add(Me.TxtID)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Panel2)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.MaximizeBox = False
		Me.Name = "FrmLeaveYear"
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnUndo As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BtnNew As System.Windows.Forms.Button
    Friend WithEvents TxtNameComp As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TxtJobDiscription As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DtStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtNoL As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtID As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoOfDays As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StartDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EndDate As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
