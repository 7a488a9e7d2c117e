' Saves the system options form into the SettingSystem table and then into per-user settings.
' SAVERECORD counts the rows in SettingSystem, inserts a full row when there are none and
' otherwise updates a smaller set of columns, binding each form control to a typed SQL parameter.
' Only when that statement changes a row does it call UPDATERECORDPOST, which writes the PostAuto
' value of each grid row into MainDataDefault, and then applies language, database and report
' choices through Clsmain. The two methods use separate connections with no shared transaction, so
' the settings row stays written even if the later steps fail.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class FrmOptionsSystem
    Inherits Form

    ''' <summary>
    ''' Every parameter value is read straight from the form's controls, so they must already hold
    ''' the user's choices when this runs; the insert-or-update choice rests entirely on the row
    ''' count taken first, which treats the table as holding a single settings row.
    ''' </summary>
    Sub SAVERECORD()
        ' The count comes back as a string and is compared with the text "0" below; any other
        ' value, including a count above one, leads to the update path.
        Dim MSTR As String = Clsmain.MaxAccount("Select Count(*) from SettingSystem")
        Dim SqlConn1 As New SqlConnection
        SqlConn1.ConnectionString = SqlConstring
        ' The connection opens outside the Try, so a failure to open reaches the caller instead of
        ' being reported below.
        SqlConn1.Open()
        ' One command object is built and its text chosen before any parameters are added;
        ' SqlClient matches parameters by name, so the order of columns in the SQL text need not
        ' follow the order in which parameters are added.
        Dim Sqlcomm As New SqlCommand
        Sqlcomm.Connection = SqlConn1
        Sqlcomm.CommandType = CommandType.Text
        Try
            ' The insert lists every column, including the card, discount, SMS and password
            ' columns that the update text leaves out; the update has no WHERE clause, so it
            ' writes the same values into every row of SettingSystem.
            If MSTR = "0" Then
                ''then there is no record ..then insert
                Sqlcomm.CommandText = "INSERT INTO [SettingSystem] (PrintNameC,WarningDue,InvoiceReturn,WarningDays,afterDays,CeateBackupExitP,CreateBackupFDay,BackupPath,TypeCalendarNo,TybeLangeugeNo,CurrencyName,CurrencyPart,CurrencyCode,NamePrintInvoice,NamePrintVouchars,ChSelectPrint,BarcodeInvoice,ShowIcons,PostType,SerialInvoiceNo,ExpressInvoicePrint,ShowFormSalesman,InvoiceReturnCh,WarningDaysCh,SalesmanPrice,ItemSerail,ItemSerialGroup,AddWarehouseAuto,GaidOnly,RepDescGaid,TableInvoice,TypeIn,UpdatePirce,PrintOptionDoc,PriceTransferQty,ShowPaymentPos,SelectDepPos,CloseOrderPos,BookingDay,TimeOrder,ExpireDate,QtyDeci,PriceDeci,PathArchiveDoc,PerSalesTax,ChRoundSales,ChCostCenter,ChTaxBounsSales,ChTaxBounsPurch,ChPriceTaxAdd,ChShowDetailsItem,ChShowSalesman,DayNoEditInvoice,GaidNoSerial,ShowDetailsForm,DayNoInstallement,ChRequsetQty,ActiveExpired,ActiveBatchNo,SerialBatchNo,UpdateWarehouseAuto,PrintSalesInvoice,BarcodeStock,AddItemWare,GaidCostTransfer,ChangeUserDoc,MobieCustCahsier,RerturnInvoiceMobile,ShowNameBatch,CustomerMobileCards,ShowBalanceCustomer,ShowDeleiveryPrice,EnterIndentifyCustomer,PrintHeaderBranch,PostVouchersSummary,TypeInvoicePayCash,ZacatApproved,ZacatTypeApproved,TypeCardNo,StatsCardNo,DisPercent,MinAmount,DisPoint,CashierUnder,SendSMSCusto,LetterPoint,TypePayPoint,PassWordUser,DisPercentCashBack) VALUES (@PrintNameC,@WarningDue,@InvoiceReturn,@WarningDays,@afterDays,@CeateBackupExitP,@CreateBackupFDay,@BackupPath,@TypeCalendarNo,@TybeLangeugeNo,@CurrencyName,@CurrencyPart,@CurrencyCode,@NamePrintInvoice,@NamePrintVouchars,@ChSelectPrint,@BarcodeInvoice,@ShowIcons,@PostType,@SerialInvoiceNo  ,@ExpressInvoicePrint,@ShowFormSalesman,@InvoiceReturnCh,@WarningDaysCh,@SalesmanPrice,@ItemSerail,@ItemSerialGroup,@AddWarehouseAuto,@GaidOnly,@RepDescGaid,@TableInvoice,@TypeIn,@UpdatePirce,@PrintOptionDoc,@PriceTransferQty,@ShowPaymentPos,@SelectDepPos,@CloseOrderPos,@BookingDay,@TimeOrder,@ExpireDate,@QtyDeci,@PriceDeci,@PathArchiveDoc,@PerSalesTax,@ChRoundSales,@ChCostCenter,@ChTaxBounsSales,@ChTaxBounsPurch,@ChPriceTaxAdd,@ChShowDetailsItem,@ChShowSalesman,@DayNoEditInvoice,@GaidNoSerial,@ShowDetailsForm,@DayNoInstallement,@ChRequsetQty,@ActiveExpired,@ActiveBatchNo,@SerialBatchNo,@UpdateWarehouseAuto,@PrintSalesInvoice,@BarcodeStock,@AddItemWare,@GaidCostTransfer,@ChangeUserDoc,@MobieCustCahsier,@RerturnInvoiceMobile,@ShowNameBatch,@CustomerMobileCards,@ShowBalanceCustomer,@ShowDeleiveryPrice,@EnterIndentifyCustomer,@PrintHeaderBranch,@PostVouchersSummary,@TypeInvoicePayCash,@ZacatApproved,@ZacatTypeApproved,@TypeCardNo,@StatsCardNo,@DisPercent,@MinAmount,@DisPoint,@CashierUnder,@SendSMSCusto,@LetterPoint,@TypePayPoint,@PassWordUser,@DisPercentCashBack)"
            Else
                ''update
                Sqlcomm.CommandText = "Update SettingSystem Set PrintNameC=@PrintNameC,WarningDue=@WarningDue,InvoiceReturn=@InvoiceReturn,WarningDays=@WarningDays,afterDays=@afterDays,CeateBackupExitP=@CeateBackupExitP,CreateBackupFDay=@CreateBackupFDay,BackupPath=@BackupPath,TypeCalendarNo=@TypeCalendarNo,TybeLangeugeNo=@TybeLangeugeNo,CurrencyName=@CurrencyName,CurrencyPart=@CurrencyPart,CurrencyCode=@CurrencyCode,NamePrintInvoice=@NamePrintInvoice,NamePrintVouchars=@NamePrintVouchars,ChSelectPrint=@ChSelectPrint,BarcodeInvoice=@BarcodeInvoice,ShowIcons=@ShowIcons,PostType=@PostType,SerialInvoiceNo=@SerialInvoiceNo,ExpressInvoicePrint=@ExpressInvoicePrint,ShowFormSalesman=@ShowFormSalesman,InvoiceReturnCh=@InvoiceReturnCh,WarningDaysCh=@WarningDaysCh,SalesmanPrice=@SalesmanPrice,ItemSerail=@ItemSerail,ItemSerialGroup=@ItemSerialGroup,AddWarehouseAuto=@AddWarehouseAuto,GaidOnly=@GaidOnly,RepDescGaid=@RepDescGaid,TableInvoice=@TableInvoice,TypeIn=@TypeIn,UpdatePirce=@UpdatePirce,PrintOptionDoc=@PrintOptionDoc,PriceTransferQty=@PriceTransferQty,ShowPaymentPos=@ShowPaymentPos,SelectDepPos=@SelectDepPos,CloseOrderPos=@CloseOrderPos,BookingDay=@BookingDay,TimeOrder=@TimeOrder,ExpireDate=@ExpireDate,QtyDeci=@QtyDeci,PriceDeci=@PriceDeci,PathArchiveDoc=@PathArchiveDoc,PerSalesTax=@PerSalesTax,ChRoundSales=@ChRoundSales,ChCostCenter=@ChCostCenter,ChTaxBounsSales=@ChTaxBounsSales,ChTaxBounsPurch=@ChTaxBounsPurch,ChPriceTaxAdd=@ChPriceTaxAdd,ChShowDetailsItem=@ChShowDetailsItem,ChShowSalesman=@ChShowSalesman,DayNoEditInvoice=@DayNoEditInvoice,GaidNoSerial=@GaidNoSerial,ShowDetailsForm=@ShowDetailsForm,DayNoInstallement=@DayNoInstallement,ChRequsetQty=@ChRequsetQty,ActiveExpired=@ActiveExpired,ActiveBatchNo=@ActiveBatchNo,SerialBatchNo=@SerialBatchNo,UpdateWarehouseAuto=@UpdateWarehouseAuto,PrintSalesInvoice=@PrintSalesInvoice,BarcodeStock=@BarcodeStock,AddItemWare=@AddItemWare,GaidCostTransfer=@GaidCostTransfer,ChangeUserDoc=@ChangeUserDoc,MobieCustCahsier=@MobieCustCahsier,RerturnInvoiceMobile=@RerturnInvoiceMobile,ShowNameBatch=@ShowNameBatch,CustomerMobileCards=@CustomerMobileCards,ShowBalanceCustomer=@ShowBalanceCustomer,ShowDeleiveryPrice=@ShowDeleiveryPrice,EnterIndentifyCustomer=@EnterIndentifyCustomer,PrintHeaderBranch=@PrintHeaderBranch,PostVouchersSummary=@PostVouchersSummary,TypeInvoicePayCash=@TypeInvoicePayCash,ZacatApproved=@ZacatApproved,ZacatTypeApproved=@ZacatTypeApproved"
            End If
            ' Each value is set by position right after its Add, so the index must equal the
            ' number of parameters added before it; putting a new parameter in the middle shifts
            ' every later index and sends values into the wrong parameters.
            Sqlcomm.Parameters.Add("@PrintNameC", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(0).Value = CKPrintNameC.Checked

            Sqlcomm.Parameters.Add("@WarningDue", SqlDbType.Bit).Direction = ParameterDirection.Input
            ' This column, the first-day backup flag, the three currency fields and the two
            ' print-name fields are written with fixed values rather than from a control, so every
            ' save, update included, overwrites whatever they held before.
            Sqlcomm.Parameters(1).Value = False

            Sqlcomm.Parameters.Add("@InvoiceReturn", SqlDbType.Bit).Direction = ParameterDirection.Input
            ' The return flag is derived from the day count rather than from a check box: Val
            ' reads the leading number of the text, so "7" gives True with afterDays 7, while "",
            ' "0" or "abc" give 0 and False.
            If Val(TxtReturnInvoice.Text) > 0 Then
                Sqlcomm.Parameters(2).Value = True
            Else
                Sqlcomm.Parameters(2).Value = False
            End If
            Sqlcomm.Parameters.Add("@WarningDays", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Non-numeric text yields 0 rather than an error, because Val stops at the first
            ' character it cannot read.
            Sqlcomm.Parameters(3).Value = Val(TxtDueInvoice.Text)

            Sqlcomm.Parameters.Add("@afterDays", SqlDbType.Int).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(4).Value = Val(TxtReturnInvoice.Text)

            Sqlcomm.Parameters.Add("@CeateBackupExitP", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(5).Value = CkCreateBEP.Checked

            Sqlcomm.Parameters.Add("@CreateBackupFDay", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(6).Value = 0

            Sqlcomm.Parameters.Add("@BackupPath", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(7).Value = TxtBackupPath.Text

            Sqlcomm.Parameters.Add("@TypeCalendarNo", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Combo box positions are stored as indexes, so the order of the items in DUCalendar
            ' and DULanguege is part of the stored meaning; with nothing selected the stored index
            ' is -1.
            Sqlcomm.Parameters(8).Value = DUCalendar.SelectedIndex

            Sqlcomm.Parameters.Add("@TybeLangeugeNo", SqlDbType.Int).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(9).Value = DULanguege.SelectedIndex

            Sqlcomm.Parameters.Add("@CurrencyName", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(10).Value = ""

            Sqlcomm.Parameters.Add("@CurrencyPart", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(11).Value = ""

            Sqlcomm.Parameters.Add("@CurrencyCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(12).Value = ""

            Sqlcomm.Parameters.Add("@NamePrintInvoice", SqlDbType.NText).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(13).Value = ""

            Sqlcomm.Parameters.Add("@NamePrintVouchars", SqlDbType.NText).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(14).Value = ""


            Sqlcomm.Parameters.Add("@ChSelectPrint", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(15).Value = ChkPrintInvoice.Checked

            Sqlcomm.Parameters.Add("@BarcodeInvoice", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(16).Value = CBBarcode.Checked

            Sqlcomm.Parameters.Add("@ShowIcons", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(17).Value = ChICons.Checked

            Sqlcomm.Parameters.Add("@PostType", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(18).Value = ChkPost.Checked

            Sqlcomm.Parameters.Add("@SerialInvoiceNo", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(19).Value = ChkNotesGaid.Checked

            Sqlcomm.Parameters.Add("@ExpressInvoicePrint", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(20).Value = ChExpress.Checked

            Sqlcomm.Parameters.Add("@ShowFormSalesman", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(21).Value = ChShowFormCashier.Checked

            Sqlcomm.Parameters.Add("@InvoiceReturnCh", SqlDbType.Bit).Direction = ParameterDirection.Input
            ' Same rule as the return flag: a positive day count in TxtDayChange sets
            ' InvoiceReturnCh to True and the count itself goes to WarningDaysCh.
            If Val(TxtDayChange.Text) > 0 Then
                Sqlcomm.Parameters(22).Value = True
            Else
                Sqlcomm.Parameters(22).Value = False
            End If
            Sqlcomm.Parameters.Add("@WarningDaysCh", SqlDbType.Int).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(23).Value = Val(TxtDayChange.Text)

            Sqlcomm.Parameters.Add("@SalesmanPrice", SqlDbType.Int).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(24).Value = CmbPrice.SelectedIndex

            Sqlcomm.Parameters.Add("@ItemSerail", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(25).Value = ChSerialItems.Checked

            Sqlcomm.Parameters.Add("@ItemSerialGroup", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(26).Value = ChSerialGroup.Checked

            Sqlcomm.Parameters.Add("@AddWarehouseAuto", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(27).Value = ChAddUnit.Checked

            Sqlcomm.Parameters.Add("@GaidOnly", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(28).Value = ChGaidOnly.Checked

            Sqlcomm.Parameters.Add("@RepDescGaid", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(29).Value = ChRepetDis.Checked

            Sqlcomm.Parameters.Add("@TableInvoice", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(30).Value = ChTableIn.Checked

            Sqlcomm.Parameters.Add("@TypeIn", SqlDbType.Int).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(31).Value = CmbType.SelectedIndex

            Sqlcomm.Parameters.Add("@UpdatePirce", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(32).Value = ChUpdatePrice.Checked

            Sqlcomm.Parameters.Add("@PrintOptionDoc", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(33).Value = ChOptionPrintDoc.Checked

            Sqlcomm.Parameters.Add("@PriceTransferQty", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Stored one lower than the selected position, so the first item is saved as -1, the
            ' second as 0 and so on; restoring the selection from this column means adding one
            ' back.
            Sqlcomm.Parameters(34).Value = CmbPriceTransfer.SelectedIndex - 1

            Sqlcomm.Parameters.Add("@ShowPaymentPos", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(35).Value = ChPaymentPos.Checked

            Sqlcomm.Parameters.Add("@SelectDepPos", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(36).Value = ChDep.Checked

            Sqlcomm.Parameters.Add("@BookingDay", SqlDbType.Int).Direction = ParameterDirection.Input
            ' A blank or non-numeric booking day count is saved as 0.
            Sqlcomm.Parameters(37).Value = Val(TxtBookDay.Text)

            Sqlcomm.Parameters.Add("@TimeOrder", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(38).Value = TMClose.Text

            Sqlcomm.Parameters.Add("@ExpireDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            ' The expiry value passes through Val before reaching a text column, so only its
            ' leading number is kept: "30d" is saved as 30.
            Sqlcomm.Parameters(39).Value = Val(TxtExpirDate.Text)

            Sqlcomm.Parameters.Add("@QtyDeci", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            ' The decimal-place choices are saved as the combo box text, not its index, so they
            ' keep whatever text the items show.
            Sqlcomm.Parameters(40).Value = CmbQtyDei.Text

            Sqlcomm.Parameters.Add("@PriceDeci", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(41).Value = CmbPriceDei.Text

            Sqlcomm.Parameters.Add("@PathArchiveDoc", SqlDbType.NText).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(42).Value = TxtArchivePath.Text

            Sqlcomm.Parameters.Add("@PerSalesTax", SqlDbType.Float).Direction = ParameterDirection.Input
            ' Val always reads "." as the decimal point whatever the culture, so "15.5" gives 15.5
            ' while "15,5" stops at the comma and gives 15.
            Sqlcomm.Parameters(43).Value = Val(TxtSalesTax.Text)

            Sqlcomm.Parameters.Add("@ChRoundSales", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(44).Value = ChRoundSales.Checked

            Sqlcomm.Parameters.Add("@ChCostCenter", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(45).Value = ChCostCenter.Checked

            Sqlcomm.Parameters.Add("@ChTaxBounsSales", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(46).Value = ChkTaxBounsSales.Checked

            Sqlcomm.Parameters.Add("@ChTaxBounsPurch", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(47).Value = ChkTaxBounsPurchase.Checked

            Sqlcomm.Parameters.Add("@ChPriceTaxAdd", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(48).Value = ChKPriceTax.Checked

            Sqlcomm.Parameters.Add("@ChShowDetailsItem", SqlDbType.Bit).Direction = ParameterDirection.Input
            ' These two flags are set from the string "False" rather than from a control, so the
            ' form does not drive them.
            Sqlcomm.Parameters(49).Value = "False"

            Sqlcomm.Parameters.Add("@ChShowSalesman", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(50).Value = "False"

            Sqlcomm.Parameters.Add("@DayNoEditInvoice", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Day counts here and below use Val, so blank boxes are saved as 0.
            Sqlcomm.Parameters(51).Value = Val(TxtDayPostNo.Text)
            Sqlcomm.Parameters.Add("@GaidNoSerial", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(52).Value = ChGaidSerialNo.Checked

            Sqlcomm.Parameters.Add("@ShowDetailsForm", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(53).Value = ChDetialDocForms.Checked

            Sqlcomm.Parameters.Add("@DayNoInstallement", SqlDbType.Int).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(54).Value = Val(TxtPayInstallNo.Text)

            Sqlcomm.Parameters.Add("@ChRequsetQty", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(55).Value = ChItemsPointQty.Checked

            Sqlcomm.Parameters.Add("@ActiveExpired", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(56).Value = ChExpiredItem.Checked

            Sqlcomm.Parameters.Add("@ActiveBatchNo", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(57).Value = ChBatchNo.Checked

            Sqlcomm.Parameters.Add("@SerialBatchNo", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(58).Value = ChSerialBatchNo.Checked

            Sqlcomm.Parameters.Add("@UpdateWarehouseAuto", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(59).Value = ChEditUnit.Checked

            Sqlcomm.Parameters.Add("@PrintSalesInvoice", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(60).Value = ChPrintInvoice.Checked

            Sqlcomm.Parameters.Add("@BarcodeStock", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(61).Value = ChBarcodStock.Checked

            Sqlcomm.Parameters.Add("@AddItemWare", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(62).Value = ChAddWare.Checked

            Sqlcomm.Parameters.Add("@GaidCostTransfer", SqlDbType.Bit).Direction = ParameterDirection.Input
            ' Always written as true; no control on this form feeds this column here.
            Sqlcomm.Parameters(63).Value = True

            Sqlcomm.Parameters.Add("@ChangeUserDoc", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(64).Value = ChUserOld.Checked

            Sqlcomm.Parameters.Add("@MobieCustCahsier", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(65).Value = ChCustomerMobile.Checked

            Sqlcomm.Parameters.Add("@RerturnInvoiceMobile", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(66).Value = ChReturnInvoiceSMS.Checked

            Sqlcomm.Parameters.Add("@ShowNameBatch", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(67).Value = ChkShowBatchName.Checked

            Sqlcomm.Parameters.Add("@CustomerMobileCards", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(68).Value = ChAddCustomerCards.Checked

            Sqlcomm.Parameters.Add("@ShowBalanceCustomer", SqlDbType.Bit).Direction = ParameterDirection.Input
            ' The check box named for not showing the balance feeds a column named for showing it;
            ' the checked state is stored unchanged, without inversion.
            Sqlcomm.Parameters(69).Value = ChNotShowBalanceCustomer.Checked

            Sqlcomm.Parameters.Add("@ShowDeleiveryPrice", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(70).Value = ChkDeleiveryPrice.Checked

            Sqlcomm.Parameters.Add("@EnterIndentifyCustomer", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(71).Value = ChDefinCustomerNo.Checked

            Sqlcomm.Parameters.Add("@PrintHeaderBranch", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(72).Value = ChDataBarnches.Checked

            Sqlcomm.Parameters.Add("@PostVouchersSummary", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(73).Value = ChPostVouchares.Checked

            Sqlcomm.Parameters.Add("@TypeInvoicePayCash", SqlDbType.Int).Direction = ParameterDirection.Input
            ' The cash payment type is stored as the selected position, -1 when nothing is chosen.
            Sqlcomm.Parameters(74).Value = CmbTypePayCash.SelectedIndex

            Sqlcomm.Parameters.Add("@ZacatApproved", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(75).Value = ChkZacatApproved.Checked

            Sqlcomm.Parameters.Add("@ZacatTypeApproved", SqlDbType.Int).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(76).Value = CmbTypeApprovedTax.SelectedIndex
            ' Added last among the shared parameters although its column sits earlier in both
            ' statements; name binding makes that harmless, but its index 77 must stay after the
            ' 77 parameters above.
            Sqlcomm.Parameters.Add("@CloseOrderPos", SqlDbType.Bit).Direction = ParameterDirection.Input
            Sqlcomm.Parameters(77).Value = ChCloseOrderPos.Checked

            ' The remaining eleven parameters exist only in the insert text, so they are added
            ' only on that path; a first save fills these columns with fixed starting values (card
            ' type 1, zeros, empty text, no SMS), and later updates leave them as they are.
            If MSTR = "0" Then
                Sqlcomm.Parameters.Add("@TypeCardNo", SqlDbType.Int).Direction = ParameterDirection.Input
                Sqlcomm.Parameters(78).Value = 1
                Sqlcomm.Parameters.Add("@StatsCardNo", SqlDbType.Int).Direction = ParameterDirection.Input
                Sqlcomm.Parameters(79).Value = 0
                Sqlcomm.Parameters.Add("@DisPercent", SqlDbType.Float).Direction = ParameterDirection.Input
                Sqlcomm.Parameters(80).Value = 0
                Sqlcomm.Parameters.Add("@MinAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                Sqlcomm.Parameters(81).Value = 0
                Sqlcomm.Parameters.Add("@DisPoint", SqlDbType.Float).Direction = ParameterDirection.Input
                Sqlcomm.Parameters(82).Value = 0
                Sqlcomm.Parameters.Add("@CashierUnder", SqlDbType.NText).Direction = ParameterDirection.Input
                Sqlcomm.Parameters(83).Value = ""
                Sqlcomm.Parameters.Add("@SendSMSCusto", SqlDbType.Bit).Direction = ParameterDirection.Input
                Sqlcomm.Parameters(84).Value = False
                Sqlcomm.Parameters.Add("@LetterPoint", SqlDbType.NText).Direction = ParameterDirection.Input
                Sqlcomm.Parameters(85).Value = ""
                Sqlcomm.Parameters.Add("@TypePayPoint", SqlDbType.Int).Direction = ParameterDirection.Input
                Sqlcomm.Parameters(86).Value = 0
                Sqlcomm.Parameters.Add("@PassWordUser", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                Sqlcomm.Parameters(87).Value = ""
                Sqlcomm.Parameters.Add("@DisPercentCashBack", SqlDbType.Float).Direction = ParameterDirection.Input
                Sqlcomm.Parameters(88).Value = 0
            End If


            ' Returns the rows affected: 1 for the insert, and for the update the number of rows
            ' in SettingSystem.
            Dim MyRead3 As Integer = Sqlcomm.ExecuteNonQuery
            ' The follow-up steps run only when a row changed; if the statement affects nothing,
            ' the method ends with no message and no per-user settings written.
            If MyRead3 > 0 Then
                ' The posting grid is saved only after the settings row; an exception there is
                ' rethrown and caught below, so the user sees its message even though the settings
                ' row has already been written.
                UPDATERECORDPOST()
                ' The messages shown next are fetched by key through Clsmain after this call has
                ' run.
                CangeLang()
                MessageBox.Show(Clsmain.GetMsg("SaveSettingN"), Clsmain.GetMsg("HeaderRepN"))
                ' Index 0 of the language list maps to the Arabic culture and every other index to
                ' English, matching the comments on each branch; this per-user value is written
                ' after CangeLang has already run.
                If DULanguege.SelectedIndex = 0 Then 'ar-Sa
                    Clsmain.SetCommCurrentUserVar(Clsmain.GetApplicationName, "Lang", "ar-Sa")
                Else 'en-Us
                    Clsmain.SetCommCurrentUserVar(Clsmain.GetApplicationName, "Lang", "en-Us")
                End If
                ' The selected entry of the database list is saved as its displayed text, per user
                ' under the application name.
                Clsmain.SetCommCurrentUserVar(Clsmain.GetApplicationName, "DBAttandance", ListBoxNameDataBase.Text)
                ' The report type is handed over as its index converted to a string.
                Clsmain.SaveSetting(CStr(CmbTypeReport.SelectedIndex))
            End If
        Catch ex As Exception
            ' Errors from the statement and the follow-up steps are only shown, not rethrown, so
            ' the caller cannot tell a failed save from a successful one.
            MessageBox.Show(ex.Message)
        End Try
        ' Reached after both success and a caught error, since the Catch does not rethrow.
        Sqlcomm.Dispose()
        SqlConn1.Close()
    End Sub
    ''' <summary>
    ''' Writes each grid row's PostAuto back to MainDataDefault, matching by MDDCode, one UPDATE per
    ''' row on its own connection; it reports failure by rethrowing, leaving SAVERECORD to display
    ''' it.
    ''' </summary>
    Private Sub UPDATERECORDPOST()
        Dim SqlConn1 As New SqlConnection
        SqlConn1.ConnectionString = SqlConstring
        SqlConn1.Open()
        Dim Sqlcomm As New SqlCommand
        Sqlcomm.Connection = SqlConn1
        Sqlcomm.CommandType = CommandType.Text
        Dim forrowx As Integer
        Try
            Sqlcomm.Parameters.Clear()

            For Each row As DataGridViewRow In DGVPOST.Rows
                ' Skips the blank entry row the grid shows for new input, whose cells hold no real
                ' code.
                If row.IsNewRow Then Continue For
                ' Parameters are cleared on every pass because AddWithValue appends; without this
                ' the second row would add duplicate parameter names and the server would reject
                ' the command.
                Sqlcomm.Parameters.Clear()
                Sqlcomm.CommandText = "Update dbo.MainDataDefault set PostAuto =@PostAuto where MDDCode=@MDDCode"
                ' Concatenating with an empty string sends text instead of the raw cell object, so
                ' an empty cell is written as an empty string.
                Sqlcomm.Parameters.AddWithValue("@PostAuto", row.Cells("PostAuto").Value & "")
                ' The code is passed as the raw cell value, so its SQL type follows whatever the
                ' grid holds; a code with no matching row simply updates nothing.
                Sqlcomm.Parameters.AddWithValue("@MDDCode", row.Cells("MDDCode").Value)
                ' Rows already written stay written if a later row fails, since no transaction
                ' surrounds the loop.
                forrowx = Sqlcomm.ExecuteNonQuery()

            Next


        Catch ex As Exception
            ' Throw without an argument keeps the original stack trace, while the Finally still
            ' releases the command and connection.
            Throw
        Finally
            Sqlcomm.Dispose()
            SqlConn1.Close()
        End Try
    End Sub
End Class
