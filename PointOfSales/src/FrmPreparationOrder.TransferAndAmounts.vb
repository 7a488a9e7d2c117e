' Drives part of the preparation-order form: Enter-key navigation between fields, Ctrl-key search
' dialogs, salesman and customer selection, transfer of the order to a sales invoice, and the
' per-line amount arithmetic. Line amounts move in two directions: TxtQty_TextChanged computes tax
' and net from price, quantity, discount and tax percent, while TxtNetItems_Leave works back from
' a typed net to a price and a discount. PriceCustomerAndUser and ShowAmountPercent turn a
' percentage discount into an amount and cap it. Many handlers treat BtnSave.Enabled as the
' editing state and only write dialog results back when it is True. SaID holds the salesman chosen
' before a change so that a rejected change can be undone.
Imports System.Data.SqlClient
Imports Classes
Partial Public Class FrmPreparationOrder
    Inherits System.Windows.Forms.Form

    Private Sub CmbBranchCustomer_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBranchCustomer.KeyUp
        ' On Error Resume Next skips any statement that throws, such as a focus call or the search
        ' dialog, and moves on to the next statement.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves focus to the first enabled control in this order: fund, cost center,
                ' reference number.
                If CmbFund.Enabled = True Then
                    CmbFund.Focus()
                ElseIf CmbCostCenter.Enabled = True Then
                    CmbCostCenter.Focus()
                Else
                    TxtRefNo.Focus()
                End If
            Case Keys.ControlKey
                ' Searches branches of the selected customer. Like the carrier and cost-center
                ' searches, the result is assigned only when it is not "0".
                Dim FrmSearch As New BasicData.FrmSearchData : FrmSearch.Frm = "7" : FrmSearch.CutID = CmbNameCustomers.SelectedValue : FrmSearch.ShowDialog() : If FrmSearch.NOR <> "0" Then CmbBranchCustomer.SelectedValue = FrmSearch.NOR
        End Select
    End Sub
    ''' <summary>
    ''' Records the salesman before the user changes the selection, so that
    ''' CmbNameSalesman_SelectedIndexChanged can restore it.
    ''' </summary>
    Private Sub CmbNameSalesman_GotFocus(sender As Object, e As EventArgs) Handles CmbNameSalesman.GotFocus
        SaID = CmbNameSalesman.SelectedValue
    End Sub
    ''' <summary>
    ''' While editing an order that already has lines, a salesman change is undone if any line has
    ''' warehouse 0. It is also undone if the new salesman's HisWarhouse value for this branch is
    ''' not 0. Otherwise the change stands, the salesman fields are re-enabled and the salesman date
    ''' is set to today.
    ''' </summary>
    Private Sub CmbNameSalesman_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameSalesman.SelectedIndexChanged
        If BtnSave.Enabled = True Then
            If DGVINVOICE.Rows.Count > 0 Then
                If GetWareHouseT() = True Then
                    CmbNameSalesman.SelectedValue = SaID
                Else
                    ' The empty Then branch is deliberate: a result of 0 keeps the new salesman,
                    ' and any other value restores SaID.
                    If Clsmain.MaxAccount("SELECT HisWarhouse FROM SalesManInfo where  BranchID=" & BranchID & " and SalesManCode=" & CmbNameSalesman.SelectedValue & "") = 0 Then
                    Else
                        CmbNameSalesman.SelectedValue = SaID
                    End If
                End If
            End If
            SalesmanEnalb()
            DTSalesman.Text = Format(Now, "yyyy/MM/dd")
        End If
    End Sub
    ''' <summary>
    ''' Returns True at the first grid row whose WarehouseID is 0. An exception while reading cells
    ''' is swallowed and ends the scan, so the result is False unless a match was already found.
    ''' </summary>
    Function GetWareHouseT() As Boolean
        GetWareHouseT = False
        Try
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("WarehouseID").Value = 0 Then
                    GetWareHouseT = True
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' The salesman number and date can be edited only when the selected salesman value is not 0.
    ''' </summary>
    Sub SalesmanEnalb()
        If CmbNameSalesman.SelectedValue = 0 Then
            TxtSalesmanNo.Enabled = False
            DTSalesman.Enabled = False
        Else
            TxtSalesmanNo.Enabled = True
            DTSalesman.Enabled = True
        End If
    End Sub
    Private Sub BtnBrows_Click(sender As Object, e As EventArgs) Handles BtnBrows.Click
        ShowCustomer()
    End Sub
    ''' <summary>
    ''' For invoice type index 1, opens the customer master form for the selected customer. In
    ''' editing mode it then reloads the customer list in the current language and reselects the
    ''' customer by the name captured before the dialog. For other types, it opens a detail form
    ''' seeded from this form's customer text boxes and car, and takes the details back only in
    ''' editing mode.
    ''' </summary>
    Sub ShowCustomer()
        If CmbTypeInvoice.SelectedIndex = 1 Then
            Dim ida As String = ""
            Dim FF As New BasicData.FrmCustomers : FF.GetC(CmbNameCustomers.SelectedValue) : ida = CmbNameCustomers.Text : FF.ShowDialog()
            If BtnSave.Enabled = True Then
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
                End If
                CmbNameCustomers.Text = ida
                CmbNameCustomers.Focus()
            End If
        Else

            Dim F As New FrmDetailCustomer
            ' Val turns the country, city and identity-type boxes into numbers, so an empty or
            ' non-numeric box is passed as 0.
            F.LoadFromParent(CmbNameCustomers.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text,
                                           TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text,
                                           Val(TxtCountryID.Text), Val(TxtCityID.Text), Val(TxtTypeIdnitityNo.Text), Nothing)
            F.CmbCarName.SelectedValue = CmbCarName.SelectedValue

            ' TSave is given the opposite of the editing state.
            If BtnSave.Enabled = True Then
                F.TSave = False
            Else
                F.TSave = True
            End If

            F.ShowDialog()
            If BtnSave.Enabled = True Then
                ' The detail values and the car are read back only after the dialog closes and
                ' only when editing. The customer combo is then set to value 0, while the details
                ' stay in the text boxes.
                F.SaveToParent(CmbNameCustomers.Text, TxtCardNo.Text, TxtMobielNo.Text, TxtTaxNo.Text, TxtAddress.Text, TxtEmailCus.Text, TxtIdNo.Text,
                                           TxtDist.Text, TxtBulidNo.Text, TxtSubNo.Text, TxtZip.Text,
                                           TxtCountryID.Text, TxtCityID.Text, TxtTypeIdnitityNo.Text, Nothing)


                CmbNameCustomers.SelectedValue = 0
                CmbCarName.SelectedValue = F.CmbCarName.SelectedValue
                CmbNameCustomers.Focus()
            End If
        End If

    End Sub
    Private Sub TxtSalesmanNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSalesmanNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DTSalesman.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Enter moves on to the goods carrier. Ctrl opens search mode "8" and applies its result only
    ''' when that result is not "0".
    ''' </summary>
    Private Sub CmbCarName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCarName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbCarrirGoods.Focus()
            Case Keys.ControlKey
                Dim FrmSearch As New BasicData.FrmSearchData : FrmSearch.Frm = "8" : FrmSearch.ShowDialog()
                If FrmSearch.NOR <> "0" Then CmbCarName.SelectedValue = FrmSearch.NOR
        End Select
    End Sub
    ''' <summary>
    ''' Enter moves to the reference number. Ctrl opens search mode "1" for cost centers.
    ''' </summary>
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtRefNo.Focus()
            Case Keys.ControlKey
                Dim FrmSearch As New BasicData.FrmSearchData : FrmSearch.Frm = "1" : FrmSearch.ShowDialog()
                If FrmSearch.NOR <> "0" Then CmbCostCenter.SelectedValue = FrmSearch.NOR
        End Select
    End Sub
    Private Sub TxtNetItems_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNetItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddItem.Focus()
        End Select
    End Sub
    Private Sub TxtNote_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNote.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbCarrirGoods.Focus()
        End Select
    End Sub
    Private Sub BtnTransfer_Click(sender As Object, e As EventArgs) Handles BtnTransfer.Click
        TrasferToInvoice()
    End Sub
    ''' <summary>
    ''' Runs only for a loaded order (TxtID is not empty). It first looks up an invoice with
    ''' FrmValue 9 that is linked to this order's number through PreparationID. If one exists, the
    ''' user must confirm a repeat transfer, and any answer but Yes stops. PreparNo is then set and
    ''' a sales-invoice form opens as a child of the same MDI parent. All exceptions are swallowed.
    ''' </summary>
    Function TrasferToInvoice()
        Try
            If TxtID.Text <> "" Then
                ' Val turns an empty or non-numeric lookup result into 0, so "0" means no earlier
                ' transfer was found.
                Dim Num As String = Val(Clsmain.GetEnter10("AllInvoices", "InvoiceID", "BranchID", BranchID, "FinancialID", FinancialID, "FrmValue", "9", "PreparationID", TxtInvoiceNo.Text))
                If Num <> "0" Then
                    If MessageBox.Show(Clsmain.GetMsg("PrepaTrnsfer") & Num & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> DialogResult.Yes Then
                        Exit Function
                    End If
                End If
                PreparNo = TxtID.Text
                Dim Fr As New FrmSalesInvoices
                ' A stored width of "0" keeps the sales form's designer width.
                If Clsmain.GetSizeWForm("Sales") <> "0" Then Fr.Width = Clsmain.GetSizeWForm("Sales")
                Fr.MdiParent = Me.MdiParent
                Fr.Show()
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Shows the taxed and untaxed totals from TxtVat1 and TxtVat0, rounded to 2 decimals.
    ''' </summary>
    Private Sub Label7_MouseHover(sender As Object, e As EventArgs) Handles Label7.MouseHover
        ToolTip1.Show(Clsmain.GetMsg("WithTax") & Clsmain.GetDis(Math.Round(Val(TxtVat1.Text), 2)) & vbNewLine & Clsmain.GetMsg("NotWithTax") & Clsmain.GetDis(Math.Round(Val(TxtVat0.Text), 2)), Label7)
    End Sub
    Private Sub Label23_MouseHover(sender As Object, e As EventArgs) Handles Label23.MouseHover
        ' Same tooltip as above, but it reads the T1 and T0 members.
        ToolTip1.Show(Clsmain.GetMsg("WithTax") & Clsmain.GetDis(Math.Round(Val(T1), 2)) & vbNewLine & Clsmain.GetMsg("NotWithTax") & Clsmain.GetDis(Math.Round(Val(T0), 2)), Label23)

    End Sub

    ''' <summary>
    ''' Opens the item search. Its add-only button is enabled only while editing. When editing and
    ''' the dialog returns rows in table "T", each row fills the entry fields and is added through
    ''' BtnAddItem_Click, one invoice line per row. With no rows, the single chosen item is placed
    ''' in the entry fields. Outside editing, the chosen number is used by SearchAutoItem and then
    ''' the item box is cleared.
    ''' </summary>
    Private Sub PBS_Click(sender As Object, e As EventArgs) Handles PBS.Click
        Try
            Dim FR As New BasicData.FrmSearchItemsAll : FR.GETITEMSNO("", CmbItemNo.Text) : FR.BInAddOnly.Enabled = BtnSave.Enabled : FR.ShowDialog()
            If BtnSave.Enabled = True Then
                If FR.TbI.Tables("T").Rows.Count > 0 Then
                    For I As Integer = 0 To FR.TbI.Tables("T").Rows.Count - 1
                        ' CmbItemNo_Leave is called directly so that the item's data loads before
                        ' unit, warehouse, batch and quantity are set.
                        CmbItemNo.Text = FR.TbI.Tables("T").Rows(I).Item("ItemIDI").ToString : CmbItemNo_Leave(sender, e)
                        CmbUnitName.SelectedValue = FR.TbI.Tables("T").Rows(I).Item("UnitIDI").ToString : CmbWarehoseName.SelectedValue = FR.TbI.Tables("T").Rows(I).Item("WarehouseIDI").ToString
                        CmbBatchNo.Text = FR.TbI.Tables("T").Rows(I).Item("BatchNoI").ToString
                        TxtQty.Text = Val(FR.TbI.Tables("T").Rows(I).Item("QtyI").ToString) : BtnAddItem_Click(sender, e)
                    Next
                Else
                    If FR.ItemSearchNo.Trim = "" Then
                        CmbItemNo.Focus()
                    Else
                        CmbItemNo.Text = FR.ItemSearchNo : CmbItemName.Text = FR.ItemSearchName
                        ' Moving focus from the item box to the unit box raises the item box's
                        ' Leave event, so the item loads before warehouse and batch are assigned.
                        CmbItemNo.Focus() : CmbUnitName.Focus() : CmbWarehoseName.SelectedValue = FR.WareSearchNo : CmbBatchNo.SelectedValue = FR.BacthSearchNo
                    End If
                End If
            Else
                CmbItemNo.Text = FR.ItemSearchNo : SearchAutoItem() : CmbItemNo.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnAddContract_Click(sender As Object, e As EventArgs) Handles BtnAddContract.Click
        ' The contract dialog receives the editing state and the current text. The edited text is
        ' copied back only while editing.
        Dim FrmCont As New Purchases.FrmInvoiceContract : FrmCont.TypeSave = BtnSave.Enabled : FrmCont.ContAll = TxtContractDetail.Text : FrmCont.ShowDialog()
        If BtnSave.Enabled = True Then
            TxtContractDetail.Text = FrmCont.ContAll
            CmbItemNo.Focus()
        End If
    End Sub

    Private Sub CmbCarrirGoods_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCarrirGoods.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
        End Select
    End Sub

    Private Sub TxtContractNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtContractNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbPolicy.Focus()
        End Select
    End Sub

    Private Sub TxtRefNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtRefNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TabControl1.SelectedIndex = 0 : CmbNameSalesman.Focus()
        End Select
    End Sub

    Private Sub CmbPolicy_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbPolicy.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbItemNo.Focus()
        End Select
    End Sub

    Private Sub TxtQty_Leave(sender As Object, e As EventArgs) Handles TxtQty.Leave
        ' Quantity keeps up to 6 decimals; price keeps 4 on leave.
        TxtQty.Text = Math.Round(Val(TxtQty.Text), 6)
    End Sub

    Private Sub TxtPrice_Leave(sender As Object, e As EventArgs) Handles TxtPrice.Leave
        TxtPrice.Text = Math.Round(Val(TxtPrice.Text), 4)
    End Sub

    Private Sub TxtDiscountItems_Leave(sender As Object, e As EventArgs) Handles TxtDiscountItems.Leave
        Try
            PriceCustomerAndUser()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves five boxes. Gross = price × quantity. The discount is either an amount or
    ''' a percentage such as "10%" of gross. Tax = (gross − discount) × tax% / 100, and net = gross
    ''' − discount + tax, both rounded to 4 decimals. Example: price 50, quantity 2, discount "10%",
    ''' tax 15 gives gross 100, discount 10, tax 13.5 and net 103.5. Writing TxtTaxItem raises this
    ''' handler again, but that pass produces the same text, so it stops.
    ''' </summary>
    Private Sub TxtQty_TextChanged(sender As Object, e As EventArgs) Handles TxtQty.TextChanged, TxtPrice.TextChanged, TxtDiscountItems.TextChanged, TxtTaxItem.TextChanged, TxtTaxPerItem.TextChanged
        Try


            ' A tax percentage above 100 is reset to 0 and focus returns to that box.
            If Val(TxtTaxPerItem.Text) > 100 Then TxtTaxPerItem.Text = "0" : TxtTaxPerItem.Focus()
            Dim St1 As String = Val(TxtPrice.Text) * Val(TxtQty.Text)
            Dim S As String = TxtDiscountItems.Text
            Dim Contains As Boolean = S.Contains("%")
            If Contains = True Then
                Dim T As String = S.Replace("%", "").Trim()
                S = Val(St1) * (Val(T) * 0.01)
            End If
            TxtTaxItem.Text = Math.Round((Val(St1) - Val(S)) * (Val(TxtTaxPerItem.Text) * 0.01), 4)
            TxtNetItems.Text = Math.Round(Val(St1) - Val(S) + Val(TxtTaxItem.Text), 4)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Works back from a typed net, but only when the net box is editable and quantity is above 0;
    ''' otherwise the price becomes 0. The tax inside the net is net − net / (1 + rate), and price =
    ''' (net + discount − tax) / quantity. If that price does not rebuild the net at 4 decimals, the
    ''' discount is dropped and the price rises in steps of 0.0001 until price × quantity exceeds
    ''' net − tax, and the excess becomes the discount. Example: net 115, tax 15, quantity 3 gives
    ''' tax 15, price 33.3333 → 33.3334, discount 0.0002.
    ''' </summary>
    Private Sub TxtNetItems_Leave(sender As Object, e As EventArgs) Handles TxtNetItems.Leave
        If TxtNetItems.ReadOnly = False Then
            If Val(TxtQty.Text) > 0 Then
                ShowAmountPercent(TxtDiscountItems.Text)
                Dim S0 As String = Math.Round(Val(TxtNetItems.Text), 4)
                Dim S1 As String = Math.Round(Val(S0) - Val(S0) / ((Val(TxtTaxPerItem.Text) * 0.01) + 1), 4)
                Dim S2 As String = Math.Round(Val(TxtDiscountItems.Text), 4)
                Dim S3 As String = Math.Round(((Val(S0) + Val(S2) - Val(S1)) / Val(TxtQty.Text)), 4)
                Dim S4 As String = "0"
                Dim S5 As String = "0"
                If Val(S0) <> Math.Round(Val(S3) * Val(TxtQty.Text) - Val(S2) + Val(S1), 4) Then
                    S2 = 0
                    S3 = Math.Round(((Val(S0) + Val(S2) - Val(S1)) / Val(TxtQty.Text)), 4)
                    Do
                        S4 = Math.Round((Val(S3) * Val(TxtQty.Text)) - Val(S0) + Val(S1), 4)
                        If Val(S4) > 0 Then
                            TxtPrice.Text = Math.Round(Val(S3), 4)
                            TxtDiscountItems.Text = Math.Round(Val(S4), 4)
                            Exit Do
                        Else
                            S3 = Math.Round(Val(S3) + 0.0001, 4)
                        End If
                    Loop
                Else
                    TxtPrice.Text = Math.Round(Val(S3), 4)
                End If
            Else
                TxtPrice.Text = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Caps the line discount at quantity × price × percent / 100. The percent comes from the
    ''' customer's TxtPerCu when it is not 0, and otherwise from GETPERCENTINVOICEUSER. Example:
    ''' quantity 4, price 25 and percent 5 give a limit of 5, so a discount of 8 shows a message and
    ''' is set to 5.
    ''' </summary>
    Sub PriceCustomerAndUser()
        Try
            ShowAmountPercent(TxtDiscountItems.Text)
            Dim PerUr As String = ""
            If Val(TxtPerCu.Text) <> 0 Then PerUr = TxtPerCu.Text Else PerUr = Val(GETPERCENTINVOICEUSER())
            Dim S As String = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(PerUr) * 0.01, 4)
            If Val(TxtDiscountItems.Text) > Val(S) Then
                MessageBox.Show(Clsmain.GetMsg("DiscountNoN") & " = " & S & "", Clsmain.GetMsg("HeaderRepN")) : TxtDiscountItems.Text = Val(S) : TxtDiscountItems.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A "%" value becomes that share of price × quantity. Otherwise the box's current text is
    ''' rounded to 4 decimals, so non-numeric text becomes 0.
    ''' </summary>
    Sub ShowAmountPercent(ByVal S As String)
        Try
            Dim Contains As Boolean = S.Contains("%")
            Dim T1 As String = Val(TxtPrice.Text) * Val(TxtQty.Text)
            If Contains = True Then
                Dim T As String = S.Replace("%", "").Trim()
                TxtDiscountItems.Text = Math.Round(Val(T1) * (Val(T) * 0.01), 4)
            Else
                TxtDiscountItems.Text = Math.Round(Val(TxtDiscountItems.Text), 4)
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
