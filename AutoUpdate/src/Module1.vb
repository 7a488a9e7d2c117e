Imports System.Net
Imports System.Xml
Imports System.IO
Module Module1
    Friend myForm As Form1
    Friend ExeFile As String
    Friend ApplicationName As String = "Braterix_ApplicationAccounting"
    Dim RemoteUri As String
    Dim Key As String
    Dim ManifestFile As String
    Dim UserID As String
    Dim CommandLine As String
    Private ReadOnly DataBasePath As String = "SOFTWARE\Braterix\Common"

    Public Sub Main()

        Try

            ' The whole command line is one string split on "|": the program to start afterwards,
            ' the remote base address, the manifest file name and the user ID, in that order. With
            ' fewer than four parts, the indexing throws and the Catch below ends the process with
            ' exit code 0.
            Dim tmp As String = Command()
            Dim APP_Data() As String
            APP_Data = Split(tmp, "|")
            ExeFile = APP_Data(0)
            RemoteUri = APP_Data(1)
            ManifestFile = APP_Data(2)
            UserID = APP_Data(3)

            ' An empty program, address or manifest name ends the process with exit code 1 before
            ' any window shows, while an empty user ID is accepted.
            If (ExeFile = "" Or RemoteUri = "" Or ManifestFile = "") Then
                Environment.Exit(1)
            End If

            ' The form is shown and pumped before ProcessUpdate because the whole update runs on
            ' this thread before Application.Run starts the message loop, so labels and progress
            ' bars repaint only through the DoEvents calls.
            myForm = New Form1
            myForm.Label1.Text = "Checking for application update, please wait!..."
            myForm.Show()
            Application.DoEvents()
            ProcessUpdate()

            Application.Run(myForm)
        Catch ex As Exception
            MsgBox(ex.ToString)
            Environment.Exit(0)
        End Try
    End Sub

    Public Sub ProcessUpdate()
        Dim wc As New WebClient
        Try
            myForm.Label2.Text = "download manifest..."
            Application.DoEvents()
            ' The manifest address is RemoteUri followed directly by the file name, so RemoteUri
            ' must end with its own separator. On failure the error is shown and nothing else
            ' runs: no files, no script, no launch.
            wc.DownloadFile(RemoteUri & ManifestFile, Application.StartupPath & "\" & ManifestFile)
            myForm.Label2.Text = "download manifest done"
            Application.DoEvents()
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
            Exit Sub
        End Try

        Try
            Dim xn As XmlNode
            Dim xTNList As XmlNodeList

            'Load manifest
            Dim xTnod As XmlDocument = New XmlDocument
            xTnod.Load(Application.StartupPath & "\" & ManifestFile)
            ' Each /update/name element describes one file: its "file" attribute, then three child
            ' elements read by position (path relative to the application folder, version, date),
            ' so their order in the manifest matters.
            xTNList = xTnod.SelectNodes("/update/name")

            ' The maximum is the number of entries, and the loop increments once per entry whether
            ' or not the entry is downloaded.
            InitProgress(xTNList.Count)
            'Delete temp folder if it exists
            Dim sExists As Boolean
            ' Clearing Temp means the final copy puts only this run's downloads over the
            ' application folder.
            sExists = System.IO.Directory.Exists(Application.StartupPath & "\" & "Temp")
            If sExists = True Then
                Directory.Delete(Application.StartupPath & "\" & "Temp", True)
            End If

            'Files loop
            Dim vFile As Object
            Dim vFileMajorPart As Object
            Dim vFileVersion As Object
            Dim vDate As Object
            Dim bDone As Boolean


            For Each xn In xTNList

                ' init
                vFile = xn.Attributes.GetNamedItem("file").Value
                vFileMajorPart = xn.ChildNodes.Item(0).InnerText
                vFileVersion = xn.ChildNodes.Item(1).InnerText
                vDate = xn.ChildNodes.Item(2).InnerText

                'Folder path for storage
                Dim strFolderPath As String
                strFolderPath = Application.StartupPath & "\" & Now.TimeOfDay.TotalMilliseconds
                Dim vDestFile As String
                bDone = False
                vDestFile = Application.StartupPath & "\" & vFileMajorPart
                'Check if file is older than the version being checked
                Dim vNewDate As Date
                ' The manifest date is read in French culture format (day before month) and is
                ' compared below with the local file's last-write time in UTC.
                vNewDate = Convert.ToDateTime(vDate.ToString, System.Globalization.CultureInfo.CreateSpecificCulture("fr-FR"))
                Dim fExists As Boolean
                fExists = File.Exists(vDestFile)
                ' An entry is downloaded when its file is missing. With a version given, it is
                ' downloaded when that version is greater than the file's own, or else when the
                ' manifest date is later than the file's last write. Without a version, only the
                ' date decides.
                If (fExists = False) Then
                    bDone = True
                Else
                    If vFileVersion <> "" Then ' have version
                        Dim sFileVersion As String
                        Dim fvi As FileVersionInfo
                        fvi = FileVersionInfo.GetVersionInfo(vDestFile)
                        Dim vNewMajorPart As Boolean
                        vNewMajorPart = IsNumeric(vFileVersion)
                        sFileVersion = GetVersion(CStr(vFileVersion))

                        bDone = sFileVersion > (GetVersion(fvi.FileMajorPart & "." & fvi.FileMinorPart & "." & fvi.FileBuildPart & "." & fvi.FilePrivatePart))
                        If Not bDone Then
                            bDone = vNewDate > File.GetLastWriteTimeUtc(vDestFile)
                        End If
                    Else
                        bDone = vNewDate > File.GetLastWriteTimeUtc(vDestFile)
                    End If
                End If
                'Create NEW temp folder to copy files and set permission
                Try
                    If Not System.IO.Directory.Exists(Application.StartupPath & "\" & "Temp") Then
                        System.IO.Directory.CreateDirectory(Application.StartupPath & "\" & "Temp")
                    End If
                    Dim DirInfo As New System.IO.DirectoryInfo(Application.StartupPath & "\" & "Temp")
                    Dim DirAcl As System.Security.AccessControl.DirectorySecurity = DirInfo.GetAccessControl()
                    ' Protecting the rules and dropping inherited ones leaves Temp with only the
                    ' two Administrators rules added next. A system without Windows access rules
                    ' skips this silently, and other errors are shown while the loop goes on.
                    DirAcl.SetAccessRuleProtection(True, False)
                    Dim AccessRule2 As System.Security.AccessControl.FileSystemAccessRule = New System.Security.AccessControl.FileSystemAccessRule("Administrators", System.Security.AccessControl.FileSystemRights.Modify, System.Security.AccessControl.InheritanceFlags.ContainerInherit Or System.Security.AccessControl.InheritanceFlags.ObjectInherit, System.Security.AccessControl.PropagationFlags.None, System.Security.AccessControl.AccessControlType.Allow)
                    Dim AccessRule As System.Security.AccessControl.FileSystemAccessRule = New System.Security.AccessControl.FileSystemAccessRule("Administrators", System.Security.AccessControl.FileSystemRights.FullControl, System.Security.AccessControl.InheritanceFlags.ContainerInherit Or System.Security.AccessControl.InheritanceFlags.ObjectInherit, System.Security.AccessControl.PropagationFlags.None, System.Security.AccessControl.AccessControlType.Allow)
                    DirAcl.AddAccessRule(AccessRule2)
                    DirAcl.AddAccessRule(AccessRule)
                    DirInfo.SetAccessControl(DirAcl)
                Catch ex As PlatformNotSupportedException ' no Windows ACLs to set (Mono)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                ' The download happens only when the manifest path, resolved against Temp, stays
                ' inside Temp. A path climbing out with ".." or a rooted path is skipped, although
                ' progress still advances.
                If bDone AndAlso IsInsideFolder(Application.StartupPath & "\" & "Temp", CStr(vFileMajorPart)) Then 'File needs to be updated
                    myForm.Label2.Text = "Update file " & vFileMajorPart & "..."
                    Application.DoEvents()

                    ' The downloaded copy's last-write time is then set to the manifest date, so
                    ' the next run's date check finds it current and skips it unless a greater
                    ' version appears.
                    wc.DownloadFile(RemoteUri & vFileMajorPart, Application.StartupPath & "\" & "Temp" & "\" & vFileMajorPart)
                    'change date modified
                    File.SetLastWriteTimeUtc(Application.StartupPath & "\" & "Temp" & "\" & vFileMajorPart, vNewDate)

                End If

                IncrementProgress()

            Next xn
            ' Copying only after every entry is processed means an exception during any download
            ' jumps to the outer Catch and leaves the application folder untouched. Existing files
            ' are overwritten and subfolders are kept.
            CopyDirectory(Application.StartupPath & "\" & "Temp" & "\", Application.StartupPath & "\")


            'Copy CustomizedReports files
            Try
                ' A missing CustomizedReports folder throws from GetFiles inside CopyDirectory,
                ' and the error is ignored here.
                CopyDirectory(Application.StartupPath & "\" & "CustomizedReports" & "\", Application.StartupPath & "\")
            Catch ex As Exception
            End Try
            ' The manifest is deleted only on this successful path, so after a failure the
            ' downloaded manifest stays in the application folder.
            File.Delete(Application.StartupPath & "\" & ManifestFile)
            myForm.Label1.Text = "Application update complete!"
            Application.DoEvents()

            'Run DataBase Update Script
            Dim ScriptCommand As String
            ScriptCommand = "sqlcmd -S " & GetRegValue(ApplicationName, "DataPath") & " -i " & Application.StartupPath & "\updatescript.sql" & " -o " & Application.StartupPath & "\output-script.txt" & ""
            ScriptCommand = "sqlcmd -S " & GetRegValue(ApplicationName, "DataPath") & " -U " & GetRegValue(ApplicationName, "UserName") & " -P " & GetRegValue(ApplicationName, "UserPassword") & " -i " & Application.StartupPath & "\updatescript.sql" & " -o " & Application.StartupPath & "\output-script.txt" & ""

            ' AppTyp chooses the sqlcmd login: 0 connects with no user name or password, and 1
            ' passes the user name and password stored in the registry. Any other value runs no
            ' script. The script updatescript.sql is read from the application folder and its
            ' output goes to output-script.txt.
            If CStr(GetRegValue(ApplicationName, "AppTyp")) = 0 Then
                RunCommandCom("sqlcmd -S " & QuoteArg(GetRegValue(ApplicationName, "DataPath")) & " -i " & QuoteArg(Application.StartupPath & "\updatescript.sql") & " -o " & QuoteArg(Application.StartupPath & "\output-script.txt") & "", "", True)
            ElseIf CStr(GetRegValue(ApplicationName, "AppTyp")) = 1 Then
                RunCommandCom("sqlcmd -S " & QuoteArg(GetRegValue(ApplicationName, "DataPath")) & " -U " & QuoteArg(GetRegValue(ApplicationName, "UserName")) & " -P " & QuoteArg(GetRegValue(ApplicationName, "UserPassword")) & " -i " & QuoteArg(Application.StartupPath & "\updatescript.sql") & " -o " & QuoteArg(Application.StartupPath & "\output-script.txt") & "", "", True)
            End If


            'launch application
            Dim psiApplication As New ProcessStartInfo(Path.Combine(Application.StartupPath, ExeFile))
            ' The program is started right after sqlcmd is launched, without waiting for the
            ' script to finish.
            psiApplication.Arguments = CommandLine
            Process.Start(psiApplication)

        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try


    End Sub
    ''' <summary>
    ''' The version must have at least four dot-separated numeric parts. Fewer parts, or a
    ''' non-numeric part, throws, and the outer Catch in ProcessUpdate shows the error and stops the
    ''' update before anything is copied.
    ''' </summary>
    Private Function GetVersion(ByVal Version As String) As String
        Dim vVersion() As String
        vVersion = Split(Version, ".")
        Return String.Format("{0:00000}{1:00000}{2:00000}{3:00000}", Int(vVersion(0)), Int(vVersion(1)), Int(vVersion(2)), Int(vVersion(3)))
    End Function

    Private Sub InitProgress(ByVal lMax As Long)
        myForm.ProgressBar1.Value = 0
        myForm.ProgressBar1.Maximum = lMax
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' The value stops at Maximum, so extra calls leave the bar full rather than throwing.
    ''' </summary>
    Private Sub IncrementProgress()
        With myForm.ProgressBar1
            If .Value < .Maximum Then
                .Value = .Value + 1
            End If
        End With
        Application.DoEvents()
    End Sub
    Private Sub IncrementProgress2()
        With myForm.ProgressBar2
            If .Value < .Maximum Then
                .Value = .Value + 1
            End If
        End With
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Processes are matched by the program name without ".exe", ignoring case. CloseMainWindow
    ''' asks each window to close rather than ending the process.
    ''' </summary>
    Public Sub KillAppExe()
        Dim sExeFile As String
        Dim I As Integer
        Dim PL As Process()

        sExeFile = (ExeFile.Replace(".exe", ""))
        'get the list of all processes currently running
        PL = Process.GetProcesses
        For I = 0 To PL.Length - 1
            'compare the process name with all the processes currently running
            If UCase(PL(I).ProcessName) = UCase(sExeFile) Then
                'close the main window of the process
                PL(I).CloseMainWindow()
            End If
        Next I
    End Sub

    ''' <summary>
    ''' Relative names are cut from each full path by the length of sOriginal, so sOriginal must be
    ''' a prefix of the paths DirectoryInfo reports. A folder whose listing is denied is skipped,
    ''' and errors while copying subfolders are swallowed.
    ''' </summary>
    Private Sub CopyDirectory(ByVal sOriginal As String, ByVal sDestination As String)
        Dim DirInfo As New System.IO.DirectoryInfo(sOriginal)

        System.IO.Directory.CreateDirectory(sDestination)
        'Copy all the files
        Dim aryFiles As System.IO.FileInfo()
        Dim fiFile As System.IO.FileInfo
        Try
            aryFiles = DirInfo.GetFiles()
        Catch ex As UnauthorizedAccessException
            Exit Sub ' throws an 'Access denied" exception here
        End Try

        For Each fiFile In aryFiles
            myForm.Label3.Text = "Copy file " + fiFile.FullName.Substring(sOriginal.Length()) + "..."
            Application.DoEvents()
            System.IO.File.Copy(fiFile.FullName, sDestination & "\" & fiFile.FullName.Substring(sOriginal.Length()), True)
            IncrementProgress2()
        Next
        'Copy all the folders
        Dim DirectoryArray() As System.IO.DirectoryInfo
        Dim Dirt As System.IO.DirectoryInfo
        Try
            DirectoryArray = DirInfo.GetDirectories()
            For Each Dirt In DirectoryArray
                Application.DoEvents()
                CopyDirectory(Dirt.FullName, sDestination & "\" & Dirt.FullName.Substring(sOriginal.Length()))
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The command runs through cmd.exe: /K keeps the console window open after the command, /C
    ''' closes it. The process is started and not waited on.
    ''' </summary>
    Private Sub RunCommandCom(command As String, arguments As String, permanent As Boolean)
        Dim p As Process = New Process()
        Dim pi As ProcessStartInfo = New ProcessStartInfo()
        pi.Arguments = " " & If(permanent = True, "/K", "/C") & " " & command & " " & arguments
        pi.FileName = "cmd.exe"
        p.StartInfo = pi
        p.Start()
    End Sub

    ''' <summary>
    ''' The base path gets exactly one trailing separator, so a sibling folder such as Temp2 does
    ''' not count as inside Temp. Any error while resolving the path, such as invalid characters,
    ''' yields False.
    ''' </summary>
    Private Function IsInsideFolder(ByVal baseFolder As String, ByVal relativePath As String) As Boolean
        Try
            Dim basePath As String = Path.GetFullPath(baseFolder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
            Dim fullPath As String = Path.GetFullPath(Path.Combine(basePath, relativePath))
            Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Inner double quotes are removed before wrapping, so the value cannot close the quoting
    ''' early, and Nothing becomes an empty quoted argument.
    ''' </summary>
    Private Function QuoteArg(ByVal value As Object) As String
        Return """" & Replace(CStr(value), """", "") & """"
    End Function

    ''' <summary>
    ''' Values are read from the current user's registry under DataBasePath and then RegKey. A
    ''' missing key makes OpenSubKey return Nothing, the call on it throws, and "" is returned,
    ''' while a missing value in an existing key returns Nothing.
    ''' </summary>
    Private Function GetRegValue(ByVal RegKey As String, ByVal VarName As String) As Object
        Try
            Dim SubKey As String
            SubKey = DataBasePath & "\" & RegKey
            Dim regKey1 As Microsoft.Win32.RegistryKey
            regKey1 = My.Computer.Registry.CurrentUser.OpenSubKey(SubKey)
            Return regKey1.GetValue(VarName)
        Catch ex As Exception
            Return ""
        End Try

    End Function
End Module
