''' <summary>
''' The globals as the BasicData screens name them (ModBaiscData.X, or unqualified). The session
''' values (connection, branch, financial year, user, language) are the program's own, kept in
''' Classes; the names here read and write those. The others belong to the BasicData screens, which
''' fill them when they load (permissions, calendar and price format from the settings). ItemNo hands
''' an item number to FrmItems (GetItemNo), which opens on it and clears it; CustomerID hands a
''' customer to FrmCustomers (GetC) and to its branches screen. The dialogs of FrmItems hand their
''' choice back here: FrmSearchItems the found item in ItemNo (when NameFrmr is "ItNo"),
''' FrmTakeImage the picture's file in FileNameImage, FrmTreeItems the group and item in GRTREE and
''' ITTREE. Friend, so the other parts, which import BasicData, keep their own names.
''' </summary>
Module ModBaiscData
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

    Public FYear As Boolean = False
    Public PermissionString As String = "", PermissionStringAcc As String = ""
    Public CalnderID As Integer = 0, Price3 As String = "0.00", Price3D As Integer = 2
    Public ItemNo As String = "", CustomerID As String = ""
    Public NameFrmr As String = "", FileNameImage As String = "", GRTREE As String = "", ITTREE As String = ""
End Module
