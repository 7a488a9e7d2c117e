Imports System.IO
Imports Xunit

Public Class AutoUpdateTests
    Implements IClassFixture(Of FreshDatabase)
    ''' <summary>
    ''' The update job, as a user starts it: a newer file listed in the manifest is fetched and copied over the
    ''' program's copy, an up-to-date one is left alone, the update script goes to sqlcmd through cmd.exe, and
    ''' the named program (the main program, in a copy of bin/) is started again and stays up; the script's
    ''' change is seen in the database. The same when the updater is started from another folder.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub UpdateFetchesNewerFilesLeavesCurrentOnesAndStartsTheProgram(FromOtherFolder As Boolean)
        Dim root As String = Path.Combine(Path.GetTempPath(), "autoupdate-" & Guid.NewGuid().ToString("N"))
        Dim srv As String = Path.Combine(root, "srv"), app As String = Path.Combine(root, "app")
        Directory.CreateDirectory(srv) : Directory.CreateDirectory(app)
        Dim bin As String = Path.GetDirectoryName(GetType(AutoUpdateTests).Assembly.Location)
        For Each F As String In Directory.GetFiles(bin)
            File.Copy(F, Path.Combine(app, Path.GetFileName(F)))
        Next
        File.WriteAllText(Path.Combine(srv, "newer.txt"), "from the server")
        File.WriteAllText(Path.Combine(srv, "same.txt"), "from the server")
        File.WriteAllText(Path.Combine(app, "newer.txt"), "old")
        File.SetLastWriteTimeUtc(Path.Combine(app, "newer.txt"), New Date(2020, 1, 1))
        File.WriteAllText(Path.Combine(app, "same.txt"), "local")
        File.SetLastWriteTimeUtc(Path.Combine(app, "same.txt"), New Date(2026, 1, 1))
        Dim table As String = "AutoUpdateCheck" & Guid.NewGuid().ToString("N").Substring(0, 8)
        File.WriteAllText(Path.Combine(app, "updatescript.sql"), "USE [" & Classes.DBName & "]" & vbLf & "GO" & vbLf & "CREATE TABLE " & table & " (ID int)" & vbLf & "GO" & vbLf)
        File.WriteAllText(Path.Combine(srv, "manifest.xml"),
            "<update><name file=""newer.txt""><file>newer.txt</file><version></version><date>10/12/2026 10:00:00</date></name>" &
            "<name file=""same.txt""><file>same.txt</file><version></version><date>01/01/2025 10:00:00</date></name></update>")

        Dim psi As New ProcessStartInfo("mono", If(FromOtherFolder, "app/", "") & "AutoUpdate.exe ""Inventory_Account.exe|file://" & srv & "/|manifest.xml|1""")
        psi.WorkingDirectory = If(FromOtherFolder, root, app)
        psi.UseShellExecute = False
        psi.EnvironmentVariables("PATH") = bin & ":" & Environment.GetEnvironmentVariable("PATH")
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim updater As Process = Process.Start(psi), Program As Process = Nothing
        Try
            Dim waited As Integer = 0
            While Program Is Nothing AndAlso waited < 60000
                Threading.Thread.Sleep(250) : waited += 250
                Program = Started(app)
            End While
            Assert.True(Program IsNot Nothing, "the program was not started again")
            Assert.Equal("from the server", File.ReadAllText(Path.Combine(app, "newer.txt")))
            Assert.Equal("local", File.ReadAllText(Path.Combine(app, "same.txt")))
            waited = 0
            While CInt(Scalar("SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME=@p0", table)) = 0 AndAlso waited < 30000
                Threading.Thread.Sleep(250) : waited += 250
            End While
            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME=@p0", table)))
            Threading.Thread.Sleep(5000)
            Assert.True(Started(app) IsNot Nothing, "the program started again did not stay up")
        Finally
            If Program IsNot Nothing Then Program.Kill()
            If Not updater.HasExited Then updater.Kill()
            updater.WaitForExit()
            Directory.Delete(root, True)
        End Try
    End Sub

    ' The main program running from the folder: a process whose command line (/proc, Mono shows every
    ' program as mono) names Inventory_Account.exe there; a program that has ended has none.
    Private Shared Function Started(Folder As String) As Process
        For Each P As Process In Process.GetProcesses()
            Try
                Dim CmdLine As String = File.ReadAllText("/proc/" & P.Id & "/cmdline")
                If CmdLine.Contains(Folder) AndAlso CmdLine.Contains("Inventory_Account.exe") Then Return P
            Catch ex As Exception
            End Try
        Next
        Return Nothing
    End Function
End Class
