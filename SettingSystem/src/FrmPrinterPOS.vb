''' <summary>
''' The point of sale's printers (main menu item FrmPrinterPOS), read where the cashier screens print: the
''' receipt printer (printcashier) and its extra copies (Copy), whether the receipt prints or shows
''' (ChprintCashier), its footer (CashierFooter); the second printer of the orders (printcashier1, or no printer),
''' its slips by the item's printer (CUPE1) or by item group (CUPE2), the kitchen slips of each sale and return
''' (Sales, Return), and which printer buttons the save offers (TypePrint; 3 saves without asking).
''' </summary>
Public Class FrmPrinterPOS
    Inherits FrmSettingsBase

    ''' <summary>The second printer's entry for none, as the cashier screens compare it.</summary>
    Public Const NoPrinter As String = "No Printer- بدون طابعه"

    Public Sub New()
        Me.Name = "FrmPrinterPOS"
        Me.Text = "POS printers"
        AddChoice("printcashier", "Receipt printer", Printers())
        AddText("Copy", "Extra copies")
        AddCheck("ChprintCashier", "Print the receipt (else show it)")
        AddRow("CashierFooter", "Receipt footer", New TextBox With {.Multiline = True, .Height = 48})
        AddChoice("printcashier1", "Orders printer", {NoPrinter}.Concat(Printers()))
        AddCheck("CUPE1", "Orders: a slip for each item's printer")
        AddCheck("CUPE2", "Orders: a slip for each item group")
        AddCheck("Sales", "Kitchen slips with each sale")
        AddCheck("Return", "Kitchen slips with each return")
        AddList("TypePrint", "Printers offered on saving", "Both", "Printer 1", "Printer 2", "None (save without asking)")
    End Sub

    ''' <summary>The receipt prints unless it was set to show.</summary>
    Protected Overrides Sub LoadValues()
        MyBase.LoadValues()
        If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "ChprintCashier")) = "" Then SetField("ChprintCashier", "True")
    End Sub

    ''' <summary>The copies are a number.</summary>
    Protected Overrides Function Validations() As Boolean
        If FieldValue("Copy") <> "" AndAlso Not IsNumeric(FieldValue("Copy")) Then
            MessageBox.Show(Clsmain.GetMsg("SelectNoN"), Clsmain.GetMsg("HeaderRepN"))
            Fields("Copy").Focus()
            Return False
        End If
        Return True
    End Function
End Class
