-- Tables the program reads and writes (T-SQL). Columns and types as the code's queries,
-- inserts, updates, parameters and reads use them.

CREATE TABLE [dbo].[AbsenceOrder] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [AbsenceOrderStartDate] nvarchar(50) NULL DEFAULT (''),
    [AbsenceAmount] money NULL DEFAULT (0),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [ReDate] nvarchar(50) NULL DEFAULT (''),
    [AbsenceOrderEndDate] nvarchar(50) NULL DEFAULT (''),
    [CountAbsentNo] int NULL DEFAULT (0),
    [TypeID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[AccountBalance] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [FinancialID] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [StartDebit] money NULL DEFAULT (0),
    [StartCredit] money NULL DEFAULT (0),
    [BalanceDebit] money NULL DEFAULT (0),
    [BalanceCredit] money NULL DEFAULT (0),
    [MainAccountNo] nvarchar(50) NULL DEFAULT (''),
    [VirualBalance] money NULL DEFAULT (0),
    [NoteAccStat] nvarchar(max) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[AdministrativeDecisions] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [DecisionsIss] nvarchar(255) NULL DEFAULT (''),
    [DecisionsAll] nvarchar(255) NULL DEFAULT (''),
    [DecisionsDate] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[AllInvoices] (
    [InvoiceCode] int NULL DEFAULT (0),
    [InvoiceID] int NULL DEFAULT (0),
    [CashierID] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [PrCuID] int NULL DEFAULT (0),
    [UserID] int NULL DEFAULT (0),
    [FinancialID] int NULL DEFAULT (0),
    [DueDate] nvarchar(20) NULL DEFAULT (''),
    [ProvInvNo] nvarchar(50) NULL DEFAULT (''),
    [ProvInvDate] nvarchar(50) NULL DEFAULT (''),
    [DateGr] nvarchar(50) NULL DEFAULT (''),
    [DateHi] nvarchar(50) NULL DEFAULT (''),
    [TotalInv] money NULL DEFAULT (0),
    [DiscountInv] money NULL DEFAULT (0),
    [NetInv] money NULL DEFAULT (0),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [Done] bit NULL DEFAULT (0),
    [UpdatePrice] int NULL DEFAULT (0),
    [PayType] int NULL DEFAULT (0),
    [OrderPurchase] int NULL DEFAULT (0),
    [FrmValue] int NULL DEFAULT (0),
    [CustomerName] nvarchar(100) NULL DEFAULT (''),
    [PriceID] int NULL DEFAULT (0),
    [QutationID] int NULL DEFAULT (0),
    [ReturnInvoiceID] int NULL DEFAULT (0),
    [DateEnd] nvarchar(50) NULL DEFAULT (''),
    [SalesManCode] int NULL DEFAULT (0),
    [BookMark] bit NULL DEFAULT (0),
    [PofitInvoice] money NULL DEFAULT (0),
    [BonusPercent] money NULL DEFAULT (0),
    [CopyNo] int NULL DEFAULT (0),
    [TimeIN] nvarchar(50) NULL DEFAULT (''),
    [CostCenterID] int NULL DEFAULT (0),
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [CarID] int NULL DEFAULT (0),
    [EmployeeID] nvarchar(50) NULL DEFAULT (''),
    [PostionID] int NULL DEFAULT (0),
    [DeliveryID] int NULL DEFAULT (0),
    [PointActive] int NULL DEFAULT (0),
    [OrderPosNo] int NULL DEFAULT (0),
    [TablePosNo] int NULL DEFAULT (0),
    [TypeOrderPos] int NULL DEFAULT (0),
    [TypeReturn] int NULL DEFAULT (0),
    [DateDelivery] nvarchar(50) NULL DEFAULT (''),
    [TimeDelivery] nvarchar(50) NULL DEFAULT (''),
    [BookingID] int NULL DEFAULT (0),
    [TaxAmount] money NULL DEFAULT (0),
    [PerTaxAmount] float NULL DEFAULT (0),
    [PCTaxNo] nvarchar(50) NULL DEFAULT (''),
    [CustPoint] money NULL DEFAULT (0),
    [PreparationID] int NULL DEFAULT (0),
    [WaybillNo] nvarchar(50) NULL DEFAULT (''),
    [QrCode] varbinary(max) NULL,
    [SupplyInDate] nvarchar(50) NULL DEFAULT (''),
    [CheckNo] nvarchar(50) NULL DEFAULT (''),
    [CheckDate] nvarchar(50) NULL DEFAULT (''),
    [CurrencyID] int NULL DEFAULT (0),
    [Transfer] float NULL DEFAULT (0),
    [CustomerBranchID] int NULL DEFAULT (0),
    [MobileCustomer] nvarchar(50) NULL DEFAULT (''),
    [AddressCustomer] nvarchar(200) NULL DEFAULT (''),
    [IdentNoCustomer] nvarchar(50) NULL DEFAULT (''),
    [CardNoCustomer] nvarchar(50) NULL DEFAULT (''),
    [EmailCustomer] nvarchar(50) NULL DEFAULT (''),
    [CouponNo] nvarchar(50) NULL DEFAULT (''),
    [CarrierGoodID] int NULL DEFAULT (0),
    [TaxExempReasonID] int NULL DEFAULT (0),
    [ApprovalsID] int NULL DEFAULT (0),
    [ApprovalsNotes] nvarchar(max) NULL DEFAULT (''),
    [ReferenceNo] nvarchar(50) NULL DEFAULT (''),
    [ContractNo] nvarchar(50) NULL DEFAULT (''),
    [ContractDetails] nvarchar(max) NULL DEFAULT (''),
    [InvoiceTypeTax] nvarchar(50) NULL DEFAULT (''),
    [PaymentPolicyID] int NULL DEFAULT (0),
    [TaxBounsQty] bit NULL DEFAULT (0),
    [InvoiceOptionReturnID] int NULL DEFAULT (0),
    [CategoryVatID] int NULL DEFAULT (0),
    [PaidTaxProvider] bit NULL DEFAULT (0),
    [UUID] uniqueidentifier NULL,
    [InvCountType] int NULL DEFAULT (0),
    [InvHashXml] nvarchar(255) NULL DEFAULT (''),
    [Invoicexml] nvarchar(max) NULL DEFAULT (''),
    [InvQrCode] nvarchar(max) NULL DEFAULT (''),
    [UploadGAZT] bit NULL DEFAULT (0),
    [NotesGAZT] nvarchar(max) NULL DEFAULT (''),
    [ClearanceStatus] bit NULL DEFAULT (0),
    [ClearanceDate] nvarchar(50) NULL DEFAULT (''),
    [TypeErrorWarinig] int NULL DEFAULT (0),
    [TypeCloseOrderPos] int NULL DEFAULT (0),
    [CountryID] int NULL DEFAULT (0),
    [CityID] int NULL DEFAULT (0),
    [PCIDistrict] nvarchar(100) NULL DEFAULT (''),
    [PCBulidNo] nvarchar(50) NULL DEFAULT (''),
    [PCExtraNo] nvarchar(50) NULL DEFAULT (''),
    [Zip] nvarchar(50) NULL DEFAULT (''),
    [TypeIdnitityNo] int NULL DEFAULT (0),
    [InvoiceIDR] nvarchar(255) NULL DEFAULT (''),
    [InID] int NULL DEFAULT (0),
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO

CREATE TABLE [dbo].[AllInvoicesDetails] (
    [InvoiceCode] int NULL DEFAULT (0),
    [ItemID] nvarchar(50) NULL DEFAULT (''),
    [UnitID] int NULL DEFAULT (0),
    [WarehouseID] int NULL DEFAULT (0),
    [Quantity] float NULL DEFAULT (0),
    [QuantityBouns] float NULL DEFAULT (0),
    [QuantityFull] float NULL DEFAULT (0),
    [Price] money NULL DEFAULT (0),
    [TotalDetails] money NULL DEFAULT (0),
    [DiscountDetails] money NULL DEFAULT (0),
    [NetDetails] money NULL DEFAULT (0),
    [CostPrice] money NULL DEFAULT (0),
    [OtherPrice] money NULL DEFAULT (0),
    [OfferItem] nvarchar(50) NULL DEFAULT (''),
    [SerialNo] nvarchar(max) NULL DEFAULT (''),
    [NotesItem] nvarchar(max) NULL DEFAULT (''),
    [ProductItem] nvarchar(50) NULL DEFAULT (''),
    [TaxDetails] money NULL DEFAULT (0),
    [TaxPerItem] float NULL DEFAULT (0),
    [ItemSpID] nvarchar(50) NULL DEFAULT (''),
    [UnitSpID] int NULL DEFAULT (0),
    [QuantitySpFull] float NULL DEFAULT (0),
    [EmployeeID] nvarchar(50) NULL DEFAULT (''),
    [ComisEmp] float NULL DEFAULT (0),
    [BatchNo] nvarchar(50) NULL DEFAULT (''),
    [SpecialNo] int NULL DEFAULT (0),
    [SpeciaQty] float NULL DEFAULT (0),
    [SpeciaPrice] money NULL DEFAULT (0),
    [SpeciaState] nvarchar(50) NULL DEFAULT (''),
    [GroupVatID] int NULL DEFAULT (0),
    [ItemReInvoiceID] int NULL DEFAULT (0),
    [BranchReInvoiceID] int NULL DEFAULT (0),
    [TaxCode] nvarchar(20) NULL DEFAULT (''),
    [SupplyItemDate] nvarchar(50) NULL DEFAULT (''),
    [InvoiceItemID] int NULL DEFAULT (0),
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [BranchID] int NULL DEFAULT (0),
    [FinancialID] int NULL DEFAULT (0),
    [TablePosNo] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[AllInvoicesDetailsPayment] (
    [BranchID] int NULL DEFAULT (0),
    [FinancialID] int NULL DEFAULT (0),
    [InvoiceCode] int NULL DEFAULT (0),
    [InvoiceID] int NULL DEFAULT (0),
    [FrmValue] int NULL DEFAULT (0),
    [AccCashID] nvarchar(50) NULL DEFAULT (''),
    [AccCheckID] nvarchar(50) NULL DEFAULT (''),
    [AccChangeID] nvarchar(50) NULL DEFAULT (''),
    [AmountCash] money NULL DEFAULT (0),
    [AmountVBank] money NULL DEFAULT (0),
    [ChangeAmount] money NULL DEFAULT (0),
    [PointAmount] money NULL DEFAULT (0),
    [BookingAmount] money NULL DEFAULT (0),
    [PaymentAmount] money NULL DEFAULT (0),
    [RoundAmount] float NULL DEFAULT (0),
    [RemainAmount] money NULL DEFAULT (0),
    [PaymentInv] money NULL DEFAULT (0),
    [RemainInv] money NULL DEFAULT (0),
    [AmountCashNote] nvarchar(255) NULL DEFAULT (''),
    [AmountVBankNote] nvarchar(255) NULL DEFAULT (''),
    [ChangeAmountNote] nvarchar(255) NULL DEFAULT (''),
    [AmountPointNote] nvarchar(255) NULL DEFAULT (''),
    [RetunChangeID] int NULL DEFAULT (0),
    [BankCardTypeID] int NULL DEFAULT (0),
    [ComissCard] float NULL DEFAULT (0),
    [CurrencyID] int NULL DEFAULT (0),
    [Transfer] float NULL DEFAULT (0),
    [NetInvFc] float NULL DEFAULT (0),
    [NameSales] nvarchar(100) NULL DEFAULT (''),
    [MobileSales] nvarchar(50) NULL DEFAULT (''),
    [MobileCustomer] nvarchar(50) NULL DEFAULT (''),
    [CheckNo] nvarchar(50) NULL DEFAULT (''),
    [CheckDate] nvarchar(50) NULL DEFAULT (''),
    [AddressSales] nvarchar(200) NULL DEFAULT (''),
    [AddressCustomer] nvarchar(200) NULL DEFAULT (''),
    [CardNoCustomer] nvarchar(50) NULL DEFAULT (''),
    [BookNoID] int NULL DEFAULT (0),
    [ComissPerTax] float NULL DEFAULT (0),
    [ComissTax] money NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[AllTransUser] (
    [TypeForm] int NULL DEFAULT (0),
    [NameButton] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [DateCreate] nvarchar(50) NULL DEFAULT (''),
    [TimeCreate] nvarchar(50) NULL DEFAULT (''),
    [DisForm] nvarchar(max) NULL DEFAULT (''),
    [PcName] nvarchar(100) NULL DEFAULT (''),
    [UserID] int NULL DEFAULT (0),
    [No] nvarchar(50) NULL DEFAULT (''),
    [Status] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[AllVouchers] (
    [VoucherID] int NULL DEFAULT (0),
    [VoucherCode] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [UserID] int NULL DEFAULT (0),
    [FrmValueVoucher] int NULL DEFAULT (0),
    [DateGr] nvarchar(50) NULL DEFAULT (''),
    [DateHi] nvarchar(50) NULL DEFAULT (''),
    [DateVoucher] nvarchar(50) NULL DEFAULT (''),
    [FromAccID] nvarchar(50) NULL DEFAULT (''),
    [VoucherDetails] nvarchar(max) NULL DEFAULT (''),
    [Done] bit NULL DEFAULT (0),
    [VoucherTotal] money NULL DEFAULT (0),
    [RefDocNo] int NULL DEFAULT (0),
    [RefDocDate] nvarchar(50) NULL DEFAULT (''),
    [FinancialID] int NULL DEFAULT (0),
    [SalesManCode] int NULL DEFAULT (0),
    [PrintCopyNo] int NULL DEFAULT (0),
    [ClearanceStatus] bit NULL DEFAULT (0),
    [UploadGAZT] bit NULL DEFAULT (0),
    [UUID] uniqueidentifier NULL,
    [InvCountType] int NULL DEFAULT (0),
    [InvoiceTypeTax] nvarchar(50) NULL DEFAULT (''),
    [Invoicexml] nvarchar(max) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[AllVouchersDetails] (
    [VoucherID] int NULL DEFAULT (0),
    [ToAccID] nvarchar(50) NULL DEFAULT (''),
    [VoucherDescriptions] nvarchar(255) NULL DEFAULT (''),
    [VoucherAmount] money NULL DEFAULT (0),
    [TypeDoc] int NULL DEFAULT (0),
    [InvoiceNo] int NULL DEFAULT (0),
    [CostCenterID] int NULL DEFAULT (0),
    [BankID] int NULL DEFAULT (0),
    [CheckNo] nvarchar(50) NULL DEFAULT (''),
    [CheckDate] nvarchar(50) NULL DEFAULT (''),
    [PerTaxExp] float NULL DEFAULT (0),
    [TaxAmountExp] float NULL DEFAULT (0),
    [TaxNo] nvarchar(50) NULL DEFAULT (''),
    [PromissoryID] int NULL DEFAULT (0),
    [DocPromissoryID] int NULL DEFAULT (0),
    [PromissoryStats] bit NULL DEFAULT (0),
    [BankCardTypeID] int NULL DEFAULT (0),
    [ComissCard] float NULL DEFAULT (0),
    [StatsPay] int NULL DEFAULT (0),
    [ComissPerTax] float NULL DEFAULT (0),
    [ComissTax] money NULL DEFAULT (0),
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ReferenceNo] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[AttendanceEmployessAutomated] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [DateInsert] nvarchar(20) NULL DEFAULT (''),
    [TimeInsert] nvarchar(20) NULL DEFAULT (''),
    [Type] int NULL DEFAULT (0),
    [Done] bit NULL DEFAULT (0),
    [DayID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[AttendanceEmployessPeriod] (
    [FromTime] nvarchar(50) NULL DEFAULT (''),
    [ToTime] nvarchar(50) NULL DEFAULT (''),
    [Hourse] float NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [PeriodNo] int NULL DEFAULT (0),
    [DepartmentID] nvarchar(50) NULL DEFAULT (''),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [DateInsert] nvarchar(20) NULL DEFAULT (''),
    [TimeInsert] nvarchar(20) NULL DEFAULT (''),
    [TypePeriod] int NULL DEFAULT (0),
    [TypeAtten] int NULL DEFAULT (0),
    [AveLeat] nvarchar(255) NULL DEFAULT (''),
    [MuLeat] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[BaracnhAndWarehouseReleted] (
    [BranchID] int NULL DEFAULT (0),
    [WarehouseID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[BonusOrder] (
    [BonusOrderNo] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [BonusOrderDate] nvarchar(50) NULL DEFAULT (''),
    [BonusType] int NULL DEFAULT (0),
    [BonusAmount] money NULL DEFAULT (0),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [AddBounsDate] nvarchar(50) NULL DEFAULT (''),
    [AccFundID] nvarchar(50) NULL DEFAULT (''),
    [ChekAdd] int NULL DEFAULT (0),
    [Done] bit NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[BonusTypes] (
    [BonusTypeID] int NULL DEFAULT (0),
    [BonusTypeNameA] nvarchar(255) NULL DEFAULT (''),
    [BonusTypeNameE] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[BranchsAndWarehouse] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [BWCode] int NULL DEFAULT (0),
    [BWBrWaName] nvarchar(100) NULL DEFAULT (''),
    [BWBrWaNameEng] nvarchar(100) NULL DEFAULT (''),
    [BWType] int NULL DEFAULT (0),
    [BwCodeID] int NULL DEFAULT (0),
    [BWAccID] nvarchar(50) NULL DEFAULT (''),
    [BWPerson] nvarchar(100) NULL DEFAULT (''),
    [BWPhone] nvarchar(50) NULL DEFAULT (''),
    [BWFax] nvarchar(50) NULL DEFAULT (''),
    [BWAddress] nvarchar(250) NULL DEFAULT (''),
    [BWMobile] nvarchar(50) NULL DEFAULT (''),
    [BWImage] varbinary(max) NULL,
    [BWVatNo] nvarchar(50) NULL DEFAULT (''),
    [BWImageStamp] varbinary(max) NULL,
    [BWIdnitityNo] nvarchar(50) NULL DEFAULT (''),
    [BWStatus] int NULL DEFAULT (0),
    [BWAddressEng] nvarchar(250) NULL DEFAULT (''),
    [BWZip] nvarchar(50) NULL DEFAULT (''),
    [BWIDistrict] nvarchar(100) NULL DEFAULT (''),
    [BWBulidNo] nvarchar(50) NULL DEFAULT (''),
    [BWExtraNo] nvarchar(50) NULL DEFAULT (''),
    [CountryID] int NULL DEFAULT (0),
    [CityID] int NULL DEFAULT (0),
    [BWTaxable] bit NULL DEFAULT (0),
    [BWEmail] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[CarrierGood] (
    [CaNo] int NULL DEFAULT (0),
    [CaNameArb] nvarchar(255) NULL DEFAULT (''),
    [CaNameEng] nvarchar(255) NULL DEFAULT (''),
    [CaPerson] nvarchar(255) NULL DEFAULT (''),
    [CaPhone] nvarchar(50) NULL DEFAULT (''),
    [CaFax] nvarchar(50) NULL DEFAULT (''),
    [CaAddress] nvarchar(255) NULL DEFAULT (''),
    [CaMobile] nvarchar(50) NULL DEFAULT (''),
    [CaFrmValue] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[CarsData] (
    [NoID] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [LicenseDate] nvarchar(50) NULL DEFAULT (''),
    [PlantNo] int NULL DEFAULT (0),
    [SturchNo] int NULL DEFAULT (0),
    [TypeCar] int NULL DEFAULT (0),
    [ColorCar] nvarchar(255) NULL DEFAULT (''),
    [ModelCar] nvarchar(255) NULL DEFAULT (''),
    [Owner] nvarchar(255) NULL DEFAULT (''),
    [StratFDate] nvarchar(50) NULL DEFAULT (''),
    [EndFDate] nvarchar(50) NULL DEFAULT (''),
    [StratFDateG] nvarchar(50) NULL DEFAULT (''),
    [EndFDateG] nvarchar(50) NULL DEFAULT (''),
    [InsAmount] money NULL DEFAULT (0),
    [InsCompany] nvarchar(255) NULL DEFAULT (''),
    [StratIDate] nvarchar(50) NULL DEFAULT (''),
    [EndIDate] nvarchar(50) NULL DEFAULT (''),
    [StratIDateG] nvarchar(50) NULL DEFAULT (''),
    [EndIDateG] nvarchar(50) NULL DEFAULT (''),
    [CarWeight] float NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[CategoriesVat] (
    [VatNameArb] nvarchar(255) NULL DEFAULT (''),
    [VatCode] nvarchar(10) NULL DEFAULT (''),
    [VatID] int NULL DEFAULT (0),
    [VatNameEng] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[ChecksInventory] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [DateDayin] nvarchar(50) NULL DEFAULT (''),
    [BranchID] int NULL DEFAULT (0),
    [FileYearID] int NULL DEFAULT (0),
    [SalesManCode] int NULL DEFAULT (0),
    [UserID] int NULL DEFAULT (0),
    [Amount] float NULL DEFAULT (0),
    [Details] nvarchar(max) NULL DEFAULT (''),
    [Number] float NULL DEFAULT (0),
    [GroupName] nvarchar(50) NULL DEFAULT (''),
    [CashierID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[Cities] (
    [CityID] int NULL DEFAULT (0),
    [CountryID] int NULL DEFAULT (0),
    [CityNameArb] nvarchar(255) NULL DEFAULT (''),
    [CityNameEng] nvarchar(255) NULL DEFAULT (''),
    [CityKey] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[CloseCashSales] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CloseSalesNo] int NULL DEFAULT (0),
    [UserID] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [FinancialID] int NULL DEFAULT (0),
    [FromDate] nvarchar(50) NULL DEFAULT (''),
    [FromTime] nvarchar(50) NULL DEFAULT (''),
    [ToDate] nvarchar(50) NULL DEFAULT (''),
    [ToTime] nvarchar(50) NULL DEFAULT (''),
    [TotalCashClose] money NULL DEFAULT (0),
    [TotalCash] money NULL DEFAULT (0),
    [TotalBankClose] money NULL DEFAULT (0),
    [TotalBank] money NULL DEFAULT (0),
    [TotalChange] money NULL DEFAULT (0),
    [TotalPoint] money NULL DEFAULT (0),
    [TotalJobOrder] int NULL DEFAULT (0),
    [TotalOthers] money NULL DEFAULT (0),
    [TotalRemain] money NULL DEFAULT (0),
    [TotalCredit] money NULL DEFAULT (0),
    [TotalCharitable] money NULL DEFAULT (0),
    [TotalNetSales] money NULL DEFAULT (0),
    [TotalNetClose] money NULL DEFAULT (0),
    [TotalCashDiff] money NULL DEFAULT (0),
    [DateClose] nvarchar(50) NULL DEFAULT (''),
    [TimeClose] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[ComissionBank] (
    [Comiss] money NULL DEFAULT (0),
    [ToAmount] money NULL DEFAULT (0),
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [BranchID] int NULL DEFAULT (0),
    [FundID] int NULL DEFAULT (0),
    [TypeCash] int NULL DEFAULT (0),
    [PerTax] money NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[CompanyInformation] (
    [CompanyCode] int NULL DEFAULT (0),
    [CINameArb] nvarchar(100) NULL DEFAULT (''),
    [CountryID] int NULL DEFAULT (0),
    [CityID] int NULL DEFAULT (0),
    [CIAddressArb] nvarchar(100) NULL DEFAULT (''),
    [Phone] nvarchar(50) NULL DEFAULT (''),
    [Fax] nvarchar(50) NULL DEFAULT (''),
    [Emails] nvarchar(50) NULL DEFAULT (''),
    [PBox] nvarchar(50) NULL DEFAULT (''),
    [CIImage] varbinary(max) NULL,
    [CINameEng] nvarchar(100) NULL DEFAULT (''),
    [CIAddressEng] nvarchar(100) NULL DEFAULT (''),
    [CIVATNo] nvarchar(50) NULL DEFAULT (''),
    [CIBulidNo] nvarchar(50) NULL DEFAULT (''),
    [TypeDefiID] int NULL DEFAULT (0),
    [TypeDefiNo] nvarchar(50) NULL DEFAULT (''),
    [CIExtraNo] nvarchar(50) NULL DEFAULT (''),
    [CIGroupVATNo] nvarchar(50) NULL DEFAULT (''),
    [CIDistrict] nvarchar(100) NULL DEFAULT (''),
    [NotIm] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[ContractDetails] (
    [ConName] nvarchar(255) NULL DEFAULT (''),
    [TypeID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[Contracts] (
    [ContractID] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [ContractType] nvarchar(50) NULL DEFAULT (''),
    [ContractStatusID] nvarchar(50) NULL DEFAULT (''),
    [ContractStart] nvarchar(50) NULL DEFAULT (''),
    [ContractEnd] nvarchar(50) NULL DEFAULT (''),
    [WorkingDays] int NULL DEFAULT (0),
    [WorkingHours] float NULL DEFAULT (0),
    [NoOfVacationDay] int NULL DEFAULT (0),
    [NoOfTicket] int NULL DEFAULT (0),
    [PayType] int NULL DEFAULT (0),
    [BasicSalary] float NULL DEFAULT (0),
    [HousingAllow] float NULL DEFAULT (0),
    [TransAllow] float NULL DEFAULT (0),
    [HealthInsurance] float NULL DEFAULT (0),
    [OtherAllow] float NULL DEFAULT (0),
    [TicketAmount] float NULL DEFAULT (0),
    [Net] float NULL DEFAULT (0),
    [SocialnsuranceAmount] float NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[ContractStatus] (
    [ContractStatusID] nvarchar(50) NULL DEFAULT (''),
    [ContractStatusNameA] nvarchar(255) NULL DEFAULT (''),
    [ContractStatusNameE] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[ContractType] (
    [ContractTypeID] int NULL DEFAULT (0),
    [ContractTypeNameA] nvarchar(255) NULL DEFAULT (''),
    [ContractTypeNameE] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[CostProduction] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [CostNo] int NULL DEFAULT (0),
    [CostName] nvarchar(100) NULL DEFAULT (''),
    [CostStats] int NULL DEFAULT (0),
    [CostPercent] float NULL DEFAULT (0),
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [CostValue] int NULL DEFAULT (0),
    [CostType] int NULL DEFAULT (0),
    [CostNameEng] nvarchar(100) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[Country] (
    [CountryID] int NULL DEFAULT (0),
    [CConNameArb] nvarchar(255) NULL DEFAULT (''),
    [CConNameEng] nvarchar(255) NULL DEFAULT (''),
    [CKey] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[Currency] (
    [CurrencyID] int NULL DEFAULT (0),
    [CurrencyName] nvarchar(50) NULL DEFAULT (''),
    [CurrencyCode] nvarchar(50) NULL DEFAULT (''),
    [CurrencyPart] nvarchar(50) NULL DEFAULT (''),
    [TransferRateGeneral] float NULL DEFAULT (0),
    [LocalOrForiegn] int NULL DEFAULT (0),
    [CurrencyNameEng] nvarchar(255) NULL DEFAULT (''),
    [CurrencyCodeEng] nvarchar(255) NULL DEFAULT (''),
    [CurrencyPartEng] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[CustomerCoupon] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [InvoiceID] int NULL DEFAULT (0),
    [CouponCode] nvarchar(50) NULL DEFAULT (''),
    [DateFromGr] nvarchar(50) NULL DEFAULT (''),
    [DateToGr] nvarchar(50) NULL DEFAULT (''),
    [CouponCountNo] float NULL DEFAULT (0),
    [UserID] int NULL DEFAULT (0),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [Done] bit NULL DEFAULT (0),
    [TypeCoupon] int NULL DEFAULT (0),
    [CouponQR] varbinary(max) NULL,
    [FromTime] nvarchar(50) NULL DEFAULT (''),
    [ToTime] nvarchar(50) NULL DEFAULT (''),
    [BranchID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[CustomerCouponDetails] (
    [InvoiceID] int NULL DEFAULT (0),
    [InvoiceAmount] float NULL DEFAULT (0),
    [CouponAmount] float NULL DEFAULT (0),
    [CouponUser] int NULL DEFAULT (0),
    [CouponNotes] nvarchar(max) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[CustomerGiftPoint] (
    [InvoiceID] int NULL DEFAULT (0),
    [NameGif] nvarchar(250) NULL DEFAULT (''),
    [DateGr] nvarchar(50) NULL DEFAULT (''),
    [DateHi] nvarchar(50) NULL DEFAULT (''),
    [TimeIN] nvarchar(50) NULL DEFAULT (''),
    [PointCount] float NULL DEFAULT (0),
    [UserID] int NULL DEFAULT (0),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [Done] bit NULL DEFAULT (0),
    [PointDis] float NULL DEFAULT (0),
    [TypeGift] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[CustomerGiftPointDetails] (
    [InvoiceID] int NULL DEFAULT (0),
    [PoCustomerCardNo] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[CustomersBranch] (
    [CustomerID] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [PCName] nvarchar(100) NULL DEFAULT (''),
    [PCPerson] nvarchar(100) NULL DEFAULT (''),
    [Phone] nvarchar(50) NULL DEFAULT (''),
    [Fax] nvarchar(50) NULL DEFAULT (''),
    [Mobile] nvarchar(50) NULL DEFAULT (''),
    [PCAddress] nvarchar(200) NULL DEFAULT (''),
    [CityID] int NULL DEFAULT (0),
    [PBox] nvarchar(50) NULL DEFAULT (''),
    [Zip] nvarchar(50) NULL DEFAULT (''),
    [EMail] nvarchar(50) NULL DEFAULT (''),
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [CountryID] int NULL DEFAULT (0),
    [SalemanID] int NULL DEFAULT (0),
    [TaxNo] nvarchar(50) NULL DEFAULT (''),
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO

CREATE TABLE [dbo].[CustomersPoints] (
    [PoCustomerNo] int NULL DEFAULT (0),
    [PoCustomerName] nvarchar(100) NULL DEFAULT (''),
    [PoCustomerAddress] nvarchar(200) NULL DEFAULT (''),
    [PoCustomerEmail] nvarchar(50) NULL DEFAULT (''),
    [PoCustomerType] int NULL DEFAULT (0),
    [PoCustomerCardNo] nvarchar(50) NULL DEFAULT (''),
    [PoCustomerMobile] nvarchar(50) NULL DEFAULT (''),
    [PoCustomerNotes] nvarchar(max) NULL DEFAULT (''),
    [PoDateCreate] nvarchar(50) NULL DEFAULT (''),
    [PoBranchNo] int NULL DEFAULT (0),
    [PoOpenBalance] money NULL DEFAULT (0),
    [PoMoveBalance] money NULL DEFAULT (0),
    [PoCurrentBalance] money NULL DEFAULT (0),
    [CurrentPoint] nvarchar(255) NULL DEFAULT (''),
    [TaxNo] nvarchar(50) NULL DEFAULT (''),
    [FingerPrint] varbinary(max) NULL,
    [NationalIDNo] nvarchar(50) NULL DEFAULT (''),
    [PoDateBirth] nvarchar(50) NULL DEFAULT (''),
    [PoRateCash] float NULL DEFAULT (0),
    [PoRateCashBack] float NULL DEFAULT (0),
    [GroupNo] int NULL DEFAULT (0),
    [CountryID] int NULL DEFAULT (0),
    [CityID] int NULL DEFAULT (0),
    [PCIDistrict] nvarchar(100) NULL DEFAULT (''),
    [PCBulidNo] nvarchar(50) NULL DEFAULT (''),
    [PCExtraNo] nvarchar(50) NULL DEFAULT (''),
    [Zip] nvarchar(50) NULL DEFAULT (''),
    [TypeIdnitityNo] int NULL DEFAULT (0),
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO

CREATE TABLE [dbo].[CustomInvoiceTemplateLayouts] (
    [FrmValue] int NULL DEFAULT (0),
    [TemplateName] nvarchar(255) NULL DEFAULT (''),
    [LayoutJson] nvarchar(255) NULL DEFAULT (''),
    [CreatedDate] nvarchar(50) NULL DEFAULT (''),
    [UpdatedDate] nvarchar(255) NULL DEFAULT (''),
    [BackgroundImageUrl] varbinary(max) NULL
)
GO

CREATE TABLE [dbo].[Deduction] (
    [DisOrderNo] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [DisOrderDate] nvarchar(50) NULL DEFAULT (''),
    [FromMonth] int NULL DEFAULT (0),
    [InstallmentAmount] money NULL DEFAULT (0),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [InstallmentIn] nvarchar(255) NULL DEFAULT (''),
    [ChPaymentSalar] int NULL DEFAULT (0),
    [Done] bit NULL DEFAULT (0),
    [DeductionType] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[DeductionDetails] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [FromMonth] int NULL DEFAULT (0),
    [InstallmentAmount] money NULL DEFAULT (0),
    [PaymentAm] money NULL DEFAULT (0),
    [RemainAm] nvarchar(255) NULL DEFAULT (''),
    [IDDis] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[DeductionOrder] (
    [DeductionOrderNo] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [DeductionOrderDate] nvarchar(50) NULL DEFAULT (''),
    [DeductionType] int NULL DEFAULT (0),
    [DeductionAmount] money NULL DEFAULT (0),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [DeductionForDate] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[DeductionType] (
    [DeductionTypeID] int NULL DEFAULT (0),
    [DeductionTypeNameA] nvarchar(255) NULL DEFAULT (''),
    [DeductionTypeNameE] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[Departments] (
    [DepartmentID] nvarchar(50) NULL DEFAULT (''),
    [DepartmentNameA] nvarchar(255) NULL DEFAULT (''),
    [DepartmentNameE] nvarchar(255) NULL DEFAULT (''),
    [ManagerCode] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[DistributionExpenses] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [BranchID] int NULL DEFAULT (0),
    [InvoiceCode] int NULL DEFAULT (0),
    [CostID] int NULL DEFAULT (0),
    [DateGr] nvarchar(50) NULL DEFAULT (''),
    [TimeIN] nvarchar(50) NULL DEFAULT (''),
    [FromDate] nvarchar(50) NULL DEFAULT (''),
    [ToDate] nvarchar(50) NULL DEFAULT (''),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [CostAmount] float NULL DEFAULT (0),
    [CostNotes] nvarchar(max) NULL DEFAULT (''),
    [CostPerValue] float NULL DEFAULT (0),
    [DisType] int NULL DEFAULT (0),
    [AccID] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[DocumentArchive] (
    [BranchID] int NULL DEFAULT (0),
    [FinancialID] int NULL DEFAULT (0),
    [UserID] int NULL DEFAULT (0),
    [FrmValue] int NULL DEFAULT (0),
    [DocNo] int NULL DEFAULT (0),
    [PathDoc] nvarchar(255) NULL DEFAULT (''),
    [ImageDoc] varbinary(max) NULL,
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [TitelDoc] nvarchar(255) NULL DEFAULT (''),
    [DateInsert] nvarchar(20) NULL DEFAULT (''),
    [TimeInsert] nvarchar(20) NULL DEFAULT (''),
    [BankID] int NULL DEFAULT (0),
    [SizeH] nvarchar(255) NULL DEFAULT (''),
    [SizeW] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[Documents] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [DocumentPath] nvarchar(255) NULL DEFAULT (''),
    [DocumentName] nvarchar(255) NULL DEFAULT (''),
    [Remarks] nvarchar(255) NULL DEFAULT (''),
    [DocumentDate] nvarchar(50) NULL DEFAULT (''),
    [DocumentImages] varbinary(max) NULL,
    [DocumenLoaction] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[DocumentSequenceSettings] (
    [BranchID] int NULL DEFAULT (0),
    [FrmValue] int NULL DEFAULT (0),
    [SequenceNumber] int NULL DEFAULT (0),
    [CreatedDate] nvarchar(50) NULL DEFAULT (''),
    [UpdatedDate] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[EmailSettings] (
    [SenderName] nvarchar(255) NULL DEFAULT (''),
    [UserName] nvarchar(100) NULL DEFAULT (''),
    [Password] nvarchar(50) NULL DEFAULT (''),
    [ClientId] nvarchar(255) NULL DEFAULT (''),
    [ClientSecret] nvarchar(255) NULL DEFAULT (''),
    [ClientCredentials] nvarchar(255) NULL DEFAULT (''),
    [TypeSender] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[EmpLang] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [LanguageID] int NULL DEFAULT (0),
    [LangSkillLevelID] int NULL DEFAULT (0),
    [LangYearsOfExperience] nvarchar(255) NULL DEFAULT (''),
    [LangLastUsed] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[EmployeeCategory] (
    [CategoryID] nvarchar(50) NULL DEFAULT (''),
    [CategoryNameA] nvarchar(255) NULL DEFAULT (''),
    [CategoryNameE] nvarchar(255) NULL DEFAULT (''),
    [Description] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[EmployeeCosting] (
    [ContractID] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [TypeDocument] int NULL DEFAULT (0),
    [DateType] nvarchar(50) NULL DEFAULT (''),
    [AmountMonth] money NULL DEFAULT (0),
    [AmountMonthDay] money NULL DEFAULT (0),
    [DateYear] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[EmployeesDetails] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [EmployeeNameA] nvarchar(100) NULL DEFAULT (''),
    [EmployeeNameE] nvarchar(100) NULL DEFAULT (''),
    [Passwords] nvarchar(20) NULL DEFAULT (''),
    [GenderID] int NULL DEFAULT (0),
    [DOBHI] nvarchar(50) NULL DEFAULT (''),
    [DOBGR] nvarchar(50) NULL DEFAULT (''),
    [ReligionID] int NULL DEFAULT (0),
    [BloodType] int NULL DEFAULT (0),
    [Qualification] int NULL DEFAULT (0),
    [Major] nvarchar(100) NULL DEFAULT (''),
    [Nationality] int NULL DEFAULT (0),
    [MaritalStatus] int NULL DEFAULT (0),
    [Dependents] nvarchar(100) NULL DEFAULT (''),
    [PassportNo] nvarchar(50) NULL DEFAULT (''),
    [PassportExpires] nvarchar(255) NULL DEFAULT (''),
    [NationalNo] int NULL DEFAULT (0),
    [NationalExpires] nvarchar(255) NULL DEFAULT (''),
    [ResidenceNo] nvarchar(50) NULL DEFAULT (''),
    [ResidenceExpires] nvarchar(255) NULL DEFAULT (''),
    [DrivingLicNo] int NULL DEFAULT (0),
    [DrivingLicExpires] nvarchar(255) NULL DEFAULT (''),
    [MedicalInsurance] nvarchar(255) NULL DEFAULT (''),
    [MedicalInsExpires] nvarchar(255) NULL DEFAULT (''),
    [SocialInsurance] nvarchar(255) NULL DEFAULT (''),
    [BankName] int NULL DEFAULT (0),
    [BankAccountNo] nvarchar(50) NULL DEFAULT (''),
    [AddressA] nvarchar(100) NULL DEFAULT (''),
    [AddressE] nvarchar(100) NULL DEFAULT (''),
    [Phone] nvarchar(50) NULL DEFAULT (''),
    [Mobile] nvarchar(50) NULL DEFAULT (''),
    [Email] nvarchar(50) NULL DEFAULT (''),
    [SponsorName] nvarchar(50) NULL DEFAULT (''),
    [SponsorPhone] nvarchar(50) NULL DEFAULT (''),
    [SponsorAddress] nvarchar(100) NULL DEFAULT (''),
    [BranchID] int NULL DEFAULT (0),
    [DepartmentID] nvarchar(50) NULL DEFAULT (''),
    [ProfessionsID] int NULL DEFAULT (0),
    [Manager] nvarchar(50) NULL DEFAULT (''),
    [HireDate] nvarchar(50) NULL DEFAULT (''),
    [CategoryID] nvarchar(50) NULL DEFAULT (''),
    [JobID] nvarchar(50) NULL DEFAULT (''),
    [PermissionString] nvarchar(max) NULL DEFAULT (''),
    [Status] int NULL DEFAULT (0),
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [EmpImage] varbinary(max) NULL,
    [AccIDDe] nvarchar(50) NULL DEFAULT (''),
    [AccIDE] nvarchar(50) NULL DEFAULT (''),
    [AccIDO] nvarchar(50) NULL DEFAULT (''),
    [ChType] bit NULL DEFAULT (0),
    [AccIDL] nvarchar(50) NULL DEFAULT (''),
    [TypeEm] int NULL DEFAULT (0),
    [CostCenterID] int NULL DEFAULT (0),
    [EmployeeID] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[EmployeesDetailsFamily] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [EmployeeNameA] nvarchar(100) NULL DEFAULT (''),
    [EmployeeNameE] nvarchar(100) NULL DEFAULT (''),
    [Passwords] nvarchar(20) NULL DEFAULT (''),
    [GenderID] int NULL DEFAULT (0),
    [DOBHI] nvarchar(50) NULL DEFAULT (''),
    [DOBGR] nvarchar(50) NULL DEFAULT (''),
    [ReligionID] int NULL DEFAULT (0),
    [BloodType] int NULL DEFAULT (0),
    [Qualification] int NULL DEFAULT (0),
    [FamilyEmp] nvarchar(255) NULL DEFAULT (''),
    [Nationality] int NULL DEFAULT (0),
    [MaritalStatus] int NULL DEFAULT (0),
    [Dependents] nvarchar(100) NULL DEFAULT (''),
    [PassportNo] nvarchar(50) NULL DEFAULT (''),
    [PassportExpires] nvarchar(255) NULL DEFAULT (''),
    [PassportStart] nvarchar(255) NULL DEFAULT (''),
    [PassportPlace] nvarchar(255) NULL DEFAULT (''),
    [IdntityNo] int NULL DEFAULT (0),
    [IdntityExpires] nvarchar(255) NULL DEFAULT (''),
    [IdntityStart] nvarchar(255) NULL DEFAULT (''),
    [IdntityPlace] nvarchar(255) NULL DEFAULT (''),
    [Mobile] nvarchar(50) NULL DEFAULT (''),
    [Email] nvarchar(50) NULL DEFAULT (''),
    [BranchID] int NULL DEFAULT (0),
    [Status] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[EmployessPeriod] (
    [PeriodID] int NULL DEFAULT (0),
    [FromTime] nvarchar(50) NULL DEFAULT (''),
    [ToTime] nvarchar(50) NULL DEFAULT (''),
    [Hourse] float NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [PeriodNo] int NULL DEFAULT (0),
    [HourseAll] float NULL DEFAULT (0),
    [AveBouns] nvarchar(255) NULL DEFAULT (''),
    [AveAbsen] nvarchar(255) NULL DEFAULT (''),
    [AveLeat] nvarchar(255) NULL DEFAULT (''),
    [MuLeat] nvarchar(255) NULL DEFAULT (''),
    [FromTime24] nvarchar(50) NULL DEFAULT (''),
    [ToTime24] nvarchar(50) NULL DEFAULT (''),
    [minutes] nvarchar(255) NULL DEFAULT (''),
    [DayID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[EmpStatus] (
    [StTypeID] int NULL DEFAULT (0),
    [StTypeNameA] nvarchar(255) NULL DEFAULT (''),
    [StTypeNameE] nvarchar(255) NULL DEFAULT (''),
    [Active] bit NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[Evaluation] (
    [EvaluationID] int NULL DEFAULT (0),
    [EvNameArb] nvarchar(255) NULL DEFAULT (''),
    [EvNameEng] nvarchar(255) NULL DEFAULT (''),
    [EvDegree] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[EvaluationEmployees] (
    [PerID] int NULL DEFAULT (0),
    [EvaluationID] int NULL DEFAULT (0),
    [EmpDegree] nvarchar(255) NULL DEFAULT (''),
    [PerDate] nvarchar(50) NULL DEFAULT (''),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [ManagerCode] int NULL DEFAULT (0),
    [InstallType] int NULL DEFAULT (0),
    [NotesDep] nvarchar(max) NULL DEFAULT (''),
    [NotesManager] nvarchar(max) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[EventsCalander] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [EventTitel] nvarchar(255) NULL DEFAULT (''),
    [EventDate] nvarchar(50) NULL DEFAULT (''),
    [EventTime] nvarchar(50) NULL DEFAULT (''),
    [EventNotes] nvarchar(max) NULL DEFAULT (''),
    [EventType] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [CostCenterID] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [ProviderCustomerID] int NULL DEFAULT (0),
    [ProviderCustomerBranchID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[ExpensesProduction] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [InvoiceCode] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [CostNo] int NULL DEFAULT (0),
    [CostPerValue] float NULL DEFAULT (0),
    [CostAmount] float NULL DEFAULT (0),
    [CostNotes] nvarchar(max) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[ExpensesPurchase_Sales] (
    [TypeFrm] int NULL DEFAULT (0),
    [InvoiceID] int NULL DEFAULT (0),
    [AccIDExp] nvarchar(50) NULL DEFAULT (''),
    [Amount] float NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [UserID] int NULL DEFAULT (0),
    [TypeExp] int NULL DEFAULT (0),
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [FinancialID] int NULL DEFAULT (0),
    [DateGr] nvarchar(50) NULL DEFAULT (''),
    [DateHi] nvarchar(50) NULL DEFAULT (''),
    [PerTaxExp] float NULL DEFAULT (0),
    [TaxAmountExp] float NULL DEFAULT (0),
    [TaxNo] nvarchar(50) NULL DEFAULT (''),
    [CostCenterID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[Experience] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [StartDate] nvarchar(50) NULL DEFAULT (''),
    [EndDate] nvarchar(50) NULL DEFAULT (''),
    [WorkInCompany] nvarchar(255) NULL DEFAULT (''),
    [CompanyName] nvarchar(255) NULL DEFAULT (''),
    [ExitCompany] nvarchar(255) NULL DEFAULT (''),
    [BasicSalary] float NULL DEFAULT (0),
    [JobDiscription] nvarchar(255) NULL DEFAULT (''),
    [CityID] int NULL DEFAULT (0),
    [CountryID] int NULL DEFAULT (0),
    [DepartmentID] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[FinancialYear] (
    [Archive] bit NULL DEFAULT (0),
    [FinancialID] int NULL DEFAULT (0),
    [BeginingFYGr] nvarchar(30) NULL DEFAULT (''),
    [EndingFYGr] nvarchar(30) NULL DEFAULT (''),
    [BeginingFYHi] nvarchar(30) NULL DEFAULT (''),
    [EndingFYHi] nvarchar(30) NULL DEFAULT (''),
    [FinancialName] nvarchar(100) NULL DEFAULT (''),
    [Status] bit NULL DEFAULT (0),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [CreateFile] nvarchar(255) NULL DEFAULT (''),
    [DateEditSales] nvarchar(50) NULL DEFAULT (''),
    [ClearnanceZacat] bit NULL DEFAULT (0),
    [BtnRun] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[FxiedAssets] (
    [AssetID] int NULL DEFAULT (0),
    [AssetCode] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [ProviderName] nvarchar(255) NULL DEFAULT (''),
    [AssetNo] int NULL DEFAULT (0),
    [PurchasePrice] money NULL DEFAULT (0),
    [PurchaseDate] nvarchar(50) NULL DEFAULT (''),
    [DatestrartDep] nvarchar(50) NULL DEFAULT (''),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [Location] nvarchar(max) NULL DEFAULT (''),
    [PerDep] nvarchar(255) NULL DEFAULT (''),
    [DepType] int NULL DEFAULT (0),
    [GroupNo] int NULL DEFAULT (0),
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [AccExID] nvarchar(50) NULL DEFAULT (''),
    [AccDeID] nvarchar(50) NULL DEFAULT (''),
    [UserID] int NULL DEFAULT (0),
    [Done] bit NULL DEFAULT (0),
    [CostCenterID] int NULL DEFAULT (0),
    [AccCashID] nvarchar(50) NULL DEFAULT (''),
    [AccProfitID] nvarchar(50) NULL DEFAULT (''),
    [AmountRemove] float NULL DEFAULT (0),
    [DateRemove] nvarchar(50) NULL DEFAULT (''),
    [AssetStats] int NULL DEFAULT (0),
    [NotesRemove] nvarchar(max) NULL DEFAULT (''),
    [DatestrartDepHi] nvarchar(50) NULL DEFAULT (''),
    [DateRemoveHi] nvarchar(50) NULL DEFAULT (''),
    [DepTypeGaid] int NULL DEFAULT (0),
    [PrintCopyNo] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[FxiedAssetsAdded] (
    [AssetID] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [PriceAdded] money NULL DEFAULT (0),
    [DateAddGr] nvarchar(50) NULL DEFAULT (''),
    [DateAddHr] nvarchar(50) NULL DEFAULT (''),
    [Notes] nvarchar(max) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[FxiedAssetsDetails] (
    [AssetID] int NULL DEFAULT (0),
    [FromDate] nvarchar(50) NULL DEFAULT (''),
    [ToDate] nvarchar(50) NULL DEFAULT (''),
    [RateM] float NULL DEFAULT (0),
    [AccAmount] money NULL DEFAULT (0),
    [PerAmount] money NULL DEFAULT (0),
    [NewAmount] money NULL DEFAULT (0),
    [BookAmount] money NULL DEFAULT (0),
    [AddAmount] money NULL DEFAULT (0),
    [SubAmount] money NULL DEFAULT (0),
    [Done] bit NULL DEFAULT (0),
    [FexidAmount] money NULL DEFAULT (0),
    [FinancialID] int NULL DEFAULT (0),
    [AssetNo] int NULL DEFAULT (0),
    [SubAmountValue] money NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [FromDateHi] nvarchar(50) NULL DEFAULT (''),
    [ToDateHi] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[GroupOrder] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [BranchID] int NULL DEFAULT (0),
    [MDCodeGroup] int NULL DEFAULT (0),
    [GroupIndex] int NULL DEFAULT (0),
    [Active] bit NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[Holidays] (
    [StartDate] nvarchar(50) NULL DEFAULT (''),
    [EndDate] nvarchar(50) NULL DEFAULT (''),
    [NoOfDays] int NULL DEFAULT (0),
    [LeName] nvarchar(100) NULL DEFAULT (''),
    [LeNotes] nvarchar(100) NULL DEFAULT (''),
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO

CREATE TABLE [dbo].[InstallmentMonthly] (
    [MonthDate] nvarchar(50) NULL DEFAULT (''),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [Posted] nvarchar(255) NULL DEFAULT (''),
    [PaymentAmount] money NULL DEFAULT (0),
    [RemainPa] nvarchar(255) NULL DEFAULT (''),
    [InstallAmount] money NULL DEFAULT (0),
    [OrderID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[InvoiceCreditDue] (
    [PeriodID] int NULL DEFAULT (0),
    [PeriodNameArb] nvarchar(255) NULL DEFAULT (''),
    [PeriodNameEng] nvarchar(255) NULL DEFAULT (''),
    [DayNo] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[InvoiceIndentifyType] (
    [IndNameArb] nvarchar(255) NULL DEFAULT (''),
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IndNameEng] nvarchar(255) NULL DEFAULT (''),
    [IndTypeCode] int NULL DEFAULT (0),
    [IndType] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[InvoiceSubType] (
    [TypeInvoiceCode] nvarchar(10) NULL DEFAULT (''),
    [TypeInvoiceVatArb] nvarchar(255) NULL DEFAULT (''),
    [TypeInvoiceVatEng] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[InvoiceTaxExemption] (
    [ReasonCode] nvarchar(50) NULL DEFAULT (''),
    [ReasonNameArb] nvarchar(255) NULL DEFAULT (''),
    [ReasonNameEng] nvarchar(255) NULL DEFAULT (''),
    [TaxCode] nvarchar(20) NULL DEFAULT (''),
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO

CREATE TABLE [dbo].[InvoiceTemplates] (
    [Id] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IsDefault] int NULL DEFAULT (0),
    [FrmValue] int NULL DEFAULT (0),
    [NameLayout] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[InvoiceVatOption] (
    [InvOpTypeCode] int NULL DEFAULT (0),
    [InvOpType] int NULL DEFAULT (0),
    [InvOpNameArb] nvarchar(255) NULL DEFAULT (''),
    [InvOpNameEng] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[IPAddressDevice] (
    [NameDeveic] nvarchar(255) NULL DEFAULT (''),
    [IPAddress] nvarchar(255) NULL DEFAULT (''),
    [TerminalNo] int NULL DEFAULT (0),
    [Status] int NULL DEFAULT (0),
    [UserNo] int NULL DEFAULT (0),
    [PassNo] int NULL DEFAULT (0),
    [SerialDeveic] nvarchar(255) NULL DEFAULT (''),
    [TransferMode] nvarchar(255) NULL DEFAULT (''),
    [TransferTime] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[Items] (
    [ItemID] nvarchar(50) NULL DEFAULT (''),
    [MDCodeGroup] int NULL DEFAULT (0),
    [MDCodeUnit] int NULL DEFAULT (0),
    [ItemName] nvarchar(100) NULL DEFAULT (''),
    [FactoryNo] nvarchar(50) NULL DEFAULT (''),
    [OtherData] nvarchar(max) NULL DEFAULT (''),
    [Barcode] nvarchar(max) NULL DEFAULT (''),
    [Images] varbinary(max) NULL,
    [BarcodeValue] int NULL DEFAULT (0),
    [Location] nvarchar(max) NULL DEFAULT (''),
    [RequestQuantity] float NULL DEFAULT (0),
    [RequestPoint] float NULL DEFAULT (0),
    [ProfitSales] int NULL DEFAULT (0),
    [ShowItemNoBar] bit NULL DEFAULT (0),
    [ShowItemNameBar] bit NULL DEFAULT (0),
    [MDCodeGroup1] int NULL DEFAULT (0),
    [MDCodeGroup2] int NULL DEFAULT (0),
    [MDCodeGroup3] int NULL DEFAULT (0),
    [MDCodeGroup4] int NULL DEFAULT (0),
    [TypeItems] int NULL DEFAULT (0),
    [StatsItems] int NULL DEFAULT (0),
    [AmountVan] money NULL DEFAULT (0),
    [StatsTax] int NULL DEFAULT (0),
    [ItemNameEng] nvarchar(100) NULL DEFAULT (''),
    [MDCodeGroup5] int NULL DEFAULT (0),
    [IteWeight] nvarchar(50) NULL DEFAULT (''),
    [ProviderID] int NULL DEFAULT (0),
    [StatusSerialNo] bit NULL DEFAULT (0),
    [FavoritesItems] bit NULL DEFAULT (0),
    [TaxCode] nvarchar(20) NULL DEFAULT (''),
    [ReasonCode] nvarchar(50) NULL DEFAULT (''),
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [QuantityAv] float NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [NotIm] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[ItemsAlternative] (
    [ItemID] nvarchar(50) NULL DEFAULT (''),
    [AlterNotes] nvarchar(max) NULL DEFAULT (''),
    [AlterItem] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[ItemsJoin] (
    [ItemID] nvarchar(50) NULL DEFAULT (''),
    [UnitID] int NULL DEFAULT (0),
    [Quantity] float NULL DEFAULT (0),
    [Price] money NULL DEFAULT (0),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [JoinItem] nvarchar(50) NULL DEFAULT (''),
    [HidePriceJoin] int NULL DEFAULT (0),
    [HidePriceMain] int NULL DEFAULT (0),
    [BatchNo] nvarchar(50) NULL DEFAULT (''),
    [JoinUnitID] int NULL DEFAULT (0),
    [QtyFixed] float NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[ItemsProduction] (
    [ItemID] nvarchar(50) NULL DEFAULT (''),
    [UnitID] int NULL DEFAULT (0),
    [Quantity] float NULL DEFAULT (0),
    [Price] money NULL DEFAULT (0),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [ProductItem] nvarchar(50) NULL DEFAULT (''),
    [BatchNo] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[Job] (
    [JobID] nvarchar(50) NULL DEFAULT (''),
    [JobNameA] nvarchar(255) NULL DEFAULT (''),
    [JobNameE] nvarchar(255) NULL DEFAULT (''),
    [JobDescription] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[LeaveDays] (
    [DayID] int NULL DEFAULT (0),
    [NameDayArb] nvarchar(255) NULL DEFAULT (''),
    [NameDayEng] nvarchar(255) NULL DEFAULT (''),
    [Status] bit NULL DEFAULT (0),
    [DayValue] money NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[LeaveOrder] (
    [LeaveOrderNo] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [LeaveOrderDate] nvarchar(50) NULL DEFAULT (''),
    [TypeLeaveID] int NULL DEFAULT (0),
    [LeaveStart] nvarchar(50) NULL DEFAULT (''),
    [LeaveEnd] nvarchar(50) NULL DEFAULT (''),
    [LAddress] nvarchar(100) NULL DEFAULT (''),
    [Mobile] nvarchar(50) NULL DEFAULT (''),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [LeaveDone] bit NULL DEFAULT (0),
    [CountDayLeave] float NULL DEFAULT (0),
    [RetLeaveDone] bit NULL DEFAULT (0),
    [ReDate] nvarchar(50) NULL DEFAULT (''),
    [ChPayment] bit NULL DEFAULT (0),
    [TypePaymentID] int NULL DEFAULT (0),
    [Amount] float NULL DEFAULT (0),
    [DateAddPayment] nvarchar(50) NULL DEFAULT (''),
    [CountDayLeaveWork] float NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[LeaveType] (
    [LeaveTypeID] int NULL DEFAULT (0),
    [LeaveTypeNameAr] nvarchar(100) NULL DEFAULT (''),
    [LeaveTypeNameEn] nvarchar(100) NULL DEFAULT (''),
    [ChLeaveYear] bit NULL DEFAULT (0),
    [ChLeavePayroall] bit NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[Loans] (
    [LoanOrderNo] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [LoanOrderDate] nvarchar(50) NULL DEFAULT (''),
    [FromMonth] int NULL DEFAULT (0),
    [InstallmentAmount] money NULL DEFAULT (0),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [InstallmentIn] nvarchar(255) NULL DEFAULT (''),
    [ChPaymentSalar] int NULL DEFAULT (0),
    [Done] bit NULL DEFAULT (0),
    [AccFundID] nvarchar(50) NULL DEFAULT (''),
    [LoansDone] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[LoansDetails] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [FromMonth] int NULL DEFAULT (0),
    [InstallmentAmount] money NULL DEFAULT (0),
    [PaymentAm] money NULL DEFAULT (0),
    [RemainAm] nvarchar(255) NULL DEFAULT (''),
    [IDLoan] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[LoansForms] (
    [LoanOrderNo] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [LoanOrderDate] nvarchar(50) NULL DEFAULT (''),
    [FromMonth] int NULL DEFAULT (0),
    [InstallmentAmount] money NULL DEFAULT (0),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [InstallmentIn] nvarchar(255) NULL DEFAULT (''),
    [Done] bit NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[LogoHR] (
    [ComID] int NULL DEFAULT (0),
    [ImageHo] varbinary(max) NULL
)
GO

CREATE TABLE [dbo].[MainAccCompany] (
    [AccountID] nvarchar(50) NULL DEFAULT (''),
    [AccountValue] int NULL DEFAULT (0),
    [NameValue] nvarchar(255) NULL DEFAULT (''),
    [NameValueEng] nvarchar(255) NULL DEFAULT (''),
    [AccounSerID] nvarchar(50) NULL DEFAULT (''),
    [AccounExtID] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[MainAccCompanyHR] (
    [AccountID] nvarchar(50) NULL DEFAULT (''),
    [AccountValue] int NULL DEFAULT (0),
    [NameValue] nvarchar(255) NULL DEFAULT (''),
    [NameValueEng] nvarchar(255) NULL DEFAULT (''),
    [TypeIn] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[MainAccPurExp] (
    [AccPurchasesID] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[MainData] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MDCode] int NULL DEFAULT (0),
    [MName] nvarchar(100) NULL DEFAULT (''),
    [MNameEng] nvarchar(100) NULL DEFAULT (''),
    [MFrmValue] nvarchar(50) NULL DEFAULT (''),
    [MBranchID] int NULL DEFAULT (0),
    [PerNo] int NULL DEFAULT (0),
    [MDCodeID] int NULL DEFAULT (0),
    [MNotes] nvarchar(max) NULL DEFAULT (''),
    [MAccID] int NULL DEFAULT (0),
    [PrintName] nvarchar(255) NULL DEFAULT (''),
    [PrintName1] nvarchar(255) NULL DEFAULT (''),
    [TimeSite] nvarchar(50) NULL DEFAULT (''),
    [LimitOrder] int NULL DEFAULT (0),
    [Lox] nvarchar(255) NULL DEFAULT (''),
    [Loy] nvarchar(255) NULL DEFAULT (''),
    [BgColor] nvarchar(255) NULL DEFAULT (''),
    [OprType] int NULL DEFAULT (0),
    [WeightAdd] float NULL DEFAULT (0),
    [ChAddQty] bit NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[MainDataDefault] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MDDCode] int NULL DEFAULT (0),
    [MDDFrmValue] int NULL DEFAULT (0),
    [MDDValueNo] int NULL DEFAULT (0),
    [MDDName] nvarchar(255) NULL DEFAULT (''),
    [MDDNameEng] nvarchar(255) NULL DEFAULT (''),
    [PostAuto] bit NULL DEFAULT (0),
    [AddSMSAuto] nvarchar(255) NULL DEFAULT (''),
    [UpdateSMSAuto] nvarchar(255) NULL DEFAULT (''),
    [TypeSMSAuto] int NULL DEFAULT (0),
    [AddEmailAuto] nvarchar(255) NULL DEFAULT (''),
    [UpdateEmailAuto] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[MoveGaid] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MoveCode] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [MoveID] int NULL DEFAULT (0),
    [DateGr] nvarchar(50) NULL DEFAULT (''),
    [DebitGaid] money NULL DEFAULT (0),
    [FinancialID] int NULL DEFAULT (0),
    [Done] bit NULL DEFAULT (0),
    [CreditGaid] money NULL DEFAULT (0),
    [TimeGa] nvarchar(50) NULL DEFAULT (''),
    [MoveGaidType] int NULL DEFAULT (0),
    [DateHi] nvarchar(50) NULL DEFAULT (''),
    [UserID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[MoveGaidDetails] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [MovementID] int NULL DEFAULT (0),
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [DocNo] int NULL DEFAULT (0),
    [DateGr] nvarchar(50) NULL DEFAULT (''),
    [Details] nvarchar(max) NULL DEFAULT (''),
    [DebitLocal] money NULL DEFAULT (0),
    [CreditLocal] money NULL DEFAULT (0),
    [GaneralType] int NULL DEFAULT (0),
    [DateHi] nvarchar(50) NULL DEFAULT (''),
    [CostCenterID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[OhdaOrder] (
    [OhdaOrderNo] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [OhdaOrderDate] nvarchar(50) NULL DEFAULT (''),
    [TypeOhdaID] int NULL DEFAULT (0),
    [OhdaNo] int NULL DEFAULT (0),
    [OhdaAmount] money NULL DEFAULT (0),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [RetOhdaDone] int NULL DEFAULT (0),
    [ReDate] nvarchar(50) NULL DEFAULT (''),
    [Done] bit NULL DEFAULT (0),
    [AccFundID] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[OnlineStores] (
    [TypeStoreOnline] int NULL DEFAULT (0),
    [Token] nvarchar(max) NULL DEFAULT (''),
    [TokenCreate] nvarchar(max) NULL DEFAULT (''),
    [TokenExpired] nvarchar(max) NULL DEFAULT (''),
    [CreatedDate] nvarchar(50) NULL DEFAULT (''),
    [UpdatedDate] nvarchar(255) NULL DEFAULT (''),
    [BranchID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[OpenBalanceLeave] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [OpenLeave] nvarchar(255) NULL DEFAULT (''),
    [Notes] nvarchar(max) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[OrderInvoices] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [InvoiceCode] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [FinancialID] int NULL DEFAULT (0),
    [Done] bit NULL DEFAULT (0),
    [InvoiceID] int NULL DEFAULT (0),
    [CustomerName] nvarchar(100) NULL DEFAULT (''),
    [PayType] int NULL DEFAULT (0),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [DateGr] nvarchar(50) NULL DEFAULT (''),
    [TimeIN] nvarchar(50) NULL DEFAULT (''),
    [TotalInv] money NULL DEFAULT (0),
    [DiscountInv] money NULL DEFAULT (0),
    [TaxAmount] money NULL DEFAULT (0),
    [NetInv] money NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[OrderInvoicesDetails] (
    [Quantity] float NULL DEFAULT (0),
    [NotesItem] nvarchar(max) NULL DEFAULT (''),
    [NetDetails] money NULL DEFAULT (0),
    [ItemID] nvarchar(50) NULL DEFAULT (''),
    [UnitID] int NULL DEFAULT (0),
    [InvoiceCode] int NULL DEFAULT (0),
    [WarehouseID] int NULL DEFAULT (0),
    [Price] money NULL DEFAULT (0),
    [DiscountDetails] money NULL DEFAULT (0),
    [TaxPerItem] float NULL DEFAULT (0),
    [TaxCode] nvarchar(20) NULL DEFAULT (''),
    [CostPrice] money NULL DEFAULT (0),
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO

CREATE TABLE [dbo].[OthersForms] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Address] nvarchar(255) NULL DEFAULT (''),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [DateIn] nvarchar(50) NULL DEFAULT (''),
    [UserID] int NULL DEFAULT (0),
    [PathFile] nvarchar(255) NULL DEFAULT (''),
    [BranchID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[OverTimeOrder] (
    [OverTimeOrderNo] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [OverTimeOrderDate] nvarchar(50) NULL DEFAULT (''),
    [TotalOverHourse] float NULL DEFAULT (0),
    [OverTimeAmount] nvarchar(50) NULL DEFAULT (''),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [AddOverDate] nvarchar(50) NULL DEFAULT (''),
    [ChekAdd] int NULL DEFAULT (0),
    [Done] bit NULL DEFAULT (0),
    [AccFundID] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[PassportData] (
    [PassportNo] nvarchar(50) NULL DEFAULT (''),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [IssuPassportDate] nvarchar(50) NULL DEFAULT (''),
    [IssuCountry] int NULL DEFAULT (0),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [TypeID] int NULL DEFAULT (0),
    [StratNewDate] nvarchar(50) NULL DEFAULT (''),
    [EndNewDate] nvarchar(50) NULL DEFAULT (''),
    [Period] int NULL DEFAULT (0),
    [StratNewDateG] nvarchar(50) NULL DEFAULT (''),
    [EndNewDateG] nvarchar(50) NULL DEFAULT (''),
    [AmountVist] money NULL DEFAULT (0),
    [AmountRenwal] money NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[PaymentPolicy] (
    [PolicyNo] int NULL DEFAULT (0),
    [PolicyNameArb] nvarchar(255) NULL DEFAULT (''),
    [PolicyNameEng] nvarchar(255) NULL DEFAULT (''),
    [PolicyType] int NULL DEFAULT (0),
    [PolicyPayCountNo] int NULL DEFAULT (0),
    [PolicyFrmValue] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[PaymentPolicyDetails] (
    [PolicyNo] int NULL DEFAULT (0),
    [PaymentNo] int NULL DEFAULT (0),
    [DetailsPayment] nvarchar(max) NULL DEFAULT (''),
    [PerOrDay] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[PayRoll] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [PayRollDate] nvarchar(50) NULL DEFAULT (''),
    [BasicSalary] float NULL DEFAULT (0),
    [HousingAllow] float NULL DEFAULT (0),
    [TransAllow] float NULL DEFAULT (0),
    [BonusAmount] money NULL DEFAULT (0),
    [TotalOverTime] nvarchar(50) NULL DEFAULT (''),
    [TotalDeduction] money NULL DEFAULT (0),
    [Loan] money NULL DEFAULT (0),
    [TotalPay] money NULL DEFAULT (0),
    [TotalOverTimeHours] nvarchar(50) NULL DEFAULT (''),
    [TotalDeductionDay] money NULL DEFAULT (0),
    [PaymentType] int NULL DEFAULT (0),
    [CheckNo] nvarchar(50) NULL DEFAULT (''),
    [CheckDate] nvarchar(50) NULL DEFAULT (''),
    [BankID] int NULL DEFAULT (0),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [OtherAllow] float NULL DEFAULT (0),
    [HealthInsurance] float NULL DEFAULT (0),
    [AbesnAmount] money NULL DEFAULT (0),
    [Done] bit NULL DEFAULT (0),
    [PaySales] money NULL DEFAULT (0),
    [OpenBalance] money NULL DEFAULT (0),
    [Socialinsurance] nvarchar(255) NULL DEFAULT (''),
    [AllowanceLeave] money NULL DEFAULT (0),
    [AllowanceLeaveNo] int NULL DEFAULT (0),
    [WorkDayNo] int NULL DEFAULT (0),
    [PayRollID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[PeriodsAttan] (
    [FromTime] nvarchar(50) NULL DEFAULT (''),
    [ToTime] nvarchar(50) NULL DEFAULT (''),
    [Hourse] float NULL DEFAULT (0),
    [ChPeriod] int NULL DEFAULT (0),
    [AveLeat] nvarchar(255) NULL DEFAULT (''),
    [MuLeat] nvarchar(255) NULL DEFAULT (''),
    [minutes] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[PermissionExit] (
    [PermissionOrderNo] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [PermissionOrderDate] nvarchar(50) NULL DEFAULT (''),
    [FromTime] nvarchar(50) NULL DEFAULT (''),
    [ToTime] nvarchar(50) NULL DEFAULT (''),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [PermissionType] int NULL DEFAULT (0),
    [NoMinutes] int NULL DEFAULT (0),
    [PermissionDone] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[PermissionsList] (
    [TypeO] int NULL DEFAULT (0),
    [PermissionsCode] int NULL DEFAULT (0),
    [PerName] nvarchar(255) NULL DEFAULT (''),
    [PerNameEng] nvarchar(255) NULL DEFAULT (''),
    [PerParent] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[PermissionsListHR] (
    [TypeO] int NULL DEFAULT (0),
    [PermissionsCode] int NULL DEFAULT (0),
    [PerName] nvarchar(255) NULL DEFAULT (''),
    [PerNameEng] nvarchar(255) NULL DEFAULT (''),
    [Eng] nvarchar(255) NULL DEFAULT (''),
    [PerParent] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[PrintContract] (
    [ContrectText] nvarchar(255) NULL DEFAULT (''),
    [Type] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[Professions] (
    [IDProfessions] int NULL DEFAULT (0),
    [NameProfessionsA] nvarchar(255) NULL DEFAULT (''),
    [NameProfessionsE] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[PromotionJob] (
    [OrderNo] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [OrderDate] nvarchar(50) NULL DEFAULT (''),
    [DepartmentID] nvarchar(50) NULL DEFAULT (''),
    [Manager] nvarchar(50) NULL DEFAULT (''),
    [CategoryID] nvarchar(50) NULL DEFAULT (''),
    [JobID] nvarchar(50) NULL DEFAULT (''),
    [IDJobOld] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[PromotionSalary] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [OrderNo] int NULL DEFAULT (0),
    [OrderDate] nvarchar(50) NULL DEFAULT (''),
    [WorkingDays] int NULL DEFAULT (0),
    [WorkingHours] float NULL DEFAULT (0),
    [NoOfVacationDay] int NULL DEFAULT (0),
    [NoOfTicket] int NULL DEFAULT (0),
    [PayType] int NULL DEFAULT (0),
    [BasicSalary] float NULL DEFAULT (0),
    [HousingAllow] float NULL DEFAULT (0),
    [TransAllow] float NULL DEFAULT (0),
    [HealthInsurance] float NULL DEFAULT (0),
    [OtherAllow] float NULL DEFAULT (0),
    [TicketAmount] float NULL DEFAULT (0),
    [Net] float NULL DEFAULT (0),
    [ContractNo] nvarchar(50) NULL DEFAULT (''),
    [SocialnsuranceAmount] float NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[ProviderCustomers] (
    [PCID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [ProviderCustomerID] int NULL DEFAULT (0),
    [ProviderCustomerCode] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [PCName] nvarchar(100) NULL DEFAULT (''),
    [PCPerson] nvarchar(100) NULL DEFAULT (''),
    [Phone] nvarchar(50) NULL DEFAULT (''),
    [Fax] nvarchar(50) NULL DEFAULT (''),
    [Mobile] nvarchar(50) NULL DEFAULT (''),
    [PCAddress] nvarchar(200) NULL DEFAULT (''),
    [CityID] int NULL DEFAULT (0),
    [PBox] nvarchar(50) NULL DEFAULT (''),
    [Zip] nvarchar(50) NULL DEFAULT (''),
    [EMail] nvarchar(50) NULL DEFAULT (''),
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [DiscountPriceType] int NULL DEFAULT (0),
    [DiscountPriceValue] float NULL DEFAULT (0),
    [FrmValueCust] int NULL DEFAULT (0),
    [CountryID] int NULL DEFAULT (0),
    [SalemanID] int NULL DEFAULT (0),
    [GroupNo] int NULL DEFAULT (0),
    [Notes1] nvarchar(max) NULL DEFAULT (''),
    [Notes2] nvarchar(max) NULL DEFAULT (''),
    [BarcodeNo] int NULL DEFAULT (0),
    [TaxNo] nvarchar(50) NULL DEFAULT (''),
    [PCType] int NULL DEFAULT (0),
    [Taxable] bit NULL DEFAULT (0),
    [PCNameEng] nvarchar(100) NULL DEFAULT (''),
    [IdnitityNo] nvarchar(50) NULL DEFAULT (''),
    [TypeIdnitityNo] int NULL DEFAULT (0),
    [PcStatus] bit NULL DEFAULT (0),
    [PeriodID] int NULL DEFAULT (0),
    [PCBulidNo] nvarchar(50) NULL DEFAULT (''),
    [PCExtraNo] nvarchar(50) NULL DEFAULT (''),
    [PCGroupVATNo] nvarchar(50) NULL DEFAULT (''),
    [PCIDistrict] nvarchar(100) NULL DEFAULT (''),
    [SpecialOffersID] int NULL DEFAULT (0),
    [SalName] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[Qualifications] (
    [QualificationID] int NULL DEFAULT (0),
    [QualificationNameA] nvarchar(255) NULL DEFAULT (''),
    [QualificationNameE] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[Quantity] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [WareHouseID] int NULL DEFAULT (0),
    [ItemID] nvarchar(50) NULL DEFAULT (''),
    [BranchID] int NULL DEFAULT (0),
    [QuantityAv] float NULL DEFAULT (0),
    [QuantityIn] float NULL DEFAULT (0),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [ExpireDate] nvarchar(50) NULL DEFAULT (''),
    [ExpireDayNo] int NULL DEFAULT (0),
    [RequestQuantity] float NULL DEFAULT (0),
    [RequestPoint] float NULL DEFAULT (0),
    [BatchNo] nvarchar(50) NULL DEFAULT (''),
    [ColorID] int NULL DEFAULT (0),
    [SizeID] int NULL DEFAULT (0),
    [StatusItem] bit NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[RecordsCompany] (
    [RecordNo] int NULL DEFAULT (0),
    [TypeRecord] int NULL DEFAULT (0),
    [PlaceRecord] nvarchar(255) NULL DEFAULT (''),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [StratNewDate] nvarchar(50) NULL DEFAULT (''),
    [EndNewDate] nvarchar(50) NULL DEFAULT (''),
    [StratNewDateG] nvarchar(50) NULL DEFAULT (''),
    [EndNewDateG] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[Regions] (
    [RegionsID] int NULL DEFAULT (0),
    [CountryID] int NULL DEFAULT (0),
    [RegionsNameArb] nvarchar(255) NULL DEFAULT (''),
    [RegionsNameEng] nvarchar(255) NULL DEFAULT (''),
    [RegionsKey] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[SalesmanCommItems] (
    [BranchID] int NULL DEFAULT (0),
    [SalesmanID] int NULL DEFAULT (0),
    [ItemID] nvarchar(50) NULL DEFAULT (''),
    [Amount] float NULL DEFAULT (0),
    [TypeCom] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[SalesManInfo] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SalesManCode] int NULL DEFAULT (0),
    [SalName] nvarchar(255) NULL DEFAULT (''),
    [SalNameEng] nvarchar(255) NULL DEFAULT (''),
    [BranchID] int NULL DEFAULT (0),
    [Phone] nvarchar(50) NULL DEFAULT (''),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [Fax] nvarchar(50) NULL DEFAULT (''),
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [TargetIncomeRequired] nvarchar(255) NULL DEFAULT (''),
    [TargetSalesMonthly] nvarchar(255) NULL DEFAULT (''),
    [CommissionType] int NULL DEFAULT (0),
    [CommissionValue] money NULL DEFAULT (0),
    [CommissionOthers] money NULL DEFAULT (0),
    [CommissionOthersValue] money NULL DEFAULT (0),
    [HisWarhouse] int NULL DEFAULT (0),
    [Mobile] nvarchar(50) NULL DEFAULT (''),
    [SalType] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[SalesmanQuantity] (
    [BranchID] int NULL DEFAULT (0),
    [SalesmanID] int NULL DEFAULT (0),
    [ItemID] nvarchar(50) NULL DEFAULT (''),
    [Quantity] float NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[SettingBarcode] (
    [RotItems] nvarchar(255) NULL DEFAULT (''),
    [Alignment] nvarchar(255) NULL DEFAULT (''),
    [LabLocation] nvarchar(255) NULL DEFAULT (''),
    [ShowItemsNo] int NULL DEFAULT (0),
    [ShowItemName] nvarchar(255) NULL DEFAULT (''),
    [ShowText] nvarchar(255) NULL DEFAULT (''),
    [ShowPrice] int NULL DEFAULT (0),
    [SizeH] nvarchar(255) NULL DEFAULT (''),
    [SizeW] nvarchar(255) NULL DEFAULT (''),
    [HPosX] int NULL DEFAULT (0),
    [HPosY] int NULL DEFAULT (0),
    [FPosX] int NULL DEFAULT (0),
    [FPosY] int NULL DEFAULT (0),
    [PricePosX] int NULL DEFAULT (0),
    [PricePosY] int NULL DEFAULT (0),
    [ItemIDPosX] int NULL DEFAULT (0),
    [ItemIDPosY] int NULL DEFAULT (0),
    [BarPosX] int NULL DEFAULT (0),
    [BarPosY] int NULL DEFAULT (0),
    [SizeH1] nvarchar(255) NULL DEFAULT (''),
    [SizeW1] nvarchar(255) NULL DEFAULT (''),
    [WeiPosX] int NULL DEFAULT (0),
    [WeiPosY] int NULL DEFAULT (0),
    [ExpirPosX] int NULL DEFAULT (0),
    [ExpirPosY] int NULL DEFAULT (0),
    [OtherPosX] int NULL DEFAULT (0),
    [OtherPosY] int NULL DEFAULT (0),
    [ShowOtherData] int NULL DEFAULT (0),
    [ShowExpireDate] nvarchar(50) NULL DEFAULT (''),
    [ShowWeight] int NULL DEFAULT (0),
    [ShowCurrency] int NULL DEFAULT (0),
    [OtherData] nvarchar(max) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[SettingBranchOrders] (
    [BranchID] int NULL DEFAULT (0),
    [ReceiveOrders] bit NULL DEFAULT (0),
    [CheckPeriod] int NULL DEFAULT (0),
    [TransferType] int NULL DEFAULT (0),
    [PaymentType] int NULL DEFAULT (0),
    [CostType] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[SettingColor] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NameValue] nvarchar(255) NULL DEFAULT (''),
    [NameValueEng] nvarchar(255) NULL DEFAULT (''),
    [NameColor] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[SettingEmailInvoice] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [BGImage] varbinary(max) NULL,
    [DetailArb] nvarchar(255) NULL DEFAULT (''),
    [DetailEng] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[SettingSystem] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [PrintNameC] bit NULL DEFAULT (0),
    [WarningDue] bit NULL DEFAULT (0),
    [InvoiceReturn] bit NULL DEFAULT (0),
    [WarningDays] int NULL DEFAULT (0),
    [afterDays] int NULL DEFAULT (0),
    [CeateBackupExitP] bit NULL DEFAULT (0),
    [CreateBackupFDay] bit NULL DEFAULT (0),
    [BackupPath] nvarchar(200) NULL DEFAULT (''),
    [TypeCalendarNo] int NULL DEFAULT (0),
    [TybeLangeugeNo] int NULL DEFAULT (0),
    [CurrencyName] nvarchar(50) NULL DEFAULT (''),
    [CurrencyPart] nvarchar(50) NULL DEFAULT (''),
    [CurrencyCode] nvarchar(50) NULL DEFAULT (''),
    [NamePrintInvoice] nvarchar(max) NULL DEFAULT (''),
    [NamePrintVouchars] nvarchar(max) NULL DEFAULT (''),
    [ChSelectPrint] bit NULL DEFAULT (0),
    [BarcodeInvoice] bit NULL DEFAULT (0),
    [ShowIcons] bit NULL DEFAULT (0),
    [PostType] bit NULL DEFAULT (0),
    [ShowSetup] int NULL DEFAULT (0),
    [SerialInvoiceNo] bit NULL DEFAULT (0),
    [ExpressInvoicePrint] bit NULL DEFAULT (0),
    [ShowFormSalesman] bit NULL DEFAULT (0),
    [TypeCardNo] int NULL DEFAULT (0),
    [StatsCardNo] int NULL DEFAULT (0),
    [DisPercent] float NULL DEFAULT (0),
    [MinAmount] float NULL DEFAULT (0),
    [DisPoint] float NULL DEFAULT (0),
    [InvoiceReturnCh] bit NULL DEFAULT (0),
    [WarningDaysCh] int NULL DEFAULT (0),
    [CashierUnder] nvarchar(max) NULL DEFAULT (''),
    [SalesmanPrice] int NULL DEFAULT (0),
    [ItemSerail] bit NULL DEFAULT (0),
    [ItemSerialGroup] bit NULL DEFAULT (0),
    [AddWarehouseAuto] bit NULL DEFAULT (0),
    [SendSMSCusto] bit NULL DEFAULT (0),
    [GaidOnly] bit NULL DEFAULT (0),
    [RepDescGaid] bit NULL DEFAULT (0),
    [LetterPoint] nvarchar(max) NULL DEFAULT (''),
    [TypeIn] int NULL DEFAULT (0),
    [UpdatePirce] bit NULL DEFAULT (0),
    [TableInvoice] bit NULL DEFAULT (0),
    [PrintOptionDoc] bit NULL DEFAULT (0),
    [PriceTransferQty] int NULL DEFAULT (0),
    [ShowPaymentPos] bit NULL DEFAULT (0),
    [SelectDepPos] bit NULL DEFAULT (0),
    [BookingDay] int NULL DEFAULT (0),
    [TimeOrder] nvarchar(20) NULL DEFAULT (''),
    [ExpireDate] nvarchar(50) NULL DEFAULT (''),
    [QtyDeci] nvarchar(20) NULL DEFAULT (''),
    [PriceDeci] nvarchar(20) NULL DEFAULT (''),
    [PathArchiveDoc] nvarchar(max) NULL DEFAULT (''),
    [PerSalesTax] float NULL DEFAULT (0),
    [ChRoundSales] bit NULL DEFAULT (0),
    [ChCostCenter] bit NULL DEFAULT (0),
    [ChTaxBounsSales] bit NULL DEFAULT (0),
    [ChTaxBounsPurch] bit NULL DEFAULT (0),
    [ChPriceTaxAdd] bit NULL DEFAULT (0),
    [ChShowDetailsItem] bit NULL DEFAULT (0),
    [ChShowSalesman] bit NULL DEFAULT (0),
    [DayNoEditInvoice] int NULL DEFAULT (0),
    [GaidNoSerial] bit NULL DEFAULT (0),
    [ShowDetailsForm] bit NULL DEFAULT (0),
    [DayNoInstallement] int NULL DEFAULT (0),
    [TypePayPoint] int NULL DEFAULT (0),
    [PassWordUser] nvarchar(50) NULL DEFAULT (''),
    [ChRequsetQty] bit NULL DEFAULT (0),
    [ActiveExpired] bit NULL DEFAULT (0),
    [ActiveBatchNo] bit NULL DEFAULT (0),
    [SerialBatchNo] bit NULL DEFAULT (0),
    [UpdateWarehouseAuto] bit NULL DEFAULT (0),
    [PrintSalesInvoice] bit NULL DEFAULT (0),
    [BarcodeStock] bit NULL DEFAULT (0),
    [AddItemWare] bit NULL DEFAULT (0),
    [GaidCostTransfer] bit NULL DEFAULT (0),
    [ChangeUserDoc] bit NULL DEFAULT (0),
    [MobieCustCahsier] bit NULL DEFAULT (0),
    [RerturnInvoiceMobile] bit NULL DEFAULT (0),
    [ShowNameBatch] bit NULL DEFAULT (0),
    [CustomerMobileCards] bit NULL DEFAULT (0),
    [ShowBalanceCustomer] bit NULL DEFAULT (0),
    [ShowDeleiveryPrice] bit NULL DEFAULT (0),
    [EnterIndentifyCustomer] bit NULL DEFAULT (0),
    [PrintHeaderBranch] bit NULL DEFAULT (0),
    [PostVouchersSummary] bit NULL DEFAULT (0),
    [TypeInvoiceTax] int NULL DEFAULT (0),
    [TypeInvoicePayCash] int NULL DEFAULT (0),
    [ZacatApproved] bit NULL DEFAULT (0),
    [ZacatTypeApproved] int NULL DEFAULT (0),
    [DisPercentCashBack] float NULL DEFAULT (0),
    [FieldVisitsDay] int NULL DEFAULT (0),
    [CloseOrderPos] bit NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[SettingSystemHR] (
    [CeateBackupExitP] bit NULL DEFAULT (0),
    [CreateBackupFDay] bit NULL DEFAULT (0),
    [BackupPath] nvarchar(200) NULL DEFAULT (''),
    [TypeCalendarNo] int NULL DEFAULT (0),
    [TybeLangeugeNo] int NULL DEFAULT (0),
    [CurrencyName] nvarchar(50) NULL DEFAULT (''),
    [CurrencyPart] nvarchar(50) NULL DEFAULT (''),
    [CurrencyCode] nvarchar(50) NULL DEFAULT (''),
    [ShowIcons] bit NULL DEFAULT (0),
    [AramConCh] nvarchar(255) NULL DEFAULT (''),
    [AramConDay] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [AramLeaveCh] nvarchar(255) NULL DEFAULT (''),
    [AramLeaveDay] int NULL DEFAULT (0),
    [AramPossPortCh] nvarchar(255) NULL DEFAULT (''),
    [AramPossPortDay] int NULL DEFAULT (0),
    [AramDocumentCh] nvarchar(255) NULL DEFAULT (''),
    [AramDocumentDay] int NULL DEFAULT (0),
    [LeaveYears] nvarchar(255) NULL DEFAULT (''),
    [LeaveDays] int NULL DEFAULT (0),
    [BounsYears] nvarchar(255) NULL DEFAULT (''),
    [BounsDays] int NULL DEFAULT (0),
    [ChkBouns] int NULL DEFAULT (0),
    [ShowSetup] int NULL DEFAULT (0),
    [AramDocumentOhda] nvarchar(255) NULL DEFAULT (''),
    [AramOhdCh] nvarchar(255) NULL DEFAULT (''),
    [BackupPathDoc] nvarchar(255) NULL DEFAULT (''),
    [ChOverTime] int NULL DEFAULT (0),
    [ChAbsent] int NULL DEFAULT (0),
    [LeaveFiveYear] int NULL DEFAULT (0),
    [BounsFiveYear] int NULL DEFAULT (0),
    [PerCom1] nvarchar(255) NULL DEFAULT (''),
    [PerEmp1] nvarchar(255) NULL DEFAULT (''),
    [PerCom2] nvarchar(255) NULL DEFAULT (''),
    [PerEmp2] nvarchar(255) NULL DEFAULT (''),
    [PrintNameC] bit NULL DEFAULT (0),
    [OpenPeriodOne] float NULL DEFAULT (0),
    [ClosePeriodOne] float NULL DEFAULT (0),
    [OpenPeriodTwo] float NULL DEFAULT (0),
    [ClosePeriodTwo] float NULL DEFAULT (0),
    [ChTypeAtt] int NULL DEFAULT (0),
    [StatTime] nvarchar(50) NULL DEFAULT (''),
    [EndTime] nvarchar(50) NULL DEFAULT (''),
    [Att1] nvarchar(255) NULL DEFAULT (''),
    [Att2] nvarchar(255) NULL DEFAULT (''),
    [Exit1] nvarchar(255) NULL DEFAULT (''),
    [Exit2] nvarchar(255) NULL DEFAULT (''),
    [DayMoType] int NULL DEFAULT (0),
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO

CREATE TABLE [dbo].[SettingZacat] (
    [BranchID] int NULL DEFAULT (0),
    [DeviceSerailNo] nvarchar(100) NULL DEFAULT (''),
    [CsrCertificate] nvarchar(max) NULL DEFAULT (''),
    [ComplianceToken] nvarchar(max) NULL DEFAULT (''),
    [ComplianceSecret] nvarchar(max) NULL DEFAULT (''),
    [ProdOnboardToken] nvarchar(max) NULL DEFAULT (''),
    [ProdOnboardSecret] nvarchar(max) NULL DEFAULT (''),
    [PrivateKey] nvarchar(max) NULL DEFAULT (''),
    [CertificateStartedDate] nvarchar(max) NULL DEFAULT (''),
    [CertificateExpiredDate] nvarchar(max) NULL DEFAULT (''),
    [ZacatType] nvarchar(50) NULL DEFAULT (''),
    [DeviceName] nvarchar(100) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[SettlementEmp] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [SettDate] nvarchar(50) NULL DEFAULT (''),
    [BasicSalary] float NULL DEFAULT (0),
    [HousingAllow] float NULL DEFAULT (0),
    [TransAllow] float NULL DEFAULT (0),
    [BonusAmount] money NULL DEFAULT (0),
    [TotalOverTime] nvarchar(50) NULL DEFAULT (''),
    [TotalDeduction] money NULL DEFAULT (0),
    [Loan] money NULL DEFAULT (0),
    [TotalPay] money NULL DEFAULT (0),
    [TotalOverTimeHours] nvarchar(50) NULL DEFAULT (''),
    [TotalDeductionDay] money NULL DEFAULT (0),
    [PaymentType] int NULL DEFAULT (0),
    [CheckNo] nvarchar(50) NULL DEFAULT (''),
    [CheckDate] nvarchar(50) NULL DEFAULT (''),
    [BankID] int NULL DEFAULT (0),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [OtherAllow] float NULL DEFAULT (0),
    [HealthInsurance] float NULL DEFAULT (0),
    [AbesnAmount] money NULL DEFAULT (0),
    [Done] bit NULL DEFAULT (0),
    [OpenBalance] money NULL DEFAULT (0),
    [SetAmount] money NULL DEFAULT (0),
    [SetLeveAmount] money NULL DEFAULT (0),
    [TickAmount] money NULL DEFAULT (0),
    [HospAmount] money NULL DEFAULT (0),
    [DayNoLe] nvarchar(255) NULL DEFAULT (''),
    [DayNoRemain] nvarchar(255) NULL DEFAULT (''),
    [DayS] int NULL DEFAULT (0),
    [TypeSett] int NULL DEFAULT (0),
    [SettNo] int NULL DEFAULT (0),
    [DateStartLeave] nvarchar(50) NULL DEFAULT (''),
    [DaysLeave] nvarchar(255) NULL DEFAULT (''),
    [DateStartSett] nvarchar(50) NULL DEFAULT (''),
    [DaysSett] nvarchar(255) NULL DEFAULT (''),
    [PeriodNote] nvarchar(max) NULL DEFAULT (''),
    [AmountOther] money NULL DEFAULT (0),
    [Socialinsurance] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[Skills] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [Skill] nvarchar(255) NULL DEFAULT (''),
    [SkillLevelID] int NULL DEFAULT (0),
    [YearsOfExperience] nvarchar(255) NULL DEFAULT (''),
    [LastUsed] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[SMSSettings] (
    [SenderName] nvarchar(255) NULL DEFAULT (''),
    [UserName] nvarchar(100) NULL DEFAULT (''),
    [Password] nvarchar(50) NULL DEFAULT (''),
    [TypeID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[SocialnsuranceAmount] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [ContractType] nvarchar(50) NULL DEFAULT (''),
    [ContractStatusID] nvarchar(50) NULL DEFAULT (''),
    [ContractStart] nvarchar(50) NULL DEFAULT (''),
    [ContractEnd] nvarchar(50) NULL DEFAULT (''),
    [WorkingDays] int NULL DEFAULT (0),
    [WorkingHours] float NULL DEFAULT (0),
    [NoOfVacationDay] int NULL DEFAULT (0),
    [NoOfTicket] int NULL DEFAULT (0),
    [PayType] int NULL DEFAULT (0),
    [BasicSalary] float NULL DEFAULT (0),
    [HousingAllow] float NULL DEFAULT (0),
    [TransAllow] float NULL DEFAULT (0),
    [HealthInsurance] float NULL DEFAULT (0),
    [OtherAllow] float NULL DEFAULT (0),
    [TicketAmount] float NULL DEFAULT (0),
    [Net] float NULL DEFAULT (0),
    [SocialnsuranceAmount] float NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[Sponsors] (
    [SNo] int NULL DEFAULT (0),
    [SName] nvarchar(255) NULL DEFAULT (''),
    [SPhone] nvarchar(50) NULL DEFAULT (''),
    [SFax] nvarchar(50) NULL DEFAULT (''),
    [SAddress] nvarchar(255) NULL DEFAULT (''),
    [SType] int NULL DEFAULT (0),
    [RNo] int NULL DEFAULT (0),
    [RNo1] nvarchar(255) NULL DEFAULT (''),
    [IussR] nvarchar(255) NULL DEFAULT (''),
    [IussR1] nvarchar(255) NULL DEFAULT (''),
    [DateIuss] nvarchar(50) NULL DEFAULT (''),
    [DateIuss1] nvarchar(50) NULL DEFAULT (''),
    [DateExpired] nvarchar(50) NULL DEFAULT (''),
    [DateExpired1] nvarchar(50) NULL DEFAULT (''),
    [Notes] nvarchar(max) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[TasksMessages] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Title] nvarchar(max) NULL DEFAULT (''),
    [Task] nvarchar(max) NULL DEFAULT (''),
    [ResponseTask] nvarchar(max) NULL DEFAULT (''),
    [TimeInsert] nvarchar(20) NULL DEFAULT (''),
    [UserID] int NULL DEFAULT (0),
    [ReadTask] bit NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[Tickets] (
    [TicOrderNo] int NULL DEFAULT (0),
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [TicOrderDate] nvarchar(50) NULL DEFAULT (''),
    [LAddress] nvarchar(100) NULL DEFAULT (''),
    [TicNo] int NULL DEFAULT (0),
    [Note] nvarchar(max) NULL DEFAULT (''),
    [TicAmount] money NULL DEFAULT (0),
    [Done] bit NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[Training] (
    [EmployeeCode] nvarchar(50) NULL DEFAULT (''),
    [StartDate] nvarchar(50) NULL DEFAULT (''),
    [EndDate] nvarchar(50) NULL DEFAULT (''),
    [WorkInCompany] nvarchar(255) NULL DEFAULT (''),
    [TrainName] nvarchar(255) NULL DEFAULT (''),
    [TrainDiscription] nvarchar(255) NULL DEFAULT (''),
    [CityID] int NULL DEFAULT (0),
    [CountryID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[TransferSites] (
    [TablePoFromNo] int NULL DEFAULT (0),
    [TablePoToNo] int NULL DEFAULT (0),
    [TransferNotes] nvarchar(max) NULL DEFAULT (''),
    [TransferDate] nvarchar(50) NULL DEFAULT (''),
    [TransferTime] nvarchar(50) NULL DEFAULT (''),
    [SalesManCode] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [UserID] int NULL DEFAULT (0),
    [ID] int NOT NULL PRIMARY KEY
)
GO

CREATE TABLE [dbo].[TreeAccount] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [LevelAccount] int NULL DEFAULT (0),
    [AccName] nvarchar(255) NULL DEFAULT (''),
    [MainFinalAccount] int NULL DEFAULT (0),
    [MaxBalance] money NULL DEFAULT (0),
    [MainAccountNo] nvarchar(50) NULL DEFAULT (''),
    [AccPeriod] int NULL DEFAULT (0),
    [MainOrSub] int NULL DEFAULT (0),
    [JoinCostCenter] int NULL DEFAULT (0),
    [AccNameEng] nvarchar(255) NULL DEFAULT (''),
    [TaxNo] nvarchar(50) NULL DEFAULT (''),
    [TypeCash] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[TrialBal] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [AccID] nvarchar(50) NULL DEFAULT (''),
    [DateGr] nvarchar(50) NULL DEFAULT (''),
    [Debit] money NULL DEFAULT (0),
    [Credit] money NULL DEFAULT (0),
    [FinancialID] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [CostCenterID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[TypeOhda] (
    [OhdaTypeID] int NULL DEFAULT (0),
    [OhdaTypeNameA] nvarchar(255) NULL DEFAULT (''),
    [OhdaTypeNameE] nvarchar(255) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[UnitsItems] (
    [ItemID] nvarchar(50) NULL DEFAULT (''),
    [UnitID] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [Qty] float NULL DEFAULT (0),
    [UnitSalesPrice] money NULL DEFAULT (0),
    [UnitMinSalesPrice] money NULL DEFAULT (0),
    [UnitWholePrice] money NULL DEFAULT (0),
    [UnitBarcode] nvarchar(50) NULL DEFAULT (''),
    [UnitPriceCost] money NULL DEFAULT (0),
    [UnitPriceAverage] money NULL DEFAULT (0),
    [UnitPriceCostOpen] money NULL DEFAULT (0),
    [UnitPriceMarket] money NULL DEFAULT (0),
    [UnitPriceSalesman] money NULL DEFAULT (0),
    [UnitDefaut] bit NULL DEFAULT (0),
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO

CREATE TABLE [dbo].[UserDataPermission] (
    [UserID] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [PermssisonString] nvarchar(max) NULL DEFAULT (''),
    [SalesmanID] int NULL DEFAULT (0),
    [PermssisonStringAcc] nvarchar(max) NULL DEFAULT (''),
    [CostCenterID] int NULL DEFAULT (0),
    [WareHouseID] int NULL DEFAULT (0),
    [CashierID] int NULL DEFAULT (0),
    [BranchFromID] int NULL DEFAULT (0),
    [WarehouseFromID] int NULL DEFAULT (0),
    [UserGroupID] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[UserDataPermissionHR] (
    [UserID] int NULL DEFAULT (0),
    [BranchID] int NULL DEFAULT (0),
    [PermssisonString] nvarchar(max) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[UsersData] (
    [UID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserID] int NULL DEFAULT (0),
    [UserName] nvarchar(100) NULL DEFAULT (''),
    [UserPassword] nvarchar(50) NULL DEFAULT (''),
    [DiscountCash] int NULL DEFAULT (0),
    [DiscountCredit] int NULL DEFAULT (0),
    [NoActive] bit NULL DEFAULT (0),
    [Notes] nvarchar(max) NULL DEFAULT (''),
    [TypeUser] int NULL DEFAULT (0),
    [MinuteWait] int NULL DEFAULT (0),
    [UserDocPassword] nvarchar(50) NULL DEFAULT (''),
    [FingerPrint] varbinary(max) NULL,
    [UserMobileNo] nvarchar(50) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[UsersGroups] (
    [GroupUserNo] int NULL DEFAULT (0),
    [GroupUserName] nvarchar(100) NULL DEFAULT (''),
    [GroupUserNameEng] nvarchar(100) NULL DEFAULT (''),
    [FrmValue] int NULL DEFAULT (0),
    [PermssisonString] nvarchar(max) NULL DEFAULT (''),
    [PermssisonStringHr] nvarchar(max) NULL DEFAULT ('')
)
GO

CREATE TABLE [dbo].[UserShortcuts] (
    [UserId] int NULL DEFAULT (0),
    [FormId] int NULL DEFAULT (0),
    [DisplayOrder] int NULL DEFAULT (0)
)
GO

CREATE TABLE [dbo].[WhatsAppBusiness] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [WhatsBusinessTemplateName] nvarchar(255) NULL DEFAULT (''),
    [WhatsBusinessAccessToken] nvarchar(max) NULL DEFAULT (''),
    [WhatsAppBusinessId] nvarchar(255) NULL DEFAULT (''),
    [WhatsAppBusinessAccountID] nvarchar(255) NULL DEFAULT (''),
    [WhatsAppBusinessPhoneNumberId] nvarchar(255) NULL DEFAULT (''),
    [WhatsAppBusinessRecipientPhoneNumber] nvarchar(255) NULL DEFAULT (''),
    [TemplatesType] int NULL DEFAULT (0),
    [CompanyType] int NULL DEFAULT (0)
)
GO

-- FrmItems: an item's unit is listed once per branch; the Items screen's insert of its default unit
-- after the grid's units is refused (error 2627) when the grid already listed that unit.
ALTER TABLE [dbo].[UnitsItems] ADD CONSTRAINT [UQ_UnitsItems_Item_Unit_Branch] UNIQUE ([ItemID], [UnitID], [BranchID])
GO
