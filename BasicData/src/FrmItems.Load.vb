' Fills the warehouse and VAT category combo boxes with Arabic or English name columns according
' to the current language, then runs the dependent setup calls and shows a blank barcode image.
Option Compare Text
Imports Classes.StoredProcedures
Partial Public Class FrmItems
    Inherits System.Windows.Forms.Form

    '''''''''''''''''''''''Section Load :Done
    Private Sub FrmItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Option Compare Text makes this match regardless of case; any other language fills
        ' neither combo box.
        If currentLanguage = "ar-Sa" Then


            Clsmain.FILLCOMBOBOX6("ViewWarwHouseRelted", "BWBrWaName", "WarehouseID", "BranchID", BranchID, CmbWarehouseNAme)
            Clsmain.FILLCategoryVat("CategoriesVat", "VatNameArb", "VatCode", "VatID", CmbCategoriesVat)


        ElseIf currentLanguage = "en-Us" Then

            flipflop()

            Clsmain.FILLCOMBOBOX6("ViewWarwHouseRelted", "BWBrWaNameEng", "WarehouseID", "BranchID", BranchID, CmbWarehouseNAme)
            Clsmain.FILLCategoryVat("CategoriesVat", "VatNameEng", "VatCode", "VatID", CmbCategoriesVat)

        End If
        ' Runs after the VAT list is filled so the initial selection is processed.
        CmbCategoriesVat_SelectionChangeCommitted(sender, e)
        FillCom()

        ArchiveFiles()
        GetSetting()

        ' A one-pixel bitmap in the form's back colour leaves the barcode area looking empty.
        Dim barm As New Bitmap(1, 1)
        barm.SetPixel(0, 0, Me.BackColor)
        Me.barcode.Image = barm

        ' Needs CmbCurrency to hold at least one item, since index 0 on an empty list throws.
        CmbCurrency.SelectedIndex = 0
    End Sub
    '''''''''''''''''''''''Section Load

End Class
