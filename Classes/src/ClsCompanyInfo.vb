' Loads the company identity and the details of one branch in a single query, and callers then
' read the public fields. GetCompanyInfo reads only the first row the query returns. Names,
' addresses and contact fields are copied directly from that row. The identity set, from
' CompanyName through CompCityName, comes from either the company or the branch, depending on the
' branch VAT number. When no row matches, nothing is assigned and the fields keep their earlier
' values. An exception is swallowed, and any values assigned before it remain.
Imports System.Data.SqlClient
Public Class ClsCompanyInfo
    Public CompNameArb As String = ""
    Public CompNameEng As String = ""
    Public CompAddressArb As String = ""
    Public CompAddressEng As String = ""
    Public CompanyName As String = ""
    Public CompStreet As String = ""
    Public CompVatNo As String = ""
    Public CompCRNNo As String = ""
    Public CompBuildingNo As String = ""
    Public CompPlotIdNo As String = ""
    Public CompCitySubName As String = ""
    Public CompCityName As String = ""
    Public CompPostalZone As String = ""
    Public CompCountrySubName As String = ""
    Public CompPhone As String = ""
    Public CompMobile As String = ""
    Public CompEmail As String = ""
    Public CompFaxNo As String = ""
    Public CompPersonNo As String = ""
    Public ComBranchNameArb As String = ""
    Public ComBranchNameEng As String = ""
    Public ComBranchAddress As String = ""

    Public Sub GetCompanyInfo(ByVal BranID As String)
        Try
            Dim Conn As New SqlConnection
            Conn.ConnectionString = SqlConstring
            Dim Cmd As New SqlCommand
            Cmd.Connection = Conn
            If Conn.State = ConnectionState.Closed Then Conn.Open()
            ' The CROSS JOIN pairs each company row with the branch whose BWCode matches. An
            ' unknown branch code therefore yields no row. If the company view holds several rows,
            ' only the first pair returned is used.
            Cmd.CommandText = "SELECT  ViewCompanyData.CINameArb, ViewCompanyData.CINameEng, ViewCompanyData.CIAddressArb,ViewCompanyData.CIAddressEng,ViewCompanyData.CIVATNo,ViewCompanyData.CIExtraNo, ViewCompanyData.TypeDefiNo,ViewCompanyData.CIBulidNo,ViewCompanyData.CIDistrict,ViewCompanyData.PBox,ViewCompanyData.Phone,ViewCompanyData.Emails,ViewCompanyData.Fax,ViewCompanyData.CityNameArb as CCityNameArb,View_BranchData.BWBrWaName,View_BranchData.BWBrWaNameEng,View_BranchData.BWAddress,View_BranchData.BWBulidNo, View_BranchData.BWExtraNo,View_BranchData.BWVatNo,View_BranchData.BWExtraNo,View_BranchData.BWIdnitityNo, View_BranchData.BWIDistrict, View_BranchData.BWZip,View_BranchData.CityNameArb as BCityNameArb,View_BranchData.BWPerson,View_BranchData.BWMobile FROM   View_BranchData CROSS JOIN   ViewCompanyData WHERE  View_BranchData.BWCode = @BranID"
            Cmd.Parameters.AddWithValue("@BranID", BranID)
            Dim dr As SqlDataReader
            dr = Cmd.ExecuteReader()
            If (dr.Read()) = True Then
                CompNameArb = (dr.Item("CINameArb").ToString()).Trim
                CompNameEng = (dr.Item("CINameEng").ToString()).Trim
                CompAddressArb = (dr.Item("CIAddressArb").ToString()).Trim
                CompAddressEng = (dr.Item("CIAddressEng").ToString()).Trim
                ' Phone, e-mail and fax come from the company, while the person number and mobile
                ' come from the branch. Unlike the name and address fields, none of these five is
                ' trimmed.
                CompPhone = dr.Item("Phone").ToString()
                CompEmail = dr.Item("Emails").ToString()
                CompFaxNo = dr.Item("Fax").ToString()
                CompPersonNo = dr.Item("BWPerson").ToString()
                CompMobile = dr.Item("BWMobile").ToString()
                ComBranchNameArb = (dr.Item("BWBrWaName").ToString()).Trim
                ComBranchNameEng = (dr.Item("BWBrWaNameEng").ToString()).Trim
                ComBranchAddress = (dr.Item("BWAddress").ToString()).Trim
                ' The branch VAT number picks the source of the identity fields. DBNull gives ""
                ' through ToString, so a NULL or empty branch VAT uses the company's VAT,
                ' registration, address and city. Any other text, even spaces, uses the branch's
                ' own values. Example: a branch VAT of "" and a company VAT of 300 give CompVatNo
                ' 300 and take CompCityName from CCityNameArb.
                If dr.Item("BWVatNo").ToString() = "" Then
                    CompanyName = (dr.Item("CINameArb").ToString()).Trim
                    CompVatNo = dr.Item("CIVATNo").ToString()
                    CompCRNNo = dr.Item("TypeDefiNo").ToString()
                    CompStreet = (dr.Item("CIAddressArb").ToString()).Trim
                    CompBuildingNo = dr.Item("CIBulidNo").ToString()
                    CompPlotIdNo = dr.Item("CIExtraNo").ToString()
                    CompPostalZone = dr.Item("PBox").ToString()
                    CompCitySubName = dr.Item("CIDistrict").ToString()

                    CompCityName = dr.Item("CCityNameArb").ToString()
                Else
                    ' A branch that shares the company's VAT number still reports the company's
                    ' Arabic name, but its own address, registration and city. A branch with a
                    ' different VAT number reports its branch name. The comparison uses untrimmed
                    ' text.
                    If dr.Item("BWVatNo").ToString() = dr.Item("CIVATNo").ToString() Then
                        CompanyName = (dr.Item("CINameArb").ToString()).Trim
                    Else
                        CompanyName = (dr.Item("BWBrWaName").ToString()).Trim
                    End If

                    CompVatNo = dr.Item("BWVatNo").ToString()
                    CompCRNNo = dr.Item("BWIdnitityNo").ToString()
                    CompStreet = (dr.Item("BWAddress").ToString()).Trim
                    CompBuildingNo = dr.Item("BWBulidNo").ToString()
                    CompPlotIdNo = dr.Item("BWExtraNo").ToString()
                    CompPostalZone = dr.Item("BWZip").ToString()
                    CompCitySubName = dr.Item("BWIDistrict").ToString()

                    CompCityName = dr.Item("BCityNameArb").ToString()
                End If

            End If
            Cmd.Dispose()
            dr.Close()
            Conn.Close()
        Catch ex As Exception
        End Try
    End Sub

End Class
