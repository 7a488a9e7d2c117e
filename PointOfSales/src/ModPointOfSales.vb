Imports Classes
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Public Module ModPointOfSales
    Public BranchCodeNo, UserLoginID, BranchID, SqlConstring, AccNoR As String
    Public Demo As String = "", UserNameEnter As String = ""
    Public FYear As Boolean = False
    ''' <summary>
    ''' Sets one discrete value on the named parameter of a report's parameter definitions.
    ''' </summary>
    Public Sub SetParameter(ByVal paramDef As ParameterFieldDefinitions, ByVal _
    paramName As String, ByVal paramValue As Object)
        Dim paramField As ParameterFieldDefinition = paramDef(paramName)
        ' The new value joins the parameter's existing current values, so two calls for one name
        ' keep both values instead of replacing the first.
        Dim paramVals As ParameterValues = paramField.CurrentValues
        Dim paramVal As New ParameterDiscreteValue
        paramVal.Value = paramValue
        paramVals.Add(paramVal)
        ' The added value takes effect only once applied back to the field.
        paramField.ApplyCurrentValues(paramVals)
    End Sub
    Public FinancialID As String
    ''' <summary>
    ''' ObIn(22) has 23 slots, indices 0 through 22.
    ''' </summary>
    Public ObIn(22) As Object, CalnderID As Integer = 0, PostDayNo As String = "", ChangeUserNo As String = "", paramFields As CrystalDecisions.CrystalReports.Engine.ParameterFieldDefinitions, SelectCostCenterID As String = "", UserOldNo As String = "", DocNoR As String = "", ItemDocRNo As String = "", CmdR As String = "", QuotNo As String = "", ProdNo As String = "", PurchNo As String = "", PreparNo As String = ""
    Public DayR As String = "0", Undo As String = "", DeleteDone As String = ""
    Public G As String = ""
    Public PermissionString As String = "", PermissionStringAcc As String = ""
    Public SalesmanID As String = "", FromDateSalesman As String = "", TODateSalesman As String = "", DeliveryID As String = "", EmpID As String = ""
    Public CustomerID As String = "", currentLanguage As String = "", CuID As String = ""
    Public SerialNoR As String = "", NotesItemR As String = ""
    Public ItemsNo As String = "", SalPerNo As String = "", PriceSalesman As Integer = 2
    Public TbAddItems As New DataTable
    Public BookNo As String = "", BooKDate As String = "", BookTime As String = ""
    Public CurrName As String = "", CurrCode As String = "", PartCurr As String = ""
    Public SalesmanPosID As String = "0"
    Public CostCenterPosID As String = "0"
    Public WarehousePosID As String = "0"
    Public CashierPosID As String = "0"
    ''' <summary>
    ''' Holds the text "False", not a Boolean, so checks must compare strings.
    ''' </summary>
    Public ZacatApprovedInvoice As String = "False"
    Public ZacatApprovedTypeInvoice As Short = 0
    ''' <summary>
    ''' The "2" initializer is converted to the Integer 2.
    ''' </summary>
    Public QtyNo As String = "0", Price3 As String = "0.00", Price3D As Integer = "2"
    ''' <summary>
    ''' Ends with a backslash so an image file name can be appended directly.
    ''' </summary>
    Public DepartmentID As String = "0", DepartmentName As String = "", TabNo As String = "0", PosNo As String = "0", ImgPath As String = Application.StartupPath & "\Images\"
    Public TimeClose As String = "", DataKeyBord As String = "", DataKeyBordEn As Integer = 0
    Public AccFID As String = ""
    Public ItemsNotes As String = ""
    Public PrinterBar As String = "PrintName", OfferItems As String = "0"
    Public BookID As String = "0"
    Public DateBefer As String = "", AmountBefer As String = "", RecordBefer As Integer = 0

    ''' <summary>
    ''' Whether the permission string (the user's PermssisonString) grants permission PermissionNo; the
    ''' screens that call it without their ClsPer instance use this one.
    ''' </summary>
    Public Function HasPermission(ByVal PermissionString As Object, ByVal PermissionNo As Integer) As Boolean
        Return New ClsPermissions().HasPermission(PermissionString, PermissionNo)
    End Function

    ''' <summary>
    ''' Whether the program's setting Key holds True; an empty or other value counts as not set.
    ''' </summary>
    Public Function RegFlag(ByVal Key As String) As Boolean
        Try
            Return CBool(ClsClasses.GetRegValue(ClsClasses.GetApplicationName(), Key))
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Plays the cashier's signal (POS1.wav beside the program) in the background, for the screens
    ''' that have no copy of their own.
    ''' </summary>
    Public Sub PlayBackgroundSoundFile()
        My.Computer.Audio.Play(Application.StartupPath + "\POS1.wav", AudioPlayMode.Background)
    End Sub
    ''' <summary>
    ''' Permission numbers of whole screens that several screens check before opening them
    ''' (FrmItems: the items screen's add-item permission).
    ''' </summary>
    Public Enum EnumFrm
        FrmItems = 125
    End Enum
    ''' <summary>
    ''' Permission numbers named by the screens. EditItems is the items screen's edit permission,
    ''' EnableNotQty the sale beyond stock (283, as the sales invoice checks it), TxtDocDate the
    ''' document-date permission (764, as the sales invoice checks it); the special-offer buttons
    ''' and the document-number field have numbers of their own.
    ''' </summary>
    Public Enum Pm
        FrmSpecialOffers_BtnNew = 969
        FrmSpecialOffers_BtnEdit = 970
        FrmSpecialOffers_BtnDelete = 971
        FrmSpecialOffers_BtnPrint = 972
        FrmSpecialOffers_BtnSearch = 973
        FrmPurchaseInvoices_TxtNo = 974
        FrmPurchaseInvoices_TxtDocDate = 764
    End Enum
    Public Enum ENM_Permissions
        EditItems = 126
    End Enum
    Public Enum Permissions
        EnableNotQty = 283
    End Enum
End Module
