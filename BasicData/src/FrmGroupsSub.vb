''' <summary>
''' The items' sub groups (MainData, MFrmValue 17), which the Items screen offers in its sub group list (main menu
''' item FrmClasses).
''' </summary>
Public Class FrmGroupsSub
    Inherits FrmMainDataList

    Public Sub New()
        ' MainMDI finds the open window by this name (NOtOpen).
        Me.Name = "FrmGroupsSub"
        Me.Text = "Groups Sub"
        FrmValue = 17
    End Sub
End Class
