<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMovementsEntry
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the other partial file attach handlers with Handles clauses. Removing it
    ''' from a control that has such a handler breaks the build.
    ''' </summary>
    Friend WithEvents TxtIDDe As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Friend access lets any code in this assembly, not only this form, reach the grid, while
    ''' WithEvents is what allows its events to be handled by name, so renaming the field means
    ''' renaming every Handles clause that mentions it.
    ''' </summary>
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a string, so any sum built from this box has to parse it, and an
    ''' empty box yields an empty string rather than zero.
    ''' </summary>
    Friend WithEvents TxtCredit As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' Same rule as TxtCredit: the debit amount arrives as text, and a value such as "1,250.50"
    ''' parses only under a culture whose separators match.
    ''' </summary>
    Friend WithEvents TxtDebit As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtID As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtEntryNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtCreditNet As System.Windows.Forms.TextBox
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnUndo As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnNew As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtTime As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' ComboBox.SelectedIndex is -1 when nothing is chosen, so code reading the selected type must
    ''' handle -1 before indexing into the items.
    ''' </summary>
    Friend WithEvents CmbGaidType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' When the typed text matches no item, SelectedIndex is -1 and SelectedValue is Nothing, even
    ''' though the Text property may still hold the typed text.
    ''' </summary>
    Friend WithEvents CmbAccountName As System.Windows.Forms.ComboBox
    Friend WithEvents TxtDocNo As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtDebitNet As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TxtAccountNo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This control is a custom type, not the stock DateTimePicker, so the designer can only create
    ''' it if that type builds in this project.
    ''' </summary>
    Friend WithEvents DTInvoice As Classes.NullableDateTimePicker2
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The stock DateTimePicker always holds a DateTime in Value, so it has no empty state; a blank
    ''' date cannot be read from this control.
    ''' </summary>
    Friend WithEvents DTDocNo As System.Windows.Forms.DateTimePicker
    Friend WithEvents TxtCenterNo As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowseCenter As System.Windows.Forms.Button
    Friend WithEvents LabelCostCenter As System.Windows.Forms.Label
    Friend WithEvents CmbCostCenter As System.Windows.Forms.ComboBox
    Friend WithEvents TxtGT As System.Windows.Forms.TextBox
    Friend WithEvents TxtNo As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Like the other numeric boxes, this holds only text; a balance of zero and an unset box look
    ''' different ("0" versus an empty string) and compare unequal as strings.
    ''' </summary>
    Friend WithEvents TxtDifBalance As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents BtnOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmRepGaid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FrmShowCost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FrmAddAcc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TxtBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RECORDSLABEL As Label
    Friend WithEvents BtnFirst As Button
    Friend WithEvents BtnLast As Button
    Friend WithEvents BtnPrevious As Button
    Friend WithEvents BtnNext As Button
    ''' <summary>
    ''' ListBox.SelectedIndex is -1 with no selection, and adding or clearing items can raise
    ''' SelectedIndexChanged before any user action.
    ''' </summary>
    Friend WithEvents LisNo As ListBox
    Friend WithEvents DataGridViewImageColumn2 As DataGridViewImageColumn
    Friend WithEvents FrmTransferDocNo As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents FrmImportExcel As ToolStripMenuItem
    Friend WithEvents BtnArchive As Button
    Friend WithEvents BtnPost As Button
    ''' <summary>
    ''' Checked is a plain Boolean; CheckState gains a third, indeterminate value only when
    ''' ThreeState is turned on.
    ''' </summary>
    Friend WithEvents ChPost As CheckBox
    ''' <summary>
    ''' These numbered columns are fields of their own; a column appears in a grid only after it is
    ''' added to that grid's Columns collection.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents LblPost As Label
    Friend WithEvents LblBrCode As Label
    ''' <summary>
    ''' A single ToolTip component serves many controls: each control's text is set separately with
    ''' SetToolTip, and setting it again replaces the old text.
    ''' </summary>
    Friend WithEvents ToolTip1 As ToolTip
    ''' <summary>
    ''' The grid column fields are declared in one block, but the columns' display order is not
    ''' taken from this order.
    ''' </summary>
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents MovementID As DataGridViewTextBoxColumn
    Friend WithEvents S As DataGridViewTextBoxColumn
    Friend WithEvents AccID As DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewComboBoxColumn cell whose value is not among the column's items raises the
    ''' grid's DataError event when the cell is formatted, so the item list must be filled before
    ''' rows carrying account values are shown.
    ''' </summary>
    Friend WithEvents AccountName As DataGridViewComboBoxColumn
    Friend WithEvents DocNo As DataGridViewTextBoxColumn
    Friend WithEvents DateGr As DataGridViewTextBoxColumn
    Friend WithEvents Details As DataGridViewTextBoxColumn
    Friend WithEvents DebitLocal As DataGridViewTextBoxColumn
    Friend WithEvents CreditLocal As DataGridViewTextBoxColumn
    ''' <summary>
    ''' An image cell with no image shows the grid's default error glyph unless the column's
    ''' DefaultCellStyle.NullValue is set.
    ''' </summary>
    Friend WithEvents Delete As DataGridViewImageColumn
    Friend WithEvents T As DataGridViewImageColumn
    Friend WithEvents GaneralType As DataGridViewTextBoxColumn
    Friend WithEvents DateHi As DataGridViewTextBoxColumn
    Friend WithEvents rowguid As DataGridViewTextBoxColumn
    ''' <summary>
    ''' The cost-center ID and the CostCenter combo column are separate cells, so setting one does
    ''' not update the other; they can disagree unless both are written.
    ''' </summary>
    Friend WithEvents CostCenterID As DataGridViewTextBoxColumn
    ''' <summary>
    ''' The same DataError rule as AccountName applies: each cost-center value in a row must exist
    ''' in this column's item list.
    ''' </summary>
    Friend WithEvents CostCenter As DataGridViewComboBoxColumn

    ''' <summary>
    ''' A Rectangle field starts as Rectangle.Empty until a mouse-down sets it.
    ''' </summary>
    Private dragBoxFromMouseDown As Rectangle
    ''' <summary>
    ''' Integer fields start at 0, which is also a valid grid row index, so the default value cannot
    ''' mean that no row is selected.
    ''' </summary>
    Private rowIndexFromMouseDown As Integer
    ''' <summary>
    ''' Kept apart from rowIndexFromMouseDown so the row where a drag began and the row under the
    ''' pointer can differ, for example 2 and 5; it also defaults to 0, which is a real row index.
    ''' </summary>
    Private rowIndexOfItemUnderMouseToDrop As Integer
End Class
