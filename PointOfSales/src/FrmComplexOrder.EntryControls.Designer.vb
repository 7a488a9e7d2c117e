Partial Class FrmComplexOrder
    Inherits System.Windows.Forms.Form

    Friend WithEvents TxtIDDe As System.Windows.Forms.TextBox
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
    Friend WithEvents CmbItemName As ComboBox
    Friend WithEvents TxtQty As TextBox
    Friend WithEvents BtnAddItem As Button
    Friend WithEvents CmbUnitName As ComboBox
    Friend WithEvents CmbWarehoseName As ComboBox
    Friend WithEvents TxtID As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtInvoiceNo As TextBox
    Friend WithEvents BtnFind As Button
    Friend WithEvents BtnPrint As Button
    Friend WithEvents BtnUndo As Button
    Friend WithEvents BtnExit As Button
    Friend WithEvents BtnNew As Button
    Friend WithEvents BtnDelete As Button
    Friend WithEvents BtnEdit As Button
    Friend WithEvents BtnSave As Button

    Friend WithEvents CmbItemNo As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TxtTime As TextBox
    Friend WithEvents TxtNote As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents TxtQtyFill As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents RECORDSLABEL As Label
    Friend WithEvents BtnFirst As Button
    Friend WithEvents BtnLast As Button
    Friend WithEvents BtnPrevious As Button
    Friend WithEvents BtnNext As Button
    Friend WithEvents DTInvoice As Classes.NullableDateTimePicker2
    Friend WithEvents LisNo As ListBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TxtQutNo As TextBox
    Friend WithEvents DataGridViewImageColumn2 As DataGridViewImageColumn
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents DGVINVOICER As DataGridView
    Friend WithEvents CmbTypeInvoice As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents BtnPrintDe As Button
    Friend WithEvents LblBatchNo As Label
    Friend WithEvents CmbBatchNo As ComboBox
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents ID As DataGridViewTextBoxColumn
End Class
