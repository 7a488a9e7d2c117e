Imports System.Data.SqlClient
Imports System.IO
''' <summary>Shows the picture stored with an item (Items.Images); GETITEMSNO names the item.</summary>
Public Class FrmImageItems
    Inherits System.Windows.Forms.Form

    Friend WithEvents PBImageItem As New PictureBox
    ''' <summary>
    ''' Stays empty until GETITEMSNO runs, so that call must come before the form is first shown,
    ''' when Load reads the item.
    ''' </summary>
    Dim ItemNo As String = ""

    Public Sub New()
        Me.Text = "Item image"
        Me.Size = New Size(420, 420)
        PBImageItem.Dock = DockStyle.Fill
        PBImageItem.SizeMode = PictureBoxSizeMode.Zoom
        Me.Controls.Add(PBImageItem)
    End Sub

    Public Sub GETITEMSNO(ByVal ItemNoR As String)
        ItemNo = ItemNoR.Trim
    End Sub

    Private Sub FrmImageItems_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The item number is sent as a parameter, as trimmed by GETITEMSNO.
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Select ItemName,Images from Items where ItemID=@ItemID", Con)
            Cmd.Parameters.AddWithValue("@ItemID", ItemNo)
            Con.Open()
            Using Rdr = Cmd.ExecuteReader()
                ' With no matching item, the title stays "Item image" and the picture stays empty.
                If Rdr.Read() Then
                    Me.Text = Rdr("ItemName").ToString
                    If Not IsDBNull(Rdr("Images")) Then
                        Dim Bytes() As Byte = CType(Rdr("Images"), Byte())
                        ' The stream is not closed here because an image made by Image.FromStream
                        ' needs its stream for as long as the image is used; a null or zero-length
                        ' column leaves the box empty.
                        If Bytes.Length > 0 Then PBImageItem.Image = Image.FromStream(New MemoryStream(Bytes))
                    End If
                End If
            End Using
        End Using
    End Sub
End Class
