''' <summary>
''' The rows of the serial-number dialog of the invoices' lines (PointOfSales.FrmInvoiceSerialNo; MainData,
''' MFrmValue 16), opened from the Items screen (BtnDesginNotes). The dialog takes the first row's operation on the
''' values of rows 1 and 2 (OprType), the weight it puts in row 2 or 3 (WeightAdd) and whether the result is the line's
''' quantity (ChAddQty).
''' </summary>
Public Class FrmSerialData
    Inherits FrmMainDataList

    Public CmbOprType As New ComboBox, CmbWeightAdd As New ComboBox, ChAddQty As New CheckBox

    Public Sub New()
        Me.Name = "FrmSerialData"
        Me.Text = "Serial Data"
        FrmValue = 16
        CmbOprType.DropDownStyle = ComboBoxStyle.DropDownList
        CmbOprType.Items.AddRange(New Object() {"None", "1 + 2", "1 - 2", "1 x 2", "1 / 2", "(1 - 2) x 3"})
        CmbWeightAdd.DropDownStyle = ComboBoxStyle.DropDownList
        CmbWeightAdd.Items.AddRange(New Object() {"None", "Item weight in 2", "Car weight in 2", "Item weight in 3", "Car weight in 3"})
        AddField("OprType", "Operation", CmbOprType)
        AddField("WeightAdd", "Weight", CmbWeightAdd)
        AddField("ChAddQty", "Result is the quantity", ChAddQty)
    End Sub
End Class
