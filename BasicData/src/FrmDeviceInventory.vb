''' <summary>
''' Takes the count file exported by the stock-taking device (the Inventory device button of the salesman stock
''' document and of the quotation). OK hands back objRe(0) the path of the chosen file, objRe(1) the warehouse the
''' file's lines go to (its WarehouseID, a whole number as the callers' warehouse lists hold it) and objRe(2) the
''' separator of the fields of a line; objRe(0) stays "" when the dialog is left without OK. The caller reads the
''' lines of that file.
''' </summary>
Public Class FrmDeviceInventory
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New ClsClasses
    Public objRe() As Object = {"", 0, ","}
    Public Table As New TableLayoutPanel With {.Name = "Table"}, PanelButtons As New FlowLayoutPanel With {.Name = "PanelButtons"}
    Public LblPath As New Label With {.Name = "LblPath"}, LblWarehouse As New Label With {.Name = "LblWarehouse"},
        LblSeparator As New Label With {.Name = "LblSeparator"}
    Friend WithEvents TxtPath As New TextBox With {.Name = "TxtPath"}
    Friend WithEvents BtnBrowse As New Button With {.Name = "BtnBrowse"}
    Friend WithEvents CmbWarehouse As New ComboBox With {.Name = "CmbWarehouse"}
    Friend WithEvents CmbSeparator As New ComboBox With {.Name = "CmbSeparator"}
    Friend WithEvents BtnOk As New Button With {.Name = "BtnOk"}
    Friend WithEvents BtnCancel As New Button With {.Name = "BtnCancel"}
    Friend WithEvents OpenFileDialog1 As New OpenFileDialog
    ''' <summary>The separators CmbSeparator offers, in its order.</summary>
    ReadOnly Separators As String() = {",", ";", vbTab, "|", " "}

    Public Sub New()
        Me.Name = "FrmDeviceInventory"
        Me.Text = "Inventory device"
        Me.ClientSize = New Size(520, 150)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Table.Dock = DockStyle.Fill
        Table.Padding = New Padding(6)
        Table.ColumnCount = 3
        LblPath.Text = "Device file" : LblWarehouse.Text = "Warehouse" : LblSeparator.Text = "Field separator"
        For Each Lbl As Label In {LblPath, LblWarehouse, LblSeparator}
            Lbl.AutoSize = True
            Lbl.Margin = New Padding(3, 7, 3, 0)
        Next
        TxtPath.Width = 300
        BtnBrowse.Text = "..." : BtnBrowse.Width = 40
        For Each Cmb As ComboBox In {CmbWarehouse, CmbSeparator}
            Cmb.DropDownStyle = ComboBoxStyle.DropDownList
            Cmb.Width = 200
        Next
        CmbSeparator.Items.AddRange(New Object() {"Comma ( , )", "Semicolon ( ; )", "Tab", "Bar ( | )", "Space"})
        CmbSeparator.SelectedIndex = 0
        Table.Controls.Add(LblPath, 0, 0) : Table.Controls.Add(TxtPath, 1, 0) : Table.Controls.Add(BtnBrowse, 2, 0)
        Table.Controls.Add(LblWarehouse, 0, 1) : Table.Controls.Add(CmbWarehouse, 1, 1)
        Table.Controls.Add(LblSeparator, 0, 2) : Table.Controls.Add(CmbSeparator, 1, 2)
        BtnOk.Text = "OK" : BtnCancel.Text = "Cancel"
        PanelButtons.Dock = DockStyle.Bottom
        PanelButtons.AutoSize = True
        PanelButtons.FlowDirection = FlowDirection.RightToLeft
        PanelButtons.Controls.AddRange(New Control() {BtnCancel, BtnOk})
        Me.Controls.AddRange(New Control() {Table, PanelButtons})
        Me.AcceptButton = BtnOk : Me.CancelButton = BtnCancel
        OpenFileDialog1.Filter = "Text files|*.txt;*.csv|All files|*.*"
    End Sub

    Private Sub FrmDeviceInventory_Load(sender As Object, e As EventArgs) Handles Me.Load
        Clsmain.FILLCOMBOBOX6("ViewWarwHouseRelted", If(currentLanguage = "en-Us", "BWBrWaNameEng", "BWBrWaName"), "WarehouseID", "BranchID", BranchID, CmbWarehouse)
    End Sub

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then TxtPath.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>Hands the three back and closes; a file that is not there or no warehouse is refused.</summary>
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        If Not IO.File.Exists(TxtPath.Text.Trim) Then
            MessageBox.Show(Clsmain.GetMsg("SelectFile"), Clsmain.GetMsg("HeaderRepN"))
            TxtPath.Focus()
            Exit Sub
        End If
        If CmbWarehouse.SelectedValue Is Nothing Then
            MessageBox.Show(Clsmain.GetMsg("CmbWareN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehouse.Focus()
            Exit Sub
        End If
        objRe = New Object() {TxtPath.Text.Trim, CInt(Val(CmbWarehouse.SelectedValue.ToString)), Separators(CmbSeparator.SelectedIndex)}
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        objRe(0) = ""
        Me.Close()
    End Sub
End Class
