' Loads the saved system options into this form's controls. ShowSetting opens a connection with
' SqlConstring, queries the SettingSystem table and copies columns of the first row into check
' boxes, text boxes and list indexes. Any exception during that database step is shown in a
' message box and the method continues. It then fills the language choice and database name from
' registry values read through Clsmain, and the report type from Clsmain.GetSetting. The registry
' step sits outside the Try, so those controls are filled even when the query fails.
Imports System.Data.SqlClient
Partial Public Class FrmOptionsSystem
    Inherits System.Windows.Forms.Form

    Public Function ShowSetting()
        Try
            Using conn As New SqlConnection
            conn.ConnectionString = SqlConstring
            Dim Comm As New SqlCommand
            Comm.Connection = conn
            conn.Open()
            ' Only the first row returned is read; an empty table leaves every control at its
            ' current value.
            Comm.CommandText = "Select * from SettingSystem"
            ' The Using blocks dispose the reader and the connection even when a conversion below
            ' throws and control jumps to the Catch.
            Using Rsloop As SqlDataReader = Comm.ExecuteReader
            If Rsloop.Read() Then
                ' Each Checked assignment relies on Visual Basic's implicit String-to-Boolean
                ' conversion, which accepts "True"/"False" and numeric text such as "1" or "0". A
                ' null column gives an empty string, which fails to convert, so the Catch runs and
                ' every control after that point keeps its old value.
                CKPrintNameC.Checked = Rsloop("PrintNameC").ToString
                TxtDueInvoice.Text = Rsloop("WarningDays").ToString
                TxtReturnInvoice.Text = Rsloop("afterDays").ToString
                CkCreateBEP.Checked = Rsloop("CeateBackupExitP").ToString
                TxtBackupPath.Text = Rsloop("BackupPath").ToString
                ' The string is converted implicitly to Integer; a value outside the list's range
                ' raises an exception that ends the load here.
                DUCalendar.SelectedIndex = Rsloop("TypeCalendarNo").ToString
                ChkPrintInvoice.Checked = Rsloop("ChSelectPrint").ToString
                CBBarcode.Checked = Rsloop("BarcodeInvoice").ToString
                ChICons.Checked = Rsloop("ShowIcons").ToString
                ChkPost.Checked = Rsloop("PostType").ToString
                ChExpress.Checked = Rsloop("ExpressInvoicePrint").ToString
                ChShowFormCashier.Checked = Rsloop("ShowFormSalesman").ToString
                TxtDayChange.Text = Rsloop("WarningDaysCh").ToString
                ChSerialItems.Checked = Rsloop("ItemSerail").ToString
                ChSerialGroup.Checked = Rsloop("ItemSerialGroup").ToString
                ChRepetDis.Checked = Rsloop("RepDescGaid").ToString
                ChAddUnit.Checked = Rsloop("AddWarehouseAuto").ToString
                CmbPrice.SelectedIndex = Rsloop("SalesmanPrice").ToString
                ChTableIn.Checked = Rsloop("TableInvoice").ToString
                ChGaidOnly.Checked = Rsloop("GaidOnly").ToString
                ChUpdatePrice.Checked = Rsloop("UpdatePirce").ToString
                ' Val turns empty or non-numeric text into 0, so a null TypeIn selects the first
                ' entry instead of throwing.
                CmbType.SelectedIndex = Val(Rsloop("TypeIn").ToString)
                ' The stored value is shifted by one before use: a stored -1 selects index 0 and a
                ' stored 0 selects index 1.
                CmbPriceTransfer.SelectedIndex = Val(Rsloop("PriceTransferQty").ToString) + 1
                ChOptionPrintDoc.Checked = Rsloop("PrintOptionDoc").ToString
                ChPaymentPos.Checked = Rsloop("ShowPaymentPos").ToString
                ChDep.Checked = Rsloop("SelectDepPos").ToString
                ' Val makes a null or non-numeric column show as 0 rather than blank.
                TxtBookDay.Text = Val(Rsloop("BookingDay").ToString)
                TxtExpirDate.Text = Val(Rsloop("ExpireDate").ToString)
                TMClose.Text = Rsloop("TimeOrder").ToString
                CmbQtyDei.Text = Rsloop("QtyDeci").ToString
                CmbPriceDei.Text = Rsloop("PriceDeci").ToString
                TxtArchivePath.Text = Rsloop("PathArchiveDoc").ToString
                TxtSalesTax.Text = Val(Rsloop("PerSalesTax").ToString)
                ChRoundSales.Checked = Rsloop("ChRoundSales").ToString
                ChkNotesGaid.Checked = Rsloop("SerialInvoiceNo").ToString
                TxtDayPostNo.Text = Val(Rsloop("DayNoEditInvoice").ToString)
                TxtPayInstallNo.Text = Val(Rsloop("DayNoInstallement").ToString)
                ChGaidSerialNo.Checked = Rsloop("GaidNoSerial").ToString
                ChDetialDocForms.Checked = Rsloop("ShowDetailsForm").ToString
                ChItemsPointQty.Checked = Rsloop("ChRequsetQty").ToString
                ChExpiredItem.Checked = Rsloop("ActiveExpired").ToString
                ChBatchNo.Checked = Rsloop("ActiveBatchNo").ToString
                ChSerialBatchNo.Checked = Rsloop("SerialBatchNo").ToString
                ChEditUnit.Checked = Rsloop("UpdateWarehouseAuto").ToString
                ChPrintInvoice.Checked = Rsloop("PrintSalesInvoice").ToString
                ChKPriceTax.Checked = Rsloop("ChPriceTaxAdd").ToString
                ChAddWare.Checked = Rsloop("AddItemWare").ToString
                ChBarcodStock.Checked = Rsloop("BarcodeStock").ToString
                ChUserOld.Checked = Rsloop("ChangeUserDoc").ToString
                ChCustomerMobile.Checked = Rsloop("MobieCustCahsier").ToString
                ChAddCustomerCards.Checked = Rsloop("CustomerMobileCards").ToString
                ChReturnInvoiceSMS.Checked = Rsloop("RerturnInvoiceMobile").ToString
                ChkShowBatchName.Checked = Rsloop("ShowNameBatch").ToString
                ChCostCenter.Checked = Rsloop("ChCostCenter").ToString
                ChkDeleiveryPrice.Checked = Rsloop("ShowDeleiveryPrice").ToString
                ChNotShowBalanceCustomer.Checked = Rsloop("ShowBalanceCustomer").ToString
                ChDefinCustomerNo.Checked = Rsloop("EnterIndentifyCustomer").ToString
                ChDataBarnches.Checked = Rsloop("PrintHeaderBranch").ToString
                ChPostVouchares.Checked = Rsloop("PostVouchersSummary").ToString
                ' Unlike the Val calls above, this index is converted directly, so a null column
                ' throws here.
                CmbTypePayCash.SelectedIndex = Rsloop("TypeInvoicePayCash").ToString
                ChkZacatApproved.Checked = Rsloop("ZacatApproved").ToString
                CmbTypeApprovedTax.SelectedIndex = Rsloop("ZacatTypeApproved").ToString
                ChCloseOrderPos.Checked = Rsloop("CloseOrderPos").ToString

            End If
            Rsloop.Close()
            End Using
            conn.Close()
            End Using
        Catch ex As Exception
            ' Only the message is shown; execution carries on with the registry-based settings
            ' below.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

        ' Only the exact text "ar-Sa" selects index 0; any other value, including a missing entry,
        ' selects index 1.
        If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "Lang")) = "ar-Sa" Then
            DULanguege.SelectedIndex = 0
        Else
            DULanguege.SelectedIndex = 1
        End If

        ' An empty registry value falls back to DBName, so the box always shows some database
        ' name.
        If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "DBAttandance")) = "" Then
            ListBoxNameDataBase.Text = DBName
        Else
            ListBoxNameDataBase.Text = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "DBAttandance")
        End If
        ' Val gives 0 for a missing or non-numeric "SD" setting, selecting the first report type.
        CmbTypeReport.SelectedIndex = Val(Clsmain.GetSetting("SD"))

    End Function

End Class
