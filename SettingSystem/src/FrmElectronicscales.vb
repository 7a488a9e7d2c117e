''' <summary>
''' The electronic scales' label barcodes (main menu item FrmElectronicscales), read by the cashier screens
''' (GetScaleSetting, GetItemWeight): each value is a position (1 the first digit) after which the barcode is cut,
''' 0 none; the parts, in their order, are the item number, the total price (when Price is set) or the weight,
''' and the check digit. With ChTax the total price on the label holds the tax.
''' </summary>
Public Class FrmElectronicscales
    Inherits FrmSettingsBase

    Public Sub New()
        Me.Name = "FrmElectronicscales"
        Me.Text = "Electronic scales"
        AddText("PostFlag", "Flag cut after")
        AddText("PosCode", "Item number cut after")
        AddText("Price", "Total price cut after (0 none)")
        AddText("Weight", "Weight cut after (0 none)")
        AddText("CheckDigit", "Check digit cut after")
        AddCheck("ChTax", "The label's price holds the tax")
    End Sub

    ''' <summary>The positions are numbers.</summary>
    Protected Overrides Function Validations() As Boolean
        For Each Key As String In {"PostFlag", "PosCode", "Price", "Weight", "CheckDigit"}
            If FieldValue(Key) <> "" AndAlso Not IsNumeric(FieldValue(Key)) Then
                MessageBox.Show(Clsmain.GetMsg("SelectNoN"), Clsmain.GetMsg("HeaderRepN"))
                Fields(Key).Focus()
                Return False
            End If
        Next
        Return True
    End Function
End Class
