''' <summary>
''' Makes Enter in the grid act like Tab, moving to the next cell instead of down a row, in both the
''' grid's key path and the dialog-key path.
''' </summary>
Public Class MyDataGridView
    Inherits System.Windows.Forms.DataGridView

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
        MyBase.OnPaint(pe)
    End Sub

    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If e.KeyCode = Keys.Enter Then
            ProcessTabKey(e.KeyData)
            Return True
        Else
            Return MyBase.ProcessDataGridViewKey(e)
        End If
    End Function

    ''' <summary>
    ''' The match is exact, so Enter with any modifier keeps its default handling here.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            ProcessTabKey(keyData)
            Return True
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function

End Class
