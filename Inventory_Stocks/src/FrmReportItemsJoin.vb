''' <summary>
''' The items made of other items (main menu Reports → Report Items Join): each item and unit of ItemsJoin
''' (JoinItem, JoinUnitID) with the component items, their units and the quantity of each in one of the item, as
''' FrmItemJoins keeps them.
''' </summary>
Public Class FrmReportItemsJoin
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmReportItemsJoin"
        Me.Text = "Item joins"
        ShowPeriod = False
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select j.JoinItem As ItemID, i.ItemName, ju.MName As Unit, j.ItemID As ComponentID, c.ItemName As ComponentName, cu.MName As ComponentUnit, j.Quantity " &
               "From ItemsJoin j Left Join Items i On i.ItemID=j.JoinItem Left Join Items c On c.ItemID=j.ItemID " &
               "Left Join MainData ju On ju.MDCode=j.JoinUnitID And ju.MFrmValue=1 Left Join MainData cu On cu.MDCode=j.UnitID And cu.MFrmValue=1 " &
               "Order By j.JoinItem, j.JoinUnitID, j.ItemID"
    End Function
End Class
