' Applies timed item offers while sales lines are added, and prints receipts and per-printer or
' per-group slips for the point-of-sale invoice form. Adding a line first runs GetOffer, which
' loads a quantity offer (PayType 2) into the shared ObOffer array. The quantity is then rounded
' to the offer lot, and GetOfferDiscount applies any discount entry (PayType 0) to the price and
' discount boxes before the row is written to TbD. GetOfferPrice then re-checks every grid row
' that carries an offer number. Printing loads a Crystal Reports file chosen by the current
' language into the shared Report object, and LoadDisplayPrinters calls BTNPRINTEDMULTYPRINTER
' once for each distinct printer or group value among the invoice's lines.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports BasicData.ClsClasses
Imports Classes.Classes
Imports Classes.ClsMain
Imports CrystalDecisions.CrystalReports.Engine
Imports EInvoiceZatca
Imports PointOfSales.ModPointOfSales

Partial Public Class FrmSalesInvoicesLocalPos
    Inherits Form

    ''' <summary>
    ''' Looks up an active discount entry (PayType 0) for the item and unit, and does nothing when
    ''' OfferItems is "0". On a match, its price replaces TxtPrice and its per-unit discount is
    ''' scaled by the quantity. With no match, both boxes keep what they held. Errors are swallowed,
    ''' so a failed lookup leaves the line at its current price.
    ''' </summary>
    Public Sub GetOfferDiscount(ItemsID As String, UnitID As String, BatchNo As String)
        Try
            If OfferItems = "0" Then
                Return
            End If
            Dim OfID = ""
            Dim Qty As Short = 0
            Dim dtoffer As New DataTable
            ' The present minute is formatted as yyyy/MM/dd HH:mm and compared as text against
            ' start date plus TimeIN and end date plus TimeDelivery. The match therefore relies on
            ' those columns using the same text layout, and only entries of the current branch and
            ' financial period are searched.
            Ad = New SqlDataAdapter("Select Price,DiscountDetails from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=0", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", ItemsID)
            Ad.SelectCommand.Parameters.AddWithValue("@UnitID", UnitID)
            cmd = New SqlCommandBuilder(Ad)
            dtoffer.Clear()
            Ad.Fill(dtoffer)
            ' Only the first returned row is used, and with no ORDER BY the database decides which
            ' of several matches that is.
            If dtoffer.Rows.Count > 0 Then
                TxtPrice.Text = Val(dtoffer.Rows(0).Item("Price").ToString)
                ' Discount is per unit times quantity. For example, 2.5 × 4 = 10. This uses the
                ' quantity as it stands after BtnAddItem rounds it to the offer multiple.
                TxtDiscountItems.Text = Math.Round(Val(dtoffer.Rows(0).Item("DiscountDetails").ToString) * Val(TxtQty.Text), 4)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' With T = "D", a first pass releases offers that no longer qualify. A row marked St "1" whose
    ''' quantity has fallen below its lot quantity QuantityS returns to St 0 with no group number.
    ''' If that row has an offer number, its discount is also cleared and its tax and net are
    ''' recomputed. A second pass always runs: each row with a nonzero offer number and St 0 is
    ''' passed to IsValisIndexPriceZero when its PriceS is 0, and to IsValisIndexPriceStand
    ''' otherwise.
    ''' </summary>
    Public Sub GetOfferPrice(T As String)
        If T = "D" Then
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                If r.Cells("St").Value = "1" Then
                    If Val(r.Cells("Quantity").Value) < Val(r.Cells("QuantityS").Value) Then
                        r.Cells("St").Value = 0
                        r.Cells("SGroNo").Value = ""
                        If Val(r.Cells("SNo").Value) <> 0 Then
                            r.Cells("DiscountDetails").Value = 0
                            ' Tax is (total − discount) × TaxPerItem × 0.01, rounded, then
                            ' multiplied by BranchProTax, so a BranchProTax of 0 gives no tax. For
                            ' example, total 40, discount 0, TaxPerItem 15 and BranchProTax 1 give
                            ' a tax of 6 and a net of 46.
                            r.Cells("TaxDetails").Value = Math.Round((Val(r.Cells("TotalDetails").Value) - Val(r.Cells("DiscountDetails").Value)) * Val(r.Cells("TaxPerItem").Value) * 0.01, 4) * Val(BranchProTax)
                            r.Cells("NetDetails").Value = Math.Round(Val(r.Cells("TotalDetails").Value) - Val(r.Cells("DiscountDetails").Value) + Val(r.Cells("TaxDetails").Value), 4)
                        End If

                    End If
                End If
            Next
        End If
        For Each sr As DataGridViewRow In DGVINVOICE.Rows
            If Val(sr.Cells("SNo").Value) <> 0 Then
                If Val(sr.Cells("St").Value) = 0 Then
                    If Val(sr.Cells("PriceS").Value) = 0 Then
                        IsValisIndexPriceZero(sr.Cells("SNo").Value)
                    Else
                        IsValisIndexPriceStand(sr.Cells("SNo").Value)
                    End If

                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adds the chosen item as a new grid line. When IsValis returns a non-empty value for the same
    ''' item, unit and warehouse, that value goes to EditInvoice instead. Both paths end by
    ''' re-checking offers, totalling, refreshing and clearing the entry boxes for the next item.
    ''' Nothing happens when validation fails, and errors are shown in a message box.
    ''' </summary>
    Private Sub BtnAddItem()
        DataGridView2.Visible = False
        Dim Sort As Integer = 0
        If CmbItemNo.Text.Trim = "" Then
            CmbItemNo.Focus()
            Return
        End If

        Try
            If ValidationsData() = False Then
            Else
                If IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, "") = "" Then
                    Dim dr As DataRow = TbD.NewRow
                    dr("ItemID") = CmbItemNo.Text
                    dr("CmbItemNameD") = CmbItemName.Text
                    ' GetOffer fills ObOffer here; the lot rounding below and the SNo, QuantityS
                    ' and PriceS cells read it.
                    GetOffer(CmbItemNo.Text, CmbUnitName.SelectedValue)
                    dr("UnitID") = CmbUnitName.SelectedValue
                    dr("WarehouseID") = Val(CmbWarehoseName.SelectedValue)
                    If ObOffer(0) <> "0" Then
                        ' With an active offer, the quantity is rounded down to whole lots. For
                        ' example, 7 with a lot of 3 gives Floor(7 / 3) × 3 = 6. A quantity below
                        ' one lot becomes 1.
                        If Val(TxtQty.Text) >= Val(ObOffer(1)) Then
                            TxtQty.Text = Math.Floor(Val(TxtQty.Text) / ObOffer(1)) * Val(ObOffer(1))
                        Else
                            TxtQty.Text = 1
                        End If
                    End If
                    ' This must run after the quantity is rounded and before the row's amounts are
                    ' set, because it overwrites TxtPrice and TxtDiscountItems used below.
                    GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, "")
                    ' Only the total is recomputed here, as quantity × price; discount, tax and
                    ' net are copied from their boxes.
                    dr("Quantity") = Val(TxtQty.Text).ToString
                    dr("Price") = Math.Round(Val(TxtPrice.Text), 4)
                    dr("TotalDetails") = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text), 4)
                    dr("DiscountDetails") = Math.Round(Val(TxtDiscountItems.Text), 4)
                    dr("TaxDetails") = Math.Round(Val(TxtTaxItem.Text), 4)
                    dr("TaxPerItem") = Val(TxtTaxPerItem.Text).ToString
                    dr("NetDetails") = Math.Round(Val(TxtNetItems.Text), 4)
                    dr("QuantityFull") = Val(TxtQtyFill.Text).ToString
                    dr("CostPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                    dr("OtherPrice") = Math.Round(Val(TxtCostPrice.Text), 4)
                    dr("NotesItem") = ItemsNotes
                    dr("ProductItem") = 0
                    dr("OfferItem") = 0
                    dr("BatchNo") = ""
                    dr("ItemSpID") = ""
                    ' The offer number, lot quantity and offer price travel with the row. St "0"
                    ' is the state that GetOfferPrice's second pass acts on.
                    dr("SNo") = ObOffer(0)
                    dr("QuantityS") = ObOffer(1)
                    dr("PriceS") = ObOffer(2)
                    dr("St") = "0"
                    dr("TaxCode") = TxtTaxCode.Text
                    TbD.Rows.Add(dr)
                    DGVINVOICE.DataSource = TbD
                    GetOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, "")
                    DisplayLEDCustomerWelcome("P", dr("NetDetails"))
                    ClearText()
                    MoveRow(1)
                Else
                    ' An existing line gets no lot rounding, so the discount lookup scales by
                    ' TxtQty as entered.
                    GetOfferDiscount(CmbItemNo.Text, CmbUnitName.SelectedValue, "")
                    EditInvoice(IsValis(CmbItemNo.Text, CmbUnitName.SelectedValue, CmbWarehoseName.SelectedValue, ""))
                    GetOfferFree(CmbItemNo.Text, CmbUnitName.SelectedValue, "")
                    ClearText()
                End If
                ' With "S", only the second pass of GetOfferPrice runs, re-checking every offer
                ' row after this change.
                GetOfferPrice("S")
                SUMTotal()
                FillData()
                EnbledDG()
                DeleteROW = ""
                ClearText()
                CmbItemNo.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Puts the current cell on column 4 of the last grid row so the newest line is selected. Any
    ''' error from setting the cell is ignored.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)

        Try

            If DGVINVOICE.Rows.Count > 0 Then
                Dim rowindex As Integer = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(4, rowindex)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reads the first active quantity offer (PayType 2) for the item and unit into ObOffer. Index
    ''' 0 gets the offer's InvoiceID, 1 the lot quantity rounded to 3 places, and 2 the offer price
    ''' rounded to 4 places. A nonzero UpdatePrice stores 0 as the price, which routes the row to
    ''' IsValisIndexPriceZero in GetOfferPrice. No match, or any error, sets all three to 0.
    ''' </summary>
    Public Function GetOffer(ItemsID As String, UnitsID As String)
        Dim Cn1 As New SqlConnection
        Dim Dr As SqlDataReader = Nothing
        Try
            Cn1.ConnectionString = SqlConstring
            Cn1.Open()
            Dim Cmd1 As New SqlCommand
            Cmd1.Connection = Cn1
            Dim Qty As Short = 0
            Cmd1.CommandText = "Select Quantity,Price,InvoiceID,UpdatePrice from ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=21 and ItemID=@ItemID and UnitID=@UnitID and '" & Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateGr +' '+ TimeIN AND DateEnd +' '+ TimeDelivery and PayType=2"
            Cmd1.Parameters.AddWithValue("@ItemID", ItemsID)
            Cmd1.Parameters.AddWithValue("@UnitID", UnitsID)
            Dr = Cmd1.ExecuteReader
            If Dr.Read Then
                ObOffer(0) = Dr.Item("InvoiceID").ToString
                ObOffer(1) = Math.Round(Val(Dr.Item("Quantity").ToString), 3)
                If Val(Dr.Item("UpdatePrice").ToString) = 0 Then
                    ObOffer(2) = Math.Round(Val(Dr.Item("Price").ToString), 4)
                Else
                    ObOffer(2) = 0
                End If

            Else
                ObOffer(0) = 0
                ObOffer(1) = 0
                ObOffer(2) = 0
            End If
            Cmd1.Dispose()
            Cn1.Close()
            Dr.Close()
            ' Callers read ObOffer directly. On an exception this returns Nothing and ObOffer
            ' is reset to no offer.
            Return ObOffer
        Catch ex As Exception
            ObOffer(0) = 0
            ObOffer(1) = 0
            ObOffer(2) = 0
        Finally
            If Dr IsNot Nothing Then Dr.Close()
            Cn1.Close()
        End Try
    End Function
    ''' <summary>
    ''' Walks all rows on every add, not just the new ones, so column S is renumbered 1, 2, 3 … in
    ''' grid order. Each row's colour is also reset, pink for ProductItem "1" and WhiteSmoke
    ''' otherwise. The new-row placeholder is skipped, and an exception silently stops the walk,
    ''' leaving later rows as they were.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim Sort As Integer = 1
            For Each Dg As DataGridViewRow In DGVINVOICE.Rows
                If Not Dg.IsNewRow Then
                    If Dg.Cells("ProductItem").Value.ToString = "1" Then
                        Dg.DefaultCellStyle.BackColor = Color.Pink
                    Else
                        Dg.DefaultCellStyle.BackColor = Color.WhiteSmoke
                    End If
                    Dg.Cells("S").Value = Sort
                    Sort += 1
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Opens FrmReportOfSalesInvoices under this form's MDI parent, closing this form before the
    ''' new one is shown.
    ''' </summary>
    Public Sub BTNFINDRECORD()
        Dim FindRecord As New FrmReportOfSalesInvoices
        FindRecord.MdiParent = Me.MdiParent
        Me.Close()
        FindRecord.Show()

    End Sub

    ''' <summary>
    ''' Prints the saved invoice whose code is in TxtID for this branch, using only lines with
    ''' ProductItem '0'. When a printcashier1 printer is configured, it prints either the full
    ''' receipt or, per the CUPE flags, per-printer or per-group slips. The Sales flag may add
    ''' per-printer slips afterwards. Errors are shown under the HeaderRepN caption.
    ''' </summary>
    Public Function BTNPRINTEDC()
        Try

            Dim strSQL As String = ""
            Dim Cn As New SqlConnection
            Cn.ConnectionString = SqlConstring
            Dim Ds As New Reports.DSReport
            strSQL = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=" & BranchID & " and ProductItem='0'"
            Dim daR As New SqlDataAdapter(strSQL, Cn)
            daR.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            ' Fill opens and closes the connection itself, so Cn is never opened explicitly.
            daR.Fill(Ds, "ViewAllInvoice_InvoiceDetails")

            Dim MyReportt As String = ""
            ' Only ar-Sa and en-Us choose a report file. Any other language leaves the path empty,
            ' so Report.Load fails and the inner catch shows the error.
            If currentLanguage = "ar-Sa" Then

                MyReportt = Application.StartupPath() & "\SalesInvoicesCash1.rpt"
            ElseIf currentLanguage = "en-Us" Then


                MyReportt = Application.StartupPath() & "\SalesInvoicesCash1Eng.rpt"
            End If
            Dim FooterCashier As String = ""
            Dim PrintedPerPrinter As Boolean = False
            FooterCashier += GetRegValue(GetApplicationName(), "CashierFooter")
            If GetRegValue(GetApplicationName(), "printcashier1") <> "" Then

                ' CUPE1 takes precedence, printing per-printer slips. CUPE2 prints per-group slips
                ' instead of the receipt. An empty or non-boolean value counts as not set.
                If RegFlag("CUPE1") Or RegFlag("CUPE2") Then
                    If RegFlag("CUPE1") Then
                        LoadDisplayPrinters("0")
                        PrintedPerPrinter = True
                    Else
                        LoadDisplayPrinters("1")
                    End If

                Else

                    Try
                        Report.Load(MyReportt)
                        Report.SetDataSource(Ds)

                        ' Per is 0, Per1 is the company print name and Per2 is the footer; each
                        ' report in this class sets these same three parameters.
                        paramFields = Report.DataDefinition.ParameterFields
                        SetParameter(paramFields, "Per", 0)
                        SetParameter(paramFields, "Per1", NameComPrint)
                        SetParameter(paramFields, "Per2", FooterCashier)
                        Report.PrintOptions.NoPrinter = False
                        Report.PrintOptions.PrinterName = GetRegValue(GetApplicationName(), "printcashier1")
                        ' Prints one collated copy, with start and end page 0 meaning every page.
                        Report.PrintToPrinter(1, True, 0, 0)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
                    End Try
                End If

            End If

            ' The Sales flag prints per-printer kitchen slips, unless the branch above has
            ' already printed them.
            If Not PrintedPerPrinter AndAlso RegFlag("Sales") Then
                LoadDisplayPrinters("0")

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' Prints the held order for the table in TxtTableNo, meaning lines with FrmValue 29, BookMark
    ''' 'True' and that table number. It returns at once without a table number. Otherwise it closes
    ''' the form at the end even when no held lines are found, first calling GetSaveExit(1) if
    ''' permission 629 is granted.
    ''' </summary>
    Public Sub BTNPRINTSITE()
        Try
            If TxtTableNo.Text = "" Then
                Return
            End If

            Dim FooterCashier As String = GetRegValue(GetApplicationName(), "CashierFooter")
            Dim strSQL As String = ""
            Dim Cn As New SqlConnection
            Cn.ConnectionString = SqlConstring
            Dim Ds As New Reports.DSReport
            strSQL = "Select * from ViewAllInvoice_InvoiceDetails where ProductItem='0' and  BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue=" & 29 & " and BookMark='" & "True" & "' and TablePosNo=@TablePosNo and TablePosNo<>0"


            Dim daR As New SqlDataAdapter(strSQL, Cn)
            daR.SelectCommand.Parameters.AddWithValue("@TablePosNo", TxtTableNo.Text)
            Ds.Clear()

            daR.Fill(Ds, "ViewAllInvoice_InvoiceDetails")
            If Ds.Tables("ViewAllInvoice_InvoiceDetails").Rows.Count > 0 Then
                ' Builds the company header with branch values taking over. Phone and fax get the
                ' branch number appended after ' - ', and the branch image replaces the company
                ' image when it is not NULL. The branch VAT number replaces the company one unless
                ' it is an empty string.
                strSQL = "SELECT CompanyCode,CountryID,CityID,Phone +' - '+ (Select BWPhone from BranchsAndWarehouse where BWCode=" & BranchID & ") as Phone," _
                    & "Fax +' - ' +(Select BWFax from BranchsAndWarehouse where BWCode=" & BranchID & ") as Fax," _
                     & "Emails,PBox,Case when (Select BWImage from BranchsAndWarehouse where BWCode=" & BranchID & ") IS NOT Null then (Select BWImage from BranchsAndWarehouse where BWCode=" & BranchID & ") else CIImage End  as CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng as CINameEng,CIAddressEng,CConNameEng,CConNameArb," _
                    & "CIAddressArb,Case When (Select BWVatNo from BranchsAndWarehouse where BWCode=" & BranchID & ")='' then CIVATNo else (Select BWVatNo from BranchsAndWarehouse where BWCode=" & BranchID & ") End as CIVATNo " _
                    & "FROM ViewCompanyData"

                Dim da As New SqlDataAdapter(strSQL, Cn)
                da.Fill(Ds, "ViewCompanyData")

                Dim MyReportt As String = ""
                If currentLanguage = "ar-Sa" Then

                    MyReportt = Application.StartupPath() & "\SalesInvoicesCashTemp.rpt"
                ElseIf currentLanguage = "en-Us" Then


                    MyReportt = Application.StartupPath() & "\SalesInvoicesCashTempEng.rpt"
                End If
                Report.Load(MyReportt)
                Report.SetDataSource(Ds)
                paramFields = Report.DataDefinition.ParameterFields
                SetParameter(paramFields, "Per", 0)
                SetParameter(paramFields, "Per1", NameComPrint)
                SetParameter(paramFields, "Per2", FooterCashier)

                ' The report goes to a printer only when printcashier is set. UpdateCopayNo runs
                ' only after that print, using the first held line's InvoiceID.
                If GetRegValue(GetApplicationName(), "printcashier") <> "" Then
                    Report.PrintOptions.NoPrinter = False
                    Report.PrintOptions.PrinterName = GetRegValue(GetApplicationName(), "printcashier")
                    Report.PrintToPrinter(1, True, 0, 0)
                    UpdateCopayNo(Ds.Tables("ViewAllInvoice_InvoiceDetails").Rows(0)("InvoiceID"), BranchID, "29", TxtTableNo.Text)
                End If

            End If
            Cn.Close()
            If ClsPer.HasPermission(PermissionString, 629) = True Then
                GetSaveExit(1)
            End If
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Prints one slip with only the invoice lines of one group. With P "0", T is a printer name:
    ''' lines whose PrinterBar column equals T are printed on printer T itself. With P "1", T is an
    ''' MDCodeGroup value, and the slip goes to the printcashier1 printer if one is set. Any other P
    ''' leaves the query empty, so Fill fails and the error is shown.
    ''' </summary>
    Public Function BTNPRINTEDMULTYPRINTER(ByVal T As String, ByVal Footer As String, ByVal P As String)
        Try

            Dim strSQL As String = ""
            Dim Cn As New SqlConnection
            Cn.ConnectionString = SqlConstring
            Dim Ds As New Reports.DSReport
            If P = "0" Then
                ' PrinterBar is spliced in as a column name and must name a column of the view;
                ' only the compared value is a parameter.
                strSQL = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=" & BranchID & " and " & PrinterBar & "=@GroupValue and ProductItem='0'"

            ElseIf P = "1" Then
                strSQL = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode and BranchID=" & BranchID & " and " & "MDCodeGroup" & "=@GroupValue and ProductItem='0'"

            End If
            Dim daR As New SqlDataAdapter(strSQL, Cn)
            daR.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            ' If(T, "") sends an empty string when T is Nothing.
            daR.SelectCommand.Parameters.AddWithValue("@GroupValue", If(T, ""))
            daR.Fill(Ds, "ViewAllInvoice_InvoiceDetails")

            Dim MyReportt As String = ""
            If currentLanguage = "ar-Sa" Then

                MyReportt = Application.StartupPath() & "\SalesInvoicesCashSubLocal.rpt"
            ElseIf currentLanguage = "en-Us" Then


                MyReportt = Application.StartupPath() & "\SalesInvoicesCashSubLocalEng.rpt"
            End If
            Report.Load(MyReportt)
            Report.SetDataSource(Ds)
            paramFields = Report.DataDefinition.ParameterFields
            SetParameter(paramFields, "Per", 0)
            SetParameter(paramFields, "Per1", NameComPrint)
            SetParameter(paramFields, "Per2", Footer)
            If P = "0" Then

                Report.PrintOptions.NoPrinter = False
                Report.PrintOptions.PrinterName = T
                Report.PrintToPrinter(1, True, 0, 0)
            ElseIf P = "1" Then
                If GetRegValue(GetApplicationName(), "printcashier1") <> "" Then
                    Report.PrintOptions.NoPrinter = False
                    Report.PrintOptions.PrinterName = GetRegValue(GetApplicationName(), "printcashier1")
                    Report.PrintToPrinter(1, True, 0, 0)
                End If
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' Finds the distinct values of the PrinterBar column (T "0") or of MDCodeGroup (T "1") among
    ''' the invoice's ProductItem '0' lines. It prints one slip per non-empty value through
    ''' BTNPRINTEDMULTYPRINTER, each with the registry cashier footer. For example, lines tagged
    ''' Kitchen, Kitchen, Bar and blank give two slips, in whatever order the query returns them.
    ''' This method swallows its own errors, while each slip reports its own.
    ''' </summary>
    Public Function LoadDisplayPrinters(ByVal T As String)
        Dim Cn1 As New SqlConnection
        Dim Dr As SqlDataReader = Nothing
        Try

            Dim FooterCashier As String
            FooterCashier = GetRegValue(GetApplicationName(), "CashierFooter")
            Cn1.ConnectionString = SqlConstring
            Cn1.Open()
            Dim Cmd1 As New SqlCommand
            Cmd1.Connection = Cn1
            If T = "0" Then
                Cmd1.CommandText = "SELECT InvoiceCode," & PrinterBar & " as PrintName from ViewAllInvoice_InvoiceDetails WHERE   InvoiceCode=@InvoiceCode and BranchID=" & BranchID & " and ProductItem='0'  group by InvoiceCode," & PrinterBar & " "

            ElseIf T = "1" Then
                Cmd1.CommandText = "SELECT InvoiceCode,MDCodeGroup from ViewAllInvoice_InvoiceDetails WHERE   InvoiceCode=@InvoiceCode and BranchID=" & BranchID & " and ProductItem='0'  group by InvoiceCode,MDCodeGroup "

            End If
            Cmd1.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            Dr = Cmd1.ExecuteReader
            ' Each slip fills through its own new connection, so the reader still open on Cn1 does
            ' not block it.
            While Dr.Read
                If T = "0" Then
                    If Dr.Item("PrintName").ToString <> "" Then

                        BTNPRINTEDMULTYPRINTER(Dr.Item("PrintName").ToString, FooterCashier, T)

                    End If

                ElseIf T = "1" Then
                    If Dr.Item("MDCodeGroup").ToString <> "" Then

                        BTNPRINTEDMULTYPRINTER(Dr.Item("MDCodeGroup").ToString, FooterCashier, T)

                    End If

                End If

            End While


            Cmd1.Dispose()
            Dr.Close()
            Cn1.Close()


        Catch ex As Exception
        Finally
            If Dr IsNot Nothing Then Dr.Close()
            Cn1.Close()
        End Try

    End Function


End Class
