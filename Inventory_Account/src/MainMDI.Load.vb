Imports System.Data.SqlClient

''' <summary>
''' MainMDI's start (Load, Shown), its timers and idle timeout, and the helpers its menu handlers use to keep
''' one window of a screen (NOtOpen, NOtOpen1, ISMDIChiled).
''' </summary>
Partial Public Class MainMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the status bar (user, branch, dates), starts the idle timeout when the user has one
    ''' (UsersData.MinuteWait) and the electronic orders timer when the branch receives orders.
    ''' </summary>
    Private Sub MainMDI_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            TsUserNameR.Text = ReadValue("Select UserName From UsersData Where UserID=@p0", UserLoginID)
            TsBranchNameR.Text = ReadValue("Select " & If(currentLanguage = "ar-Sa", "BWBrWaName", "BWBrWaNameEng") & " From BranchsAndWarehouse Where BWCode=@p0", BranchID)
            TsDateM.Text = Format(Now, "yyyy/MM/dd")
            Dim H As New Globalization.HijriCalendar
            TsDateH.Text = H.GetYear(Now) & "/" & Format(H.GetMonth(Now), "00") & "/" & Format(H.GetDayOfMonth(Now), "00")
            BtnSynprogress.Visible = False

            Dim Minutes As Integer = Val(ReadValue("Select MinuteWait From UsersData Where UserID=@p0", UserLoginID))
            If Minutes > 0 Then IdleDetector = New IdleTimeout(Minutes)
        Catch ex As Exception
        End Try

        Clsmain.LoadBranchElectronicOrdersSetting()
        ElectronicOrdersTimer = New System.Windows.Forms.Timer
        ElectronicOrdersTimer.Interval = Math.Max(1, Clsmain.ElectronicOrdersCheckPeriod) * 1000
        TsElectronicOrders.Visible = Clsmain.ReceiveElectronicOrders
        ElectronicOrdersTimer.Enabled = Clsmain.ReceiveElectronicOrders
    End Sub

    ''' <summary>
    ''' A copy still in its trial opens the information screen (the trial state) first; a database
    ''' not set up yet (SettingSystem.ShowSetup 0, which the setup screen sets to 1 when it saves)
    ''' opens the setup screen; then the synchronization starts when there is a connection.
    ''' </summary>
    Private Sub MainMDI_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Val(Tdemo) <> 1 Then ShowInformation()
        Try
            If Val(ReadValue("Select ShowSetup From SettingSystem")) = 0 Then
                Dim Setup As New FrmSettingSetup
                Setup.MdiParent = Me
                Setup.Show()
            End If
        Catch ex As Exception
        End Try
        SynchronizAuto()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        TSTime.Text = Format(Now, "hh:mm:ss tt")
    End Sub

    ''' <summary>The branch's electronic orders not yet done, counted on the status bar.</summary>
    Private Sub ElectronicOrdersTimer_Tick(sender As Object, e As EventArgs) Handles ElectronicOrdersTimer.Tick
        Try
            TsElectronicOrders.Text = Clsmain.GetMsg("NewOrders") & " : " & Val(ReadValue("Select Count(*) from OrderInvoices where BranchID=@p0 And FinancialID=@p1 And Done=0", BranchID, FinancialID))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>No input for the user's minutes: the session ends.</summary>
    Private Sub IdleDetector_TimedOut(sender As Object, e As EventArgs) Handles IdleDetector.TimedOut
        EndSession()
    End Sub

    ''' <summary>
    ''' The session ends (log out, idle timeout): the idle detector stops, the open screens and MainMDI close, and
    ''' the start (ModMain) shows the sign-in again.
    ''' </summary>
    Private Sub EndSession()
        If IdleDetector IsNot Nothing Then IdleDetector.Dispose()
        SignOut = True
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f IsNot Me Then f.Close()
        Next
        Me.Close()
    End Sub

    Private Function ReadValue(ByVal sql As String, ByVal ParamArray values() As Object) As String
        Using con As New SqlConnection(SqlConstring), cmd As New SqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            con.Open()
            Dim v As Object = cmd.ExecuteScalar()
            Return If(v Is Nothing OrElse IsDBNull(v), "", v.ToString)
        End Using
    End Function

    Private Function ISMDIChiled(ByVal MDIChildFromName As String) As Boolean
        Dim RetValue As Boolean = False
        For Each f As Form In Me.MdiChildren
            If TypeName(f).ToUpper = MDIChildFromName.ToUpper Then
                RetValue = True
                f.Activate()
                If f.WindowState = FormWindowState.Minimized Then
                    f.WindowState = FormWindowState.Normal
                End If
                Exit For
            End If
        Next
        Return RetValue
    End Function

    Private Function NOtOpen(ByVal frm As String) As Boolean
        NOtOpen = False
        For Each c As Form In Me.MdiChildren
            If UCase(c.Name) = UCase(frm) Then
                NOtOpen = True
                c.Show()
                c.BringToFront()
                Exit For
            End If
        Next
    End Function

    ''' <summary>As NOtOpen, but an open window is left as it is.</summary>
    Private Function NOtOpen1(ByVal frm As String) As Boolean
        NOtOpen1 = False
        For Each c As Form In Me.MdiChildren
            If UCase(c.Name) = UCase(frm) Then
                NOtOpen1 = True
                Exit For
            End If
        Next
    End Function
End Class
