''' <summary>
''' Stock adjustments: GetTypeAddj's first argument picks the kind, 0 for AllInvoices.FrmValue 1
''' and 1 for FrmValue 2. With no document number and a ReturnInvoiceID, the screen opens on the
''' adjustment made for that returned invoice, or on a new one filled with the return's lines when
''' it has none.
''' </summary>
Public Class FrmEditAdjustment
    Inherits FrmStockDocument

    Public ReturnInvoiceID As String = ""

    Public Sub New()
        MyBase.New()
        Name = "FrmEditAdjustment"
        Text = "FrmEditAdjustment"
        FrmValueNo = "1"
    End Sub

    Public Overrides Function GetTypeAddj(ByVal ItemDocNo As String, ByVal DocNo As String)
        FrmValueNo = If(Val(ItemDocNo) = 1, "2", "1")
        Me.DocNo = DocNo
        If DocNo = "" AndAlso ReturnInvoiceID <> "" Then
            Me.DocNo = GetCode("Select InvoiceCode From AllInvoices where ReturnInvoiceID=@No and FrmValue=@FrmValue and BranchID=@BranchID", ReturnInvoiceID)
            If Me.DocNo = "" Then OrderNo = ReturnInvoiceID
        End If
    End Function
End Class
