' Copies system settings from the first SettingSystem row into public fields.
' GetSettingSystemDiscount fills the discount, points and customer card options. GetSettingSystem
' fills the print, decimals, archive path, invoice numbering, calendar and voucher posting
' options. Each method reads its own columns on its own connection. If a method fails, every field
' not yet assigned keeps its previous value.
Imports System.Data.SqlClient
Public Class ClsSettingSystem

    '' For Discount

    Public SendSMSCusto As Boolean = CBool("False")
    Public LetterPoint As String = ""
    Public DisPercent As Decimal = 0
    Public DisPercentCashBack As Decimal = 0
    Public DisPoint As Decimal = 0
    Public MinAmount As Decimal = 0
    Public CustomerMobileCards As Boolean = CBool("False")
    Public EnterIndentifyCustomer As Boolean = CBool("False")


    '' Setting System
    Public ShowBranchData As Boolean = CBool("False")
    Public PrintNameCom As String = ""
    Public PriceDeci As String = ""
    Public ArchivePathFile As String = ""
    Public SerialInvoNo As Boolean = CBool("False")
    Public TypeCalendarNo As Integer = 0
    Public PostVouchersSummary As Boolean = CBool("False")
    Public Sub GetSettingSystemDiscount()
        Try
            Using con As SqlConnection = New SqlConnection()
            con.ConnectionString = SqlConstring
            Dim cmd As SqlCommand = New SqlCommand()
            cmd.Connection = con
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
            cmd.CommandText = "Select EnterIndentifyCustomer,CustomerMobileCards,StatsCardNo,DisPercent,MinAmount,DisPoint,SendSMSCusto,LetterPoint,DisPercentCashBack from SettingSystem"
            Dim res As SqlDataReader = cmd.ExecuteReader()
            If res.Read() Then
                ' Boolean and Integer fields are assigned from text, so "True" or "False"
                ' converts. A NULL column gives empty text, which throws; the remaining
                ' assignments are then skipped and those fields keep their old values.
                SendSMSCusto = res("SendSMSCusto").ToString
                LetterPoint = res("LetterPoint").ToString
                ' Val turns empty or non-numeric text into 0 instead of throwing.
                DisPercent = Val(res("DisPercent").ToString)
                MinAmount = Val(res("MinAmount").ToString)
                DisPoint = Val(res("DisPoint").ToString)
                DisPercentCashBack = Val(res("DisPercentCashBack").ToString)
                CustomerMobileCards = res("CustomerMobileCards").ToString
                EnterIndentifyCustomer = res("EnterIndentifyCustomer").ToString
            End If
            cmd.Dispose()
            res.Close()
            con.Close()
            End Using
        Catch ex As Exception
        End Try
    End Sub
    Public Sub GetSettingSystem()
        Try
            Using con As SqlConnection = New SqlConnection()
            con.ConnectionString = SqlConstring
            Dim cmd As SqlCommand = New SqlCommand()
            cmd.Connection = con
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
            cmd.CommandText = "Select PrintNameC,PriceDeci,QtyDeci,PrintHeaderBranch,PathArchiveDoc,SerialInvoiceNo,TypeCalendarNo,GaidOnly,PostVouchersSummary  from SettingSystem"
            Dim res As SqlDataReader = cmd.ExecuteReader()
            If res.Read() Then
                ' PrintNameCom is "1" only when the column text is exactly "True". Any other
                ' value, including NULL, gives "0".
                If res("PrintNameC").ToString = "True" Then
                    PrintNameCom = "1"
                Else
                    PrintNameCom = "0"
                End If
                ' PriceDeci is kept as the raw column text, and an empty string when the column is
                ' NULL.
                PriceDeci = res("PriceDeci").ToString
                ShowBranchData = res("PrintHeaderBranch").ToString
                ArchivePathFile = res("PathArchiveDoc").ToString
                ' TypeCalendarNo converts from text, so NULL or non-numeric text throws.
                ' SerialInvoNo and PostVouchersSummary are then left unchanged.
                TypeCalendarNo = res("TypeCalendarNo").ToString

                SerialInvoNo = res("SerialInvoiceNo").ToString
                PostVouchersSummary = res("PostVouchersSummary").ToString
            End If
            cmd.Dispose()
            res.Close()
            con.Close()
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Class
