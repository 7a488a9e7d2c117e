Imports System.Data.SqlClient
Imports System.IO
''' <summary>
''' Scanned papers kept with a document (table DocumentArchive): FrmR is the document kind
''' (FrmValue) and DocNoR its number. A file can be added and the stored ones are listed and shown.
''' </summary>
Public Class FrmScanerDoc
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DocNoR goes through Val in both the query and the insert, so "0012" and "12" refer to the
    ''' same document, and text that is not a number becomes 0.
    ''' </summary>
    Public DocNoR As String = ""
    Public FrmR As Integer = 0
    Friend WithEvents DGV As New DataGridView
    Friend WithEvents PBDoc As New PictureBox
    Friend WithEvents BtnAdd As New Button
    Friend WithEvents OpenFileDialog1 As New OpenFileDialog

    Public Sub New()
        Me.Text = "Documents"
        Me.Size = New Size(760, 460)
        DGV.Dock = DockStyle.Left : DGV.Width = 330 : DGV.ReadOnly = True : DGV.AllowUserToAddRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        PBDoc.Dock = DockStyle.Fill : PBDoc.SizeMode = PictureBoxSizeMode.Zoom
        BtnAdd.Text = "Add" : BtnAdd.Dock = DockStyle.Bottom
        ' PBDoc is added first so that, docked last, its Fill takes the space the left grid and
        ' the bottom button leave.
        Me.Controls.Add(PBDoc) : Me.Controls.Add(DGV) : Me.Controls.Add(BtnAdd)
        OpenFileDialog1.Filter = "Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif|All files|*.*"
    End Sub

    Private Sub FrmScanerDoc_Load(sender As Object, e As EventArgs) Handles Me.Load
        FillData()
    End Sub

    Sub FillData()
        Dim Tb As New DataTable
        ' The branch is part of the key too, so the same document number in another branch lists
        ' none of these files; ImageDoc comes with the list so selecting a row can show it without
        ' another query.
        Using Ad As New SqlDataAdapter("Select TitelDoc,DateInsert,TimeInsert,ImageDoc from DocumentArchive where FrmValue=@FrmValue and DocNo=@DocNo and BranchID=@BranchID", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@FrmValue", FrmR)
            Ad.SelectCommand.Parameters.AddWithValue("@DocNo", Val(DocNoR))
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
            Ad.Fill(Tb)
        End Using
        DGV.DataSource = Tb
        ' The bytes stay in the grid's source, where SelectionChanged reads them, but are not
        ' shown as a column.
        If DGV.Columns.Contains("ImageDoc") Then DGV.Columns("ImageDoc").Visible = False
    End Sub

    ''' <summary>Stores a chosen file with the document.</summary>
    Public Sub AddFile(ByVal FileName As String)
        ' The whole file is read into memory and stored in ImageDoc next to its full path, with
        ' its file name as the title; date and time go in as yyyy/MM/dd and HH:mm:ss text.
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Insert into DocumentArchive (BranchID,FinancialID,UserID,FrmValue,DocNo,PathDoc,ImageDoc,TitelDoc,DateInsert,TimeInsert) " &
                                                                           "values (@BranchID,@FinancialID,@UserID,@FrmValue,@DocNo,@PathDoc,@ImageDoc,@TitelDoc,@DateInsert,@TimeInsert)", Con)
            Cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
            Cmd.Parameters.AddWithValue("@FinancialID", Val(FinancialID))
            Cmd.Parameters.AddWithValue("@UserID", Val(UserLoginID))
            Cmd.Parameters.AddWithValue("@FrmValue", FrmR)
            Cmd.Parameters.AddWithValue("@DocNo", Val(DocNoR))
            Cmd.Parameters.AddWithValue("@PathDoc", FileName)
            Cmd.Parameters.Add("@ImageDoc", SqlDbType.VarBinary).Value = File.ReadAllBytes(FileName)
            Cmd.Parameters.AddWithValue("@TitelDoc", Path.GetFileName(FileName))
            Cmd.Parameters.AddWithValue("@DateInsert", Now.ToString("yyyy/MM/dd"))
            Cmd.Parameters.AddWithValue("@TimeInsert", Now.ToString("HH:mm:ss"))
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
        ' Reloading shows the new file in the list at once.
        FillData()
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then AddFile(OpenFileDialog1.FileName)
    End Sub

    Private Sub DGV_SelectionChanged(sender As Object, e As EventArgs) Handles DGV.SelectionChanged
        PBDoc.Image = Nothing
        ' The picture is cleared first, so a row without stored bytes, or no current row while the
        ' grid rebinds, leaves the viewer empty.
        If DGV.CurrentRow Is Nothing OrElse IsDBNull(DGV.CurrentRow.Cells("ImageDoc").Value) Then Exit Sub
        Try
            ' The MemoryStream is left open because an image made by Image.FromStream needs its
            ' stream for as long as it lives; files that are not images, allowed by the All files
            ' filter, raise ArgumentException and are not shown.
            PBDoc.Image = Image.FromStream(New MemoryStream(CType(DGV.CurrentRow.Cells("ImageDoc").Value, Byte())))
        Catch ex As ArgumentException
        End Try
    End Sub
End Class
