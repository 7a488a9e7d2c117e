' Edits a one-row WhatsAppBusiness settings table. On load, the first row fills the text boxes and
' the two selectors, or blank defaults are used when there is no row. Saving replaces the table's
' contents with one new row inside a transaction, and deleting empties the table. The company-type
' selector drives ApplyProviderFields, which hides, renames and repacks the ID and token fields
' and shrinks the window by whole rows. Layout baselines are captured on the first
' ApplyProviderFields call, so each later call works from the designer values rather than from the
' last layout.
Imports System.Data.SqlClient
Imports Classes
Public Class FrmWhatsAppSetting
    Dim Clsmain As New ClsClasses()
    ''' <summary>
    ''' These hold the original label texts, captured on the first layout pass so that a later
    ''' provider change can undo the Instance No and API Key renames.
    ''' </summary>
    Dim BusinessIdLabel As String = ""
    Dim AccessTokenLabel As String = ""
    ''' <summary>
    ''' This is set once the designer positions of the buttons, client area and panel are saved. The
    ''' shrink arithmetic subtracts from these saved values, so switching providers again and again
    ''' never shrinks the form twice.
    ''' </summary>
    Dim LayoutReady As Boolean = False
    Dim ButtonTop As Integer
    Dim FormHeight As Integer
    Dim PanelHeight As Integer

    Private Sub FrmWhatsAppSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SelectDisplayData()
    End Sub
    ''' <summary>
    ''' Enter is turned into Tab so it moves focus to the next control, and Escape closes the form.
    ''' Nothing converts to False, so each key still goes on to the normal handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Only the first row the reader returns is used. Setting DUType.SelectedIndex can raise
    ''' SelectedItemChanged and lay the form out early. The call after the Try lays it out again,
    ''' even when the query fails.
    ''' </summary>
    Public Function SelectDisplayData()
        Try
            Dim sqlconnection As New SqlConnection
            sqlconnection.ConnectionString = SqlConstring

            Dim sqlcmd As New SqlCommand
            sqlcmd.Connection = sqlconnection
            sqlconnection.Open()

            sqlcmd.CommandText = "Select * from WhatsAppBusiness"
            Dim SafeReader As SqlDataReader = sqlcmd.ExecuteReader()

            If SafeReader.Read() Then
                TxtBusinessID.Text = SafeReader.Item("WhatsAppBusinessId").ToString
                TxtBusinessAccountID.Text = SafeReader.Item("WhatsAppBusinessAccountID").ToString
                TxtBusinessPhoneNumberID.Text = SafeReader.Item("WhatsAppBusinessPhoneNumberId").ToString
                TxtAccessToken.Text = SafeReader.Item("WhatsBusinessAccessToken").ToString
                TxtNameTemplete.Text = SafeReader.Item("WhatsBusinessTemplateName").ToString
                ' The stored values are selector indexes written by SAVERECORD, and the string is
                ' converted back to an integer when assigned.
                DUType.SelectedIndex = SafeReader.Item("CompanyType").ToString
                DuTypeTemplete.SelectedIndex = SafeReader.Item("TemplatesType").ToString

            Else
                TxtBusinessID.Text = ""
                TxtBusinessAccountID.Text = ""
                TxtBusinessPhoneNumberID.Text = ""
                TxtAccessToken.Text = ""
                TxtNameTemplete.Text = ""
                DUType.SelectedIndex = 0
                ' With no row, index 0 is chosen. ApplyProviderFields then forces the template
                ' selector to 1 and disables it, so it does not stay at 0.
                DuTypeTemplete.SelectedIndex = 0
            End If
            SafeReader.Close()
            sqlconnection.Close()
        Catch ex As Exception

        End Try
        ApplyProviderFields()
    End Function

    Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        SAVERECORD()
    End Sub
    Private Sub SAVERECORD()
        Dim sqlConnection As New SqlConnection()
        sqlConnection.ConnectionString = SqlConstring
        sqlConnection.Open()
        Dim sqlcmd As New SqlCommand()
        sqlcmd.Connection = sqlConnection
        sqlcmd.CommandType = CommandType.Text
        ' The delete and the insert share one transaction, so a failed insert does not leave the
        ' table empty.
        Dim Tr As SqlTransaction = sqlConnection.BeginTransaction()
        sqlcmd.Transaction = Tr
        Try
            sqlcmd.Parameters.Clear()

            sqlcmd.CommandText = "Delete From WhatsAppBusiness"
            Dim RowAffected As Integer = sqlcmd.ExecuteNonQuery()
            sqlcmd.Parameters.Clear()

            sqlcmd.CommandText = "Insert INTO WhatsAppBusiness (WhatsBusinessTemplateName,WhatsBusinessAccessToken,WhatsAppBusinessId,WhatsAppBusinessAccountID,WhatsAppBusinessPhoneNumberId,TemplatesType,CompanyType) VALUES (@TemplateName,@AccessToken,@BusinessId,@BusinessAccountId,@BusinessPhoneNumberId,@TemplatesType,@CompanyType) "
            sqlcmd.Parameters.AddWithValue("@TemplateName", TxtNameTemplete.Text)
            sqlcmd.Parameters.AddWithValue("@AccessToken", TxtAccessToken.Text)
            sqlcmd.Parameters.AddWithValue("@BusinessId", TxtBusinessID.Text)
            sqlcmd.Parameters.AddWithValue("@BusinessAccountId", TxtBusinessAccountID.Text)
            sqlcmd.Parameters.AddWithValue("@BusinessPhoneNumberId", TxtBusinessPhoneNumberID.Text)
            ' Indexes rather than item text are stored, which matches how SelectDisplayData
            ' restores them.
            sqlcmd.Parameters.AddWithValue("@TemplatesType", DuTypeTemplete.SelectedIndex)
            sqlcmd.Parameters.AddWithValue("@CompanyType", DUType.SelectedIndex)
            RowAffected = sqlcmd.ExecuteNonQuery()
            Tr.Commit()
            ' The form closes only when the insert reports a row. After an exception the delete is
            ' rolled back, the error is shown and the form stays open.
            If RowAffected > 0 Then
                MessageBox.Show(Clsmain.GetMsg("SaveSettingN"), Clsmain.GetMsg("HeaderRepN"))
                Me.Close()
            End If
        Catch ex As Exception
            ' After Commit the transaction's Connection is Nothing, so a failure after committing
            ' skips the rollback.
            If Tr.Connection IsNot Nothing Then Tr.Rollback()
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        sqlcmd.Dispose()
        sqlConnection.Close()


    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        DELETERECORD()
    End Sub
    Private Sub DELETERECORD()
        ' The dialog's answer is compared with vbYes, and only a yes reaches the database.
        Dim Res = CStr(MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign))

        If Res = vbYes Then
            Dim sqlConnection As New SqlConnection()
            sqlConnection.ConnectionString = SqlConstring
            sqlConnection.Open()
            Dim sqlcmd As New SqlCommand()
            sqlcmd.Connection = sqlConnection
            sqlcmd.CommandType = CommandType.Text

            Try
                sqlcmd.Parameters.Clear()
                ' There is no transaction and no WHERE clause, so every row is removed. The form
                ' closes only when at least one row went; on a table that is already empty it
                ' stays open.
                sqlcmd.CommandText = "Delete From WhatsAppBusiness"
                Dim ValRes As Integer
                ValRes = sqlcmd.ExecuteNonQuery()
                If ValRes > 0 Then Me.Close()
            Catch ex As Exception

            End Try
            sqlcmd.Dispose()
            sqlConnection.Close()

        End If
    End Sub

    Private Sub DUType_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DUType.SelectedItemChanged
        ApplyProviderFields()
    End Sub

    ' Updates the form to match the selected provider: hides fields that are
    ' not needed, moves the visible fields into place so there is no gap,
    ' shrinks the form window when fields are removed, and renames labels.
    Private Const IdLabelTop As Integer = 69
    Private Const IdBoxTop As Integer = 103
    Private Const TokenLabelTop As Integer = 132
    ''' <summary>
    ''' This is the height of one field row. Each hidden row subtracts it from the button top, the
    ''' client height and the panel height, so two hidden rows remove 126.
    ''' </summary>
    Private Const RowPitch As Integer = 63

    ''' <summary>
    ''' These are the left edges of the three slots in the ID row; visible ID fields fill them from
    ''' the left.
    ''' </summary>
    Private ReadOnly ColumnX() As Integer = {7, 204, 401}

    Private Sub ApplyProviderFields()
        If BusinessIdLabel = "" Then
            BusinessIdLabel = Label3.Text
            AccessTokenLabel = Label2.Text
        End If
        If Not LayoutReady Then
            ButtonTop = BtnSave.Top
            FormHeight = Me.ClientSize.Height
            PanelHeight = Panel2.Height
            LayoutReady = True
        End If

        ' The captured texts are restored first, so a rename made for an earlier provider does not
        ' carry over.
        Label3.Text = BusinessIdLabel
        Label2.Text = AccessTokenLabel

        Dim index As Integer = DUType.SelectedIndex
        ' A negative index, when nothing is selected, is treated as 0.
        If index < 0 Then index = 0

        ' For example, index 1 or 3 shows all three ID fields at 7, 204 and 401. Index 2 or 4
        ' shows only the business ID, renamed Instance No, at 7. Index 0 shows no ID field and no
        ' token.
        Dim showBusinessId As Boolean = (index = 1 OrElse index = 2 OrElse index = 3 OrElse index = 4)
        Dim showAccountId As Boolean = (index = 1 OrElse index = 3)
        Dim showPhoneNumberId As Boolean = (index = 1 OrElse index = 3)
        Dim showToken As Boolean = (index <> 0)

        If index = 0 Then
            DuTypeTemplete.SelectedIndex = 1
            DuTypeTemplete.Enabled = False
        Else
            DuTypeTemplete.Enabled = True
        End If

        If index = 2 OrElse index = 4 Then Label3.Text = "Instance No"
        If index = 4 Then Label2.Text = "API Key"

        ' Fields are hidden rather than cleared, so their text is still saved by SAVERECORD.
        ShowField(Label3, TxtBusinessID, showBusinessId)
        ShowField(Label1, TxtBusinessAccountID, showAccountId)
        ShowField(Label7, TxtBusinessPhoneNumberID, showPhoneNumberId)
        ShowField(Label2, TxtAccessToken, showToken)

        Dim column As Integer = 0
        If showBusinessId Then
            MoveColumn(Label3, TxtBusinessID, column)
            column += 1
        End If
        If showAccountId Then
            MoveColumn(Label1, TxtBusinessAccountID, column)
            column += 1
        End If
        If showPhoneNumberId Then
            MoveColumn(Label7, TxtBusinessPhoneNumberID, column)
        End If

        ' idRows counts whole rows that vanish: one when no ID field is visible and one when the
        ' token is hidden. Index 0 gives 2, so the buttons move up 126 and the window and panel
        ' shrink by 126; indexes 1 to 4 give 0.
        Dim idRows As Integer = 0
        If Not showBusinessId AndAlso Not showAccountId AndAlso Not showPhoneNumberId Then idRows += 1
        If Not showToken Then idRows += 1

        Dim tokenLabelTopValue As Integer = TokenLabelTop
        ' When the ID row is empty but the token is shown, the token row moves up to the ID row's
        ' top of 69.
        If idRows > 0 AndAlso showToken Then tokenLabelTopValue = IdLabelTop
        Label2.Top = tokenLabelTopValue
        ' The offset of 34 is the same label-to-box gap as IdBoxTop minus IdLabelTop.
        TxtAccessToken.Top = tokenLabelTopValue + 34

        Dim buttonTopValue As Integer = ButtonTop - idRows * RowPitch
        BtnSave.Top = buttonTopValue
        BtnDelete.Top = buttonTopValue
        BtnExit.Top = buttonTopValue
        Me.ClientSize = New System.Drawing.Size(Me.ClientSize.Width, FormHeight - idRows * RowPitch)
        Panel2.Size = New System.Drawing.Size(Panel2.Width, PanelHeight - idRows * RowPitch)
    End Sub

    Private Sub ShowField(ByVal label As Label, ByVal box As Control, ByVal visible As Boolean)
        label.Visible = visible
        box.Visible = visible
        ' The box is re-enabled here whatever the value of visible.
        box.Enabled = True
    End Sub

    ''' <summary>
    ''' column must be 0 to 2. At most three ID fields are placed, so it stays in range of ColumnX.
    ''' </summary>
    Private Sub MoveColumn(ByVal label As Label, ByVal box As Control, ByVal column As Integer)
        label.Left = ColumnX(column)
        box.Left = ColumnX(column)
        label.Top = IdLabelTop
        box.Top = IdBoxTop
    End Sub

End Class
