Imports System.Data.SqlClient
''' <summary>
''' Gives every item one VAT category (opened from the Items screen, BtnVatItems), as the Items screen keeps it on an
''' item: the category in TaxCode, StatsTax 1 for the standard category "S", the rate in AmountVan (the settings' sales
''' tax rate for "S", 0 for the others) and the exemption reason in ReasonCode.
''' </summary>
Public Class FrmCopyTaxAllItems
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New ClsClasses
    Public PanelTop As New FlowLayoutPanel
    Public LblCategoriesVat As New Label, CmbCategoriesVat As New ComboBox
    Public LblTaxExempReason As New Label, CmbTaxExempReason As New ComboBox
    Public LblTaxAmount As New Label, TxtTaxAmount As New TextBox
    Public WithEvents BtnSave As New Button
    Public LblResult As New Label

    Public Sub New()
        Me.Name = "FrmCopyTaxAllItems"
        Me.Text = "Copy Tax All Items"
        Me.ClientSize = New Size(760, 110)
        PanelTop.Dock = DockStyle.Top
        PanelTop.AutoSize = True
        PanelTop.Padding = New Padding(4)
        LblCategoriesVat.Text = "VAT category" : LblTaxExempReason.Text = "Exemption reason" : LblTaxAmount.Text = "Tax rate"
        For Each Lbl As Label In {LblCategoriesVat, LblTaxExempReason, LblTaxAmount}
            Lbl.AutoSize = True
            Lbl.Margin = New Padding(3, 7, 0, 0)
        Next
        For Each Cmb As ComboBox In {CmbCategoriesVat, CmbTaxExempReason}
            Cmb.DropDownStyle = ComboBoxStyle.DropDownList
            Cmb.Width = 160
        Next
        TxtTaxAmount.Width = 60 : TxtTaxAmount.ReadOnly = True
        BtnSave.Text = "Apply to all items" : BtnSave.AutoSize = True
        PanelTop.Controls.AddRange(New Control() {LblCategoriesVat, CmbCategoriesVat, LblTaxExempReason, CmbTaxExempReason, LblTaxAmount, TxtTaxAmount, BtnSave})
        LblResult.Dock = DockStyle.Fill
        LblResult.TextAlign = ContentAlignment.MiddleCenter
        LblResult.Text = "Items changed: 0"
        Me.Controls.AddRange(New Control() {LblResult, PanelTop})
    End Sub

    Private Sub FrmCopyTaxAllItems_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Lang As String = If(currentLanguage = "en-Us", "Eng", "Arb")
        CmbCategoriesVat.DisplayMember = "VatName" & Lang
        CmbCategoriesVat.ValueMember = "VatCode"
        CmbCategoriesVat.DataSource = ReadTable("Select VatCode,VatNameArb,VatNameEng from CategoriesVat Order By VatID")
        CmbTaxExempReason.DisplayMember = "ReasonName" & Lang
        CmbTaxExempReason.ValueMember = "ReasonCode"
        AddHandler CmbCategoriesVat.SelectedIndexChanged, Sub() TaxDisplay()
        TaxDisplay()
    End Sub

    ''' <summary>The category's rate and reasons: "S" takes the settings' rate and no reason, the others 0 and a
    ''' reason of the category.</summary>
    Sub TaxDisplay()
        Dim Code As String = If(CmbCategoriesVat.SelectedValue, "").ToString
        CmbTaxExempReason.DataSource = ReadTable("Select ReasonCode,ReasonNameArb,ReasonNameEng from InvoiceTaxExemption where TaxCode=@p0", Code)
        If Code = "S" Then
            TxtTaxAmount.Text = Val(Clsmain.GetEnter2("SettingSystem", "PerSalesTax")).ToString
            CmbTaxExempReason.Enabled = False
            CmbTaxExempReason.SelectedIndex = -1
        Else
            TxtTaxAmount.Text = "0"
            CmbTaxExempReason.Enabled = True
        End If
    End Sub

    ''' <summary>Writes the category, its rate and reason on every item; says how many.</summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If CmbCategoriesVat.SelectedValue Is Nothing Then Exit Sub
        Dim Code As String = CmbCategoriesVat.SelectedValue.ToString
        If MessageBox.Show(Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Dim Changed As Integer
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Update Items set TaxCode=@TaxCode,StatsTax=@StatsTax,AmountVan=@AmountVan,ReasonCode=@ReasonCode", Con)
            Cmd.Parameters.AddWithValue("@TaxCode", Code)
            Cmd.Parameters.AddWithValue("@StatsTax", If(Code = "S", 1, 0))
            Cmd.Parameters.AddWithValue("@AmountVan", Val(TxtTaxAmount.Text))
            Cmd.Parameters.AddWithValue("@ReasonCode", If(Code = "S", "", If(CmbTaxExempReason.SelectedValue, "").ToString))
            Con.Open()
            Changed = Cmd.ExecuteNonQuery()
        End Using
        LblResult.Text = "Items changed: " & Changed
        MessageBox.Show(Clsmain.GetMsg("Done"), Clsmain.GetMsg("HeaderRepN"))
    End Sub
End Class
