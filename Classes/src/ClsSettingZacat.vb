Imports System.Data.SqlClient
''' <summary>
''' A branch's e-invoicing (ZATCA) settings from SettingZacat: the production CSID (token and
''' secret), the private key, the certificate's dates, the mode and the device it was issued to.
''' </summary>
Public Class ClsSettingZacat
    ''' <summary>
    ''' These fields start empty. A branch with no SettingZacat row, or a failed read, leaves them
    ''' holding whatever they held before.
    ''' </summary>
    Public ProdOnboardToken As String = ""
    Public ProdOnboardSecret As String = ""
    Public PrivateKey As String = ""
    Public CerStartedDate As String = ""
    Public CerExpiredDate As String = ""
    Public ZacatType As String = ""
    Public DeviceName As String = ""

    Public Sub GetSettingZacat(ByVal BranchNo As Object)
        Try
            Using con As New SqlConnection(SqlConstring)
                con.Open()
                Using cmd As New SqlCommand("Select ProdOnboardToken,ProdOnboardSecret,PrivateKey,CertificateStartedDate,CertificateExpiredDate,ZacatType,DeviceName From SettingZacat Where BranchID=@BranchID", con)
                    ' BranchNo is bound as text. A Nothing BranchNo throws here, the empty Catch
                    ' absorbs it, and no field changes.
                    cmd.Parameters.AddWithValue("@BranchID", BranchNo.ToString)
                    Using rd As SqlDataReader = cmd.ExecuteReader
                        ' Only the first matching row is read. The dates are kept as whatever text
                        ' ToString gives for the stored column values.
                        If rd.Read Then
                            ProdOnboardToken = rd("ProdOnboardToken").ToString
                            ProdOnboardSecret = rd("ProdOnboardSecret").ToString
                            PrivateKey = rd("PrivateKey").ToString
                            CerStartedDate = rd("CertificateStartedDate").ToString
                            CerExpiredDate = rd("CertificateExpiredDate").ToString
                            ZacatType = rd("ZacatType").ToString
                            DeviceName = rd("DeviceName").ToString
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub
End Class
