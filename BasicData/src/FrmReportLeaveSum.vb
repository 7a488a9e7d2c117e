' Shows each employee's leave balance as of the DTTo date, narrowed by employee, department,
' status and branch. On load the form fills the filter combos and the employee lists, reads the
' user's permission string and enables buttons from it, then runs LoadLeave. LoadLeave fills table
' "ViewLeave1" in the form-level DataSet Tb, which the grid shows and BTNPRINTED hands to the
' report, so printing uses the rows from the last load rather than re-querying. Option Compare
' Text makes the string comparisons case-insensitive, so currentLanguage tests such as "ar-Sa"
' also match "ar-SA".
Option Compare Text
Imports Classes
Imports System.Data.SqlClient
Imports Reports

Public Class FrmReportLeaveSum
    Dim Clsmain As New ClsClasses
    Dim PermData As New Classes.ClsPermissions
    ''' <summary>
    ''' Shared between LoadLeave, which fills it, and BTNPRINTED, which passes it to the report, so
    ''' both must use the table name "ViewLeave1".
    ''' </summary>
    Dim Tb As New DataSet
    Private Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Each button is enabled only if PermissionString grants its code (312 for details, 313 for
    ''' print). The Load handler sets PermissionString before calling this, and ProcessCmdKey checks
    ''' the same Enabled flags for F7 and F4.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        Dim ClsPermissions As New ClsPermissions
        BtnDetails.Enabled = ClsPermissions.HasPermission(PermissionString, 312)
        BtnPrint.Enabled = ClsPermissions.HasPermission(PermissionString, 313)
    End Sub
    Private Sub BtnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enter moves focus like Tab. Shortcuts act only when their button is enabled, so the keyboard
    ''' follows the same permissions. A key acted on goes no further; any other key reaches the
    ''' focused control.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
            Return True
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                Call BTNPRINTED()
                Return True
            Else

            End If
        End If
        ' ****************************************************
        If keyData = Keys.F7 Then
            If BtnDetails.Enabled = True Then
                Call LoadLeave()
                Return True
            Else

            End If
        End If
        ' ****************************************************
        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then
                Me.Close()
                Return True
            Else

            End If
        End If
        ' ****************************************************
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Although named for DTFrom, this is wired only to DTTo. It turns each wheel step into an Up
    ''' or Down keystroke sent to the focused control, so the picker steps its selected date part.
    ''' </summary>
    Private Sub DTFrom_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DTTo.MouseWheel
        If e.Delta > 0 Then
            SendKeys.Send("{up}")
        Else
            SendKeys.Send("{DOWN}")
        End If
    End Sub

    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrint.Click
        Call BTNPRINTED()
    End Sub
    ''' <summary>
    ''' The report file is chosen by language; if currentLanguage matches neither value, RPTT stays
    ''' empty. Any exception during setup or showing is reported in a message box instead of
    ''' propagating.
    ''' </summary>
    Public Function BTNPRINTED()
        Try

            Dim ObjLeave As New DSReport
            Dim RPTT As String = ""
            Dim Cond1 As String = ""
            Dim language As String = ""

            If currentLanguage = "ar-Sa" Then
                RPTT = Application.StartupPath & "\RbtSumLeave.rpt"
            ElseIf currentLanguage = "en-Us" Then
                RPTT = Application.StartupPath & "\RbtSumLeaveEng.rpt"
            End If

            Dim rptd As New ClsReport
            ' "ViewLeave1" must match the table name LoadLeave fills, or the report finds no data
            ' in Tb.
            rptd.SetvaluesForReport(language, Tb, RPTT, "ViewLeave1")
            Dim ObjF As New FrmMainReport
            ' The as-of date from DTTo is handed to the report form as text, the same value
            ' LoadLeave used, provided the picker has not changed since the last load.
            ObjF.GetValue(2, DTTo.Text, "", "", "")

            ObjF.Show()
            Exit Function

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function

    Private Sub LoadLeave()
        Dim strCondition As String = ""
        Dim Params As New List(Of SqlParameter)

        If CmbEmpNo.SelectedValue <> 0 Then
            strCondition += " and EmployeeCode =@EmployeeCode"
            ' The employee filter uses the combo's Text, which holds the employee code because
            ' GetEmp fills CmbEmpNo with EmployeeCode in all three columns.
            Params.Add(New SqlParameter("@EmployeeCode", CmbEmpNo.Text))
        End If

        ' ****************************************************
        If CmbJobDepartment.SelectedValue <> 0 Then
            strCondition = strCondition & " and DepartmentID =@DepartmentID"
            Params.Add(New SqlParameter("@DepartmentID", CmbJobDepartment.SelectedValue))
        End If

        ' ****************************************************
        If CmbStatus.SelectedValue <> 0 Then
            strCondition = strCondition & " and Status =@Status"
            Params.Add(New SqlParameter("@Status", CmbStatus.SelectedValue))
        End If
        ' ****************************************************
        If CmbBranchName.SelectedValue = 0 Then
        Else
            strCondition = strCondition & " And BranchID  =@BranchID"
            Params.Add(New SqlParameter("@BranchID", CmbBranchName.SelectedValue))
        End If

        ' ****************************************************

        Dim NameUser As String = ""

        If currentLanguage = "ar-Sa" Then
            NameUser = "EmployeeNameA"
        Else
            NameUser = "EmployeeNameE"
        End If

        ' ****************************************************
        Ad = New SqlDataAdapter("Select EmployeeCode  as EmployeeCode1," & NameUser & " as  EmployeeNameA1,'' as LeaveEmp" & _
                               ",Round(dbo.GetLeaveEmp(ViewEmployees.EmployeeCode,@DateTo,1),2) as NotLeave" & _
                                ",Round(dbo.GetLeaveEmp(ViewEmployees.EmployeeCode,@DateTo,2),2) as LeaveUsed" & _
                               ",'' as RemainLeave,Round(dbo.GetLeaveEmp(ViewEmployees.EmployeeCode,@DateTo,4),2) as CountDayLeaveWork from ViewEmployees where BranchID <>0 " & strCondition & "", SqlConstring)
        ' The date goes over as the picker's text, so the server must be able to convert that
        ' format to a date.
        Ad.SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)
        Ad.SelectCommand.Parameters.AddRange(Params.ToArray())

        cmd = New SqlCommandBuilder(Ad)
        ' Clear empties the rows but keeps the existing table, so Fill does not append to the
        ' previous results and the grid stays bound to the same table.
        Tb.Clear()
        Ad.Fill(Tb, "ViewLeave1")

        ' For each row, LeaveEmp comes from Clsmain.GetLeaveNo for that employee and date, and
        ' RemainLeave is LeaveEmp minus LeaveUsed. For example, with LeaveEmp 21.5 and LeaveUsed
        ' 7.25, RemainLeave is 14.25. Val reads the leading number of the cell's text. NotLeave
        ' and CountDayLeaveWork keep their server values.
        For i = 0 To Tb.Tables("ViewLeave1").Rows.Count - 1
            Tb.Tables("ViewLeave1").Rows(i)("LeaveEmp") = Math.Round(Clsmain.GetLeaveNo(Tb.Tables("ViewLeave1").Rows(i)("EmployeeCode1"), DTTo.Text, "1"), 2)
            Tb.Tables("ViewLeave1").Rows(i)("RemainLeave") = Math.Round(Val(Tb.Tables("ViewLeave1").Rows(i)("LeaveEmp")) - Val(Tb.Tables("ViewLeave1").Rows(i)("LeaveUsed")), 2)
        Next
        DataGridView2.DataSource = Tb.Tables("ViewLeave1")
    End Sub

    ''' <summary>
    ''' The order matters: the combos must be filled and set to 0 before GetEmp reads the branch and
    ''' LoadLeave reads the filters, and PermissionString must be read before SetThisFormPermissions
    ''' uses it. The first LoadLeave therefore lists every employee with no filters.
    ''' </summary>
    Private Sub FrmReportLeaveSum_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillComboBoxes()
        GetEmp()
        PermissionString = Clsmain.GetEnter6("UserDataPermissionHR", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()
        LoadLeave()
    End Sub
    ''' <summary>
    ''' Each query returns the id, then the name in the current language, then the other name; the
    ''' two branches of each If differ only in that column order. Setting SelectedValue to 0
    ''' afterwards puts each combo in the state LoadLeave treats as no filter.
    ''' </summary>
    Sub FillComboBoxes()
        Dim str As String
        ' ****************************************************
        Dim ds1 As New DataSet
        If currentLanguage = "ar-Sa" Then
            str = "SELECT DepartmentID,DepartmentNameA,DepartmentNameE FROM Departments"
        Else
            str = "SELECT DepartmentID,DepartmentNameE,DepartmentNameA FROM Departments"
        End If
        Clsmain.filldataset(CmbJobDepartment, ds1, str, "1")
        CmbJobDepartment.SelectedValue = 0
        ' ****************************************************
        Dim ds3 As New DataSet
        If currentLanguage = "ar-Sa" Then
            str = "SELECT StTypeID,StTypeNameA,StTypeNameE FROM EmpStatus"
        Else
            str = "SELECT StTypeID,StTypeNameE,StTypeNameA FROM EmpStatus"
        End If
        Clsmain.filldataset(CmbStatus, ds3, str, "1")
        CmbStatus.SelectedValue = 0
        ' ****************************************************
        Dim ds5 As New DataSet

        ' Branches have a single name column, so it is selected twice to keep the three-column
        ' shape the other queries use.
        str = "SELECT BWCode,BWBrWaName,BWBrWaName FROM BranchsAndWarehouse where BWType=0"

        Clsmain.filldataset(CmbBranchName, ds5, str, "1")
        CmbBranchName.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Refills the employee-number and employee-name combos with rows where Active=0, limited to
    ''' the chosen branch when one is selected. Both are reset to 0, so any employee picked before a
    ''' branch change is dropped.
    ''' </summary>
    Sub GetEmp()
        Dim Str As String
        Dim Ds As New DataSet

        If CmbBranchName.SelectedValue = 0 Then
            Str = "SELECT EmployeeCode,EmployeeCode,EmployeeCode FROM ViewEmployessStatus where Active=0"
        Else
            Str = "SELECT EmployeeCode,EmployeeCode,EmployeeCode FROM ViewEmployessStatus where BranchID=" & CmbBranchName.SelectedValue & " and Active=0"
        End If

        Clsmain.filldataset(CmbEmpNo, Ds, Str, "1")
        CmbEmpNo.SelectedValue = 0

        ' *************************************************************************************

        Dim Ds3 As New DataSet
        If currentLanguage = "ar-Sa" Then
            If CmbBranchName.SelectedValue = 0 Then
                Str = "SELECT EmployeeCode,EmployeeNameA,EmployeeNameE FROM ViewEmployessStatus where Active=0"
            Else
                Str = "SELECT EmployeeCode,EmployeeNameA,EmployeeNameE FROM ViewEmployessStatus where BranchID=" & CmbBranchName.SelectedValue & " and Active=0"
            End If
        Else
            If CmbBranchName.SelectedValue = 0 Then
                Str = "SELECT EmployeeCode,EmployeeNameE,EmployeeNameA FROM ViewEmployessStatus where Active=0"
            Else
                Str = "SELECT EmployeeCode,EmployeeNameE,EmployeeNameA FROM ViewEmployessStatus where BranchID=" & CmbBranchName.SelectedValue & " and Active=0"
            End If
        End If
        Clsmain.filldataset(CmbEmpName, Ds3, Str, "1")
        CmbEmpName.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Pressing Ctrl opens the search dialog (mode 9). A result other than "0" is written to the
    ''' combo's text, and errors are ignored by On Error Resume Next.
    ''' </summary>
    Private Sub CmbEmpNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CmbEmpNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey

                Dim frm As New FrmSearchData
                frm.Frm = 9
                frm.ShowDialog()

                If frm.NOR <> "0" Then
                    CmbEmpNo.Text = frm.NOR
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Keeps the name combo in step with the number: 0 resets the name, and any other choice looks
    ''' up the name by the code text in the current language. Lookup errors are swallowed.
    ''' </summary>
    Private Sub CmbEmpNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CmbEmpNo.SelectedIndexChanged

        Try
            If CmbEmpNo.SelectedValue = 0 Then
                CmbEmpName.SelectedValue = 0
            Else
                If currentLanguage = "ar-Sa" Then
                    CmbEmpName.Text = Clsmain.GetEnter4("ViewEmployessStatus", "EmployeeNameA", "EmployeeCode", CmbEmpNo.Text)
                Else
                    CmbEmpName.Text = Clsmain.GetEnter4("ViewEmployessStatus", "EmployeeNameE", "EmployeeCode", CmbEmpNo.Text)
                End If
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub CmbEmpName_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CmbEmpName.KeyUp
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.ControlKey

                Dim frm As New FrmSearchData
                frm.Frm = 9
                frm.ShowDialog()

                If frm.NOR <> "0" Then
                    CmbEmpNo.Text = frm.NOR
                End If

        End Select
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user choice, so the code's own writes to
    ''' CmbEmpName.Text from the number handler do not bounce back here. The reverse lookup finds
    ''' the code by the displayed name.
    ''' </summary>
    Private Sub CmbEmpName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles CmbEmpName.SelectionChangeCommitted
        Try
            If CmbEmpName.SelectedValue = 0 Then
                CmbEmpNo.SelectedValue = 0
            Else
                If currentLanguage = "ar-Sa" Then
                    CmbEmpNo.Text = Clsmain.GetEnter4("ViewEmployessStatus", "EmployeeCode", "EmployeeNameA", CmbEmpName.Text)
                Else
                    CmbEmpNo.Text = Clsmain.GetEnter4("ViewEmployessStatus", "EmployeeCode", "EmployeeNameE", CmbEmpName.Text)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnDetails_Click(sender As Object, e As EventArgs) Handles BtnDetails.Click
        LoadLeave()
    End Sub

    Private Sub CmbBranchName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBranchName.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Reloads the employee lists for the newly chosen branch. Setting the branch in code, as the
    ''' Ctrl search does, does not raise this event.
    ''' </summary>
    Private Sub CmbBranchName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles CmbBranchName.SelectionChangeCommitted
        GetEmp()
    End Sub
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    Private Sub CmbEmpName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbEmpName.SelectedIndexChanged

    End Sub

    Private Sub DataGridView2_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens the per-employee leave form as another MDI child of the same parent, passing the code
    ''' from the EmployeeCode1 column of the current row.
    ''' </summary>
    Private Sub DataGridView2_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView2.CellDoubleClick
        If DataGridView2.CurrentRow Is Nothing Then Exit Sub
        Dim frm As New FrmReportLeave
        frm.MdiParent = Me.MdiParent
        frm.EmpID = DataGridView2.CurrentRow.Cells("EmployeeCode1").Value.ToString()
        frm.Show()
    End Sub

    Private Sub CmbJobDepartment_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbJobDepartment.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Ctrl opens the search dialog in mode 17 and selects the returned department id unless the
    ''' result is "0".
    ''' </summary>
    Private Sub CmbJobDepartment_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CmbJobDepartment.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey

                Dim frm As New FrmSearchData
                frm.Frm = 17
                frm.ShowDialog()

                If frm.NOR <> "0" Then
                    Me.CmbJobDepartment.SelectedValue = frm.NOR
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Mode 16 search for branches. The value is set in code, so SelectionChangeCommitted does not
    ''' fire and the employee lists keep their current contents.
    ''' </summary>
    Private Sub CmbBranchName_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CmbBranchName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey


                Dim frm As New FrmSearchData
                frm.Frm = 16
                frm.ShowDialog()

                If frm.NOR <> "0" Then
                    Me.CmbBranchName.SelectedValue = frm.NOR
                End If

        End Select
    End Sub

    Private Sub CmbStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbStatus.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Mode 18 search for employee status; a result of "0" leaves the current selection unchanged.
    ''' </summary>
    Private Sub CmbStatus_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CmbStatus.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey

                Dim frm As New FrmSearchData
                frm.Frm = 18
                frm.ShowDialog()

                If frm.NOR <> "0" Then
                    Me.CmbStatus.SelectedValue = frm.NOR
                End If

        End Select
    End Sub

End Class
