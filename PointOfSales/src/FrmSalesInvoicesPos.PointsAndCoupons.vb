' Applies loyalty-card and coupon discounts on the point-of-sale invoice form. When the card field
' loses focus, the card is looked up in CustomersPoints, the customer fields are filled, and the
' card's cash rate goes into TxtDiscountPer for GetDiscountPer to apply. A coupon code is checked
' against its time window, its minimum invoice amount and its use count before it sets a percent
' or fixed discount. GetPointCustomer turns the cash-back rate left by the card lookup into money
' or points. Enter moves focus from the card field to the coupon field and then to Save, so the
' two Leave lookups run in that order.
Imports System.Data.SqlClient
Imports Classes
Partial Public Class FrmSalesInvoicesPos
    Inherits System.Windows.Forms.Form

#Region "Declare Variables"
#End Region

    ''' <summary>
    ''' Result starts at 0 and stays 0 on any exception, for any T other than "Di" or "Po", or when
    ''' the rate or minimum total is not met. The base is net minus tax. For example, net 115, tax
    ''' 15 and rate 5 give (100*5)/100 = 5.00 for "Di"; for "Po", a PointInvoiceDiscount of 10 turns
    ''' that into 50.
    ''' </summary>
    Public Function GetPointCustomer(ByVal T As String)
        Try
            GetPointCustomer = 0
            ' TxtDiscountCashBack is filled by DisplayMobileDiscount, so this returns 0 until a
            ' matching card has been read.
            If Val(TxtDiscountCashBack.Text) <> 0 And Val(Clsmain.GetDisNo(TxtTotals.Text)) >= Val(MinInvoiceDiscount) Then
                If T = "Di" Then
                    GetPointCustomer = Math.Round(((Clsmain.GetDisNo(TxtNet.Text) - Clsmain.GetDisNo(TxtTaxTotal.Text)) * Val(TxtDiscountCashBack.Text)) / 100, 2)
                ElseIf T = "Po" Then
                    GetPointCustomer = Math.Round(((Clsmain.GetDisNo(TxtNet.Text) - Clsmain.GetDisNo(TxtTaxTotal.Text)) * Val(TxtDiscountCashBack.Text)) / 100, 2)
                    ' Points are the cash-back amount rounded first and then scaled by
                    ' PointInvoiceDiscount.
                    GetPointCustomer = Math.Round(Val(GetPointCustomer) * Val(PointInvoiceDiscount), 2)
                End If
            End If
        Catch ex As Exception
        End Try
    End Function


    Public Sub DisplayMobileDiscount()
        Try
            ' With an empty card field no query runs, but UpdateInvoiceTypeByTaxNo below still
            ' runs.
            If TxtCardNo.Text.Trim <> "" Then
                Dim ConSales As New SqlConnection
                ConSales.ConnectionString = SqlConstring
                Dim ComSales As New SqlCommand
                ComSales.Connection = ConSales
                If ConSales.State = ConnectionState.Closed Then ConSales.Open()
                ComSales.CommandText = "Select * from CustomersPoints where PoCustomerCardNo=@CardNo"
                ComSales.Parameters.AddWithValue("@CardNo", TxtCardNo.Text)
                Dim RdrSales As SqlDataReader = ComSales.ExecuteReader
                If RdrSales.Read Then
                    ' Only PoCustomerType 0 fills the form. Any other value shows the
                    ' NoActiveCardNo message and clears the card and customer fields.
                    If Val(RdrSales("PoCustomerType")) = 0 Then
                        TxtCustomerName.Text = RdrSales("PoCustomerName").ToString
                        TxtAddress.Text = RdrSales("PoCustomerAddress").ToString
                        TxtMobielNo.Text = RdrSales("PoCustomerMobile").ToString
                        TxtTaxNo.Text = RdrSales("TaxNo").ToString
                        TxtEmailCus.Text = RdrSales("PoCustomerEmail").ToString
                        TxtIdNo.Text = RdrSales("NationalIDNo").ToString
                        ' The cash-back rate is stored even below the minimum total, so
                        ' GetPointCustomer can apply its own minimum check later.
                        TxtDiscountCash.Text = Val(RdrSales("PoRateCash").ToString)
                        TxtDiscountCashBack.Text = Val(RdrSales("PoRateCashBack").ToString)
                        ' The card's cash rate becomes the invoice discount percent only when
                        ' totals reach MinInvoiceDiscount and the rate is non-zero.
                        If Val(Clsmain.GetDisNo(TxtTotals.Text)) >= Val(MinInvoiceDiscount) Then
                            If Val(TxtDiscountCash.Text) <> 0 Then
                                TxtDiscountPer.Text = Val(TxtDiscountCash.Text)
                                GetDiscountPer()
                            End If
                        End If
                        Me.PictureBox1.Image = My.Resources.scissors_icon
                        ' Locking the field after a match keeps Leave from re-querying and
                        ' swapping the card.
                        TxtCardNo.Enabled = False
                    Else
                        MessageBox.Show(Clsmain.GetMsg("NoActiveCardNo"), Clsmain.GetMsg("HeaderRepN"))
                        TxtCustomerName.Text = ""
                        TxtCardNo.Text = ""
                        TxtAddress.Text = ""
                        TxtMobielNo.Text = ""
                        TxtTaxNo.Text = ""
                        TxtEmailCus.Text = ""
                        TxtIdNo.Text = ""
                        TxtDiscountCash.Text = 0
                        TxtDiscountCashBack.Text = 0
                        TxtCustomerName.Focus()
                        Me.PictureBox1.Image = My.Resources.gift_ico55n
                        TxtCardNo.Enabled = True
                    End If
                Else
                    ' Card not found: the customer fields are cleared. A previously applied card
                    ' discount is undone only if TxtDiscountCash is still non-zero.
                    TxtCustomerName.Text = ""
                    TxtCardNo.Text = ""
                    TxtAddress.Text = ""
                    TxtMobielNo.Text = ""
                    TxtTaxNo.Text = ""
                    TxtEmailCus.Text = ""
                    TxtIdNo.Text = ""
                    TxtDiscountCashBack.Text = 0
                    If Val(Clsmain.GetDisNo(TxtTotals.Text)) >= Val(MinInvoiceDiscount) Then
                        If Val(TxtDiscountCash.Text) <> 0 Then
                            ' Clearing the percent and recalculating removes the earlier card
                            ' discount. This must run before TxtDiscountCash is zeroed below,
                            ' because the check reads it.
                            TxtDiscountPer.Text = 0
                            GetDiscountPer()
                            Me.PictureBox1.Image = My.Resources.gift_ico55n
                            TxtCardNo.Enabled = True
                        End If
                    End If
                    TxtDiscountCash.Text = 0
                End If
                ' These cleanup calls are skipped if a step above throws; the Catch only shows the
                ' message.
                ComSales.Dispose()
                RdrSales.Close()
                ConSales.Close()
            End If
            ' Runs on every call, card or not, so the invoice type follows whatever tax number is
            ' now in TxtTaxNo.
            UpdateInvoiceTypeByTaxNo()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub TxtCopenDiscount_Leave(sender As Object, e As System.EventArgs) Handles TxtCopenDiscount.Leave
        DisplayCopenDiscount()
    End Sub

    Public Sub DisplayCopenDiscount()
        Try
            ' A CustOffer of "1" or "3" blocks coupons: the code is wiped and the icon reset
            ' before any lookup.
            If CustOffer = "1" Or CustOffer = "3" Then
                TxtCopenDiscount.Text = ""
                Me.PictureBox3.Image = My.Resources.coupon_icon
                Exit Sub
            End If
            If TxtCopenDiscount.Text.Trim <> "" Then
                Dim ConSales As New SqlConnection
                ConSales.ConnectionString = SqlConstring
                Dim ComSales As New SqlCommand
                ComSales.Connection = ConSales
                If ConSales.State = ConnectionState.Closed Then ConSales.Open()
                ' Group by returns no row when the code is outside its window or InvoiceAmount
                ' exceeds the net, which leads to the reject branch. The current time is written
                ' into the SQL text and compared with the date and time columns joined with a
                ' space. CT defaults to 2, which means reject, and UseNo counts AllInvoices rows
                ' with this coupon and FrmValue 9.
                ComSales.CommandText = "Select isnull(Max(CouponAmount),0) as CM,isnull(Max(TypeCoupon),2) AS CT,Max(CouponCountNo) as CoNo,isnull((Select Count(*)" _
                                       & " from AllInvoices Where AllInvoices.CouponNo=View_CustomerCoupon.CouponCode and AllInvoices.FrmValue=9),0) as UseNo" _
                                       & " from View_CustomerCoupon where CouponCode=@CouponCode and '" & Format(Now, "yyyy/MM/dd HH:mm") & "' BETWEEN DateFromGr +' '+ FromTime AND DateToGr +' '+ ToTime and InvoiceAmount<=@NetAmount Group by CouponCode"
                ComSales.Parameters.AddWithValue("@CouponCode", TxtCopenDiscount.Text)
                ComSales.Parameters.AddWithValue("@NetAmount", Clsmain.GetDisNo(TxtNet.Text))
                Dim RdrSales As SqlDataReader = ComSales.ExecuteReader
                If RdrSales.Read Then
                    ' A coupon is spent once its uses reach CouponCountNo. For example, CoNo 3
                    ' with 3 matching invoices is refused.
                    If Val(RdrSales("UseNo")) >= Val(RdrSales("CoNo")) Then
                        PlayBackgroundSoundFile()
                        MessageBox.Show(Clsmain.GetMsg("UsedCoupon"), Clsmain.GetMsg("HeaderRepN"))
                        TxtCopenDiscount.Text = ""
                        TxtCopenDiscount.Focus()
                        Me.PictureBox3.Image = My.Resources.coupon_icon
                    Else
                        ' CT 0 treats CM as a percent and CT 1 as a fixed amount; both lock the
                        ' coupon and discount fields read-only.
                        If Val(RdrSales("CT")) = 0 Then
                            TxtDiscountPer.Text = Val(RdrSales("CM"))
                            GetDiscountPer()
                            TxtCopenDiscount.Enabled = False
                            Me.PictureBox3.Image = My.Resources.scissors_icon
                            TxtDiscountAmount.ReadOnly = True
                            TxtDiscountPer.ReadOnly = True
                        ElseIf Val(RdrSales("CT")) = 1 Then
                            TxtDiscountAmount.Text = Val(RdrSales("CM"))
                            GetDiscountAmount()
                            TxtCopenDiscount.Enabled = False
                            TxtDiscountAmount.ReadOnly = True
                            TxtDiscountPer.ReadOnly = True
                        ElseIf Val(RdrSales("CT")) = 2 Then
                            TxtCopenDiscount.Text = ""
                            TxtCopenDiscount.Focus()
                            Me.PictureBox3.Image = My.Resources.coupon_icon
                        End If
                    End If
                Else
                    TxtCopenDiscount.Text = ""
                    TxtCopenDiscount.Focus()
                    Me.PictureBox3.Image = My.Resources.coupon_icon
                End If
                ComSales.Dispose()
                RdrSales.Close()
                ConSales.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub


    Private Sub TxtCopenDiscount_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtCopenDiscount.KeyUp
        ' Errors from moving focus are ignored.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnSave.Focus()
        End Select
    End Sub

    Private Sub RBCash_CheckedChanged(sender As Object, e As System.EventArgs) Handles RBCash.CheckedChanged
        If RBCash.Checked = True Then
            BtnBrowseCustomer.Enabled = True
        End If
    End Sub

    Private Sub RBCredit_CheckedChanged(sender As Object, e As System.EventArgs) Handles RBCredit.CheckedChanged
        ' This tests RBCash rather than RBCredit, so the browse button turns off whenever a credit
        ' change leaves cash unchecked.
        If RBCash.Checked = False Then
            BtnBrowseCustomer.Enabled = False
        End If
    End Sub

    Private Sub TxtCardNo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TxtCardNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtCopenDiscount.Focus()
        End Select
    End Sub

    Private Sub TxtCardNo_Leave(sender As Object, e As System.EventArgs) Handles TxtCardNo.Leave
        ' The lookup runs each time focus leaves the card field, and stops once a match disables
        ' the field.
        DisplayMobileDiscount()
    End Sub
End Class
