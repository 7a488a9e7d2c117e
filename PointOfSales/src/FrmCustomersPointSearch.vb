''' <summary>
''' Builds a SQL condition for filtering customers from the user's inputs instead of running the
''' search itself. On load it mirrors the layout when the language is English, resets both filter
''' combos to their first entry and fills the group combo from MainData rows with MFrmValue 7. F7 or
''' Show calls FillGridSearch, which stores the condition in the public SqlSearch field and closes
''' the form. Exit or Escape closes with SqlSearch left empty.
''' </summary>
Public Class FrmCustomersPointSearch
    Dim Clsmain As New Classes.ClsClasses
    Public SqlSearch As String = ""
    Private Sub FrmCustomersPointSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If currentLanguage = "ar-Sa" Then
        ElseIf currentLanguage = "en-Us" Then
            flipflop()
        End If
        CmbType.SelectedIndex = 0
        CmbQtyBalance.SelectedIndex = 0
        fillCombox()

    End Sub


    Sub fillCombox()

        Dim SqlTxt As String
        Dim DsData As New DataSet

        SqlTxt = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=7"
        Clsmain.filldataset(CmbCustomerGroup, DsData, SqlTxt, "1")
        CmbCustomerGroup.SelectedValue = 0
    End Sub
    Sub flipflop()
        For Each c As Control In Me.Controls
            For Each ctls As Control In c.Controls

                If TypeOf ctls Is TabPage Then
                    For Each bols As Control In ctls.Controls
                        ' Mirrors each control horizontally within its tab page: the new left is
                        ' the page width minus the control's right edge, so a page width of 400
                        ' with left 50 and width 100 gives left 250.
                        bols.Location = New Point(Val(ctls.Width - (bols.Left + bols.Width)), bols.Top)

                    Next
                End If

            Next
        Next
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        SqlSearch = ""
        Me.Close()
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            ' Moves focus to the next control, then falls through so base key handling still runs.
            SendKeys.Send("{TAB}")
        End If

        If keyData = Keys.F7 Then
            FillGridSearch()
            Return True

        End If

        If keyData = Keys.Escape Then
            SqlSearch = ""
            Me.Close()
            Return True

        End If

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub TxtQty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCardNo.KeyPress, TxtMobileCustomer.KeyPress
        ' Only digits, '.' (46) and backspace (8) get through; any other key is swallowed.
        Select Case Asc(e.KeyChar)
            Case 48 To 57
            Case 46, 8
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub
    Sub FillGridSearch()

        ' The always-present base condition lets each added filter start with "And".
        Dim SqlSearch1 As String = " PoCustomerNo<>0"

        If TxtMobileCustomer.Text.Trim <> "" Then
            ' Doubling single quotes keeps the typed text inside the SQL string literal.
            SqlSearch1 &= "  And PoCustomerMobile ='" & Replace(TxtMobileCustomer.Text, "'", "''") & "'"
        End If
        If TxtCardNo.Text.Trim <> "" Then
            SqlSearch1 &= "  And PoCustomerCardNo  ='" & Replace(TxtCardNo.Text, "'", "''") & "'"
        End If

        If CmbType.SelectedIndex = 0 Then
        ElseIf CmbType.SelectedIndex = 1 Then
            SqlSearch1 &= "  And PoCustomerType =0"
        ElseIf CmbType.SelectedIndex = 2 Then
            SqlSearch1 &= "  And PoCustomerType =1"
        End If


        ' Index 0 adds no filter; indexes 1 to 3 require the combined open and movement balance to
        ' be positive, negative or zero.
        If CmbQtyBalance.SelectedIndex = 1 Then
            SqlSearch1 &= "  And PoOpenBalance+PoMoveBalance > 0"
        ElseIf CmbQtyBalance.SelectedIndex = 2 Then
            SqlSearch1 &= "  And PoOpenBalance+PoMoveBalance < 0"
        ElseIf CmbQtyBalance.SelectedIndex = 3 Then
            SqlSearch1 &= "  And PoOpenBalance+PoMoveBalance = 0"
        End If
        ' A group value of 0 means no group filter.
        If CmbCustomerGroup.SelectedValue <> "0" Then SqlSearch1 &= "  And GroupNo = " & CmbCustomerGroup.SelectedValue & ""


        SqlSearch = SqlSearch1
        Me.Close()

    End Sub

End Class
