' Handles keyboard flow, per-line price arithmetic and the loading of an earlier sale into this
' return screen. Pressing Enter moves focus from field to field. Enter on the unit box, or a click
' on a row of the unit grid, sets the quantity and calls BtnAddItem. BtnBrowseOrder opens a report
' dialog; when PosNo is not "0" afterwards, LoadDispayInvoices reads the sale, asks ReturnInvoice
' whether a return already points at it, and fills the customer fields. It then runs FillGridAdju
' and SUMTotal. PointPerDiscount, BookID, CustomerID, ClsCust and the TbU unit table are
' form-level state shared with the other members.
Imports Classes
Imports System.ComponentModel
Imports System.Resources
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Partial Public Class FrmSalesInvoicesReturnPos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a percent entry in s into an amount in TxtDiscountItems and returns no value. If s has
    ''' no "%", nothing changes.
    ''' </summary>
    Public Function ShowAmountPercent(ByVal s As String)
        Dim sAmp = s.ToString().Split("%")
        ' The split yields more than one part only when s holds at least one "%".
        If sAmp.Length - 1 > 0 Then
            ' These compare the numbers read by Val. When the text before "%" is not above 0, the
            ' text after it is used. For example, qty 2, price 50 and "10%" gives 10.
            If Val(sAmp(0)) > 0 Then
                ' Writing TxtDiscountItems raises TxtQty_TextChanged, because it handles that box
                ' too, so tax and net are recomputed from the new amount.
                TxtDiscountItems.Text = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text) * CDbl(sAmp(0)) * 0.01, 4)
            ElseIf Val(sAmp(1)) > 0 Then
                TxtDiscountItems.Text = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text) * CDbl(sAmp(1)) * 0.01, 4)
            Else
                ' Neither side of "%" reads above 0, so the discount becomes 0.
                TxtDiscountItems.Text = 0
            End If
        End If
    End Function
    ''' <summary>
    ''' Runs on every change to quantity, price or discount and rewrites tax and net. Any exception
    ''' is swallowed, so half-typed text leaves the earlier values in place.
    ''' </summary>
    Private Sub TxtQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtQty.TextChanged, TxtDiscountItems.TextChanged, TxtPrice.TextChanged
        Try
            ' Tax is taken on the amount after discount. A percent discount is first turned into
            ' an amount the same way as for the net below.
            Dim DiscountParts = TxtDiscountItems.Text.Split("%")
            Dim DiscAmount As Double = Val(TxtDiscountItems.Text)
            If DiscountParts.Length - 1 > 0 Then
                ' The test is a string comparison, not a numeric one. With "10%", part 0 is "10",
                ' which is not below "0", so 10 is used. With "%10", part 0 is empty, which sorts
                ' below "0", so part 1 is used.
                DiscAmount = Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(If(DiscountParts(0) >= "0", DiscountParts(0), DiscountParts(1))) * 0.01
            End If
            ' TxtTaxPerItem is a percent of the discounted amount. For qty 2, price 50, discount
            ' "10%" and tax 15: DiscAmount = 2*50*10*0.01 = 10, and tax = (100-10)*15*0.01 = 13.5.
            TxtTaxItem.Text = Math.Round(((Val(TxtPrice.Text) * Val(TxtQty.Text)) - DiscAmount) * Val(TxtTaxPerItem.Text) * 0.01, 4)

            Dim s As String = TxtDiscountItems.Text
            Dim sAmp = s.ToString().Split("%")
            If sAmp.Length - 1 > 0 Then
                If sAmp(0) >= "0" Then
                    ' Same numbers as above give net = 100 - 10 + 13.5 = 103.5, rounded to 4
                    ' places.
                    TxtNetItems.Text = Math.Round(((Val(TxtPrice.Text) * Val(TxtQty.Text)) - Val((Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(sAmp(0)) * 0.01)) + Val(TxtTaxItem.Text)), 4)
                Else
                    TxtNetItems.Text = Math.Round(((Val(TxtPrice.Text) * Val(TxtQty.Text)) - Val((Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(sAmp(1)) * 0.01)) + Val(TxtTaxItem.Text)), 4)
                End If
            Else
                ' With no "%", the discount is a plain amount. Qty 2, price 50, discount "5" and
                ' tax 15 give tax 14.25 and net 100 - 5 + 14.25 = 109.25.
                TxtNetItems.Text = Math.Round(((Val(TxtPrice.Text) * Val(TxtQty.Text)) - Val(TxtDiscountItems.Text)) + Val(TxtTaxItem.Text), 4)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Enter keeps focus on the quantity while it is not above 0, and otherwise moves to the price.
    ''' On Error Resume Next hides any failure.
    ''' </summary>
    Private Sub TxtQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If Val(TxtQty.Text) <= 0 Then
                    TxtQty.Focus()
                Else
                    TxtPrice.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Enter on the warehouse box moves straight to the quantity.
    ''' </summary>
    Private Sub CmbWarehoseName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehoseName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtQty.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' A blank item name keeps focus on the item box; any text moves on to the unit box.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If (CmbItemName.Text.Trim = "") Then
                    CmbItemName.Focus()
                Else
                    CmbUnitName.Focus()
                End If
        End Select
    End Sub

    Private Sub CmbItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' When Clsmain.GetUnitBarcode returns 1, focus goes to the unit box without
                ' checking for blank text. Otherwise a blank number keeps focus here.
                If Clsmain.GetUnitBarcode(CmbItemNo.Text) = 1 Then
                    CmbUnitName.Focus()
                Else
                    If (CmbItemNo.Text.Trim = "") Then
                        CmbItemNo.Focus()
                    Else
                        CmbUnitName.Focus()
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Like the other KeyUp handlers, this one acts only on Enter, and adds the item each time.
    ''' </summary>
    Private Sub CmbUnitName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUnitName.KeyUp
        ' Keys other than Enter are ignored, so every Enter adds one line.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' An empty or non-numeric TxtQtyNo reads as 0, so the quantity defaults to 1; "3" gives 3.
        ' DataGridView2_CellClick uses the same rule.
        If Val(TxtQtyNo.Text) = 0 Then
            TxtQty.Text = 1
        Else
            TxtQty.Text = Val(TxtQtyNo.Text)
        End If
        BtnAddItem()
    End Sub

    ''' <summary>
    ''' Enter in either discount box jumps to BtnSave.
    ''' </summary>
    Private Sub TxtDiscountAmount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDiscountAmount.KeyUp, TxtDiscountPer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub

    Private Sub TxtDiscountAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDiscountAmount.KeyPress, TxtDiscountPer.KeyPress
        Try
            ' Allows digits (48 to 57), "." (46) and backspace (8). Setting Handled rejects every
            ' other character.
            Select Case Asc(e.KeyChar)
                Case 48 To 57
                Case 46, 8
                Case Else
                    e.Handled = True
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The discount is recomputed on leaving only while the box is editable.
    ''' </summary>
    Private Sub TxtDiscountAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountAmount.Leave
        If TxtDiscountAmount.ReadOnly = False Then
            GetDiscountAmount()
        End If
    End Sub

    ''' <summary>
    ''' Stores the given number in the form-level ItemsNo and returns no value.
    ''' </summary>
    Public Function GetItemR(ByVal ItemNoR As String)
        ItemsNo = ItemNoR
    End Function

    ''' <summary>
    ''' Enter on the browse button moves to the unit box.
    ''' </summary>
    Private Sub BtnBrowse_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnBrowse.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbUnitName.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Despite its name, this handles BtnPrint.Click and prints through BTNPRINTED.
    ''' </summary>
    Private Sub BtnCashier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub

    Private Sub BtnBrowseOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowseOrder.Click
        Dim frm As New FrmReportOfSalesInvoicesPOS
        frm.ShowDialog()
        ' PointPerDiscount is cleared first because LoadDispayInvoices sets it only for a card
        ' holder with points. Without the reset, the previous customer's ratio would carry over.
        If PosNo <> "0" Then
            PointPerDiscount = 0
            LoadDispayInvoices()
            FillData()
            ' Item buttons from an earlier load are removed after the new data is filled.
            PanelItem.Controls.Clear()
        End If
        ' These run whether or not an invoice loaded. They overwrite the BtnPrint.Enabled = True
        ' set in LoadDispayInvoices with the permission result.
        BtnSave.Enabled = ClsPer.HasPermission(PermissionString, 592)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 593)
    End Sub

    ''' <summary>
    ''' Returns True when no row with FrmValue 10 in this branch and financial period has
    ''' ReturnInvoiceID equal to InvoiceID. Otherwise it plays the alert sound, shows the first such
    ''' InvoiceID and returns False. LoadDispayInvoices uses it to refuse a sale that already has
    ''' one.
    ''' </summary>
    Public Function ReturnInvoice(ByVal InvoiceID As String) As Boolean
        Try
            ' Set before the query. If opening or reading fails, the caught error returns False
            ' and the invoice does not load.
            ReturnInvoice = True
            Dim Sel As String
            Using Con As New SqlClient.SqlConnection
            Con.ConnectionString = SqlConstring
            Dim Cmd As New SqlClient.SqlCommand
            Cmd.Connection = Con
            Con.Open()
            Sel = "Select InvoiceID from AllInvoices where ReturnInvoiceID=@InvoiceID And FinancialID=@FinancialID And BranchID=@BranchID and FrmValue=10"
            Cmd.CommandText = Sel
            Cmd.Parameters.AddWithValue("@InvoiceID", InvoiceID)
            Cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
            Cmd.Parameters.AddWithValue("@BranchID", BranchID)
            Using Dr As SqlClient.SqlDataReader = Cmd.ExecuteReader()
            ' Only the first matching row is reported.
            If Dr.Read() Then
                Call PlayBackgroundSoundFile()
                MessageBox.Show(Clsmain.GetMsg("ReturnSalesFoundN") + Dr("InvoiceID").ToString, Clsmain.GetMsg("HeaderRepN"))
                ReturnInvoice = False
            End If
            Dr.Close()
            End Using
            Con.Close()
            End Using
        Catch ex As Exception
            ReturnInvoice = False
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Function
    ''' <summary>
    ''' Loads the first FrmValue 9 row whose InvoiceCode equals PosNo in the current branch and
    ''' period. If no row matches, the fields stay as they were, but FillGridAdju and SUMTotal still
    ''' run. Errors are swallowed, and SUMTotal runs even after a caught error.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try
            Using Con As New SqlClient.SqlConnection(SqlConstring)
                Con.Open()
                Using cmd As New SqlClient.SqlCommand("Select * from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=9 and InvoiceCode=@InvoiceCode", Con)
                    cmd.Parameters.AddWithValue("@BranchID", BranchID)
                    cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                    ' A Nothing PosNo is sent as an empty string.
                    cmd.Parameters.AddWithValue("@InvoiceCode", If(PosNo, ""))
                    Using dr As SqlClient.SqlDataReader = cmd.ExecuteReader
                        If dr.Read Then
                            ' When ReturnInvoice refuses the sale, nothing from this row is
                            ' copied.
                            If ReturnInvoice(dr("InvoiceID").ToString()) Then
                                TxtReturnNo.Text = dr("InvoiceID").ToString
                                TxtOrderNo.Text = dr("OrderPosNo").ToString()
                                TxtTableNo.Text = dr("TablePosNo").ToString()
                                TxtCopenDiscount.Text = dr("CouponNo").ToString
                                TxtWaybillNo.Text = dr("WaybillNo").ToString
                                TxtPersonNo.Text = Val(dr("BonusPercent").ToString)
                                CmbTypeInvoiceVat.SelectedValue = dr("InvoiceTypeTax").ToString
                                DepartmentID = dr("PostionID").ToString
                                BookID = dr("TypeOrderPos").ToString
                                CustomerID = dr("PrCuID").ToString
                                ' A nonzero PrCuID pulls the details from the account through
                                ' ClsCust.GetAccountsTree. A zero PrCuID uses the details saved on
                                ' the invoice row.
                                If dr("PrCuID").ToString <> 0 Then
                                    ClsCust.GetAccountsTree(dr("PrCuID").ToString, "0", BranchID)
                                    TxtCustomerName.Text = ClsCust.CustomerName
                                    TxtMobielNo.Text = ClsCust.CustomerMobileNo
                                    TxtAddress.Text = ClsCust.CustomerAddress
                                    TxtTaxNo.Text = ClsCust.CustomerTaxNo
                                    TxtEmailCus.Text = ClsCust.CustomerEmail
                                    TxtIdNo.Text = ClsCust.CustomerIdnNo
                                    TxtCardNo.Text = ClsCust.CustomerBarcodeNo
                                    TxtBulidNo.Text = ClsCust.CustomerBulidNo
                                    TxtSubNo.Text = ClsCust.CustomerExtraNo
                                    TxtDist.Text = ClsCust.CustomerDistrict
                                    TxtZip.Text = ClsCust.CustomerZip
                                    TxtCountryID.Text = ClsCust.CustomerCountryID
                                    TxtCityID.Text = ClsCust.CustomerCityID
                                    TxtTypeIdnitityNo.Text = ClsCust.CustomerTypeIdNo
                                Else
                                    TxtCustomerName.Text = dr("CustomerName").ToString
                                    TxtMobielNo.Text = dr("MobileCustomer").ToString
                                    TxtAddress.Text = dr("AddressCustomer").ToString
                                    TxtTaxNo.Text = dr("PCTaxNo").ToString
                                    TxtEmailCus.Text = dr("EmailCustomer").ToString
                                    TxtIdNo.Text = dr("IdentNoCustomer").ToString
                                    TxtCardNo.Text = dr("CardNoCustomer").ToString
                                    TxtBulidNo.Text = dr("PCBulidNo").ToString
                                    TxtSubNo.Text = dr("PCExtraNo").ToString
                                    TxtDist.Text = dr("PCIDistrict").ToString

                                    TxtZip.Text = dr("Zip").ToString
                                    ' A null or zero country is shown as "0"; the city below
                                    ' follows the same rule.
                                    If IsDBNull(dr("CountryID")) OrElse Val(dr("CountryID").ToString) = 0 Then
                                        TxtCountryID.Text = "0"
                                    Else
                                        TxtCountryID.Text = dr("CountryID").ToString
                                    End If
                                    If IsDBNull(dr("CityID")) OrElse Val(dr("CityID").ToString) = 0 Then
                                        TxtCityID.Text = "0"
                                    Else
                                        TxtCityID.Text = dr("CityID").ToString
                                    End If
                                    ' Val turns an empty or null type into "0".
                                    TxtTypeIdnitityNo.Text = Val(dr("TypeIdnitityNo").ToString).ToString
                                End If


                                ' PointPerDiscount is points per net amount. For CustPoint 20,
                                ' TotalInv 250 and DiscountInv 50, it is 20/200 = 0.1. It is set
                                ' only with a card number, nonzero points and a nonzero net.
                                If TxtCardNo.Text.Trim <> "" Then
                                    If Val(dr("CustPoint").ToString) <> 0 Then
                                        If (Val(dr("TotalInv").ToString) - Val(dr("DiscountInv").ToString)) <> 0 Then
                                            PointPerDiscount = (Val(dr("CustPoint").ToString) / (Val(dr("TotalInv").ToString) - Val(dr("DiscountInv").ToString)))
                                        End If
                                    End If
                                End If

                                ' PayType 0 selects cash; any other value selects credit.
                                If Val(dr("PayType").ToString) = 0 Then
                                    RBCash.Checked = True
                                Else
                                    RBCredit.Checked = True
                                End If
                                ' BookID holds TypeOrderPos, and "1", "2" or "3" check RBON, RBOFF
                                ' or RBDE. Any other value leaves all three as they were.
                                If BookID = "1" Then
                                    RBON.Checked = True
                                ElseIf BookID = "2" Then
                                    RBOFF.Checked = True
                                ElseIf BookID = "3" Then
                                    RBDE.Checked = True
                                End If
                                BtnPrint.Enabled = True
                                ' Passes the invoice's UserID to PostGaid.
                                Call PostGaid(dr("UserID").ToString)
                            Else
                                ' Exit Sub leaves through the Using blocks, which still dispose,
                                ' and skips FillGridAdju and SUMTotal, so the grid and totals are
                                ' not refreshed.
                                Exit Sub
                            End If

                        End If
                    End Using
                End Using
            End Using
            FillGridAdju()
        Catch ex As Exception
        End Try
        Call SUMTotal()
    End Sub
    ''' <summary>
    ''' Resets ClsCust to an empty default customer. The VAT type becomes index 1 when there is no
    ''' tax number and index 0 when there is one.
    ''' </summary>
    Public Sub GetDeflutCustomer()
        If TxtTaxNo.Text = "" Then
            CmbTypeInvoiceVat.SelectedIndex = 1
        Else
            CmbTypeInvoiceVat.SelectedIndex = 0
        End If
        PointPerDiscount = 0
        ClsCust.CustomerID = 0
        ClsCust.CustomerName = ""
        ClsCust.CustomerTaxNo = ""
        ClsCust.CustomerAddress = ""
        ClsCust.CustomerBal = 0
        ClsCust.CustomerPerDis = 0
        ClsCust.CustomerMaxBal = 0
        ClsCust.CustomerBulidNo = ""
        ClsCust.CustomerExtraNo = ""
        ClsCust.CustomerEmail = ""
        ClsCust.CustomerCity = ""
        ClsCust.CustomerStats = True
        ClsCust.CustomerPCType = 0
        ClsCust.CustomerTypeTax = 1
        ClsCust.CustomerSpOffersID = 0
        ClsCust.CustomerPriceTypeID = 0
        ClsCust.CustomerSalesmanID = 0
        ClsCust.CustomerIdnNo = ""
        ClsCust.CustomerDistrict = ""
        ClsCust.CustomerZip = ""
        ClsCust.CustomerCountryID = 0
        ClsCust.CustomerCityID = 0
        ClsCust.CustomerTypeIdNo = 0
    End Sub

    ''' <summary>
    ''' Each of the three handlers unchecks the other two. Unchecking raises their handlers, but
    ''' those do nothing because the box is no longer checked.
    ''' </summary>
    Private Sub RBON_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBON.CheckedChanged
        If RBON.Checked = True Then
            RBOFF.Checked = False
            RBDE.Checked = False
        End If
    End Sub

    Private Sub RBOFF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBOFF.CheckedChanged
        If RBOFF.Checked = True Then
            RBON.Checked = False
            RBDE.Checked = False
        End If
    End Sub


    Private Sub RBDE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBDE.CheckedChanged
        If RBDE.Checked = True Then
            RBON.Checked = False
            RBOFF.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Fills DataGridView2 with the units of one item in this branch. The Arabic or English name
    ''' columns are chosen by currentLanguage.
    ''' </summary>
    Private Sub LoadDisplaySalesDateialsUnit(ByVal ItemID As String)
        Try
            Dim ItemName As String = ""
            Dim MName As String = ""
            If currentLanguage = "ar-Sa" Then
                ItemName = "ItemName"
                MName = "MName"
            ElseIf currentLanguage = "en-Us" Then
                ItemName = "ItemNameEng"
                MName = "MNameEng"
            End If
            Dim LastPrice As String = ""
            ' When BranchProTax is 1, the shown price includes tax. Price 10 with AmountVan 15
            ' becomes Round(10 + 1.5, 2) = 11.5.
            If Val(BranchProTax) = 1 Then
                LastPrice = "Round(UnitSalesPrice+(UnitSalesPrice*AmountVan*0.01),2)"
            Else
                LastPrice = "Round(UnitSalesPrice,2)"
            End If
            ' QtyActual is the branch's positive stock divided by the unit's Qty factor and
            ' floored: stock 25 with Qty 12 gives 2. QtyActual1 does the same with the smallest
            ' joined-component stock. Rows are sorted by Qty, then price.
            AdU = New SqlDataAdapter("select ItemID as ItemIDU," & ItemName & " as ItemNameU,UnitID as UnitIDU," & MName & " as UnitNameU," & LastPrice & " as PriceU,Qty as QuantityU,UnitPriceAverage,isnull(Floor((Select sum(QuantityAv) from Quantity where Quantity.ItemID=ViewUnits.ItemID and Quantity.BranchID=ViewUnits.BranchID and Quantity.QuantityAv>0)/Qty),0) as QtyActual,isnull(Floor((Select min(qtyav) from ViewQuantityJoin where ViewQuantityJoin.JoinItem=ViewUnits.ItemID and ViewQuantityJoin.JoinUnitID=ViewUnits.UnitID and ViewQuantityJoin.BranchID=ViewUnits.BranchID)/Qty),0) as QtyActual1 from ViewUnits where ItemID=@ItemID and BranchID=@BranchID order by Qty,UnitSalesPrice", SqlConstring)
            AdU.SelectCommand.Parameters.AddWithValue("@ItemID", If(ItemID, ""))
            AdU.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            cmdU = New SqlCommandBuilder(AdU)
            ' TbU is cleared so units of the previous item do not stay in the grid.
            TbU.Clear()
            AdU.Fill(TbU)
            For x As Integer = 0 To TbU.Rows.Count - 1
                ' Each row keeps the larger of the two available counts.
                If Val(TbU.Rows(x)("QtyActual")) < Val(TbU.Rows(x)("QtyActual1")) Then
                    TbU.Rows(x)("QtyActual") = Val(TbU.Rows(x)("QtyActual1"))
                End If
            Next
            DataGridView2.DataSource = TbU
            ' The grid is shown only when it holds more than one row.
            If DataGridView2.Rows.Count > 1 Then
                DataGridView2.Visible = True
            Else
                DataGridView2.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        ' Clicks on the header or the new-row line are ignored.
        If e.RowIndex < 0 OrElse DataGridView2.Rows(e.RowIndex).IsNewRow Then Exit Sub
        CmbUnitName.SelectedValue = DataGridView2.CurrentRow.Cells("UnitIDU").Value.ToString
        ' Setting SelectedValue in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly before the line is added.
        CmbUnitName_SelectionChangeCommitted(sender, e)
        If Val(TxtQtyNo.Text) = 0 Then
            TxtQty.Text = 1
        Else
            TxtQty.Text = Val(TxtQtyNo.Text)
        End If
        BtnAddItem()
    End Sub

    ''' <summary>
    ''' Renumbers the SR column from 1 after every add, skipping the new-row line.
    ''' </summary>
    Private Sub DataGridView2_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView2.RowsAdded
        Try
            Dim ind As Integer = 1
            For Each dr As DataGridViewRow In DataGridView2.Rows
                If Not dr.IsNewRow Then
                    dr.Cells("SR").Value = ind
                    ind += 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Plays POS1.wav from the startup folder without blocking. ReturnInvoice calls it before its
    ''' message.
    ''' </summary>
    Public Sub PlayBackgroundSoundFile()
        My.Computer.Audio.Play(Application.StartupPath & "\POS1.wav", AudioPlayMode.Background)
    End Sub


End Class
