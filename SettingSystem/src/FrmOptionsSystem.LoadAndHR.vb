' Loads, shows and saves the system options form's settings: the HR settings row, the leave-day
' checks, the backup path and the posting defaults grid. Load fills the leave-day list and the
' combo defaults, reads the stored settings, binds the grid and checks the leave days, and only
' then sets the shared flag t to 1. ListBoxLeave_ItemCheck writes nothing to the database while t
' is 0; once t is nonzero, each check change is written at once through LeaveInsert. Saving runs
' Validations and then updates the HR row whose key ShowSettingHR put in TxtID.
Imports System.Data.SqlClient
Imports Classes
Partial Public Class FrmOptionsSystem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set on the first click, and also at the end of load, so later check changes reach the LeaveInsert writes.
    ''' </summary>
    Private Sub ListBoxLeave_Click(sender As Object, e As EventArgs) Handles ListBoxLeave.Click
        t = 1
    End Sub

    Private Sub ListBoxLeave_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ListBoxLeave.ItemCheck
        ' A t of 0 means the checks are being set by code, as DispayLeave does during load, so
        ' nothing is written back to the database then.
        If t <> 0 Then
            Dim selectedindex As Integer
            ' A checked item sends "0", which writes Status='True', and an unchecked item sends
            ' "1", which writes Status='False'. If the write fails, NewValue is set back to
            ' CurrentValue so the box keeps showing what the table holds.
            Select Case e.NewValue
                Case CheckState.Checked
                    selectedindex = e.Index
                    If Not CBool(LeaveInsert(selectedindex, "0")) Then e.NewValue = e.CurrentValue
                Case CheckState.Unchecked
                    selectedindex = e.Index
                    If Not CBool(LeaveInsert(selectedindex, "1")) Then e.NewValue = e.CurrentValue
            End Select
        End If
    End Sub
    ''' <summary>
    ''' ValueID is a zero-based list position. ValueID + 1 converts it to a number, so position 0
    ''' updates DayID 1 and position 6 updates DayID 7. Errors are shown and False is returned; the
    ''' connection is closed either way.
    ''' </summary>
    Public Function LeaveInsert(ByVal ValueID As String, ByVal FT As String)
        Dim sqlConnection1 As New System.Data.SqlClient.SqlConnection
        sqlConnection1.ConnectionString = SqlConstring
        ' The connection is opened before the Try, so a failure to open goes to the caller instead
        ' of the Catch below.
        sqlConnection1.Open()
        Dim cmd As New System.Data.SqlClient.SqlCommand
        cmd.Connection = sqlConnection1
        cmd.CommandType = CommandType.Text
        Try
            cmd.Parameters.Clear()
            ' Any FT other than "0" takes the Else branch and writes 'False'.
            If FT = "0" Then
                cmd.CommandText = "update LeaveDays set  Status='True' where DayID=@DayID"
            Else
                cmd.CommandText = "update LeaveDays set  Status='False' where DayID=@DayID"
            End If
            cmd.Parameters.AddWithValue("@DayID", ValueID + 1)
            ' LeaveInsert becomes True even when no row has that DayID, because the count of
            ' updated rows is not checked.
            Dim numberOfRecordsUpdated As Integer = cmd.ExecuteNonQuery()
            LeaveInsert = True
        Catch dd As System.Exception
            MessageBox.Show(dd.Message)
            LeaveInsert = False
        End Try
        cmd.Dispose()
        sqlConnection1.Close()
    End Function
    Private Sub FrmOptionsSystem_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Setting t back to 0 stops the ItemCheck writes while the next load sets the checks from
        ' the table.
        t = 0

    End Sub
    Private Sub FrmOptionsSystem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The language decides which name column fills ListBoxLeave. English also mirrors the
        ' layout with flipflop. A language other than these two leaves the list unfilled.
        If currentLanguage = "ar-Sa" Then
            Call Clsmain.FILLCOMBOBOX4("LeaveDays", "NameDayArb", "DayID", ListBoxLeave)
        ElseIf currentLanguage = "en-Us" Then
            Call Clsmain.FILLCOMBOBOX4("LeaveDays", "NameDayEng", "DayID", ListBoxLeave)
            flipflop()
        End If
        ' These fixed indexes are the defaults, set before the stored settings are read.
        My.Application.ChangeUICulture(currentLanguage)
        CmbTypeReport.SelectedIndex = 0
        CmbType.SelectedIndex = 0
        DUCalendar.SelectedIndex = 0
        DULanguege.SelectedIndex = 0
        CmbPrice.SelectedIndex = 2
        CmbPriceTransfer.SelectedIndex = 2
        CmbPriceDei.SelectedIndex = 1
        CmbQtyDei.SelectedIndex = 1
        Call FillDataBase()

        Call ShowSetting()
        Call LoadDisplayPost()
        ShowSettingHR()
        DispayLeave()
        ' t is set last, so the SetItemChecked calls in DispayLeave have already raised ItemCheck
        ' while t was still 0 and wrote nothing.
        t = 1

    End Sub

    Public Function ShowSettingHR()
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = SqlConstring

            Dim cmd As New SqlCommand
            cmd.Connection = cn
            cn.Open()

            Dim strSql As String

            ' Only the first row read is used. If there is no row, the controls keep their load
            ' defaults.
            strSql = "Select * from SettingSystemHR  "
            cmd.CommandText = strSql

            Dim oReader As SqlDataReader
            oReader = cmd.ExecuteReader()
            If oReader.Read() Then
                ' TxtID holds the key that SAVERECORDSETTING uses in its WHERE ID=@ID clause.
                TxtID.Text = oReader("ID").ToString
                ' Stored integers are list positions, so a stored 2 selects the third entry.
                DUDay.SelectedIndex = Val(oReader("DayMoType").ToString)
                CmbOverTime.SelectedIndex = oReader("ChOverTime").ToString
                CmbAbsentTime.SelectedIndex = oReader("ChAbsent").ToString
                CmbSettlemant.SelectedIndex = oReader("ChkBouns").ToString

                ' Val turns empty or non-numeric text into 0.
                TxtCloOne.Text = Val(oReader("ClosePeriodOne").ToString)
                TxtCloTwo.Text = Val(oReader("ClosePeriodTwo").ToString)
                TxtOpOne.Text = Val(oReader("OpenPeriodOne").ToString)
                TxtOpTwo.Text = Val(oReader("OpenPeriodTwo").ToString)
            End If
            oReader.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' When the read fails, TxtID is cleared, and a later save then has no valid ID to
            ' match.
            TxtID.Text = ""
        Finally
            cn.Close()
        End Try
    End Function
    Public Sub DispayLeave()
        ' Each list position i reads DayID i + 1, the same mapping LeaveInsert uses. Position 0
        ' reads DayID 1 and position 6 reads DayID 7. Each day opens its own connection.
        For i = 0 To 6
            Dim cn As New SqlConnection
            Try
                cn.ConnectionString = SqlConstring

                Dim cmd As New SqlCommand
                cmd.Connection = cn
                cn.Open()
                Dim strSql As String
                strSql = "SELECT *  FROM LeaveDays WHERE DayID=" & i + 1 & " "
                cmd.CommandText = strSql
                Dim oReader As SqlDataReader
                oReader = cmd.ExecuteReader()
                If oReader.Read() Then
                    ' Only a Status equal to "True" checks the item. Any other value unchecks it.
                    If oReader("Status") = "True" Then
                        ListBoxLeave.SetItemChecked(i, True)
                    Else
                        ListBoxLeave.SetItemChecked(i, False)
                    End If

                End If
                oReader.Close()
            Catch ex As Exception
            Finally
                cn.Close()
            End Try
        Next
    End Sub
    Sub FillDataBase()
        Call BindDatabaseNames(False, ListBoxNameDataBase)
        ' The current DBName becomes the selected item of the database list.
        ListBoxNameDataBase.SelectedItem = DBName
    End Sub
    Private Sub LoadDisplayPost()
        Try
            Dim MyDsGrid As New DataSet
            Dim con As New SqlConnection
            Dim DaGrid As SqlDataAdapter
            con.ConnectionString = SqlConstring
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
            ' Only MainDataDefault rows with MDDFrmValue 4 and one of the listed MDDValueNo values
            ' are loaded into the grid.
            Dim str As String = "SELECT MDDCode,MDDValueNo,MDDName,MDDNameEng,PostAuto FROM MainDataDefault where  MDDFrmValue=4 and MDDValueNo in (1,2,3,4,5,6,7,9,10,12,13,14,15,17,18,19,21,22,23,24,28,30,31,37)"
            DaGrid = New SqlDataAdapter(str, con)
            MyDsGrid.Clear()
            DaGrid.Fill(MyDsGrid, "MainDataDefault")
            DGVPOST.DataSource = MyDsGrid.Tables(0)
            DaGrid.Dispose()
            con.Close()
        Catch dd As System.Exception
            MessageBox.Show(dd.Message)
        End Try
    End Sub
    Private Sub FillData()
        Try
            ' Each row's header shows the Arabic or the English name, chosen by the language. A
            ' null name cell throws, and the empty Catch then stops the remaining rows.
            For Each row As DataGridViewRow In DGVPOST.Rows
                If (Not row.IsNewRow) Then
                    If currentLanguage = "ar-Sa" Then
                        row.HeaderCell.Value = row.Cells("MDDName").Value.ToString
                    ElseIf currentLanguage = "en-Us" Then
                        row.HeaderCell.Value = row.Cells("MDDNameEng").Value.ToString
                    End If
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub
    Sub flipflop()
        ' Only controls placed directly on a TabPage that is a child of a top-level control are
        ' moved. Controls nested deeper move with their parent.
        For Each ctrl As Control In Me.Controls
            For Each ctrltab As Control In ctrl.Controls
                If TypeOf ctrltab Is TabPage Then
                    For Each ctloftab As Control In ctrltab.Controls
                        With ctloftab
                            ' The new Left is TabPage width − (Left + Width), which mirrors the
                            ' control across the page. For example, a page 600 wide with a control
                            ' at Left 50 and Width 100 puts the control at Left 450.
                            .Location = New Point(Val(ctrltab.Width - (ctloftab.Left + ctloftab.Width)), .Top)
                        End With
                    Next
                End If
            Next
        Next
    End Sub

    Private Sub BtnPath_Click(sender As Object, e As EventArgs) Handles BtnPath.Click
        Try
            Dim FolderBrowserDialog1 As New FolderBrowserDialog
            With FolderBrowserDialog1
                .RootFolder = Environment.SpecialFolder.Desktop
                .SelectedPath = "c:\windows"
                .Description = Clsmain.GetMsg("SelectPlasecopyN")
                If (.ShowDialog() = DialogResult.OK) Then
                    ' "0" sends the chosen folder to the backup path box.
                    BackupBath(.SelectedPath, "0")

                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Public Function BackupBath(ByVal BaNa As String, ByVal Ty As String)
        Try
            Dim CTT As String
            CTT = BaNa
            ' The last character decides whether a backslash is added. "C:\Backup" becomes
            ' "C:\Backup\", while "C:\" stays as it is. An empty path throws in Substring, the
            ' Catch swallows it, and no box is changed.
            CTT = CTT.Substring(CTT.Length - 1)

            If CTT = "\" Then
                BackupBath = BaNa
            Else
                BackupBath = BaNa & "\"
            End If
            ' Ty is compared as a number, so "0" fills TxtBackupPath and any other number fills
            ' TxtArchivePath.
            If Ty = 0 Then
                TxtBackupPath.Text = BackupBath
            Else
                TxtArchivePath.Text = BackupBath
            End If

        Catch ex As Exception
        End Try
    End Function
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then

            ' Saving happens only after Validations passes, in this order: language, HR settings,
            ' then SAVERECORD.
            Call CangeLang()
            Call SAVERECORDSETTING()
            Call SAVERECORD()
        End If
    End Sub
    Sub SAVERECORDSETTING()
        Dim cn As New SqlConnection
        cn.ConnectionString = SqlConstring
        cn.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = cn
        cmd.CommandType = CommandType.Text
        Try
            cmd.Parameters.Clear()
            'ChkBouns,ChOverTime,ChAbsent,OpenPeriodOne,ClosePeriodOne,OpenPeriodTwo,ClosePeriodTwo,DayMoType
            cmd.CommandText = "Update SettingSystemHR Set ChkBouns=@ChkBouns,ChOverTime=@ChOverTime,ChAbsent=@ChAbsent,OpenPeriodOne=@OpenPeriodOne,ClosePeriodOne=@ClosePeriodOne,OpenPeriodTwo=@OpenPeriodTwo,ClosePeriodTwo=@ClosePeriodTwo,DayMoType=@DayMoType Where ID=@ID"
            ' Values are set by index below, so the order of these Add calls must match the
            ' indexes 0 to 8.
            cmd.Parameters.Add("@ChkBouns", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ChOverTime", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ChAbsent", SqlDbType.Int).Direction = ParameterDirection.Input

            cmd.Parameters.Add("@OpenPeriodOne", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ClosePeriodOne", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@OpenPeriodTwo", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ClosePeriodTwo", SqlDbType.Float).Direction = ParameterDirection.Input

            cmd.Parameters.Add("@DayMoType", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ID", SqlDbType.Int).Direction = ParameterDirection.Input

            cmd.Parameters(0).Value = CmbSettlemant.SelectedIndex
            cmd.Parameters(1).Value = CmbOverTime.SelectedIndex
            cmd.Parameters(2).Value = CmbAbsentTime.SelectedIndex
            cmd.Parameters(3).Value = Val(TxtOpOne.Text)
            cmd.Parameters(4).Value = Val(TxtCloOne.Text)
            cmd.Parameters(5).Value = Val(TxtOpTwo.Text)
            cmd.Parameters(6).Value = Val(TxtCloTwo.Text)
            cmd.Parameters(7).Value = DUDay.SelectedIndex
            ' An empty or non-numeric TxtID can't convert to the Int parameter, so ExecuteNonQuery
            ' fails and the Catch shows the message.
            cmd.Parameters(8).Value = TxtID.Text

            Dim N As Integer = cmd.ExecuteNonQuery()
        Catch DD As System.Exception
            MessageBox.Show(DD.Message)
        End Try
        cmd.Dispose()
        cn.Close()
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    Function Validations() As Boolean
        Dim ch As Boolean = True
        ' A backup path is required only when CkCreateBEP is checked.
        If CkCreateBEP.Checked = True Then
            If TxtBackupPath.Text = "" Then
                MessageBox.Show(Clsmain.GetMsg("SelectTxtNameN"), Clsmain.GetMsg("HeaderRepN"))
                TxtBackupPath.Focus()
                ch = False
            End If
        Else
        End If
        Return ch
    End Function
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Enter is turned into Tab, which moves focus to the next control. F5 saves and Escape
        ' closes, but only while their buttons are enabled. Any other key goes to the base
        ' handling.
        If keyData = Keys.Enter Then
            Call SendKeys.Send("{TAB}")
            Return True
        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then
                Call BTNSAVEANDUPDATERECORD()
                Return True
            Else
            End If
        ElseIf keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then
                Call Me.Close()
                Return True
            Else
            End If
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
