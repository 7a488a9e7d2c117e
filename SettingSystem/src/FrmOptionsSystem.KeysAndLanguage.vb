' Backs the system options form: it writes calendar and date formats to the current user's
' regional registry settings, limits what can be typed into its numeric text boxes, fills a list
' with database names from the server, and starts a folder backup. FillData reloads the form when
' it is first shown and each time the tab changes. The posting grid's PostAuto column is ticked or
' cleared as a whole from one check box.
#Region "Imports"
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports Classes.ClsMain.Temp
Imports Classes
#End Region

Partial Public Class FrmOptionsSystem
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index 0 of DUCalendar writes one calendar type with year-first date patterns; any other
    ''' index writes another calendar type with day-first patterns. NumShape is written as "1" in
    ''' both cases.
    ''' </summary>
    Sub CangeLang()
        If DUCalendar.SelectedIndex = 0 Then
            Clsmain.WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "Control Panel\International", "iCalendarType", "2")
            Clsmain.WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "Control Panel\International", "sLongDate", "yyyy/MM/dd")
            Clsmain.WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "Control Panel\International", "sShortDate", "yyyy/MM/dd")
        Else
            Clsmain.WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "Control Panel\International", "iCalendarType", "23")
            Clsmain.WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "Control Panel\International", "sLongDate", "dd/MM/yyyy")
            Clsmain.WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "Control Panel\International", "sShortDate", "dd/MM/yyyy")
        End If

        Clsmain.WriteToRegistry(Microsoft.Win32.RegistryHive.CurrentUser, "Control Panel\International", "NumShape", "1")
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets only Enter (13), code 0, Backspace and digits through. For example, typing "a" is
    ''' suppressed by setting Handled.
    ''' </summary>
    Private Sub TxtDueInvoice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPayInstallNo.KeyPress, TxtDayChange.KeyPress, TxtDayPostNo.KeyPress, TxtReturnInvoice.KeyPress, TxtDueInvoice.KeyPress

        If Not (Asc(e.KeyChar) = 13 OrElse Asc(e.KeyChar) = 0 OrElse Asc(e.KeyChar) = Keys.Back OrElse IsNumeric(e.KeyChar)) Then
            e.Handled = True
        End If

    End Sub
    Private Sub FrmOptionsSystem_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        FillData()
    End Sub
    ''' <summary>
    ''' Every key except Backspace is suppressed, so the box can be cleared but not typed into.
    ''' </summary>
    Private Sub TxtBackupPath_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBackupPath.KeyPress
        If Not Asc(e.KeyChar) = Keys.Back Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Allows digits (48–57), '.' (46), Backspace (8) and '%' (37), and suppresses everything else.
    ''' </summary>
    Private Sub TxtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBookDay.KeyPress

        If ((Asc(e.KeyChar) >= 48) And (Asc(e.KeyChar) <= 57)) Then
            'numbers
        Else
            If ((Asc(e.KeyChar) = 46) Or (Asc(e.KeyChar) = 8)) Then
                ''dot
            Else
                If ((Asc(e.KeyChar) = 37)) Then
                Else
                    e.Handled = True
                End If
            End If
        End If

    End Sub

    Private Sub CmbPrice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbPrice.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Changing tabs reloads the data in the same way as first showing the form does.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        FillData()

    End Sub
    Private Sub ChkPost_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPost.CheckedChanged

    End Sub
    ''' <summary>
    ''' Sets PostAuto on every grid row; SelectALLFalse below clears it the same way.
    ''' </summary>
    Private Sub SelectALLTrue()

        For Each DRSelect As DataGridViewRow In DGVPOST.Rows

            DRSelect.Cells("PostAuto").Value = True


        Next
    End Sub
    Private Sub SelectALLFalse()

        For Each DRSelect As DataGridViewRow In DGVPOST.Rows

            DRSelect.Cells("PostAuto").Value = False

        Next
    End Sub
    ''' <summary>
    ''' Handles Click rather than CheckedChanged, so only a user click changes the whole column.
    ''' Checked already holds the new state by the time Click fires.
    ''' </summary>
    Private Sub ChkPost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPost.Click
        If Me.ChkPost.Checked = True Then

            SelectALLTrue()
        Else

            SelectALLFalse()
        End If
    End Sub
    ''' <summary>
    ''' The dialog opens at the Desktop root with a preset path, and the backup runs only when the
    ''' user confirms with OK.
    ''' </summary>
    Private Sub BtnArchive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnArchive.Click

        ' Any failure while browsing or backing up is shown to the user in a message.
        Try
            Dim browse As New FolderBrowserDialog
            With browse
                .RootFolder = Environment.SpecialFolder.Desktop
                .SelectedPath = "c:\windows"
                .Description = Clsmain.GetMsg("SelectPlasecopyN")
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    BackupBath(.SelectedPath, "1")
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Allows digits, '.' and Backspace only; the range is checked on Leave.
    ''' </summary>
    Private Sub TxtSalesTax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSalesTax.KeyPress
        If ((Asc(e.KeyChar) >= 48) And (Asc(e.KeyChar) <= 57)) Then
            'numbers
        Else
            If ((Asc(e.KeyChar) = 46) Or (Asc(e.KeyChar) = 8)) Then
                ''dot
            Else
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Val reads the leading number, so "150" is reset to 0 while "12.5" is kept.
    ''' </summary>
    Private Sub TxtSalesTax_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSalesTax.Leave
        If Val(TxtSalesTax.Text) > 100 Then
            TxtSalesTax.Text = 0

        End If
    End Sub

    ''' <summary>
    ''' Lists the server's user databases by name into cmbDataBase1.
    ''' </summary>
    Private Sub BindDatabaseNames(ByVal SqlAuth As Boolean, ByVal cmbDataBase1 As Object)
        ListBoxNameDataBase.Items.Clear()

        ListBoxNameDataBase.Items.Remove(ListBoxNameDataBase.DisplayMember)

        Try
            Dim SqlCon As New SqlClient.SqlConnection
            Dim DbStr As String = ""
            Dim ds As New DataSet
            Dim UserID As String = ""
            ' AppTyp 0 connects with Windows integrated security and AppTyp 1 with the stored
            ' remote user name and password. The database name is left empty, so the server
            ' default is used.
            If AppTyp = 0 Then
                SqlCon = New SqlClient.SqlConnection("Server=" & DbPath & ";DataBase=;" _
                & "Integrated Security=True;")
            ElseIf AppTyp = 1 Then
                SqlCon = New SqlClient.SqlConnection("Server=" & DbPath & ";DataBase=;" _
                & "User ID=" & UserIdRemote & ";Password=" & UserPasswordRemote & ";")

            End If

            ' database_id values 1 to 4 are SQL Server's system databases, so only user databases
            ' are returned, sorted by name.
            Dim S As String = "SELECT * FROM sys.databases d WHERE d.database_id > 4 order by name"

            Dim SDA As New SqlClient.SqlDataAdapter(S, SqlCon)
            ds.Clear()
            ' The data adapter opens and closes the connection itself during Fill.
            SDA.Fill(ds, "T")

            For i As Integer = 0 To ds.Tables("T").Rows.Count - 1

                With ds.Tables("T").Rows(i)

                    cmbDataBase1.Items.Add(.Item("name"))


                End With

            Next

            ' Any exception from connecting or querying is caught and dropped, so the target gets
            ' no names and no message is shown.
            SDA.Dispose()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Allows the same characters as the sales tax box, for the four opening and closing fields.
    ''' </summary>
    Private Sub TxtOpOne_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtOpOne.KeyPress, TxtOpTwo.KeyPress, TxtCloOne.KeyPress, TxtCloTwo.KeyPress
        If ((Asc(e.KeyChar) >= 48) And (Asc(e.KeyChar) <= 57)) Then
            'numbers
        Else
            If ((Asc(e.KeyChar) = 46) Or (Asc(e.KeyChar) = 8)) Then
                ''dot
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub TabPage7_Click(sender As Object, e As EventArgs) Handles TabPage7.Click

    End Sub

    ''' <summary>
    ''' Opens the contact web page in the default browser.
    ''' </summary>
    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        Dim url As String
        url = "http://www.vendor-site.example/Contact.aspx"
        System.Diagnostics.Process.Start(url)
    End Sub

    Private Sub CmbType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbType.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' The approved-tax type combo is editable only while ChkZacatApproved is ticked.
    ''' </summary>
    Private Sub ChkZacatApproved_CheckedChanged(sender As Object, e As EventArgs) Handles ChkZacatApproved.CheckedChanged
        If ChkZacatApproved.Checked = True Then
            CmbTypeApprovedTax.Enabled = True
        Else
            CmbTypeApprovedTax.Enabled = False
        End If
    End Sub
End Class
