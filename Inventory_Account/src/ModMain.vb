''' <summary>
''' The start of the main program: the connection settings (as Classes reads them), the trial check of
''' ClsRegisteration, then the sign-in (FrmSignIn) and MainMDI; a log out shows the sign-in again.
''' </summary>
Module ModMain
    ''' <summary>
    ''' The trial state of this run, ClsRegisteration.Demo after the check: 0 trial, 1 registered copy,
    ''' 2 trial finished. FrmInformationSystem shows it.
    ''' </summary>
    Public Tdemo As String = "0"

    ''' <summary>The signed-in user's permissions for the branch, read by this part's screens when they load.</summary>
    Public PermissionString As String = ""

    ''' <summary>Set when MainMDI closes by a log out (its menu or the idle timeout): the start signs in again.</summary>
    Public SignOut As Boolean = False

    Public Sub Main()
        Application.EnableVisualStyles()
        LoadConnectionSettings()
        ' The point of sale keeps its own copy of the connection and session values (the sign-in sets the session's).
        PointOfSales.SqlConstring = Classes.SqlConstring
        PointOfSales.currentLanguage = Classes.currentLanguage
        CheckRegisteration()
        If Val(Tdemo) = 2 Then
            MessageBox.Show(ClsClasses.GetMsg("DemoFinished"), ClsClasses.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Do
            SignOut = False
            Using Frm As New FrmSignIn
                If Frm.ShowDialog() <> DialogResult.OK Then Exit Sub
            End Using
            Application.Run(New MainMDI)
        Loop While SignOut
    End Sub

    ''' <summary>
    ''' Counts this run as a trial use (SetInformationDemo does so only while no key is stored), then
    ''' reads the state back (GetInformationSystem) into Tdemo.
    ''' </summary>
    Public Sub CheckRegisteration()
        Dim ClsReg As New ClsRegisteration
        ClsReg.SetInformationDemo()
        ClsReg.GetInformationSystem()
        Tdemo = ClsReg.Demo.ToString
    End Sub
End Module
