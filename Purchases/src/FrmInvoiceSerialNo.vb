''' <summary>
''' The serial numbers and note of one purchase invoice line. The line's values come in SerialNoR
''' and NotesItemR ("Name=serial" pieces joined by "#", as the sales screens keep them) and go back
''' there when BtnSave is pressed; the caller sets ReadOnly and BtnSave.Enabled for view or edit.
''' </summary>
Public Class FrmInvoiceSerialNo
    Inherits System.Windows.Forms.Form

    Friend WithEvents TxtNote As New TextBox With {.Dock = DockStyle.Bottom, .Multiline = True, .Height = 60}
    Friend WithEvents BtnSave As New Button With {.Dock = DockStyle.Bottom, .Text = "Save"}
    Friend WithEvents DGVINVOICE As New DataGridView With {.Dock = DockStyle.Fill}

    Public Sub New()
        DGVINVOICE.Columns.Add("MName", "MName")
        DGVINVOICE.Columns.Add("SerialNo", "SerialNo")
        Controls.Add(DGVINVOICE)
        Controls.Add(TxtNote)
        Controls.Add(BtnSave)
        Size = New Size(500, 400)
        Name = "FrmInvoiceSerialNo"
        StartPosition = FormStartPosition.CenterParent
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
    End Sub

    Private Sub FrmInvoiceSerialNo_Load(sender As Object, e As EventArgs) Handles Me.Load
        TxtNote.Text = NotesItemR
        For Each Piece As String In SerialNoR.Split("#"c)
            If Piece.Trim = "" Then Continue For
            Dim Pair() As String = Piece.Trim.Split("="c)
            DGVINVOICE.Rows.Add(Pair(0), If(Pair.Length > 1, Pair(1), ""))
        Next
    End Sub

    Public Function SUMTXT() As String
        Dim T As String = ""
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Not row.IsNewRow Then
                Dim Piece As String = If(row.Cells("MName").Value, "").ToString.Trim & "=" & If(row.Cells("SerialNo").Value, "").ToString.Trim
                T = If(T = "", Piece, T & vbNewLine & "#" & Piece)
            End If
        Next
        Return T
    End Function

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        NotesItemR = TxtNote.Text
        SerialNoR = SUMTXT()
        Me.Close()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then Me.Close()
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
