Imports Classes
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports EInvoicing.Classes
Imports BasicData
Imports PointOfSales.Classes
Imports System.Linq
Imports System.Media
Imports PointOfSales.Payments

Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Caps the line discount at the customer's rate, or else the cashier's, applied to quantity
    ''' times price.
    ''' </summary>
    Sub PriceCustomerAndUser()

        Try

            ' Runs first so that a percentage entry is already an amount when it is compared with
            ' the cap.
            ShowAmountPercent(TxtDiscountItems.Text)

            Dim PERSENT As String = ""

            ' A zero or blank customer rate falls back to the cashier's rate.
            If Val(TxtPerCu.Text) <> 0 Then

                PERSENT = TxtPerCu.Text

            Else

                PERSENT = Val(GETPERCENTINVOICEUSER())

            End If


            ' Example: quantity 2, price 50 and rate 10 give a cap of 10.
            Dim NDis As String = Math.Round(Val(TxtQty.Text) * Val(TxtPrice.Text) * Val(PERSENT) * 0.01, 4)


            If Val(TxtDiscountItems.Text) > Val(NDis) Then
                MessageBox.Show(Clsmain.GetMsg("DiscountNoN") & " = " & NDis & "", Clsmain.GetMsg("HeaderRepN"))
                TxtDiscountItems.Text = Val(NDis)
                TxtDiscountItems.Focus()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Sub ShowAmountPercent(S As String)

        Try

            Dim Dn As Boolean = S.Contains("%")

            Dim MM As String = Val(TxtPrice.Text) * Val(TxtQty.Text)


            If Dn = True Then

                Dim Str As String

                Str = S.Replace("%", "").Trim
                ' Example: "5%" on a 200 line total gives 10.
                TxtDiscountItems.Text = Math.Round(Val(MM) * (Val(Str) * 0.01), 4)

            Else

                TxtDiscountItems.Text = Math.Round(Val(TxtDiscountItems.Text), 4)

            End If


        Catch ex As Exception

        End Try

    End Sub

End Class
