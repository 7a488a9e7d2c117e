''' <summary>
''' Journal entry screen.
''' </summary>
Public Class FrmJournalEntry
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmJournalEntry"
    End Sub
End Class
