Imports Microsoft.Win32
''' <summary>
''' Values shared by every part: the connection to the company database and the state of the
''' signed-in session. The connection settings are read once, from the registry values that the
''' setup writes under HKEY_CURRENT_USER\SOFTWARE\Braterix\Common\(application name):
''' DataPath (server), NameDB (database), AppTyp (0 = Windows login, 1 = SQL login), UserName and
''' UserPassword (the SQL login).
''' </summary>
Public Module ModClasses
    Public Const ApplicationName As String = "Braterix_ApplicationAccounting"
    Public Const RegistryBasePath As String = "SOFTWARE\Braterix\Common"

    Public SqlConstring As String = ""
    Public DbPath As String = ""
    Public DBName As String = ""
    Public AppTyp As Integer = 0
    Public UserIdRemote As String = ""
    Public UserPasswordRemote As String = ""

    Public UserLoginID As String = "0"
    Public BranchID As String = "0"
    Public FinancialID As String = "0"
    Public currentLanguage As String = "ar-Sa"

    ' The screen that opened an account box (UserControl2/UserControl3.GetVal) and its search mode.
    Public FrmR As String = ""
    Public FrmTypeR As String = ""
    Public FrmTypeR1 As String = ""

    Sub New()
        LoadConnectionSettings()
    End Sub

    ''' <summary>
    ''' Reads the connection values from the registry and builds SqlConstring from them.
    ''' </summary>
    Public Sub LoadConnectionSettings()
        DbPath = ReadAppValue("DataPath")
        DBName = ReadAppValue("NameDB")
        AppTyp = Val(ReadAppValue("AppTyp"))
        UserIdRemote = ReadAppValue("UserName")
        UserPasswordRemote = ReadAppValue("UserPassword")
        Dim lang As String = ReadAppValue("Lang")
        If lang <> "" Then currentLanguage = lang
        If AppTyp = 0 Then
            SqlConstring = "Data Source=" & DbPath & ";Initial Catalog=" & DBName & ";Integrated Security=True;"
        Else
            SqlConstring = "Data Source=" & DbPath & ";Initial Catalog=" & DBName & ";User ID=" & UserIdRemote & ";Password=" & UserPasswordRemote & ";"
        End If
    End Sub

    Private Function ReadAppValue(ByVal VarName As String) As String
        Try
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryBasePath & "\" & ApplicationName)
                If key Is Nothing Then Return ""
                Dim v As Object = key.GetValue(VarName)
                If v Is Nothing Then Return ""
                Return v.ToString
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function
End Module
