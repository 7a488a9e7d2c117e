' Edits the price, quantity and discount of one sale line for the item and unit given in POSItemID
' and POSUnitID, using an on-screen keypad or the keyboard. The user's permissions decide at load
' whether price and discount can be edited. Every change to the boxes reruns PaymnetAmount, which
' turns a percentage discount into an amount and then refreshes total, tax, net and the discount
' percentage label. BtnOk runs ValidationsData against the item's cost and minimum price. Only
' when validation passes does it write the rounded values into POSQty, POSPrice and POSDiscount
' and close.
Imports Classes
Public Class FrmNumbersPos
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Filled by GetItemsUintPrice inside ValidationsData; its ItemCostPrice and ItemMinSalesPrics
    ''' are the limits the unit price is checked against.
    ''' </summary>
    Dim ClsItem As New ClsItemsUnitPrice
    Public POSItemID As String = ""
    Public POSUnitID As String = ""
    Public POSTaxPer As String = ""
    ''' <summary>
    ''' POSQty, POSPrice and POSDiscount change only in BtnOk_Click, so closing by Escape or Undo
    ''' leaves them at whatever they held before.
    ''' </summary>
    Public POSQty As String = "0"
    Public POSPrice As String = ""
    Public POSDiscount As String = "0"
    ''' <summary>
    ''' Holds "P", "Q", "D" or "" to mark the editable box that last got focus; keypad buttons never
    ''' set it, so it survives clicking them.
    ''' </summary>
    Dim F As String = ""

    Private Sub FrmNumbersPos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The same PermissionString is read again in ValidationsData for the override checks on
        ' cost and minimum price.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)

        ' Without permission 800 the price box is read-only, and TxtPrice_GotFocus then leaves F
        ' empty so the keypad cannot change it either.
        If ClsPer.HasPermission(PermissionString, 800) Then
        Else
            TxtPrice.ReadOnly = True
        End If

        If ClsPer.HasPermission(PermissionString, 413) Then

        Else
            TxtDiscount.ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' A read-only box clears F, so keypad buttons pressed afterwards only beep instead of writing
    ''' into a locked field.
    ''' </summary>
    Private Sub TxtPrice_GotFocus(sender As Object, e As EventArgs) Handles TxtPrice.GotFocus
        If TxtPrice.ReadOnly = False Then
            F = "P"
        Else
            F = ""
        End If
    End Sub

    Private Sub TxtQty_GotFocus(sender As Object, e As EventArgs) Handles TxtQty.GotFocus
        If TxtQty.ReadOnly = False Then
            F = "Q"

        Else
            F = ""
        End If
    End Sub
    Private Sub TxtDiscount_GotFocus(sender As Object, e As EventArgs) Handles TxtDiscount.GotFocus
        If TxtDiscount.ReadOnly = False Then
            F = "D"
        Else
            F = ""
        End If
    End Sub
    ''' <summary>
    ''' Shared by all three boxes; digits, dot, backspace and key 37 pass through, any other
    ''' character is swallowed by setting Handled.
    ''' </summary>
    Private Sub TxtPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrice.KeyPress, TxtQty.KeyPress, TxtDiscount.KeyPress
        Try
            If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
                Return
                ' User pressed number
            ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
                Return
                ' User pressed dot
            ElseIf Asc(e.KeyChar) = 37 Then
                Return
            Else
                e.Handled = True ' ignore and not allow to enter
            End If
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Escape closes without running validation, so none of the POS result fields are updated.
        If keyData = Keys.Escape Then Me.Close()
    End Function

    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        Me.Close()
    End Sub

    Private Sub TxtPrice_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPrice.KeyUp

        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                ' Enter advances only past a price above zero; otherwise focus stays, so the user
                ' moves on to quantity and then discount in order.
                If Val(TxtPrice.Text) > 0 Then
                    TxtQty.Focus()
                Else
                    TxtPrice.Focus()
                End If

        End Select
    End Sub
    Private Sub TxtQty_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtQty.KeyUp

        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                If Val(TxtQty.Text) > 0 Then
                    TxtDiscount.Focus()
                Else
                    TxtQty.Focus()
                End If

        End Select
    End Sub
    Private Sub TxtDiscount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDiscount.KeyUp

        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.Enter
                ' Enter in the discount box moves to BtnOk without any check; validation happens
                ' only when BtnOk is clicked.
                BtnOk.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' TxtTax is both an input and an output here: PaymnetAmount writes it, raising this event
    ''' again, which settles because setting Text to an unchanged value raises no further
    ''' TextChanged.
    ''' </summary>
    Private Sub TxtPayment_TextChanged(sender As Object, e As EventArgs) Handles TxtPrice.TextChanged, TxtQty.TextChanged, TxtTax.TextChanged, TxtDiscount.TextChanged
        PaymnetAmount()
    End Sub
    Sub PaymnetAmount()
        Try
            ' When the discount holds "%", this rewrites TxtDiscount as an amount, which re-enters
            ' PaymnetAmount through TextChanged before the lines below run.
            ShowAmountPercent(TxtDiscount.Text)

            TxtTotal.Text = Math.Round(Val(TxtPrice.Text) * Val(TxtQty.Text), 4)
            ' Tax is charged on the total after the discount, at POSTaxPer percent; e.g. price 10,
            ' qty 3, discount 3, POSTaxPer 15 gives (30 - 3) * 15 * 0.01 = 4.05.
            TxtTax.Text = Math.Round(((Val(TxtPrice.Text) * Val(TxtQty.Text)) - Val(TxtDiscount.Text)) * Val(POSTaxPer) * 0.01, 4)
            Dim SplitDis As String = TxtDiscount.Text
            Dim Arr As String() = SplitDis.ToString().Split("%")
            If Arr.Length - 1 > 0 Then
                If Not Arr(0) < "0" Then
                    TxtNet.Text = Math.Round((Val(TxtPrice.Text) * Val(TxtQty.Text)) - _
                           (Val(Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(Arr(0)) * 0.01)) + Val(TxtTax.Text), 3)
                Else
                    TxtNet.Text = Math.Round((Val(TxtPrice.Text) * Val(TxtQty.Text)) - _
                           (Val(Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(Arr(1)) * 0.01)) + Val(TxtTax.Text), 3)
                End If
            Else
                ' Net is total minus discount plus tax, rounded to 3 places; with the numbers
                ' above, 30 - 3 + 4.05 = 31.05.
                TxtNet.Text = Math.Round((Val(TxtPrice.Text) * Val(TxtQty.Text)) - Val(TxtDiscount.Text) + Val(TxtTax.Text), 3)
            End If

            ' Runs last so LblDisPer uses the total and discount just written above.
            DiscountPetsent()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each digit button appends its own Text to the box chosen by F and refocuses it; the append
    ''' triggers the recalculation, and with F empty the click only beeps.
    ''' </summary>
    Private Sub C9_Click(sender As Object, e As EventArgs) Handles C9.Click
        If F = "P" Then
            TxtPrice.Text = TxtPrice.Text & C9.Text
            TxtPrice.Focus()
        ElseIf F = "Q" Then
            TxtQty.Text = TxtQty.Text & C9.Text
            TxtQty.Focus()
        ElseIf F = "D" Then
            TxtDiscount.Text = TxtDiscount.Text & C9.Text
            TxtDiscount.Focus()

        End If


        Beep()
    End Sub

    Private Sub C8_Click(sender As Object, e As EventArgs) Handles C8.Click
        If F = "P" Then
            TxtPrice.Text = TxtPrice.Text & C8.Text
            TxtPrice.Focus()
        ElseIf F = "Q" Then
            TxtQty.Text = TxtQty.Text & C8.Text
            TxtQty.Focus()
        ElseIf F = "D" Then
            TxtDiscount.Text = TxtDiscount.Text & C8.Text
            TxtDiscount.Focus()

        End If
        Beep()
    End Sub

    Private Sub C7_Click(sender As Object, e As EventArgs) Handles C7.Click
        If F = "P" Then
            TxtPrice.Text = TxtPrice.Text & C7.Text
            TxtPrice.Focus()
        ElseIf F = "Q" Then
            TxtQty.Text = TxtQty.Text & C7.Text
            TxtQty.Focus()
        ElseIf F = "D" Then
            TxtDiscount.Text = TxtDiscount.Text & C7.Text
            TxtDiscount.Focus()
        End If
        Beep()
    End Sub

    Private Sub C6_Click(sender As Object, e As EventArgs) Handles C6.Click
        If F = "P" Then
            TxtPrice.Text = TxtPrice.Text & C6.Text
            TxtPrice.Focus()
        ElseIf F = "Q" Then
            TxtQty.Text = TxtQty.Text & C6.Text
            TxtQty.Focus()
        ElseIf F = "D" Then
            TxtDiscount.Text = TxtDiscount.Text & C6.Text
            TxtDiscount.Focus()
        End If
        Beep()
    End Sub

    Private Sub C5_Click(sender As Object, e As EventArgs) Handles C5.Click
        If F = "P" Then
            TxtPrice.Text = TxtPrice.Text & C5.Text
            TxtPrice.Focus()
        ElseIf F = "Q" Then
            TxtQty.Text = TxtQty.Text & C5.Text
            TxtQty.Focus()
        ElseIf F = "D" Then
            TxtDiscount.Text = TxtDiscount.Text & C5.Text
            TxtDiscount.Focus()
        End If
        Beep()
    End Sub

    Private Sub C4_Click(sender As Object, e As EventArgs) Handles C4.Click
        If F = "P" Then
            TxtPrice.Text = TxtPrice.Text & C4.Text
            TxtPrice.Focus()
        ElseIf F = "Q" Then
            TxtQty.Text = TxtQty.Text & C4.Text
            TxtQty.Focus()
        ElseIf F = "D" Then
            TxtDiscount.Text = TxtDiscount.Text & C4.Text
            TxtDiscount.Focus()
        End If
        Beep()
    End Sub

    Private Sub C3_Click(sender As Object, e As EventArgs) Handles C3.Click
        If F = "P" Then
            TxtPrice.Text = TxtPrice.Text & C3.Text
            TxtPrice.Focus()
        ElseIf F = "Q" Then
            TxtQty.Text = TxtQty.Text & C3.Text
            TxtQty.Focus()
        ElseIf F = "D" Then
            TxtDiscount.Text = TxtDiscount.Text & C3.Text
            TxtDiscount.Focus()
        End If
        Beep()
    End Sub

    Private Sub C2_Click(sender As Object, e As EventArgs) Handles C2.Click
        If F = "P" Then
            TxtPrice.Text = TxtPrice.Text & C2.Text
            TxtPrice.Focus()
        ElseIf F = "Q" Then
            TxtQty.Text = TxtQty.Text & C2.Text
            TxtQty.Focus()
        ElseIf F = "D" Then
            TxtDiscount.Text = TxtDiscount.Text & C2.Text
            TxtDiscount.Focus()
        End If
        Beep()
    End Sub

    Private Sub C1_Click(sender As Object, e As EventArgs) Handles C1.Click
        If F = "P" Then
            TxtPrice.Text = TxtPrice.Text & C1.Text
            TxtPrice.Focus()
        ElseIf F = "Q" Then
            TxtQty.Text = TxtQty.Text & C1.Text
            TxtQty.Focus()
        ElseIf F = "D" Then
            TxtDiscount.Text = TxtDiscount.Text & C1.Text
            TxtDiscount.Focus()
        End If
        Beep()
    End Sub

    Private Sub C0_Click(sender As Object, e As EventArgs) Handles C0.Click
        If F = "P" Then
            TxtPrice.Text = TxtPrice.Text & C0.Text
            TxtPrice.Focus()
        ElseIf F = "Q" Then
            TxtQty.Text = TxtQty.Text & C0.Text
            TxtQty.Focus()
        ElseIf F = "D" Then
            TxtDiscount.Text = TxtDiscount.Text & C0.Text
            TxtDiscount.Focus()
        End If
        Beep()
    End Sub

    Private Sub CP_Click(sender As Object, e As EventArgs) Handles CP.Click
        Dim strArray As Array
        If F = "P" Then
            ' The split is taken before appending, so it tells whether the box already held a dot.
            strArray = TxtPrice.Text.Split(".")
            TxtPrice.Text = TxtPrice.Text & CP.Text
            If strArray.Length = 1 Then
                TxtPrice.Text = TxtPrice.Text
            Else
                ' When a dot was already present, the text is reduced by Val to its leading
                ' number, so "1.5" followed by another "." reads back as 1.5.
                TxtPrice.Text = Val(TxtPrice.Text)
            End If
            TxtPrice.Focus()
        ElseIf F = "Q" Then
            strArray = TxtQty.Text.Split(".")
            TxtQty.Text = TxtQty.Text & CP.Text
            If strArray.Length = 1 Then
                TxtQty.Text = TxtQty.Text
            Else
                TxtQty.Text = Val(TxtQty.Text)
            End If
            TxtQty.Focus()
        ElseIf F = "D" Then
            strArray = TxtDiscount.Text.Split(".")
            TxtDiscount.Text = TxtDiscount.Text & CP.Text
            If strArray.Length = 1 Then
                TxtDiscount.Text = TxtDiscount.Text
            Else
                TxtDiscount.Text = Val(TxtDiscount.Text)
            End If
            TxtDiscount.Focus()
        End If
        Beep()
    End Sub

    ''' <summary>
    ''' Clears only the active box, without a beep; the empty text counts as 0 in every Val-based
    ''' calculation.
    ''' </summary>
    Private Sub CC_Click(sender As Object, e As EventArgs) Handles CC.Click
        If F = "P" Then
            TxtPrice.Text = ""
            TxtPrice.Focus()
        ElseIf F = "Q" Then
            TxtQty.Text = ""
            TxtQty.Focus()
        ElseIf F = "D" Then
            TxtDiscount.Text = ""
            TxtDiscount.Focus()
        End If

    End Sub

    Public Sub DiscountPetsent()


        ' A zero total would make the division below meaningless, so the label is set to "0"
        ' instead.
        If Val(TxtTotal.Text) = 0 Then
            LblDisPer.Text = "0"
        Else
            ' The discount amount as a percentage of the value Clsmain.GetDisNo returns for the
            ' total, rounded to 2 places.
            LblDisPer.Text = Math.Round(Val(TxtDiscount.Text) * 100 / Val(Clsmain.GetDisNo(TxtTotal.Text)), 2)

        End If

    End Sub


    ''' <summary>
    ''' The percentage is accepted on either side of "%", so "10%" and "%10" both work. If neither
    ''' side compares above "0" as a string, the discount becomes 0. Val reads the number only up
    ''' to the first character it cannot use, so "1.2.3" counts as 1.2.
    ''' </summary>
    Function ShowAmountPercent(ByVal s As String)
        Dim SplitDis As String = s
        Dim Arr As String() = SplitDis.ToString().Split("%")

        ' With no "%" the text is a plain amount and is left untouched.
        If Arr.Length - 1 > 0 Then
            If Arr(0) > "0" Then

                ' For example qty 3, price 10 and "10%" give 3 * 10 * 10 * 0.01 = 3, written back
                ' as the discount amount.
                TxtDiscount.Text = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(Arr(0)) * 0.01, 4)

            Else
                If Arr(1) > "0" Then

                    TxtDiscount.Text = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(Arr(1)) * 0.01, 4)

                Else
                    TxtDiscount.Text = 0
                End If
            End If

        End If

    End Function
    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        If ValidationsData() = True Then

            ' The rounded Double values are stored as text in the public String fields for whoever
            ' reads them after the form closes.
            POSQty = Math.Round(Val(TxtQty.Text), 4)
            POSPrice = Math.Round(Val(TxtPrice.Text), 4)
            POSDiscount = Math.Round(Val(TxtDiscount.Text), 4)
            Me.Close()
        End If
    End Sub


    Function ValidationsData() As Boolean
        ' Starts as True, so reaching the end without any early Return means every check passed.
        ValidationsData = True
        Dim Msgstr As String


        ' Loads the cost and minimum sales price for this item, unit and branch into ClsItem
        ' before the comparisons below.
        ClsItem.GetItemsUintPrice(POSItemID, POSUnitID, BranchID, 0, 5)
        ' Quantity zero, which includes an empty box, is rejected first; this also keeps the
        ' per-unit divisions further down from dividing by zero.
        If Val(TxtQty.Text) = 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterQunatityN"), Clsmain.GetMsg("HeaderRepN"))
            TxtQty.Focus()
            Return False
        End If

        ' Only a negative price is refused; a price of zero passes this check.
        If Val(TxtPrice.Text) < 0 Then
            MessageBox.Show(Clsmain.GetMsg("EnterPriceItemN"), Clsmain.GetMsg("HeaderRepN"))
            TxtPrice.Focus()
            Return False
        End If
        If Val(TxtQty.Text) > 100000 Then
            MessageBox.Show(Clsmain.GetMsg("CheckQunatity"), Clsmain.GetMsg("HeaderRepN"))
            TxtQty.Focus()
            Return False
        End If

        ' The unit price after discount and before tax is (net - tax) / qty; with net 31.05, tax
        ' 4.05 and qty 3 that is 9.00, compared with the cost rounded to 2 places.
        If Math.Round(((Val(TxtNet.Text) - Val(TxtTax.Text)) / Val(TxtQty.Text)), 2) < Math.Round(Val(ClsItem.ItemCostPrice), 2) Then
            If ClsPer.HasPermission(PermissionString, 287) Then
                Msgstr = MessageBox.Show(Clsmain.GetMsg("EnterCostN") & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' Yes lets validation continue to the minimum price check; No returns False
                ' without moving focus.
                If Msgstr = vbYes Then

                Else
                    Return False
                End If

            Else
                MessageBox.Show(Clsmain.GetMsg("EnterCostN"), Clsmain.GetMsg("HeaderRepN"))
                TxtPrice.Focus()
                Return False
            End If
        End If

        ' Same per-unit figure, now compared with the item's minimum sales price; permission 343
        ' allows the user to confirm an override.
        If Math.Round(((Val(TxtNet.Text) - Val(TxtTax.Text)) / Val(TxtQty.Text)), 2) < Math.Round(Val(ClsItem.ItemMinSalesPrics), 2) Then
            If ClsPer.HasPermission(PermissionString, 343) Then
                Msgstr = MessageBox.Show(Clsmain.GetMsg("MinPrice") & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Msgstr = vbYes Then

                Else
                    ' Declining the override resets the price to the minimum sales price, which
                    ' recalculates the totals, and still returns False, so the user must press OK
                    ' again.
                    TxtPrice.Text = Math.Round(Val(ClsItem.ItemMinSalesPrics), 4)
                    Return False

                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("MinPrice"), Clsmain.GetMsg("HeaderRepN"))
                TxtPrice.Focus()
                Return False

            End If
        End If

    End Function

End Class
