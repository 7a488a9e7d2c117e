' Lets the user view and set, per branch, the starting sequence number for each document type, and
' shows the highest number each type has already reached. On load, and whenever the user commits a
' branch in CmbBranch, ShowSetting reads the document types from MainDataDefault joined to
' DocumentSequenceSettings. It asks GetCurrentDocumentNumber for each type's highest existing
' number and fills DGV sorted by management group. SAVERECORDSETTING writes back only rows whose
' current number is 0, inserting or updating one DocumentSequenceSettings row per type, then
' reloads the grid. Key filtering and cell validation keep the sequence column to digits.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports Classes
Public Class FrmDocumentSequenceSettings
    Dim Clsmain As New ClsClasses
    Private Sub FrmDocumentSequenceSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 0, CmbBranch)
        Else
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 0, CmbBranch)
        End If
        ' A failure to select the stored branch is swallowed so the form still loads; ShowSetting
        ' then falls back to BranchID when the combo yields 0.
        Try
            CmbBranch.SelectedValue = BranchID
        Catch ex As Exception
        End Try
        Call ShowSetting()
    End Sub
    ''' <summary>
    ''' Enter, F5 and Escape are handled here and go no further; every other key gets its normal
    ''' handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Enter is turned into Tab so the user can step through the fields and grid cells with it.
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
            Return True
        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled Then
                Call SAVERECORDSETTING()
            End If
            Return True
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled Then
                Me.Close()
            End If
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' SelectionChangeCommitted fires only on user changes, not on the SelectedValue assignment in
    ''' Load, which is why Load calls ShowSetting itself.
    ''' </summary>
    Private Sub CmbBranch_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbBranch.SelectionChangeCommitted
        Call ShowSetting()
    End Sub
    ''' <summary>
    ''' Groups: 1–7 stock, 8, 9, 10, 30, 31 and 38 sales, 11, 12, 13 and 36 purchases, and every
    ''' other value accounting (e.g. 14–17, 21, 35). These ranges must stay identical to
    ''' GetManagementOrder so the group names line up with the sort order.
    ''' </summary>
    Public Function GetManagementName(ByVal frmValue As Integer) As String
        If frmValue >= 1 And frmValue <= 7 Then
            If currentLanguage = "en-Us" Then
                Return "Stock Manager"
            Else
                Return "إدارة المخزون"
            End If
        ElseIf frmValue = 8 Or frmValue = 9 Or frmValue = 10 Or frmValue = 30 Or frmValue = 31 Or frmValue = 38 Then
            If currentLanguage = "en-Us" Then
                Return "Sales Manager"
            Else
                Return "إدارة المبيعات"
            End If
        ElseIf frmValue = 11 Or frmValue = 12 Or frmValue = 13 Or frmValue = 36 Then
            If currentLanguage = "en-Us" Then
                Return "Purchases Manager"
            Else
                Return "إدارة المشتريات"
            End If
        Else
            If currentLanguage = "en-Us" Then
                Return "Accounting Manager"
            Else
                Return "إدارة المحاسبة"
            End If
        End If
    End Function
    ''' <summary>
    ''' Gives the primary sort key used in ShowSetting. Example: 36 returns 3, so it sorts after the
    ''' sales rows (2) and before 14, which falls through to 4.
    ''' </summary>
    Public Function GetManagementOrder(ByVal frmValue As Integer) As Integer
        If frmValue >= 1 And frmValue <= 7 Then
            GetManagementOrder = 1
        ElseIf frmValue = 8 Or frmValue = 9 Or frmValue = 10 Or frmValue = 30 Or frmValue = 31 Or frmValue = 38 Then
            GetManagementOrder = 2
        ElseIf frmValue = 11 Or frmValue = 12 Or frmValue = 13 Or frmValue = 36 Then
            GetManagementOrder = 3
        Else
            GetManagementOrder = 4
        End If
    End Function
    ''' <summary>
    ''' Returns the highest existing number for the type in the branch. It returns 0 when there are
    ''' none, and a query failure is passed on to the caller. The grid treats 0 as
    ''' "no documents" and leaves the row editable.
    ''' </summary>
    Public Function GetCurrentDocumentNumber(ByVal frmValue As Integer, ByVal braID As Integer) As Integer
        GetCurrentDocumentNumber = 0
        Try
            Using Sqlcon As New SqlConnection(SqlConstring)
                Sqlcon.Open()
                Dim strQuery As String = ""
                ' Types 21 and 16 read their own tables; 14, 15, 17 and 35 read AllVouchers
                ' filtered by FrmValueVoucher 0, 1, 2 and 3; any other value reads AllInvoices by
                ' FrmValue.
                If frmValue = 21 Then
                    strQuery = "Select isnull(Max(AssetCode),0) from FxiedAssets where BranchID=" & braID
                ElseIf frmValue = 16 Then
                    strQuery = "Select isnull(Max(MoveCode),0) from MoveGaid where BranchID=" & braID
                ElseIf frmValue = 14 Then
                    strQuery = "Select isnull(Max(VoucherCode),0) from AllVouchers where FrmValueVoucher=0 and BranchID=" & braID
                ElseIf frmValue = 15 Then
                    strQuery = "Select isnull(Max(VoucherCode),0) from AllVouchers where FrmValueVoucher=1 and BranchID=" & braID
                ElseIf frmValue = 17 Then
                    strQuery = "Select isnull(Max(VoucherCode),0) from AllVouchers where FrmValueVoucher=2 and BranchID=" & braID
                ElseIf frmValue = 35 Then
                    strQuery = "Select isnull(Max(VoucherCode),0) from AllVouchers where FrmValueVoucher=3 and BranchID=" & braID
                Else
                    strQuery = "Select isnull(Max(InvoiceID),0) from AllInvoices where FrmValue=" & frmValue & " and BranchID=" & braID
                End If
                Using Sqlcom As New SqlCommand(strQuery, Sqlcon)
                    GetCurrentDocumentNumber = Val(Sqlcom.ExecuteScalar.ToString)
                End Using
            End Using
        Catch ex As Exception
            ' When this throws inside ShowSetting's loop, no grid rows have been added yet and DGV
            ' was already cleared, so the grid stays empty and ShowSetting shows the message.
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds DGV for the selected branch: it reads the rows, looks up each current number, sorts
    ''' in memory, then adds the rows and sets each row's lock and colour.
    ''' </summary>
    Public Function ShowSetting()
        Try
            DGV.Rows.Clear()
            ' An empty or non-numeric selection gives 0 through Val, which falls back to BranchID.
            Dim braID As Integer = Val(CmbBranch.SelectedValue)
            If braID = 0 Then braID = BranchID
            Dim docNameFld As String = "MDDName"
            If currentLanguage = "en-Us" Then docNameFld = "MDDNameEng"
            ' Only these types are listed. A new type added here also needs a group in
            ' GetManagementName and GetManagementOrder, or it lands under accounting.
            Dim allowedValues As String = "1,2,3,4,5,6,7,8,9,10,11,12,13,14,15,16,17,21,30,31,35,36,38"
            Using Sqlcon As New SqlConnection
            Sqlcon.ConnectionString = SqlConstring
            Dim Sqlcom As New SqlCommand
            Sqlcom.Connection = Sqlcon
            Sqlcon.Open()
            ' The left join keeps types that have no saved setting; isnull turns their missing
            ' SequenceNumber into 0.
            Sqlcom.CommandText = "Select M.MDDValueNo, M." & docNameFld & " as DocName, isnull(S.SequenceNumber,0) as SequenceNumber from MainDataDefault M Left Join DocumentSequenceSettings S on S.FrmValue=M.MDDValueNo and S.BranchID=" & braID & " where M.MDDFrmValue=4 and M.MDDValueNo in (" & allowedValues & ") Order By M.MDDValueNo"
            Dim dr As SqlDataReader = Sqlcom.ExecuteReader
            Dim rows As New List(Of Object())
            Dim manOrder, frmValue, seqNum, currentNum As Integer, manName, docName, STATUS_VAL As String
            While dr.Read()
                frmValue = Val(dr("MDDValueNo").ToString)
                seqNum = Val(dr("SequenceNumber").ToString)
                ' GetCurrentDocumentNumber opens its own connection, so it does not clash with the
                ' reader still open on Sqlcon.
                currentNum = GetCurrentDocumentNumber(frmValue, braID)
                STATUS_VAL = "غير معين"
                If currentLanguage = "en-Us" Then STATUS_VAL = "Not Set"
                ' The status reflects only the saved sequence number: above 0 is set, 0 is not
                ' set.
                If seqNum > 0 Then
                    STATUS_VAL = "مكتمل"
                    If currentLanguage = "en-Us" Then STATUS_VAL = "Complete Set"
                End If
                manOrder = GetManagementOrder(frmValue)
                manName = GetManagementName(frmValue)
                docName = dr("DocName").ToString
                ' Type 16 always shows a fixed name in place of the one from MainDataDefault.
                If frmValue = 16 Then
                    If currentLanguage = "en-Us" Then
                        docName = "General Entries"
                    Else
                        docName = "القيود اليومية"
                    End If
                End If
                ' Layout: 0 group order, 1 unused 0, 2 frmValue, 3 group name, 4 document name, 5
                ' sequence, 6 current number, 7 status. Index 1 is not copied to the grid.
                rows.Add(New Object() {manOrder, 0, frmValue, manName, docName, seqNum, currentNum, STATUS_VAL})
            End While
            dr.Close()
            Sqlcon.Close()
            ' The SQL orders by MDDValueNo, but the grid groups first. For example, 36 (group 3)
            ' ends up before 14 (group 4).
            rows = rows.OrderBy(Function(x) CInt(x(0))).ThenBy(Function(x) CInt(x(2))).ToList()
            Dim rowNum As Integer = 0
            For Each row As Object() In rows
                rowNum = rowNum + 1
                ' The values must follow the DGV column order, because SAVERECORDSETTING reads
                ' ColFrmValue, ColSequenceNumber and ColCurrentNumber back by name.
                Dim ROW_INDEX As Integer = DGV.Rows.Add(New Object() {rowNum, row(2), row(3), row(4), row(5), row(6), row(7)})
                ' Once documents exist for a type, its sequence cell is locked and greyed.
                ' SAVERECORDSETTING also skips these rows, so their setting cannot change from
                ' here.
                If Val(row(6)) > 0 Then
                    DGV.Rows(ROW_INDEX).Cells("ColSequenceNumber").ReadOnly = True
                    DGV.Rows(ROW_INDEX).Cells("ColSequenceNumber").Style.BackColor = Color.FromArgb(243, 244, 246)
                Else
                    DGV.Rows(ROW_INDEX).Cells("ColSequenceNumber").ReadOnly = False
                    DGV.Rows(ROW_INDEX).Cells("ColSequenceNumber").Style.BackColor = Color.White
                End If
                If Val(row(5)) > 0 Then
                    DGV.Rows(ROW_INDEX).Cells("ColStatus").Style.ForeColor = Color.DarkGreen
                Else
                    DGV.Rows(ROW_INDEX).Cells("ColStatus").Style.ForeColor = Color.DarkOrange
                End If
            Next
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function
    Public Sub SAVERECORDSETTING()
        ' Commits the cell still being edited, so a value typed without leaving the cell is
        ' included in the save.
        DGV.EndEdit()
        Dim braID As Integer = Val(CmbBranch.SelectedValue)
        If braID = 0 Then braID = BranchID
        Dim Sqlcon As New SqlConnection
        Sqlcon.ConnectionString = SqlConstring
        Sqlcon.Open()
        Dim Sqlcom As New SqlCommand
        Sqlcom.Connection = Sqlcon
        Sqlcom.CommandType = CommandType.Text
        Try
            Dim affectedRows As Integer = 0
            For Each row As DataGridViewRow In DGV.Rows
                If row.IsNewRow Then Continue For
                ' Matches the read-only lock in ShowSetting: a type that already has documents is
                ' never written.
                If Val(row.Cells("ColCurrentNumber").Value) > 0 Then Continue For
                ' A cleared cell gives 0 through Val, which is saved and then shown as not set.
                Dim seqNum As Integer = Val(row.Cells("ColSequenceNumber").Value)
                If seqNum < 0 Then seqNum = 0
                Dim frmValue As Integer = Val(row.Cells("ColFrmValue").Value)
                ' The one command is reused for every row, so its parameters are cleared before
                ' each row's three are added.
                Sqlcom.Parameters.Clear()
                ' A single statement either updates the existing branch/type row, stamping
                ' UpdatedDate, or inserts a new one, stamping CreatedDate.
                Sqlcom.CommandText = "IF EXISTS (SELECT 1 FROM DocumentSequenceSettings WHERE BranchID=@BranchID AND FrmValue=@FrmValue) UPDATE DocumentSequenceSettings SET SequenceNumber=@SequenceNumber, UpdatedDate=GETDATE() WHERE BranchID=@BranchID AND FrmValue=@FrmValue ELSE INSERT INTO DocumentSequenceSettings (BranchID, FrmValue, SequenceNumber, CreatedDate) VALUES (@BranchID, @FrmValue, @SequenceNumber, GETDATE())"
                Sqlcom.Parameters.Add("@BranchID", SqlDbType.Int).Value = braID
                Sqlcom.Parameters.Add("@FrmValue", SqlDbType.Int).Value = frmValue
                Sqlcom.Parameters.Add("@SequenceNumber", SqlDbType.Int).Value = seqNum
                ' Each upsert adds its reported row count. For example, with 23 types of which 5
                ' have documents, 18 statements run.
                affectedRows = affectedRows + Sqlcom.ExecuteNonQuery()
            Next
            ' The count stays 0 when every row was skipped, for instance when all listed types
            ' already have documents.
            If affectedRows > 0 Then
                MessageBox.Show(Clsmain.GetMsg("SaveSettingN"), Clsmain.GetMsg("HeaderRepN"))
                Call ShowSetting()
            Else
                If currentLanguage = "en-Us" Then
                    MessageBox.Show("No records to update", Clsmain.GetMsg("HeaderRepN"))
                Else
                    MessageBox.Show("لا توجد سجلات قابلة للتحديث", Clsmain.GetMsg("HeaderRepN"))
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        ' Cleanup runs after the Try, so it also happens after an error message.
        Sqlcom.Dispose()
        Sqlcon.Close()
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Call SAVERECORDSETTING()
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The grid reuses its editing TextBox across cells. The handler is removed first and re-added
    ''' only for the sequence column, so handlers do not pile up and other columns are not filtered.
    ''' </summary>
    Private Sub DGV_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DGV.EditingControlShowing
        If TypeOf e.Control Is TextBox Then
            Dim txt As TextBox = CType(e.Control, TextBox)
            RemoveHandler txt.KeyPress, AddressOf Sequence_KeyPress
            If DGV.CurrentCell IsNot Nothing AndAlso DGV.Columns(DGV.CurrentCell.ColumnIndex).Name = "ColSequenceNumber" Then
                AddHandler txt.KeyPress, AddressOf Sequence_KeyPress
            End If
        End If
    End Sub
    Private Sub Sequence_KeyPress(sender As Object, e As KeyPressEventArgs)
        ' Control characters such as Backspace pass through, so editing keys still work.
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' This catches non-digit text that bypasses the key filter, such as pasted text. Cancelling
    ''' keeps the user in the cell, while an empty value is let through.
    ''' </summary>
    Private Sub DGV_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating
        If e.RowIndex < 0 Then Return
        If DGV.Columns(e.ColumnIndex).Name <> "ColSequenceNumber" Then Return
        Dim value As String = e.FormattedValue.ToString().Trim()
        If value = "" Then Return
        For Each c As Char In value
            If Not Char.IsDigit(c) Then
                e.Cancel = True
                Return
            End If
        Next
    End Sub
    Private Sub DGV_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGV.DataError
        ' Suppresses the grid's default error dialog for values it cannot format or parse.
        e.ThrowException = False
    End Sub
    Private Sub FrmDocumentSequenceSettings_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        CmbBranch.Focus()
    End Sub
End Class
