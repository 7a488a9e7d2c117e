''' <summary>
''' Imports the customers' points cards from an Excel sheet (MainMDI's FrmImportCustPoint): each row becomes a card of
''' the branch (CustomersPoints) as the points customer screen adds one (FrmDetailCustomer: active type 0, today's
''' date, the settings' cash and cash-back rates) with its opening points balance (PoOpenBalance); a card whose number
''' or mobile is already kept is left out.
''' </summary>
Public Class FrmImportCustomerPoint
    Inherits FrmImportSheet

    Private ReadOnly ClsSys As New ClsSettingSystem

    Public Sub New()
        Me.Name = "FrmImportCustomerPoint"
        Me.Text = "Import Customer Point"
        Headers = {"CardNo", "CustomerName", "Mobile", "Address", "Email", "TaxNo", "OpenBalance"}
    End Sub

    Private Sub FrmImportCustomerPoint_Load(sender As Object, e As EventArgs) Handles Me.Load
        ClsSys.GetSettingSystemDiscount()
    End Sub

    Protected Overrides Function SaveRow(ByVal Row As DataRow) As String
        If CInt(Scalar("Select count(*) from CustomersPoints where PoCustomerCardNo=@p0 or (PoCustomerMobile=@p1 and @p1<>'')", Row("CardNo").ToString, Row("Mobile").ToString)) > 0 Then Return "exists"
        Scalar("Insert into CustomersPoints (PoCustomerNo,PoCustomerName,PoCustomerAddress,PoCustomerEmail,PoCustomerType,PoCustomerCardNo,PoCustomerMobile,PoCustomerNotes,PoDateCreate,PoBranchNo,TaxNo,PoOpenBalance,PoRateCash,PoRateCashBack) " &
               "values (@p0,@p1,@p2,@p3,0,@p4,@p5,'',@p6,@p7,@p8,@p9,@p10,@p11)",
               CInt(Clsmain.MaxRecord2("CustomersPoints", "PoCustomerNo")), Row("CustomerName").ToString, Row("Address").ToString, Row("Email").ToString,
               Row("CardNo").ToString, Row("Mobile").ToString, Format(Now, "yyyy/MM/dd"), Val(BranchID), Row("TaxNo").ToString,
               Val(Row("OpenBalance").ToString), Val(ClsSys.DisPercent), Val(ClsSys.DisPercentCashBack))
        Return ""
    End Function
End Class
