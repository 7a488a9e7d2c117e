<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSignIn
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
        Me.LblUserName = New System.Windows.Forms.Label()
        Me.TxtUserName = New System.Windows.Forms.TextBox()
        Me.LblPassword = New System.Windows.Forms.Label()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.LblBranch = New System.Windows.Forms.Label()
        Me.CmbBranch = New System.Windows.Forms.ComboBox()
        Me.LblFinancialYear = New System.Windows.Forms.Label()
        Me.CmbFinancialYear = New System.Windows.Forms.ComboBox()
        Me.BtnSignIn = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblUserName
        '
        Me.LblUserName.Location = New System.Drawing.Point(20, 23)
        Me.LblUserName.Name = "LblUserName"
        Me.LblUserName.Size = New System.Drawing.Size(110, 20)
        Me.LblUserName.Text = "User"
        '
        'TxtUserName
        '
        Me.TxtUserName.Location = New System.Drawing.Point(140, 20)
        Me.TxtUserName.Name = "TxtUserName"
        Me.TxtUserName.Size = New System.Drawing.Size(200, 23)
        Me.TxtUserName.TabIndex = 0
        '
        'LblPassword
        '
        Me.LblPassword.Location = New System.Drawing.Point(20, 58)
        Me.LblPassword.Name = "LblPassword"
        Me.LblPassword.Size = New System.Drawing.Size(110, 20)
        Me.LblPassword.Text = "Password"
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(140, 55)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.Size = New System.Drawing.Size(200, 23)
        Me.TxtPassword.TabIndex = 1
        Me.TxtPassword.UseSystemPasswordChar = True
        '
        'LblBranch
        '
        Me.LblBranch.Location = New System.Drawing.Point(20, 93)
        Me.LblBranch.Name = "LblBranch"
        Me.LblBranch.Size = New System.Drawing.Size(110, 20)
        Me.LblBranch.Text = "Branch"
        '
        'CmbBranch
        '
        Me.CmbBranch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBranch.Location = New System.Drawing.Point(140, 90)
        Me.CmbBranch.Name = "CmbBranch"
        Me.CmbBranch.Size = New System.Drawing.Size(200, 23)
        Me.CmbBranch.TabIndex = 2
        '
        'LblFinancialYear
        '
        Me.LblFinancialYear.Location = New System.Drawing.Point(20, 128)
        Me.LblFinancialYear.Name = "LblFinancialYear"
        Me.LblFinancialYear.Size = New System.Drawing.Size(110, 20)
        Me.LblFinancialYear.Text = "Financial year"
        '
        'CmbFinancialYear
        '
        Me.CmbFinancialYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFinancialYear.Location = New System.Drawing.Point(140, 125)
        Me.CmbFinancialYear.Name = "CmbFinancialYear"
        Me.CmbFinancialYear.Size = New System.Drawing.Size(200, 23)
        Me.CmbFinancialYear.TabIndex = 3
        '
        'BtnSignIn
        '
        Me.BtnSignIn.Location = New System.Drawing.Point(140, 170)
        Me.BtnSignIn.Name = "BtnSignIn"
        Me.BtnSignIn.Size = New System.Drawing.Size(95, 30)
        Me.BtnSignIn.TabIndex = 4
        Me.BtnSignIn.Text = "Sign in"
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(245, 170)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(95, 30)
        Me.BtnCancel.TabIndex = 5
        Me.BtnCancel.Text = "Cancel"
        '
        'FrmSignIn
        '
        Me.AcceptButton = Me.BtnSignIn
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(364, 220)
        Me.Controls.Add(Me.LblUserName)
        Me.Controls.Add(Me.TxtUserName)
        Me.Controls.Add(Me.LblPassword)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.LblBranch)
        Me.Controls.Add(Me.CmbBranch)
        Me.Controls.Add(Me.LblFinancialYear)
        Me.Controls.Add(Me.CmbFinancialYear)
        Me.Controls.Add(Me.BtnSignIn)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSignIn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sign in"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblUserName As System.Windows.Forms.Label
    Friend WithEvents TxtUserName As System.Windows.Forms.TextBox
    Friend WithEvents LblPassword As System.Windows.Forms.Label
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents LblBranch As System.Windows.Forms.Label
    Friend WithEvents CmbBranch As System.Windows.Forms.ComboBox
    Friend WithEvents LblFinancialYear As System.Windows.Forms.Label
    Friend WithEvents CmbFinancialYear As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSignIn As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
