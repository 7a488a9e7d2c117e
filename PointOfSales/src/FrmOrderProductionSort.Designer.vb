Partial Class FrmOrderProductionSort
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOrderProductionSort))
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle91 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle92 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle93 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle94 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle95 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle96 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle97 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle98 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle99 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle100 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle101 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        CmbItemName = New System.Windows.Forms.ComboBox()
        TxtQty = New System.Windows.Forms.TextBox()
        CmbUnitName = New System.Windows.Forms.ComboBox()
        CmbWarehoseName = New System.Windows.Forms.ComboBox()
        TxtIDDe = New System.Windows.Forms.TextBox()
        DGVINVOICE = New System.Windows.Forms.DataGridView()
        ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        InvoiceCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        S = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CmbItemNameD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CmbUnitD = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CmbWare = New System.Windows.Forms.DataGridViewComboBoxColumn()
        UnitID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        WarehouseID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        BatchNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        QuantityBouns = New System.Windows.Forms.DataGridViewTextBoxColumn()
        QuantityFull = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        TotalDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DiscountDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        NetDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CostPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        OtherPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Delete = New System.Windows.Forms.DataGridViewImageColumn()
        rowguid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        OfferItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ProductItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        NotesItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        TaxDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        TaxPerItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        TxtID = New System.Windows.Forms.TextBox()
        Label5 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        TxtInvoiceNo = New System.Windows.Forms.TextBox()
        CmbItemNo = New System.Windows.Forms.ComboBox()
        Panel2 = New System.Windows.Forms.Panel()
        PBS = New System.Windows.Forms.PictureBox()
        LblBatchNo = New System.Windows.Forms.Label()
        CmbBatchNo = New System.Windows.Forms.ComboBox()
        Label6 = New System.Windows.Forms.Label()
        TxtBounQty = New System.Windows.Forms.TextBox()
        Label1 = New System.Windows.Forms.Label()
        TxtPrice = New System.Windows.Forms.TextBox()
        Label19 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Label29 = New System.Windows.Forms.Label()
        Label32 = New System.Windows.Forms.Label()
        Label33 = New System.Windows.Forms.Label()
        BtnAddItem = New System.Windows.Forms.Button()
        TxtQtyFill = New System.Windows.Forms.Label()
        TxtPriceCost = New System.Windows.Forms.TextBox()
        TxtTime = New System.Windows.Forms.TextBox()
        TxtNote = New System.Windows.Forms.TextBox()
        Label4 = New System.Windows.Forms.Label()
        RECORDSLABEL = New System.Windows.Forms.Label()
        BtnFirst = New System.Windows.Forms.Button()
        BtnLast = New System.Windows.Forms.Button()
        BtnPrevious = New System.Windows.Forms.Button()
        BtnNext = New System.Windows.Forms.Button()
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        CmbCostCenter = New System.Windows.Forms.ComboBox()
        BtnBrowseGaid = New System.Windows.Forms.Button()
        TxtQutNo = New System.Windows.Forms.TextBox()
        TabControl1 = New System.Windows.Forms.TabControl()
        TabPage5 = New System.Windows.Forms.TabPage()
        TabPage3 = New System.Windows.Forms.TabPage()
        DGVINVOICER = New System.Windows.Forms.DataGridView()
        SR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ItemIDR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CmbWarehouse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        UnitIDR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        WarehouseIDR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        QuantityR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        BatchNoR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        PriceR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        QuantityFullR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        QuantityBounsR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        TotalDetailsR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        NotesItemR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        OtherPriceR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DiscountDetailsR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        NetDetailsR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ProductItemR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        OfferItemR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        TabPage1 = New System.Windows.Forms.TabPage()
        BtnAddCostPrice = New System.Windows.Forms.Button()
        DGVINVOICEE = New System.Windows.Forms.DataGridView()
        SE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CostNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CostName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CostPercent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Ty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Notes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DelE = New System.Windows.Forms.DataGridViewImageColumn()
        TabPage2 = New System.Windows.Forms.TabPage()
        DGVINVOICEC = New System.Windows.Forms.DataGridView()
        SC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ItemIDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ItemNameC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        UnitC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        WarehouseC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        UnitIDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        WarehouseIDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        PriceC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        QuantityC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        BatchNoC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        QuantityFullC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        TotalDetailsC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        OtherPriceC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DiscountDetailsC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        NetDetailsC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ProductItemC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ImageList2 = New System.Windows.Forms.ImageList(components)
        BtnFind = New System.Windows.Forms.Button()
        BtnPrint = New System.Windows.Forms.Button()
        BtnUndo = New System.Windows.Forms.Button()
        BtnExit = New System.Windows.Forms.Button()
        BtnNew = New System.Windows.Forms.Button()
        BtnDelete = New System.Windows.Forms.Button()
        BtnSave = New System.Windows.Forms.Button()
        BtnEdit = New System.Windows.Forms.Button()
        BtnPrintDe = New System.Windows.Forms.Button()
        LabelCostCenter = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        TxtTimeProd = New System.Windows.Forms.TextBox()
        Label2 = New System.Windows.Forms.Label()
        CmbNameProvider = New System.Windows.Forms.ComboBox()
        Panel4 = New System.Windows.Forms.Panel()
        LblSecurityInNo = New System.Windows.Forms.Label()
        Label48 = New System.Windows.Forms.Label()
        LblCopyNo = New System.Windows.Forms.Label()
        Label46 = New System.Windows.Forms.Label()
        LblID = New System.Windows.Forms.Label()
        Label44 = New System.Windows.Forms.Label()
        LblProviderBalance = New System.Windows.Forms.Label()
        Label42 = New System.Windows.Forms.Label()
        LblReturnInNo = New System.Windows.Forms.Label()
        Label40 = New System.Windows.Forms.Label()
        LblUserNo = New System.Windows.Forms.Label()
        LblProfit = New System.Windows.Forms.Label()
        Label38 = New System.Windows.Forms.Label()
        Label36 = New System.Windows.Forms.Label()
        LblCountNo = New System.Windows.Forms.Label()
        Label34 = New System.Windows.Forms.Label()
        LbLItemQty = New System.Windows.Forms.Label()
        Label26 = New System.Windows.Forms.Label()
        Label25 = New System.Windows.Forms.Label()
        LblGaidNo = New System.Windows.Forms.Label()
        Label27 = New System.Windows.Forms.Label()
        LisNo = New System.Windows.Forms.ListBox()
        BtnEditPrice = New System.Windows.Forms.Button()
        DTInvoice = New Classes.NullableDateTimePicker2()
        CmbUpdatePrice = New System.Windows.Forms.ComboBox()
        LblBrCode = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        ImageList1 = New System.Windows.Forms.ImageList(components)
        DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn53 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn54 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn55 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn56 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn57 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn58 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn59 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn60 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn61 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn64 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn65 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn66 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(DGVINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel2.SuspendLayout()
        CType(PBS, System.ComponentModel.ISupportInitialize).BeginInit()
        TabControl1.SuspendLayout()
        TabPage5.SuspendLayout()
        TabPage3.SuspendLayout()
        CType(DGVINVOICER, System.ComponentModel.ISupportInitialize).BeginInit()
        TabPage1.SuspendLayout()
        CType(DGVINVOICEE, System.ComponentModel.ISupportInitialize).BeginInit()
        TabPage2.SuspendLayout()
        CType(DGVINVOICEC, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel4.SuspendLayout()
        SuspendLayout()
        ' 
        ' CmbItemName
        ' 
        CmbItemName.AutoCompleteMode = AutoCompleteMode.Suggest
        CmbItemName.AutoCompleteSource = AutoCompleteSource.ListItems
        CmbItemName.BackColor = Color.White
        resources.ApplyResources(CmbItemName, "CmbItemName")
        CmbItemName.FormattingEnabled = True
        CmbItemName.Name = "CmbItemName"
        ToolTip1.SetToolTip(CmbItemName, resources.GetString("CmbItemName.ToolTip"))
        ' 
        ' TxtQty
        ' 
        TxtQty.BackColor = Color.White
        TxtQty.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(TxtQty, "TxtQty")
        TxtQty.ForeColor = Color.Navy
        TxtQty.Name = "TxtQty"
        ' 
        ' CmbUnitName
        ' 
        CmbUnitName.BackColor = Color.White
        CmbUnitName.DropDownStyle = ComboBoxStyle.DropDownList
        resources.ApplyResources(CmbUnitName, "CmbUnitName")
        CmbUnitName.ForeColor = Color.Maroon
        CmbUnitName.FormattingEnabled = True
        CmbUnitName.Name = "CmbUnitName"
        ' 
        ' CmbWarehoseName
        ' 
        CmbWarehoseName.BackColor = Color.White
        CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
        resources.ApplyResources(CmbWarehoseName, "CmbWarehoseName")
        CmbWarehoseName.ForeColor = Color.Navy
        CmbWarehoseName.FormattingEnabled = True
        CmbWarehoseName.Name = "CmbWarehoseName"
        ' 
        ' TxtIDDe
        ' 
        TxtIDDe.BackColor = Color.White
        TxtIDDe.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(TxtIDDe, "TxtIDDe")
        TxtIDDe.ForeColor = Color.Maroon
        TxtIDDe.Name = "TxtIDDe"
        TxtIDDe.ReadOnly = True
        ' 
        ' DGVINVOICE
        ' 
        DGVINVOICE.AllowUserToAddRows = False
        DGVINVOICE.AllowUserToDeleteRows = False
        DGVINVOICE.AllowUserToResizeColumns = False
        DGVINVOICE.AllowUserToResizeRows = False
        DGVINVOICE.BackgroundColor = Color.WhiteSmoke
        DGVINVOICE.BorderStyle = BorderStyle.Fixed3D
        DGVINVOICE.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle23.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        DataGridViewCellStyle23.Font = New Font("Times New Roman", 11.25F, FontStyle.Bold)
        DataGridViewCellStyle23.ForeColor = Color.White
        DataGridViewCellStyle23.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = DataGridViewTriState.[True]
        DGVINVOICE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(DGVINVOICE, "DGVINVOICE")
        DGVINVOICE.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DGVINVOICE.ColumnHeadersVisible = False
        DGVINVOICE.Columns.AddRange(New DataGridViewColumn() {ID, InvoiceCode, S, ItemID, CmbItemNameD, CmbUnitD, CmbWare, UnitID, WarehouseID, BatchNo, Quantity, QuantityBouns, QuantityFull, Price, TotalDetails, DiscountDetails, NetDetails, CostPrice, OtherPrice, Delete, rowguid, OfferItem, ProductItem, SerialNo, NotesItem, TaxDetails, TaxPerItem})
        DGVINVOICE.Cursor = Cursors.Hand
        DataGridViewCellStyle24.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = SystemColors.Window
        DataGridViewCellStyle24.Font = New Font("Times New Roman", 11.25F, FontStyle.Bold)
        DataGridViewCellStyle24.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = DataGridViewTriState.[True]
        DGVINVOICE.DefaultCellStyle = DataGridViewCellStyle24
        DGVINVOICE.EnableHeadersVisualStyles = False
        DGVINVOICE.GridColor = Color.Gray
        DGVINVOICE.Name = "DGVINVOICE"
        DGVINVOICE.ReadOnly = True
        DGVINVOICE.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle25.BackColor = SystemColors.Control
        DataGridViewCellStyle25.Font = New Font("Times New Roman", 11.25F, FontStyle.Bold)
        DataGridViewCellStyle25.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = DataGridViewTriState.[True]
        DGVINVOICE.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        DGVINVOICE.RowHeadersVisible = False
        DGVINVOICE.RowTemplate.Height = 28
        DGVINVOICE.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' 
        ' ID
        ' 
        ID.DataPropertyName = "ID"
        resources.ApplyResources(ID, "ID")
        ID.Name = "ID"
        ID.ReadOnly = True
        ' 
        ' InvoiceCode
        ' 
        InvoiceCode.DataPropertyName = "InvoiceCode"
        resources.ApplyResources(InvoiceCode, "InvoiceCode")
        InvoiceCode.Name = "InvoiceCode"
        InvoiceCode.ReadOnly = True
        ' 
        ' S
        ' 
        S.DataPropertyName = "S"
        DataGridViewCellStyle26.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        DataGridViewCellStyle26.Font = New Font("Times New Roman", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle26.ForeColor = Color.White
        S.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(S, "S")
        S.Name = "S"
        S.ReadOnly = True
        S.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' ItemID
        ' 
        ItemID.DataPropertyName = "ItemID"
        DataGridViewCellStyle27.ForeColor = Color.Navy
        ItemID.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(ItemID, "ItemID")
        ItemID.Name = "ItemID"
        ItemID.ReadOnly = True
        ItemID.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' CmbItemNameD
        ' 
        CmbItemNameD.DataPropertyName = "CmbItemNameD"
        resources.ApplyResources(CmbItemNameD, "CmbItemNameD")
        CmbItemNameD.Name = "CmbItemNameD"
        CmbItemNameD.ReadOnly = True
        CmbItemNameD.Resizable = DataGridViewTriState.[True]
        CmbItemNameD.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' CmbUnitD
        ' 
        CmbUnitD.DataPropertyName = "CmbUnitD"
        DataGridViewCellStyle28.ForeColor = Color.FromArgb(CByte(0), CByte(64), CByte(0))
        CmbUnitD.DefaultCellStyle = DataGridViewCellStyle28
        CmbUnitD.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        resources.ApplyResources(CmbUnitD, "CmbUnitD")
        CmbUnitD.Name = "CmbUnitD"
        CmbUnitD.ReadOnly = True
        CmbUnitD.Resizable = DataGridViewTriState.[True]
        ' 
        ' CmbWare
        ' 
        CmbWare.DataPropertyName = "CmbWare"
        CmbWare.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
        resources.ApplyResources(CmbWare, "CmbWare")
        CmbWare.Name = "CmbWare"
        CmbWare.ReadOnly = True
        CmbWare.Resizable = DataGridViewTriState.[True]
        ' 
        ' UnitID
        ' 
        UnitID.DataPropertyName = "UnitID"
        resources.ApplyResources(UnitID, "UnitID")
        UnitID.Name = "UnitID"
        UnitID.ReadOnly = True
        ' 
        ' WarehouseID
        ' 
        WarehouseID.DataPropertyName = "WarehouseID"
        resources.ApplyResources(WarehouseID, "WarehouseID")
        WarehouseID.Name = "WarehouseID"
        WarehouseID.ReadOnly = True
        ' 
        ' BatchNo
        ' 
        BatchNo.DataPropertyName = "BatchNo"
        resources.ApplyResources(BatchNo, "BatchNo")
        BatchNo.Name = "BatchNo"
        BatchNo.ReadOnly = True
        ' 
        ' Quantity
        ' 
        Quantity.DataPropertyName = "Quantity"
        DataGridViewCellStyle29.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        DataGridViewCellStyle29.Format = "N2"
        DataGridViewCellStyle29.NullValue = Nothing
        Quantity.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Quantity, "Quantity")
        Quantity.Name = "Quantity"
        Quantity.ReadOnly = True
        Quantity.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' QuantityBouns
        ' 
        QuantityBouns.DataPropertyName = "QuantityBouns"
        DataGridViewCellStyle30.ForeColor = Color.Green
        QuantityBouns.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(QuantityBouns, "QuantityBouns")
        QuantityBouns.Name = "QuantityBouns"
        QuantityBouns.ReadOnly = True
        QuantityBouns.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' QuantityFull
        ' 
        QuantityFull.DataPropertyName = "QuantityFull"
        resources.ApplyResources(QuantityFull, "QuantityFull")
        QuantityFull.Name = "QuantityFull"
        QuantityFull.ReadOnly = True
        ' 
        ' Price
        ' 
        Price.DataPropertyName = "Price"
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = Nothing
        Price.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Price, "Price")
        Price.Name = "Price"
        Price.ReadOnly = True
        Price.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' TotalDetails
        ' 
        TotalDetails.DataPropertyName = "TotalDetails"
        DataGridViewCellStyle32.ForeColor = Color.Navy
        DataGridViewCellStyle32.Format = "N2"
        DataGridViewCellStyle32.NullValue = Nothing
        TotalDetails.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(TotalDetails, "TotalDetails")
        TotalDetails.Name = "TotalDetails"
        TotalDetails.ReadOnly = True
        TotalDetails.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DiscountDetails
        ' 
        DiscountDetails.DataPropertyName = "DiscountDetails"
        DataGridViewCellStyle33.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        DataGridViewCellStyle33.Format = "N2"
        DataGridViewCellStyle33.NullValue = "0"
        DiscountDetails.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(DiscountDetails, "DiscountDetails")
        DiscountDetails.Name = "DiscountDetails"
        DiscountDetails.ReadOnly = True
        DiscountDetails.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' NetDetails
        ' 
        NetDetails.DataPropertyName = "NetDetails"
        DataGridViewCellStyle34.ForeColor = Color.Navy
        DataGridViewCellStyle34.Format = "N2"
        DataGridViewCellStyle34.NullValue = Nothing
        NetDetails.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(NetDetails, "NetDetails")
        NetDetails.Name = "NetDetails"
        NetDetails.ReadOnly = True
        NetDetails.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' CostPrice
        ' 
        CostPrice.DataPropertyName = "CostPrice"
        resources.ApplyResources(CostPrice, "CostPrice")
        CostPrice.Name = "CostPrice"
        CostPrice.ReadOnly = True
        ' 
        ' OtherPrice
        ' 
        OtherPrice.DataPropertyName = "OtherPrice"
        resources.ApplyResources(OtherPrice, "OtherPrice")
        OtherPrice.Name = "OtherPrice"
        OtherPrice.ReadOnly = True
        ' 
        ' Delete
        ' 
        Delete.DataPropertyName = "Delete"
        resources.ApplyResources(Delete, "Delete")
        Delete.Image = My.Resources.Resources.error_32x32
        Delete.Name = "Delete"
        Delete.ReadOnly = True
        ' 
        ' rowguid
        ' 
        rowguid.DataPropertyName = "rowguid"
        resources.ApplyResources(rowguid, "rowguid")
        rowguid.Name = "rowguid"
        rowguid.ReadOnly = True
        ' 
        ' OfferItem
        ' 
        OfferItem.DataPropertyName = "OfferItem"
        resources.ApplyResources(OfferItem, "OfferItem")
        OfferItem.Name = "OfferItem"
        OfferItem.ReadOnly = True
        ' 
        ' ProductItem
        ' 
        ProductItem.DataPropertyName = "ProductItem"
        resources.ApplyResources(ProductItem, "ProductItem")
        ProductItem.Name = "ProductItem"
        ProductItem.ReadOnly = True
        ' 
        ' SerialNo
        ' 
        SerialNo.DataPropertyName = "SerialNo"
        resources.ApplyResources(SerialNo, "SerialNo")
        SerialNo.Name = "SerialNo"
        SerialNo.ReadOnly = True
        ' 
        ' NotesItem
        ' 
        NotesItem.DataPropertyName = "NotesItem"
        resources.ApplyResources(NotesItem, "NotesItem")
        NotesItem.Name = "NotesItem"
        NotesItem.ReadOnly = True
        ' 
        ' TaxDetails
        ' 
        TaxDetails.DataPropertyName = "TaxDetails"
        resources.ApplyResources(TaxDetails, "TaxDetails")
        TaxDetails.Name = "TaxDetails"
        TaxDetails.ReadOnly = True
        ' 
        ' TaxPerItem
        ' 
        TaxPerItem.DataPropertyName = "TaxPerItem"
        resources.ApplyResources(TaxPerItem, "TaxPerItem")
        TaxPerItem.Name = "TaxPerItem"
        TaxPerItem.ReadOnly = True
        ' 
        ' TxtID
        ' 
        TxtID.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(TxtID, "TxtID")
        TxtID.Name = "TxtID"
        ' 
        ' Label5
        ' 
        Label5.BackColor = Color.Transparent
        Label5.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label5, "Label5")
        Label5.ForeColor = Color.Navy
        Label5.Name = "Label5"
        Label5.Tag = ""
        ' 
        ' Label11
        ' 
        Label11.BackColor = Color.Transparent
        Label11.BorderStyle = BorderStyle.FixedSingle
        Label11.FlatStyle = FlatStyle.Popup
        resources.ApplyResources(Label11, "Label11")
        Label11.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label11.Name = "Label11"
        Label11.Tag = ""
        ' 
        ' TxtInvoiceNo
        ' 
        TxtInvoiceNo.BackColor = Color.White
        TxtInvoiceNo.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(TxtInvoiceNo, "TxtInvoiceNo")
        TxtInvoiceNo.ForeColor = Color.Navy
        TxtInvoiceNo.Name = "TxtInvoiceNo"
        TxtInvoiceNo.ReadOnly = True
        ' 
        ' CmbItemNo
        ' 
        CmbItemNo.AutoCompleteMode = AutoCompleteMode.Suggest
        CmbItemNo.AutoCompleteSource = AutoCompleteSource.ListItems
        CmbItemNo.BackColor = Color.White
        resources.ApplyResources(CmbItemNo, "CmbItemNo")
        CmbItemNo.FormattingEnabled = True
        CmbItemNo.Name = "CmbItemNo"
        ToolTip1.SetToolTip(CmbItemNo, resources.GetString("CmbItemNo.ToolTip"))
        ' 
        ' Panel2
        ' 
        Panel2.BackColor = Color.Transparent
        Panel2.BorderStyle = BorderStyle.FixedSingle
        Panel2.Controls.Add(PBS)
        Panel2.Controls.Add(LblBatchNo)
        Panel2.Controls.Add(CmbBatchNo)
        Panel2.Controls.Add(DGVINVOICE)
        Panel2.Controls.Add(Label6)
        Panel2.Controls.Add(TxtBounQty)
        Panel2.Controls.Add(Label1)
        Panel2.Controls.Add(TxtPrice)
        Panel2.Controls.Add(Label19)
        Panel2.Controls.Add(Label13)
        Panel2.Controls.Add(Label29)
        Panel2.Controls.Add(Label32)
        Panel2.Controls.Add(Label33)
        Panel2.Controls.Add(TxtQty)
        Panel2.Controls.Add(CmbItemNo)
        Panel2.Controls.Add(CmbItemName)
        Panel2.Controls.Add(BtnAddItem)
        Panel2.Controls.Add(CmbWarehoseName)
        Panel2.Controls.Add(CmbUnitName)
        Panel2.Controls.Add(TxtID)
        Panel2.Controls.Add(TxtIDDe)
        Panel2.Controls.Add(TxtQtyFill)
        Panel2.Controls.Add(TxtPriceCost)
        resources.ApplyResources(Panel2, "Panel2")
        Panel2.Name = "Panel2"
        ' 
        ' PBS
        ' 
        PBS.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        PBS.Cursor = Cursors.Hand
        PBS.Image = My.Resources.Resources.iconssearch
        resources.ApplyResources(PBS, "PBS")
        PBS.Name = "PBS"
        PBS.TabStop = False
        ToolTip1.SetToolTip(PBS, resources.GetString("PBS.ToolTip"))
        ' 
        ' LblBatchNo
        ' 
        LblBatchNo.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        LblBatchNo.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(LblBatchNo, "LblBatchNo")
        LblBatchNo.ForeColor = Color.White
        LblBatchNo.Name = "LblBatchNo"
        ' 
        ' CmbBatchNo
        ' 
        CmbBatchNo.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        CmbBatchNo.AutoCompleteSource = AutoCompleteSource.ListItems
        CmbBatchNo.BackColor = Color.White
        CmbBatchNo.DropDownStyle = ComboBoxStyle.DropDownList
        resources.ApplyResources(CmbBatchNo, "CmbBatchNo")
        CmbBatchNo.ForeColor = Color.Teal
        CmbBatchNo.FormattingEnabled = True
        CmbBatchNo.Name = "CmbBatchNo"
        ' 
        ' Label6
        ' 
        Label6.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        Label6.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label6, "Label6")
        Label6.ForeColor = Color.White
        Label6.Name = "Label6"
        ' 
        ' TxtBounQty
        ' 
        TxtBounQty.BackColor = Color.White
        TxtBounQty.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(TxtBounQty, "TxtBounQty")
        TxtBounQty.ForeColor = Color.FromArgb(CByte(0), CByte(64), CByte(0))
        TxtBounQty.Name = "TxtBounQty"
        TxtBounQty.ReadOnly = True
        ' 
        ' Label1
        ' 
        Label1.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        Label1.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label1, "Label1")
        Label1.ForeColor = Color.White
        Label1.Name = "Label1"
        ' 
        ' TxtPrice
        ' 
        TxtPrice.BackColor = Color.White
        TxtPrice.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(TxtPrice, "TxtPrice")
        TxtPrice.ForeColor = Color.Maroon
        TxtPrice.Name = "TxtPrice"
        ' 
        ' Label19
        ' 
        Label19.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        Label19.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label19, "Label19")
        Label19.ForeColor = Color.White
        Label19.Name = "Label19"
        ' 
        ' Label13
        ' 
        Label13.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        Label13.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label13, "Label13")
        Label13.ForeColor = Color.White
        Label13.Name = "Label13"
        ' 
        ' Label29
        ' 
        Label29.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        Label29.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label29, "Label29")
        Label29.ForeColor = Color.White
        Label29.Name = "Label29"
        ' 
        ' Label32
        ' 
        Label32.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        Label32.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label32, "Label32")
        Label32.ForeColor = Color.White
        Label32.Name = "Label32"
        ' 
        ' Label33
        ' 
        Label33.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        Label33.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label33, "Label33")
        Label33.ForeColor = Color.White
        Label33.Name = "Label33"
        ' 
        ' BtnAddItem
        ' 
        BtnAddItem.BackColor = Color.Transparent
        resources.ApplyResources(BtnAddItem, "BtnAddItem")
        BtnAddItem.ForeColor = Color.Transparent
        BtnAddItem.Image = My.Resources.Resources.down_32
        BtnAddItem.Name = "BtnAddItem"
        BtnAddItem.UseVisualStyleBackColor = False
        ' 
        ' TxtQtyFill
        ' 
        TxtQtyFill.BackColor = Color.White
        TxtQtyFill.BorderStyle = BorderStyle.Fixed3D
        TxtQtyFill.ForeColor = Color.White
        resources.ApplyResources(TxtQtyFill, "TxtQtyFill")
        TxtQtyFill.Name = "TxtQtyFill"
        ' 
        ' TxtPriceCost
        ' 
        TxtPriceCost.BackColor = Color.White
        TxtPriceCost.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(TxtPriceCost, "TxtPriceCost")
        TxtPriceCost.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        TxtPriceCost.Name = "TxtPriceCost"
        ' 
        ' TxtTime
        ' 
        TxtTime.BackColor = Color.White
        TxtTime.BorderStyle = BorderStyle.FixedSingle
        TxtTime.Cursor = Cursors.Hand
        resources.ApplyResources(TxtTime, "TxtTime")
        TxtTime.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        TxtTime.Name = "TxtTime"
        TxtTime.ReadOnly = True
        ' 
        ' TxtNote
        ' 
        TxtNote.BackColor = Color.White
        TxtNote.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(TxtNote, "TxtNote")
        TxtNote.ForeColor = Color.Black
        TxtNote.Name = "TxtNote"
        ' 
        ' Label4
        ' 
        Label4.BackColor = Color.Transparent
        Label4.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label4, "Label4")
        Label4.ForeColor = Color.Black
        Label4.Name = "Label4"
        ' 
        ' RECORDSLABEL
        ' 
        RECORDSLABEL.BackColor = Color.White
        RECORDSLABEL.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(RECORDSLABEL, "RECORDSLABEL")
        RECORDSLABEL.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        RECORDSLABEL.Name = "RECORDSLABEL"
        ' 
        ' BtnFirst
        ' 
        BtnFirst.BackColor = Color.Transparent
        resources.ApplyResources(BtnFirst, "BtnFirst")
        BtnFirst.ForeColor = Color.Navy
        BtnFirst.Name = "BtnFirst"
        BtnFirst.UseVisualStyleBackColor = False
        ' 
        ' BtnLast
        ' 
        BtnLast.BackColor = Color.Transparent
        resources.ApplyResources(BtnLast, "BtnLast")
        BtnLast.ForeColor = Color.Navy
        BtnLast.Name = "BtnLast"
        BtnLast.UseVisualStyleBackColor = False
        ' 
        ' BtnPrevious
        ' 
        BtnPrevious.BackColor = Color.Transparent
        resources.ApplyResources(BtnPrevious, "BtnPrevious")
        BtnPrevious.ForeColor = Color.Navy
        BtnPrevious.Name = "BtnPrevious"
        BtnPrevious.UseVisualStyleBackColor = False
        ' 
        ' BtnNext
        ' 
        BtnNext.BackColor = Color.Transparent
        resources.ApplyResources(BtnNext, "BtnNext")
        BtnNext.ForeColor = Color.Navy
        BtnNext.Name = "BtnNext"
        BtnNext.UseVisualStyleBackColor = False
        ' 
        ' CmbCostCenter
        ' 
        CmbCostCenter.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        CmbCostCenter.AutoCompleteSource = AutoCompleteSource.ListItems
        CmbCostCenter.BackColor = SystemColors.Control
        CmbCostCenter.DropDownStyle = ComboBoxStyle.DropDownList
        resources.ApplyResources(CmbCostCenter, "CmbCostCenter")
        CmbCostCenter.FormattingEnabled = True
        CmbCostCenter.Name = "CmbCostCenter"
        ToolTip1.SetToolTip(CmbCostCenter, resources.GetString("CmbCostCenter.ToolTip"))
        ' 
        ' BtnBrowseGaid
        ' 
        BtnBrowseGaid.BackColor = Color.LightYellow
        BtnBrowseGaid.Cursor = Cursors.Hand
        resources.ApplyResources(BtnBrowseGaid, "BtnBrowseGaid")
        BtnBrowseGaid.ForeColor = Color.White
        BtnBrowseGaid.Name = "BtnBrowseGaid"
        ToolTip1.SetToolTip(BtnBrowseGaid, resources.GetString("BtnBrowseGaid.ToolTip"))
        BtnBrowseGaid.UseVisualStyleBackColor = False
        ' 
        ' TxtQutNo
        ' 
        TxtQutNo.BackColor = Color.White
        TxtQutNo.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(TxtQutNo, "TxtQutNo")
        TxtQutNo.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        TxtQutNo.Name = "TxtQutNo"
        ' 
        ' TabControl1
        ' 
        TabControl1.Controls.Add(TabPage5)
        TabControl1.Controls.Add(TabPage3)
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Controls.Add(TabPage2)
        resources.ApplyResources(TabControl1, "TabControl1")
        TabControl1.ImageList = ImageList2
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        ' 
        ' TabPage5
        ' 
        TabPage5.BackColor = Color.Transparent
        TabPage5.Controls.Add(Panel2)
        resources.ApplyResources(TabPage5, "TabPage5")
        TabPage5.Name = "TabPage5"
        ' 
        ' TabPage3
        ' 
        TabPage3.BackColor = Color.Transparent
        TabPage3.Controls.Add(DGVINVOICER)
        resources.ApplyResources(TabPage3, "TabPage3")
        TabPage3.Name = "TabPage3"
        ' 
        ' DGVINVOICER
        ' 
        DGVINVOICER.AllowUserToAddRows = False
        DGVINVOICER.AllowUserToDeleteRows = False
        DGVINVOICER.AllowUserToResizeColumns = False
        DGVINVOICER.AllowUserToResizeRows = False
        DGVINVOICER.BackgroundColor = Color.WhiteSmoke
        DGVINVOICER.BorderStyle = BorderStyle.Fixed3D
        DGVINVOICER.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle35.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        DataGridViewCellStyle35.Font = New Font("Times New Roman", 11.25F, FontStyle.Bold)
        DataGridViewCellStyle35.ForeColor = Color.White
        DataGridViewCellStyle35.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = DataGridViewTriState.[True]
        DGVINVOICER.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        resources.ApplyResources(DGVINVOICER, "DGVINVOICER")
        DGVINVOICER.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DGVINVOICER.Columns.AddRange(New DataGridViewColumn() {SR, ItemIDR, ItemName, Unit, CmbWarehouse, UnitIDR, WarehouseIDR, QuantityR, BatchNoR, PriceR, QuantityFullR, QuantityBounsR, TotalDetailsR, NotesItemR, OtherPriceR, DiscountDetailsR, NetDetailsR, ProductItemR, OfferItemR})
        DGVINVOICER.Cursor = Cursors.Hand
        DataGridViewCellStyle36.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle36.BackColor = SystemColors.Window
        DataGridViewCellStyle36.Font = New Font("Times New Roman", 11.25F, FontStyle.Bold)
        DataGridViewCellStyle36.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle36.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = DataGridViewTriState.[False]
        DGVINVOICER.DefaultCellStyle = DataGridViewCellStyle36
        DGVINVOICER.EnableHeadersVisualStyles = False
        DGVINVOICER.GridColor = Color.Gray
        DGVINVOICER.Name = "DGVINVOICER"
        DGVINVOICER.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle37.BackColor = SystemColors.Control
        DataGridViewCellStyle37.Font = New Font("Times New Roman", 11.25F, FontStyle.Bold)
        DataGridViewCellStyle37.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = DataGridViewTriState.[True]
        DGVINVOICER.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        DGVINVOICER.RowHeadersVisible = False
        DGVINVOICER.RowTemplate.Height = 28
        DGVINVOICER.SelectionMode = DataGridViewSelectionMode.CellSelect
        ' 
        ' SR
        ' 
        SR.DataPropertyName = "SR"
        DataGridViewCellStyle38.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle38.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        DataGridViewCellStyle38.Font = New Font("Times New Roman", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle38.ForeColor = Color.White
        SR.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(SR, "SR")
        SR.Name = "SR"
        SR.ReadOnly = True
        SR.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' ItemIDR
        ' 
        ItemIDR.DataPropertyName = "ItemIDR"
        DataGridViewCellStyle39.ForeColor = Color.Navy
        ItemIDR.DefaultCellStyle = DataGridViewCellStyle39
        resources.ApplyResources(ItemIDR, "ItemIDR")
        ItemIDR.Name = "ItemIDR"
        ItemIDR.ReadOnly = True
        ItemIDR.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' ItemName
        ' 
        ItemName.DataPropertyName = "ItemName"
        resources.ApplyResources(ItemName, "ItemName")
        ItemName.Name = "ItemName"
        ItemName.ReadOnly = True
        ItemName.Resizable = DataGridViewTriState.[True]
        ItemName.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' Unit
        ' 
        Unit.DataPropertyName = "Unit"
        DataGridViewCellStyle40.ForeColor = Color.FromArgb(CByte(0), CByte(64), CByte(0))
        Unit.DefaultCellStyle = DataGridViewCellStyle40
        resources.ApplyResources(Unit, "Unit")
        Unit.Name = "Unit"
        Unit.ReadOnly = True
        Unit.Resizable = DataGridViewTriState.[True]
        Unit.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' CmbWarehouse
        ' 
        CmbWarehouse.DataPropertyName = "CmbWarehouse"
        resources.ApplyResources(CmbWarehouse, "CmbWarehouse")
        CmbWarehouse.Name = "CmbWarehouse"
        CmbWarehouse.ReadOnly = True
        CmbWarehouse.Resizable = DataGridViewTriState.[True]
        CmbWarehouse.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' UnitIDR
        ' 
        UnitIDR.DataPropertyName = "UnitIDR"
        resources.ApplyResources(UnitIDR, "UnitIDR")
        UnitIDR.Name = "UnitIDR"
        ' 
        ' WarehouseIDR
        ' 
        WarehouseIDR.DataPropertyName = "WarehouseIDR"
        resources.ApplyResources(WarehouseIDR, "WarehouseIDR")
        WarehouseIDR.Name = "WarehouseIDR"
        ' 
        ' QuantityR
        ' 
        QuantityR.DataPropertyName = "QuantityR"
        DataGridViewCellStyle41.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        DataGridViewCellStyle41.Format = "N2"
        DataGridViewCellStyle41.NullValue = Nothing
        QuantityR.DefaultCellStyle = DataGridViewCellStyle41
        resources.ApplyResources(QuantityR, "QuantityR")
        QuantityR.Name = "QuantityR"
        QuantityR.ReadOnly = True
        QuantityR.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' BatchNoR
        ' 
        BatchNoR.DataPropertyName = "BatchNoR"
        resources.ApplyResources(BatchNoR, "BatchNoR")
        BatchNoR.Name = "BatchNoR"
        BatchNoR.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' PriceR
        ' 
        PriceR.DataPropertyName = "PriceR"
        DataGridViewCellStyle42.Format = "N2"
        DataGridViewCellStyle42.NullValue = Nothing
        PriceR.DefaultCellStyle = DataGridViewCellStyle42
        resources.ApplyResources(PriceR, "PriceR")
        PriceR.Name = "PriceR"
        PriceR.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' QuantityFullR
        ' 
        QuantityFullR.DataPropertyName = "QuantityFullR"
        resources.ApplyResources(QuantityFullR, "QuantityFullR")
        QuantityFullR.Name = "QuantityFullR"
        ' 
        ' QuantityBounsR
        ' 
        QuantityBounsR.DataPropertyName = "QuantityBounsR"
        DataGridViewCellStyle43.Format = "N2"
        DataGridViewCellStyle43.NullValue = Nothing
        QuantityBounsR.DefaultCellStyle = DataGridViewCellStyle43
        resources.ApplyResources(QuantityBounsR, "QuantityBounsR")
        QuantityBounsR.Name = "QuantityBounsR"
        QuantityBounsR.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' TotalDetailsR
        ' 
        TotalDetailsR.DataPropertyName = "TotalDetailsR"
        DataGridViewCellStyle44.ForeColor = Color.Navy
        DataGridViewCellStyle44.Format = "N2"
        DataGridViewCellStyle44.NullValue = Nothing
        TotalDetailsR.DefaultCellStyle = DataGridViewCellStyle44
        resources.ApplyResources(TotalDetailsR, "TotalDetailsR")
        TotalDetailsR.Name = "TotalDetailsR"
        TotalDetailsR.ReadOnly = True
        TotalDetailsR.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' NotesItemR
        ' 
        NotesItemR.DataPropertyName = "NotesItemR"
        DataGridViewCellStyle45.ForeColor = Color.Green
        DataGridViewCellStyle45.Format = "N2"
        DataGridViewCellStyle45.NullValue = Nothing
        NotesItemR.DefaultCellStyle = DataGridViewCellStyle45
        resources.ApplyResources(NotesItemR, "NotesItemR")
        NotesItemR.Name = "NotesItemR"
        NotesItemR.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' OtherPriceR
        ' 
        OtherPriceR.DataPropertyName = "OtherPriceR"
        DataGridViewCellStyle46.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        DataGridViewCellStyle46.Format = "N2"
        DataGridViewCellStyle46.NullValue = "0"
        OtherPriceR.DefaultCellStyle = DataGridViewCellStyle46
        resources.ApplyResources(OtherPriceR, "OtherPriceR")
        OtherPriceR.Name = "OtherPriceR"
        OtherPriceR.ReadOnly = True
        OtherPriceR.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DiscountDetailsR
        ' 
        DiscountDetailsR.DataPropertyName = "DiscountDetailsR"
        resources.ApplyResources(DiscountDetailsR, "DiscountDetailsR")
        DiscountDetailsR.Name = "DiscountDetailsR"
        DiscountDetailsR.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' NetDetailsR
        ' 
        NetDetailsR.DataPropertyName = "NetDetailsR"
        DataGridViewCellStyle47.ForeColor = Color.Navy
        DataGridViewCellStyle47.Format = "N2"
        DataGridViewCellStyle47.NullValue = Nothing
        NetDetailsR.DefaultCellStyle = DataGridViewCellStyle47
        resources.ApplyResources(NetDetailsR, "NetDetailsR")
        NetDetailsR.Name = "NetDetailsR"
        NetDetailsR.ReadOnly = True
        NetDetailsR.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' ProductItemR
        ' 
        ProductItemR.DataPropertyName = "ProductItemR"
        resources.ApplyResources(ProductItemR, "ProductItemR")
        ProductItemR.Name = "ProductItemR"
        ' 
        ' OfferItemR
        ' 
        OfferItemR.DataPropertyName = "OfferItemR"
        resources.ApplyResources(OfferItemR, "OfferItemR")
        OfferItemR.Name = "OfferItemR"
        ' 
        ' TabPage1
        ' 
        TabPage1.BackColor = Color.Transparent
        TabPage1.Controls.Add(BtnAddCostPrice)
        TabPage1.Controls.Add(DGVINVOICEE)
        resources.ApplyResources(TabPage1, "TabPage1")
        TabPage1.Name = "TabPage1"
        ' 
        ' BtnAddCostPrice
        ' 
        BtnAddCostPrice.BackColor = Color.Transparent
        resources.ApplyResources(BtnAddCostPrice, "BtnAddCostPrice")
        BtnAddCostPrice.ForeColor = Color.Black
        BtnAddCostPrice.Image = My.Resources.Resources.refresh_icon
        BtnAddCostPrice.Name = "BtnAddCostPrice"
        BtnAddCostPrice.UseVisualStyleBackColor = False
        ' 
        ' DGVINVOICEE
        ' 
        DGVINVOICEE.AllowUserToAddRows = False
        DGVINVOICEE.AllowUserToDeleteRows = False
        DGVINVOICEE.AllowUserToResizeColumns = False
        DGVINVOICEE.AllowUserToResizeRows = False
        DGVINVOICEE.BackgroundColor = Color.WhiteSmoke
        DGVINVOICEE.BorderStyle = BorderStyle.Fixed3D
        DGVINVOICEE.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle48.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        DataGridViewCellStyle48.Font = New Font("Times New Roman", 11.25F, FontStyle.Bold)
        DataGridViewCellStyle48.ForeColor = Color.White
        DataGridViewCellStyle48.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = DataGridViewTriState.[True]
        DGVINVOICEE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
        resources.ApplyResources(DGVINVOICEE, "DGVINVOICEE")
        DGVINVOICEE.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DGVINVOICEE.Columns.AddRange(New DataGridViewColumn() {SE, CostNo, CostName, CostPercent, Ty, Amount, Notes, DelE})
        DGVINVOICEE.Cursor = Cursors.Hand
        DataGridViewCellStyle49.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle49.BackColor = SystemColors.Window
        DataGridViewCellStyle49.Font = New Font("Times New Roman", 11.25F, FontStyle.Bold)
        DataGridViewCellStyle49.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle49.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = DataGridViewTriState.[False]
        DGVINVOICEE.DefaultCellStyle = DataGridViewCellStyle49
        DGVINVOICEE.EditMode = DataGridViewEditMode.EditOnEnter
        DGVINVOICEE.EnableHeadersVisualStyles = False
        DGVINVOICEE.GridColor = Color.Gray
        DGVINVOICEE.Name = "DGVINVOICEE"
        DGVINVOICEE.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle50.BackColor = SystemColors.Control
        DataGridViewCellStyle50.Font = New Font("Times New Roman", 11.25F, FontStyle.Bold)
        DataGridViewCellStyle50.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle50.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle50.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle50.WrapMode = DataGridViewTriState.[True]
        DGVINVOICEE.RowHeadersDefaultCellStyle = DataGridViewCellStyle50
        DGVINVOICEE.RowHeadersVisible = False
        DGVINVOICEE.RowTemplate.Height = 28
        DGVINVOICEE.SelectionMode = DataGridViewSelectionMode.CellSelect
        ' 
        ' SE
        ' 
        SE.DataPropertyName = "SE"
        DataGridViewCellStyle51.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle51.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        DataGridViewCellStyle51.Font = New Font("Times New Roman", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle51.ForeColor = Color.White
        SE.DefaultCellStyle = DataGridViewCellStyle51
        resources.ApplyResources(SE, "SE")
        SE.Name = "SE"
        SE.ReadOnly = True
        SE.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' CostNo
        ' 
        CostNo.DataPropertyName = "CostNo"
        resources.ApplyResources(CostNo, "CostNo")
        CostNo.Name = "CostNo"
        ' 
        ' CostName
        ' 
        CostName.DataPropertyName = "CostName"
        DataGridViewCellStyle52.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        CostName.DefaultCellStyle = DataGridViewCellStyle52
        resources.ApplyResources(CostName, "CostName")
        CostName.Name = "CostName"
        CostName.ReadOnly = True
        CostName.Resizable = DataGridViewTriState.[True]
        CostName.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' CostPercent
        ' 
        CostPercent.DataPropertyName = "CostPercent"
        DataGridViewCellStyle53.ForeColor = Color.Green
        CostPercent.DefaultCellStyle = DataGridViewCellStyle53
        resources.ApplyResources(CostPercent, "CostPercent")
        CostPercent.Name = "CostPercent"
        CostPercent.ReadOnly = True
        CostPercent.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' Ty
        ' 
        Ty.DataPropertyName = "Ty"
        DataGridViewCellStyle54.ForeColor = Color.FromArgb(CByte(0), CByte(64), CByte(64))
        Ty.DefaultCellStyle = DataGridViewCellStyle54
        resources.ApplyResources(Ty, "Ty")
        Ty.Name = "Ty"
        Ty.ReadOnly = True
        Ty.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' Amount
        ' 
        Amount.DataPropertyName = "Amount"
        DataGridViewCellStyle55.ForeColor = Color.Maroon
        DataGridViewCellStyle55.Format = "N2"
        DataGridViewCellStyle55.NullValue = Nothing
        Amount.DefaultCellStyle = DataGridViewCellStyle55
        resources.ApplyResources(Amount, "Amount")
        Amount.Name = "Amount"
        Amount.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' Notes
        ' 
        Notes.DataPropertyName = "Notes"
        DataGridViewCellStyle56.ForeColor = Color.DarkGreen
        Notes.DefaultCellStyle = DataGridViewCellStyle56
        resources.ApplyResources(Notes, "Notes")
        Notes.Name = "Notes"
        Notes.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DelE
        ' 
        DelE.DataPropertyName = "DelE"
        resources.ApplyResources(DelE, "DelE")
        DelE.Image = My.Resources.Resources.error_32x32
        DelE.Name = "DelE"
        DelE.Resizable = DataGridViewTriState.[True]
        ' 
        ' TabPage2
        ' 
        TabPage2.Controls.Add(DGVINVOICEC)
        resources.ApplyResources(TabPage2, "TabPage2")
        TabPage2.Name = "TabPage2"
        TabPage2.UseVisualStyleBackColor = True
        ' 
        ' DGVINVOICEC
        ' 
        DGVINVOICEC.AllowUserToAddRows = False
        DGVINVOICEC.AllowUserToDeleteRows = False
        DGVINVOICEC.AllowUserToResizeColumns = False
        DGVINVOICEC.AllowUserToResizeRows = False
        DGVINVOICEC.BackgroundColor = Color.WhiteSmoke
        DGVINVOICEC.BorderStyle = BorderStyle.Fixed3D
        DGVINVOICEC.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle57.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        DataGridViewCellStyle57.Font = New Font("Times New Roman", 11.25F, FontStyle.Bold)
        DataGridViewCellStyle57.ForeColor = Color.White
        DataGridViewCellStyle57.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle57.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle57.WrapMode = DataGridViewTriState.[True]
        DGVINVOICEC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle57
        resources.ApplyResources(DGVINVOICEC, "DGVINVOICEC")
        DGVINVOICEC.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DGVINVOICEC.Columns.AddRange(New DataGridViewColumn() {SC, ItemIDC, ItemNameC, UnitC, WarehouseC, UnitIDC, WarehouseIDC, PriceC, QuantityC, BatchNoC, QuantityFullC, TotalDetailsC, OtherPriceC, DiscountDetailsC, NetDetailsC, ProductItemC})
        DGVINVOICEC.Cursor = Cursors.Hand
        DataGridViewCellStyle58.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle58.BackColor = SystemColors.Window
        DataGridViewCellStyle58.Font = New Font("Times New Roman", 11.25F, FontStyle.Bold)
        DataGridViewCellStyle58.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle58.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle58.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = DataGridViewTriState.[False]
        DGVINVOICEC.DefaultCellStyle = DataGridViewCellStyle58
        DGVINVOICEC.EnableHeadersVisualStyles = False
        DGVINVOICEC.GridColor = Color.Gray
        DGVINVOICEC.Name = "DGVINVOICEC"
        DGVINVOICEC.ReadOnly = True
        DGVINVOICEC.RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle59.BackColor = SystemColors.Control
        DataGridViewCellStyle59.Font = New Font("Times New Roman", 11.25F, FontStyle.Bold)
        DataGridViewCellStyle59.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle59.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle59.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle59.WrapMode = DataGridViewTriState.[True]
        DGVINVOICEC.RowHeadersDefaultCellStyle = DataGridViewCellStyle59
        DGVINVOICEC.RowHeadersVisible = False
        DGVINVOICEC.RowTemplate.Height = 28
        DGVINVOICEC.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' 
        ' SC
        ' 
        SC.DataPropertyName = "SC"
        DataGridViewCellStyle60.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle60.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        DataGridViewCellStyle60.Font = New Font("Times New Roman", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle60.ForeColor = Color.White
        SC.DefaultCellStyle = DataGridViewCellStyle60
        resources.ApplyResources(SC, "SC")
        SC.Name = "SC"
        SC.ReadOnly = True
        SC.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' ItemIDC
        ' 
        ItemIDC.DataPropertyName = "ItemIDC"
        DataGridViewCellStyle61.ForeColor = Color.Navy
        ItemIDC.DefaultCellStyle = DataGridViewCellStyle61
        resources.ApplyResources(ItemIDC, "ItemIDC")
        ItemIDC.Name = "ItemIDC"
        ItemIDC.ReadOnly = True
        ItemIDC.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' ItemNameC
        ' 
        ItemNameC.DataPropertyName = "ItemNameC"
        resources.ApplyResources(ItemNameC, "ItemNameC")
        ItemNameC.Name = "ItemNameC"
        ItemNameC.ReadOnly = True
        ItemNameC.Resizable = DataGridViewTriState.[True]
        ItemNameC.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' UnitC
        ' 
        UnitC.DataPropertyName = "UnitC"
        DataGridViewCellStyle62.ForeColor = Color.FromArgb(CByte(0), CByte(64), CByte(0))
        UnitC.DefaultCellStyle = DataGridViewCellStyle62
        resources.ApplyResources(UnitC, "UnitC")
        UnitC.Name = "UnitC"
        UnitC.ReadOnly = True
        UnitC.Resizable = DataGridViewTriState.[True]
        UnitC.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' WarehouseC
        ' 
        WarehouseC.DataPropertyName = "WarehouseC"
        resources.ApplyResources(WarehouseC, "WarehouseC")
        WarehouseC.Name = "WarehouseC"
        WarehouseC.ReadOnly = True
        WarehouseC.Resizable = DataGridViewTriState.[True]
        WarehouseC.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' UnitIDC
        ' 
        UnitIDC.DataPropertyName = "UnitIDC"
        resources.ApplyResources(UnitIDC, "UnitIDC")
        UnitIDC.Name = "UnitIDC"
        UnitIDC.ReadOnly = True
        ' 
        ' WarehouseIDC
        ' 
        WarehouseIDC.DataPropertyName = "WarehouseIDC"
        resources.ApplyResources(WarehouseIDC, "WarehouseIDC")
        WarehouseIDC.Name = "WarehouseIDC"
        WarehouseIDC.ReadOnly = True
        ' 
        ' PriceC
        ' 
        PriceC.DataPropertyName = "PriceC"
        DataGridViewCellStyle63.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        DataGridViewCellStyle63.Format = "N2"
        DataGridViewCellStyle63.NullValue = "0"
        PriceC.DefaultCellStyle = DataGridViewCellStyle63
        resources.ApplyResources(PriceC, "PriceC")
        PriceC.Name = "PriceC"
        PriceC.ReadOnly = True
        PriceC.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' QuantityC
        ' 
        QuantityC.DataPropertyName = "QuantityC"
        DataGridViewCellStyle64.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        DataGridViewCellStyle64.Format = "N2"
        DataGridViewCellStyle64.NullValue = Nothing
        QuantityC.DefaultCellStyle = DataGridViewCellStyle64
        resources.ApplyResources(QuantityC, "QuantityC")
        QuantityC.Name = "QuantityC"
        QuantityC.ReadOnly = True
        QuantityC.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' BatchNoC
        ' 
        BatchNoC.DataPropertyName = "BatchNoC"
        resources.ApplyResources(BatchNoC, "BatchNoC")
        BatchNoC.Name = "BatchNoC"
        BatchNoC.ReadOnly = True
        ' 
        ' QuantityFullC
        ' 
        QuantityFullC.DataPropertyName = "QuantityFullC"
        resources.ApplyResources(QuantityFullC, "QuantityFullC")
        QuantityFullC.Name = "QuantityFullC"
        QuantityFullC.ReadOnly = True
        ' 
        ' TotalDetailsC
        ' 
        TotalDetailsC.DataPropertyName = "TotalDetailsC"
        DataGridViewCellStyle65.ForeColor = Color.Navy
        DataGridViewCellStyle65.Format = "N2"
        DataGridViewCellStyle65.NullValue = Nothing
        TotalDetailsC.DefaultCellStyle = DataGridViewCellStyle65
        resources.ApplyResources(TotalDetailsC, "TotalDetailsC")
        TotalDetailsC.Name = "TotalDetailsC"
        TotalDetailsC.ReadOnly = True
        TotalDetailsC.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' OtherPriceC
        ' 
        OtherPriceC.DataPropertyName = "OtherPriceC"
        DataGridViewCellStyle66.Format = "N2"
        DataGridViewCellStyle66.NullValue = Nothing
        OtherPriceC.DefaultCellStyle = DataGridViewCellStyle66
        resources.ApplyResources(OtherPriceC, "OtherPriceC")
        OtherPriceC.Name = "OtherPriceC"
        OtherPriceC.ReadOnly = True
        OtherPriceC.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DiscountDetailsC
        ' 
        DiscountDetailsC.DataPropertyName = "DiscountDetailsC"
        DataGridViewCellStyle67.Format = "N2"
        DataGridViewCellStyle67.NullValue = Nothing
        DiscountDetailsC.DefaultCellStyle = DataGridViewCellStyle67
        resources.ApplyResources(DiscountDetailsC, "DiscountDetailsC")
        DiscountDetailsC.Name = "DiscountDetailsC"
        DiscountDetailsC.ReadOnly = True
        DiscountDetailsC.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' NetDetailsC
        ' 
        NetDetailsC.DataPropertyName = "NetDetailsC"
        DataGridViewCellStyle68.ForeColor = Color.Navy
        DataGridViewCellStyle68.Format = "N2"
        DataGridViewCellStyle68.NullValue = Nothing
        NetDetailsC.DefaultCellStyle = DataGridViewCellStyle68
        resources.ApplyResources(NetDetailsC, "NetDetailsC")
        NetDetailsC.Name = "NetDetailsC"
        NetDetailsC.ReadOnly = True
        NetDetailsC.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' ProductItemC
        ' 
        ProductItemC.DataPropertyName = "ProductItemC"
        resources.ApplyResources(ProductItemC, "ProductItemC")
        ProductItemC.Name = "ProductItemC"
        ProductItemC.ReadOnly = True
        ' 
        ' ImageList2
        ' 
        ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), ImageListStreamer)
        ' The list's pictures are not in the files: blank placeholders stand in for them.
        Do While ImageList2.Images.Count < 4 : ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16)) : Loop
        ImageList2.TransparentColor = Color.Transparent
        ImageList2.Images.SetKeyName(0, "Glyphish-Glyphish-10-medical.ico")
        ImageList2.Images.SetKeyName(1, "Glyphish-Glyphish-68-paperclip.ico")
        ImageList2.Images.SetKeyName(2, "Glyphish-Glyphish-11-clock.ico")
        ImageList2.Images.SetKeyName(3, "Glyphish-Glyphish-137-presentation.ico")
        ' 
        ' BtnFind
        ' 
        BtnFind.BackColor = Color.Transparent
        resources.ApplyResources(BtnFind, "BtnFind")
        BtnFind.ForeColor = Color.Black
        BtnFind.Image = My.Resources.Resources.lens_32x32
        BtnFind.Name = "BtnFind"
        BtnFind.UseVisualStyleBackColor = False
        ' 
        ' BtnPrint
        ' 
        BtnPrint.BackColor = Color.Transparent
        resources.ApplyResources(BtnPrint, "BtnPrint")
        BtnPrint.ForeColor = Color.Black
        BtnPrint.Image = My.Resources.Resources.print_32x32
        BtnPrint.Name = "BtnPrint"
        BtnPrint.UseVisualStyleBackColor = False
        ' 
        ' BtnUndo
        ' 
        BtnUndo.BackColor = Color.Transparent
        resources.ApplyResources(BtnUndo, "BtnUndo")
        BtnUndo.ForeColor = Color.Black
        BtnUndo.Image = My.Resources.Resources.undo_32x32
        BtnUndo.Name = "BtnUndo"
        BtnUndo.UseVisualStyleBackColor = False
        ' 
        ' BtnExit
        ' 
        BtnExit.BackColor = Color.Transparent
        resources.ApplyResources(BtnExit, "BtnExit")
        BtnExit.ForeColor = Color.Black
        BtnExit.Image = My.Resources.Resources.Exit_32x32
        BtnExit.Name = "BtnExit"
        BtnExit.UseVisualStyleBackColor = False
        ' 
        ' BtnNew
        ' 
        BtnNew.BackColor = Color.Transparent
        resources.ApplyResources(BtnNew, "BtnNew")
        BtnNew.ForeColor = Color.Black
        BtnNew.Image = My.Resources.Resources.add_32x32
        BtnNew.Name = "BtnNew"
        BtnNew.UseVisualStyleBackColor = False
        ' 
        ' BtnDelete
        ' 
        BtnDelete.BackColor = Color.Transparent
        resources.ApplyResources(BtnDelete, "BtnDelete")
        BtnDelete.ForeColor = Color.Black
        BtnDelete.Image = My.Resources.Resources.delete_32x32
        BtnDelete.Name = "BtnDelete"
        BtnDelete.UseVisualStyleBackColor = False
        ' 
        ' BtnSave
        ' 
        BtnSave.BackColor = Color.Transparent
        resources.ApplyResources(BtnSave, "BtnSave")
        BtnSave.ForeColor = Color.Black
        BtnSave.Image = My.Resources.Resources.save_32x32
        BtnSave.Name = "BtnSave"
        BtnSave.UseVisualStyleBackColor = False
        ' 
        ' BtnEdit
        ' 
        BtnEdit.BackColor = Color.Transparent
        resources.ApplyResources(BtnEdit, "BtnEdit")
        BtnEdit.ForeColor = Color.Black
        BtnEdit.Image = My.Resources.Resources.edit_32x32
        BtnEdit.Name = "BtnEdit"
        BtnEdit.UseVisualStyleBackColor = False
        ' 
        ' BtnPrintDe
        ' 
        BtnPrintDe.BackColor = Color.Transparent
        resources.ApplyResources(BtnPrintDe, "BtnPrintDe")
        BtnPrintDe.ForeColor = Color.Black
        BtnPrintDe.Image = My.Resources.Resources.printer_icon
        BtnPrintDe.Name = "BtnPrintDe"
        BtnPrintDe.UseVisualStyleBackColor = False
        ' 
        ' LabelCostCenter
        ' 
        LabelCostCenter.BorderStyle = BorderStyle.FixedSingle
        LabelCostCenter.FlatStyle = FlatStyle.Popup
        resources.ApplyResources(LabelCostCenter, "LabelCostCenter")
        LabelCostCenter.ForeColor = Color.Black
        LabelCostCenter.Name = "LabelCostCenter"
        LabelCostCenter.Tag = ""
        ' 
        ' Label3
        ' 
        Label3.BorderStyle = BorderStyle.FixedSingle
        Label3.FlatStyle = FlatStyle.Popup
        resources.ApplyResources(Label3, "Label3")
        Label3.ForeColor = Color.Navy
        Label3.Name = "Label3"
        Label3.Tag = ""
        ' 
        ' TxtTimeProd
        ' 
        TxtTimeProd.BackColor = Color.White
        TxtTimeProd.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(TxtTimeProd, "TxtTimeProd")
        TxtTimeProd.ForeColor = Color.Navy
        TxtTimeProd.Name = "TxtTimeProd"
        ' 
        ' Label2
        ' 
        Label2.BackColor = Color.Transparent
        Label2.BorderStyle = BorderStyle.FixedSingle
        Label2.FlatStyle = FlatStyle.Popup
        resources.ApplyResources(Label2, "Label2")
        Label2.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label2.Name = "Label2"
        Label2.Tag = ""
        ' 
        ' CmbNameProvider
        ' 
        CmbNameProvider.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        CmbNameProvider.AutoCompleteSource = AutoCompleteSource.ListItems
        CmbNameProvider.BackColor = SystemColors.Control
        resources.ApplyResources(CmbNameProvider, "CmbNameProvider")
        CmbNameProvider.ForeColor = Color.Navy
        CmbNameProvider.FormattingEnabled = True
        CmbNameProvider.Items.AddRange(New Object() {resources.GetString("CmbNameProvider.Items"), resources.GetString("CmbNameProvider.Items1"), resources.GetString("CmbNameProvider.Items2")})
        CmbNameProvider.Name = "CmbNameProvider"
        ' 
        ' Panel4
        ' 
        Panel4.BorderStyle = BorderStyle.FixedSingle
        Panel4.Controls.Add(LblSecurityInNo)
        Panel4.Controls.Add(Label48)
        Panel4.Controls.Add(LblCopyNo)
        Panel4.Controls.Add(Label46)
        Panel4.Controls.Add(LblID)
        Panel4.Controls.Add(Label44)
        Panel4.Controls.Add(LblProviderBalance)
        Panel4.Controls.Add(Label42)
        Panel4.Controls.Add(LblReturnInNo)
        Panel4.Controls.Add(Label40)
        Panel4.Controls.Add(LblUserNo)
        Panel4.Controls.Add(LblProfit)
        Panel4.Controls.Add(Label38)
        Panel4.Controls.Add(Label36)
        Panel4.Controls.Add(LblCountNo)
        Panel4.Controls.Add(Label34)
        Panel4.Controls.Add(LbLItemQty)
        Panel4.Controls.Add(Label26)
        Panel4.Controls.Add(Label25)
        Panel4.Controls.Add(LblGaidNo)
        Panel4.Controls.Add(Label27)
        Panel4.Controls.Add(LisNo)
        resources.ApplyResources(Panel4, "Panel4")
        Panel4.Name = "Panel4"
        ' 
        ' LblSecurityInNo
        ' 
        LblSecurityInNo.BackColor = Color.White
        LblSecurityInNo.BorderStyle = BorderStyle.FixedSingle
        LblSecurityInNo.Cursor = Cursors.Default
        resources.ApplyResources(LblSecurityInNo, "LblSecurityInNo")
        LblSecurityInNo.ForeColor = Color.Black
        LblSecurityInNo.Name = "LblSecurityInNo"
        ' 
        ' Label48
        ' 
        Label48.BackColor = Color.LightGray
        Label48.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label48, "Label48")
        Label48.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label48.Name = "Label48"
        ' 
        ' LblCopyNo
        ' 
        LblCopyNo.BackColor = Color.White
        LblCopyNo.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(LblCopyNo, "LblCopyNo")
        LblCopyNo.ForeColor = Color.Teal
        LblCopyNo.Name = "LblCopyNo"
        ' 
        ' Label46
        ' 
        Label46.BackColor = Color.LightGray
        Label46.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label46, "Label46")
        Label46.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label46.Name = "Label46"
        ' 
        ' LblID
        ' 
        LblID.BackColor = Color.White
        LblID.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(LblID, "LblID")
        LblID.ForeColor = Color.Black
        LblID.Name = "LblID"
        ' 
        ' Label44
        ' 
        Label44.BackColor = Color.LightGray
        Label44.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label44, "Label44")
        Label44.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label44.Name = "Label44"
        ' 
        ' LblProviderBalance
        ' 
        LblProviderBalance.BackColor = Color.White
        LblProviderBalance.BorderStyle = BorderStyle.FixedSingle
        LblProviderBalance.Cursor = Cursors.Default
        resources.ApplyResources(LblProviderBalance, "LblProviderBalance")
        LblProviderBalance.ForeColor = Color.Navy
        LblProviderBalance.Name = "LblProviderBalance"
        ' 
        ' Label42
        ' 
        Label42.BackColor = Color.LightGray
        Label42.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label42, "Label42")
        Label42.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label42.Name = "Label42"
        ' 
        ' LblReturnInNo
        ' 
        LblReturnInNo.BackColor = Color.White
        LblReturnInNo.BorderStyle = BorderStyle.FixedSingle
        LblReturnInNo.Cursor = Cursors.Hand
        resources.ApplyResources(LblReturnInNo, "LblReturnInNo")
        LblReturnInNo.ForeColor = Color.Purple
        LblReturnInNo.Name = "LblReturnInNo"
        ' 
        ' Label40
        ' 
        Label40.BackColor = Color.LightGray
        Label40.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label40, "Label40")
        Label40.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label40.Name = "Label40"
        ' 
        ' LblUserNo
        ' 
        LblUserNo.BackColor = Color.White
        LblUserNo.BorderStyle = BorderStyle.FixedSingle
        LblUserNo.Cursor = Cursors.Hand
        resources.ApplyResources(LblUserNo, "LblUserNo")
        LblUserNo.ForeColor = Color.Olive
        LblUserNo.Name = "LblUserNo"
        ' 
        ' LblProfit
        ' 
        LblProfit.BackColor = Color.White
        LblProfit.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(LblProfit, "LblProfit")
        LblProfit.ForeColor = Color.FromArgb(CByte(128), CByte(64), CByte(0))
        LblProfit.Name = "LblProfit"
        ' 
        ' Label38
        ' 
        Label38.BackColor = Color.LightGray
        Label38.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label38, "Label38")
        Label38.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label38.Name = "Label38"
        ' 
        ' Label36
        ' 
        Label36.BackColor = Color.LightGray
        Label36.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label36, "Label36")
        Label36.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label36.Name = "Label36"
        ' 
        ' LblCountNo
        ' 
        LblCountNo.BackColor = Color.White
        LblCountNo.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(LblCountNo, "LblCountNo")
        LblCountNo.ForeColor = Color.Maroon
        LblCountNo.Name = "LblCountNo"
        ' 
        ' Label34
        ' 
        Label34.BackColor = Color.LightGray
        Label34.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label34, "Label34")
        Label34.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label34.Name = "Label34"
        ' 
        ' LbLItemQty
        ' 
        LbLItemQty.BackColor = Color.White
        LbLItemQty.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(LbLItemQty, "LbLItemQty")
        LbLItemQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        LbLItemQty.Name = "LbLItemQty"
        ' 
        ' Label26
        ' 
        Label26.BackColor = Color.LightGray
        Label26.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label26, "Label26")
        Label26.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label26.Name = "Label26"
        ' 
        ' Label25
        ' 
        Label25.BackColor = Color.LightGray
        Label25.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label25, "Label25")
        Label25.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label25.Name = "Label25"
        ' 
        ' LblGaidNo
        ' 
        LblGaidNo.BackColor = Color.White
        LblGaidNo.BorderStyle = BorderStyle.FixedSingle
        LblGaidNo.Cursor = Cursors.Hand
        resources.ApplyResources(LblGaidNo, "LblGaidNo")
        LblGaidNo.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        LblGaidNo.Name = "LblGaidNo"
        ' 
        ' Label27
        ' 
        Label27.BackColor = Color.LightGray
        Label27.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(Label27, "Label27")
        Label27.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Label27.Name = "Label27"
        ' 
        ' LisNo
        ' 
        LisNo.BackColor = Color.White
        LisNo.BorderStyle = BorderStyle.None
        LisNo.Cursor = Cursors.Hand
        LisNo.ForeColor = Color.Navy
        LisNo.FormattingEnabled = True
        resources.ApplyResources(LisNo, "LisNo")
        LisNo.Name = "LisNo"
        ' 
        ' BtnEditPrice
        ' 
        BtnEditPrice.BackColor = Color.Transparent
        resources.ApplyResources(BtnEditPrice, "BtnEditPrice")
        BtnEditPrice.ForeColor = Color.Black
        BtnEditPrice.Image = My.Resources.Resources.refresh_icon
        BtnEditPrice.Name = "BtnEditPrice"
        BtnEditPrice.UseVisualStyleBackColor = False
        ' 
        ' DTInvoice
        ' 
        DTInvoice.BackColor = Color.Transparent
        DTInvoice.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(DTInvoice, "DTInvoice")
        DTInvoice.Name = "DTInvoice"
        DTInvoice.Value = Nothing
        ' 
        ' CmbUpdatePrice
        ' 
        CmbUpdatePrice.BackColor = SystemColors.Control
        CmbUpdatePrice.DropDownStyle = ComboBoxStyle.DropDownList
        CmbUpdatePrice.DropDownWidth = 165
        resources.ApplyResources(CmbUpdatePrice, "CmbUpdatePrice")
        CmbUpdatePrice.ForeColor = Color.Maroon
        CmbUpdatePrice.FormattingEnabled = True
        CmbUpdatePrice.Items.AddRange(New Object() {resources.GetString("CmbUpdatePrice.Items"), resources.GetString("CmbUpdatePrice.Items1")})
        CmbUpdatePrice.Name = "CmbUpdatePrice"
        ' 
        ' LblBrCode
        ' 
        LblBrCode.BackColor = Color.White
        LblBrCode.BorderStyle = BorderStyle.FixedSingle
        resources.ApplyResources(LblBrCode, "LblBrCode")
        LblBrCode.ForeColor = Color.Gray
        LblBrCode.Name = "LblBrCode"
        LblBrCode.Tag = ""
        ' 
        ' Label7
        ' 
        Label7.BorderStyle = BorderStyle.FixedSingle
        Label7.FlatStyle = FlatStyle.Popup
        resources.ApplyResources(Label7, "Label7")
        Label7.ForeColor = Color.Navy
        Label7.Name = "Label7"
        Label7.Tag = ""
        ' 
        ' ImageList1
        ' 
        ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), ImageListStreamer)
        ' The list's pictures are not in the files: blank placeholders stand in for them.
        Do While ImageList1.Images.Count < 2 : ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16)) : Loop
        ImageList1.TransparentColor = Color.Transparent
        ImageList1.Images.SetKeyName(0, "Disc")
        ImageList1.Images.SetKeyName(1, "Dele")
        ' 
        ' DataGridViewImageColumn1
        ' 
        DataGridViewImageColumn1.DataPropertyName = "Delete"
        resources.ApplyResources(DataGridViewImageColumn1, "DataGridViewImageColumn1")
        DataGridViewImageColumn1.Image = My.Resources.Resources.error_32x32
        DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        DataGridViewImageColumn1.ReadOnly = True
        DataGridViewImageColumn1.Resizable = DataGridViewTriState.[True]
        DataGridViewImageColumn1.SortMode = DataGridViewColumnSortMode.Automatic
        ' 
        ' DataGridViewImageColumn2
        ' 
        DataGridViewImageColumn2.DataPropertyName = "Delete"
        resources.ApplyResources(DataGridViewImageColumn2, "DataGridViewImageColumn2")
        DataGridViewImageColumn2.Image = My.Resources.Resources.error_32x32
        DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        DataGridViewImageColumn2.Resizable = DataGridViewTriState.[True]
        ' 
        ' DataGridViewTextBoxColumn1
        ' 
        DataGridViewTextBoxColumn1.DataPropertyName = "ID"
        resources.ApplyResources(DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        ' 
        ' DataGridViewTextBoxColumn2
        ' 
        DataGridViewTextBoxColumn2.DataPropertyName = "InvoiceCode"
        resources.ApplyResources(DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        ' 
        ' DataGridViewTextBoxColumn3
        ' 
        DataGridViewTextBoxColumn3.DataPropertyName = "S"
        DataGridViewCellStyle69.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle69.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        DataGridViewCellStyle69.Font = New Font("Times New Roman", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle69.ForeColor = Color.White
        DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle69
        resources.ApplyResources(DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        DataGridViewTextBoxColumn3.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn4
        ' 
        DataGridViewTextBoxColumn4.DataPropertyName = "ItemID"
        DataGridViewCellStyle70.ForeColor = Color.Navy
        DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle70
        resources.ApplyResources(DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        DataGridViewTextBoxColumn4.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn5
        ' 
        DataGridViewTextBoxColumn5.DataPropertyName = "CmbItemNameD"
        resources.ApplyResources(DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        DataGridViewTextBoxColumn5.Resizable = DataGridViewTriState.[True]
        DataGridViewTextBoxColumn5.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn6
        ' 
        DataGridViewTextBoxColumn6.DataPropertyName = "UnitID"
        resources.ApplyResources(DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        ' 
        ' DataGridViewTextBoxColumn7
        ' 
        DataGridViewTextBoxColumn7.DataPropertyName = "WarehouseID"
        resources.ApplyResources(DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        ' 
        ' DataGridViewTextBoxColumn8
        ' 
        DataGridViewTextBoxColumn8.DataPropertyName = "BatchNo"
        resources.ApplyResources(DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        ' 
        ' DataGridViewTextBoxColumn9
        ' 
        DataGridViewTextBoxColumn9.DataPropertyName = "Quantity"
        DataGridViewCellStyle71.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        DataGridViewCellStyle71.Format = "N2"
        DataGridViewCellStyle71.NullValue = Nothing
        DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle71
        resources.ApplyResources(DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        DataGridViewTextBoxColumn9.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn10
        ' 
        DataGridViewTextBoxColumn10.DataPropertyName = "QuantityBouns"
        DataGridViewCellStyle72.ForeColor = Color.Green
        DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle72
        resources.ApplyResources(DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        DataGridViewTextBoxColumn10.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn11
        ' 
        DataGridViewTextBoxColumn11.DataPropertyName = "QuantityFull"
        resources.ApplyResources(DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        ' 
        ' DataGridViewTextBoxColumn12
        ' 
        DataGridViewTextBoxColumn12.DataPropertyName = "Price"
        DataGridViewCellStyle73.Format = "N2"
        DataGridViewCellStyle73.NullValue = Nothing
        DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle73
        resources.ApplyResources(DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        DataGridViewTextBoxColumn12.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn13
        ' 
        DataGridViewTextBoxColumn13.DataPropertyName = "TotalDetails"
        DataGridViewCellStyle74.ForeColor = Color.Navy
        DataGridViewCellStyle74.Format = "N2"
        DataGridViewCellStyle74.NullValue = Nothing
        DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle74
        resources.ApplyResources(DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        DataGridViewTextBoxColumn13.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn14
        ' 
        DataGridViewTextBoxColumn14.DataPropertyName = "DiscountDetails"
        DataGridViewCellStyle75.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        DataGridViewCellStyle75.Format = "N2"
        DataGridViewCellStyle75.NullValue = "0"
        DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle75
        resources.ApplyResources(DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        DataGridViewTextBoxColumn14.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn15
        ' 
        DataGridViewTextBoxColumn15.DataPropertyName = "NetDetails"
        DataGridViewCellStyle76.ForeColor = Color.Navy
        DataGridViewCellStyle76.Format = "N2"
        DataGridViewCellStyle76.NullValue = Nothing
        DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle76
        resources.ApplyResources(DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        DataGridViewTextBoxColumn15.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn16
        ' 
        DataGridViewTextBoxColumn16.DataPropertyName = "CostPrice"
        resources.ApplyResources(DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        ' 
        ' DataGridViewTextBoxColumn17
        ' 
        DataGridViewTextBoxColumn17.DataPropertyName = "OtherPrice"
        resources.ApplyResources(DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        ' 
        ' DataGridViewTextBoxColumn18
        ' 
        DataGridViewTextBoxColumn18.DataPropertyName = "rowguid"
        resources.ApplyResources(DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        ' 
        ' DataGridViewTextBoxColumn19
        ' 
        DataGridViewTextBoxColumn19.DataPropertyName = "OfferItem"
        resources.ApplyResources(DataGridViewTextBoxColumn19, "DataGridViewTextBoxColumn19")
        DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        ' 
        ' DataGridViewTextBoxColumn20
        ' 
        DataGridViewTextBoxColumn20.DataPropertyName = "ProductItem"
        resources.ApplyResources(DataGridViewTextBoxColumn20, "DataGridViewTextBoxColumn20")
        DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        ' 
        ' DataGridViewTextBoxColumn21
        ' 
        DataGridViewTextBoxColumn21.DataPropertyName = "SerialNo"
        resources.ApplyResources(DataGridViewTextBoxColumn21, "DataGridViewTextBoxColumn21")
        DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        ' 
        ' DataGridViewTextBoxColumn22
        ' 
        DataGridViewTextBoxColumn22.DataPropertyName = "NotesItem"
        resources.ApplyResources(DataGridViewTextBoxColumn22, "DataGridViewTextBoxColumn22")
        DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        ' 
        ' DataGridViewTextBoxColumn23
        ' 
        DataGridViewTextBoxColumn23.DataPropertyName = "TaxDetails"
        resources.ApplyResources(DataGridViewTextBoxColumn23, "DataGridViewTextBoxColumn23")
        DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        ' 
        ' DataGridViewTextBoxColumn24
        ' 
        DataGridViewTextBoxColumn24.DataPropertyName = "TaxPerItem"
        resources.ApplyResources(DataGridViewTextBoxColumn24, "DataGridViewTextBoxColumn24")
        DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        ' 
        ' DataGridViewTextBoxColumn25
        ' 
        DataGridViewTextBoxColumn25.DataPropertyName = "SR"
        DataGridViewCellStyle77.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle77.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        DataGridViewCellStyle77.Font = New Font("Times New Roman", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle77.ForeColor = Color.White
        DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle77
        resources.ApplyResources(DataGridViewTextBoxColumn25, "DataGridViewTextBoxColumn25")
        DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        DataGridViewTextBoxColumn25.ReadOnly = True
        DataGridViewTextBoxColumn25.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn26
        ' 
        DataGridViewTextBoxColumn26.DataPropertyName = "ItemIDR"
        DataGridViewCellStyle78.ForeColor = Color.Navy
        DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle78
        resources.ApplyResources(DataGridViewTextBoxColumn26, "DataGridViewTextBoxColumn26")
        DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        DataGridViewTextBoxColumn26.ReadOnly = True
        DataGridViewTextBoxColumn26.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn27
        ' 
        DataGridViewTextBoxColumn27.DataPropertyName = "ItemName"
        resources.ApplyResources(DataGridViewTextBoxColumn27, "DataGridViewTextBoxColumn27")
        DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        DataGridViewTextBoxColumn27.ReadOnly = True
        DataGridViewTextBoxColumn27.Resizable = DataGridViewTriState.[True]
        DataGridViewTextBoxColumn27.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn28
        ' 
        DataGridViewTextBoxColumn28.DataPropertyName = "Unit"
        DataGridViewCellStyle79.ForeColor = Color.FromArgb(CByte(0), CByte(64), CByte(0))
        DataGridViewTextBoxColumn28.DefaultCellStyle = DataGridViewCellStyle79
        resources.ApplyResources(DataGridViewTextBoxColumn28, "DataGridViewTextBoxColumn28")
        DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        DataGridViewTextBoxColumn28.ReadOnly = True
        DataGridViewTextBoxColumn28.Resizable = DataGridViewTriState.[True]
        DataGridViewTextBoxColumn28.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn29
        ' 
        DataGridViewTextBoxColumn29.DataPropertyName = "CmbWarehouse"
        resources.ApplyResources(DataGridViewTextBoxColumn29, "DataGridViewTextBoxColumn29")
        DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        DataGridViewTextBoxColumn29.ReadOnly = True
        DataGridViewTextBoxColumn29.Resizable = DataGridViewTriState.[True]
        DataGridViewTextBoxColumn29.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn30
        ' 
        DataGridViewTextBoxColumn30.DataPropertyName = "UnitIDR"
        resources.ApplyResources(DataGridViewTextBoxColumn30, "DataGridViewTextBoxColumn30")
        DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        ' 
        ' DataGridViewTextBoxColumn31
        ' 
        DataGridViewTextBoxColumn31.DataPropertyName = "WarehouseIDR"
        resources.ApplyResources(DataGridViewTextBoxColumn31, "DataGridViewTextBoxColumn31")
        DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        ' 
        ' DataGridViewTextBoxColumn32
        ' 
        DataGridViewTextBoxColumn32.DataPropertyName = "QuantityR"
        DataGridViewCellStyle80.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        DataGridViewCellStyle80.Format = "N2"
        DataGridViewCellStyle80.NullValue = Nothing
        DataGridViewTextBoxColumn32.DefaultCellStyle = DataGridViewCellStyle80
        resources.ApplyResources(DataGridViewTextBoxColumn32, "DataGridViewTextBoxColumn32")
        DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        DataGridViewTextBoxColumn32.ReadOnly = True
        DataGridViewTextBoxColumn32.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn33
        ' 
        DataGridViewTextBoxColumn33.DataPropertyName = "BatchNoR"
        resources.ApplyResources(DataGridViewTextBoxColumn33, "DataGridViewTextBoxColumn33")
        DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        DataGridViewTextBoxColumn33.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn34
        ' 
        DataGridViewTextBoxColumn34.DataPropertyName = "PriceR"
        DataGridViewCellStyle81.Format = "N2"
        DataGridViewCellStyle81.NullValue = Nothing
        DataGridViewTextBoxColumn34.DefaultCellStyle = DataGridViewCellStyle81
        resources.ApplyResources(DataGridViewTextBoxColumn34, "DataGridViewTextBoxColumn34")
        DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        DataGridViewTextBoxColumn34.ReadOnly = True
        DataGridViewTextBoxColumn34.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn35
        ' 
        DataGridViewTextBoxColumn35.DataPropertyName = "QuantityFullR"
        resources.ApplyResources(DataGridViewTextBoxColumn35, "DataGridViewTextBoxColumn35")
        DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        ' 
        ' DataGridViewTextBoxColumn36
        ' 
        DataGridViewTextBoxColumn36.DataPropertyName = "QuantityBounsR"
        DataGridViewCellStyle82.Format = "N2"
        DataGridViewCellStyle82.NullValue = Nothing
        DataGridViewTextBoxColumn36.DefaultCellStyle = DataGridViewCellStyle82
        resources.ApplyResources(DataGridViewTextBoxColumn36, "DataGridViewTextBoxColumn36")
        DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        DataGridViewTextBoxColumn36.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn37
        ' 
        DataGridViewTextBoxColumn37.DataPropertyName = "TotalDetailsR"
        DataGridViewCellStyle83.ForeColor = Color.Navy
        DataGridViewCellStyle83.Format = "N2"
        DataGridViewCellStyle83.NullValue = Nothing
        DataGridViewTextBoxColumn37.DefaultCellStyle = DataGridViewCellStyle83
        resources.ApplyResources(DataGridViewTextBoxColumn37, "DataGridViewTextBoxColumn37")
        DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        DataGridViewTextBoxColumn37.ReadOnly = True
        DataGridViewTextBoxColumn37.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn38
        ' 
        DataGridViewTextBoxColumn38.DataPropertyName = "NotesItemR"
        DataGridViewCellStyle84.ForeColor = Color.Green
        DataGridViewCellStyle84.Format = "N2"
        DataGridViewCellStyle84.NullValue = Nothing
        DataGridViewTextBoxColumn38.DefaultCellStyle = DataGridViewCellStyle84
        resources.ApplyResources(DataGridViewTextBoxColumn38, "DataGridViewTextBoxColumn38")
        DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        DataGridViewTextBoxColumn38.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn39
        ' 
        DataGridViewTextBoxColumn39.DataPropertyName = "OtherPriceR"
        DataGridViewCellStyle85.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        DataGridViewCellStyle85.Format = "N2"
        DataGridViewCellStyle85.NullValue = "0"
        DataGridViewTextBoxColumn39.DefaultCellStyle = DataGridViewCellStyle85
        resources.ApplyResources(DataGridViewTextBoxColumn39, "DataGridViewTextBoxColumn39")
        DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        DataGridViewTextBoxColumn39.ReadOnly = True
        DataGridViewTextBoxColumn39.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn40
        ' 
        DataGridViewTextBoxColumn40.DataPropertyName = "DiscountDetailsR"
        resources.ApplyResources(DataGridViewTextBoxColumn40, "DataGridViewTextBoxColumn40")
        DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        DataGridViewTextBoxColumn40.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn41
        ' 
        DataGridViewTextBoxColumn41.DataPropertyName = "NetDetailsR"
        DataGridViewCellStyle86.ForeColor = Color.Navy
        DataGridViewCellStyle86.Format = "N2"
        DataGridViewCellStyle86.NullValue = Nothing
        DataGridViewTextBoxColumn41.DefaultCellStyle = DataGridViewCellStyle86
        resources.ApplyResources(DataGridViewTextBoxColumn41, "DataGridViewTextBoxColumn41")
        DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        DataGridViewTextBoxColumn41.ReadOnly = True
        DataGridViewTextBoxColumn41.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn42
        ' 
        DataGridViewTextBoxColumn42.DataPropertyName = "ProductItemR"
        resources.ApplyResources(DataGridViewTextBoxColumn42, "DataGridViewTextBoxColumn42")
        DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        ' 
        ' DataGridViewTextBoxColumn43
        ' 
        DataGridViewTextBoxColumn43.DataPropertyName = "OfferItemR"
        resources.ApplyResources(DataGridViewTextBoxColumn43, "DataGridViewTextBoxColumn43")
        DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        ' 
        ' DataGridViewTextBoxColumn44
        ' 
        DataGridViewTextBoxColumn44.DataPropertyName = "SE"
        DataGridViewCellStyle87.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle87.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        DataGridViewCellStyle87.Font = New Font("Times New Roman", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle87.ForeColor = Color.White
        DataGridViewTextBoxColumn44.DefaultCellStyle = DataGridViewCellStyle87
        resources.ApplyResources(DataGridViewTextBoxColumn44, "DataGridViewTextBoxColumn44")
        DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        DataGridViewTextBoxColumn44.ReadOnly = True
        DataGridViewTextBoxColumn44.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn45
        ' 
        DataGridViewTextBoxColumn45.DataPropertyName = "CostNo"
        resources.ApplyResources(DataGridViewTextBoxColumn45, "DataGridViewTextBoxColumn45")
        DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        ' 
        ' DataGridViewTextBoxColumn46
        ' 
        DataGridViewTextBoxColumn46.DataPropertyName = "CostName"
        DataGridViewCellStyle88.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        DataGridViewTextBoxColumn46.DefaultCellStyle = DataGridViewCellStyle88
        resources.ApplyResources(DataGridViewTextBoxColumn46, "DataGridViewTextBoxColumn46")
        DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        DataGridViewTextBoxColumn46.ReadOnly = True
        DataGridViewTextBoxColumn46.Resizable = DataGridViewTriState.[True]
        DataGridViewTextBoxColumn46.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn47
        ' 
        DataGridViewTextBoxColumn47.DataPropertyName = "CostPercent"
        DataGridViewCellStyle89.ForeColor = Color.Green
        DataGridViewTextBoxColumn47.DefaultCellStyle = DataGridViewCellStyle89
        resources.ApplyResources(DataGridViewTextBoxColumn47, "DataGridViewTextBoxColumn47")
        DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        DataGridViewTextBoxColumn47.ReadOnly = True
        DataGridViewTextBoxColumn47.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn48
        ' 
        DataGridViewTextBoxColumn48.DataPropertyName = "Ty"
        DataGridViewCellStyle90.ForeColor = Color.FromArgb(CByte(0), CByte(64), CByte(64))
        DataGridViewTextBoxColumn48.DefaultCellStyle = DataGridViewCellStyle90
        resources.ApplyResources(DataGridViewTextBoxColumn48, "DataGridViewTextBoxColumn48")
        DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        DataGridViewTextBoxColumn48.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn49
        ' 
        DataGridViewTextBoxColumn49.DataPropertyName = "Amount"
        DataGridViewCellStyle91.ForeColor = Color.Maroon
        DataGridViewCellStyle91.Format = "N2"
        DataGridViewCellStyle91.NullValue = Nothing
        DataGridViewTextBoxColumn49.DefaultCellStyle = DataGridViewCellStyle91
        resources.ApplyResources(DataGridViewTextBoxColumn49, "DataGridViewTextBoxColumn49")
        DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        DataGridViewTextBoxColumn49.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn50
        ' 
        DataGridViewTextBoxColumn50.DataPropertyName = "Notes"
        DataGridViewCellStyle92.ForeColor = Color.DarkGreen
        DataGridViewTextBoxColumn50.DefaultCellStyle = DataGridViewCellStyle92
        resources.ApplyResources(DataGridViewTextBoxColumn50, "DataGridViewTextBoxColumn50")
        DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        DataGridViewTextBoxColumn50.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn51
        ' 
        DataGridViewTextBoxColumn51.DataPropertyName = "SC"
        DataGridViewCellStyle93.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle93.BackColor = Color.FromArgb(CByte(11), CByte(67), CByte(123))
        DataGridViewCellStyle93.Font = New Font("Times New Roman", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle93.ForeColor = Color.White
        DataGridViewTextBoxColumn51.DefaultCellStyle = DataGridViewCellStyle93
        resources.ApplyResources(DataGridViewTextBoxColumn51, "DataGridViewTextBoxColumn51")
        DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        DataGridViewTextBoxColumn51.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn52
        ' 
        DataGridViewTextBoxColumn52.DataPropertyName = "ItemIDC"
        DataGridViewCellStyle94.ForeColor = Color.Navy
        DataGridViewTextBoxColumn52.DefaultCellStyle = DataGridViewCellStyle94
        resources.ApplyResources(DataGridViewTextBoxColumn52, "DataGridViewTextBoxColumn52")
        DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        DataGridViewTextBoxColumn52.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn53
        ' 
        DataGridViewTextBoxColumn53.DataPropertyName = "ItemNameC"
        resources.ApplyResources(DataGridViewTextBoxColumn53, "DataGridViewTextBoxColumn53")
        DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        DataGridViewTextBoxColumn53.Resizable = DataGridViewTriState.[True]
        DataGridViewTextBoxColumn53.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn54
        ' 
        DataGridViewTextBoxColumn54.DataPropertyName = "UnitC"
        DataGridViewCellStyle95.ForeColor = Color.FromArgb(CByte(0), CByte(64), CByte(0))
        DataGridViewTextBoxColumn54.DefaultCellStyle = DataGridViewCellStyle95
        resources.ApplyResources(DataGridViewTextBoxColumn54, "DataGridViewTextBoxColumn54")
        DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        DataGridViewTextBoxColumn54.Resizable = DataGridViewTriState.[True]
        DataGridViewTextBoxColumn54.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn55
        ' 
        DataGridViewTextBoxColumn55.DataPropertyName = "WarehouseC"
        resources.ApplyResources(DataGridViewTextBoxColumn55, "DataGridViewTextBoxColumn55")
        DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        DataGridViewTextBoxColumn55.Resizable = DataGridViewTriState.[True]
        DataGridViewTextBoxColumn55.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn56
        ' 
        DataGridViewTextBoxColumn56.DataPropertyName = "UnitIDC"
        resources.ApplyResources(DataGridViewTextBoxColumn56, "DataGridViewTextBoxColumn56")
        DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        ' 
        ' DataGridViewTextBoxColumn57
        ' 
        DataGridViewTextBoxColumn57.DataPropertyName = "WarehouseIDC"
        resources.ApplyResources(DataGridViewTextBoxColumn57, "DataGridViewTextBoxColumn57")
        DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        ' 
        ' DataGridViewTextBoxColumn58
        ' 
        DataGridViewTextBoxColumn58.DataPropertyName = "PriceC"
        DataGridViewCellStyle96.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        DataGridViewCellStyle96.Format = "N2"
        DataGridViewCellStyle96.NullValue = "0"
        DataGridViewTextBoxColumn58.DefaultCellStyle = DataGridViewCellStyle96
        resources.ApplyResources(DataGridViewTextBoxColumn58, "DataGridViewTextBoxColumn58")
        DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        DataGridViewTextBoxColumn58.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn59
        ' 
        DataGridViewTextBoxColumn59.DataPropertyName = "QuantityC"
        DataGridViewCellStyle97.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        DataGridViewCellStyle97.Format = "N2"
        DataGridViewCellStyle97.NullValue = Nothing
        DataGridViewTextBoxColumn59.DefaultCellStyle = DataGridViewCellStyle97
        resources.ApplyResources(DataGridViewTextBoxColumn59, "DataGridViewTextBoxColumn59")
        DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        DataGridViewTextBoxColumn59.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn60
        ' 
        DataGridViewTextBoxColumn60.DataPropertyName = "BatchNoC"
        resources.ApplyResources(DataGridViewTextBoxColumn60, "DataGridViewTextBoxColumn60")
        DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        ' 
        ' DataGridViewTextBoxColumn61
        ' 
        DataGridViewTextBoxColumn61.DataPropertyName = "QuantityFullC"
        resources.ApplyResources(DataGridViewTextBoxColumn61, "DataGridViewTextBoxColumn61")
        DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        ' 
        ' DataGridViewTextBoxColumn62
        ' 
        DataGridViewTextBoxColumn62.DataPropertyName = "TotalDetailsC"
        DataGridViewCellStyle98.ForeColor = Color.Navy
        DataGridViewCellStyle98.Format = "N2"
        DataGridViewCellStyle98.NullValue = Nothing
        DataGridViewTextBoxColumn62.DefaultCellStyle = DataGridViewCellStyle98
        resources.ApplyResources(DataGridViewTextBoxColumn62, "DataGridViewTextBoxColumn62")
        DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        DataGridViewTextBoxColumn62.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn63
        ' 
        DataGridViewTextBoxColumn63.DataPropertyName = "OtherPriceC"
        DataGridViewCellStyle99.Format = "N2"
        DataGridViewCellStyle99.NullValue = Nothing
        DataGridViewTextBoxColumn63.DefaultCellStyle = DataGridViewCellStyle99
        resources.ApplyResources(DataGridViewTextBoxColumn63, "DataGridViewTextBoxColumn63")
        DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        DataGridViewTextBoxColumn63.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn64
        ' 
        DataGridViewTextBoxColumn64.DataPropertyName = "DiscountDetailsC"
        DataGridViewCellStyle100.Format = "N2"
        DataGridViewCellStyle100.NullValue = Nothing
        DataGridViewTextBoxColumn64.DefaultCellStyle = DataGridViewCellStyle100
        resources.ApplyResources(DataGridViewTextBoxColumn64, "DataGridViewTextBoxColumn64")
        DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        DataGridViewTextBoxColumn64.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn65
        ' 
        DataGridViewTextBoxColumn65.DataPropertyName = "NetDetailsC"
        DataGridViewCellStyle101.ForeColor = Color.Navy
        DataGridViewCellStyle101.Format = "N2"
        DataGridViewCellStyle101.NullValue = Nothing
        DataGridViewTextBoxColumn65.DefaultCellStyle = DataGridViewCellStyle101
        resources.ApplyResources(DataGridViewTextBoxColumn65, "DataGridViewTextBoxColumn65")
        DataGridViewTextBoxColumn65.Name = "DataGridViewTextBoxColumn65"
        DataGridViewTextBoxColumn65.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn66
        ' 
        DataGridViewTextBoxColumn66.DataPropertyName = "ProductItemC"
        resources.ApplyResources(DataGridViewTextBoxColumn66, "DataGridViewTextBoxColumn66")
        DataGridViewTextBoxColumn66.Name = "DataGridViewTextBoxColumn66"
        ' 
        ' FrmOrderProductionSort
        ' 
        resources.ApplyResources(Me, "$this")
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        Controls.Add(Label7)
        Controls.Add(LblBrCode)
        Controls.Add(CmbUpdatePrice)
        Controls.Add(BtnEditPrice)
        Controls.Add(BtnBrowseGaid)
        Controls.Add(Panel4)
        Controls.Add(CmbNameProvider)
        Controls.Add(Label2)
        Controls.Add(TxtTimeProd)
        Controls.Add(Label3)
        Controls.Add(LabelCostCenter)
        Controls.Add(CmbCostCenter)
        Controls.Add(BtnPrintDe)
        Controls.Add(TabControl1)
        Controls.Add(DTInvoice)
        Controls.Add(RECORDSLABEL)
        Controls.Add(BtnFirst)
        Controls.Add(BtnLast)
        Controls.Add(BtnPrevious)
        Controls.Add(BtnNext)
        Controls.Add(TxtNote)
        Controls.Add(Label4)
        Controls.Add(TxtTime)
        Controls.Add(Label5)
        Controls.Add(Label11)
        Controls.Add(TxtInvoiceNo)
        Controls.Add(BtnFind)
        Controls.Add(BtnPrint)
        Controls.Add(BtnUndo)
        Controls.Add(BtnExit)
        Controls.Add(BtnNew)
        Controls.Add(BtnDelete)
        Controls.Add(BtnSave)
        Controls.Add(BtnEdit)
        Controls.Add(TxtQutNo)
        FormBorderStyle = FormBorderStyle.Fixed3D
        Name = "FrmOrderProductionSort"
        CType(DGVINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        CType(PBS, System.ComponentModel.ISupportInitialize).EndInit()
        TabControl1.ResumeLayout(False)
        TabPage5.ResumeLayout(False)
        TabPage3.ResumeLayout(False)
        CType(DGVINVOICER, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage1.ResumeLayout(False)
        CType(DGVINVOICEE, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage2.ResumeLayout(False)
        CType(DGVINVOICEC, System.ComponentModel.ISupportInitialize).EndInit()
        Panel4.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
