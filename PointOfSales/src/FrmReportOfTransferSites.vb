' Shows and prints a report of order transfers between table sites for the current branch. On load
' the form reads the user's permission string, enables the show and print buttons from it and
' fills the user and salesman filters, locking each filter to the current user or salesman when
' required. FillGrid builds a parameterized query from the date range and the filters, loads the
' result into the shared dataset Tb and binds it to the grid. The Shown event, the show button and
' F7 all run FillGrid. Both print routines pass that same Tb to the report classes, so they print
' whatever FillGrid loaded last.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.Text.Encoding
Public Class FrmReportOfTransferSites
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions

    ''' <summary>
    ''' Holds the last query result. FillGrid clears and refills it, and both print routines read
    ''' its View_TransferOrderSite table.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder

    Private WithEvents SmtpServer As New Net.Mail.SmtpClient


    Private Sub FrmReportOfTransferSites_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' This must run before the two calls below, because both of them read PermissionString.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()
        FillComboBoxes()
    End Sub
    Private Sub SetThisFormPermissions()
        ' The show and print buttons are enabled only when the permission string grants these
        ' codes.
        BtnShow.Enabled = ClsPer.HasPermission(PermissionString, 620)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 621)
    End Sub
    Public Sub FillComboBoxes()
        Dim Str As String
        Dim Dts As New DataSet
        Str = "SELECT UserID,UserName,UserName FROM UsersData "
        Clsmain.filldataset(CmbUserName, Dts, Str, "1")
        ' A selected value of 0 means FillGrid adds no user condition. Without that permission the
        ' combo is locked to the logged-in user.
        CmbUserName.SelectedValue = 0
        If Not ClsPer.HasPermission(PermissionString, 134) Then
            CmbUserName.Enabled = False
            CmbUserName.SelectedValue = UserLoginID
        End If

        Str = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, Dts, Str, "1")
        CmbNameSalesman.SelectedValue = 0
        ' A SalesmanPosID other than "0" pins the salesman filter to that salesman and disables
        ' the combo.
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If
    End Sub


    Private Sub CmbUserName_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbUserName.KeyUp
        On Error Resume Next
        ' Key code 17 is the Ctrl key. It opens the search form and takes the ID it returns,
        ' unless that ID is "0".
        Select Case e.KeyCode
            Case 17
                Dim f = New BasicData.FrmSearchData

                f.Frm = "24"

                f.ShowDialog()
                If f.NOR <> "0" Then
                    CmbUserName.SelectedValue = f.NOR
                End If
        End Select
    End Sub
    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        ' This works like the user combo's Ctrl search, but uses the salesman search mode.
        Select Case e.KeyCode
            Case 17
                Dim f = New BasicData.FrmSearchData

                f.Frm = "26"

                f.ShowDialog()
                If f.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = f.NOR
                End If
        End Select
    End Sub


    Private Sub FillGrid()

        Try

            Dim Str As String = ""

            Dim GroupID As String = ""
            Dim DateFr As String = ""
            Dim DateTOo As String = ""
            Dim SqlCmd As New SqlCommand


            ' A date condition is added only when both date boxes differ from the bare mask text
            ' "/  /". Both ends are formatted as yyyy/MM/dd HH:mm, so the textual BETWEEN over
            ' TransferDate plus TransferTime compares year, then month, day, hour and minute in
            ' that order. For example, a from-time of 09:30 and a to-time of 17:00 on the same day
            ' keep only rows whose combined text falls between those two strings.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                DateFr = Format(CDate(DTFrom.Text & " " & FromTime.Text), "yyyy/MM/dd HH:mm")
                DateTOo = Format(CDate(DTTo.Text & " " & ToTime.Text), "yyyy/MM/dd HH:mm")
                Str = Str & " And TransferDate +' '+ TransferTime  BETWEEN @DateFr AND @DateTo"
                SqlCmd.Parameters.AddWithValue("@DateFr", DateFr)
                SqlCmd.Parameters.AddWithValue("@DateTo", DateTOo)

            End If

            ' A value of 0 means all users, so no condition is appended.
            If CmbUserName.SelectedValue = 0 Then
            Else
                Str = Str & "  And UserID = @UserID"
                SqlCmd.Parameters.AddWithValue("@UserID", CmbUserName.SelectedValue)
            End If

            If CmbNameSalesman.SelectedValue = 0 Then
            Else
                Str = Str & "  And SalesManCode= @SalesManCode"
                SqlCmd.Parameters.AddWithValue("@SalesManCode", CmbNameSalesman.SelectedValue)
            End If

            ' Each optional fragment in Str starts with And, so it can follow the branch condition
            ' directly, in any combination.
            SqlCmd.CommandText = "Select  TablePoFromNo,TablePoToNo ,TransferNotes ,TransferDate +' ' + TransferTime as TransferDate,SalName,UserName  from View_TransferOrderSite where BranchID = @BranchID " & Str & ""
            SqlCmd.Parameters.AddWithValue("@BranchID", BranchID)
            SqlCmd.Connection = New SqlConnection(SqlConstring)
            Ad = New SqlDataAdapter(SqlCmd)
            cmd = New SqlCommandBuilder(Ad)
            ' Fill appends rows, so the dataset is cleared first. Otherwise each refresh would
            ' stack onto the previous results.
            Tb.Clear()
            Ad.Fill(Tb, "View_TransferOrderSite")
            ' Binding raises RowsAdded, which fills the Sr column.
            DGVINVOICE.DataSource = Tb.Tables("View_TransferOrderSite")

        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICE_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim RowNumber As Integer = 1
            ' Every row is renumbered from 1 each time rows are added, skipping the blank new-row
            ' placeholder. For three data rows, Sr becomes 1, 2 and 3 after any refill.
            For Each _row As DataGridViewRow In Me.DGVINVOICE.Rows
                If Not _row.IsNewRow Then
                    _row.Cells("Sr").Value = RowNumber
                    RowNumber += 1
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnExit_Click(sender As System.Object, e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' F7, F4 and Escape mirror the show, cashier print and exit actions. F7 and F4 act only
        ' while their button is enabled.
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                FillGrid()
            Else
            End If
        End If
        If keyData = Keys.F4 Then
            If btnPrintCashier.Enabled = True Then
                BTNPRINTEDC()
            Else
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    Private Sub DGVINVOICE_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        Call FillGrid()
    End Sub
    Private Sub FrmReportOfTransferSites_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call FillGrid()
    End Sub
    Private Sub btnPrintCashier_Click(sender As System.Object, e As System.EventArgs) Handles btnPrintCashier.Click
        Call BTNPRINTEDC()
    End Sub
    Function BTNPRINTEDC()
        Try
            Dim DateFr As String = ""
            Dim DateTOo As String = ""


            ' The date strings are set only when both boxes are filled. Otherwise the notes show
            ' just " - " between two empty strings.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                DateFr = Format(CDate(DTFrom.Text & " " & FromTime.Text), "yyyy/MM/dd HH:mm")
                DateTOo = Format(CDate(DTTo.Text & " " & ToTime.Text), "yyyy/MM/dd HH:mm")
            End If


            ' The title has the company name on one line and the name of the branch matching
            ' BranchID on the next.
            Dim TitleRepor As String = Clsmain.GetEnter2("CompanyInformation", "CINameArb") & vbCrLf & Clsmain.GetEnter4("BranchsAndWarehouse", "BWBrWaName", "BWCode", BranchID)
            Dim TransferNotes As String = ""
            Dim SubTitleRepor As String = ""
            Dim ReportName As String = ""
            ' The language picks both the .rpt file and the notes text. Any other language value
            ' leaves ReportName and the notes empty.
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\ReportTransferOrderCashier.rpt"
                TransferNotes = "كشف تحويل طلبات الجلسات  " & vbCrLf & "" & DateFr & " - " & DateTOo & vbCrLf & "" & "البائع : " & CmbNameSalesman.Text & ", " & "المستخدم :" & CmbUserName.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\ReportTransferOrderCashierEng.rpt"
                TransferNotes = "Report Transfer Orders Sites  " & vbCrLf & "" & DateFr & " - " & DateTOo & vbCrLf & "" & "Salesman : " & CmbNameSalesman.Text & ", " & " User :" & CmbUserName.Text & ""
            End If
            Dim objRep As New Reports.ClsReport
            ' Tb is passed as it is, so the report holds exactly the rows the grid last loaded.
            ' FillGrid must have run first.
            objRep.SetvaluesForReport(SubTitleRepor, Tb, ReportName, "View_TransferOrderSite")
            Dim frm As New Reports.FrmMainReport
            frm.GetValue(11, TitleRepor, TransferNotes, "", "")
            frm.Show()
        Catch ex As Exception
        End Try
    End Function
    Private Sub DGVINVOICE_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
    End Sub
    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
        Call BTNPRINTED()
    End Sub
    Function BTNPRINTED()
        Try
            Dim DateFr As String = ""
            Dim DateTOo As String = ""


            DateFr = Format("yyyy/MM/dd HH:mm", DTFrom.Text & " " & FromTime.Text)
            DateTOo = Format("yyyy/MM/dd HH:mm", DTTo.Text & " " & ToTime.Text)


            Dim TitleRepor As String = ""
            Dim ReportName As String = ""
            Dim SubTitleRepor As String = ""
            ' The language chooses the report file. The subtitle embeds the raw text of the two
            ' date boxes rather than the formatted values.
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\ReportOfTransferSite.rpt"
                SubTitleRepor = " تقرير تحويل طلبات الجلسات من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\ReportOfTransferSiteEng.rpt"
                SubTitleRepor = " Report Of Transfer Order Sites From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If

            Dim objRep As New Reports.ClsReport
            ' TitleRepor is still empty here, and the localized subtitle is passed to the report
            ' form below instead.
            objRep.SetvaluesForReport(TitleRepor, Tb, ReportName, "View_TransferOrderSite")
            Dim frm As New Reports.FrmMainReport
            frm.GetValue(2, SubTitleRepor, "", "", "")
            frm.Show()
        Catch ex As Exception
        End Try
    End Function


End Class
