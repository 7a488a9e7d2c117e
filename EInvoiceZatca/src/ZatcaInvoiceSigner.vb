Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Text
Imports System.Xml

Namespace Global.EInvoiceKSADemo.Helpers.Zatca.Helpers
    ''' <summary>
    ''' The signing rules of an e-invoice (UBL 2.1 as the authority takes it): the invoice's hash is the SHA-256
    ''' of its canonical form (C14N) without its extensions, its cac:Signature and its QR reference; the signed
    ''' invoice carries that hash, the signature of it and the signer's certificate in an enveloped signature
    ''' block (ext:UBLExtensions, first in the invoice) named by a cac:Signature after its document references.
    ''' </summary>
    Public NotInheritable Class ZatcaInvoiceSigner
        Private Const Ext As String = "urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2"
        Private Const Sig As String = "urn:oasis:names:specification:ubl:schema:xsd:CommonSignatureComponents-2"
        Private Const Sac As String = "urn:oasis:names:specification:ubl:schema:xsd:SignatureAggregateComponents-2"
        Private Const Sbc As String = "urn:oasis:names:specification:ubl:schema:xsd:SignatureBasicComponents-2"
        Private Const Cbc As String = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"
        Private Const Cac As String = "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"
        Private Const Ds As String = "http://www.w3.org/2000/09/xmldsig#"

        Private Sub New()
        End Sub

        ''' <summary>SHA-256 of the invoice's canonical form without ext:UBLExtensions, cac:Signature and the QR
        ''' document reference (the invoice is read back from its text, as the receiver reads it).</summary>
        Public Shared Function InvoiceHash(ByVal Invoice As XmlDocument) As Byte()
            Dim Doc As New XmlDocument With {.PreserveWhitespace = True}
            Doc.LoadXml(Invoice.OuterXml)
            Dim Ns As New XmlNamespaceManager(Doc.NameTable)
            Ns.AddNamespace("ext", Ext) : Ns.AddNamespace("cac", Cac) : Ns.AddNamespace("cbc", Cbc)
            For Each XPath As String In {"//ext:UBLExtensions", "//cac:Signature", "//cac:AdditionalDocumentReference[cbc:ID='QR']"}
                For Each N As XmlNode In Doc.SelectNodes(XPath, Ns).Cast(Of XmlNode)().ToList()
                    N.ParentNode.RemoveChild(N)
                Next
            Next
            Dim C14n As New XmlDsigC14NTransform(False)
            C14n.LoadInput(Doc)
            Using S As Stream = CType(C14n.GetOutput(GetType(Stream)), Stream), Sha As SHA256 = SHA256.Create()
                Return Sha.ComputeHash(S)
            End Using
        End Function

        ''' <summary>Puts the signature block into the invoice: the hash (Base64), its signature (Base64) and the
        ''' certificate the CSID token holds (the token is the Base64 of the certificate's text). Nothing is added
        ''' without a signature.</summary>
        Public Shared Sub AddSignature(ByVal Invoice As XmlDocument, ByVal Hash64 As String, ByVal Signature64 As String, ByVal SecurityToken As String)
            If String.IsNullOrEmpty(Signature64) Then Exit Sub
            Dim Root As XmlElement = Invoice.DocumentElement
            Dim Certificate As String = SecurityToken
            Try
                Certificate = Encoding.UTF8.GetString(Convert.FromBase64String(SecurityToken))
            Catch ex As FormatException
            End Try

            Dim Extensions As XmlElement = Invoice.CreateElement("ext", "UBLExtensions", Ext)
            Dim Extension As XmlElement = Add(Invoice, Extensions, "ext", "UBLExtension", Ext)
            Add(Invoice, Extension, "ext", "ExtensionURI", Ext, "urn:oasis:names:specification:ubl:dsig:enveloped:xades")
            Dim Signatures As XmlElement = Add(Invoice, Add(Invoice, Extension, "ext", "ExtensionContent", Ext), "sig", "UBLDocumentSignatures", Sig)
            Dim Information As XmlElement = Add(Invoice, Signatures, "sac", "SignatureInformation", Sac)
            Add(Invoice, Information, "cbc", "ID", Cbc, "urn:oasis:names:specification:ubl:signature:1")
            Add(Invoice, Information, "sbc", "ReferencedSignatureID", Sbc, "urn:oasis:names:specification:ubl:signature:Invoice")
            Dim Signature As XmlElement = Add(Invoice, Information, "ds", "Signature", Ds)
            Signature.SetAttribute("Id", "signature")
            Dim Info As XmlElement = Add(Invoice, Signature, "ds", "SignedInfo", Ds)
            Add(Invoice, Info, "ds", "CanonicalizationMethod", Ds).SetAttribute("Algorithm", "http://www.w3.org/2006/12/xml-c14n11")
            Add(Invoice, Info, "ds", "SignatureMethod", Ds).SetAttribute("Algorithm", "http://www.w3.org/2001/04/xmldsig-more#ecdsa-sha256")
            Dim Reference As XmlElement = Add(Invoice, Info, "ds", "Reference", Ds)
            Reference.SetAttribute("Id", "invoiceSignedData")
            Reference.SetAttribute("URI", "")
            Add(Invoice, Reference, "ds", "DigestMethod", Ds).SetAttribute("Algorithm", "http://www.w3.org/2001/04/xmlenc#sha256")
            Add(Invoice, Reference, "ds", "DigestValue", Ds, Hash64)
            Add(Invoice, Signature, "ds", "SignatureValue", Ds, Signature64)
            Add(Invoice, Add(Invoice, Add(Invoice, Signature, "ds", "KeyInfo", Ds), "ds", "X509Data", Ds), "ds", "X509Certificate", Ds, Certificate)
            Root.PrependChild(Extensions)

            ' cac:Signature follows the invoice's document references.
            Dim Named As XmlElement = Invoice.CreateElement("cac", "Signature", Cac)
            Add(Invoice, Named, "cbc", "ID", Cbc, "urn:oasis:names:specification:ubl:signature:Invoice")
            Add(Invoice, Named, "cbc", "SignatureMethod", Cbc, "urn:oasis:names:specification:ubl:dsig:enveloped:xades")
            Dim Ns As New XmlNamespaceManager(Invoice.NameTable)
            Ns.AddNamespace("cac", Cac)
            Dim References As XmlNodeList = Root.SelectNodes("cac:AdditionalDocumentReference", Ns)
            If References.Count > 0 Then
                Root.InsertAfter(Named, References(References.Count - 1))
            Else
                Root.InsertAfter(Named, Extensions)
            End If
        End Sub

        Private Shared Function Add(ByVal Doc As XmlDocument, ByVal Parent As XmlElement, ByVal Prefix As String, ByVal Name As String, ByVal Ns As String, Optional ByVal Text As String = Nothing) As XmlElement
            Dim E As XmlElement = Doc.CreateElement(Prefix, Name, Ns)
            If Text IsNot Nothing Then E.InnerText = Text
            Parent.AppendChild(E)
            Return E
        End Function
    End Class
End Namespace
