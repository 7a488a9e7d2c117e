Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports EInvoiceKSADemo.Helpers.Zatca.Models
Imports Org.BouncyCastle.Asn1
Imports Org.BouncyCastle.Asn1.Pkcs
Imports Org.BouncyCastle.Asn1.Sec
Imports Org.BouncyCastle.Asn1.X509
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Generators
Imports Org.BouncyCastle.Crypto.Operators
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Pkcs
Imports Org.BouncyCastle.Security

Namespace Global.EInvoiceKSADemo.Helpers.Zatca.Helpers
    ''' <summary>
    ''' Makes the certificate signing request a branch sends to the e-invoicing authority to be
    ''' onboarded: a secp256k1 key pair and a PKCS#10 request signed with it, with the template name
    ''' and the subject alternative name (serial, VAT number, invoice types, address, category).
    ''' </summary>
    Public Class ZatcaCsrGenerator
        ''' <summary>Returns Nothing when a field the request needs is empty.</summary>
        Public Function GenerateCsr(Input As InputZatcaCsr) As ZatcaCsrResult
            ' Only these four fields are checked; BranchName, InvoiceType, LocationAddress and
            ' BusinessCategory go into the request as given.
            If Input Is Nothing OrElse String.IsNullOrWhiteSpace(Input.CommonName) OrElse String.IsNullOrWhiteSpace(Input.VATNumber) _
                OrElse String.IsNullOrWhiteSpace(Input.OrganizationName) OrElse String.IsNullOrWhiteSpace(Input.SerialNumber) Then
                Return Nothing
            End If
            ' A new key pair is made on every call, so each result's Csr and PrivateKey belong
            ' together and must be kept as a pair.
            Dim Gen As New ECKeyPairGenerator("EC")
            Gen.Init(New ECKeyGenerationParameters(SecObjectIdentifiers.SecP256k1, New SecureRandom()))
            Dim Pair As AsymmetricCipherKeyPair = Gen.GenerateKeyPair()

            ' The subject fields are C, OU, O, CN, paired by position with the values on the next
            ' line; CountryName falls back to "SA" only when it is Nothing, not when it is empty.
            Dim SubjectOids As New List(Of DerObjectIdentifier) From {X509Name.C, X509Name.OU, X509Name.O, X509Name.CN}
            Dim SubjectValues As New List(Of String) From {If(Input.CountryName, "SA"), Input.BranchName, Input.OrganizationName, Input.CommonName}
            Dim Subject As New X509Name(SubjectOids, SubjectValues)

            ' These five identifiers are paired by position with the five values on the next line,
            ' the fourth carrying LocationAddress; reordering one list without the other puts
            ' values under the wrong fields.
            Dim AltOids As New List(Of DerObjectIdentifier) From {X509Name.SerialNumber, X509Name.UID, X509Name.T, New DerObjectIdentifier("2.5.4.26"), X509Name.BusinessCategory}
            Dim AltValues As New List(Of String) From {Input.SerialNumber, Input.VATNumber, Input.InvoiceType, Input.LocationAddress, Input.BusinessCategory}
            ' The alternative name is one directory name holding all five of those fields.
            Dim AltName As New GeneralNames(New GeneralName(New X509Name(AltOids, AltValues)))

            ' The template name tells the authority which environment the request is for.
            Dim Template As String = If(Input.IsProduction, "ZATCA-Code-Signing", "PREZATCA-Code-Signing")
            Dim Ext As New X509ExtensionsGenerator()
            ' The template name goes in as a PrintableString under this identifier, marked
            ' non-critical, like the alternative name after it.
            Ext.AddExtension(New DerObjectIdentifier("1.3.6.1.4.1.311.20.2"), False, New DerPrintableString(Template))
            Ext.AddExtension(X509Extensions.SubjectAlternativeName, False, AltName)
            ' Both extensions reach the request inside one PKCS#9 extension-request attribute,
            ' which is how a PKCS#10 request carries extensions.
            Dim Attr As New AttributePkcs(PkcsObjectIdentifiers.Pkcs9AtExtensionRequest, New DerSet(Ext.Generate()))

            ' The request is signed with the new private key, so it proves possession of the
            ' public key it carries.
            Dim Signer As New Asn1SignatureFactory("SHA256withECDSA", Pair.Private)
            Dim Request As New Pkcs10CertificationRequest(Signer, Subject, Pair.Public, New DerSet(Attr))

            ' PEM text: the DER request in Base64, cut into 64-character lines each ending in LF,
            ' between the BEGIN and END lines; the whole PEM is then Base64-encoded once more for
            ' Csr.
            Dim Pem As String = "-----BEGIN CERTIFICATE REQUEST-----" & vbLf & Wrap(Convert.ToBase64String(Request.GetEncoded())) & "-----END CERTIFICATE REQUEST-----" & vbLf
            Dim KeyInfo As PrivateKeyInfo = PrivateKeyInfoFactory.CreatePrivateKeyInfo(Pair.Private)
            Dim Result As New ZatcaCsrResult
            Result.Csr = Convert.ToBase64String(Encoding.UTF8.GetBytes(Pem))
            ' PrivateKey is the DER of the bare EC private key structure parsed out of the PKCS#8
            ' wrapper, then Base64, not the PKCS#8 form itself.
            Result.PrivateKey = Convert.ToBase64String(KeyInfo.ParsePrivateKey().GetDerEncoded())
            Return Result
        End Function

        Private Shared Function Wrap(Text As String) As String
            Dim Sb As New StringBuilder
            ' A 150-character text gives lines of 64, 64 and 22 characters, each followed by LF;
            ' an empty text gives "".
            For i As Integer = 0 To Text.Length - 1 Step 64
                Sb.Append(Text.Substring(i, Math.Min(64, Text.Length - i))).Append(vbLf)
            Next
            Return Sb.ToString()
        End Function
    End Class
End Namespace
