' Fills an information window with the database file name and path, machine details from ClsReg,
' the program version, the active financial year read over SQL, and a status for the file. When
' Tdemo is 1, support details are fetched on a BackgroundWorker. The UI thread copies the inputs
' into a SupportInfoRequest, DoWork calls Clsmain.GETAPIINFORMATIONKEY and parses its JSON into a
' SupportInfoResult, and RunWorkerCompleted writes that result to the labels. ResetSupportFields
' restores the support placeholders before each status pass and whenever a fetch yields nothing.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Classes
Public Class FrmInformationSystem

    Dim Clsmain As New ClsClasses
    Dim ClsReg As New ClsRegisteration

    Private Sub FrmInformationSystem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' An exception here skips the remaining labels, but ShowYear and ShowFile still run
        ' because they sit outside the Try.
        Try
            ClsReg.GetInformationSystem()
            LBLFileName.Text = DBName
            LblLoction.Text = DbPath
            LBLCPU.Text = ClsReg.CPU
            LBLMP.Text = ClsReg.MAT
            LBLMyComputer.Text = My.Computer.Name
            LBLVisienNo.Text = "RES V" & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        ShowYear()
        ShowFile()
    End Sub

    Public Sub ShowYear()
        Try
            Using con As New SqlConnection(sqlconstring)
                Dim cmd As New SqlCommand
                cmd.Connection = con
                Dim Rs As SqlDataReader
                con.Open()
                cmd.CommandText = "Select * from FinancialYear where Status='True'"

                Rs = cmd.ExecuteReader
                ' Only the first matching row is shown; if no year has Status 'True', the three
                ' labels keep their earlier text.
                If Rs.Read Then
                    LBLYearName.Text = Rs.Item("FinancialName").ToString
                    LblBeginYear.Text = Rs.Item("BeginingFYGr").ToString
                    LblEndYear.Text = Rs.Item("EndingFYGr").ToString
                End If
                Rs.Close()
                cmd.Dispose()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Public Sub ShowFile()
        Try
            ' Clearing first means a status other than 1 never leaves support details from an
            ' earlier F4 pass on screen.
            ResetSupportFields()
            ' A Tdemo value outside 0, 1 and 2 leaves LBLFileStatus unchanged.
            If Val(Tdemo) = 0 Then
                LBLFileStatus.Text = Clsmain.GetMsg("DemoN")
            ElseIf Val(Tdemo) = 1 Then

                LBLFileStatus.Text = Clsmain.GetMsg("OriginalCopy")
                BeginLoadSupportInfo()

            ElseIf Val(Tdemo) = 2 Then
                LBLFileStatus.Text = Clsmain.GetMsg("DemoFinished")

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ResetSupportFields()
        LBLEndSupport.Text = "-"
        LBLSupport.Text = "-"
        LblCustomerNo.Text = "-"
        lblAmount.Text = "0"
        LBLSupport.ForeColor = Color.DarkSlateGray
        PictureBox1.Image = My.Resources.ImWait
    End Sub

    ''' <summary>
    ''' Carries the inputs to the worker thread so that DoWork reads no controls; the label values
    ''' are copied into it on the UI thread.
    ''' </summary>
    Private Class SupportInfoRequest
        Public InNo As String = ""
        Public InDate As String = ""
        Public InKeyNo As String = ""
        Public CPU As String = ""
        Public MAT As String = ""
    End Class

    ''' <summary>
    ''' The defaults match the ResetSupportFields placeholders, and Success stays False unless the
    ''' API returns at least one row.
    ''' </summary>
    Private Class SupportInfoResult
        Public Success As Boolean = False
        Public EndSupport As String = "-"
        Public Amount As String = "0"
        Public CustomerNo As String = "-"
        Public SupportFinished As Boolean = False
        Public LiSt As Integer = 0
    End Class

    Private WithEvents BwSupportInfo As New System.ComponentModel.BackgroundWorker

    Private Sub BeginLoadSupportInfo()
        ' Without an internet connection the support fields stay as ResetSupportFields left them.
        If Not Clsmain.ConnectToInternet Then
            Return
        End If

        ' The loading state is shown even when a fetch is already running; that fetch's completion
        ' then replaces the "..." values.
        SetSupportLoadingState()

        If BwSupportInfo.IsBusy Then
            Return
        End If

        Dim Request As New SupportInfoRequest
        Request.InNo = ClsReg.InNo
        Request.InDate = ClsReg.InDate
        Request.InKeyNo = ClsReg.InKeyNo
        Request.CPU = LBLCPU.Text
        Request.MAT = LBLMP.Text

        BwSupportInfo.RunWorkerAsync(Request)
    End Sub

    Private Sub SetSupportLoadingState()
        Cursor = Cursors.WaitCursor
        LBLEndSupport.Text = "..."
        LBLSupport.Text = "..."
        LblCustomerNo.Text = "..."
        lblAmount.Text = "..."

    End Sub

    Private Sub BwSupportInfo_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BwSupportInfo.DoWork
        Dim Request As SupportInfoRequest = DirectCast(e.Argument, SupportInfoRequest)
        Dim Result As New SupportInfoResult

        Try
            Dim ApiData As String
            ApiData = Clsmain.GETAPIINFORMATIONKEY(Request.InNo, Request.InDate, Request.InKeyNo, Request.CPU, Request.MAT, 15)
            Dim DT As DataTable = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(ApiData)

            If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                Dim Dat As Date

                ' End of support is one year after DateNew; the string is converted to a date
                ' before the year is added.
                Dat = DateAdd("yyyy", 1, DT.Rows(0).Item("DateNew").ToString)
                Result.Success = True
                Result.EndSupport = Format(Dat, "yyyy/MM/dd")
                ' For example, a Total of "250.5" gives " # 250.5 # ", and text that Val cannot
                ' read gives " # 0 # ".
                Result.Amount = " # " & Val(DT.Rows(0).Item("Total").ToString) & " # "
                Result.CustomerNo = DT.Rows(0).Item("UserName").ToString

                ' Formatting and converting back drops the time of day, so the comparison is by
                ' day and the end day itself counts as finished.
                Dim CurrentDate As Date = Format(Now, "yyyy/MM/dd")
                Result.SupportFinished = CurrentDate >= CDate(Result.EndSupport)

                ' Success is already True here, so if LicenseStatus cannot be converted, the
                ' exception is swallowed and the result keeps the filled fields with LiSt 0.
                Result.LiSt = Convert.ToInt32(DT.Rows(0).Item("LicenseStatus"))
            End If
        Catch
        End Try

        ' The empty Catch keeps exceptions out of e.Error, so a failed call arrives as a result
        ' with Success False.
        e.Result = Result
    End Sub

    Private Sub BwSupportInfo_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BwSupportInfo.RunWorkerCompleted
        Cursor = Cursors.Default

        ' This handler runs on the UI thread, so it can set controls directly.
        If e.Error IsNot Nothing OrElse e.Cancelled OrElse e.Result Is Nothing Then
            ResetSupportFields()
            Return
        End If

        Dim Result As SupportInfoResult = DirectCast(e.Result, SupportInfoResult)

        If Not Result.Success Then
            ResetSupportFields()
            Return
        End If

        LBLEndSupport.Text = Result.EndSupport
        lblAmount.Text = Result.Amount
        LblCustomerNo.Text = Result.CustomerNo

        ' LiSt 1 takes priority over the date check and also rewrites the file status in red,
        ' while the image stays the waiting one.
        If Result.LiSt = 1 Then

            LBLSupport.Text = Clsmain.GetMsg("SupportFinished")
            LBLFileStatus.Text = Clsmain.GetMsg("OriginalNotCopy")
            LBLSupport.ForeColor = Color.Red
            LBLFileStatus.ForeColor = Color.Red
            PictureBox1.Image = My.Resources.ImWait
            Return
        End If

        If Result.SupportFinished Then

            LBLSupport.Text = Clsmain.GetMsg("SupportFinished")
            LBLSupport.ForeColor = Color.Red
            PictureBox1.Image = My.Resources.ImFalse

        Else

            LBLSupport.Text = Clsmain.GetMsg("SupportCon")
            LBLSupport.ForeColor = Color.Green
            PictureBox1.Image = My.Resources.ImTrue
        End If

    End Sub

    ''' <summary>
    ''' Escape closes the form and F4 reloads the year and file status. Any other key goes on to the
    ''' base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = Keys.Escape Then

            Me.Close()
            ' Returning True marks the key as handled, so it does not reach the focused control.
            Return True
        ElseIf keyData = Keys.F4 Then
            ShowYear()
            ShowFile()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

End Class
