' Shows one invoice's stored QR code image. The caller sets ID before the form loads, loading
' reads that invoice's QrCode bytes from AllInvoices into PCItems, and Escape closes the form.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.IO

Public Class FrmQRCodeInvoice
    ''' <summary>
    ''' Read only on load, as the InvoiceCode the query matches.
    ''' </summary>
    Public ID As String = ""
    Private Sub FrmQRCodeInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SHOWPHOTORCODE()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
                                                ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    Private Sub SHOWPHOTORCODE()
        Try
            Using SQLConn As New SqlConnection
            Dim strSQL As String
            SQLConn.ConnectionString = SqlConstring
            strSQL = "Select QrCode from AllInvoices Where InvoiceCode=@ID"
            If SQLConn.State = ConnectionState.Open Then SQLConn.Close()
            SQLConn.Open()
            Dim Sqlcomm = New SqlCommand(strSQL, SQLConn)
            Sqlcomm.Parameters.AddWithValue("@ID", ID)
            ' If no invoice matches, the scalar is Nothing and reading Length throws, so the empty
            ' Catch leaves the picture blank.
            Dim Photocode() As Byte = CType(Sqlcomm.ExecuteScalar(), Byte())
            If (Photocode.Length > 0) Then
                Dim StiCode As MemoryStream = New MemoryStream(Photocode, True)
                StiCode.Write(Photocode, 0, Photocode.Length)
                Using SrcBmp As New Bitmap(StiCode)
                    ' The copy keeps the shown image usable after SrcBmp is disposed.
                    PCItems.Image = New Bitmap(SrcBmp)
                End Using
                StiCode.Close()
            End If
            SQLConn.Close()
            End Using
        Catch ex As Exception

        End Try
    End Sub
End Class
