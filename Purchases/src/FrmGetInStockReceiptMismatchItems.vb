''' <summary>
''' Modal confirmation dialog that shows mismatched items in a grid filled by LoadMismatchItems and
''' reports the user's choice through DialogResult. Yes comes from the Yes button or F7, and No from
''' the No button or Escape; each path sets the result before closing.
''' </summary>
Public Class FrmGetInStockReceiptMismatchItems
    ''' <summary>
    ''' Runs before the focused control gets the key, so Escape and F7 work anywhere on the form;
    ''' returning True stops further handling, and other keys go to the base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = Keys.Escape Then
            Me.DialogResult = Windows.Forms.DialogResult.No
            Me.Close()
            Return True
        ElseIf keyData = Keys.F7 Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
            Me.Close()
            Return True
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function
    Public Sub LoadMismatchItems(items As DataTable)
        ' The grid binds to the given table itself, so it shows that table's rows.
        DGVINVOICE.DataSource = items
    End Sub
    Private Sub FrmGetInStockReceiptMismatchItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Focusing Yes lets Space confirm straight away.
        BtnYes.Focus()
    End Sub

    Private Sub BtnYes_Click(sender As Object, e As EventArgs) Handles BtnYes.Click
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub BtnNo_Click(sender As Object, e As EventArgs) Handles BtnNo.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        ' Handle the error gracefully without reporting it to the user.
    End Sub
End Class
