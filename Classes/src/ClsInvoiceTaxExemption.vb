' Fills one set of four fields, a reason code, Arabic and English names and a tax code, from one
' of three lookups, and callers read the fields afterwards. GetInvoiceTaxExemption finds an
' exemption by its ID. GetInvoiceTaxExemptionByItemID finds it through the reason code stored on
' an item. GetInvoiceReturnExemption reads the invoice VAT options of type 3. Each method clears
' all four fields to empty when no row matches; an exception is swallowed without clearing them.
Imports System.Data.SqlClient
Public Class ClsInvoiceTaxExemption
    Public ReasonCode As String = ""
    Public ReasonNameArb As String = ""
    Public ReasonNameEng As String = ""
    Public TaxCode As String = ""

    Public Sub GetInvoiceTaxExemption(ByVal Id As String)
        Try
            Dim Conn As New SqlConnection
            Conn.ConnectionString = SqlConstring
            Dim Cmd As New SqlCommand
            Cmd.Connection = Conn
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            Cmd.CommandText = "SELECT * FROM InvoiceTaxExemption Where ID=@Id"
            Cmd.Parameters.AddWithValue("@Id", Id)
            Dim dr As SqlDataReader
            dr = Cmd.ExecuteReader()
            If (dr.Read()) = True Then
                ReasonCode = dr.Item("ReasonCode").ToString()
                ReasonNameArb = dr.Item("ReasonNameArb").ToString()
                ReasonNameEng = dr.Item("ReasonNameEng").ToString()
                TaxCode = dr.Item("TaxCode").ToString()
            Else
                ' Clearing the fields when no row matches keeps a previous lookup's values from
                ' carrying over.
                ReasonCode = ""
                ReasonNameArb = ""
                ReasonNameEng = ""
                TaxCode = ""
            End If
            Cmd.Dispose()
            dr.Close()
            Conn.Close()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub GetInvoiceTaxExemptionByItemID(ByVal ItemID As String)
        Try
            Dim Conn As New SqlConnection
            Conn.ConnectionString = SqlConstring
            Dim Cmd As New SqlCommand
            Cmd.Connection = Conn
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            ' The item's ReasonCode feeds an IN subquery. An unknown item or a NULL code gives no
            ' row and empty fields. If several exemptions share the code, only the first one
            ' returned is read.
            Cmd.CommandText = "SELECT * FROM InvoiceTaxExemption Where ReasonCode In (Select ReasonCode from Items Where ItemID=@ItemID)"
            Cmd.Parameters.AddWithValue("@ItemID", ItemID)
            Dim dr As SqlDataReader
            dr = Cmd.ExecuteReader()
            If (dr.Read()) = True Then
                ReasonCode = dr.Item("ReasonCode").ToString()
                ReasonNameArb = dr.Item("ReasonNameArb").ToString()
                ReasonNameEng = dr.Item("ReasonNameEng").ToString()
                TaxCode = dr.Item("TaxCode").ToString()
            Else
                ReasonCode = ""
                ReasonNameArb = ""
                ReasonNameEng = ""
                TaxCode = ""
            End If
            Cmd.Dispose()
            dr.Close()
            Conn.Close()
        Catch ex As Exception
        End Try
    End Sub
    Public Sub GetInvoiceReturnExemption(ByVal Id As String)
        Try
            Dim Conn As New SqlConnection
            Conn.ConnectionString = SqlConstring
            Dim Cmd As New SqlCommand
            Cmd.Connection = Conn
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            ' Return options are the InvoiceVatOption rows with InvOpType 3, and their columns are
            ' mapped onto the same four fields. As a result, TaxCode receives the option type,
            ' "3", on every hit.
            Cmd.CommandText = "SELECT * FROM InvoiceVatOption Where InvOpTypeCode=@Id And InvOpType=3"
            Cmd.Parameters.AddWithValue("@Id", Id)
            Dim dr As SqlDataReader
            dr = Cmd.ExecuteReader()
            If (dr.Read()) = True Then
                ReasonCode = dr.Item("InvOpTypeCode").ToString()
                ReasonNameArb = dr.Item("InvOpNameArb").ToString()
                ReasonNameEng = dr.Item("InvOpNameEng").ToString()
                TaxCode = dr.Item("InvOpType").ToString()
            Else
                ReasonCode = ""
                ReasonNameArb = ""
                ReasonNameEng = ""
                TaxCode = ""
            End If
            Cmd.Dispose()
            dr.Close()
            Conn.Close()
        Catch ex As Exception
        End Try
    End Sub
End Class
