-- Stored procedures and functions the program calls by name, written from their callers.

CREATE PROCEDURE [dbo].[Insert_AllInvoices]
    @InvoiceCode int = NULL,
    @InvoiceID int = NULL,
    @CashierID int = NULL,
    @BranchID int = NULL,
    @PrCuID int = NULL,
    @UserID int = NULL,
    @FinancialID int = NULL,
    @DueDate nvarchar(20) = NULL,
    @ProvInvNo nvarchar(50) = NULL,
    @ProvInvDate nvarchar(50) = NULL,
    @DateGr nvarchar(50) = NULL,
    @DateHi nvarchar(50) = NULL,
    @TotalInv money = NULL,
    @DiscountInv money = NULL,
    @NetInv money = NULL,
    @Note nvarchar(max) = NULL,
    @Done bit = NULL,
    @UpdatePrice int = NULL,
    @PayType int = NULL,
    @OrderPurchase int = NULL,
    @FrmValue int = NULL,
    @CustomerName nvarchar(100) = NULL,
    @PriceID int = NULL,
    @QutationID int = NULL,
    @ReturnInvoiceID int = NULL,
    @DateEnd nvarchar(50) = NULL,
    @SalesManCode int = NULL,
    @Bookmark int = NULL,
    @PofitInvoice money = NULL,
    @BonusPercent money = NULL,
    @CopyNo int = NULL,
    @TimeIN nvarchar(50) = NULL,
    @CostCenterID int = NULL,
    @AccID nvarchar(50) = NULL,
    @CarID int = NULL,
    @EmployeeID nvarchar(50) = NULL,
    @PostionID int = NULL,
    @PointActive int = NULL,
    @OrderPosNo int = NULL,
    @TablePosNo int = NULL,
    @TypeOrderPos int = NULL,
    @TypeReturn int = NULL,
    @DateDelivery nvarchar(50) = NULL,
    @TimeDelivery nvarchar(50) = NULL,
    @BookingID int = NULL,
    @TaxAmount money = NULL,
    @PerTaxAmount float = NULL,
    @PCTaxNo nvarchar(50) = NULL,
    @CustPoint money = NULL,
    @PreparationID int = NULL,
    @WaybillNo nvarchar(50) = NULL,
    @QrCode varbinary(max) = NULL,
    @SupplyInDate nvarchar(50) = NULL,
    @CheckNo nvarchar(50) = NULL,
    @CheckDate nvarchar(50) = NULL,
    @CurrencyID int = NULL,
    @Transfer float = NULL,
    @CustomerBranchID int = NULL,
    @MobileCustomer nvarchar(50) = NULL,
    @AddressCustomer nvarchar(200) = NULL,
    @IdentNoCustomer nvarchar(50) = NULL,
    @CardNoCustomer nvarchar(50) = NULL,
    @CouponNo nvarchar(50) = NULL,
    @CarrierGoodID int = NULL,
    @TaxExempReasonID int = NULL,
    @ApprovalsID int = NULL,
    @ReferenceNo nvarchar(50) = NULL,
    @ContractNo nvarchar(50) = NULL,
    @InvoiceTypeTax nvarchar(50) = NULL,
    @PaymentPolicyID int = NULL,
    @UUID uniqueidentifier = NULL,
    @ContractDetails nvarchar(max) = NULL,
    @TaxBounsQty bit = NULL,
    @InvoiceOptionReturnID int = NULL,
    @EmailCustomer nvarchar(50) = NULL,
    @CategoryVatID int = NULL,
    @PaidTaxProvider bit = NULL,
    @InvCountType int = NULL,
    @InvHashXml nvarchar(255) = NULL,
    @Invoicexml nvarchar(max) = NULL,
    @InvQrCode nvarchar(max) = NULL,
    @UploadGAZT bit = NULL,
    @NotesGAZT nvarchar(max) = NULL,
    @ClearanceStatus bit = NULL,
    @CountryID int = NULL,
    @CityID int = NULL,
    @PCIDistrict nvarchar(100) = NULL,
    @PCBulidNo nvarchar(50) = NULL,
    @PCExtraNo nvarchar(50) = NULL,
    @Zip nvarchar(50) = NULL,
    @TypeIdnitityNo int = NULL
AS
BEGIN
    INSERT INTO [dbo].[AllInvoices] ([InvoiceCode], [InvoiceID], [CashierID], [BranchID], [PrCuID], [UserID], [FinancialID], [DueDate], [ProvInvNo], [ProvInvDate], [DateGr], [DateHi], [TotalInv], [DiscountInv], [NetInv], [Note], [Done], [UpdatePrice], [PayType], [OrderPurchase], [FrmValue], [CustomerName], [PriceID], [QutationID], [ReturnInvoiceID], [DateEnd], [SalesManCode], [BookMark], [PofitInvoice], [BonusPercent], [CopyNo], [TimeIN], [CostCenterID], [AccID], [CarID], [EmployeeID], [PostionID], [PointActive], [OrderPosNo], [TablePosNo], [TypeOrderPos], [TypeReturn], [DateDelivery], [TimeDelivery], [BookingID], [TaxAmount], [PerTaxAmount], [PCTaxNo], [CustPoint], [PreparationID], [WaybillNo], [QrCode], [SupplyInDate], [CheckNo], [CheckDate], [CurrencyID], [Transfer], [CustomerBranchID], [MobileCustomer], [AddressCustomer], [IdentNoCustomer], [CardNoCustomer], [CouponNo], [CarrierGoodID], [TaxExempReasonID], [ApprovalsID], [ReferenceNo], [ContractNo], [InvoiceTypeTax], [PaymentPolicyID], [UUID], [ContractDetails], [TaxBounsQty], [InvoiceOptionReturnID], [EmailCustomer], [CategoryVatID], [PaidTaxProvider], [InvCountType], [InvHashXml], [Invoicexml], [InvQrCode], [UploadGAZT], [NotesGAZT], [ClearanceStatus], [CountryID], [CityID], [PCIDistrict], [PCBulidNo], [PCExtraNo], [Zip], [TypeIdnitityNo])
    VALUES (ISNULL(@InvoiceCode, 0),
            @InvoiceID,
            @CashierID,
            @BranchID,
            @PrCuID,
            @UserID,
            @FinancialID,
            ISNULL(@DueDate, N''),
            ISNULL(@ProvInvNo, N''),
            ISNULL(@ProvInvDate, N''),
            ISNULL(@DateGr, N''),
            ISNULL(@DateHi, N''),
            ISNULL(@TotalInv, 0),
            ISNULL(@DiscountInv, 0),
            ISNULL(@NetInv, 0),
            ISNULL(@Note, N''),
            ISNULL(@Done, 0),
            ISNULL(@UpdatePrice, 0),
            ISNULL(@PayType, 0),
            ISNULL(@OrderPurchase, 0),
            ISNULL(@FrmValue, 0),
            ISNULL(@CustomerName, N''),
            @PriceID,
            @QutationID,
            @ReturnInvoiceID,
            ISNULL(@DateEnd, N''),
            ISNULL(@SalesManCode, 0),
            ISNULL(@Bookmark, 0),
            ISNULL(@PofitInvoice, 0),
            ISNULL(@BonusPercent, 0),
            ISNULL(@CopyNo, 0),
            ISNULL(@TimeIN, N''),
            ISNULL(@CostCenterID, 0),
            @AccID,
            @CarID,
            @EmployeeID,
            @PostionID,
            ISNULL(@PointActive, 0),
            ISNULL(@OrderPosNo, 0),
            ISNULL(@TablePosNo, 0),
            ISNULL(@TypeOrderPos, 0),
            ISNULL(@TypeReturn, 0),
            ISNULL(@DateDelivery, N''),
            ISNULL(@TimeDelivery, N''),
            @BookingID,
            ISNULL(@TaxAmount, 0),
            ISNULL(@PerTaxAmount, 0),
            ISNULL(@PCTaxNo, N''),
            ISNULL(@CustPoint, 0),
            @PreparationID,
            ISNULL(@WaybillNo, N''),
            @QrCode,
            ISNULL(@SupplyInDate, N''),
            ISNULL(@CheckNo, N''),
            ISNULL(@CheckDate, N''),
            @CurrencyID,
            ISNULL(@Transfer, 0),
            @CustomerBranchID,
            ISNULL(@MobileCustomer, N''),
            ISNULL(@AddressCustomer, N''),
            ISNULL(@IdentNoCustomer, N''),
            ISNULL(@CardNoCustomer, N''),
            ISNULL(@CouponNo, N''),
            @CarrierGoodID,
            @TaxExempReasonID,
            @ApprovalsID,
            ISNULL(@ReferenceNo, N''),
            ISNULL(@ContractNo, N''),
            ISNULL(@InvoiceTypeTax, N''),
            @PaymentPolicyID,
            @UUID,
            ISNULL(@ContractDetails, N''),
            ISNULL(@TaxBounsQty, 0),
            @InvoiceOptionReturnID,
            ISNULL(@EmailCustomer, N''),
            @CategoryVatID,
            ISNULL(@PaidTaxProvider, 0),
            ISNULL(@InvCountType, 0),
            ISNULL(@InvHashXml, N''),
            ISNULL(@Invoicexml, N''),
            ISNULL(@InvQrCode, N''),
            ISNULL(@UploadGAZT, 0),
            ISNULL(@NotesGAZT, N''),
            ISNULL(@ClearanceStatus, 0),
            @CountryID,
            @CityID,
            ISNULL(@PCIDistrict, N''),
            ISNULL(@PCBulidNo, N''),
            ISNULL(@PCExtraNo, N''),
            ISNULL(@Zip, N''),
            ISNULL(@TypeIdnitityNo, 0))
END
GO

-- The change one document line makes to the stock on hand, by its document type (FrmValue), as the stock
-- recount (FrmTransferBalance.GetSum, Inventory_Account) counts it: (Quantity + QuantityBouns) x QuantityFull in or out;
-- a stock count (7) moves it by QuantityBouns - Quantity.
CREATE FUNCTION [dbo].[StockMove] (@FrmValue int, @Quantity float, @QuantityBouns float, @QuantityFull float, @ProductItem nvarchar(50), @OfferItem nvarchar(50))
RETURNS float
AS
BEGIN
    DECLARE @all float, @p nvarchar(50), @o nvarchar(50)
    SET @all = (ISNULL(@Quantity, 0) + ISNULL(@QuantityBouns, 0)) * ISNULL(@QuantityFull, 0)
    SET @p = ISNULL(@ProductItem, N'0')
    SET @o = ISNULL(@OfferItem, N'0')
    RETURN CASE
        WHEN @FrmValue = 7 THEN ISNULL(@QuantityBouns, 0) - ISNULL(@Quantity, 0)
        WHEN @FrmValue IN (1, 3, 6, 10, 12, 24) THEN @all
        WHEN @FrmValue IN (2, 4, 5, 9, 13) THEN -@all
        WHEN @FrmValue = 25 THEN CASE WHEN @p = N'0' THEN @all ELSE -@all END
        WHEN @FrmValue IN (26, 28) THEN CASE WHEN @p <> N'0' THEN @all ELSE -@all END
        WHEN @FrmValue = 23 THEN CASE WHEN @p <> N'0' THEN -@all ELSE 0 END
        WHEN @FrmValue = 30 THEN CASE WHEN @o <> N'0' THEN @all ELSE 0 END
        WHEN @FrmValue = 31 THEN CASE WHEN @o <> N'0' THEN -@all ELSE 0 END
        ELSE 0 END
END
GO

CREATE PROCEDURE [dbo].[Insert_AllInvoicesDetails]
    @InvoiceCode int = NULL,
    @ItemID nvarchar(50) = NULL,
    @UnitID int = NULL,
    @WarehouseID int = NULL,
    @Quantity float = NULL,
    @QuantityBouns float = NULL,
    @QuantityFull float = NULL,
    @Price money = NULL,
    @TotalDetails money = NULL,
    @DiscountDetails money = NULL,
    @NetDetails money = NULL,
    @CostPrice money = NULL,
    @OtherPrice money = NULL,
    @OfferItem nvarchar(50) = NULL,
    @ProductItem nvarchar(50) = NULL,
    @SerialNo nvarchar(max) = NULL,
    @NotesItem nvarchar(max) = NULL,
    @TaxDetails money = NULL,
    @TaxPerItem float = NULL,
    @UnitSpID int = NULL,
    @QuantitySpFull float = NULL,
    @ComisEmp float = NULL,
    @BatchNo nvarchar(50) = NULL,
    @SpecialNo int = NULL,
    @SpeciaQty float = NULL,
    @SpeciaPrice money = NULL,
    @SpeciaState nvarchar(50) = NULL,
    @ItemReInvoiceID int = NULL,
    @BranchReInvoiceID int = NULL,
    @TaxCode nvarchar(20) = NULL,
    @SupplyItemDate nvarchar(50) = NULL,
    @InvoiceItemID int = NULL,
    @BranchID nvarchar(255) = NULL,
    @FinancialID nvarchar(255) = NULL,
    @TablePosNo nvarchar(255) = NULL
AS
BEGIN
    INSERT INTO [dbo].[AllInvoicesDetails] ([InvoiceCode], [ItemID], [UnitID], [WarehouseID], [Quantity], [QuantityBouns], [QuantityFull], [Price], [TotalDetails], [DiscountDetails], [NetDetails], [CostPrice], [OtherPrice], [OfferItem], [ProductItem], [SerialNo], [NotesItem], [TaxDetails], [TaxPerItem], [UnitSpID], [QuantitySpFull], [ComisEmp], [BatchNo], [SpecialNo], [SpeciaQty], [SpeciaPrice], [SpeciaState], [ItemReInvoiceID], [BranchReInvoiceID], [TaxCode], [SupplyItemDate], [InvoiceItemID], [BranchID], [FinancialID], [TablePosNo])
    VALUES (ISNULL(@InvoiceCode, 0),
            @ItemID,
            @UnitID,
            @WarehouseID,
            ISNULL(@Quantity, 0),
            ISNULL(@QuantityBouns, 0),
            ISNULL(@QuantityFull, 0),
            ISNULL(@Price, 0),
            ISNULL(@TotalDetails, 0),
            ISNULL(@DiscountDetails, 0),
            ISNULL(@NetDetails, 0),
            ISNULL(@CostPrice, 0),
            ISNULL(@OtherPrice, 0),
            ISNULL(@OfferItem, N''),
            ISNULL(@ProductItem, N''),
            ISNULL(@SerialNo, N''),
            ISNULL(@NotesItem, N''),
            ISNULL(@TaxDetails, 0),
            ISNULL(@TaxPerItem, 0),
            @UnitSpID,
            ISNULL(@QuantitySpFull, 0),
            ISNULL(@ComisEmp, 0),
            ISNULL(@BatchNo, N''),
            ISNULL(@SpecialNo, 0),
            ISNULL(@SpeciaQty, 0),
            ISNULL(@SpeciaPrice, 0),
            ISNULL(@SpeciaState, N''),
            @ItemReInvoiceID,
            @BranchReInvoiceID,
            ISNULL(@TaxCode, N''),
            ISNULL(@SupplyItemDate, N''),
            @InvoiceItemID,
            @BranchID,
            @FinancialID,
            ISNULL(@TablePosNo, 0))
    -- The line moves the stock on hand of its warehouse (as the stock recount of FrmTransferBalance counts it).
    DECLARE @move float, @br int
    SELECT @move = [dbo].[StockMove](a.FrmValue, @Quantity, @QuantityBouns, @QuantityFull, ISNULL(@ProductItem, N''), ISNULL(@OfferItem, N'')), @br = a.BranchID
    FROM [dbo].[AllInvoices] a WHERE a.InvoiceCode = @InvoiceCode
    IF ISNULL(@move, 0) <> 0 AND ISNULL(@WarehouseID, 0) <> 0 AND NOT EXISTS (SELECT 1 FROM [dbo].[Items] WHERE ItemID = @ItemID AND TypeItems IN (1, 6))
    BEGIN
        IF NOT EXISTS (SELECT 1 FROM [dbo].[Quantity] WHERE ItemID = @ItemID AND WareHouseID = @WarehouseID AND BranchID = @br AND ISNULL(BatchNo, N'') = ISNULL(@BatchNo, N''))
            INSERT INTO [dbo].[Quantity] ([WareHouseID], [ItemID], [BranchID], [QuantityAv], [QuantityIn], [BatchNo]) VALUES (@WarehouseID, @ItemID, @br, 0, 0, ISNULL(@BatchNo, N''))
        UPDATE [dbo].[Quantity] SET QuantityAv = ISNULL(QuantityAv, 0) + @move
        WHERE ItemID = @ItemID AND WareHouseID = @WarehouseID AND BranchID = @br AND ISNULL(BatchNo, N'') = ISNULL(@BatchNo, N'')
        UPDATE [dbo].[Items] SET QuantityAv = (SELECT ISNULL(SUM(q.QuantityAv), 0) FROM [dbo].[Quantity] q WHERE q.ItemID = @ItemID) WHERE ItemID = @ItemID
    END
END
GO

CREATE PROCEDURE [dbo].[Insert_AllInvoicesPayment]
    @BranchID int = NULL,
    @FinancialID int = NULL,
    @InvoiceCode int = NULL,
    @InvoiceID int = NULL,
    @NameSales nvarchar(100) = NULL,
    @MobileSales nvarchar(50) = NULL,
    @MobileCustomer nvarchar(50) = NULL,
    @AccCashID nvarchar(50) = NULL,
    @AccCheckID nvarchar(50) = NULL,
    @PaymentInv money = NULL,
    @RemainInv money = NULL,
    @AmountCash money = NULL,
    @AmountVBank money = NULL,
    @FrmValue int = NULL,
    @CheckNo nvarchar(50) = NULL,
    @CheckDate nvarchar(50) = NULL,
    @AddressSales nvarchar(200) = NULL,
    @AddressCustomer nvarchar(200) = NULL,
    @CardNoCustomer nvarchar(50) = NULL,
    @PaymentAmount money = NULL,
    @RemainAmount money = NULL,
    @ChangeAmount money = NULL,
    @AccChangeID nvarchar(50) = NULL,
    @PointAmount money = NULL,
    @ComissCard float = NULL,
    @AmountCashNote nvarchar(255) = NULL,
    @AmountVBankNote nvarchar(255) = NULL,
    @ChangeAmountNote nvarchar(255) = NULL,
    @AmountPointNote nvarchar(255) = NULL,
    @RetunChangeID int = NULL,
    @RoundAmount float = NULL,
    @BankCardTypeID int = NULL,
    @BookingAmount money = NULL,
    @BookNoID int = NULL,
    @NetInvFc float = NULL,
    @Transfer float = NULL,
    @CurrencyID int = NULL,
    @ComissPerTax float = NULL,
    @ComissTax money = NULL
AS
BEGIN
    INSERT INTO [dbo].[AllInvoicesDetailsPayment] ([BranchID], [FinancialID], [InvoiceCode], [InvoiceID], [NameSales], [MobileSales], [MobileCustomer], [AccCashID], [AccCheckID], [PaymentInv], [RemainInv], [AmountCash], [AmountVBank], [FrmValue], [CheckNo], [CheckDate], [AddressSales], [AddressCustomer], [CardNoCustomer], [PaymentAmount], [RemainAmount], [ChangeAmount], [AccChangeID], [PointAmount], [ComissCard], [AmountCashNote], [AmountVBankNote], [ChangeAmountNote], [AmountPointNote], [RetunChangeID], [RoundAmount], [BankCardTypeID], [BookingAmount], [BookNoID], [NetInvFc], [Transfer], [CurrencyID], [ComissPerTax], [ComissTax])
    VALUES (@BranchID,
            @FinancialID,
            ISNULL(@InvoiceCode, 0),
            @InvoiceID,
            ISNULL(@NameSales, N''),
            ISNULL(@MobileSales, N''),
            ISNULL(@MobileCustomer, N''),
            @AccCashID,
            @AccCheckID,
            ISNULL(@PaymentInv, 0),
            ISNULL(@RemainInv, 0),
            ISNULL(@AmountCash, 0),
            ISNULL(@AmountVBank, 0),
            ISNULL(@FrmValue, 0),
            ISNULL(@CheckNo, N''),
            ISNULL(@CheckDate, N''),
            ISNULL(@AddressSales, N''),
            ISNULL(@AddressCustomer, N''),
            ISNULL(@CardNoCustomer, N''),
            ISNULL(@PaymentAmount, 0),
            ISNULL(@RemainAmount, 0),
            ISNULL(@ChangeAmount, 0),
            @AccChangeID,
            ISNULL(@PointAmount, 0),
            ISNULL(@ComissCard, 0),
            ISNULL(@AmountCashNote, N''),
            ISNULL(@AmountVBankNote, N''),
            ISNULL(@ChangeAmountNote, N''),
            ISNULL(@AmountPointNote, N''),
            @RetunChangeID,
            ISNULL(@RoundAmount, 0),
            @BankCardTypeID,
            ISNULL(@BookingAmount, 0),
            @BookNoID,
            ISNULL(@NetInvFc, 0),
            ISNULL(@Transfer, 0),
            @CurrencyID,
            ISNULL(@ComissPerTax, 0),
            ISNULL(@ComissTax, 0))
END
GO

CREATE PROCEDURE [dbo].[Insert_Customers]
    @ProviderCustomerID int = NULL,
    @ProviderCustomerCode int = NULL,
    @BranchID int = NULL,
    @PCName nvarchar(100) = NULL,
    @PCPerson nvarchar(100) = NULL,
    @Phone nvarchar(50) = NULL,
    @Fax nvarchar(50) = NULL,
    @Mobile nvarchar(50) = NULL,
    @PCAddress nvarchar(200) = NULL,
    @CityID int = NULL,
    @PBox nvarchar(50) = NULL,
    @Zip nvarchar(50) = NULL,
    @EMail nvarchar(50) = NULL,
    @AccID nvarchar(50) = NULL,
    @DiscountPriceType int = NULL,
    @DiscountPriceValue float = NULL,
    @FrmValueCust int = NULL,
    @CountryID int = NULL,
    @SalemanID int = NULL,
    @GroupNo int = NULL,
    @Notes1 nvarchar(max) = NULL,
    @Notes2 nvarchar(max) = NULL,
    @BarcodeNo int = NULL,
    @TaxNo nvarchar(50) = NULL,
    @PCType int = NULL,
    @Taxable bit = NULL,
    @PCNameEng nvarchar(100) = NULL,
    @IdnitityNo nvarchar(50) = NULL,
    @TypeIdnitityNo int = NULL,
    @PcStatus bit = NULL,
    @PeriodID int = NULL,
    @PCBulidNo nvarchar(50) = NULL,
    @PCExtraNo nvarchar(50) = NULL,
    @PCGroupVATNo nvarchar(50) = NULL,
    @PCIDistrict nvarchar(100) = NULL,
    @SpecialOffersID int = NULL
AS
BEGIN
    INSERT INTO [dbo].[ProviderCustomers] ([ProviderCustomerID], [ProviderCustomerCode], [BranchID], [PCName], [PCPerson], [Phone], [Fax], [Mobile], [PCAddress], [CityID], [PBox], [Zip], [EMail], [AccID], [DiscountPriceType], [DiscountPriceValue], [FrmValueCust], [CountryID], [SalemanID], [GroupNo], [Notes1], [Notes2], [BarcodeNo], [TaxNo], [PCType], [Taxable], [PCNameEng], [IdnitityNo], [TypeIdnitityNo], [PcStatus], [PeriodID], [PCBulidNo], [PCExtraNo], [PCGroupVATNo], [PCIDistrict], [SpecialOffersID])
    VALUES (@ProviderCustomerID,
            ISNULL(@ProviderCustomerCode, 0),
            @BranchID,
            ISNULL(@PCName, N''),
            ISNULL(@PCPerson, N''),
            ISNULL(@Phone, N''),
            ISNULL(@Fax, N''),
            ISNULL(@Mobile, N''),
            ISNULL(@PCAddress, N''),
            @CityID,
            ISNULL(@PBox, N''),
            ISNULL(@Zip, N''),
            ISNULL(@EMail, N''),
            @AccID,
            ISNULL(@DiscountPriceType, 0),
            ISNULL(@DiscountPriceValue, 0),
            ISNULL(@FrmValueCust, 0),
            @CountryID,
            @SalemanID,
            ISNULL(@GroupNo, 0),
            ISNULL(@Notes1, N''),
            ISNULL(@Notes2, N''),
            ISNULL(@BarcodeNo, 0),
            ISNULL(@TaxNo, N''),
            ISNULL(@PCType, 0),
            ISNULL(@Taxable, 0),
            ISNULL(@PCNameEng, N''),
            ISNULL(@IdnitityNo, N''),
            ISNULL(@TypeIdnitityNo, 0),
            ISNULL(@PcStatus, 0),
            @PeriodID,
            ISNULL(@PCBulidNo, N''),
            ISNULL(@PCExtraNo, N''),
            ISNULL(@PCGroupVATNo, N''),
            ISNULL(@PCIDistrict, N''),
            @SpecialOffersID)
END
GO

CREATE PROCEDURE [dbo].[Insert_Items]
    @ItemID nvarchar(50) = NULL,
    @MDCodeGroup int = NULL,
    @MDCodeUnit int = NULL,
    @ItemName nvarchar(100) = NULL,
    @FactoryNo nvarchar(50) = NULL,
    @OtherData nvarchar(max) = NULL,
    @Barcode nvarchar(max) = NULL,
    @Images varbinary(max) = NULL,
    @BarcodeValue int = NULL,
    @Location nvarchar(max) = NULL,
    @RequestQuantity float = NULL,
    @RequestPoint float = NULL,
    @ProfitSales int = NULL,
    @ShowItemNoBar bit = NULL,
    @ShowItemNameBar bit = NULL,
    @NotIm int = NULL,
    @MDCodeGroup1 int = NULL,
    @MDCodeGroup2 int = NULL,
    @MDCodeGroup3 int = NULL,
    @MDCodeGroup4 int = NULL,
    @TypeItems int = NULL,
    @StatsItems int = NULL,
    @AmountVan money = NULL,
    @StatsTax int = NULL,
    @ItemNameEng nvarchar(100) = NULL,
    @MDCodeGroup5 int = NULL,
    @IteWeight nvarchar(50) = NULL,
    @ProviderID int = NULL,
    @StatusSerialNo bit = NULL,
    @FavoritesItems bit = NULL,
    @TaxCode nvarchar(50) = NULL,
    @ReasonCode nvarchar(50) = NULL
AS
BEGIN
    INSERT INTO [dbo].[Items] ([ItemID], [MDCodeGroup], [MDCodeUnit], [ItemName], [FactoryNo], [OtherData], [Barcode], [Images], [BarcodeValue], [Location], [RequestQuantity], [RequestPoint], [ProfitSales], [ShowItemNoBar], [ShowItemNameBar], [NotIm], [MDCodeGroup1], [MDCodeGroup2], [MDCodeGroup3], [MDCodeGroup4], [TypeItems], [StatsItems], [AmountVan], [StatsTax], [ItemNameEng], [MDCodeGroup5], [IteWeight], [ProviderID], [StatusSerialNo], [FavoritesItems], [TaxCode], [ReasonCode])
    VALUES (@ItemID,
            ISNULL(@MDCodeGroup, 0),
            ISNULL(@MDCodeUnit, 0),
            ISNULL(@ItemName, N''),
            ISNULL(@FactoryNo, N''),
            ISNULL(@OtherData, N''),
            ISNULL(@Barcode, N''),
            @Images,
            ISNULL(@BarcodeValue, 0),
            ISNULL(@Location, N''),
            ISNULL(@RequestQuantity, 0),
            ISNULL(@RequestPoint, 0),
            ISNULL(@ProfitSales, 0),
            ISNULL(@ShowItemNoBar, 0),
            ISNULL(@ShowItemNameBar, 0),
            ISNULL(@NotIm, 0),
            ISNULL(@MDCodeGroup1, 0),
            ISNULL(@MDCodeGroup2, 0),
            ISNULL(@MDCodeGroup3, 0),
            ISNULL(@MDCodeGroup4, 0),
            ISNULL(@TypeItems, 0),
            ISNULL(@StatsItems, 0),
            ISNULL(@AmountVan, 0),
            ISNULL(@StatsTax, 0),
            ISNULL(@ItemNameEng, N''),
            ISNULL(@MDCodeGroup5, 0),
            ISNULL(@IteWeight, N''),
            @ProviderID,
            ISNULL(@StatusSerialNo, 0),
            ISNULL(@FavoritesItems, 0),
            ISNULL(@TaxCode, N''),
            ISNULL(@ReasonCode, N''))
END
GO

CREATE PROCEDURE [dbo].[Insert_UsersData]
    @UserID int = NULL,
    @UserName nvarchar(100) = NULL,
    @UserPassword nvarchar(50) = NULL,
    @DiscountCash int = NULL,
    @DiscountCredit int = NULL,
    @NoActive bit = NULL,
    @Notes nvarchar(max) = NULL,
    @TypeUser int = NULL,
    @MinuteWait int = NULL,
    @UserDocPassword nvarchar(50) = NULL,
    @UserMobileNo nvarchar(50) = NULL
AS
BEGIN
    INSERT INTO [dbo].[UsersData] ([UserID], [UserName], [UserPassword], [DiscountCash], [DiscountCredit], [NoActive], [Notes], [TypeUser], [MinuteWait], [UserDocPassword], [UserMobileNo])
    VALUES (@UserID,
            ISNULL(@UserName, N''),
            ISNULL(@UserPassword, N''),
            ISNULL(@DiscountCash, 0),
            ISNULL(@DiscountCredit, 0),
            ISNULL(@NoActive, 0),
            ISNULL(@Notes, N''),
            ISNULL(@TypeUser, 0),
            ISNULL(@MinuteWait, 0),
            ISNULL(@UserDocPassword, N''),
            ISNULL(@UserMobileNo, N''))
END
GO

CREATE PROCEDURE [dbo].[Insert_CompanyInformation]
    @CompanyCode int = NULL,
    @CINameArb nvarchar(100) = NULL,
    @CountryID int = NULL,
    @CityID int = NULL,
    @CIAddressArb nvarchar(100) = NULL,
    @Phone nvarchar(50) = NULL,
    @Fax nvarchar(50) = NULL,
    @Emails nvarchar(50) = NULL,
    @PBox nvarchar(50) = NULL,
    @CIImage varbinary(max) = NULL,
    @CINameEng nvarchar(100) = NULL,
    @CIAddressEng nvarchar(100) = NULL,
    @NotIm int = NULL,
    @CIVATNo nvarchar(50) = NULL,
    @CIBulidNo nvarchar(50) = NULL,
    @TypeDefiID int = NULL,
    @TypeDefiNo nvarchar(50) = NULL,
    @CIExtraNo nvarchar(50) = NULL,
    @CIGroupVATNo nvarchar(50) = NULL,
    @CIDistrict nvarchar(100) = NULL
AS
BEGIN
    INSERT INTO [dbo].[CompanyInformation] ([CompanyCode], [CINameArb], [CountryID], [CityID], [CIAddressArb], [Phone], [Fax], [Emails], [PBox], [CIImage], [CINameEng], [CIAddressEng], [NotIm], [CIVATNo], [CIBulidNo], [TypeDefiID], [TypeDefiNo], [CIExtraNo], [CIGroupVATNo], [CIDistrict])
    VALUES (ISNULL(@CompanyCode, 0),
            ISNULL(@CINameArb, N''),
            @CountryID,
            @CityID,
            ISNULL(@CIAddressArb, N''),
            ISNULL(@Phone, N''),
            ISNULL(@Fax, N''),
            ISNULL(@Emails, N''),
            ISNULL(@PBox, N''),
            @CIImage,
            ISNULL(@CINameEng, N''),
            ISNULL(@CIAddressEng, N''),
            ISNULL(@NotIm, 0),
            ISNULL(@CIVATNo, N''),
            ISNULL(@CIBulidNo, N''),
            @TypeDefiID,
            ISNULL(@TypeDefiNo, N''),
            ISNULL(@CIExtraNo, N''),
            ISNULL(@CIGroupVATNo, N''),
            ISNULL(@CIDistrict, N''))
END
GO

CREATE PROCEDURE [dbo].[Insert_MoveGaid]
    @MoveID int = NULL,
    @MoveCode int = NULL,
    @BranchID int = NULL,
    @TimeGa nvarchar(50) = NULL,
    @DateGr nvarchar(50) = NULL,
    @MoveGaidType int = NULL,
    @Done bit = NULL,
    @DebitGaid money = NULL,
    @CreditGaid money = NULL,
    @FinancialID int = NULL,
    @DateHi nvarchar(50) = NULL,
    @UserID int = NULL
AS
BEGIN
    INSERT INTO [dbo].[MoveGaid] ([MoveID], [MoveCode], [BranchID], [TimeGa], [DateGr], [MoveGaidType], [Done], [DebitGaid], [CreditGaid], [FinancialID], [DateHi], [UserID])
    VALUES (@MoveID,
            ISNULL(@MoveCode, 0),
            @BranchID,
            ISNULL(@TimeGa, N''),
            ISNULL(@DateGr, N''),
            ISNULL(@MoveGaidType, 0),
            ISNULL(@Done, 0),
            ISNULL(@DebitGaid, 0),
            ISNULL(@CreditGaid, 0),
            @FinancialID,
            ISNULL(@DateHi, N''),
            ISNULL(@UserID, 0))
END
GO

CREATE PROCEDURE [dbo].[Insert_MoveGaidDetail]
    @MovementID int = NULL,
    @AccID nvarchar(50) = NULL,
    @DocNo nvarchar(50) = NULL,
    @DateGr nvarchar(50) = NULL,
    @Details nvarchar(max) = NULL,
    @DebitLocal money = NULL,
    @CreditLocal money = NULL,
    @GaneralType int = NULL,
    @DateHi nvarchar(50) = NULL,
    @CostCenterID int = NULL
AS
BEGIN
    INSERT INTO [dbo].[MoveGaidDetails] ([MovementID], [AccID], [DocNo], [DateGr], [Details], [DebitLocal], [CreditLocal], [GaneralType], [DateHi], [CostCenterID])
    VALUES (@MovementID,
            @AccID,
            ISNULL(@DocNo, 0),
            ISNULL(@DateGr, N''),
            ISNULL(@Details, N''),
            ISNULL(@DebitLocal, 0),
            ISNULL(@CreditLocal, 0),
            ISNULL(@GaneralType, 0),
            ISNULL(@DateHi, N''),
            @CostCenterID)
END
GO

CREATE PROCEDURE [dbo].[Insert_UsersDataPermissionHR]
    @UserID int = NULL,
    @BranchID int = NULL,
    @PermssisonString nvarchar(max) = NULL
AS
BEGIN
    INSERT INTO [dbo].[UserDataPermissionHR] ([UserID], [BranchID], [PermssisonString])
    VALUES (@UserID,
            @BranchID,
            ISNULL(@PermssisonString, N''))
END
GO

CREATE PROCEDURE [dbo].[Update_Customers]
    @ProviderCustomerID int = NULL,
    @ProviderCustomerCode int = NULL,
    @BranchID int = NULL,
    @PCName nvarchar(100) = NULL,
    @PCPerson nvarchar(100) = NULL,
    @Phone nvarchar(50) = NULL,
    @Fax nvarchar(50) = NULL,
    @Mobile nvarchar(50) = NULL,
    @PCAddress nvarchar(200) = NULL,
    @CityID int = NULL,
    @PBox nvarchar(50) = NULL,
    @Zip nvarchar(50) = NULL,
    @EMail nvarchar(50) = NULL,
    @AccID nvarchar(50) = NULL,
    @DiscountPriceType int = NULL,
    @DiscountPriceValue float = NULL,
    @FrmValueCust int = NULL,
    @CountryID int = NULL,
    @SalemanID int = NULL,
    @GroupNo int = NULL,
    @Notes1 nvarchar(max) = NULL,
    @Notes2 nvarchar(max) = NULL,
    @BarcodeNo int = NULL,
    @TaxNo nvarchar(50) = NULL,
    @PCType int = NULL,
    @Taxable bit = NULL,
    @PCNameEng nvarchar(100) = NULL,
    @IdnitityNo nvarchar(50) = NULL,
    @TypeIdnitityNo int = NULL,
    @PcStatus bit = NULL,
    @PeriodID int = NULL,
    @PCBulidNo nvarchar(50) = NULL,
    @PCExtraNo nvarchar(50) = NULL,
    @PCGroupVATNo nvarchar(50) = NULL,
    @PCIDistrict nvarchar(100) = NULL,
    @SpecialOffersID int = NULL
AS
BEGIN
    UPDATE [dbo].[ProviderCustomers] SET [ProviderCustomerCode] = @ProviderCustomerCode,
        [PCName] = @PCName,
        [PCPerson] = @PCPerson,
        [Phone] = @Phone,
        [Fax] = @Fax,
        [Mobile] = @Mobile,
        [PCAddress] = @PCAddress,
        [CityID] = @CityID,
        [PBox] = @PBox,
        [Zip] = @Zip,
        [EMail] = @EMail,
        [AccID] = @AccID,
        [DiscountPriceType] = @DiscountPriceType,
        [DiscountPriceValue] = @DiscountPriceValue,
        [FrmValueCust] = @FrmValueCust,
        [CountryID] = @CountryID,
        [SalemanID] = @SalemanID,
        [GroupNo] = @GroupNo,
        [Notes1] = @Notes1,
        [Notes2] = @Notes2,
        [BarcodeNo] = @BarcodeNo,
        [TaxNo] = @TaxNo,
        [PCType] = @PCType,
        [Taxable] = @Taxable,
        [PCNameEng] = @PCNameEng,
        [IdnitityNo] = @IdnitityNo,
        [TypeIdnitityNo] = @TypeIdnitityNo,
        [PcStatus] = @PcStatus,
        [PeriodID] = @PeriodID,
        [PCBulidNo] = @PCBulidNo,
        [PCExtraNo] = @PCExtraNo,
        [PCGroupVATNo] = @PCGroupVATNo,
        [PCIDistrict] = @PCIDistrict,
        [SpecialOffersID] = @SpecialOffersID
    WHERE [ProviderCustomerID] = @ProviderCustomerID
END
GO

CREATE PROCEDURE [dbo].[Update_Items]
    @ItemID nvarchar(50) = NULL,
    @MDCodeGroup int = NULL,
    @MDCodeUnit int = NULL,
    @ItemName nvarchar(100) = NULL,
    @FactoryNo nvarchar(50) = NULL,
    @OtherData nvarchar(max) = NULL,
    @Barcode nvarchar(max) = NULL,
    @Images varbinary(max) = NULL,
    @BarcodeValue int = NULL,
    @Location nvarchar(max) = NULL,
    @RequestQuantity float = NULL,
    @RequestPoint float = NULL,
    @ProfitSales int = NULL,
    @ShowItemNoBar bit = NULL,
    @ShowItemNameBar bit = NULL,
    @NotIm int = NULL,
    @MDCodeGroup1 int = NULL,
    @MDCodeGroup2 int = NULL,
    @MDCodeGroup3 int = NULL,
    @MDCodeGroup4 int = NULL,
    @TypeItems int = NULL,
    @StatsItems int = NULL,
    @AmountVan money = NULL,
    @StatsTax int = NULL,
    @ItemNameEng nvarchar(100) = NULL,
    @MDCodeGroup5 int = NULL,
    @IteWeight nvarchar(50) = NULL,
    @ProviderID int = NULL,
    @StatusSerialNo bit = NULL,
    @FavoritesItems bit = NULL,
    @TaxCode nvarchar(50) = NULL,
    @ReasonCode nvarchar(50) = NULL
AS
BEGIN
    UPDATE [dbo].[Items] SET [MDCodeGroup] = @MDCodeGroup,
        [MDCodeUnit] = @MDCodeUnit,
        [ItemName] = @ItemName,
        [FactoryNo] = @FactoryNo,
        [OtherData] = @OtherData,
        [Barcode] = @Barcode,
        [Images] = @Images,
        [BarcodeValue] = @BarcodeValue,
        [Location] = @Location,
        [RequestQuantity] = @RequestQuantity,
        [RequestPoint] = @RequestPoint,
        [ProfitSales] = @ProfitSales,
        [ShowItemNoBar] = @ShowItemNoBar,
        [ShowItemNameBar] = @ShowItemNameBar,
        [NotIm] = @NotIm,
        [MDCodeGroup1] = @MDCodeGroup1,
        [MDCodeGroup2] = @MDCodeGroup2,
        [MDCodeGroup3] = @MDCodeGroup3,
        [MDCodeGroup4] = @MDCodeGroup4,
        [TypeItems] = @TypeItems,
        [StatsItems] = @StatsItems,
        [AmountVan] = @AmountVan,
        [StatsTax] = @StatsTax,
        [ItemNameEng] = @ItemNameEng,
        [MDCodeGroup5] = @MDCodeGroup5,
        [IteWeight] = @IteWeight,
        [ProviderID] = @ProviderID,
        [StatusSerialNo] = @StatusSerialNo,
        [FavoritesItems] = @FavoritesItems,
        [TaxCode] = @TaxCode,
        [ReasonCode] = @ReasonCode
    WHERE [ItemID] = @ItemID
END
GO

CREATE PROCEDURE [dbo].[Update_UsersData]
    @UserID int = NULL,
    @UserName nvarchar(100) = NULL,
    @UserPassword nvarchar(50) = NULL,
    @DiscountCash int = NULL,
    @DiscountCredit int = NULL,
    @NoActive bit = NULL,
    @Notes nvarchar(max) = NULL,
    @TypeUser int = NULL,
    @MinuteWait int = NULL,
    @UserDocPassword nvarchar(50) = NULL,
    @UserMobileNo nvarchar(50) = NULL
AS
BEGIN
    UPDATE [dbo].[UsersData] SET [UserName] = @UserName,
        [UserPassword] = @UserPassword,
        [DiscountCash] = @DiscountCash,
        [DiscountCredit] = @DiscountCredit,
        [NoActive] = @NoActive,
        [Notes] = @Notes,
        [TypeUser] = @TypeUser,
        [MinuteWait] = @MinuteWait,
        [UserDocPassword] = @UserDocPassword,
        [UserMobileNo] = @UserMobileNo
    WHERE [UserID] = @UserID
END
GO

-- Deletes a whole invoice (header, lines and payment row) by its InvoiceCode.
CREATE PROCEDURE [dbo].[Delete_AllInvioces]
    @InvoiceCode int
AS
BEGIN
    -- The lines' stock moves are taken back first.
    UPDATE [dbo].[Quantity] SET QuantityAv = ISNULL(QuantityAv, 0) - ISNULL((
        SELECT SUM([dbo].[StockMove](a.FrmValue, d.Quantity, d.QuantityBouns, d.QuantityFull, d.ProductItem, d.OfferItem))
        FROM [dbo].[AllInvoicesDetails] d INNER JOIN [dbo].[AllInvoices] a ON a.InvoiceCode = d.InvoiceCode
        WHERE d.InvoiceCode = @InvoiceCode AND d.ItemID = Quantity.ItemID AND d.WarehouseID = Quantity.WareHouseID AND d.WarehouseID <> 0
          AND ISNULL(d.BatchNo, N'') = ISNULL(Quantity.BatchNo, N'') AND a.BranchID = Quantity.BranchID
          AND d.ItemID NOT IN (SELECT i.ItemID FROM [dbo].[Items] i WHERE i.TypeItems IN (1, 6))), 0)
    WHERE ItemID IN (SELECT ItemID FROM [dbo].[AllInvoicesDetails] WHERE InvoiceCode = @InvoiceCode)
    UPDATE [dbo].[Items] SET QuantityAv = (SELECT ISNULL(SUM(q.QuantityAv), 0) FROM [dbo].[Quantity] q WHERE q.ItemID = Items.ItemID)
    WHERE ItemID IN (SELECT ItemID FROM [dbo].[AllInvoicesDetails] WHERE InvoiceCode = @InvoiceCode)
    DELETE FROM [dbo].[AllInvoicesDetails] WHERE [InvoiceCode] = @InvoiceCode
    DELETE FROM [dbo].[AllInvoicesDetailsPayment] WHERE [InvoiceCode] = @InvoiceCode
    DELETE FROM [dbo].[AllInvoices] WHERE [InvoiceCode] = @InvoiceCode
END
GO

-- Deletes a journal entry: its lines and its header.
CREATE PROCEDURE [dbo].[Delete_MoveGaid]
    @MoveID int
AS
BEGIN
    DELETE FROM [dbo].[MoveGaidDetails] WHERE [MovementID] = @MoveID
    DELETE FROM [dbo].[MoveGaid] WHERE [MoveID] = @MoveID
END
GO

-- Deletes the lines one document (DocNo, of type @GT) posted into a shared journal entry.
CREATE PROCEDURE [dbo].[Delete_MoveGaidDetail]
    @MoveID int,
    @DocNo int = NULL,
    @GT int = NULL
AS
BEGIN
    DELETE FROM [dbo].[MoveGaidDetails]
    WHERE [MovementID] = @MoveID
      AND (@DocNo IS NULL OR [DocNo] = CAST(@DocNo AS nvarchar(50)))
      AND (@GT IS NULL OR [GaneralType] = @GT)
END
GO

-- Deletes a voucher: its lines and its header.
CREATE PROCEDURE [dbo].[Delete_Vouchaers]
    @VoucherID int
AS
BEGIN
    DELETE FROM [dbo].[AllVouchersDetails] WHERE [VoucherID] = @VoucherID
    DELETE FROM [dbo].[AllVouchers] WHERE [VoucherID] = @VoucherID
END
GO

-- Deletes a customer gift-points offer and its cards.
CREATE PROCEDURE [dbo].[Delete_CustomerGiftPoint]
    @InvoiceID int
AS
BEGIN
    DELETE FROM [dbo].[CustomerGiftPointDetails] WHERE [InvoiceID] = @InvoiceID
    DELETE FROM [dbo].[CustomerGiftPoint] WHERE [InvoiceID] = @InvoiceID
END
GO

-- Deletes an account card and its balances; the caller counts affected rows (> 0 = deleted).
CREATE PROCEDURE [dbo].[Delete_CardAcc]
    @AccID nvarchar(50),
    @FinancialID nvarchar(50) = NULL
AS
BEGIN
    DELETE FROM [dbo].[AccountBalance] WHERE [AccID] = @AccID
    DELETE FROM [dbo].[TreeAccount] WHERE [AccID] = @AccID
END
GO

-- The cash count sheet of one day, user and salesman (FrmReportOfInventoryCash, PointOfSales): the count saved for them
-- (ChecksInventory, in the order saved) or, when none is, the empty sheet of 14 rows the screen counts on: rows
-- 0-8 the notes and coins (Number x GroupAmount = AmountCa), row 9 the opening float (taken off), row 10 the cash
-- total, rows 11-12 the card payments and the expenses paid from the drawer (added), row 13 the net sales the
-- seller hands in (its caption is the one the cash status report, FrmReportOfInventoryCashDetails, looks for).
CREATE PROCEDURE [dbo].[InventoryOfCash]
    @DateFrom nvarchar(50),
    @BranchID int,
    @FileYearID int,
    @UserID int = 0,
    @SalesManCode int = 0,
    @Ln int = 0
AS
BEGIN
    IF EXISTS (SELECT 1 FROM [dbo].[ChecksInventory] WHERE DateDayin = @DateFrom AND BranchID = @BranchID AND FileYearID = @FileYearID
               AND UserID = ISNULL(@UserID, 0) AND SalesManCode = ISNULL(@SalesManCode, 0))
        SELECT Details AS DetailsC, Number, CAST(GroupName AS float) AS GroupAmount, Amount AS AmountCa
        FROM [dbo].[ChecksInventory]
        WHERE DateDayin = @DateFrom AND BranchID = @BranchID AND FileYearID = @FileYearID
          AND UserID = ISNULL(@UserID, 0) AND SalesManCode = ISNULL(@SalesManCode, 0)
        ORDER BY ID
    ELSE
        SELECT x.DetailsC, CAST(0 AS float) AS Number, x.GroupAmount, CAST(0 AS float) AS AmountCa
        FROM (SELECT 0 AS RowNo, CASE WHEN @Ln = 1 THEN N'500 riyals' ELSE N'فئة 500 ريال' END AS DetailsC, CAST(500 AS float) AS GroupAmount
              UNION ALL SELECT 1, CASE WHEN @Ln = 1 THEN N'200 riyals' ELSE N'فئة 200 ريال' END, 200
              UNION ALL SELECT 2, CASE WHEN @Ln = 1 THEN N'100 riyals' ELSE N'فئة 100 ريال' END, 100
              UNION ALL SELECT 3, CASE WHEN @Ln = 1 THEN N'50 riyals' ELSE N'فئة 50 ريال' END, 50
              UNION ALL SELECT 4, CASE WHEN @Ln = 1 THEN N'20 riyals' ELSE N'فئة 20 ريال' END, 20
              UNION ALL SELECT 5, CASE WHEN @Ln = 1 THEN N'10 riyals' ELSE N'فئة 10 ريال' END, 10
              UNION ALL SELECT 6, CASE WHEN @Ln = 1 THEN N'5 riyals' ELSE N'فئة 5 ريال' END, 5
              UNION ALL SELECT 7, CASE WHEN @Ln = 1 THEN N'1 riyal' ELSE N'فئة 1 ريال' END, 1
              UNION ALL SELECT 8, CASE WHEN @Ln = 1 THEN N'Half riyal' ELSE N'فئة نصف ريال' END, 0.5
              UNION ALL SELECT 9, CASE WHEN @Ln = 1 THEN N'Opening float' ELSE N'العهدة (رصيد بداية الصندوق)' END, 1
              UNION ALL SELECT 10, CASE WHEN @Ln = 1 THEN N'Total cash' ELSE N'إجمالي النقدية' END, 0
              UNION ALL SELECT 11, CASE WHEN @Ln = 1 THEN N'Card payments' ELSE N'الشبكة (مدفوعات البطاقات)' END, 1
              UNION ALL SELECT 12, CASE WHEN @Ln = 1 THEN N'Expenses paid from the drawer' ELSE N'المصروفات من الصندوق' END, 1
              UNION ALL SELECT 13, N'إجمالي صافي المبيعات / البائع', 0) x
        ORDER BY x.RowNo
END
GO

-- Salesman account movement: his invoices and vouchers between dates/numbers. @TypeDoc is the position in
-- FrmReportOfSalesmanDetails' list: 0 all, 1 sales invoices (9), 2 sales returns (10), 3 receipt vouchers (15),
-- 4 discount vouchers (17).
CREATE PROCEDURE [dbo].[MovementSalesman]
    @SalesmanID int,
    @FromDate nvarchar(50),
    @ToDate nvarchar(50),
    @FromNo nvarchar(50) = '',
    @ToNo nvarchar(50) = '',
    @BranchID int,
    @FileYear int,
    @Order int = 0,
    @Amount float = 0,
    @TypeDoc int = 0,
    @Ln int = 0
AS
BEGIN
    SELECT 0 AS Sr, x.InvoiceID, x.DocNo, x.DateGr, x.CustomerName, x.TypeNameGaid, x.NetSales, x.NetPayment,
           CAST(0 AS money) AS Net, x.FrmValue, x.SalesManCode
    FROM (
        SELECT a.InvoiceID, a.InvoiceCode AS DocNo, a.DateGr, a.CustomerName,
               CASE WHEN @Ln = 1 THEN md.MDDNameEng ELSE md.MDDName END AS TypeNameGaid,
               a.NetInv AS NetSales, CAST(0 AS money) AS NetPayment, a.FrmValue, a.SalesManCode
        FROM [dbo].[AllInvoices] a
        LEFT JOIN [dbo].[MainDataDefault] md ON md.MDDFrmValue = 4 AND md.MDDValueNo = a.FrmValue
        WHERE a.BranchID = @BranchID AND a.FinancialID = @FileYear AND a.SalesManCode = @SalesmanID
          AND a.DateGr BETWEEN @FromDate AND @ToDate
          AND (@TypeDoc = 0 OR (@TypeDoc = 1 AND a.FrmValue = 9) OR (@TypeDoc = 2 AND a.FrmValue = 10))
          AND (ISNULL(@FromNo, '') = '' OR a.InvoiceID >= CAST(@FromNo AS int))
          AND (ISNULL(@ToNo, '') = '' OR a.InvoiceID <= CAST(@ToNo AS int))
        UNION ALL
        SELECT v.VoucherCode, v.VoucherID, v.DateGr, '',
               N'',
               CAST(0 AS money), v.VoucherTotal, v.FrmValueVoucher, v.SalesManCode
        FROM [dbo].[AllVouchers] v
        WHERE v.BranchID = @BranchID AND v.FinancialID = @FileYear AND v.SalesManCode = @SalesmanID
          AND v.DateGr BETWEEN @FromDate AND @ToDate
          AND (@TypeDoc = 0 OR (@TypeDoc = 3 AND v.FrmValueVoucher = 15) OR (@TypeDoc = 4 AND v.FrmValueVoucher = 17))
    ) x
    WHERE (ISNULL(@Amount, 0) = 0 OR x.NetSales + x.NetPayment >= @Amount)
    ORDER BY CASE WHEN @Order = 1 THEN x.DocNo ELSE 0 END, x.DateGr, x.DocNo
END
GO

-- Name of a document type (FrmValue; MainDataDefault rows with MDDFrmValue 4) in Arabic (@Ln = 0) or English (@Ln = 1).
CREATE FUNCTION [dbo].[DesInvoice] (@FrmValue int, @Ln int)
RETURNS nvarchar(255)
AS
BEGIN
    DECLARE @r nvarchar(255)
    SELECT TOP 1 @r = CASE WHEN @Ln = 1 THEN MDDNameEng ELSE MDDName END
    FROM [dbo].[MainDataDefault] WHERE MDDFrmValue = 4 AND MDDValueNo = @FrmValue
    RETURN ISNULL(@r, '')
END
GO

-- One pay element of the employee's contract in force at @PayDate:
-- 1 basic salary, 2 housing, 3 transport, 4 other allowances, 5 health insurance.
CREATE FUNCTION [dbo].[PayrollDes] (@EmployeeCode nvarchar(50), @PayDate nvarchar(50), @Extra nvarchar(50), @Type int)
RETURNS money
AS
BEGIN
    DECLARE @r money
    SELECT TOP 1 @r = CASE @Type WHEN 1 THEN BasicSalary WHEN 2 THEN HousingAllow WHEN 3 THEN TransAllow
                                 WHEN 4 THEN OtherAllow WHEN 5 THEN HealthInsurance ELSE 0 END
    FROM [dbo].[Contracts]
    WHERE EmployeeCode = @EmployeeCode AND (ISNULL(ContractStart, '') = '' OR ContractStart <= @PayDate)
    ORDER BY ContractStart DESC
    RETURN ISNULL(@r, 0)
END
GO

-- Leave days of an employee up to @DateTo: 1 balance not taken, 2 days taken, 4 working days taken.
CREATE FUNCTION [dbo].[GetLeaveEmp] (@EmployeeCode nvarchar(50), @DateTo nvarchar(50), @Type int)
RETURNS float
AS
BEGIN
    DECLARE @used float, @work float, @open float, @entitled float
    SELECT @used = ISNULL(SUM(CountDayLeave), 0), @work = ISNULL(SUM(CountDayLeaveWork), 0)
    FROM [dbo].[LeaveOrder] WHERE EmployeeCode = @EmployeeCode AND LeaveStart <= @DateTo
    SELECT @open = ISNULL(SUM(OpenLeave), 0) FROM [dbo].[OpenBalanceLeave] WHERE EmployeeCode = @EmployeeCode
    SELECT TOP 1 @entitled = ISNULL(NoOfVacationDay, 0) FROM [dbo].[Contracts]
    WHERE EmployeeCode = @EmployeeCode ORDER BY ContractStart DESC
    RETURN CASE @Type WHEN 1 THEN @open + ISNULL(@entitled, 0) - @used WHEN 2 THEN @used WHEN 4 THEN @work ELSE 0 END
END
GO

-- Documents of one branch and year for the posting screen: invoices and vouchers (and journal
-- entries for @Frm 16) in the number/date/time range, with TypePost = 1 when the document already
-- has lines in a journal entry (MoveGaidDetails.GaneralType = its type, DocNo = its number); a voucher's type is
-- that of its entry: 14 payment, 15 receipt, 17 discount (AllVouchers.FrmValueVoucher 0, 1, 2); an asset's
-- depreciation lines of the year are one document of type 21, numbered by their AssetNo, dated by the first line.
-- @Frm 0 = every type; @TypePost 2 = all, 1 = posted, 0 = not posted; @TypeIn = pay types ('0,1');
-- a time without a digit (an empty time box sends its mask's '  :') sets no limit.
CREATE PROCEDURE [dbo].[PostDocment]
    @FromNo nvarchar(50) = '',
    @ToNo nvarchar(50) = '',
    @FromDate nvarchar(50),
    @ToDate nvarchar(50),
    @BranchID int,
    @FileYear int,
    @Frm int = 0,
    @TypePost int = 2,
    @FromTime nvarchar(50) = '',
    @ToTime nvarchar(50) = '',
    @Ln int = 0,
    @CostCenterID int = 0,
    @UserID int = 0,
    @TypeIn nvarchar(20) = '0,1'
AS
BEGIN
    SELECT ROW_NUMBER() OVER (ORDER BY x.DateGr, x.TimeIn, x.DocNo) AS SR, x.TypePost, x.InvoiceCode, x.DocNo, x.DateGr, x.TimeIn,
           x.TypeNameGaid, x.Net, x.FrmValue, x.UserID, x.CostCenterID, x.BranchID
    FROM (
        SELECT CAST(CASE WHEN EXISTS (SELECT 1 FROM [dbo].[MoveGaid] g INNER JOIN [dbo].[MoveGaidDetails] d ON d.MovementID = g.MoveID
                                      WHERE g.BranchID = a.BranchID AND g.FinancialID = a.FinancialID
                                        AND d.GaneralType = a.FrmValue AND d.DocNo = a.InvoiceID) THEN 1 ELSE 0 END AS bit) AS TypePost,
               a.InvoiceCode, a.InvoiceID AS DocNo, a.DateGr, a.TimeIN AS TimeIn,
               CASE WHEN @Ln = 1 THEN md.MDDNameEng ELSE md.MDDName END AS TypeNameGaid,
               a.NetInv AS Net, a.FrmValue, a.UserID, a.CostCenterID, a.BranchID
        FROM [dbo].[AllInvoices] a
        LEFT JOIN [dbo].[MainDataDefault] md ON md.MDDFrmValue = 4 AND md.MDDValueNo = a.FrmValue
        WHERE a.BranchID = @BranchID AND a.FinancialID = @FileYear AND (@Frm = 0 OR a.FrmValue = @Frm)
          AND CHARINDEX(CAST(ISNULL(a.PayType, 0) AS nvarchar(10)), ISNULL(@TypeIn, '0,1')) > 0
        UNION ALL
        SELECT CAST(CASE WHEN EXISTS (SELECT 1 FROM [dbo].[MoveGaid] g INNER JOIN [dbo].[MoveGaidDetails] d ON d.MovementID = g.MoveID
                                      WHERE g.BranchID = v.BranchID AND g.FinancialID = v.FinancialID
                                        AND d.GaneralType = CASE v.FrmValueVoucher WHEN 0 THEN 14 WHEN 1 THEN 15 ELSE 17 END AND d.DocNo = v.VoucherCode) THEN 1 ELSE 0 END AS bit),
               v.VoucherID, v.VoucherCode, v.DateGr, v.DateVoucher,
               CASE WHEN @Ln = 1 THEN md.MDDNameEng ELSE md.MDDName END,
               v.VoucherTotal, CASE v.FrmValueVoucher WHEN 0 THEN 14 WHEN 1 THEN 15 ELSE 17 END, v.UserID, 0, v.BranchID
        FROM [dbo].[AllVouchers] v
        LEFT JOIN [dbo].[MainDataDefault] md ON md.MDDFrmValue = 4 AND md.MDDValueNo = CASE v.FrmValueVoucher WHEN 0 THEN 14 WHEN 1 THEN 15 ELSE 17 END
        WHERE v.BranchID = @BranchID AND v.FinancialID = @FileYear AND (@Frm = 0 OR CASE v.FrmValueVoucher WHEN 0 THEN 14 WHEN 1 THEN 15 ELSE 17 END = @Frm)
        UNION ALL
        SELECT g.Done, g.MoveID, g.MoveCode, g.DateGr, g.TimeGa, N'', g.DebitGaid, 16, g.UserID, 0, g.BranchID
        FROM [dbo].[MoveGaid] g
        WHERE @Frm = 16 AND g.BranchID = @BranchID AND g.FinancialID = @FileYear
        UNION ALL
        SELECT CAST(CASE WHEN EXISTS (SELECT 1 FROM [dbo].[MoveGaid] g INNER JOIN [dbo].[MoveGaidDetails] d ON d.MovementID = g.MoveID
                                      WHERE g.BranchID = f.BranchID AND g.FinancialID = @FileYear
                                        AND d.GaneralType = 21 AND d.DocNo = f.AssetNos) THEN 1 ELSE 0 END AS bit),
               f.AssetNos, f.AssetNos, MIN(f.ToDate), N'',
               MAX(CASE WHEN @Ln = 1 THEN md.MDDNameEng ELSE md.MDDName END),
               SUM(f.AccAmount), 21, MAX(f.UserID), MAX(f.CostCenterID), f.BranchID
        FROM [dbo].[View_FexidAssetsDepration] f
        LEFT JOIN [dbo].[MainDataDefault] md ON md.MDDFrmValue = 4 AND md.MDDValueNo = 21
        WHERE f.BranchID = @BranchID AND f.FinancialID = @FileYear AND (@Frm = 0 OR @Frm = 21)
        GROUP BY f.AssetNos, f.BranchID
    ) x
    WHERE x.DateGr BETWEEN @FromDate AND @ToDate
      AND (ISNULL(@FromNo, '') = '' OR x.DocNo >= CAST(@FromNo AS int))
      AND (ISNULL(@ToNo, '') = '' OR x.DocNo <= CAST(@ToNo AS int))
      AND (LTRIM(REPLACE(ISNULL(@FromTime, ''), ':', '')) = '' OR x.DateGr > @FromDate OR ISNULL(x.TimeIn, '') >= @FromTime)
      AND (LTRIM(REPLACE(ISNULL(@ToTime, ''), ':', '')) = '' OR x.DateGr < @ToDate OR ISNULL(x.TimeIn, '') <= @ToTime)
      AND (ISNULL(@TypePost, 2) = 2 OR x.TypePost = @TypePost)
      AND (ISNULL(@CostCenterID, 0) = 0 OR x.CostCenterID = @CostCenterID)
      AND (ISNULL(@UserID, 0) = 0 OR x.UserID = @UserID)
END
GO

-- A points card's balance of its movements (CustomersPoints.PoMoveBalance, which the payment dialogs let the
-- cashier spend with PoOpenBalance), as the points recount counts it (FrmTransferBalance, Inventory_Account): the approved gifts'
-- points, plus each sale's points earned less the points paid with, less the points of the returns of its sales.
CREATE FUNCTION [dbo].[CustomerPointMove] (@CardNo nvarchar(50))
RETURNS money
AS
BEGIN
    RETURN ISNULL((SELECT SUM(g.PointDis) FROM [dbo].[CustomerGiftPoint] g INNER JOIN [dbo].[CustomerGiftPointDetails] d ON d.InvoiceID = g.InvoiceID
                   WHERE d.PoCustomerCardNo = @CardNo AND g.Done = 1), 0)
         + ISNULL((SELECT SUM(a.CustPoint - p.PointAmount) FROM [dbo].[AllInvoices] a LEFT JOIN [dbo].[AllInvoicesDetailsPayment] p ON p.InvoiceCode = a.InvoiceCode
                   WHERE a.FrmValue = 9 AND a.CardNoCustomer = @CardNo), 0)
         - ISNULL((SELECT SUM(r.CustPoint) FROM [dbo].[AllInvoices] r
                   WHERE r.FrmValue = 10 AND r.ReturnInvoiceID IN (SELECT s.InvoiceID FROM [dbo].[AllInvoices] s
                                                                   WHERE s.BranchID = r.BranchID AND s.CardNoCustomer = @CardNo AND s.FrmValue = 9)), 0)
END
GO

-- The cards' balances follow the documents that move them: sales and their returns, the points paid with at a
-- sale (its payment row), gifts (approved or not) and the cards a gift is given to.
CREATE TRIGGER [dbo].[AllInvoices_CustomerPoints] ON [dbo].[AllInvoices]
AFTER INSERT, UPDATE, DELETE
AS
BEGIN
    SET NOCOUNT ON
    UPDATE [dbo].[CustomersPoints] SET PoMoveBalance = dbo.CustomerPointMove(PoCustomerCardNo)
    WHERE PoCustomerCardNo <> '' AND PoCustomerCardNo IN (
        SELECT CardNoCustomer FROM inserted UNION SELECT CardNoCustomer FROM deleted
        UNION SELECT s.CardNoCustomer FROM [dbo].[AllInvoices] s INNER JOIN inserted r ON s.InvoiceID = r.ReturnInvoiceID AND s.BranchID = r.BranchID
              WHERE r.FrmValue = 10 AND s.FrmValue = 9
        UNION SELECT s.CardNoCustomer FROM [dbo].[AllInvoices] s INNER JOIN deleted r ON s.InvoiceID = r.ReturnInvoiceID AND s.BranchID = r.BranchID
              WHERE r.FrmValue = 10 AND s.FrmValue = 9)
END
GO

CREATE TRIGGER [dbo].[AllInvoicesDetailsPayment_CustomerPoints] ON [dbo].[AllInvoicesDetailsPayment]
AFTER INSERT, UPDATE, DELETE
AS
BEGIN
    SET NOCOUNT ON
    UPDATE [dbo].[CustomersPoints] SET PoMoveBalance = dbo.CustomerPointMove(PoCustomerCardNo)
    WHERE PoCustomerCardNo <> '' AND PoCustomerCardNo IN (SELECT a.CardNoCustomer FROM [dbo].[AllInvoices] a
        WHERE a.InvoiceCode IN (SELECT InvoiceCode FROM inserted UNION SELECT InvoiceCode FROM deleted))
END
GO

CREATE TRIGGER [dbo].[CustomerGiftPoint_CustomerPoints] ON [dbo].[CustomerGiftPoint]
AFTER INSERT, UPDATE, DELETE
AS
BEGIN
    SET NOCOUNT ON
    UPDATE [dbo].[CustomersPoints] SET PoMoveBalance = dbo.CustomerPointMove(PoCustomerCardNo)
    WHERE PoCustomerCardNo <> '' AND PoCustomerCardNo IN (SELECT d.PoCustomerCardNo FROM [dbo].[CustomerGiftPointDetails] d
        WHERE d.InvoiceID IN (SELECT InvoiceID FROM inserted UNION SELECT InvoiceID FROM deleted))
END
GO

CREATE TRIGGER [dbo].[CustomerGiftPointDetails_CustomerPoints] ON [dbo].[CustomerGiftPointDetails]
AFTER INSERT, UPDATE, DELETE
AS
BEGIN
    SET NOCOUNT ON
    UPDATE [dbo].[CustomersPoints] SET PoMoveBalance = dbo.CustomerPointMove(PoCustomerCardNo)
    WHERE PoCustomerCardNo <> '' AND PoCustomerCardNo IN (SELECT PoCustomerCardNo FROM inserted UNION SELECT PoCustomerCardNo FROM deleted)
END
GO
