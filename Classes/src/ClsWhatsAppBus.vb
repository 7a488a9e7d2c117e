' Sends a document file to a phone number over WhatsApp by one of several delivery routes, chosen
' from settings stored in the WhatsAppBusiness table. SendWhatsApp is the entry point. It first
' calls GetWhatsAppBusiness to load the token, ids, template name, company type and templates type
' into the class fields, then branches on the company type. Type 0 puts the file on the clipboard
' for pasting into WhatsApp Web. Type 1 uploads the file to the Graph media endpoint and then
' sends a template message through SendWhatsAppTemplateMessage. Type 2 posts the file form-encoded
' to the UltraMsgUrl service, and type 4 hands it to SendLanmeBexMsg. The nested classes are the
' JSON shapes that Newtonsoft serializes for the Graph template call.
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Net
Imports System.IO
Imports System.Web
Imports System.Windows.Forms

''' <summary>
''' The settings live in instance fields that GetWhatsAppBusiness overwrites on every send, so a
''' change to the table row takes effect on the next call to SendWhatsApp.
''' </summary>
Public Class ClsWhatsAppBus
    ' متغيرات تخزن بيانات WhatsApp Business
    Private BusinessTockenWhatsApp As String = ""
    ''' <summary>
    ''' Goes into the Graph URL paths for both upload and message, and becomes the instance id for
    ''' type 2 when BusinessId is blank.
    ''' </summary>
    Private BusinessPhoneNumberId As String = ""
    ''' <summary>
    ''' Type 2 uses this as the instance id in the URL. Type 4 must be able to parse it as a
    ''' positive number, which it then uses as the device id.
    ''' </summary>
    Private BusinessId As String = ""
    ''' <summary>
    ''' Serves as the template name for type 1, is passed to OpenChat for type 0, and becomes the
    ''' caption or text for types 2 and 4.
    ''' </summary>
    Private BusinessTemplateName As String = ""
    ''' <summary>
    ''' Selects the route in SendWhatsApp: 0, 1, 2 or 4. Any other value falls through every branch,
    ''' so nothing is sent and no message is shown.
    ''' </summary>
    Private TypeCompany As Integer = 0
    ''' <summary>
    ''' Only SendLanmeBexMsg reads this. A value of 0 sends the file as a document, and any other
    ''' value sends a text message instead.
    ''' </summary>
    Private TemplatesType As Integer = 0

    ' إعدادات API تيك ميسج الخاصة بـ LanmeBex (معرف الجهاز Download Key)
    Private ReadOnly LanmeBexMsgBaseUrl As String = ClsClasses.ServiceUrl("WhatsAppGatewayUrl", "https://whatsapp.vendor-gateway.example/whatsapp")

    ''' <summary>
    ''' تجلب بيانات WhatsApp Business من قاعدة البيانات وتخزنها في المتغيرات.
    ''' </summary>
    Public Function GetWhatsAppBusiness()
        ' Only the first row is read. If the table is empty, or any exception occurs, the fields
        ' keep whatever values they already held, because the Catch is empty. The function has no
        ' declared return type and returns Nothing.
        Try
            ' إعداد اتصال SQL
            Using readerSqlCon As New SqlConnection
            readerSqlCon.ConnectionString = SqlConstring
            Using CmdToDB As New SqlCommand
            CmdToDB.Connection = readerSqlCon
            If readerSqlCon.State = ConnectionState.Closed Then
                readerSqlCon.Open()
            End If
            CmdToDB.CommandText = "Select * from WhatsAppBusiness"
            Using MyReader As SqlDataReader = CmdToDB.ExecuteReader()
            If MyReader.Read Then
                ' تعيين بيانات WhatsApp Business
                BusinessTockenWhatsApp = MyReader("WhatsBusinessAccessToken").ToString()
                BusinessPhoneNumberId = MyReader("WhatsAppBusinessPhoneNumberId").ToString()
                BusinessId = MyReader("WhatsAppBusinessId").ToString()
                BusinessTemplateName = MyReader("WhatsBusinessTemplateName").ToString()
                ' Val turns empty or non-numeric text into 0. A NULL or blank CompanyType
                ' therefore selects the clipboard route, while "1" gives 1.
                TypeCompany = Val(MyReader("CompanyType").ToString())
                TemplatesType = Val(MyReader("TemplatesType").ToString())
            End If
            CmdToDB.Dispose()
            MyReader.Close()
            readerSqlCon.Close()
            End Using
            End Using
            End Using
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' يرسل رسالة قالب المستند عبر واتساب للعمل باستخدام HTTP.
    ''' </summary>
    ''' <param name="RecipientPhoneNumber">رقم هاتف المستلم</param>
    ''' <param name="PathFile">مسار المستند</param>
    ''' <param name="TxtNote">نص الملاحظة</param>
    ''' <returns>نجاح الإرسال</returns>
    Public Function SendWhatsAppTemplateMessage(ByVal RecipientPhoneNumber As String, ByVal PathFile As String, ByVal TxtNote As String)
        ' Stays False unless the server answers with a 2xx status. The reply body is never read on
        ' this path.
        Dim Status As Boolean = False

        ' إنشاء عميل HTTP
        Using client = New HttpClient()
            ' تحديد الرموز المصادق عليها في رأس الطلب
            client.DefaultRequestHeaders.Authorization = New AuthenticationHeaderValue("Bearer", BusinessTockenWhatsApp)

            ' إنشاء الطلب
            Dim templateRequest As New DocumentTemplateMessageRequest()
            ' The number is sent exactly as passed. Unlike SendLanmeBexMsg, no non-digit
            ' characters are stripped here.
            templateRequest.To = RecipientPhoneNumber

            ' إنشاء قالب المستند
            templateRequest.Template = New DocumentMessageTemplate()
            ' The named template is filled with one header document, whose Id is the media id
            ' obtained from the upload, and one body text value holding TxtNote.
            templateRequest.Template.Name = BusinessTemplateName
            templateRequest.Template.Language = New DocumentMessageLanguage()
            ' The language code is fixed, whatever the template or the recipient.
            templateRequest.Template.Language.Code = "en_US"

            ' إضافة مكون المستند
            templateRequest.Template.Components = New List(Of DocumentMessageComponent) From {
                New DocumentMessageComponent() With {
                    .Type = "header",
                    .Parameters = New List(Of DocumentMessageParameter) From {
                        New DocumentMessageParameter() With {
                            .Type = "document",
                            .Document = New Document() With {
                                .Id = PathFile,
                                .Filename = "Document"
                            }
                        }
                    }
                },
                New DocumentMessageComponent() With {
                    .Type = "body",
                    .Parameters = New List(Of DocumentMessageParameter) From {
                        New DocumentMessageParameter() With {
                            .Type = "text",
                            .Text = TxtNote
                        }
                    }
                }
            }
            ' إرسال الطلب
            Dim serializedBody As String = JsonConvert.SerializeObject(templateRequest)
            ' Newtonsoft writes the property names from the JsonProperty attributes, so the body
            ' uses keys such as messaging_product and recipient_type.
            Dim content As StringContent = New StringContent(serializedBody, System.Text.Encoding.UTF8, "application/json")
            ' Result blocks the calling UI thread until the reply arrives. Exceptions are not
            ' caught here. When called from SendWhatsApp they are shown to the user there.
            Dim messageResponse As HttpResponseMessage = client.PostAsync(ClsClasses.ServiceUrl("WhatsAppGraphUrl", "https://graph.facebook.com/v14.0/") & BusinessPhoneNumberId & "/messages", content).Result

            If messageResponse.IsSuccessStatusCode Then
                Status = True
            End If

        End Using
        ' With no declared return type, the Boolean comes back as Object. SendWhatsApp applies Not
        ' to it, which works through late binding.
        Return Status
    End Function

    ''' <summary>
    ''' يرسل مستند عبر واتساب بناءً على نوع الشركة.
    ''' </summary>
    ''' <param name="filePath">المسار إلى الملف</param>
    ''' <param name="MobileNo">رقم الهاتف المحمول للمستلم</param>
    ''' <param name="TxtNote">نص الملاحظة</param>
    Public Function SendWhatsApp(ByVal filePath As String, ByVal MobileNo As String, ByVal TxtNote As String)
        ' Every exception on every path is shown to the user, and the function returns Nothing.
        Try
            ' Reloading here makes the branch below, and the token used by
            ' SendWhatsAppTemplateMessage, follow the current table row.
            GetWhatsAppBusiness()
            If TypeCompany = 0 Then
                ' This route makes no network call. Windows Forms clipboard calls need an STA
                ' thread, so this route only works when called from the UI thread; otherwise the
                ' outer Catch shows the error.
                Dim files As New System.Collections.Specialized.StringCollection()
                files.Add(filePath)
                Clipboard.SetFileDropList(files)
                If MessageBox.Show("تم تجهيز الفاتورة / المستند للإرسال ." & vbNewLine & "1- انتقل إلى نافذة WhatsApp Web." & vbNewLine & "2- اضغط Ctrl + V." & vbNewLine & "3- اضغط Enter لإرسال الفاتورة / المستند .", "واتساب", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                    ' The chat opens only when the user clicks OK. Cancel leaves the file on the
                    ' clipboard and opens nothing.
                    ClsClasses.OpenChat(MobileNo, BusinessTemplateName)
                End If


            ElseIf TypeCompany = 1 Then
                ' رفع الوسائط إلى WhatsApp Business
                Dim mediaRequest As New UploadMediaRequest()
                mediaRequest.File = filePath
                mediaRequest.Type = "application/pdf"

                ' قراءة الملف المحدد
                Dim pdfFileInfo As New FileInfo(filePath)
                ' The whole file is loaded into memory. A missing or locked file throws to the
                ' outer Catch before anything is sent.
                Dim fileDataBinary As Byte() = System.IO.File.ReadAllBytes(filePath)

                ' إنشاء فاصل للمحتوى متعدد الأجزاء
                Dim boundary As String = String.Format("----------{0}", Guid.NewGuid())

                ' بناء مكون الملف
                Dim multipartContent As New MultipartFormDataContent(boundary)
                ' The multipart body has two parts: the file bytes under the field name "file",
                ' with the full local path as the file name, and a text part messaging_product set
                ' to "whatsapp".
                Dim byteArrayContent As New ByteArrayContent(fileDataBinary)
                byteArrayContent.Headers.ContentDisposition = New ContentDispositionHeaderValue("form-data") With {
                    .Name = "file",
                    .FileName = pdfFileInfo.FullName
                }
                ' The type is declared as PDF whatever the actual file contains.
                byteArrayContent.Headers.ContentType = MediaTypeHeaderValue.Parse("application/pdf")

                Dim mediaProduct = New With {.messaging_product = "whatsapp"}
                multipartContent.Add(byteArrayContent)
                multipartContent.Add(New StringContent(mediaProduct.messaging_product), "messaging_product")

                ' إنشاء عميل HTTP
                Using client = New HttpClient()
                    ' تحديد الرموز المصادق عليها في رأس الطلب
                    client.DefaultRequestHeaders.Authorization = New AuthenticationHeaderValue("Bearer", BusinessTockenWhatsApp)

                    ' إرسال الطلب إلى واتساب
                    Dim response As HttpResponseMessage = client.PostAsync(ClsClasses.ServiceUrl("WhatsAppGraphUrl", "https://graph.facebook.com/v14.0/") & BusinessPhoneNumberId & "/media", multipartContent).Result


                    If response.IsSuccessStatusCode Then
                        Dim responseContent As String = response.Content.ReadAsStringAsync().Result
                        ' Drops the first 7 and the last 2 characters of the reply to get the
                        ' media id. For example, {"id":"123"} is 12 characters long, so
                        ' Substring(7, 3) gives 123. A reply shorter than 9 characters throws
                        ' here, and the outer Catch reports the error.
                        Dim mediaState As String = responseContent.Substring(7, responseContent.Length - 9)
                        ' The media id cut from the upload reply becomes the document Id in the
                        ' template message. Upload and send are two separate requests, so a failed
                        ' send still leaves the media uploaded.
                        If Not SendWhatsAppTemplateMessage(MobileNo, mediaState, TxtNote) Then
                            MessageBox.Show("تعذر إرسال الرسالة.", "واتساب", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        ' When the upload fails, the server's reply body is shown as the warning
                        ' text and no template message is sent.
                        MessageBox.Show(response.Content.ReadAsStringAsync().Result, "واتساب", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End Using

            ElseIf TypeCompany = 2 Then
                Dim wrGeturl As HttpWebRequest

                ' The Base64 text is about a third larger than the file, plus URL encoding. For
                ' example, 300 KB (307200 bytes) becomes 409600 Base64 characters, and URL
                ' encoding then expands each '+', '/' and '=' into three characters.
                Dim filebase64 As String = Convert.ToBase64String(File.ReadAllBytes(filePath))
                Dim whatsAppApiInstanceId = BusinessId.Trim()
                ' Trim makes a whitespace-only BusinessId count as blank. For example, "  " falls
                ' back to the phone number id.
                If whatsAppApiInstanceId = "" Then
                    whatsAppApiInstanceId = BusinessPhoneNumberId
                End If
                wrGeturl = WebRequest.Create(ClsClasses.ServiceUrl("UltraMsgUrl", "https://api.ultramsg.com/") & whatsAppApiInstanceId & "/messages/document")
                ' The token is inserted as stored, while the phone, document, TxtNote (sent as
                ' filename) and template name (sent as caption) are URL-encoded.
                Dim mydata As String = "token=" & BusinessTockenWhatsApp & "&to=" & HttpUtility.UrlEncode(MobileNo) & "&document=" & HttpUtility.UrlEncode(filebase64) & "&filename=" & HttpUtility.UrlEncode(TxtNote) & "&caption=" & HttpUtility.UrlEncode(BusinessTemplateName)
                Dim utf8Enc As New UTF8Encoding
                Dim byteData As Byte() = utf8Enc.GetBytes(mydata)
                wrGeturl.Method = "POST"
                wrGeturl.ContentType = "application/x-www-form-urlencoded"
                ' Writing to the request stream before GetResponse is required, because
                ' HttpWebRequest sends the POST body only through this stream.
                Using postreqstream As Stream = wrGeturl.GetRequestStream()
                    postreqstream.Write(byteData, 0, byteData.Length)
                End Using
                ' For an error status, GetResponse throws a WebException, which the outer Catch
                ' shows to the user.
                Using objResponse As WebResponse = wrGeturl.GetResponse()
                    Dim objReader As New StreamReader(objResponse.GetResponseStream())
                    Dim sresult As String = objReader.ReadToEnd()
                    objReader.Close()
                End Using
            ElseIf TypeCompany = 4 Then
                ' This route catches and reports its own errors, so the outer Catch is not reached
                ' from inside it.
                SendLanmeBexMsg(filePath, MobileNo)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "واتساب", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function

    ''' <summary>
    ''' يرسل المستند عبر API تيك ميسج الخاص بـ LanmeBex.
    ''' معرف الجهاز (Download Key) مخزن في خانة WhatsAppBusinessId.
    ''' Header: X-Api-Key.
    ''' </summary>
    Private Sub SendLanmeBexMsg(ByVal filePath As String, ByVal mobileNo As String)
        Try
            Dim deviceId As Long
            ' The value is trimmed first, so " 42 " gives 42. Text such as "0", "-5" or "abc"
            ' stops the send with a warning before any request is built.
            If Not Long.TryParse(BusinessId.Trim(), deviceId) OrElse deviceId <= 0 Then
                MessageBox.Show("معرف الجهاز يجب أن يكون رقماً.", "واتساب", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            ' A blank or whitespace-only key stops here, so no request is ever sent without the
            ' X-Api-Key header value.
            If BusinessTockenWhatsApp.Trim() = "" Then
                MessageBox.Show("مفتاح API غير موجود.", "واتساب", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            Dim phoneDigits As New StringBuilder()
            Dim body As Object
            Dim url As String
            ' Only digits are kept. For example, "+966 50-123" becomes "96650123". Char.IsDigit
            ' also accepts other Unicode decimal digits, such as Arabic-Indic ones, and these are
            ' appended unchanged.
            For Each ch As Char In mobileNo
                If Char.IsDigit(ch) Then
                    phoneDigits.Append(ch)
                End If
            Next

            ' In document mode the file goes inline as Base64. In text mode the file is never read
            ' or sent, and only its name may appear.
            If TemplatesType = 0 Then
                Dim fileBytes As Byte() = File.ReadAllBytes(filePath)
                url = LanmeBexMsgBaseUrl & "/api/v1/messages/document"
                ' The anonymous type's property names become the JSON keys as written. The escaped
                ' [to] serializes as "to", and instanceId as a number.
                body = New With {.instanceId = deviceId, .[to] = phoneDigits.ToString(), .caption = BusinessTemplateName, .fileName = Path.GetFileName(filePath), .mimeType = "application/pdf", .contentBase64 = Convert.ToBase64String(fileBytes)}
            Else
                Dim msgValue As String = BusinessTemplateName
                ' An empty template name falls back to the bare file name. For example, a path
                ' ending in inv.pdf sends "inv.pdf" as the text.
                If msgValue = "" Then msgValue = Path.GetFileName(filePath)
                url = LanmeBexMsgBaseUrl & "/api/v1/messages/text"
                body = New With {.instanceId = deviceId, .[to] = phoneDigits.ToString(), .text = msgValue}
            End If

            Using client = New HttpClient()
                ' TryAddWithoutValidation adds the header without checking its format, and it does
                ' not throw when the header is rejected.
                client.DefaultRequestHeaders.TryAddWithoutValidation("X-Api-Key", BusinessTockenWhatsApp.Trim())
                Dim content As StringContent = New StringContent(JsonConvert.SerializeObject(body), Encoding.UTF8, "application/json")
                ' Result blocks the calling thread until the reply arrives. Network errors surface
                ' as exceptions that the Catch below shows.
                Dim response As HttpResponseMessage = client.PostAsync(url, content).Result
                ' Like the media upload path, this one shows the server's error body to the user.
                If Not response.IsSuccessStatusCode Then
                    MessageBox.Show(response.Content.ReadAsStringAsync().Result, "واتساب", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "واتساب", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Public Class UploadMediaRequest
        ''' <summary>
        ''' The constructor presets messaging_product. File and Type stay Nothing until the caller
        ''' sets them.
        ''' </summary>
        Public Sub New()
            Me.MessagingProduct = "whatsapp"
        End Sub
        <JsonProperty("messaging_product")>
        Public Property MessagingProduct As String

        <JsonProperty("file")>
        Public Property File As String

        <JsonProperty("type")>
        Public Property Type As String
    End Class

    Public Class DocumentTemplateMessageRequest
        ''' <summary>
        ''' These three values are fixed for every instance, so the caller only needs to set To and
        ''' Template.
        ''' </summary>
        Public Sub New()
            Me.MessagingProduct = "whatsapp"
            Me.RecipientType = "individual"
            Me.Type = "template"
        End Sub
        <JsonProperty("messaging_product")>
        Public Property MessagingProduct As String

        <JsonProperty("recipient_type")>
        Public Property RecipientType As String

        <JsonProperty("to")>
        Public Property [To] As String

        <JsonProperty("type")>
        Public Property Type As String

        <JsonProperty("template")>
        Public Property Template As DocumentMessageTemplate
    End Class

    Public Class DocumentMessageTemplate
        ''' <summary>
        ''' The JSON keys are name, language and components, filled by SendWhatsAppTemplateMessage.
        ''' </summary>
        <JsonProperty("name")>
        Public Property Name As String

        <JsonProperty("language")>
        Public Property Language As DocumentMessageLanguage

        <JsonProperty("components")>
        Public Property Components As List(Of DocumentMessageComponent)
    End Class

    Public Class DocumentMessageComponent
        ''' <summary>
        ''' SendWhatsAppTemplateMessage uses "header" for the document part and "body" for the text
        ''' part.
        ''' </summary>
        <JsonProperty("type")>
        Public Property Type As String

        <JsonProperty("parameters")>
        Public Property Parameters As List(Of DocumentMessageParameter)
    End Class

    Public Class DocumentMessageParameter
        <JsonProperty("type")>
        Public Property Type As String

        ''' <summary>
        ''' Because of NullValueHandling.Ignore, a parameter writes only the members that were set.
        ''' The header parameter carries only type and document, and the body parameter only type
        ''' and text.
        ''' </summary>
        <JsonProperty("document", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Document As Document

        <JsonProperty("text", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Text As String

        <JsonProperty("currency", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property Currency As DocumentTemplateCurrency

        <JsonProperty("date_time", NullValueHandling:=NullValueHandling.Ignore)>
        Public Property DateTime As DocumentTemplateDateTime
    End Class

    Public Class DocumentTemplateCurrency
        ''' <summary>
        ''' None of these properties ignores null, so every instance writes all three keys:
        ''' FallbackValue and Code as null, and Amount1000 as 0 when unset.
        ''' </summary>
        <JsonProperty("fallback_value")>
        Public Property FallbackValue As String

        <JsonProperty("code")>
        Public Property Code As String

        <JsonProperty("amount_1000")>
        Public Property Amount1000 As Long
    End Class

    Public Class DocumentTemplateDateTime
        ''' <summary>
        ''' Every Long member writes 0 when unset, and FallbackValue and Calendar write null, so all
        ''' eight keys always appear.
        ''' </summary>
        <JsonProperty("fallback_value")>
        Public Property FallbackValue As String

        <JsonProperty("day_of_week")>
        Public Property DayOfWeek As Long

        <JsonProperty("year")>
        Public Property Year As Long

        <JsonProperty("month")>
        Public Property Month As Long

        <JsonProperty("day_of_month")>
        Public Property DayOfMonth As Long

        <JsonProperty("hour")>
        Public Property Hour As Long

        <JsonProperty("minute")>
        Public Property Minute As Long

        <JsonProperty("calendar")>
        Public Property Calendar As String
    End Class

    Public Class Document
        ''' <summary>
        ''' With no null handling, the header document written by SendWhatsAppTemplateMessage
        ''' includes "link":null and "caption":null next to its id and filename.
        ''' </summary>
        <JsonProperty("id")>
        Public Property Id As String
        <JsonProperty("link")>
        Public Property Link As String
        <JsonProperty("caption")>
        Public Property Caption As String
        <JsonProperty("filename")>
        Public Property Filename As String
    End Class

    Public Class DocumentMessageLanguage
        ''' <summary>
        ''' Holds only the language code. SendWhatsAppTemplateMessage always sets it to en_US.
        ''' </summary>
        <JsonProperty("code")>
        Public Property Code As String
    End Class

End Class
