<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTreeAccount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTreeAccount))
        Me.TxtAccName = New System.Windows.Forms.TextBox()
        Me.TxtAccoNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TreeViewAccount = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ListBoxSeach = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'TxtAccName
        '
        resources.ApplyResources(Me.TxtAccName, "TxtAccName")
        Me.TxtAccName.BackColor = System.Drawing.Color.White
        Me.TxtAccName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAccName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TxtAccName.Name = "TxtAccName"
        '
        'TxtAccoNo
        '
        resources.ApplyResources(Me.TxtAccoNo, "TxtAccoNo")
        Me.TxtAccoNo.BackColor = System.Drawing.Color.White
        Me.TxtAccoNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAccoNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TxtAccoNo.Name = "TxtAccoNo"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'TreeViewAccount
        '
        resources.ApplyResources(Me.TreeViewAccount, "TreeViewAccount")
        Me.TreeViewAccount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TreeViewAccount.CheckBoxes = True
        Me.TreeViewAccount.ForeColor = System.Drawing.Color.Navy
        Me.TreeViewAccount.ImageList = Me.ImageList1
        Me.TreeViewAccount.Name = "TreeViewAccount"
        Me.TreeViewAccount.StateImageList = Me.ImageList1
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
        resources.ApplyResources(Me.ListBoxSeach, "ListBoxSeach")
        Me.ListBoxSeach.ForeColor = System.Drawing.Color.Navy
        Me.ListBoxSeach.FormattingEnabled = True
        Me.ListBoxSeach.Name = "ListBoxSeach"
        '
        'FrmTreeAccount
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.TreeViewAccount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtAccoNo)
        Me.Controls.Add(Me.TxtAccName)
        Me.Controls.Add(Me.ListBoxSeach)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTreeAccount"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtAccoNo As TextBox
    Friend WithEvents TxtAccName As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TreeViewAccount As TreeView
    Friend WithEvents ListBoxSeach As ListBox
    Friend WithEvents ImageList1 As ImageList
End Class
