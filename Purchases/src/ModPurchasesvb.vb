Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' The globals as the Purchases screens name them (ModPurchasesvb.X, or unqualified), as
''' ModPointOfSales holds them for the sales screens. The session values (connection, branch,
''' financial year, user, language) are the program's own, kept in Classes; the names here read and
''' write those. The others belong to the purchase screens: DocNoR and ItemDocRNo hand a document
''' to FrmPurchaseInvoices (GetTypeAddj), OrderNo a purchase order to turn into an invoice, ProID
''' the invoice's provider to FrmPricePurchaseItems. Friend, so the other parts keep their own names.
''' </summary>
Module ModPurchasesvb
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

    ''' <summary>
    ''' Sets one discrete value on the named parameter of a report's parameter definitions.
    ''' </summary>
    Public Sub SetParameter(ByVal paramDef As ParameterFieldDefinitions, ByVal paramName As String, ByVal paramValue As Object)
        Dim paramField As ParameterFieldDefinition = paramDef(paramName)
        Dim paramVals As ParameterValues = paramField.CurrentValues
        Dim paramVal As New ParameterDiscreteValue
        paramVal.Value = paramValue
        paramVals.Add(paramVal)
        paramField.ApplyCurrentValues(paramVals)
    End Sub

    Public BranchCodeNo As String = "", UserNameEnter As String = ""
    Public FYear As Boolean = False
    Public PermissionString As String = "", PermissionStringAcc As String = ""
    Public CalnderID As Integer = 0, PostDayNo As String = "", ChangeUserNo As String = "", UserOldNo As String = "", SelectCostCenterID As String = ""
    Public paramFields As ParameterFieldDefinitions
    Public DocNoR As String = "", ItemDocRNo As String = "", OrderNo As String = "", ProID As String = ""
    Public ItemsNo As String = ""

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
    Public CurrName As String = "", CurrCode As String = "", PartCurr As String = ""
    Public CostCenterPosID As String = "0", WarehousePosID As String = "0", CashierPosID As String = "0"
    Public Price3 As String = "0.00", Price3D As Integer = 2
    Public DateBefer As String = "", AmountBefer As String = "", RecordBefer As Integer = 0

    ''' <summary>
    ''' Permission numbers the purchase invoice names: the reprint of a printed invoice (785, as
    ''' its SetThisFormPermissions checks it) and the new item typed on a document (125, as the
    ''' preparation order checks it for the same question).
    ''' </summary>
    Public Enum PermissionList
        PrevetDoublePrintingInvoice = 785
        AddItemsPO = 125
    End Enum
End Module
