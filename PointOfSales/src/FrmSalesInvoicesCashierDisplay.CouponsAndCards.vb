' Handles the loyalty-card, coupon and invoice-discount side of the cashier sales form, along with
' display mirroring, a clock, permissions and navigation. The card lookup and the coupon lookup
' each query SQL Server. When a card or coupon qualifies, it writes a percentage into
' TxtDiscountPer or an amount into TxtDiscountAmount and then calls GetDiscountPer or
' GetDiscountAmount. Those spread the invoice discount over the DGVINVOICE rows in proportion to
' each row's total, recompute row tax and net, and finish with SUMTotal. Several TextChanged
' handlers copy values into the matching "1"-suffixed controls. A timer keeps the time and both
' calendar dates current and reveals PictureBox3 after an idle period.
Partial Public Class FrmSalesInvoicesCashierDisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only the first CustomersPoints row matching the typed card. A type-0 card fills the
    ''' customer fields and may apply its cash rate as a discount percentage. Any other type is
    ''' rejected and the fields are cleared. When no row is found, the fields are cleared and a rate
    ''' left by an earlier card is reset.
    ''' </summary>
    Public Sub DisplayMobileDiscount()
        Try
            ' A blank card number runs no query and leaves every field and discount as it is.
            If TxtCardNo.Text.Trim = "" Then
                Exit Sub
            End If

            Using cnn As New SqlClient.SqlConnection(SqlConstring)
                cnn.Open()
                Dim sSQL = "Select * from CustomersPoints" & _
                " where PoCustomerCardNo=@CardNo"

                Using cmd = New SqlClient.SqlCommand(sSQL, cnn)
                    ' The untrimmed text is sent, so surrounding spaces must match the stored card
                    ' number exactly.
                    cmd.Parameters.AddWithValue("@CardNo", TxtCardNo.Text)
                    Using reader = cmd.ExecuteReader
                        If reader.Read Then

                            ' Only PoCustomerType 0 is accepted; every other value goes to the
                            ' rejection branch below.
                            If Val(reader("PoCustomerType")) = 0 Then
                                CmbNameCustomers.Text = reader("PoCustomerName").ToString
                                TxtMobielNo.Text = reader("PoCustomerMobile").ToString
                                TxtAddress.Text = reader("PoCustomerAddress").ToString
                                TxtCardNo.Text = reader("PoCustomerCardNo").ToString
                                TxtTaxNo.Text = reader("TaxNo").ToString
                                TxtIdNo.Text = reader("NationalIDNo").ToString
                                TxtEmailCus.Text = reader("PoCustomerEmail").ToString
                                TxtDist.Text = reader("PCIDistrict").ToString
                                TxtBulidNo.Text = reader("PCBulidNo").ToString
                                TxtSubNo.Text = reader("PCExtraNo").ToString
                                TxtZip.Text = reader("Zip").ToString
                                ' A null, empty or zero ID becomes "0", so ShowCustomer's
                                ' CInt(Val(...)) always receives a number.
                                If IsDBNull(reader("CountryID")) OrElse Val(reader("CountryID").ToString) = 0 Then
                                    TxtCountryID.Text = "0"
                                Else
                                    TxtCountryID.Text = reader("CountryID").ToString
                                End If
                                If IsDBNull(reader("CityID")) OrElse Val(reader("CityID").ToString) = 0 Then
                                    TxtCityID.Text = "0"
                                Else
                                    TxtCityID.Text = reader("CityID").ToString
                                End If
                                ' Val followed by ToString turns an empty or non-numeric value
                                ' into "0".
                                TxtTypeIdnitityNo.Text = Val(reader("TypeIdnitityNo").ToString).ToString

                                TxtDiscountCash.Text = Val(reader("PoRateCash").ToString)
                                TxtDiscountCashBack.Text = Val(reader("PoRateCashBack").ToString)
                                ' The rate is applied only once the invoice total reaches
                                ' MinInvoiceDiscount. Example: total 150, minimum 100, PoRateCash
                                ' 5 gives a percentage of 5 and a discount of 7.5. With a total of
                                ' 90, the rate is shown but no discount is applied.
                                If Val(GetDisNo(TxtTotals.Text)) >= Val(MinInvoiceDiscount) Then
                                    If Val(TxtDiscountCash.Text) <> 0 Then
                                        TxtDiscountPer.Text = Val(TxtDiscountCash.Text)
                                        GetDiscountPer()
                                    End If
                                End If
                                ' Disabling the card box locks the applied card in place; only the
                                ' two clearing branches below enable it again.
                                PictureBox1.Image = My.Resources.Resources.scissors_icon
                                TxtCardNo.Enabled = False
                            Else
                                ' The card exists but has a type other than 0, so it is refused
                                ' and the customer fields are emptied.
                                MessageBox.Show(GetMsg("NoActiveCardNo"), GetMsg("HeaderRepN"))
                                CmbNameCustomers.Text = ""
                                TxtCardNo.Text = ""
                                TxtMobielNo.Text = ""
                                TxtTaxNo.Text = ""
                                TxtAddress.Text = ""
                                TxtEmailCus.Text = ""
                                TxtIdNo.Text = ""
                                TxtBulidNo.Text = ""
                                TxtSubNo.Text = ""
                                TxtDist.Text = ""
                                TxtZip.Text = ""
                                TxtCountryID.Text = "0"
                                TxtCityID.Text = "0"
                                TxtTypeIdnitityNo.Text = "0"
                                TxtDiscountCash.Text = 0
                                TxtDiscountCashBack.Text = 0
                                CmbNameCustomers.Focus()
                                PictureBox1.Image = My.Resources.Resources.gift_ico55n
                                TxtCardNo.Enabled = True
                            End If

                        Else
                            ' No card matched, so the customer fields are emptied the same way.
                            CmbNameCustomers.Text = ""
                            TxtCardNo.Text = ""
                            TxtMobielNo.Text = ""
                            TxtTaxNo.Text = ""
                            TxtAddress.Text = ""
                            TxtEmailCus.Text = ""
                            TxtIdNo.Text = ""
                            TxtBulidNo.Text = ""
                            TxtSubNo.Text = ""
                            TxtDist.Text = ""
                            TxtZip.Text = ""
                            TxtCountryID.Text = "0"
                            TxtCityID.Text = "0"
                            TxtTypeIdnitityNo.Text = "0"

                            ' A nonzero TxtDiscountCash means an earlier card applied its rate, so
                            ' the percentage is reset to 0 and redistributed. This check must run
                            ' before TxtDiscountCash is zeroed below, and it only happens while
                            ' the total is at or above the minimum.
                            If Val(GetDisNo(TxtTotals.Text)) >= Val(MinInvoiceDiscount) Then

                                If Val(TxtDiscountCash.Text) <> 0 Then
                                    TxtDiscountPer.Text = 0
                                    GetDiscountPer()
                                    PictureBox1.Image = My.Resources.Resources.gift_ico55n
                                    TxtCardNo.Enabled = True
                                End If
                            End If
                            ' Zeroed only after the check above, so a rate from an earlier card
                            ' can still be detected there.
                            TxtDiscountCash.Text = 0
                            TxtDiscountCashBack.Text = 0

                        End If
                    End Using
                End Using
            End Using
        Catch gg As Exception
            ' Any failure shows only the message, so fields filled before the error keep their new
            ' values.
            MessageBox.Show(gg.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub TxtCopenDiscount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCopenDiscount.Leave
        DisplayCopenDiscount()
    End Sub

    ''' <summary>
    ''' Accepts the coupon only inside its date and time window and only when the invoice net
    ''' reaches its InvoiceAmount. It then compares the coupon's past uses on FrmValue 9 invoices
    ''' with CouponCountNo and applies either a percentage or a fixed amount.
    ''' </summary>
    Public Sub DisplayCopenDiscount()
        Try

            ' When CustOffer is "1" or "3", any typed coupon is discarded and never looked up.
            If CustOffer = "1" Or CustOffer = "3" Then
                TxtCopenDiscount.Text = ""
                PictureBox4.Image = My.Resources.Resources.coupon_icon
                Exit Sub
            End If

            If TxtCopenDiscount.Text.Trim = "" Then
                Exit Sub
            End If

            Using cnn As New SqlClient.SqlConnection(SqlConstring)
                cnn.Open()

                ' Grouping by CouponCode returns at most one row. A null amount becomes 0 and a
                ' null type becomes 2. UseNo counts FrmValue 9 invoices that carry this coupon.
                ' The current time is compared as yyyy/MM/dd HH:mm text against
                ' DateFromGr/DateToGr joined with FromTime/ToTime, so stored values must use the
                ' same text layout.
                Dim sSQL = "Select isnull(Max(CouponAmount),0) as CM,isnull(Max(TypeCoupon),2) AS CT,Max(CouponCountNo) as CoNo" &
                ",isnull((Select Count(*) from AllInvoices Where AllInvoices.CouponNo=View_CustomerCoupon.CouponCode and AllInvoices.FrmValue=9),0) as UseNo" &
                            " from View_CustomerCoupon" &
                            " where CouponCode=@CouponCode" &
                            " and '" & Format(Now, "yyyy/MM/dd HH:mm") &
                            "' BETWEEN DateFromGr +' '+ FromTime AND DateToGr +' '+ ToTime and InvoiceAmount<=@NetAmount" &
                            " Group by CouponCode"
                Using cmd = New SqlClient.SqlCommand(sSQL, cnn)
                    cmd.Parameters.AddWithValue("@CouponCode", TxtCopenDiscount.Text)
                    ' The coupon's minimum is checked against the current net, which already
                    ' includes any discount applied earlier.
                    cmd.Parameters.AddWithValue("@NetAmount", Val(GetDisNo(TxtNet.Text)))
                    Using reader = cmd.ExecuteReader
                        If reader.Read Then
                            ' Example: CouponCountNo 3 with 3 recorded uses is refused as used up,
                            ' while 2 uses lets the coupon through.
                            If Val(reader("UseNo")) >= Val(reader("CoNo")) Then
                                MessageBox.Show(GetMsg("UsedCoupon"), GetMsg("HeaderRepN"))
                                TxtCopenDiscount.Text = ""
                                TxtCopenDiscount.Focus()
                                PictureBox4.Image = My.Resources.Resources.coupon_icon
                            Else
                                If Val(reader("CT")) = 0 Then
                                    '---------------- Percent
                                    TxtDiscountPer.Text = Val(reader("CM"))
                                    ' Example: CM 10 on a total of 200 gives a discount amount of
                                    ' 20.
                                    GetDiscountPer()
                                    TxtCopenDiscount.Enabled = False
                                    PictureBox4.Image = My.Resources.Resources.scissors_icon
                                    ' Both discount boxes become read-only, so their Leave
                                    ' handlers skip recomputing and cannot overwrite the coupon
                                    ' discount.
                                    TxtDiscountAmount.ReadOnly = True
                                    TxtDiscountPer.ReadOnly = True
                                ElseIf Val(reader("CT")) = 1 Then
                                    '---------------- value
                                    TxtDiscountAmount.Text = Val(reader("CM"))
                                    ' The fixed amount is spread over the rows by
                                    ' GetDiscountAmount. Unlike the percent branch, this one
                                    ' leaves PictureBox4 unchanged.
                                    GetDiscountAmount()
                                    TxtCopenDiscount.Enabled = False
                                    TxtDiscountAmount.ReadOnly = True
                                    TxtDiscountPer.ReadOnly = True
                                ElseIf Val(reader("CT")) = 2 Then
                                    '---------------- Not Used
                                    TxtCopenDiscount.Text = ""
                                    ' Type 2, which is also the default for a null type, counts as
                                    ' unusable, so the code is cleared.
                                    TxtCopenDiscount.Focus()
                                    PictureBox4.Image = My.Resources.Resources.coupon_icon
                                End If

                            End If
                        Else
                            ' No row comes back when the code is unknown, outside its window, or
                            ' the net is below InvoiceAmount.
                            TxtCopenDiscount.Text = ""
                            TxtCopenDiscount.Focus()
                            PictureBox4.Image = My.Resources.Resources.coupon_icon
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
            ' The box is cleared only while it is still enabled, meaning no coupon had been
            ' applied before the error.
            If TxtCopenDiscount.Enabled Then
                TxtCopenDiscount.Text = ""
                PictureBox4.Image = My.Resources.Resources.coupon_icon
            End If
        End Try
    End Sub

    Private Sub BtnCashier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCashier.Click
        BTNPRINTLASTINVOICE()
    End Sub

    ''' <summary>
    ''' Finds the highest InvoiceCode among this user's FrmValue 9 invoices for the current branch
    ''' and financial period. It hands that code to BTNPRINTED through TxtID. Errors are swallowed,
    ''' and focus returns to item entry in every case.
    ''' </summary>
    Public Sub BTNPRINTLASTINVOICE()
        Try
            TxtID.Text = MaxAccount("Select  max(InvoiceCode) from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and UserID=" & UserLoginID & " and FrmValue=9")
            If Me.TxtID.Text <> "" Then

                Me.BTNPRINTED()
                ' TxtID only carries the code to BTNPRINTED and is emptied straight after.
                TxtID.Text = ""

            End If

        Catch ex As Exception
        End Try
        CmbItemNo.Focus()
    End Sub

    Private Sub TxtDiscountPer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtDiscountPer.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            ' Enter jumps to the save button; leaving the box then triggers the Leave handler
            ' below.
            Case Keys.Enter
                BtnSave.Focus()
        End Select

    End Sub

    Private Sub TxtDiscountPer_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountPer.Leave
        ' A read-only box means a coupon set the discount, so no recalculation happens.
        If TxtDiscountPer.ReadOnly = False Then
            GetDiscountPer()
        End If
    End Sub

    ''' <summary>
    ''' The amount is the total times the percentage divided by 100, rounded to 4 places, then
    ''' distributed. Example: total 250 at 8 percent gives 20.
    ''' </summary>
    Public Sub GetDiscountPer()
        TxtDiscountAmount.Text = Math.Round(Val(GetDisNo(TxtTotals.Text)) * Val(TxtDiscountPer.Text) * 0.01, 4)
        GetDiscountAmount()
    End Sub

    ''' <summary>
    ''' Does nothing to the rows unless BtnSave is enabled. It validates the amount against the
    ''' total, distributes it over the rows, and always ends with SUMTotal, even after an error.
    ''' </summary>
    Public Sub GetDiscountAmount()
        Try
            Dim Total As Double
            If BtnSave.Enabled Then
                Total = Val(GetDisNo(TxtTotals.Text))
                ' A zero total forces both discount boxes to 0, so no percentage survives on an
                ' empty invoice.
                If Total = 0 Then
                    TxtDiscountAmount.Text = 0
                    TxtDiscountPer.Text = 0
                Else
                    ' A discount greater than the total is refused and reset to 0; a discount
                    ' exactly equal to the total is allowed.
                    If Val(TxtDiscountAmount.Text) > Total Then
                        MessageBox.Show(GetMsg("MaxDiscN"), GetMsg("HeaderRepN"))
                        TxtDiscountAmount.Text = 0
                        TxtDiscountPer.Text = 0
                    End If
                End If
                Total = Val(GetDisNo(TxtTotals.Text))
                For Each dgvrow1 As DataGridViewRow In DGVINVOICE.Rows
                    ' The grid's new-row placeholder is skipped so it gets no values.
                    If dgvrow1.IsNewRow Then

                    Else
                        If Total = 0 Then
                            dgvrow1.Cells("DiscountDetails").Value = 0
                        Else
                            ' Each row's share is discount / total × row total. Example: discount
                            ' 20, total 200, row total 50 gives 5. The shares add up to the
                            ' discount, apart from 4-place rounding.
                            dgvrow1.Cells("DiscountDetails").Value = Math.Round(Val(TxtDiscountAmount.Text) / Total * Val(dgvrow1.Cells("TotalDetails").Value), 4)
                        End If
                        ' Tax is charged on the row total after its discount share. Continuing the
                        ' example with TaxPerItem 15: (50 − 5) × 0.15 = 6.75.
                        dgvrow1.Cells("TaxDetails").Value = Math.Round((Val(dgvrow1.Cells("TotalDetails").Value) - Val(dgvrow1.Cells("DiscountDetails").Value)) * Val(dgvrow1.Cells("TaxPerItem").Value) * 0.01, 4)
                        ' Continuing the example: net = 50 − 5 + 6.75 = 51.75.
                        dgvrow1.Cells("NetDetails").Value = Math.Round(Val(dgvrow1.Cells("TotalDetails").Value) - Val(dgvrow1.Cells("DiscountDetails").Value) + Val(dgvrow1.Cells("TaxDetails").Value), 4)
                    End If
                Next
            End If

        Catch ex As Exception
        End Try
        SUMTotal()
    End Sub

    Private Sub TxtDiscountAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDiscountAmount.Leave
        If TxtDiscountAmount.ReadOnly = False Then
            Call GetDiscountAmount()
        End If
    End Sub

    Private Sub TxtDiscountAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDiscountAmount.TextChanged
        ' This handler and the similar TextChanged handlers below copy each value into its
        ' "1"-suffixed twin, so the second set of controls always shows the same text.
        TxtDiscountAmount1.Text = TxtDiscountAmount.Text
    End Sub

    Private Sub TxtTotals_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTotals.TextChanged
        TxtTotals1.Text = TxtTotals.Text
    End Sub

    Private Sub TxtNet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtNet.TextChanged
        TxtNet1.Text = TxtNet.Text
    End Sub

    Private Sub BtnBrows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrows.Click
        ShowCustomer()
    End Sub

    ''' <summary>
    ''' Invoice type index 0 opens FrmDetailCustomer loaded with the current customer fields and
    ''' copies them back only when saving is allowed. Any other type opens FrmSearchCustomerAll
    ''' filtered by the type index and copies the chosen row into the fields.
    ''' </summary>
    Public Sub ShowCustomer()
        If CmbTypeInvoice.SelectedIndex = 0 Then
            Dim frm As New FrmDetailCustomer
            ' The country, city and identity-type IDs are passed as integers, which relies on the
            ' "0" normalisation used elsewhere in this form.
            frm.LoadFromParent(Me.CmbNameCustomers.Text, TxtCardNo.Text, Me.TxtMobielNo.Text, Me.TxtTaxNo.Text, Me.TxtAddress.Text, Me.TxtEmailCus.Text, Me.TxtIdNo.Text, Me.TxtDist.Text, Me.TxtBulidNo.Text, Me.TxtSubNo.Text, Me.TxtZip.Text, CInt(Val(Me.TxtCountryID.Text)), CInt(Val(Me.TxtCityID.Text)), CInt(Val(Me.TxtTypeIdnitityNo.Text)), TxtWaybillNo.Text)
            If Me.BtnSave.Enabled = True Then

                ' TSave is set to the opposite of BtnSave.Enabled.
                frm.TSave = False
            Else
                frm.TSave = True
            End If

            frm.ShowDialog()
            If Me.BtnSave.Enabled = True Then
                frm.SaveToParent(Me.CmbNameCustomers.Text, TxtCardNo.Text, Me.TxtMobielNo.Text, Me.TxtTaxNo.Text, Me.TxtAddress.Text, Me.TxtEmailCus.Text, Me.TxtIdNo.Text, Me.TxtDist.Text, Me.TxtBulidNo.Text, Me.TxtSubNo.Text, Me.TxtZip.Text, Me.TxtCountryID.Text, Me.TxtCityID.Text, Me.TxtTypeIdnitityNo.Text, TxtWaybillNo.Text)
                ' The selected value is reset to 0 while the text keeps the name from the detail
                ' form.
                Me.CmbNameCustomers.SelectedValue = 0
                Me.txtCarNo.Text = frm.CmbCarName.SelectedValue
                Me.BtnSave.Focus()
            End If
        Else
            Dim frm As New FrmSearchCustomerAll
            frm.GETTypeNO(CStr(CmbTypeInvoice.SelectedIndex))
            frm.ShowDialog()
            ' An empty CustSearchNo means nothing was chosen, so the fields stay unchanged.
            ' Otherwise SelectedRows(0) must exist.
            If frm.CustSearchNo.Trim <> "" Then
                Me.CmbNameCustomers.SelectedValue = frm.CustSearchNo
                Me.CmbNameCustomers.Text = frm.CustSearchName
                Me.TxtTaxNo.Text = frm.DGVINVOICE.SelectedRows(0).Cells("TaxNo").Value.ToString
                Me.TxtAddress.Text = frm.DGVINVOICE.SelectedRows(0).Cells("PCAddress").Value.ToString
                Me.TxtCardNo.Text = frm.DGVINVOICE.SelectedRows(0).Cells("CardNo").Value.ToString
                Me.TxtMobielNo.Text = frm.DGVINVOICE.SelectedRows(0).Cells("Mobile").Value.ToString
                Me.TxtEmailCus.Text = frm.DGVINVOICE.SelectedRows(0).Cells("Email").Value.ToString
                Me.TxtIdNo.Text = frm.DGVINVOICE.SelectedRows(0).Cells("IdnitityNo").Value.ToString
                Me.TxtBulidNo.Text = frm.DGVINVOICE.SelectedRows(0).Cells("PCBulidNo").Value.ToString
                Me.TxtSubNo.Text = frm.DGVINVOICE.SelectedRows(0).Cells("PCExtraNo").Value.ToString
                Me.TxtDist.Text = frm.DGVINVOICE.SelectedRows(0).Cells("PCIDistrict").Value.ToString
                Me.TxtZip.Text = frm.DGVINVOICE.SelectedRows(0).Cells("Zip").Value.ToString


                ' Null or zero IDs become "0", matching the card lookup.
                If IsDBNull(frm.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value) OrElse Val(frm.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString) = 0 Then
                    Me.TxtCountryID.Text = "0"
                Else
                    Me.TxtCountryID.Text = frm.DGVINVOICE.SelectedRows(0).Cells("CountryID").Value.ToString
                End If
                If IsDBNull(frm.DGVINVOICE.SelectedRows(0).Cells("CityID").Value) OrElse Val(frm.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString) = 0 Then
                    Me.TxtCityID.Text = "0"
                Else
                    Me.TxtCityID.Text = frm.DGVINVOICE.SelectedRows(0).Cells("CityID").Value.ToString
                End If
                Me.TxtTypeIdnitityNo.Text = Val(frm.DGVINVOICE.SelectedRows(0).Cells("TypeIdnitityNo").Value.ToString).ToString

            End If
            CmbNameCustomers.Focus()
        End If

    End Sub

    Private Sub TxtDiscountPer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDiscountPer.TextChanged
        TxtDiscountPer1.Text = TxtDiscountPer.Text
    End Sub

    Private Sub TxtQtyTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtQtyTotal.TextChanged
        TxtQtyTotal1.Text = TxtQtyTotal.Text
    End Sub

    Private Sub TxtInvoiceNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtInvoiceNo.TextChanged
        TxtInvoiceNo1.Text = TxtInvoiceNo.Text

    End Sub

    Private Sub DTInvoice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTInvoice.TextChanged
        DTInvoice1.Text = DTInvoice.Text
    End Sub

    Private Sub LblInvoiceDateH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblInvoiceDateH.TextChanged
        LblInvoiceDateH1.Text = LblInvoiceDateH.Text

    End Sub

    Private Sub TxtTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTime.TextChanged
        TxtTime1.Text = TxtTime.Text
    End Sub

    Private Sub LblInvoiceUser_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblInvoiceUser.TextChanged
        LblInvoiceUser1.Text = LblInvoiceUser.Text

    End Sub

    ''' <summary>
    ''' Handling DataError replaces the grid's default error dialog, so bad cell values fail
    ''' silently.
    ''' </summary>
    Private Sub DataGridViewD_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridViewD.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try


    End Sub

    ''' <summary>
    ''' Renumbers every real row's SD cell as 1, 2, 3 and so on each time rows are added, skipping
    ''' the new-row placeholder.
    ''' </summary>
    Private Sub DataGridViewD_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridViewD.RowsAdded
        Dim C As Integer = 1
        For Each DgvRow1 As DataGridViewRow In Me.DataGridViewD.Rows
            If DgvRow1.IsNewRow Then
                Continue For
            End If

            DgvRow1.Cells("SD").Value = C
            C += 1
        Next
    End Sub

    ''' <summary>
    ''' Refreshes the time and date on every tick and shows the date in the other calendar:
    ''' CalnderID 0 uses ConvertDateCalendarH, anything else ConvertDateCalendarG.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        TxtTime.Text = Format(Now, "HH:mm:ss")
        DTInvoice.Text = Format(Now, "yyyy/MM/dd")
        If CalnderID = 0 Then 'G
            LblInvoiceDateH.Text = ConvertDateCalendarH(CDate(DTInvoice.Text))
        Else 'H
            LblInvoiceDateH.Text = ConvertDateCalendarG(CDate(DTInvoice.Text))
        End If
        ' With SecBg nonzero and an empty invoice grid, PictureBox3 appears once TimeIn plus SecBg
        ' seconds has passed. Example: TimeIn 10:00:00 with SecBg 60 shows it from 10:01:00. An
        ' empty TimeIn counts from the current moment, so the threshold is always in the future.
        If Val(SecBg) <> 0 Then
            If DGVINVOICE.Rows.Count = 0 Then
                Dim dtm As DateTime = Now
                Dim dtminvoice As DateTime = Now

                If My.Settings.TimeIn = "" Then
                Else
                    dtminvoice = CDate(My.Settings.TimeIn)
                End If
                dtminvoice = dtminvoice.AddSeconds(CDbl(SecBg))
                If dtminvoice <= dtm Then
                    PictureBox3.Visible = True
                End If
            End If
        End If
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        DeleteItems()
    End Sub

    ''' <summary>
    ''' When the grid has rows, saving depends on permission 589, delete is enabled and PictureBox3
    ''' is hidden. With no rows, both buttons are disabled. ArchiveFiles runs last, so it can still
    ''' turn saving off.
    ''' </summary>
    Public Sub DeletePermission()
        If DGVINVOICE.Rows.Count > 0 Then

            BtnSave.Enabled = ClsPer.HasPermission(PermissionString, 589)
            BtnDelete.Enabled = True
            PictureBox3.Visible = False
        Else

            BtnSave.Enabled = False
            BtnDelete.Enabled = False
        End If
        ArchiveFiles()
    End Sub

    Public Sub ArchiveFiles()
        If Demo <> "1" Then
            ' When Demo is not "1" and the branch holds more than 100 FrmValue 9 invoices (for
            ' example 101), FYear is set. This method never sets FYear back to False.
            If Val(MaxAccount("Select Count(*) from AllInvoices where FrmValue =9 and BranchID=" & BranchID & "")) > 100 Then
                FYear = True
            End If
        End If
        ' This check is applied to the save button whenever ArchiveFiles runs, whichever branch
        ' set BtnSave above.
        If FYear = True Then BtnSave.Enabled = False
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        NewInvoice()
    End Sub

    ''' <summary>
    ''' Opens a fresh instance of this form rather than clearing the current one, and unlike
    ''' RetunInvoice it sets no MdiParent.
    ''' </summary>
    Public Sub NewInvoice()
        Dim frm As New FrmSalesInvoicesCashierDisplay
        frm.Show()
        CmbItemNo.Focus()
    End Sub

    Public Sub ShowBarcode()
        Dim frm As New FrmShowItemBarCode
        frm.Show()
        CmbItemNo.Focus()
    End Sub


    Private Sub BtnReturnInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReturnInvoice.Click
        RetunInvoice()

    End Sub

    Public Sub RetunInvoice()
        Dim frm As New FrmReturnSalesInvoicesCashier
        ' The return form shares this form's MDI parent.
        frm.MdiParent = Me.MdiParent
        frm.Show()
        CmbItemNo.Focus()
    End Sub

    Private Sub Panel18_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel18.MouseDown
        ' Records where the panel was grabbed; MouseMove uses it while Dragging stays True.
        Dragging = True
        cursorX = e.X
        CursorY = e.Y
    End Sub

    Private Sub Panel18_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel18.MouseMove
        If Dragging Then
            Dim ctrl = DirectCast(sender, Control)
            ' e.X and e.Y are relative to the moving control, so adding their change from the grab
            ' point keeps the cursor over the same spot of the panel.
            ctrl.Left += e.X - cursorX
            ctrl.Top += e.Y - CursorY
            ctrl.BringToFront()
        End If
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ' Clicking the coupon picture hands off to CouponDelete.
        CouponDelete()
    End Sub
End Class
