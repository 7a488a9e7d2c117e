''' <summary>
''' The globals as the Accounting screens name them. The session values (connection, branch,
''' financial year, user, language) are the program's own, kept in Classes; the names here read
''' and write those, so the Accounting screens and the rest of the program see the same values.
''' The others belong to the Accounting screens, which fill them from the settings when they load.
''' </summary>
Module ModAccounting
    Public Property SqlConstring As String
        Get
            Return Global.Classes.SqlConstring
        End Get
        Set(value As String)
            Global.Classes.SqlConstring = value
        End Set
    End Property

    Public Property BranchID As String
        Get
            Return Global.Classes.BranchID
        End Get
        Set(value As String)
            Global.Classes.BranchID = value
        End Set
    End Property

    Public Property FinancialID As String
        Get
            Return Global.Classes.FinancialID
        End Get
        Set(value As String)
            Global.Classes.FinancialID = value
        End Set
    End Property

    Public Property UserLoginID As String
        Get
            Return Global.Classes.UserLoginID
        End Get
        Set(value As String)
            Global.Classes.UserLoginID = value
        End Set
    End Property

    Public Property currentLanguage As String
        Get
            Return Global.Classes.currentLanguage
        End Get
        Set(value As String)
            Global.Classes.currentLanguage = value
        End Set
    End Property

    Public BranchCodeNo As String = ""
    Public Demo As String = ""
    Public FYear As Boolean = False

    ''' <summary>
    ''' The user's permissions for the branch (UserDataPermission.PermssisonString and
    ''' PermssisonStringAcc), read by each screen when it is shown.
    ''' </summary>
    Public PermissionString As String = "", PermissionStringAcc As String = ""

    ''' <summary>
    ''' From SettingSystem: calendar, price format, tax rate, days an invoice stays editable, and
    ''' whether an edit keeps the document's first user.
    ''' </summary>
    Public CalnderID As Integer = 0, Price3 As String = "0.00", Price3D As Integer = 2, Price3T As String = "##,##0.00"
    Public PerAm As Double = 0, PostDayNo As String = "0", ChangeUserNo As String = "", SelectCostCenterID As String = ""
    Public CurrName As String = "", PartCurr As String = "", CurrCode As String = ""
    Public SalesmanPosID As String = "0", CostCenterPosID As String = "0"

    ''' <summary>
    ''' The document a screen opens on, and the values an edit starts from (for the edit log).
    ''' </summary>
    Public DocNoR As String = "", UserOldNo As String = ""
    Public DateBefer As String = "", AmountBefer As String = "", RecordBefer As Integer = 0
End Module
