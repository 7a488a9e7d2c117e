''' <summary>
''' Lets the user pick which customer-point fields to change (customer type, cash discount rate,
''' cash-back rate), each enabled by its own checkbox. Saving turns the checked fields into a
''' comma-separated list of "column =value" assignments in the public TypeSave string and closes the
''' form. Exit and Escape clear TypeSave before closing. F5 and the show button run the same save
''' routine, and Enter moves focus the way Tab does. For English, flipflop mirrors the layout of
''' controls inside tab pages.
''' </summary>
Public Class FrmCustomersPointEditDiscount
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Stays filled after the form closes, so the assignment text can be read from the closed form.
    ''' </summary>
    Public TypeSave As String = ""
    Private Sub FrmCustomersPointEditDiscount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If currentLanguage = "ar-Sa" Then

        ElseIf currentLanguage = "en-Us" Then
            flipflop()
        End If
        ' Starts on the first entry so SelectedIndex is not -1 when the type is saved.
        CmbType.SelectedIndex = 0

    End Sub
    Sub flipflop()
        For Each frm As Control In Controls
            For Each tpage As Control In frm.Controls
                If TypeOf tpage Is TabPage Then
                    For Each ctrl As Control In tpage.Controls
                        With ctrl
                            ' Reflects the control across the tab page: new Left = page width
                            ' minus the control's right edge, e.g. width 400, Left 10, Width 100
                            ' gives Left 290.
                            .Location = New Point(Val(tpage.Width - (ctrl.Left + ctrl.Width)), ctrl.Top)
                        End With
                    Next
                End If
            Next
        Next
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        ' An empty TypeSave marks that nothing should be applied.
        TypeSave = ""
        Me.Close()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Run code for enter key
        If keyData = Keys.Enter Then System.Windows.Forms.SendKeys.Send("{TAB}")

        If keyData = Keys.F5 Then
            BtnSaveData()
        End If
        If keyData = Keys.Escape Then
            TypeSave = ""
            Me.Close()
        End If
    End Function

    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        BtnSaveData()
    End Sub


    Private Sub ChStatusType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChStatusType.CheckedChanged
        If ChStatusType.Checked = True Then
            CmbType.Enabled = True
            CmbType.Focus()
        Else
            CmbType.Enabled = False
        End If
    End Sub

    Private Sub ChDiscount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChDiscount.CheckedChanged
        If ChDiscount.Checked = True Then
            TxtPerCash.Enabled = True
            TxtPerCash.Focus()
        Else
            TxtPerCash.Enabled = False
        End If
    End Sub

    Private Sub ChDiscountBack_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChDiscountBack.CheckedChanged
        If ChDiscountBack.Checked = True Then
            TxtPerCashBack.Enabled = True
            TxtPerCashBack.Focus()
        Else
            TxtPerCashBack.Enabled = False
        End If
    End Sub

    Sub BtnSaveData()


        If ChStatusType.Checked Then
            ' The combo's list position itself is written as the value, so the list order decides
            ' the stored code.
            TypeSave = " PoCustomerType =" & CmbType.SelectedIndex & ""
        End If

        If ChDiscount.Checked Then
            ' A comma is added only when an earlier assignment exists.
            If TypeSave <> "" Then
                ' Val reads the leading number, so "12.5%" gives 12.5 and non-numeric text gives
                ' 0.
                TypeSave = TypeSave & ", PoRateCash =" & Val(TxtPerCash.Text) & ""
            Else
                TypeSave = " PoRateCash =" & Val(TxtPerCash.Text) & ""
            End If


        End If

        If ChDiscountBack.Checked Then
            If TypeSave <> "" Then
                TypeSave = TypeSave & ", PoRateCashBack =" & Val(TxtPerCashBack.Text) & ""
            Else
                TypeSave = " PoRateCashBack =" & Val(TxtPerCashBack.Text) & ""
            End If


        End If
        ' Closes even when no box is checked.
        Me.Close()

    End Sub

End Class
