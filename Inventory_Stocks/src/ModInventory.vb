''' <summary>
''' The globals as the Inventory_Stocks screens name them. The session values (connection, branch,
''' financial year, user, language) are the program's own, kept in Classes; the names here read
''' and write those, so these screens and the rest of the program see the same values. The others
''' belong to these screens, which fill them from the settings when they load.
''' </summary>
Public Module ModInventory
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
    Public FYear As Boolean = False

    ''' <summary>
    ''' The user's permissions for the branch (UserDataPermission.PermssisonString and
    ''' PermssisonStringAcc), read by each screen when it is shown.
    ''' </summary>
    Public PermissionString As String = "", PermissionStringAcc As String = ""

    ''' <summary>
    ''' From SettingSystem: calendar, price format, days a document stays editable, whether an edit
    ''' keeps the document's first user, and whether a cost centre must be chosen.
    ''' </summary>
    Public CalnderID As Integer = 0, Price3 As String = "0.00", Price3D As Integer = 2
    Public PostDayNo As String = "0", ChangeUserNo As String = "", SelectCostCenterID As String = ""

    ''' <summary>
    ''' The cost centre and warehouse fixed for this user's point of sale ("0" = none fixed).
    ''' </summary>
    Public CostCenterPosID As String = "0", WarehousePosID As String = "0"

    ''' <summary>
    ''' What a screen opens on: DocNoR a document number, ItemDocRNo the item line to select in it,
    ''' PurchNo the purchase invoice whose lines fill a new document, ItemNo the item whose movement
    ''' FrmMovementItems lists.
    ''' </summary>
    Public DocNoR As String = "", ItemDocRNo As String = "", PurchNo As String = "", ItemNo As String = ""

    ''' <summary>
    ''' The serial numbers and note of the grid line being edited: the serial-number dialog
    ''' (PointOfSales.FrmInvoiceSerialNo) reads and writes them there.
    ''' </summary>
    Public Property SerialNoR As String
        Get
            Return Global.PointOfSales.ModPointOfSales.SerialNoR
        End Get
        Set(value As String)
            Global.PointOfSales.ModPointOfSales.SerialNoR = value
        End Set
    End Property

    Public Property NotesItemR As String
        Get
            Return Global.PointOfSales.ModPointOfSales.NotesItemR
        End Get
        Set(value As String)
            Global.PointOfSales.ModPointOfSales.NotesItemR = value
        End Set
    End Property

    ''' <summary>
    ''' The values an edit starts from, for the edit log.
    ''' </summary>
    Public UserOldNo As String = "", DateBefer As String = "", AmountBefer As String = "", RecordBefer As Integer = 0
End Module
