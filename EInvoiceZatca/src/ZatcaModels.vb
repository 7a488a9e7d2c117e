Imports System.Collections.Generic

Namespace Global.EInvoiceKSADemo.Helpers.Zatca.Models
    ''' <summary>
    ''' The data a certificate signing request is made of.
    ''' </summary>
    Public Class InputZatcaCsr
        Public Property CommonName As String = ""
        Public Property SerialNumber As String = ""
        Public Property OrganizationName As String = ""
        Public Property BranchName As String = ""
        Public Property CountryName As String = "SA"
        ''' <summary>Four digits, e.g. "1100" (standard and simplified invoices).</summary>
        Public Property InvoiceType As String = ""
        Public Property LocationAddress As String = ""
        Public Property BusinessCategory As String = ""
        Public Property VATNumber As String = ""
        Public Property Email As String = ""
        Public Property IsProduction As Boolean
    End Class

    ''' <summary>
    ''' A made CSR (base64 of its PEM text) and its private key (the PEM body, base64).
    ''' </summary>
    Public Class ZatcaCsrResult
        Public Property Csr As String = ""
        Public Property PrivateKey As String = ""
    End Class
End Namespace

Namespace Global.EInvoiceKSADemo.Helpers.Models
    ''' <summary>One message of the gateway's validation results.</summary>
    Public Class ZatcaResultMessage
        Public Property Type As String = ""
        Public Property Code As String = ""
        Public Property Category As String = ""
        Public Property Message As String = ""
        Public Property Status As String = ""
    End Class

    ''' <summary>
    ''' What the gateway answers to one invoice sent for clearance or reporting.
    ''' </summary>
    Public Class ZatcaInvoiceReportData
        ''' <summary>"CLEARED" / "NOT_CLEARED" for clearance, "REPORTED" / "NOT_REPORTED" for reporting.</summary>
        Public Property ReportingStatus As String = ""
        Public Property InvoiceHash As String = ""
        ''' <summary>The invoice as the gateway cleared it (base64), or the one sent.</summary>
        Public Property InvoiceBase64 As String = ""
        Public Property SubmissionDate As String = ""
        Public Property WarningMessages As New List(Of ZatcaResultMessage)
        Public Property ErrorMessages As New List(Of ZatcaResultMessage)
    End Class

    ''' <summary>
    ''' The result of a clearance or reporting call: Data is Nothing when no answer was had.
    ''' </summary>
    Public Class ZatcaInvoiceReportResult
        Public Property Success As Boolean
        Public Property Data As ZatcaInvoiceReportData
    End Class
End Namespace
