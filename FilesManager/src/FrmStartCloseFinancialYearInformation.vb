' Collects the name, period and carry-over options for a new financial-year database, then passes
' them to the progress form for the "C" operation. Loading suggests a name from the current
' database name and the current year, and derives the period end from its start. Save checks that
' the name is not blank or numeric and that no accessible database already has it. On success, the
' period goes into the shared DFN/DTN values, the options go onto FrmProgressBackup, and that form
' opens after this one closes.
Imports System.Data.SqlClient
Imports Classes
Public Class FrmStartCloseFinancialYearInformation
    Dim clsMain As New ClsClasses
    Dim AccNo As String = ""

    Private Sub FrmStartCloseFinancialYearInformation_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If currentLanguage = "ar-Sa" Then
        ElseIf currentLanguage = "en-Us" Then
            flipflop()
        End If
        TxtFinicialName.Focus()


        ' A result of "0" disables and clears the profit option; any other value enables it and
        ' checks it by default.
        AccNo = clsMain.GetEnter4("MainAccCompany", "AccountID", "AccountValue", 27)
        If AccNo = "0" Then
            ChProfit.Enabled = False
            ChProfit.Checked = False
        Else
            ChProfit.Enabled = True
            ChProfit.Checked = True
        End If


        ' Only a name with exactly one underscore gets a suggestion: its prefix, an underscore and
        ' the current year. The end date is then recomputed straight away.
        Dim DBN = DBName.Split("_")
        If DBN.Length = 2 Then
            Dim DDN As Date = Format(Now, "yyyy/MM/dd")
            TxtFinicialName.Text = DBN(0) & "_" & DDN.Year
            DTFrom_yValueChanged(sender, e)
        End If
    End Sub
    Protected Overloads Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Enter moves focus like Tab, F11 saves just as OK does, and Escape closes the form.
        If keyData = Keys.Enter Then SendKeys.Send("{TAB}")
        If keyData = Keys.F11 Then Call BTNSAVEANDUPDATERECORD()
        If keyData = Keys.Escape Then Me.Close()
    End Function
    Public Sub flipflop()
        Dim i As Control
        For Each i In Me.Controls
            If TypeOf (i) Is System.Windows.Forms.GroupBox Then
                Dim y As Control
                For Each y In i.Controls
                    With y
                        ' Mirrors each group box child horizontally for left-to-right layout. A
                        ' control at Left 10, Width 50 in a 300-wide box moves to Left 240.
                        .Location = New System.Drawing.Point(Val(i.Width - (y.Left + y.Width)), y.Top)
                    End With
                Next
            End If
        Next
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    Private Sub BtnOk_Click(sender As Object, e As EventArgs) Handles BtnOk.Click
        Call BTNSAVEANDUPDATERECORD()
    End Sub

    Private Sub BTNSAVEANDUPDATERECORD()

        If Validations() Then
            ' DFN and DTN are set before the progress form opens, so it can read the period.
            DFN = DTFrom.Text
            DTN = DTTo.Text
            Dim frm As New FrmProgressBackup
            frm.TR = "C"
            frm.PathBackup = TxtFinicialName.Text
            frm.QS = ChKStartBalance.Checked
            frm.BS = ChStartQty.Checked
            frm.PR = ChProfit.Checked
            frm.PO = ChPointQitaf.Checked
            frm.VO = ChInstallVouchers.Checked
            frm.JO = ChJobOrder.Checked
            frm.SP = ChSpeOffer.Checked
            frm.CO = ChCopunCode.Checked
            frm.SN = ChContinueSequence.Checked
            ' This form closes before the progress dialog opens modally.
            Me.Close()
            frm.ShowDialog()
        End If
    End Sub

    Private Sub DTFrom_yValueChanged(sender As Object, e As EventArgs) Handles DTFrom.ValueChanged
        Try
            ' The end date is twelve months after the start, less one day, so a start on the 15th
            ' gives the 14th a year on. If the text cannot be parsed, the catch block leaves the
            ' end date unchanged.
            DTTo.Text = DateAdd("m", 12, DTFrom.Text)
            DTTo.Text = DateAdd("D", -1, DTTo.Text)
        Catch ex As Exception
        End Try
    End Sub

    Function Validations() As Boolean
        Dim bln As Boolean = True
        If TxtFinicialName.Text = "" Then
            MessageBox.Show(clsMain.GetMsg("EnterYearN"), clsMain.GetMsg("HeaderRepN"))
            TxtFinicialName.Focus()
            bln = False
        Else

        End If
        ' Every check runs even after an earlier one fails, so a blank name is still looked up on
        ' the server. A numeric name fails without a message.
        If IsNumeric(TxtFinicialName.Text) Then
            TxtFinicialName.Focus()
            bln = False
        End If
        If CreateDatabase() Then
            MessageBox.Show(clsMain.GetMsg("DataBaseN"), clsMain.GetMsg("HeaderRepN"))
            TxtFinicialName.Focus()
            bln = False
        End If
        Return bln
    End Function

    Function CreateDatabase() As Boolean
        Dim bln As Boolean = False
        Dim connection As New SqlClient.SqlConnection
        If AppTyp = 0 Then '*** Sql Local
            ' Local mode connects to tempdb with Windows authentication; remote mode uses the
            ' stored user ID and password.
            connection = New SqlClient.SqlConnection("Data Source=" & DbPath.Trim & ";Initial Catalog=tempdb;Integrated Security=SSPI;")
        ElseIf AppTyp = 1 Then '*** Sql Remote
            connection = New SqlClient.SqlConnection("Data Source=" & DbPath.Trim & ";User ID=" & UserIdRemote & ";Password=" & UserPasswordRemote & ";connect Timeout=2000;")
        End If
        Dim command As New SqlClient.SqlCommand
        command.Connection = connection
        connection.Open()
        ' A row here means the name is already taken. The name is compared as a whole, so an
        ' underscore matches only an underscore.
        command.CommandText = "Select DISTINCT name from master.dbo.sysdatabases where name = @name and has_dbaccess(Name) = 1 "
        command.Parameters.AddWithValue("@name", TxtFinicialName.Text)
        Dim rd As SqlClient.SqlDataReader = command.ExecuteReader
        If rd.Read Then bln = True
        command.Dispose()
        rd.Close()
        connection.Close()
        Return bln
    End Function
    Private Sub TxtFinicialName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFinicialName.KeyPress
        ' Allows only Enter, code 0, Backspace, digits, underscore and ASCII letters. Any other
        ' key is swallowed, which keeps the name to characters that suit a database name.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not _
              IsNumeric(e.KeyChar) AndAlso Asc(e.KeyChar) <> 95 AndAlso Not ((Asc(e.KeyChar) >= 97  _
              And Asc(e.KeyChar) <= 122) Or (Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub FrmStartCloseFinancialYearInformation_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        TxtFinicialName.Focus()
    End Sub

    Private Sub TxtFinicialName_TextChanged(sender As Object, e As EventArgs) Handles TxtFinicialName.TextChanged

    End Sub
End Class
