''' <summary>
''' The chart of accounts (TreeAccount) as a list: each account with its names, its main account, its level,
''' whether it is a main or a sub account and the final account it closes to. Opened from the main menu.
''' </summary>
Public Class FrmChartData
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmChartData"
        Me.Text = "Chart of accounts"
        ShowPeriod = False
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select t.AccID, t.AccName, t.AccNameEng, t.MainAccountNo as MainAccount, t.LevelAccount as AccLevel, Case When t.MainOrSub = 1 Then 'Sub' Else 'Main' End as Kind, f.MDDNameEng as FinalAccount " &
               "from TreeAccount t left join MainDataDefault f on f.MDDFrmValue = 2 and f.MDDValueNo = t.MainFinalAccount Order By t.AccID"
    End Function
End Class
