''' <summary>
''' The expenses of a purchase invoice (ExpensesPurchase_Sales, TypeFrm 12, InvoiceID = the invoice's InvoiceCode),
''' entered, saved, posted (journal type 18) and deleted as the sales invoice's expenses screen does for sales:
''' InExp names the invoice by its number (the purchase invoice, and a journal line of type 18, hand it over).
''' </summary>
Public Class FrmExpPurchases_Sales
    Inherits PointOfSales.FrmExpeesSales

    Public Sub New()
        MyBase.New()
        Name = "FrmExpPurchases_Sales"
        TypeFrm = 12
        GaneralType = 18
        TitleMsg = "ExpPurchaseInvoice"
    End Sub
End Class
