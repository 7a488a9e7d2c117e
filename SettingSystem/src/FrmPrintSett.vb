''' <summary>
''' The printing settings of the documents (main menu item FrmPrintSett), read where the invoices, quotations,
''' preparation orders, purchases, transfers and barcode labels print: the invoice printers and their paper
''' (printinvoice/sizeprintinvoice, printinvoice1/sizeprintinvoice1: 0 the layout's own, 1 A4, 2 A5 landscape,
''' 3 Letter, 4 the printer's roll), whether invoices print straight (Chprintinvoice), the layouts of purchases,
''' quotations, preparation orders and transfers (ChprintPurchases, ChprintQuotation, ChprintPreparation,
''' ChprintTransfer), and the barcode labels' printer, layout and name (printbarcode, ChprintBarcode, StandBarcode,
''' CompanyName).
''' </summary>
Public Class FrmPrintSett
    Inherits FrmSettingsBase

    Public Sub New()
        Me.Name = "FrmPrintSett"
        Me.Text = "Print settings"
        Dim Papers As String() = {"The layout's own", "A4", "A5 landscape", "Letter", "The printer's roll"}
        AddChoice("printinvoice", "Invoice printer", Printers())
        AddList("sizeprintinvoice", "Its paper", Papers)
        AddChoice("printinvoice1", "Second invoice printer", {FrmPrinterPOS.NoPrinter}.Concat(Printers()))
        AddList("sizeprintinvoice1", "Its paper", Papers)
        AddCheck("Chprintinvoice", "Print invoices straight to the printer")
        AddCheck("ChprintPurchases", "Purchases: preview, layout 2")
        AddCheck("ChprintQuotation", "Quotations and preparation orders: preview")
        AddCheck("ChprintPreparation", "Preparation orders: layout 2")
        AddCheck("ChprintTransfer", "Transfers: layout 2")
        AddChoice("printbarcode", "Barcode printer", Printers())
        AddCheck("ChprintBarcode", "Barcode labels through the report")
        AddCheck("StandBarcode", "Barcode labels: group layout")
        AddText("CompanyName", "Name on the labels (empty: the company's)")
    End Sub
End Class
