-- Seed rows: what the program needs to start and run its jobs, nothing more.

-- The settings row (one row; every option at its default, Gregorian calendar).
SET IDENTITY_INSERT [dbo].[SettingSystem] ON
INSERT INTO [dbo].[SettingSystem] ([ID], [TypeCalendarNo], [TybeLangeugeNo], [PriceDeci]) VALUES (1, 0, 0, N'0.00')
SET IDENTITY_INSERT [dbo].[SettingSystem] OFF
GO

-- Company information.
INSERT INTO [dbo].[CompanyInformation] ([CompanyCode], [CINameArb], [CINameEng], [CountryID], [CityID])
VALUES (1, N'الشركة', N'Company', 1, 1)
GO
INSERT INTO [dbo].[Country] ([CountryID], [CConNameArb], [CConNameEng], [CKey]) VALUES (1, N'السعودية', N'Saudi Arabia', N'SA')
INSERT INTO [dbo].[Cities] ([CityID], [CountryID], [CityNameArb], [CityNameEng], [CityKey]) VALUES (1, 1, N'الرياض', N'Riyadh', N'RUH')
GO

-- The current financial year (2026), open.
INSERT INTO [dbo].[FinancialYear] ([FinancialID], [BeginingFYGr], [EndingFYGr], [BeginingFYHi], [EndingFYHi], [FinancialName], [Status], [Archive], [Notes], [CreateFile])
VALUES (1, N'2026/01/01', N'2026/12/31', N'', N'', N'2026', 'True', 'False', N'', N'2026/01/01')
GO

-- One branch (BWType 0) and one warehouse (BWType 1) of that branch.
INSERT INTO [dbo].[BranchsAndWarehouse] ([BWCode], [BwCodeID], [BWBrWaName], [BWBrWaNameEng], [BWType], [BWStatus], [BWAccID], [CountryID], [CityID])
VALUES (1, 1, N'الفرع الرئيسي', N'Main branch', 0, 0, N'0', 1, 1)
INSERT INTO [dbo].[BranchsAndWarehouse] ([BWCode], [BwCodeID], [BWBrWaName], [BWBrWaNameEng], [BWType], [BWStatus], [BWAccID], [CountryID], [CityID])
VALUES (2, 1, N'المستودع الرئيسي', N'Main warehouse', 1, 0, N'0', 1, 1)
INSERT INTO [dbo].[BaracnhAndWarehouseReleted] ([BranchID], [WarehouseID]) VALUES (1, 2)
GO

-- One user (TypeUser 0, the administrator) with every permission in the branch.
INSERT INTO [dbo].[UsersGroups] ([GroupUserNo], [GroupUserName], [GroupUserNameEng], [PermssisonString], [PermssisonStringHr], [FrmValue])
VALUES (1, N'مدير النظام', N'Administrators', REPLICATE(N'1', 2000), REPLICATE(N'1', 2000), 1)
INSERT INTO [dbo].[UsersData] ([UserID], [UserName], [UserPassword], [DiscountCash], [DiscountCredit], [NoActive], [Notes], [TypeUser], [MinuteWait], [UserDocPassword], [UserMobileNo])
VALUES (1, N'admin', N'', 100, 100, 'False', N'', 0, 0, N'', N'')
INSERT INTO [dbo].[UserDataPermission] ([UserID], [BranchID], [PermssisonString], [SalesmanID], [PermssisonStringAcc], [CostCenterID], [WareHouseID], [CashierID], [BranchFromID], [WarehouseFromID], [UserGroupID])
VALUES (1, 1, REPLICATE(N'1', 2000), 0, N'', 0, 2, 0, 1, 2, 1)
INSERT INTO [dbo].[UserDataPermissionHR] ([UserID], [BranchID], [PermssisonString]) VALUES (1, 1, REPLICATE(N'1', 2000))
GO

-- Chart of accounts: the five roots (level 1, main accounts). MainFinalAccount 2 = balance sheet
-- (carried to the next year), 1 = income statement.
INSERT INTO [dbo].[TreeAccount] ([AccID], [AccName], [AccNameEng], [MainAccountNo], [LevelAccount], [MainOrSub], [MainFinalAccount], [MaxBalance], [AccPeriod], [JoinCostCenter], [TaxNo], [TypeCash])
VALUES (N'1', N'الأصول', N'Assets', N'0', 1, 0, 2, 0, 0, 0, N'', 0),
       (N'2', N'الخصوم', N'Liabilities', N'0', 1, 0, 2, 0, 0, 0, N'', 0),
       (N'3', N'حقوق الملكية', N'Equity', N'0', 1, 0, 2, 0, 0, 0, N'', 0),
       (N'4', N'الإيرادات', N'Revenues', N'0', 1, 0, 1, 0, 0, 0, N'', 0),
       (N'5', N'المصروفات', N'Expenses', N'0', 1, 0, 1, 0, 0, 0, N'', 0)
INSERT INTO [dbo].[AccountBalance] ([AccID], [MainAccountNo], [BranchID], [FinancialID], [StartDebit], [StartCredit], [BalanceDebit], [BalanceCredit])
VALUES (N'1', N'0', 1, 1, 0, 0, 0, 0), (N'2', N'0', 1, 1, 0, 0, 0, 0), (N'3', N'0', 1, 1, 0, 0, 0, 0),
       (N'4', N'0', 1, 1, 0, 0, 0, 0), (N'5', N'0', 1, 1, 0, 0, 0, 0)
GO

-- The posting settings the posting code reads by AccountValue (0..39). AccountID '0' is the
-- program's "not configured" value: posting asks for the account until it is set.
DECLARE @v int
SET @v = 0
WHILE @v <= 39
BEGIN
    INSERT INTO [dbo].[MainAccCompany] ([AccountID], [AccountValue], [NameValue], [NameValueEng], [AccounSerID], [AccounExtID])
    VALUES (N'0', @v, N'', N'', N'0', N'0')
    SET @v = @v + 1
END
GO

-- The document types (MDDFrmValue 4), by the FrmValue of the screen that saves each: the posting
-- options, the document sequences and the cost-price screens list them.
INSERT INTO [dbo].[MainDataDefault] ([MDDCode], [MDDFrmValue], [MDDValueNo], [MDDName], [MDDNameEng], [PostAuto])
VALUES (1, 4, 1, N'تسوية مخزنية بالإضافة', N'Stock adjustment (add)', N'False'),
       (2, 4, 2, N'تسوية مخزنية بالخصم', N'Stock adjustment (subtract)', N'False'),
       (3, 4, 3, N'استلام بضاعة من مندوب', N'Salesman incoming stock', N'False'),
       (4, 4, 4, N'صرف بضاعة لمندوب', N'Salesman outgoing stock', N'False'),
       (5, 4, 5, N'تحويل بين الفروع', N'Branch transfer', N'False'),
       (6, 4, 6, N'استلام من الفروع', N'Branch receipt', N'False'),
       (7, 4, 7, N'جرد المخزون', N'Stock count', N'False'),
       (9, 4, 9, N'فاتورة مبيعات', N'Sales invoice', N'False'),
       (10, 4, 10, N'مرتجع مبيعات', N'Sales return', N'False'),
       (12, 4, 12, N'فاتورة مشتريات', N'Purchase invoice', N'False'),
       (13, 4, 13, N'مرتجع مشتريات', N'Purchase return', N'False'),
       (14, 4, 14, N'سند صرف', N'Payment voucher', N'False'),
       (15, 4, 15, N'سند قبض', N'Receipt voucher', N'False'),
       (16, 4, 16, N'قيد يومية', N'Journal entry', N'False'),
       (17, 4, 17, N'سند خصم', N'Discount voucher', N'False'),
       (18, 4, 18, N'مصروفات مشتريات', N'Purchase expenses', N'False'),
       (19, 4, 19, N'مصروفات مبيعات', N'Sales expenses', N'False'),
       (21, 4, 21, N'أصل ثابت', N'Fixed asset', N'False'),
       (22, 4, 22, N'استبعاد أصل ثابت', N'Fixed asset removal', N'False'),
       (23, 4, 23, N'أمر إنتاج', N'Production order', N'False'),
       (24, 4, 24, N'استلام إنتاج', N'Production receipt', N'False'),
       (28, 4, 28, N'أمر فرز', N'Sorting order', N'False'),
       (30, 4, 30, N'أمر شغل', N'Job order', N'False'),
       (31, 4, 31, N'مرتجع أمر شغل', N'Job order return', N'False'),
       (37, 4, 37, N'إيداع بنكي', N'Bank deposit', N'False')
GO

-- The HR settings row, the VAT categories an item takes (its TaxCode letter), and the "none" entries of the
-- colour (MFrmValue 18) and size (MFrmValue 19) lists that a new item starts with.
INSERT INTO [dbo].[SettingSystemHR] ([TypeCalendarNo]) VALUES (0)
INSERT INTO [dbo].[CategoriesVat] ([VatCode], [VatID], [VatNameArb], [VatNameEng])
VALUES (N'S', 1, N'خاضع للضريبة', N'Standard rate'), (N'Z', 2, N'نسبة صفرية', N'Zero rate'),
       (N'E', 3, N'معفى', N'Exempt'), (N'O', 4, N'خارج النطاق', N'Out of scope')
INSERT INTO [dbo].[MainData] ([MDCode], [MName], [MNameEng], [MFrmValue]) VALUES (0, N'بدون', N'None', N'18'), (0, N'بدون', N'None', N'19')
GO

-- The journal entry types (MDDFrmValue 5; MoveGaid.MoveGaidType), by the types the posting code gives its entries:
-- 1 for vouchers and expenses, 2 for invoices and stock documents, 3 for fixed-asset depreciation and removal;
-- a new manual entry starts at the third (index 2 = 2); 0 opens the list.
INSERT INTO [dbo].[MainDataDefault] ([MDDCode], [MDDFrmValue], [MDDValueNo], [MDDName], [MDDNameEng], [PostAuto])
VALUES (500, 5, 0, N'قيد افتتاحي', N'Opening entry', N'False'),
       (501, 5, 1, N'قيد نقدي', N'Cash entry', N'False'),
       (502, 5, 2, N'قيد يومية', N'Journal entry', N'False'),
       (503, 5, 3, N'قيد تسوية', N'Adjusting entry', N'False')
GO

-- The final-account types (MDDFrmValue 2; TreeAccount.MainFinalAccount) that the update settings' zeroing of opening
-- balances chooses from: -1 (its start) all accounts, 3 the trading and profit and loss accounts together.
INSERT INTO [dbo].[MainDataDefault] ([MDDCode], [MDDFrmValue], [MDDValueNo], [MDDName], [MDDNameEng], [PostAuto])
VALUES (200, 2, -1, N'الكل', N'All', N'False'),
       (201, 2, 0, N'المتاجرة', N'Trading account', N'False'),
       (202, 2, 1, N'الأرباح والخسائر', N'Profit and loss', N'False'),
       (203, 2, 2, N'الميزانية العمومية', N'Balance sheet', N'False'),
       (204, 2, 3, N'المتاجرة والأرباح والخسائر', N'Trading, profit and loss', N'False')
GO

-- The gift types of customers' points (MDDFrmValue 15; CustomerGiftPoint.TypeGift): a new gift starts at 1.
INSERT INTO [dbo].[MainDataDefault] ([MDDCode], [MDDFrmValue], [MDDValueNo], [MDDName], [MDDNameEng], [PostAuto])
VALUES (1501, 15, 1, N'هدية نقاط', N'Points gift', N'False')
GO

-- The card types of a bank payment (MDDFrmValue 10), as the payment screens name them by terminal code and
-- method (1 mada, 2 VISA, 3 MasterCard, 4 STC Pay, 5 GCCNET, 6 American Express, 7 Maestro, 8 Tamara, 9 Tabby).
INSERT INTO [dbo].[MainDataDefault] ([MDDCode], [MDDFrmValue], [MDDValueNo], [MDDName], [MDDNameEng], [PostAuto])
VALUES (1001, 10, 1, N'مدى', N'mada', N'False'),
       (1002, 10, 2, N'فيزا', N'VISA', N'False'),
       (1003, 10, 3, N'ماستر كارد', N'MasterCard', N'False'),
       (1004, 10, 4, N'إس تي سي باي', N'STC Pay', N'False'),
       (1005, 10, 5, N'الشبكة الخليجية', N'GCCNET', N'False'),
       (1006, 10, 6, N'أمريكان إكسبريس', N'American Express', N'False'),
       (1007, 10, 7, N'مايسترو', N'Maestro', N'False'),
       (1008, 10, 8, N'تمارا', N'Tamara', N'False'),
       (1009, 10, 9, N'تابي', N'Tabby', N'False')
GO

-- The e-invoice types (ZATCA invoice subtype; a customer with a VAT number gets the first, any other the second).
INSERT INTO [dbo].[InvoiceSubType] ([TypeInvoiceCode], [TypeInvoiceVatArb], [TypeInvoiceVatEng])
VALUES (N'010000', N'فاتورة ضريبية', N'Tax invoice'), (N'020000', N'فاتورة ضريبية مبسطة', N'Simplified tax invoice')
GO

-- The cost centre of the branch (MainData MFrmValue 5) that journal lines and posting refer to.
INSERT INTO [dbo].[MainData] ([MDCode], [MName], [MNameEng], [MFrmValue], [MBranchID], [PerNo])
VALUES (1, N'المركز الرئيسي', N'Main centre', N'5', 1, 0)
GO

-- A first sale: the unit and the item group a new item takes on the Items screen, the accounts of the chart
-- that the sales, purchase and cashier posting read, the cash fund and the cashier's fund of branch 1, each on its cash
-- account (MainData MFrmValue 0, MNotes '0' cash, '2' the cashier's, which the cashier screens list), and the posting
-- roles (MainAccCompany) of cash and credit sales (0, 1), cash and credit purchases (2, 3) and the VAT of sales and
-- purchases (32, 33) pointed at them.
INSERT INTO [dbo].[MainData] ([MDCode], [MName], [MNameEng], [MFrmValue], [MBranchID], [PerNo], [MNotes], [MAccID])
VALUES (1, N'حبة', N'Piece', N'1', 1, 0, N'', 0),
       (1, N'عام', N'General', N'2', 1, 0, N'', 0),
       (1, N'الصندوق', N'Cash box', N'0', 1, 0, N'0', 1101),
       (2, N'صندوق الكاشير', N'Cashier box', N'0', 1, 0, N'2', 1102)
INSERT INTO [dbo].[TreeAccount] ([AccID], [AccName], [AccNameEng], [MainAccountNo], [LevelAccount], [MainOrSub], [MainFinalAccount], [MaxBalance], [AccPeriod], [JoinCostCenter], [TaxNo], [TypeCash])
VALUES (N'1101', N'الصندوق', N'Cash', N'1', 2, 1, 2, 0, 0, 0, N'', 0),
       (N'1102', N'صندوق الكاشير', N'Cashier cash', N'1', 2, 1, 2, 0, 0, 0, N'', 0),
       (N'2101', N'ضريبة القيمة المضافة', N'VAT', N'2', 2, 1, 2, 0, 0, 0, N'', 0),
       (N'4101', N'المبيعات', N'Sales', N'4', 2, 1, 1, 0, 0, 0, N'', 0),
       (N'5101', N'المشتريات', N'Purchases', N'5', 2, 1, 1, 0, 0, 0, N'', 0)
INSERT INTO [dbo].[AccountBalance] ([AccID], [MainAccountNo], [BranchID], [FinancialID], [StartDebit], [StartCredit], [BalanceDebit], [BalanceCredit])
VALUES (N'1101', N'1', 1, 1, 0, 0, 0, 0), (N'1102', N'1', 1, 1, 0, 0, 0, 0), (N'2101', N'2', 1, 1, 0, 0, 0, 0),
       (N'4101', N'4', 1, 1, 0, 0, 0, 0), (N'5101', N'5', 1, 1, 0, 0, 0, 0)
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'4101' WHERE [AccountValue] IN (0, 1)
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'5101' WHERE [AccountValue] IN (2, 3)
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'2101' WHERE [AccountValue] IN (32, 33)
GO

-- The first customer and the first supplier: the customers' parent (1103) with the cash customer on its first
-- sub-account and the suppliers' parent (2102) with the first supplier on its, so that the customers' and suppliers'
-- cards propose the next sub-account under each; and the accounts of the other posting roles that the posting reads
-- for the documents the screens save: sales returns (4, 5), purchase returns (6, 7), bookings (8), the inventory of
-- stock documents, branch transfers and production (9, 10, 11), stock adjustments and counts (12, 15), discount
-- allowed and earned (17, 18), the rest of a cash invoice (19, the cash customer), work in progress (28) and the
-- customers' points (39).
INSERT INTO [dbo].[TreeAccount] ([AccID], [AccName], [AccNameEng], [MainAccountNo], [LevelAccount], [MainOrSub], [MainFinalAccount], [MaxBalance], [AccPeriod], [JoinCostCenter], [TaxNo], [TypeCash])
VALUES (N'1103', N'العملاء', N'Customers', N'1', 2, 0, 2, 0, 0, 0, N'', 0),
       (N'110301', N'عميل نقدي', N'Cash customer', N'1103', 3, 1, 2, 0, 0, 0, N'', 0),
       (N'1104', N'المخزون', N'Inventory', N'1', 2, 1, 2, 0, 0, 0, N'', 0),
       (N'1105', N'إنتاج تحت التشغيل', N'Work in progress', N'1', 2, 1, 2, 0, 0, 0, N'', 0),
       (N'2102', N'الموردون', N'Suppliers', N'2', 2, 0, 2, 0, 0, 0, N'', 0),
       (N'210201', N'مورد نقدي', N'Cash supplier', N'2102', 3, 1, 2, 0, 0, 0, N'', 0),
       (N'2103', N'دفعات مقدمة من العملاء', N'Customer advances', N'2', 2, 1, 2, 0, 0, 0, N'', 0),
       (N'2104', N'نقاط العملاء', N'Customer points', N'2', 2, 1, 2, 0, 0, 0, N'', 0),
       (N'4102', N'مردودات المبيعات', N'Sales returns', N'4', 2, 1, 1, 0, 0, 0, N'', 0),
       (N'4103', N'خصم مكتسب', N'Discount earned', N'4', 2, 1, 1, 0, 0, 0, N'', 0),
       (N'5102', N'مردودات المشتريات', N'Purchase returns', N'5', 2, 1, 1, 0, 0, 0, N'', 0),
       (N'5103', N'تسويات المخزون', N'Stock adjustments', N'5', 2, 1, 1, 0, 0, 0, N'', 0),
       (N'5104', N'خصم مسموح به', N'Discount allowed', N'5', 2, 1, 1, 0, 0, 0, N'', 0)
INSERT INTO [dbo].[AccountBalance] ([AccID], [MainAccountNo], [BranchID], [FinancialID], [StartDebit], [StartCredit], [BalanceDebit], [BalanceCredit])
VALUES (N'1103', N'1', 1, 1, 0, 0, 0, 0), (N'110301', N'1103', 1, 1, 0, 0, 0, 0), (N'1104', N'1', 1, 1, 0, 0, 0, 0),
       (N'1105', N'1', 1, 1, 0, 0, 0, 0), (N'2102', N'2', 1, 1, 0, 0, 0, 0), (N'210201', N'2102', 1, 1, 0, 0, 0, 0),
       (N'2103', N'2', 1, 1, 0, 0, 0, 0), (N'2104', N'2', 1, 1, 0, 0, 0, 0), (N'4102', N'4', 1, 1, 0, 0, 0, 0),
       (N'4103', N'4', 1, 1, 0, 0, 0, 0), (N'5102', N'5', 1, 1, 0, 0, 0, 0), (N'5103', N'5', 1, 1, 0, 0, 0, 0),
       (N'5104', N'5', 1, 1, 0, 0, 0, 0)
INSERT INTO [dbo].[ProviderCustomers] ([ProviderCustomerID], [ProviderCustomerCode], [BranchID], [PCName], [PCNameEng], [AccID], [FrmValueCust], [PcStatus], [Taxable])
VALUES (1, 1, 1, N'عميل نقدي', N'Cash customer', N'110301', 0, 1, 1),
       (2, 1, 1, N'مورد نقدي', N'Cash supplier', N'210201', 1, 1, 1)
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'4102' WHERE [AccountValue] IN (4, 5)
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'5102' WHERE [AccountValue] IN (6, 7)
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'2103' WHERE [AccountValue] = 8
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'1104' WHERE [AccountValue] IN (9, 10, 11)
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'5103' WHERE [AccountValue] IN (12, 15)
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'5104' WHERE [AccountValue] = 17
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'4103' WHERE [AccountValue] = 18
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'110301' WHERE [AccountValue] = 19
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'1105' WHERE [AccountValue] = 28
UPDATE [dbo].[MainAccCompany] SET [AccountID] = N'2104' WHERE [AccountValue] = 39
-- The expense account that the invoices' expense screens list (MainAccPurExp), one line each.
INSERT INTO [dbo].[TreeAccount] ([AccID], [AccName], [AccNameEng], [MainAccountNo], [LevelAccount], [MainOrSub], [MainFinalAccount], [MaxBalance], [AccPeriod], [JoinCostCenter], [TaxNo], [TypeCash])
VALUES (N'5105', N'مصروفات نقل', N'Freight expenses', N'5', 2, 1, 1, 0, 0, 0, N'', 0)
INSERT INTO [dbo].[AccountBalance] ([AccID], [MainAccountNo], [BranchID], [FinancialID], [StartDebit], [StartCredit], [BalanceDebit], [BalanceCredit])
VALUES (N'5105', N'5', 1, 1, 0, 0, 0, 0)
INSERT INTO [dbo].[MainAccPurExp] ([AccPurchasesID]) VALUES (N'5105')
-- The first salesman, who holds stock (HisWarhouse 1) on his custody account 1106, for the salesman stock documents.
INSERT INTO [dbo].[TreeAccount] ([AccID], [AccName], [AccNameEng], [MainAccountNo], [LevelAccount], [MainOrSub], [MainFinalAccount], [MaxBalance], [AccPeriod], [JoinCostCenter], [TaxNo], [TypeCash])
VALUES (N'1106', N'عهدة المندوب', N'Salesman custody', N'1', 2, 1, 2, 0, 0, 0, N'', 0)
INSERT INTO [dbo].[AccountBalance] ([AccID], [MainAccountNo], [BranchID], [FinancialID], [StartDebit], [StartCredit], [BalanceDebit], [BalanceCredit])
VALUES (N'1106', N'1', 1, 1, 0, 0, 0, 0)
INSERT INTO [dbo].[SalesManInfo] ([SalesManCode], [SalName], [SalNameEng], [BranchID], [AccID], [HisWarhouse], [SalType])
VALUES (1, N'مندوب', N'Salesman', 1, N'1106', 1, 0)
GO

-- A second branch (transfers between branches)
-- Branch 8 with its warehouse 9, the administrator's permissions there (sign in to it to receive what branch 1 sends).
INSERT INTO [dbo].[BranchsAndWarehouse] ([BWCode], [BwCodeID], [BWBrWaName], [BWBrWaNameEng], [BWType], [BWStatus], [BWAccID], [CountryID], [CityID])
VALUES (8, 2, N'الفرع الثاني', N'Second branch', 0, 0, N'0', 1, 1),
       (9, 2, N'مستودع الفرع الثاني', N'Second branch warehouse', 1, 0, N'0', 1, 1)
INSERT INTO [dbo].[BaracnhAndWarehouseReleted] ([BranchID], [WarehouseID]) VALUES (8, 9)
INSERT INTO [dbo].[UserDataPermission] ([UserID], [BranchID], [PermssisonString], [SalesmanID], [PermssisonStringAcc], [CostCenterID], [WareHouseID], [CashierID], [BranchFromID], [WarehouseFromID], [UserGroupID])
VALUES (1, 8, REPLICATE(N'1', 2000), 0, N'', 0, 9, 0, 8, 9, 1)
INSERT INTO [dbo].[UserDataPermissionHR] ([UserID], [BranchID], [PermssisonString]) VALUES (1, 8, REPLICATE(N'1', 2000))
-- Each branch's current account (BWAccID), against which the other branch posts what it sends or receives.
INSERT INTO [dbo].[TreeAccount] ([AccID], [AccName], [AccNameEng], [MainAccountNo], [LevelAccount], [MainOrSub], [MainFinalAccount], [MaxBalance], [AccPeriod], [JoinCostCenter], [TaxNo], [TypeCash])
VALUES (N'1107', N'جاري الفرع الرئيسي', N'Main branch current', N'1', 2, 1, 2, 0, 0, 0, N'', 0),
       (N'1108', N'جاري الفرع الثاني', N'Second branch current', N'1', 2, 1, 2, 0, 0, 0, N'', 0)
INSERT INTO [dbo].[AccountBalance] ([AccID], [MainAccountNo], [BranchID], [FinancialID], [StartDebit], [StartCredit], [BalanceDebit], [BalanceCredit])
VALUES (N'1107', N'1', 1, 1, 0, 0, 0, 0), (N'1108', N'1', 1, 1, 0, 0, 0, 0)
UPDATE [dbo].[BranchsAndWarehouse] SET [BWAccID] = N'1107' WHERE [BWCode] = 1 AND [BWType] = 0
UPDATE [dbo].[BranchsAndWarehouse] SET [BWAccID] = N'1108' WHERE [BWCode] = 8 AND [BWType] = 0
GO
