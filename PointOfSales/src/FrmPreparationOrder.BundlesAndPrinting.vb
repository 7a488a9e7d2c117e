' Expands a bundle item into component lines in the preparation-order grid, finds and renumbers
' grid rows, and prints the order. loadDispalyItemJoin reads the components of a parent item and
' unit from View_ItemsJoin. It either appends them to TbD, which is bound to DGVINVOICE, or
' rescales rows it has already added, which it finds through IsValisJoin. A component row carries
' its parent item in ProductItem, and IsValisJoin, IsValisJoinItem and IsValisProPrint all treat
' any ProductItem other than "0" as a component. BTNPRINTED either previews the order through
' FrmMainReport or prints it directly through a Crystal report, depending on registry settings,
' and afterwards always calls UpdateCopayInNo.
Imports System.Data.SqlClient
Imports Accounting.ClsConnection
Imports Accounting.ClsEvents
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports EInvoicingAPI
Imports ECRLIB
Imports SpanApiWrapper
Imports Accounting
Imports Reports
Imports System.Reflection.Emit
Imports cClasses

Partial Public Class FrmPreparationOrder
    ''' <summary>
    ''' Adds or updates one grid row for each component of the parent ItemID and UnitID. NewR "0"
    ''' appends new rows, and any other value rewrites the quantity and totals of matching rows. The
    ''' quantity is computed in SQL as component Quantity times Qty: a component defined with 2 per
    ''' parent and Qty "3" gives QuantityJ 6.
    ''' </summary>
    Public Sub loadDispalyItemJoin(ByVal ItemID As String, ByVal UnitID As String, ByVal Qty As String, ByVal WarID As String, ByVal NewR As String, ByVal BatchNo As String)
        Try
            Dim NameItem As String = ""
            ' The name column is chosen by UI language and its name is spliced into the SELECT
            ' text.
            If currentLanguage = "ar-Sa" Then
                NameItem = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                NameItem = "ItemNameEng"
            End If

            ' GetPrice maps the selected price list to a column name, which the query returns as
            ' PriceJ.
            Dim PrType As String = GetPrice(CmbPrice.SelectedIndex)
            Dim TNFJoin As String = ""
            Using cn As New Data.SqlClient.SqlConnection(SqlConstring)
                cn.Open()
                Dim com As New SqlClient.SqlCommand With {
                        .Connection = cn
                }
                Dim Tcode As Short = 0
                ' Rows are limited to the current branch and to JoinItem/JoinUnitID equal to the
                ' parent. Parents whose TypeItems is 5 are excluded. @WarID is echoed back as
                ' WareHouseIDJ, so every component takes the warehouse passed in.
                com.CommandText = "SELECT ItemID  As ItemIDJ," & NameItem & " as ItemName,UnitID as UnitIDJ,@WarID as WareHouseIDJ,(Quantity*@Qty) as QuantityJ,Quantity, Qty as QuantityFullJ,JoinItem As JoinItemID,JoinUnitID," & PrType & " as PriceJ,UnitPriceAverage as CostPriceJ,HidePriceJoin,HidePriceMain,AmountVan,BatchNo,TaxCode  " &
                                  "FROM View_ItemsJoin " &
                                  " where BranchID= @BranchID And JoinItem=@ItemID And JoinUnitID=@UnitID and JoinItem in (Select ItemID from items where TypeItems<>5) "
                com.Parameters.AddWithValue("@WarID", WarID)
                ' Val turns non-numeric Qty text into 0, which makes every component quantity 0.
                com.Parameters.AddWithValue("@Qty", Val(Qty))
                com.Parameters.AddWithValue("@BranchID", BranchID)
                com.Parameters.AddWithValue("@ItemID", ItemID)
                com.Parameters.AddWithValue("@UnitID", UnitID)

                Dim dr As SqlDataReader = com.ExecuteReader
                Do While dr.Read

                    If NewR = "0" Then
                        Dim drnew As DataRow
                        drnew = TbD.NewRow()
                        drnew("ItemID") = dr("ItemIDJ").ToString()
                        ' A batch number, when present, is shown after the name with " # ".
                        If dr("BatchNo").ToString = "" Then
                            drnew("CmbItemNameD") = dr("ItemName").ToString()
                        Else
                            drnew("CmbItemNameD") = dr("ItemName").ToString() + " # " + dr("BatchNo").ToString()
                        End If
                        drnew("UnitID") = dr("UnitIDJ").ToString()
                        drnew("WarehouseID") = dr("WareHouseIDJ").ToString()
                        drnew("Quantity") = dr("QuantityJ").ToString()
                        drnew("QuantityBouns") = 0

                        ' When HidePriceJoin is true the component is priced at 0, so it adds
                        ' nothing to the totals.
                        If Not CBool(dr("HidePriceJoin").ToString) Then
                            drnew("Price") = Math.Round(Val(dr("PriceJ").ToString), 4)
                        Else
                            drnew("Price") = 0
                        End If

                        drnew("TotalDetails") = Math.Round(Val(drnew("Quantity")) * Val(drnew("Price")), 4)
                        drnew("DiscountDetails") = 0
                        ' Tax is the rounded TotalDetails * AmountVan / 100, scaled by ProTax and
                        ' BranchProTax. With quantity 6, price 10 and AmountVan 15, the total is
                        ' 60 and the tax is 9 when both flags are 1. If either flag is 0, the tax
                        ' is 0.
                        drnew("TaxDetails") = Math.Round(Val(drnew("TotalDetails") * Val(dr("AmountVan").ToString()) * 0.01), 4) * Val(ProTax) * Val(BranchProTax)
                        ' TaxPerItem also drives the "!" or "/" prefix that DGVINVOICE_RowsAdded
                        ' writes.
                        drnew("TaxPerItem") = Math.Round(Val(dr("AmountVan").ToString()), 2) * Val(ProTax) * Val(BranchProTax)

                        drnew("NetDetails") = Math.Round(Val(drnew("TotalDetails")) + Val(drnew("TaxDetails")), 4)
                        drnew("QuantityFull") = Val(dr("QuantityFullJ").ToString())
                        drnew("CostPrice") = Math.Round(Val(dr("CostPriceJ").ToString()), 4)
                        drnew("OtherPrice") = 0
                        drnew("OfferItem") = 0
                        ' ProductItem holds the parent item ID, and ItemSpID and UnitSpID hold the
                        ' parent batch and unit. Together they let IsValisJoin tie a component
                        ' back to its parent.
                        drnew("ProductItem") = dr("JoinItemID").ToString()
                        drnew("SerialNo") = ""
                        drnew("NotesItem") = ""
                        drnew("EmployeeID") = EmpID
                        drnew("BatchNo") = dr("BatchNo").ToString
                        drnew("ItemSpID") = BatchNo
                        drnew("UnitSpID") = dr("JoinUnitID").ToString
                        drnew("SpeciaQty") = Val(dr("Quantity").ToString())
                        ' TaxCode is forced to "Z" whenever either tax flag is zero. ItemTaxCode
                        ' always keeps the item's own code.
                        If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                            drnew("TaxCode") = "Z"
                        Else
                            drnew("TaxCode") = dr("TaxCode").ToString
                        End If
                        drnew("AmountVan") = Math.Round(Val(dr("AmountVan").ToString), 2)
                        drnew("ItemTaxCode") = dr("TaxCode").ToString

                        TbD.Rows.Add(drnew)
                        ' DataSource is reassigned after each add so the grid shows the new row.
                        DGVINVOICE.DataSource = TbD
                    Else
                        Dim Index As Integer
                        ' IsValisJoin returns the row index as text, and it is converted to
                        ' Integer here. An empty result makes the conversion throw, so the outer
                        ' Catch ends the loop and any remaining components are not updated.
                        Index = IsValisJoin(dr("ItemIDJ").ToString, dr("UnitIDJ").ToString, dr("WareHouseIDJ").ToString, dr("BatchNo").ToString, BatchNo, ItemID, UnitID)
                        DGVINVOICE.Rows(Index).Cells("Quantity").Value = Val(dr("QuantityJ").ToString())
                        DGVINVOICE.Rows(Index).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(Index).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(Index).Cells("Price").Value), 4)
                        ' Unlike the append path, tax here is charged on total minus
                        ' DiscountDetails, because an existing row may already carry a discount.
                        DGVINVOICE.Rows(Index).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(Index).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Index).Cells("DiscountDetails").Value)) * Val(dr("AmountVan").ToString()) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                        ' Net = total - discount + tax, rounded to 4 places.
                        DGVINVOICE.Rows(Index).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(Index).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(Index).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(Index).Cells("TaxDetails").Value), 4)
                    End If


                Loop

            End Using
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Returns, as text, the index of the first component row that matches all seven keys (item,
    ''' unit, warehouse, batch, parent batch, parent item, parent unit). Returns "" when none
    ''' matches. Rows whose ProductItem is "0" are skipped.
    ''' </summary>
    Function IsValisJoin(ByVal It As String, ByVal Un As String, ByVal Wr As String, ByVal Ba As String, ByVal PrBa As String, ByVal ItemJoID As String, ByVal UnitJoID As String) As String
        Try
            IsValisJoin = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ProductItem").Value <> "0" Then
                    If row.Cells("ItemID").Value = It And row.Cells("UnitID").Value = Un And row.Cells("WareHouseID").Value = Wr And row.Cells("BatchNo").Value = Ba And row.Cells("ItemSpID").Value = PrBa And row.Cells("ProductItem").Value = ItemJoID And row.Cells("UnitSpID").Value = UnitJoID Then
                        IsValisJoin = row.Cells("ItemID").RowIndex.ToString
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns False as soon as a component row belongs to the given parent item and unit. Returns
    ''' True when there is none, including on an empty grid.
    ''' </summary>
    Function IsValisJoinItem(ByVal ItemID As String, ByVal UnitID As String) As Boolean
        Try
            IsValisJoinItem = True
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ProductItem").Value <> "0" Then
                    If row.Cells("ProductItem").Value = ItemID And row.Cells("UnitSpID").Value = UnitID Then
                        IsValisJoinItem = False
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Returns "1" when at least one component row exists and "" otherwise. BTNPRINTED uses it to
    ''' decide whether to ask about printing components.
    ''' </summary>
    Public Function IsValisProPrint() As String
        Try
            IsValisProPrint = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ProductItem").Value <> "0" Then
                    IsValisProPrint = "1"
                    Exit For

                End If
            Next

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Moves the current cell to the first column of the last row. Does nothing when the grid is
    ''' empty.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim last As Integer
                last = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(0, last)
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns the index, as text, of the first row whose ItemID equals It, or "" when there is
    ''' none.
    ''' </summary>
    Public Function IsValis(ByVal It As String) As String
        Try
            IsValis = ""
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("ItemID").Value = It Then
                    IsValis = row.Cells("ItemID").RowIndex.ToString
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Runs only when DeleteROW is empty and an item number is typed. It selects column 1 of the
    ''' matching row. When no row matches, CInt("") throws and the Catch leaves the selection
    ''' unchanged.
    ''' </summary>
    Public Sub SearchAutoItem()
        Try
            If DeleteROW = "" Then
                If CmbItemNo.Text.Trim <> "" Then
                    If DGVINVOICE.Rows.Count > 0 Then
                        DGVINVOICE.CurrentCell = DGVINVOICE(1, CInt(IsValis(CmbItemNo.Text)))
                    End If

                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Renumbers every data row from 1 on each add, skipping the placeholder new row. A row whose
    ''' TaxPerItem is 0 is prefixed with "!" and any other with "/": a third row without tax gets
    ''' "!3".
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim I As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    If Val(row.Cells("TaxPerItem").Value) = 0 Then
                        row.Cells("S").Value = "!" & I
                    Else
                        row.Cells("S").Value = "/" & I
                    End If
                    I = I + 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the saved-orders list form under the same MDI parent and then closes this form.
    ''' MdiParent is copied before Close, while this form's parent is still set.
    ''' </summary>
    Sub BTNFINDRECORD()
        Dim f As New FrmReportOfPrearationOrder
        f.MdiParent = Me.MdiParent
        Me.Close()
        f.Show()
    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    Public Function BTNPRINTED()
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
        Try
            Dim sSql As String = ""
            Dim DT As New DSReport
            Dim rpt As New FrmMainReport
            Dim rptnum As String = ""
            ' Preview is used when ChprintQuotation is "True" or Chprintinvoice is "False". Any
            ' other combination prints directly.
            If CStr(GetRegValue(GetApplicationName(), "ChprintQuotation")) = "True" Or CStr(GetRegValue(GetApplicationName(), "Chprintinvoice")) = "False" Then
                ' When components exist the user is asked. Yes keeps all rows. No keeps only
                ' non-component rows plus components with a non-zero price.
                If IsValisProPrint() = "1" Then
                    If MessageBox.Show(GetMsg("ItemJoinPrint"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' In this path the values are embedded as quoted literals through
                        ' SqlStringLiteral, because ClsReport receives only the SQL text.
                        sSql = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" + SqlStringLiteral(TxtID.Text) + "  and BranchID=" + SqlStringLiteral(BranchID) + " Order By ID"
                    Else
                        sSql = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" + SqlStringLiteral(TxtID.Text) + "  and BranchID=" + SqlStringLiteral(BranchID) + " and (ProductItem='0' Or Price<>0) Order By ID"
                    End If
                Else
                    sSql = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=" + SqlStringLiteral(TxtID.Text) + "  and BranchID=" + SqlStringLiteral(BranchID) + " Order By ID"
                End If


                Dim R As String = ""
                Dim ObjRpt As New ClsReport
                If currentLanguage = "ar-Sa" Then
                    R = Application.StartupPath & "\PrearationOrder.rpt"
                ElseIf currentLanguage = "en-Us" Then
                    R = Application.StartupPath & "\PrearationOrderEng.rpt"
                End If
                ObjRpt.SetvaluesForReport(sSql, DT, R, "ViewAllInvoice_InvoiceDetails")

                ' ChprintPreparation chooses report number "2" or "14" for GetValueHi.
                If CStr(GetRegValue(GetApplicationName(), "ChprintPreparation")) = "True" Then
                    rptnum = "2"
                Else
                    rptnum = "14"
                End If

                ' Sets FrmValueDetials on the report form to "PreparationOrderNo" followed by
                ' BranchCodeNo, "_" and the invoice number.
                rpt.FrmValueDetials = "PreparationOrderNo" & BranchCodeNo & "_" & TxtInvoiceNo.Text

                ' A TxtNet masked with "*" passes False as the last GetValueHi argument. Otherwise
                ' it passes True. The amount in words is built per language.
                If TxtNet.PasswordChar = "*" Then
                    If currentLanguage = "ar-Sa" Then
                        rpt.GetValueHi(rptnum, Clsmain.tafketArb(GetDis(TxtNet.Text), CurrName, PartCurr), False)
                    ElseIf currentLanguage = "en-Us" Then
                        rpt.GetValueHi(rptnum, Clsmain.tafketEng(GetDis(TxtNet.Text), CurrName, PartCurr), False)
                    End If
                Else
                    If currentLanguage = "ar-Sa" Then
                        rpt.GetValueHi(rptnum, Clsmain.tafketArb(GetDis(TxtNet.Text), CurrName, PartCurr), True)
                    ElseIf currentLanguage = "en-Us" Then
                        rpt.GetValueHi(rptnum, Clsmain.tafketEng(GetDis(TxtNet.Text), CurrName, PartCurr), True)
                    End If
                End If

                rpt.Show()
            Else
                ' Printing is disabled during the direct print and re-enabled at the end or in the
                ' Catch.
                BtnPrint.Enabled = False
                Using cnReport As New SqlConnection(SqlConstring)
                    If IsValisProPrint() = "1" Then
                        If MessageBox.Show(GetMsg("ItemJoinPrint"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' Same row filter as the preview path, but with SQL parameters instead
                            ' of literals.
                            sSql = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode  and BranchID=@BranchID" + " Order By ID"
                        Else
                            sSql = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode  and BranchID=@BranchID" + " and (ProductItem='0' Or Price<>0) Order By ID"
                        End If
                    Else
                        sSql = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode=@InvoiceCode  and BranchID=@BranchID" + " Order By ID"
                    End If


                    Dim da2 As New SqlDataAdapter(sSql, cnReport)
                    da2.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                    da2.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                    da2.Fill(DT, "ViewAllInvoice_InvoiceDetails")
                    ' With PrintBranch "True", the header comes from the branch row (BWType 0),
                    ' aliased to the ViewCompanyData column names so the same report table is
                    ' filled. Otherwise company-wide data is used. @BranchID is added in both
                    ' cases, and the company query does not reference it.
                    If PrintBranch = "True" Then
                        sSql = "SELECT 0 as CompanyCode,CountryID,CityID,BWMobile as Phone,BWFax as Fax,(Select Emails from CompanyInformation) as Emails,BWZip as PBox,BWBrWaName as CINameArb,BWBrWaNameEng as CINameEng,BWAddress as CIAddressArb,BWAddressEng as CIAddressEng, BWImage as CIImage, BWVatNo as CIVATNo,CConNameEng,CConNameArb,CityNameArb,CityNameEng,BWBulidNo as CIBulidNo,BWIdnitityNo as TypeDefiNo,BWExtraNo as CIExtraNo,BWIDistrict as CIDistrict from View_BranchData Where BWCode=@BranchID and BWType=0"
                    Else
                        sSql = "SELECT CompanyCode,CountryID,CityID,Phone,Fax,Emails,PBox,CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,CIVATNo,CIBulidNo,TypeDefiNo,CIExtraNo,CIDistrict FROM ViewCompanyData"
                    End If
                    Dim da22 As New SqlDataAdapter(sSql, cnReport)
                    da22.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
                    da22.Fill(DT, "ViewCompanyData")
                    Dim str As String = ""
                    If currentLanguage = "ar-Sa" Then
                        str = Application.StartupPath & "\PrearationOrder.rpt"
                    ElseIf currentLanguage = "en-Us" Then
                        str = Application.StartupPath & "\PrearationOrderEng.rpt"
                    End If

                    ' Report and paramFields are shared form fields. The report must be loaded and
                    ' given its data before its parameter fields are read.
                    Report.Load(str)
                    Report.SetDataSource(DT)
                    paramFields = Report.DataDefinition.ParameterFields
                    SetParameter(paramFields, "Per", 1)
                    If currentLanguage = "ar-Sa" Then
                        SetParameter(paramFields, "Per1", Clsmain.tafketArb(GetDis(TxtNet.Text), CurrName, PartCurr))
                    ElseIf currentLanguage = "en-Us" Then
                        SetParameter(paramFields, "Per1", Clsmain.tafketEng(GetDis(TxtNet.Text), CurrName, PartCurr))
                    End If
                    ' Each optional parameter is set inside its own Try, so a report that lacks it
                    ' still prints.
                    Try
                        SetParameter(paramFields, "User", UserNameEnter)
                    Catch ex As Exception

                    End Try


                    Try
                        If TxtNet.PasswordChar = "*" Then
                            SetParameter(paramFields, "CO", False)
                        Else
                            SetParameter(paramFields, "CO", True)
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        SetParameter(paramFields, "DeP", Val(Price3D))
                    Catch ex As Exception
                    End Try
                    Report.PrintOptions.NoPrinter = False
                    Report.PrintOptions.PrinterName = GetRegValue(Clsmain.GetApplicationName(), "printinvoice")
                    Dim Siz As Double
                    ' The sizeprintinvoice value maps 1 to A4, 2 to A5 landscape, 3 to Letter and
                    ' 4 to a size looked up by GetPapersizeID. Any other value keeps the report's
                    ' own layout.
                    Siz = Val(GetRegValue(GetApplicationName(), "sizeprintinvoice"))
                    If Siz = 1 Then
                        Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
                    ElseIf Siz = 2 Then
                        Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA5
                        Report.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Landscape
                    ElseIf Siz = 3 Then
                        Report.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperLetter
                    ElseIf Siz = 4 Then
                        Report.PrintOptions.PaperSize = GetPapersizeID(Report.PrintOptions.PrinterName.ToString, "lanmebex")
                    End If
                    ' Prints one collated copy, with start and end page 0 for all pages, to the
                    ' printer named by printinvoice.
                    Report.PrintToPrinter(1, True, 0, 0)

                End Using
            End If
            ' Runs after either the preview or the direct print, passing the invoice number,
            ' branch and code "38".
            UpdateCopayInNo(TxtInvoiceNo.Text, BranchID, "38")
            BtnPrint.Enabled = True

        Catch ex As Exception
            BtnPrint.Enabled = True
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Wraps the value in single quotes and doubles any embedded quote, so O'Neil becomes
    ''' 'O''Neil'. Nothing becomes ''.
    ''' </summary>
    Private Shared Function SqlStringLiteral(ByVal value As String) As String
        Return "'" & If(value, "").Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Enter is swallowed in these five controls so the key press goes no further.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown, CmbPrice.KeyDown, CmbTypeInvoice.KeyDown, CmbFund.KeyDown, CmbNameCustomers.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

End Class
