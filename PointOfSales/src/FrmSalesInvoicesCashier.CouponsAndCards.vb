' Manages the cashier invoice form's coupon and loyalty-card discounts, its item search and
' quick-entry shortcuts, and the arithmetic behind each line's price, discount, tax and net.
' Coupon codes and card numbers are looked up in the database when their text boxes lose focus. A
' match writes a percentage or fixed amount into the invoice discount boxes and may lock them, and
' the delete handlers undo this and re-enable entry. The picture boxes beside the coupon and card
' fields switch between an entry icon and a scissors icon as a discount is attached or removed.
' CustOffer decides whether a customer may use coupons or special offers on the same invoice. Line
' fields recompute tax and net on every edit, while NetTotalItems works backward from a typed net
' to a unit price and a discount.
Imports System.Text.RegularExpressions

Imports System.Data.SqlTypes
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Image
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Security.Permissions

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Logging
Imports BasicData
Imports BasicData.ClsMain
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Security.Cryptography
Imports SpanapiWrapper
Imports System.Xml.Schema
Imports System.Xml.Serialization
Imports Accounting
Imports EInvoiceZatca


Partial Public Class FrmSalesInvoicesCashier
    Inherits Form

    ''' <summary>
    ''' Returns True when the customer's offer setting conflicts with what is already on a non-empty
    ''' invoice, and focuses the customer box so the cashier can change it. An empty grid always
    ''' gives False. CustOffer "1" or "3" rejects an entered coupon. CustOffer "1" or "2" rejects
    ''' the invoice when GetOfferItems reports True.
    ''' </summary>
    Function SelectOfferCustomer() As Boolean
        Dim FlagSP As Boolean = False
        If DGVINVOICE.Rows.Count > 0 Then
            ' "1" matches both checks, but the coupon check returns early, so at most one message
            ' is shown.
            If CustOffer = "1" Or CustOffer = "3" Then
                If TxtCopenDiscount.Text <> "" Then
                    MessageBox.Show(ClsMain.GetMsg("CustomerNotCoupon"), ClsMain.GetMsg("HeaderRepN"))
                    FlagSP = True
                    CmbNameCustomers.Focus()
                    Return FlagSP
                End If
            End If
            If CustOffer = "1" Or CustOffer = "2" Then
                If GetOfferItems() = True Then
                    MessageBox.Show(ClsMain.GetMsg("CustomerNotSpecialOffer"), ClsMain.GetMsg("HeaderRepN"))
                    FlagSP = True
                    CmbNameCustomers.Focus()
                Else

                End If
            Else

            End If
        Else

        End If
        Return FlagSP
    End Function

    ''' <summary>
    ''' SelectionChangeCommitted fires only when the user picks a VAT category, not when code sets
    ''' the value, so TaxTypeAmount reruns only on a real cashier choice.
    ''' </summary>
    Private Sub CmbCategoryVat_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbCategoryVat.SelectionChangeCommitted
        TaxTypeAmount()
    End Sub
    Private Sub PBS_Click(sender As Object, e As EventArgs) Handles PBS.Click
        Try


            ' Each row the search dialog leaves in TbI table "T" becomes one invoice line, so
            ' several items can be picked in one dialog.
            Dim FrmS As New FrmSearchItemsAll()
            FrmS.GETITEMSNO("", CmbItemNo.Text)
            FrmS.ShowDialog()
            If FrmS.TbI.Tables("T").Rows.Count > 0 Then
                For i As Integer = 0 To FrmS.TbI.Tables("T").Rows.Count - 1
                    CmbItemNo.Text = FrmS.TbI.Tables("T").Rows(i)("ItemIDI").ToString()
                    ' BarCodeAdd is forced to "False" only for the CmbItemNo_Leave call and then
                    ' restored, so the cashier's setting survives a multi-item pick. Unit,
                    ' warehouse, batch and quantity are then set from the row before
                    ' BtnAddItem_Click adds the line.
                    Dim SavedBarCodeAdd = BarCodeAdd
                    BarCodeAdd = "False"
                    CmbItemNo_Leave(sender, e)
                    BarCodeAdd = SavedBarCodeAdd
                    CmbUnitName.SelectedValue = FrmS.TbI.Tables("T").Rows(i)("UnitIDI").ToString()
                    CmbWarehoseName.SelectedValue = FrmS.TbI.Tables("T").Rows(i)("WarehouseIDI").ToString()
                    CmbBatchNo.Text = FrmS.TbI.Tables("T").Rows(i)("BatchNoI").ToString()
                    ' Val turns a blank or non-numeric quantity into 0.
                    TxtQty.Text = Val(FrmS.TbI.Tables("T").Rows(i)("QtyI").ToString())
                    BtnAddItem_Click(sender, e)
                Next
            Else
                ' No rows were returned. If the dialog still reports a single item number, the
                ' item, warehouse and batch are prefilled, and the cashier finishes the line by
                ' hand.
                If FrmS.ItemSearchNo.Trim = "" Then
                    CmbItemNo.Focus()
                Else
                    CmbItemNo.Text = FrmS.ItemSearchNo
                    CmbItemName.Text = FrmS.ItemSearchName
                    CmbItemNo.Focus()
                    CmbUnitName.Focus()
                    CmbWarehoseName.SelectedValue = FrmS.WareSearchNo
                    CmbBatchNo.SelectedValue = FrmS.BacthSearchNo
                End If
            End If
            FrmS.Dispose()

        Catch ex As Exception
        End Try
    End Sub
    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        CouponDelete()
    End Sub
    ''' <summary>
    ''' Does nothing when no coupon is entered. Otherwise it resets the percentage to 0, reruns
    ''' GetDiscountPer, unlocks the discount boxes that DisplayCopenDiscount locked, restores the
    ''' coupon icon and calls PriceType.
    ''' </summary>
    Sub CouponDelete()
        If TxtCopenDiscount.Text.Trim <> "" Then
            TxtDiscountPer.Text = 0
            GetDiscountPer()
            PictureBox3.Image = My.Resources.Resources.coupon_icon
            TxtCopenDiscount.Text = ""
            TxtCopenDiscount.Enabled = True
            TxtCopenDiscount.Focus()
            TxtDiscountAmount.ReadOnly = False
            TxtDiscountPer.ReadOnly = False
            PriceType()
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        DiscountDelete("D")
    End Sub
    ''' <summary>
    ''' T "D" detaches the card fully: it clears the number and re-enables the box. Any other value
    ''' keeps the number, disables the box and shows the scissors icon.
    ''' </summary>
    Sub DiscountDelete(T As String)
        If TxtCardNo.Text.Trim <> "" Then
            ' The invoice percentage is zeroed only when the card carried a non-zero cash rate, so
            ' a manual discount on a card without one is kept.
            If Val(TxtDiscountCash.Text) <> 0 Then
                TxtDiscountPer.Text = 0
                GetDiscountPer()
            End If
            If T = "D" Then
                PictureBox1.Image = My.Resources.Resources.gift_ico55n
                TxtCardNo.Enabled = True
                TxtCardNo.Text = ""
                TxtCardNo.Focus()
            Else
                PictureBox1.Image = My.Resources.Resources.scissors_icon
                TxtCardNo.Enabled = False
            End If
        End If
    End Sub
    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click
        BtnGetDiscountUser()
    End Sub
    ''' <summary>
    ''' The override dialog opens only while the percentage box is read-only, for example after a
    ''' coupon locked it. When the box is editable, the cashier types the value directly. F.DisPer
    ''' is applied only when the dialog reports CancelOk "Yes".
    ''' </summary>
    Sub BtnGetDiscountUser()
        If TxtDiscountPer.ReadOnly = True Then

            Dim F As New FrmDiscountCashier
            F.TypeIn = CmbTypeInvoice.SelectedIndex
            F.ShowDialog()
            If F.CancelOk = "Yes" Then
                TxtDiscountPer.Text = F.DisPer
                GetDiscountPer()
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus to the cashier button if it is enabled, otherwise to the new-invoice
    ''' button.
    ''' </summary>
    Private Sub TxtSeachInNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSeachInNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If BtnCashier.Enabled = True Then
                    BtnCashier.Focus()
                Else
                    BtnAdd.Focus()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' A non-blank invoice number loads that invoice and shows its net on the customer display.
    ''' GetDisNo converts the displayed net back to a number first.
    ''' </summary>
    Private Sub TxtSeachInNo_Leave(sender As Object, e As EventArgs) Handles TxtSeachInNo.Leave
        If TxtSeachInNo.Text.Trim <> "" Then
            LoadDispayInvoices()
            DisplayLEDCustomerWelcome("T", ClsMain.GetDisNo(TxtNet.Text))
        End If
    End Sub

    ''' <summary>
    ''' The return form opens without blocking, as a child of the same MDI parent, so this invoice
    ''' stays usable next to it.
    ''' </summary>
    Sub RetunInvoice()
        Try
            Dim F As New FrmReturnSalesInvoicesCashier
            F.MdiParent = Me.MdiParent
            F.Show()
            CmbItemNo.Focus()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        NewInvoice()
    End Sub
    Private Sub BtnReturnInvoice_Click(sender As Object, e As EventArgs) Handles BtnReturnInvoice.Click
        RetunInvoice()
    End Sub
    Private Sub BtnFav_Click(sender As Object, e As EventArgs) Handles BtnFav.Click
        Dim F As New FrmItemsMap

        F.ShowDialog()
        ' An empty ItemNo means the map was closed without a choice, and nothing changes.
        If F.ItemNo <> "" Then
            CmbItemNo.Text = F.ItemNo
            If F.ItemNo <> "" Then
                CmbItemNo_Leave(sender, e)
                ' With BarCodeAdd "True" focus stays on the item number for the next scan.
                ' Otherwise it moves to the unit so the line can be completed.
                If BarCodeAdd = "True" Then
                    CmbItemNo.Focus()
                Else
                    CmbUnitName.Focus()
                End If
            Else
                CmbItemNo.Focus()
            End If
        End If

    End Sub

    Private Sub BtnReturnAmount_Click(sender As Object, e As EventArgs) Handles BtnReturnAmount.Click
        ReturnAmount()
    End Sub
    Sub ReturnAmount()
        Dim F As New FrmReturnAmount
        F.ShowDialog()
        CmbItemNo.Focus()
    End Sub


    Private Sub CmbNameCustomers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameCustomers.SelectedIndexChanged
    End Sub

    Private Sub CmbItemNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbItemNo.SelectedIndexChanged
    End Sub

    Private Sub CmbUnitName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbUnitName.SelectedIndexChanged
    End Sub
    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
    ''' <summary>
    ''' The tooltip shows the with-tax and without-tax totals held in TxtVat1 and TxtVat0, each
    ''' rounded to 2 decimals.
    ''' </summary>
    Private Sub Label7_MouseHover(sender As Object, e As EventArgs) Handles Label7.MouseHover
        ToolTip1.Show(ClsMain.GetMsg("WithTax") & ClsMain.GetDis(Math.Round(Val(TxtVat1.Text), 2)) & vbCrLf & ClsMain.GetMsg("NotWithTax") & ClsMain.GetDis(Math.Round(Val(TxtVat0.Text), 2)), Label7)
    End Sub
    ''' <summary>
    ''' Same tooltip as Label7, but the figures come from the T1 and T0 members rather than from
    ''' text boxes.
    ''' </summary>
    Private Sub Label8_MouseHover(sender As Object, e As EventArgs) Handles Label8.MouseHover
        ToolTip1.Show(ClsMain.GetMsg("WithTax") & ClsMain.GetDis(Math.Round(Val(T1), 2)) & vbCrLf & ClsMain.GetMsg("NotWithTax") & ClsMain.GetDis(Math.Round(Val(T0), 2)), Label8)
    End Sub


    ''' <summary>
    ''' Validates the typed coupon against the database and applies it. Customers whose CustOffer is
    ''' "1" or "3" cannot use coupons, so the code is cleared without a message. Every failure path
    ''' clears the code and restores the coupon icon.
    ''' </summary>
    Sub DisplayCopenDiscount()
        Try
            If CustOffer = "1" Or CustOffer = "3" Then
                TxtCopenDiscount.Text = ""
                PictureBox3.Image = My.Resources.Resources.coupon_icon
                Exit Sub
            End If
            If TxtCopenDiscount.Text.Trim <> "" Then
                Using Conn As New SqlConnection(SqlConstring)
                    Conn.Open()
                    ' Aggregates per coupon code over the rows that are active now and whose
                    ' InvoiceAmount threshold the invoice meets. CM is the amount (default 0), CT
                    ' the type (default 2), CoNo the allowed uses, and UseNo counts AllInvoices
                    ' rows with FrmValue 9 that carry this code.
                    Using Com As New SqlCommand("Select isnull(Max(CouponAmount),0) as CM,isnull(Max(TypeCoupon),2) AS CT,Max(CouponCountNo) as CoNo,isnull((Select Count(*) from AllInvoices Where AllInvoices.CouponNo=View_CustomerCoupon.CouponCode and AllInvoices.FrmValue=9),0) as UseNo from View_CustomerCoupon where CouponCode=@CouponCode and @NowTime BETWEEN DateFromGr +' '+ FromTime AND DateToGr +' '+ ToTime and InvoiceAmount<=@InvoiceAmount Group by CouponCode", Conn)
                        Com.Parameters.AddWithValue("@CouponCode", TxtCopenDiscount.Text)
                        ' The current moment is sent as "yyyy/MM/dd HH:mm" text. It is compared
                        ' with the date-plus-time values built from the view's DateFromGr/FromTime
                        ' and DateToGr/ToTime columns.
                        Com.Parameters.AddWithValue("@NowTime", Microsoft.VisualBasic.Format(Now(), "yyyy/MM/dd HH:mm"))
                        ' InvoiceAmount<=net is the minimum-spend rule. A coupon with a threshold
                        ' of 100 returns no row on a net of 80 and falls to the "no row" branch.
                        Com.Parameters.AddWithValue("@InvoiceAmount", Val(ClsMain.GetDisNo(TxtNet.Text)))
                        Using Rs As SqlDataReader = Com.ExecuteReader
                            If Rs.Read Then
                                ' Usage limit: with CoNo 5 and five earlier invoices using the
                                ' code, UseNo 5 >= 5 and the coupon is refused.
                                If Val(Rs("UseNo")) >= Val(Rs("CoNo")) Then
                                    MessageBox.Show(ClsMain.GetMsg("UsedCoupon"), ClsMain.GetMsg("HeaderRepN"))
                                    TxtCopenDiscount.Text = ""
                                    TxtCopenDiscount.Focus()
                                    PictureBox3.Image = My.Resources.Resources.coupon_icon
                                Else
                                    ' CT 0 is a percentage, CT 1 a fixed amount, and CT 2 (also
                                    ' the default when no type is stored) is treated as unusable
                                    ' and cleared.
                                    If Val(Rs("CT")) = 0 Then

                                        ' CM 10 here becomes a 10 percent invoice discount through
                                        ' GetDiscountPer. Both discount boxes are then locked so
                                        ' the cashier cannot change the coupon's effect.
                                        TxtDiscountPer.Text = Val(Rs("CM"))
                                        GetDiscountPer()
                                        TxtCopenDiscount.Enabled = False
                                        PictureBox3.Image = My.Resources.Resources.scissors_icon
                                        TxtDiscountAmount.ReadOnly = True
                                        TxtDiscountPer.ReadOnly = True
                                    ElseIf Val(Rs("CT")) = 1 Then
                                        ' A fixed-amount coupon goes through GetDiscountAmount and
                                        ' locks the same boxes. The coupon icon is left as it was.
                                        TxtDiscountAmount.Text = Val(Rs("CM"))
                                        GetDiscountAmount()
                                        TxtCopenDiscount.Enabled = False
                                        TxtDiscountAmount.ReadOnly = True
                                        TxtDiscountPer.ReadOnly = True
                                    ElseIf Val(Rs("CT")) = 2 Then
                                        TxtCopenDiscount.Text = ""
                                        TxtCopenDiscount.Focus()
                                        PictureBox3.Image = My.Resources.Resources.coupon_icon
                                    End If

                                End If
                            Else
                                ' No matching row means the code is unknown, outside its dates and
                                ' times, or above the invoice net.
                                TxtCopenDiscount.Text = ""
                                TxtCopenDiscount.Focus()
                                PictureBox3.Image = My.Resources.Resources.coupon_icon
                            End If
                        End Using
                    End Using
                End Using
            End If
        Catch ex As Exception
            ' Any database or conversion error drops the coupon and shows the exception text.
            TxtCopenDiscount.Text = ""
            PictureBox3.Image = My.Resources.Resources.coupon_icon
            MessageBox.Show(ex.Message, ClsMain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    Private Sub TxtCardNo_Leave(sender As Object, e As EventArgs) Handles TxtCardNo.Leave
        DisplayMobileDiscount()
    End Sub
    ''' <summary>
    ''' Looks up the card number in CustomersPoints and, for an active card, fills the customer
    ''' fields and applies the card's discount. An inactive or unknown card clears the customer
    ''' fields.
    ''' </summary>
    Sub DisplayMobileDiscount()
        Try
            If TxtCardNo.Text.Trim <> "" Then
                Using Conn As New SqlConnection(SqlConstring)
                    Conn.Open()
                    Using Com As New SqlCommand("Select * from CustomersPoints where PoCustomerCardNo=@CardNo", Conn)
                        Com.Parameters.AddWithValue("@CardNo", TxtCardNo.Text)
                        Using Rs As SqlDataReader = Com.ExecuteReader
                            If Rs.Read Then
                                ' PoCustomerType 0 is treated as active; any other type gets the
                                ' "NoActiveCardNo" message.
                                If Val(Rs("PoCustomerType")) = 0 Then
                                    CmbNameCustomers.Text = Rs("PoCustomerName").ToString
                                    TxtMobielNo.Text = Rs("PoCustomerMobile").ToString
                                    TxtAddress.Text = Rs("PoCustomerAddress").ToString
                                    TxtCardNo.Text = Rs("PoCustomerCardNo").ToString
                                    TxtTaxNo.Text = Rs("TaxNo").ToString
                                    TxtIdNo.Text = Rs("NationalIDNo").ToString
                                    TxtEmailCus.Text = Rs("PoCustomerEmail").ToString
                                    TxtDist.Text = Rs("PCIDistrict").ToString
                                    TxtBulidNo.Text = Rs("PCBulidNo").ToString
                                    TxtSubNo.Text = Rs("PCExtraNo").ToString
                                    TxtZip.Text = Rs("Zip").ToString
                                    ' A null or zero CountryID or CityID is stored as "0", so
                                    ' these boxes always hold a number.
                                    If IsDBNull(Rs("CountryID")) OrElse Val(Rs("CountryID").ToString) = 0 Then
                                        TxtCountryID.Text = "0"
                                    Else
                                        TxtCountryID.Text = Rs("CountryID").ToString
                                    End If
                                    If IsDBNull(Rs("CityID")) OrElse Val(Rs("CityID").ToString) = 0 Then
                                        TxtCityID.Text = "0"
                                    Else
                                        TxtCityID.Text = Rs("CityID").ToString
                                    End If
                                    TxtTypeIdnitityNo.Text = Val(Rs("TypeIdnitityNo").ToString).ToString
                                    ' PoRateCash is the card's discount percentage and
                                    ' PoRateCashBack its cashback rate. Both are kept in
                                    ' hidden-purpose boxes that DiscountDelete and the branches
                                    ' below read.
                                    TxtDiscountCash.Text = Val(Rs("PoRateCash").ToString)
                                    TxtDiscountCashBack.Text = Val(Rs("PoRateCashBack").ToString)
                                    ' The card rate is applied only once the invoice total reaches
                                    ' MinInvoiceDiscount. With a minimum of 200 and a total of
                                    ' 150, the card attaches but no percentage is set.
                                    If Val(ClsMain.GetDisNo(TxtTotals.Text)) >= Val(MinInvoiceDiscount) Then
                                        If Val(TxtDiscountCash.Text) <> 0 Then
                                            TxtDiscountPer.Text = Val(TxtDiscountCash.Text)
                                            GetDiscountPer()
                                        End If
                                    End If
                                    PictureBox1.Image = My.Resources.Resources.scissors_icon
                                    TxtCardNo.Enabled = False
                                Else
                                    ' An inactive card clears all customer and rate fields and
                                    ' re-enables the card box for another attempt.
                                    MessageBox.Show(ClsMain.GetMsg("NoActiveCardNo"), ClsMain.GetMsg("HeaderRepN"))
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
                                ' An unknown card clears the customer fields. A previously applied
                                ' card percentage is reset to 0 only when the total meets the
                                ' minimum and the old cash rate was non-zero.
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
                                TxtDiscountCashBack.Text = 0
                                If Val(ClsMain.GetDisNo(TxtTotals.Text)) >= Val(MinInvoiceDiscount) Then
                                    If Val(TxtDiscountCash.Text) <> 0 Then
                                        TxtDiscountPer.Text = 0
                                        GetDiscountPer()

                                        PictureBox1.Image = My.Resources.Resources.gift_ico55n
                                        TxtCardNo.Enabled = True
                                    End If
                                End If
                                ' The cash rate is zeroed only after the check above, so that
                                ' check still sees the previous card's rate.
                                TxtDiscountCash.Text = 0

                            End If
                        End Using
                    End Using
                End Using
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TxtCopenDiscount_Leave(sender As Object, e As EventArgs) Handles TxtCopenDiscount.Leave
        DisplayCopenDiscount()
    End Sub
    Private Sub TxtCopenDiscount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtCopenDiscount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub
    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
            ' Ctrl opens the data search with Frm "26". A returned NOR of "0" means nothing was
            ' picked; any other value selects that salesman.
            Case Keys.ControlKey
                Dim T As New FrmSearchData
                T.Frm = "26"
                T.ShowDialog()
                If T.NOR = "0" Then Exit Sub
                CmbNameSalesman.SelectedValue = T.NOR

        End Select
    End Sub

    Private Sub TxtQty_Leave(sender As Object, e As EventArgs) Handles TxtQty.Leave
        ' Quantity is rounded to 6 decimals, price to 4. Val turns non-numeric text into 0.
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
    End Sub
    Private Sub TxtPrice_Leave(sender As Object, e As EventArgs) Handles TxtPrice.Leave
        TxtPrice.Text = Math.Round(Val(TxtPrice.Text), 4)
    End Sub
    Private Sub TxtDiscountItems_Leave(sender As Object, e As EventArgs) Handles TxtDiscountItems.Leave
        Try
            ' PriceCustomerAndUser runs only while the item discount is editable.
            If TxtDiscountItems.ReadOnly = False Then
                PriceCustomerAndUser()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' One handler for quantity, price, item discount, tax amount and tax rate. Writing TxtTaxItem
    ''' re-enters it, but the nested pass computes the same values, so the recursion stops there.
    ''' </summary>
    Private Sub TxtQty_TextChanged(sender As Object, e As EventArgs) Handles TxtQty.TextChanged, TxtPrice.TextChanged, TxtDiscountItems.TextChanged, TxtTaxItem.TextChanged, TxtTaxPerItem.TextChanged
        Try
            ' A tax rate above 100 percent is rejected and reset to 0.
            If Val(TxtTaxPerItem.Text) > 100 Then
                TxtTaxPerItem.Text = "0"
                TxtTaxPerItem.Focus()
            End If
            Dim x As String = Val(TxtPrice.Text) * Val(TxtQty.Text)
            Dim DisItem As String = TxtDiscountItems.Text
            ' The item discount may be an amount or a percentage ending in "%". For price 50 and
            ' quantity 2, x is 100. "10%" gives 10, a 15 percent rate gives tax (100-10)*0.15 =
            ' 13.5, and net = 100-10+13.5 = 103.5.
            Dim containsPercent As Boolean = DisItem.Contains("%")
            If containsPercent = True Then
                Dim str2 As String = DisItem.Replace("%", "").Trim()
                DisItem = Val(x) * (Val(str2) * 0.01)
            End If
            TxtTaxItem.Text = Math.Round(((Val(x) - Val(DisItem)) * (Val(TxtTaxPerItem.Text) * 0.01)), 4)

            TxtNetItems.Text = Math.Round(Val(x) - Val(DisItem) + Val(TxtTaxItem.Text), 4)


        Catch ex As Exception
        End Try
    End Sub
    Private Sub TxtNetItems_Leave(sender As Object, e As EventArgs) Handles TxtNetItems.Leave
        NetTotalItems()
    End Sub

    ''' <summary>
    ''' Works backward from a typed line net to a unit price and discount. The tax inside the net is
    ''' net - net/(1+rate). The price is then (net + discount - tax)/qty, which inverts net =
    ''' price*qty - discount + tax.
    ''' </summary>
    Sub NetTotalItems()

        If TxtNetItems.ReadOnly = False Then
            If Val(TxtQty.Text) > 0 Then
                ' ShowAmountPercent runs on the discount text before it is read with Val below.
                ShowAmountPercent(TxtDiscountItems.Text)
                Dim NetItems As String = Math.Round(Val(TxtNetItems.Text), 4)
                Dim TaxItem As String = Math.Round((Val(NetItems) - ((Val(NetItems)) / ((Val(TxtTaxPerItem.Text) * 0.01) + 1))), 4)
                Dim DisItem As String = Math.Round(Val(TxtDiscountItems.Text), 4)
                Dim pNewPrice As String = Math.Round(((Val(NetItems) + Val(DisItem) - Val(TaxItem)) / Val(TxtQty.Text)), 4)
                Dim CheckNet As String = "0"
                Dim NewDisPrice As String = "0"


                ' Rounding the price to 4 decimals can stop it from reproducing the typed net
                ' exactly. When that happens, the discount is rebuilt as the leftover instead.
                If Not Val(NetItems) = Math.Round((Val(pNewPrice) * Val(TxtQty.Text) - Val(DisItem) + Val(TaxItem)), 4) Then
                    DisItem = 0
                    pNewPrice = Math.Round(((Val(NetItems) + Val(DisItem) - Val(TaxItem)) / Val(TxtQty.Text)), 4)
                    ' Raises the price in 0.0001 steps until price*qty exceeds the pre-tax net,
                    ' and stores the excess as the discount. Example: net 115 at 15 percent gives
                    ' tax 15. With qty 3, 33.3333 yields -0.0001, then 33.3334 yields 0.0002, so
                    ' price 33.3334 and discount 0.0002 give 100.0002-0.0002+15 = 115.
                    Do

                        CheckNet = Math.Round((Val(pNewPrice) * Val(TxtQty.Text) - Val(NetItems) + Val(TaxItem)), 4)
                        If Val(CheckNet) > 0 Then
                            TxtPrice.Text = Math.Round(Val(pNewPrice), 4)
                            TxtDiscountItems.Text = Math.Round(Val(CheckNet), 4)
                            Exit Do
                        Else
                            pNewPrice = Math.Round(Val(pNewPrice) + (0.0001), 4)
                        End If
                    Loop

                Else
                    TxtPrice.Text = Math.Round(Val(pNewPrice), 4)
                End If



            Else
                ' A quantity of zero or less cannot be divided into a unit price, so the price is
                ' set to 0.
                TxtPrice.Text = 0
            End If
        End If
    End Sub

End Class
