' Partial form code that asks for confirmation before closing while saving is still possible,
' moves focus on Enter from the document date, and loads the cost center list for the current
' branch.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Classes
Partial Public Class FrmMovementsEntry
    Inherits System.Windows.Forms.Form

    Private WithEvents POST As System.Windows.Forms.PictureBox

    Private Sub FrmMovementsEntry_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' An enabled save button is treated as a sign of unsaved work; answering No cancels
            ' the close, and any exception is ignored so the close goes ahead.
            If BtnSave.Enabled = True Then
                If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then
                Else
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DTDocNo_KeyUp(sender As Object, e As KeyEventArgs) Handles DTDocNo.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                ' When the cost center combo is disabled, Enter skips straight to the debit box.
                If CmbCostCenter.Enabled = True Then
                    CmbCostCenter.Focus()
                Else
                    TxtDebit.Focus()
                End If

        End Select
    End Sub
    Public Sub FillComboBoxes()
        Dim ds As New DataSet
        Dim strQr As String

        ' Takes type-5 rows of the current branch whose MDCode never appears as a PerNo in another
        ' type-5 row of that branch.
        strQr = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID=" & BranchID & " )"

        Clsmain.filldataset(CmbCostCenter, ds, strQr, "2")
        CmbCostCenter.SelectedValue = 0


    End Sub

End Class
