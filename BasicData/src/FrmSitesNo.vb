''' <summary>
''' The tables of the branch's points of sale (MainData, MFrmValue 8): MName is the table number that the orders keep
''' (TablePosNo) and the tables map shows (main menu item FrmSitesNo).
''' </summary>
Public Class FrmSitesNo
    Inherits FrmMainDataList

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmSitesNo"
        Me.Text = "Sites No"
        FrmValue = 8
        ByBranch = True
        LblName.Text = "Table no"
    End Sub
End Class
