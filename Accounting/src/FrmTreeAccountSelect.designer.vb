<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmTreeAccountSelect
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTreeAccountSelect))
        Me.TreeViewAccount = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ListBoxSeach = New System.Windows.Forms.ListBox()
        Me.BtnCopyAcc = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TreeViewAccount
        '
        Me.TreeViewAccount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TreeViewAccount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewAccount.CheckBoxes = True
        resources.ApplyResources(Me.TreeViewAccount, "TreeViewAccount")
        Me.TreeViewAccount.ForeColor = System.Drawing.Color.Navy
        Me.TreeViewAccount.ImageList = Me.ImageList1
        Me.TreeViewAccount.Name = "TreeViewAccount"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ' The list's pictures are not in the files: a blank placeholder stands in for them.
        If Me.ImageList1.Images.Count = 0 Then Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "add_16.png")
        '
        'ListBoxSeach
        '
        Me.ListBoxSeach.ForeColor = System.Drawing.Color.Navy
        Me.ListBoxSeach.FormattingEnabled = True
        resources.ApplyResources(Me.ListBoxSeach, "ListBoxSeach")
        Me.ListBoxSeach.Name = "ListBoxSeach"
        '
        'BtnCopyAcc
        '
        Me.BtnCopyAcc.BackColor = System.Drawing.Color.Beige
        Me.BtnCopyAcc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.BtnCopyAcc, "BtnCopyAcc")
        Me.BtnCopyAcc.ForeColor = System.Drawing.Color.Navy
        Me.BtnCopyAcc.Name = "BtnCopyAcc"
        Me.BtnCopyAcc.UseVisualStyleBackColor = False
        '
        'FrmTreeAccountSelect
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.BtnCopyAcc)
        Me.Controls.Add(Me.TreeViewAccount)
        Me.Controls.Add(Me.ListBoxSeach)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTreeAccountSelect"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TreeViewAccount As TreeView
    Friend WithEvents ListBoxSeach As ListBox
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents BtnCopyAcc As Button
End Class
