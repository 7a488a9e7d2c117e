<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmPermissionsUsers
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents LisBSearch As ListBox
    Friend WithEvents TxtSearch As TextBox
    Friend WithEvents BtnPrint As Button
    Friend WithEvents BtnUndo As Button
    Friend WithEvents TxtID As TextBox
    Friend WithEvents BtnExit As Button
    Friend WithEvents BtnNew As Button
    Friend WithEvents BtnDelete As Button
    Friend WithEvents BtnEdit As Button
    Friend WithEvents BtnSave As Button
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtConfirmPassword As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtPassword As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtUserNo As TextBox
    Friend WithEvents TxtPermssisonString As TextBox
    Friend WithEvents TxtUserArb As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TxtDiscountCash As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtDiscountCredit As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtNotes As TextBox
    Friend WithEvents TxtType As TextBox
    Friend WithEvents CmbBranchName As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents CmbSearch As ComboBox
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents Label10 As Label
    Friend WithEvents CmbNameSalesman As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents CmbStats As ComboBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label12 As Label
    Friend WithEvents CmbGroupName As ComboBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents TxtMinNo As TextBox
    Friend WithEvents TreeViewAccount As TreeView
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents HidePriceMain As DataGridViewTextBoxColumn
    Friend WithEvents HidePriceJoin As DataGridViewTextBoxColumn
    Friend WithEvents Delete As DataGridViewImageColumn
    Friend WithEvents QuantityFull As DataGridViewTextBoxColumn
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents CmbUnitD As DataGridViewTextBoxColumn
    Friend WithEvents UnitIDJ As DataGridViewTextBoxColumn
End Class
