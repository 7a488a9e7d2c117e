' Recomputes per-unit purchase costs from the invoice grid and writes them to UnitsItems, flags
' the invoice as price-updated, and reads quantity totals for items. UpdatePriceCostOnly walks
' each grid row, calls FillGridUnit to reload the shared TbU table with that item's units for the
' current branch, and then issues one UPDATE per unit. SumQtyRepet totals base quantities of later
' grid rows for an item, and GetQuantity sums available stock from the Quantity table.
Imports System.Data.SqlClient
Partial Public Class FrmPurchaseInvoices
    Inherits System.Windows.Forms.Form

    Public Sub UpdatePriceCostOnly(ByVal AmPrice As Double)
        Dim IntValue As Integer
        Dim SQLCon As New SqlConnection(SqlConstring)
        Using SQLCon
            SQLCon.Open()
            Using cmdUpdate As New SqlCommand
                With cmdUpdate
                    .Connection = SQLCon
                    .CommandType = CommandType.Text
                    ' Errors are passed to the caller, and updates already run stay applied because no
                    ' transaction wraps them.
                    Try
                        .Parameters.Clear()
                        Dim SumTotal As Double = 0.0
                        For Each DGVR As DataGridViewRow In Me.DGVINVOICE.Rows
                            If Not DGVR.IsNewRow Then
                                ' Per-unit price without tax: (net minus tax) divided by quantity.
                                ' For example, net 115, tax 15 and quantity 10 give 10.
                                SumTotal = (Val(DGVR.Cells("NetDetails").Value.ToString) - Val(DGVR.Cells("TaxDetails").Value.ToString)) / Val(DGVR.Cells("Quantity").Value)
                                ' Must run before the inner loop, because TbU is refilled here
                                ' with only this item's units and the loop reads it.
                                Me.FillGridUnit(DGVR.Cells("ItemID").Value.ToString)
                                For M As Integer = 0 To TbU.Rows.Count - 1
                                    .Parameters.Clear()
                                    .CommandText = "Update UnitsItems Set UnitPriceCost=@UnitPriceCost Where ItemID=@ItemID and UnitID=@UnitID and BranchID=@BranchID"
                                    ' Cost is SumTotal times (1 + AmPrice), divided by
                                    ' QuantityFull and multiplied by the unit's Qty, then rounded
                                    ' to 4 places. For example, SumTotal 10, AmPrice 0.1,
                                    ' QuantityFull 12 and Qty 1 give 11/12, which is 0.9167.
                                    .Parameters.AddWithValue("@UnitPriceCost", Math.Round(Val((SumTotal + (SumTotal * AmPrice))) / Val(DGVR.Cells("QuantityFull").Value) * Val(TbU.Rows(M).Item("Qty")), 4))
                                    .Parameters.AddWithValue("@ItemID", DGVR.Cells("ItemID").Value.ToString)
                                    .Parameters.AddWithValue("@UnitID", TbU.Rows(M).Item("UnitID"))
                                    .Parameters.AddWithValue("@BranchID", BranchID)
                                    ' IntValue is overwritten on each update, so it keeps only the
                                    ' last statement's affected-row count.
                                    IntValue = .ExecuteNonQuery()
                                Next
                            End If
                        Next
                        If IntValue > 0 Then
                        End If
                    Catch ex As Exception
                        Throw
                    End Try
                End With
            End Using
        End Using
    End Sub
    Public Sub UpdatePriceInvoice()
        Try
            Dim IntValue As Integer
            Dim SQLCon As New SqlConnection(SqlConstring)
            Using SQLCon
                SQLCon.Open()
                Using cmdUpdate As New SqlCommand
                    With cmdUpdate
                        .Connection = SQLCon
                        .CommandType = CommandType.Text
                        .Parameters.Clear()
                        ' Only a row with this InvoiceCode and FrmValue 12 is flagged. If no row
                        ' matches, nothing is updated and no error is raised.
                        .CommandText = "Update AllInvoices set UpdatePrice=1 where InvoiceCode=@InvoiceCode and FrmValue=12"
                        .Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                        IntValue = .ExecuteNonQuery()
                    End With
                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try

    End Sub
    Public Function FillGridUnit(ByVal ItemID As String)
        ' The adapter and command builder are stored in form fields and replaced on every call, so
        ' TbU reflects the most recent item passed in.
        AdU = New SqlDataAdapter("Select * from UnitsItems where ItemID =@ItemID and BranchID=@BranchID", SqlConstring)
        AdU.SelectCommand.Parameters.AddWithValue("@ItemID", ItemID)
        AdU.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        cmdU = New SqlCommandBuilder(AdU)
        ' Clearing before Fill stops units from a previous item from staying in TbU.
        TbU.Clear()
        Me.AdU.Fill(TbU)
    End Function
    Public Function SumQtyRepet(ByVal i As String, ByVal i1 As Integer)
        Dim SumM As Object
        Try
            SumM = 0
            For Each dgvRow As DataGridViewRow In Me.DGVINVOICE.Rows
                ' Only rows after index i1 with a matching ItemID count; row i1 and earlier rows
                ' are skipped. Each adds Quantity × QuantityFull, so rows of 2×12 and 3×1 give 27.
                If dgvRow.Index > i1 And dgvRow.Cells("ItemID").Value = i Then
                    SumM = (Val(dgvRow.Cells("Quantity").Value) * Val(dgvRow.Cells("QuantityFull").Value)) + Val(SumM)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
        Return SumM
    End Function
    Public Function GetQuantity(ItemR As String) As String
        GetQuantity = "0"
        Try
            Using SQLCon As New SqlConnection(SqlConstring)
                SQLCon.Open()
                Using Cmd As New SqlCommand("SELECT sum(QuantityAv) As Quantity  FROM Quantity Where  ItemID=@ItemID and BranchID=@BranchID ", SQLCon)
                    Cmd.Parameters.AddWithValue("@ItemID", ItemR)
                    Cmd.Parameters.AddWithValue("@BranchID", BranchID)
                    Using dreas As SqlDataReader = Cmd.ExecuteReader
                        If dreas.Read Then
                            ' SUM yields NULL when no stock rows match. ToString then gives an
                            ' empty string, Val turns that into 0, and the String return makes the
                            ' result "0".
                            GetQuantity = Val(dreas("Quantity").ToString)
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class
