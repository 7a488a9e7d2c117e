' Collects named values for one invoice item in a grid, can compute a total from them, and hands
' the results back through shared variables on save. On load, LoadDisplayMainAccount binds the
' rows defined in MainData (MFrmValue 16), restores earlier values from SerialNoR, and reads the
' first row's settings into TypeSum, TypeOper and AddTotal. Those fields then decide which cells
' are locked, tinted and recalculated. Editing a value cell runs RunOpertion, which writes a
' result row and TotalQty. Saving, by BtnSave or F7, flattens the grid with SUMTXT into SerialNoR
' and also stores the note and employee.
Imports Classes.ClsMain
Imports Classes.ClsMain.clsStopWatch.ms
Imports Classes
Imports BasicData.ClsBasicData
Imports Accounting.ClsAccounting
Public Class FrmInvoiceSerialNo

    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Holds the MainData table bound to the grid; ShowSearilno appends rows to it when no rows are
    ''' defined.
    ''' </summary>
    Dim Myds As New DataSet
    ''' <summary>
    ''' TypeSum is OprType (1–4 two-operand operation, 5 the three-operand formula), TypeOper is
    ''' WeightAdd (which weight is looked up and which row it fills), AddTotal is ChAddQty, and
    ''' WeithNo is the looked-up weight.
    ''' </summary>
    Dim TypeOper As String = "0", TypeSum As String = "0", AddTotal As String = "False" : Dim WeithNo As String = "0"
    ''' <summary>
    ''' The caller sets CID and IID before showing the form so a weight can be looked up, and reads
    ''' TotalQty back after it closes.
    ''' </summary>
    Public CID As String = "", IID As String = "", TotalQty As String = ""

    ''' <summary>
    ''' Escape closes the form and F7 saves the same way BtnSave does. No Return is reached, so the
    ''' function returns False and the key is still processed normally.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then
                Me.Close()
            End If
        End If
        If keyData = Keys.F7 Then
            If BtnSave.Enabled = True Then
                NotesItemR = TxtNote.Text
                SerialNoR = SUMTXT("")
                EmpID = CmbEmpName.SelectedValue
                ' Unless ChAddQty came back as something other than "False", the caller receives a
                ' zero total.
                If AddTotal = "False" Then
                    Me.TotalQty = 0
                End If
                Me.Close()
            End If
        End If
    End Function

    ''' <summary>
    ''' The order matters: FillData needs the bound rows to label headers, and the employee can only
    ''' be selected after FillComboBoxes has filled the combo.
    ''' </summary>
    Private Sub FrmInvoiceSerialNo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadDisplayMainAccount()
        TxtNote.Text = NotesItemR
        FillData()
        FillComboBoxes()
        CmbEmpName.SelectedValue = Val(EmpID)
    End Sub
    Public Sub FillComboBoxes()
        Dim StrSql As String = ""
        ' This local DataSet hides the form-level Myds, so loading employees does not disturb the
        ' grid's table.
        Dim Myds As New DataSet
        StrSql = "SELECT EmployeeCode,EmployeeNameA,EmployeeNameE FROM ViewEmployessStatus "
        Clsmain.filldataset(CmbEmpName, Myds, StrSql, "2")

    End Sub
    Private Sub LoadDisplayMainAccount()
        Dim MyConn As New SqlClient.SqlConnection
        Try

            MyConn.ConnectionString = SqlConstring
            If MyConn.State = ConnectionState.Closed Then
                MyConn.Open()
            End If
            Dim strsql1 As String = "SELECT MName,'' as SerialNo,OprType,WeightAdd,ChAddQty FROM MainData where MFrmValue=16"
            Dim da As New SqlClient.SqlDataAdapter(strsql1, MyConn)
            ' Clears any earlier load so rows are not duplicated on a second call.
            Myds.Clear()
            da.Fill(Myds, "MainData")
            DGVINVOICE.DataSource = Myds.Tables("MainData")
            ' When rows are defined, the names are fixed, so the Sr column and user-added rows are
            ' turned off and stored values are placed by position. Otherwise the grid becomes a
            ' free list rebuilt from SerialNoR.
            If Myds.Tables("MainData").Rows.Count > 0 Then
                DGVINVOICE.Columns("Sr").Visible = False
                DGVINVOICE.RowHeadersVisible = True
                DGVINVOICE.AllowUserToAddRows = False
                ShowSearilno(SerialNoR, "1")
                TypeSum = Val(Myds.Tables("MainData").Rows(0).Item("OprType").ToString)
                If Val(TypeSum) > 0 Then
                    DGVINVOICE.Columns("SerialNo").DefaultCellStyle.Format = "N2"
                End If
                TypeOper = Val(Myds.Tables("MainData").Rows(0).Item("WeightAdd").ToString)
                ' WeightAdd 1 or 3 takes the item's weight by IID, and 2 or 4 takes the car's
                ' weight by CID. Any other value leaves WeithNo at "0", so no weight is applied.
                If Val(TypeOper) = 1 Or Val(TypeOper) = 3 Then
                    WeithNo = Clsmain.GetEnter4("Items", "IteWeight", "ItemID", Me.IID)
                ElseIf Val(TypeOper) = 2 Or Val(TypeOper) = 4 Then
                    WeithNo = Clsmain.GetEnter4("CarsData", "CarWeight", "NoID", Me.CID)
                End If
                AddTotal = Myds.Tables("MainData").Rows(0).Item("ChAddQty").ToString
            Else
                DGVINVOICE.Columns("Sr").Visible = True
                DGVINVOICE.RowHeadersVisible = False
                DGVINVOICE.AllowUserToAddRows = True
                TypeOper = "0"
                TypeSum = "0"
                AddTotal = "False"
                ShowSearilno(SerialNoR, "0")
                SendKeys.Send("{Tab}")

            End If
            da.Dispose()
            MyConn.Close()
            Exit Sub
        Catch ex As Exception
            MyConn.Close()
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Blocks typing into column index 2 of the result row (row 2 for TypeSum 1–4, row 3 for 5) and
    ''' of the row that holds the looked-up weight when one exists.
    ''' </summary>
    Private Sub DGVINVOICE_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DGVINVOICE.CellBeginEdit
        If Val(TypeSum) <= 4 And Val(TypeSum) >= 1 Then
            If Val(WeithNo) > 0 Then
                If e.RowIndex = 1 And e.ColumnIndex = 2 Then
                    e.Cancel = True
                End If
            End If
            If e.RowIndex = 2 And e.ColumnIndex = 2 Then
                e.Cancel = True
            End If
        ElseIf Val(TypeSum) = 5 Then
            If Val(WeithNo) > 0 Then
                If e.RowIndex = 2 And e.ColumnIndex = 2 Then
                    e.Cancel = True
                End If
            End If
            If e.RowIndex = 3 And e.ColumnIndex = 2 Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting

        Try
            ' Rows 1 and 2 (or 1 to 3 for TypeSum 5) get fixed tints, and the result row always
            ' uses (192,255,192). With fewer rows than expected, the index error is swallowed.
            If Val(TypeSum) = 5 Then
                DGVINVOICE.Item(DGVINVOICE.Columns("SerialNo").Index, DGVINVOICE.Rows(2).Index).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
                DGVINVOICE.Item(DGVINVOICE.Columns("SerialNo").Index, DGVINVOICE.Rows(1).Index).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
                DGVINVOICE.Item(DGVINVOICE.Columns("SerialNo").Index, DGVINVOICE.Rows(3).Index).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            ElseIf Val(TypeSum) <= 4 And Val(TypeSum) >= 1 Then
                DGVINVOICE.Item(DGVINVOICE.Columns("SerialNo").Index, DGVINVOICE.Rows(1).Index).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
                DGVINVOICE.Item(DGVINVOICE.Columns("SerialNo").Index, DGVINVOICE.Rows(2).Index).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DGVINVOICE_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellValueChanged
        Try
            If DGVINVOICE IsNot Nothing AndAlso DGVINVOICE.CurrentRow IsNot Nothing Then
                If e.ColumnIndex = DGVINVOICE.Columns("SerialNo").Index Then
                    If TypeSum = 5 Then
                        ' Row 0 always recomputes; rows 1 and 2 recompute unless they hold the
                        ' looked-up weight. Edits to the result row (3) never recompute,
                        ' so the writes RunOpertion makes there do not re-enter it.
                        If e.RowIndex = 0 Or e.RowIndex = 1 And (Val(TypeOper) > 2 Or Val(WeithNo) = 0) Or e.RowIndex = 2 And (Val(TypeOper) < 3 Or Val(WeithNo) = 0) Then
                            RunOpertion()
                        End If
                    ElseIf Val(TypeSum) <= 4 And Val(TypeSum) >= 1 Then
                        ' And binds tighter than Or here, so row 0 always recomputes and row 1
                        ' recomputes only when no weight is placed there. RunOpertion writing the
                        ' weight or result into row 1 or 2 therefore does not call it again.
                        If e.RowIndex = 0 Or e.RowIndex = 1 And Val(TypeOper) = 0 Or e.RowIndex = 1 And Val(WeithNo) = 0 Then
                            RunOpertion()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Walks the rows in order, keeping row values in Am1..Am3 so later rows can use earlier ones.
    ''' For example, TypeSum 2 with 10 and 4 puts 6 in row 2. TypeSum 5 with 10, 2, 3 puts (10−2)×3
    ''' = 24 in row 3.
    ''' </summary>
    Public Function RunOpertion()
        Try
            Dim Am1 As String = "" : Dim Am2 As String = "" : Dim Am3 As String = ""
            For Each ROW As DataGridViewRow In DGVINVOICE.Rows
                If ROW.Index = 0 Then
                    Am1 = Val(ROW.Cells("SerialNo").Value)
                ElseIf ROW.Index = 1 Then
                    ' For WeightAdd 1 or 2, the weight overrides whatever is in row 1 before it is
                    ' used.
                    If Val(TypeOper) > 0 And Val(TypeOper) < 3 And Val(WeithNo) > 0 Then
                        ROW.Cells("SerialNo").Value = Val(WeithNo)
                    End If
                    Am2 = Val(ROW.Cells("SerialNo").Value)
                ElseIf ROW.Index = 2 Then
                    If Val(TypeSum) <= 4 And Val(TypeSum) >= 1 Then
                        If Val(TypeSum) = 1 Then
                            TotalQty = Math.Round(Val(Am1) + Val(Am2), 2)
                        ElseIf Val(TypeSum) = 2 Then
                            TotalQty = Math.Round(Val(Am1) - Val(Am2), 2)
                        ElseIf Val(TypeSum) = 3 Then
                            TotalQty = Math.Round(Val(Am1) * Val(Am2), 2)
                        ElseIf Val(TypeSum) = 4 Then
                            ' Division by zero yields a total of 0 instead of raising an error.
                            If Val(Am2) = 0 Then
                                TotalQty = 0
                            Else
                                TotalQty = Math.Round(Val(Am1) / Val(Am2), 2)
                            End If
                        End If
                        ROW.Cells("SerialNo").Value = Math.Round(Val(TotalQty), 2)
                    ElseIf TypeSum = 5 Then
                        If Val(TypeOper) > 2 And Val(TypeOper) < 5 And Val(WeithNo) > 0 Then
                            ROW.Cells("SerialNo").Value = Val(WeithNo)
                        End If
                    End If
                    Am3 = Val(ROW.Cells("SerialNo").Value)
                ElseIf ROW.Index = 3 Then
                    If Val(TypeSum) = 5 Then
                        TotalQty = Math.Round((Val(Am1) - Val(Am2)) * Val(Am3), 2)
                    End If

                    ' Row 3 always receives TotalQty, so in modes 1–4 a fourth row mirrors the row
                    ' 2 result.
                    ROW.Cells("SerialNo").Value = Math.Round(Val(TotalQty), 2)
                End If

            Next
        Catch ex As Exception

        End Try
    End Function

    Private Sub DGVINVOICE_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Stops Enter from moving the grid to the next row. KeyUp then moves focus to the note box
    ''' instead.
    ''' </summary>
    Private Sub DGVINVOICE_KeyDown(sender As Object, e As KeyEventArgs) Handles DGVINVOICE.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If

    End Sub
    ''' <summary>
    ''' s is the format SUMTXT builds: "Name=value" pieces separated by "#". T "1" fills existing
    ''' rows by position with the text after the first "=". Any other T appends one new row per
    ''' piece. If there are more rows than pieces, the error is swallowed and the remaining rows
    ''' stay as they are.
    ''' </summary>
    Public Function ShowSearilno(s As String, T As String)
        Try
            Dim A() As String = s.ToString.Split("#")
            If T = "1" Then
                For Each row As DataGridViewRow In Me.DGVINVOICE.Rows
                    If Not row.IsNewRow Then
                        Dim Am() = Split(A(row.Index), "=")
                        row.Cells("SerialNo").Value = Am.ElementAt(1)
                    End If
                Next
            Else
                For i = 0 To A.Length - 1
                    Dim Am() = Split(A(i), "=")
                    Dim row As DataRow = Myds.Tables("MainData").NewRow
                    row("SerialNo") = Am.ElementAt(1)
                    Myds.Tables("MainData").Rows.Add(row)
                Next
                DGVINVOICE.DataSource = Myds.Tables("MainData")
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Shows each row's MName as its row header, so the names stay visible.
    ''' </summary>
    Private Sub FillData()
        Try
            For Each row As DataGridViewRow In Me.DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    Dim st As String = row.Cells("MName").Value.ToString
                    row.HeaderCell.Value = st
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The incoming T is ignored. Rows become "Name=value" joined by a newline and "#"; for
    ''' example, two rows give "Length=5", a newline, then "#Width=3". On an exception it returns
    ''' Nothing.
    ''' </summary>
    Public Function SUMTXT(ByVal T As String)
        Try
            T = ""
            For Each row As DataGridViewRow In Me.DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    If T = "" Then
                        T = row.Cells("MName").Value.ToString.Trim & "=" & row.Cells("SerialNo").Value.ToString.Trim
                    Else
                        T = T & vbNewLine & "#" & row.Cells("MName").Value.ToString.Trim & "=" & row.Cells("SerialNo").Value.ToString.Trim
                    End If
                End If
            Next
            Return T
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Renumbers Sr from 1 after any insertion, so numbering stays continuous.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim k As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    row.Cells("Sr").Value = k
                    k = k + 1
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    Private Sub DGVINVOICE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Handles BtnSave despite its name and mirrors the F7 path in ProcessCmdKey, so changes to one
    ''' need the same change in the other.
    ''' </summary>
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        NotesItemR = TxtNote.Text
        SerialNoR = SUMTXT("")
        EmpID = CmbEmpName.SelectedValue
        If AddTotal = "False" Then
            Me.TotalQty = 0
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter walks focus from the grid to the note, then to the employee combo, then to BtnSave.
    ''' </summary>
    Private Sub TxtNote_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNote.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbEmpName.Focus()
        End Select
    End Sub

    Private Sub CmbEmpName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbEmpName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub

    Private Sub TxtNote_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNote.TextChanged

    End Sub

    Private Sub DGVINVOICE_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DGVINVOICE.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtNote.Focus()

        End Select
    End Sub
End Class
