Imports System.Data.SqlClient
Public Class FrmNotesItem

    Dim Clsmain As New Classes.ClsClasses
    Dim Tb As New DataTable
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder


    Private Sub FrmNotesItem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillGridSearch()
    End Sub
    Private Sub FillGridSearch()
        Try

            Ad = New SqlDataAdapter("Select MName,MNotes from MainData where MFrmValue =13", ModPointOfSales.SqlConstring)
            cmd = New SqlCommandBuilder(Ad)

            ' Tb lives at form level, so clearing it before Fill stops a reload from appending
            ' duplicate rows.
            Tb.Clear()
            Ad.Fill(Tb)

            DGVINVOICE.DataSource = Tb

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick


        Try
            ' Any failure, such as no current row or a DBNull name, is swallowed and leaves
            ' TxtNotes as it was.
            TxtNotes.Text = DGVINVOICE.CurrentRow.Cells("MName").Value
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try

            ' Each add renumbers every data row from 1 in grid order, so three rows get Sr 1, 2,
            ' 3; the placeholder new row gets no number.
            Dim rowIndex As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then           ' ignore the empty "new row" at bottom
                    row.Cells("Sr").Value = rowIndex
                    rowIndex += 1


                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean

        If keyData = Keys.Escape Then
            ModPointOfSales.ItemsNotes = ""
            Me.Close()
        End If
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                ShowInvoice()
            End If
        End If

        ' Returning False lets every key, including Escape and F7, go on through normal
        ' processing.
        Return False
    End Function


    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ShowInvoice()
    End Sub

    Public Sub ShowInvoice()
        Try

            ' An empty note keeps the form open and leaves ItemsNotes untouched.
            If TxtNotes.Text <> "" Then
                ModPointOfSales.ItemsNotes = TxtNotes.Text
                Me.Close()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try


        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub


    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        ModPointOfSales.ItemsNotes = ""
        Me.Close()
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click

        ShowInvoice()

    End Sub

    Private Sub TxtInvoiceNo_Leave(sender As Object, e As EventArgs)

    End Sub

    Private Sub TxtInvoiceNo_KeyUp(sender As Object, e As KeyEventArgs)

    End Sub

    Private Sub TxtInvoiceNo_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TxtNotes_Click(sender As Object, e As EventArgs) Handles TxtNotes.Click
        Dim frm = New FrmKeyBored

        ' ShowDialog blocks until the keyboard form closes, and TxtNotes is then replaced only
        ' when DataKeyBord is not empty.
        DataKeyBordEn = 1
        frm.ShowDialog()

        If DataKeyBord <> "" Then
            TxtNotes.Text = DataKeyBord

        End If

    End Sub

    Private Sub TxtNotes_TextChanged(sender As Object, e As EventArgs) Handles TxtNotes.TextChanged

    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub FrmNotesItem_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TxtNotes.Focus()
    End Sub
End Class
