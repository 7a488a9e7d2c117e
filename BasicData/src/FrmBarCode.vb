Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' Barcode labels of items. GetAllNo takes what to label, the kind of document and its screen: with kind "In"
''' (Items' Print Bar) a condition fragment starting with And that picks the units (e.g. one item), with kind "Pu"
''' (the purchase invoice's labels) the invoice's InvoiceCode, whose lines are labelled; opened from the menu, every
''' unit of the branch. The labels are listed with their barcode and price and the number of copies of each (1 a
''' unit, the line's quantity for an invoice), which the user may change; Print sends them as one job to the
''' barcode printer through the item labels' report (BarcodeItems.rpt, as Items' Print Bar prints one unit), each
''' label as many times as its copies.
''' </summary>
Public Class FrmBarCode
    Inherits System.Windows.Forms.Form

    Dim Report As New ReportDocument
    Public PanelTop As New FlowLayoutPanel With {.Name = "PanelTop"}
    Public LblCopies As New Label With {.Name = "LblCopies"}
    Friend WithEvents BtnPrint As New Button With {.Name = "BtnPrint"}
    Friend WithEvents DGV As New DataGridView With {.Name = "DGV"}
    Dim Condition As String = "", TypeDoc As String = "", FrmNo As String = ""

    Public Sub New()
        Me.Name = "FrmBarCode"
        Me.Text = "Barcode"
        Me.Size = New Size(860, 420)
        PanelTop.Dock = DockStyle.Top
        PanelTop.AutoSize = True
        PanelTop.Padding = New Padding(4)
        BtnPrint.Text = "Print" : BtnPrint.AutoSize = True
        LblCopies.Text = "Type the number of labels of each line in Copies, then Print"
        LblCopies.AutoSize = True : LblCopies.Margin = New Padding(3, 7, 0, 0)
        PanelTop.Controls.AddRange(New Control() {BtnPrint, LblCopies})
        DGV.Dock = DockStyle.Fill : DGV.AllowUserToAddRows = False : DGV.AllowUserToDeleteRows = False
        Me.Controls.AddRange(New Control() {DGV, PanelTop})
    End Sub

    Public Sub GetAllNo(ByVal Q As String, ByVal TypeR As String, ByVal FrmR As String)
        Condition = Q : TypeDoc = TypeR : FrmNo = FrmR
    End Sub

    ''' <summary>The labels' columns, as Items' Print Bar gives them to BarcodeItems.rpt: the item (with the unit's
    ''' own barcode after it), its name, the barcode between the "!" marks, the sales price (with its VAT when the
    ''' settings show prices with tax), the company name, the item's location and data and the earliest expiry of
    ''' its stock in the branch.</summary>
    Private Function LabelColumns() As String
        Dim NameLan As String = If(currentLanguage = "en-Us", "ItemNameEng", "ItemName")
        Dim Price As String = If(CStr(GetEnter2("SettingSystem", "ChPriceTaxAdd")) = "True", "Round(V.UnitSalesPrice+(V.UnitSalesPrice*V.AmountVan*0.01),2)", "Round(V.UnitSalesPrice,2)")
        Return "Case When V.UnitBarcode='' then V.ItemID when V.UnitBarcode=V.ItemID then V.ItemID else V.ItemID +'-' + V.UnitBarcode end as ItemID,V." & NameLan & " as ItemName," &
            If(currentLanguage = "en-Us", "V.MNameEng", "V.MName") & " as Units,case when V.UnitBarcode='' then '!'+V.ItemID+'!' else '!'+V.UnitBarcode+'!' end as Barcode," & Price &
            " as PriceSales,@Location as Location,V.Location as LocationItem,V.OtherData,(Select Min(ExpireDate) from Quantity where Quantity.ItemID=V.ItemID and Quantity.BranchID=@BranchID) as ExpireDate"
    End Function

    Private Sub FrmBarCode_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Sql As String
        If TypeDoc = "Pu" Then
            Sql = "Select " & LabelColumns() & ",Cast(Round(D.Quantity,0) as int) as Copies from AllInvoicesDetails D inner join ViewUnits V on V.ItemID=D.ItemID and V.UnitID=D.UnitID and V.BranchID=@BranchID where D.InvoiceCode=@InvoiceCode Order By D.ID"
        Else
            Sql = "Select " & LabelColumns() & ",1 as Copies from ViewUnits V where V.BranchID=@BranchID " & Condition
        End If
        Dim Tb As New DataTable
        Using Ad As New SqlDataAdapter(Sql, SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
            If TypeDoc = "Pu" Then Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", Val(Condition))
            Ad.SelectCommand.Parameters.AddWithValue("@Location", CStr(GetRegValue(GetApplicationName(), "CompanyName")))
            Ad.Fill(Tb)
        End Using
        DGV.DataSource = Tb
        For Each Col As DataGridViewColumn In DGV.Columns
            Col.ReadOnly = Col.Name <> "Copies"
        Next
        ' The company name is the same on every label.
        DGV.Columns("Location").Visible = False
        DGV.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub

    Private Sub DGV_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGV.DataError
        MessageBox.Show(GetMsg("LimitCountPrintBarcode"), GetMsg("HeaderRepN"))
    End Sub

    ''' <summary>Each line's label as many times as its copies (0 to 1000; 0 leaves the line out), one print job.</summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        DGV.EndEdit()
        Dim Tb As DataTable = CType(DGV.DataSource, DataTable)
        Dim DSR As New DataSet1
        Dim Labels As DataTable = Tb.Clone()
        Labels.TableName = "ViewAllMovement"
        DSR.Tables.Add(Labels)
        For Each R As DataRow In Tb.Rows
            Dim Copies As Integer = CInt(Val(R("Copies").ToString))
            If Copies < 0 OrElse Copies > 1000 Then
                MessageBox.Show(GetMsg("LimitCountPrintBarcode"), GetMsg("HeaderRepN"))
                Exit Sub
            End If
            For i As Integer = 1 To Copies
                Labels.ImportRow(R)
            Next
        Next
        If Labels.Rows.Count = 0 Then
            MessageBox.Show(GetMsg("LimitCountPrintBarcode"), GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Report.Load(Application.StartupPath & "\BarcodeItems.rpt")
        Report.SetDataSource(DSR)
        Report.PrintOptions.NoPrinter = False
        Report.PrintOptions.PrinterName = CStr(GetRegValue(GetApplicationName(), "printbarcode"))
        Report.PrintToPrinter(1, True, 0, 0)
    End Sub
End Class
