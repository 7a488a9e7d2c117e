Imports System.Data.SqlClient
''' <summary>
''' Stored descriptions for the note of a document. Frm names the list ("GD" journal entries, "VouD"
''' discount vouchers); the lists are kept in MainData under MFrmValue = Frm. The chosen text is
''' handed back in Des ("" when closed without a choice); a new text can be added to the list.
''' </summary>
Public Class FrmDetailsDocments
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be set before the form is shown; Load reads it to choose the list.
    ''' </summary>
    Public Frm As String = ""
    Public Des As String = ""
    Friend WithEvents TxtDes As New TextBox
    Friend WithEvents LstDes As New ListBox
    Friend WithEvents BtnAdd As New Button

    Public Sub New()
        Me.Text = "Descriptions"
        Me.Size = New Size(460, 380)
        ' Lets the form's KeyDown see Enter and Escape while the list has focus.
        Me.KeyPreview = True
        Dim Pnl As New Panel With {.Dock = DockStyle.Top, .Height = 28}
        TxtDes.Dock = DockStyle.Fill
        BtnAdd.Text = "Add" : BtnAdd.Dock = DockStyle.Right
        Pnl.Controls.Add(TxtDes) : Pnl.Controls.Add(BtnAdd)
        LstDes.Dock = DockStyle.Fill
        Me.Controls.Add(LstDes)
        Me.Controls.Add(Pnl)
    End Sub

    Private Sub FrmDetailsDocments_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Cleared on each Load, so a reused instance does not hand back an earlier choice.
        Des = ""
        FillList()
    End Sub

    Sub FillList()
        LstDes.Items.Clear()
        ' Lists every text stored under Frm, from any branch, in MDCode order, which is the order
        ' they were added.
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Select MName from MainData where MFrmValue=@Frm Order By MDCode", Con)
            Cmd.Parameters.AddWithValue("@Frm", Frm)
            Con.Open()
            Using Rdr = Cmd.ExecuteReader()
                While Rdr.Read()
                    LstDes.Items.Add(Rdr("MName").ToString)
                End While
            End Using
        End Using
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        ' Blank or all-space text is ignored.
        If TxtDes.Text.Trim = "" Then Exit Sub
        ' The new MDCode is the largest under this Frm plus 1, in the same statement, e.g. codes 1
        ' to 4 give 5; with none yet Max is NULL, so the first gets 1; the text goes in as both
        ' names.
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID) Select isnull(Max(MDCode),0)+1,@Des,@Des,@Frm,@BranchID from MainData where MFrmValue=@Frm", Con)
            Cmd.Parameters.AddWithValue("@Des", TxtDes.Text.Trim)
            Cmd.Parameters.AddWithValue("@Frm", Frm)
            Cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
        ' The new text is listed but not chosen; Des is unchanged.
        TxtDes.Text = ""
        FillList()
    End Sub

    Private Sub LstDes_DoubleClick(sender As Object, e As EventArgs) Handles LstDes.DoubleClick
        If LstDes.SelectedItem Is Nothing Then Exit Sub
        Des = LstDes.SelectedItem.ToString
        Me.Close()
    End Sub

    Private Sub FrmDetailsDocments_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Enter chooses only while the list has focus; Enter in TxtDes does nothing here.
        If e.KeyCode = Keys.Enter AndAlso LstDes.Focused Then LstDes_DoubleClick(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
