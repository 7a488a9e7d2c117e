' Shows one grid row for each branch (rows of BranchsAndWarehouse with BWType 0 and a nonzero
' code), filled from its SettingBranchOrders row or from defaults when it has none. The user edits
' the receive-orders flag, the check period and three combo choices, and can copy one row's
' settings to all the others. Saving writes every row in one transaction as an update or insert.
' Each combo choice is stored as its position in the column's Items list. Loading turns stored
' integers into items and saving turns items back into positions, so the order of the combo items
' fixes the stored values.
Imports System.Data.SqlClient

Public Class FrmSettingBranchOrders

    Private Clsmain As New Classes.ClsClasses

    Private Sub FrmSettingBranchOrders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowSetting()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SAVERECORDSETTING()
    End Sub

    ''' <summary>
    ''' Enter moves focus as Tab would, F5 saves when BtnSave is enabled, and Escape closes when
    ''' BtnExit is enabled. Returning True marks the key as handled, so the grid does not also act
    ''' on it, for example by moving Enter down a row.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
            Return True
        End If

        If keyData = Keys.F5 Then
            If BtnSave.Enabled Then SAVERECORDSETTING()
            Return True
        End If

        If keyData = Keys.Escape Then
            If BtnExit.Enabled Then Me.Close()
            Return True
        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Function ShowSetting()
        Dim Conn As New SqlConnection
        Dim MyRead As SqlDataReader = Nothing
        Try
            DGV.Rows.Clear()

            Conn.ConnectionString = SqlConstring

            Dim Cmd As New SqlCommand
            Cmd.Connection = Conn
            Conn.Open()

            ' The LEFT JOIN keeps branches that have no settings row, and ISNULL gives them the
            ' defaults: not receiving, a 30 period and index 0 for each combo.
            Cmd.CommandText = "SELECT B.BWCode, B.BWBrWaName, B.BWBrWaNameEng, " &
                              "ISNULL(S.ReceiveOrders, 0) AS ReceiveOrders, " &
                              "ISNULL(S.CheckPeriod, 30) AS CheckPeriod, " &
                              "ISNULL(S.TransferType, 0) AS TransferType, " &
                              "ISNULL(S.PaymentType, 0) AS PaymentType, " &
                              "ISNULL(S.CostType, 0) AS CostType " &
                              "FROM BranchsAndWarehouse B " &
                              "LEFT JOIN SettingBranchOrders S ON S.BranchID = B.BWCode " &
                              "WHERE B.BWType = 0 AND B.BWCode <> 0 " &
                              "ORDER BY B.BWCode"

            MyRead = Cmd.ExecuteReader
            Dim MyCount As Integer = 0

            While MyRead.Read
                MyCount += 1

                ' The English name is used only when the language is "en-Us" and that name is not
                ' blank; otherwise the local name is shown.
                Dim branchName As String = MyRead("BWBrWaName").ToString()

                If currentLanguage = "en-Us" Then
                    If MyRead("BWBrWaNameEng").ToString.Trim <> "" Then
                        branchName = MyRead("BWBrWaNameEng").ToString()
                    End If
                End If

                ' Val gives 0 for text that is not numeric. A stored 2 or more is shown as the
                ' second item (stored 3 shows index 1), and any index outside the Items range then
                ' falls back to the first item.
                Dim transferTypeIndex As Integer = Val(MyRead("TransferType").ToString())
                If transferTypeIndex >= 2 Then transferTypeIndex = 1
                If transferTypeIndex < 0 Or transferTypeIndex > ColTransferType.Items.Count - 1 Then transferTypeIndex = 0

                Dim paymentTypeIndex As Integer = Val(MyRead("PaymentType").ToString())
                If paymentTypeIndex < 0 Or paymentTypeIndex > ColPaymentType.Items.Count - 1 Then paymentTypeIndex = 0

                Dim costTypeIndex As Integer = Val(MyRead("CostType").ToString())
                If costTypeIndex < 0 Or costTypeIndex > ColCostType.Items.Count - 1 Then costTypeIndex = 0

                Dim checkPeriod As Integer = Val(MyRead("CheckPeriod").ToString())
                ' A stored 0 or negative period is shown as 30, the same default the save uses.
                If checkPeriod < 1 Then checkPeriod = 30

                Dim receiveOrders As Boolean = False
                If Not IsDBNull(MyRead("ReceiveOrders")) Then
                    receiveOrders = CBool(MyRead("ReceiveOrders"))
                End If

                ' The values must follow the grid's column order. Passing the Items entries
                ' themselves makes each cell value equal to an item, so IndexOf can find it on
                ' save.
                DGV.Rows.Add(MyCount,
                             MyRead("BWCode"),
                             branchName,
                             receiveOrders,
                             checkPeriod,
                             ColTransferType.Items(transferTypeIndex),
                             ColPaymentType.Items(paymentTypeIndex),
                             ColCostType.Items(costTypeIndex))
            End While
            ' The Finally block closes both again so they are also released after an error; a
            ' second Close on a closed reader or connection is allowed.
            MyRead.Close()
            Conn.Close()
        Catch ex As Exception
            ' Clears any rows added before the failure so a partial list is not left on screen.
            DGV.Rows.Clear()
            MessageBox.Show(ex.Message)
        Finally
            If MyRead IsNot Nothing Then MyRead.Close()
            Conn.Close()
        End Try
    End Function

    Sub SAVERECORDSETTING()
        ' Commits the cell still being edited so its value is saved.
        DGV.EndEdit()

        Dim Conn As New SqlConnection
        Conn.ConnectionString = SqlConstring
        Conn.Open()

        Dim Cmd As New SqlCommand
        Cmd.Connection = Conn
        Cmd.CommandType = CommandType.Text

        Dim Tr As SqlTransaction = Nothing
        Try
            ' All rows share one transaction, so a failure on any row rolls back every row written
            ' before it.
            Tr = Conn.BeginTransaction()
            Cmd.Transaction = Tr
            ' Holds the count from the last executed row only. With no data rows it stays 0, so no
            ' message is shown and the form stays open.
            Dim SaveCount As Integer

            For Each Row As DataGridViewRow In DGV.Rows
                If Row.IsNewRow Then Continue For
                If Row.Cells("ColBranchID").Value Is Nothing Then Continue For

                ' An empty or non-numeric cell gives 0 and is saved as 30.
                Dim checkPeriod As Integer = Val(Row.Cells("ColCheckPeriod").Value)
                If checkPeriod < 1 Then checkPeriod = 30

                ' Turns the selected item back into its stored position; a value not in the list,
                ' such as Nothing, is saved as 0.
                Dim transferTypeIndex As Integer = ColTransferType.Items.IndexOf(Row.Cells("ColTransferType").Value)
                If transferTypeIndex < 0 Then transferTypeIndex = 0

                Dim paymentTypeIndex As Integer = ColPaymentType.Items.IndexOf(Row.Cells("ColPaymentType").Value)
                If paymentTypeIndex < 0 Then paymentTypeIndex = 0

                Dim costTypeIndex As Integer = ColCostType.Items.IndexOf(Row.Cells("ColCostType").Value)
                If costTypeIndex < 0 Then costTypeIndex = 0

                ' The same command is reused for every row, so the previous row's parameters must
                ' be removed first.
                Cmd.Parameters.Clear()
                ' Updates the branch's row when it exists and inserts one otherwise, in a single
                ' batch.
                Cmd.CommandText = "IF EXISTS (SELECT 1 FROM SettingBranchOrders WHERE BranchID=@BranchID) " &
                                  "UPDATE SettingBranchOrders SET " &
                                  "ReceiveOrders=@ReceiveOrders, " &
                                  "CheckPeriod=@CheckPeriod, " &
                                  "TransferType=@TransferType, " &
                                  "PaymentType=@PaymentType, " &
                                  "CostType=@CostType " &
                                  "WHERE BranchID=@BranchID " &
                                  "ELSE " &
                                  "INSERT INTO SettingBranchOrders " &
                                  "(BranchID, ReceiveOrders, CheckPeriod, TransferType, PaymentType, CostType) " &
                                  "VALUES (@BranchID, @ReceiveOrders, @CheckPeriod, @TransferType, @PaymentType, @CostType)"

                Cmd.Parameters.Add("@BranchID", SqlDbType.Int).Value = Val(Row.Cells("ColBranchID").Value)
                ' CBool turns an empty checkbox value (Nothing) into False.
                Cmd.Parameters.Add("@ReceiveOrders", SqlDbType.Bit).Value = CBool(Row.Cells("ColReceiveOrders").Value)
                Cmd.Parameters.Add("@CheckPeriod", SqlDbType.Int).Value = checkPeriod
                Cmd.Parameters.Add("@TransferType", SqlDbType.Int).Value = transferTypeIndex
                Cmd.Parameters.Add("@PaymentType", SqlDbType.Int).Value = paymentTypeIndex
                Cmd.Parameters.Add("@CostType", SqlDbType.Int).Value = costTypeIndex

                SaveCount = Cmd.ExecuteNonQuery()
            Next
            Tr.Commit()

            ' Reloads the shared branch order settings through Clsmain before confirming and
            ' closing.
            If SaveCount > 0 Then
                Clsmain.LoadBranchElectronicOrdersSetting()
                MessageBox.Show(Clsmain.GetMsg("SaveSettingN"), Clsmain.GetMsg("HeaderRepN"))
                Me.Close()
            End If

        Catch ex As Exception
            ' After Commit or Rollback the transaction's Connection is Nothing, so an error raised
            ' after the commit, for example by the reload or message, does not trigger a second
            ' rollback.
            If Tr IsNot Nothing AndAlso Tr.Connection IsNot Nothing Then Tr.Rollback()
            MessageBox.Show(ex.Message)
        End Try

        Cmd.Dispose()
        Conn.Close()
    End Sub

    ''' <summary>
    ''' Copies the five setting cells from the source row to every other row and leaves the row
    ''' number, branch code and name alone. An index out of range does nothing. Changes stay in the
    ''' grid until saved.
    ''' </summary>
    Sub ApplyRowToAll(sourceIndex As Integer)
        If sourceIndex < 0 Or sourceIndex > DGV.Rows.Count - 1 Then Exit Sub
        Dim src = DGV.Rows(sourceIndex)
        For Each TR As DataGridViewRow In DGV.Rows
            If TR.IsNewRow Then Continue For
            If TR.Index = sourceIndex Then Continue For
            TR.Cells("ColReceiveOrders").Value = src.Cells("ColReceiveOrders").Value
            TR.Cells("ColCheckPeriod").Value = src.Cells("ColCheckPeriod").Value
            TR.Cells("ColTransferType").Value = src.Cells("ColTransferType").Value
            TR.Cells("ColPaymentType").Value = src.Cells("ColPaymentType").Value
            TR.Cells("ColCostType").Value = src.Cells("ColCostType").Value
        Next
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub DGV_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        ' Only the ColApply column copies a row. EndEdit first commits a pending edit in that row
        ' so the latest values are copied.
        If DGV.Columns(e.ColumnIndex).Name <> "ColApply" Then Exit Sub
        DGV.EndEdit()
        ApplyRowToAll(e.RowIndex)
    End Sub

    Private Sub DGV_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DGV.CurrentCellDirtyStateChanged
        ' Commits checkbox and combo changes at once. Otherwise the new value stays uncommitted
        ' until focus leaves the cell.
        If DGV.IsCurrentCellDirty AndAlso DGV.CurrentCell IsNot Nothing Then
            If TypeOf DGV.CurrentCell Is DataGridViewCheckBoxCell OrElse
               TypeOf DGV.CurrentCell Is DataGridViewComboBoxCell Then
                DGV.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End If
    End Sub

    Private Sub DGV_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DGV.EditingControlShowing
        If TypeOf e.Control Is ComboBox Then
            Dim cb As ComboBox = DirectCast(e.Control, ComboBox)
            ' DropDownList stops typing text that is not one of the items.
            cb.DropDownStyle = ComboBoxStyle.DropDownList
        End If
        If TypeOf e.Control Is TextBox Then
            Dim tb As TextBox = DirectCast(e.Control, TextBox)
            ' The grid reuses one editing TextBox across columns. The handler is removed first so
            ' it is never attached twice, then added back only for ColCheckPeriod.
            RemoveHandler tb.KeyPress, AddressOf CheckPeriod_KeyPress
            If DGV.CurrentCell IsNot Nothing AndAlso DGV.Columns(DGV.CurrentCell.ColumnIndex).Name = "ColCheckPeriod" Then
                AddHandler tb.KeyPress, AddressOf CheckPeriod_KeyPress
            End If
        End If
    End Sub

    Private Sub CheckPeriod_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Lets through only digits and control keys such as Backspace.
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Also rejects non-digit text that reaches the cell without keystrokes, such as pasted text.
    ''' Blank is accepted and is later saved as 30. Cancel keeps the user in the cell.
    ''' </summary>
    Private Sub DGV_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If e.RowIndex < 0 Then Exit Sub
        If DGV.Columns(e.ColumnIndex).Name <> "ColCheckPeriod" Then Exit Sub

        Dim valueText As String = e.FormattedValue.ToString().Trim()
        If valueText = "" Then Exit Sub
        For Each ch As Char In valueText
            If Not Char.IsDigit(ch) Then
                e.Cancel = True
                Exit For
            End If
        Next
    End Sub

    Private Sub DGV_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGV.DataError
        ' Grid data errors, such as a combo value not found in its items, are ignored without an
        ' exception or dialog.
        e.ThrowException = False
    End Sub
End Class
