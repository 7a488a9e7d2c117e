''' <summary>
''' The items' companies (MainData, MFrmValue 6), which the Items screen offers in its company list (main menu item
''' FrmCompany).
''' </summary>
Public Class FrmCompany
    Inherits FrmMainDataList

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmCompany"
        Me.Text = "Company"
        FrmValue = 6
    End Sub
End Class
