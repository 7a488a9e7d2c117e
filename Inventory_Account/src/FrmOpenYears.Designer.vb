<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOpenYears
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOpenYears))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.FinancialID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FinancialName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreateFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BeginingFYGr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EndingFYGr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnRun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Archive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.LemonChiffon
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FinancialID, Me.FinancialName, Me.CreateFile, Me.BeginingFYGr, Me.EndingFYGr, Me.BtnRun, Me.Archive})
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.Gray
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 40
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'FinancialID
        '
        Me.FinancialID.DataPropertyName = "FinancialID"
        resources.ApplyResources(Me.FinancialID, "FinancialID")
        Me.FinancialID.Name = "FinancialID"
        '
        'FinancialName
        '
        Me.FinancialName.DataPropertyName = "FinancialName"
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Navy
        Me.FinancialName.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.FinancialName, "FinancialName")
        Me.FinancialName.Name = "FinancialName"
        Me.FinancialName.ReadOnly = True
        Me.FinancialName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CreateFile
        '
        Me.CreateFile.DataPropertyName = "CreateFile"
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CreateFile.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.CreateFile, "CreateFile")
        Me.CreateFile.Name = "CreateFile"
        Me.CreateFile.ReadOnly = True
        Me.CreateFile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BeginingFYGr
        '
        Me.BeginingFYGr.DataPropertyName = "BeginingFYGr"
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        Me.BeginingFYGr.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.BeginingFYGr, "BeginingFYGr")
        Me.BeginingFYGr.Name = "BeginingFYGr"
        Me.BeginingFYGr.ReadOnly = True
        Me.BeginingFYGr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'EndingFYGr
        '
        Me.EndingFYGr.DataPropertyName = "EndingFYGr"
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        Me.EndingFYGr.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.EndingFYGr, "EndingFYGr")
        Me.EndingFYGr.Name = "EndingFYGr"
        Me.EndingFYGr.ReadOnly = True
        Me.EndingFYGr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BtnRun
        '
        Me.BtnRun.DataPropertyName = "BtnRun"
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnRun.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.BtnRun, "BtnRun")
        Me.BtnRun.Name = "BtnRun"
        Me.BtnRun.ReadOnly = True
        Me.BtnRun.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BtnRun.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Archive
        '
        Me.Archive.DataPropertyName = "Archive"
        resources.ApplyResources(Me.Archive, "Archive")
        Me.Archive.Name = "Archive"
        Me.Archive.ReadOnly = True
        Me.Archive.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'FrmOpenYears
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "FrmOpenYears"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents FinancialID As DataGridViewTextBoxColumn
    Friend WithEvents FinancialName As DataGridViewTextBoxColumn
    Friend WithEvents CreateFile As DataGridViewTextBoxColumn
    Friend WithEvents BeginingFYGr As DataGridViewTextBoxColumn
    Friend WithEvents EndingFYGr As DataGridViewTextBoxColumn
    Friend WithEvents BtnRun As DataGridViewTextBoxColumn
    Friend WithEvents Archive As DataGridViewCheckBoxColumn
End Class
