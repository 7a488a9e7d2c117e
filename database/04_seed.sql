-- Seed rows: what the program needs to start and run its jobs, nothing more.

-- The settings row (one row; every option at its default, Gregorian calendar).
SET IDENTITY_INSERT [dbo].[SettingSystem] ON
INSERT INTO [dbo].[SettingSystem] ([ID], [TypeCalendarNo], [TybeLangeugeNo]) VALUES (1, 1, 0)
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
