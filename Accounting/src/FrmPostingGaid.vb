Imports System.Data.SqlClient

''' <summary>
''' Posts or unposts one journal entry (FrmMovementsEntry's Post button). GaidNo is the entry's
''' MoveID and Done the state to set: "True" posts the entry through ClsPostingAcc (document type
''' 16: the trial balance of each account, then MoveGaid.Done), "False" takes the same amounts back
''' out of the trial balance and clears Done. The dialog closes when the work is done.
''' </summary>
Public Class FrmPostingGaid
    Inherits System.Windows.Forms.Form

    Public GaidNo As String = ""
    Public Done As String = "True"

    Dim ClsPoAcc As New ClsPostingAcc

    Public Sub New()
        Me.Name = "FrmPostingGaid"
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ShowInTaskbar = False
    End Sub

    Private Sub FrmPostingGaid_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Application.DoEvents()
        Try
            If GaidNo <> "" Then
                If Done = "True" Then
                    ClsPoAcc.ValdationPostDoc("16", GaidNo, "0", BranchID)
                Else
                    UnPostGaid()
                End If
            End If
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub

    Private Sub UnPostGaid()
        Dim Tb As New DataTable
        Using Ad As New SqlDataAdapter("Select AccID,DateGrD as DateGr,Sum(DebitLocal) as Debit,Sum(CreditLocal) as Credit,CostCenterID from dbo.ViewMovementsEntry where FinancialID=@FinancialID And BranchID=@BranchID and MoveId=@MoveID and Done='True' Group By AccID,DateGrD,CostCenterID,BranchID", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            Ad.SelectCommand.Parameters.AddWithValue("@MoveID", GaidNo)
            Ad.Fill(Tb)
        End Using
        For Each Row As DataRow In Tb.Rows
            ClsPoAcc.UpdateTrail(Row("AccID").ToString, Row("DateGr").ToString, -Val(Row("Debit").ToString), -Val(Row("Credit").ToString), Row("CostCenterID").ToString, BranchID)
        Next
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Using Cmd As New SqlCommand("Update MoveGaid set Done='False' where BranchID=@BranchID and FinancialID=@FinancialID and MoveID=@MoveID", Con)
                Cmd.Parameters.AddWithValue("@BranchID", BranchID)
                Cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                Cmd.Parameters.AddWithValue("@MoveID", GaidNo)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Class
