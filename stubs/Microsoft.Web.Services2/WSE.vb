' Stand-in for WSE 2.0 (Microsoft.Web.Services2). A call carries, in a <soap:Header><Security>
' element, the token's user name (never the password), Created/Expires (UTC), each attachment's
' bytes as base64 and, for each MessageSignature, an HMAC-SHA1 keyed by the password over
' Created & Expires (UTF-8) followed by the attachments' bytes.
Namespace Microsoft.Web.Services2
    Public Class WebServicesClientProtocol
        Inherits SoapHttpClientProtocol

        Public ReadOnly Property RequestSoapContext As New SoapContext

        ' Both Mono and .NET Framework serialize the envelope through this writer.
        Protected Overrides Function GetWriterForMessage(message As SoapClientMessage, bufferSize As Integer) As XmlWriter
            Return New ZarfYazici(message.Stream, RequestSoapContext)
        End Function
    End Class

    Public Class SoapContext
        Public ReadOnly Security As New SecurityHeader
        Public ReadOnly Attachments As New List(Of Attachments.Attachment)

        Public Class SecurityHeader
            Public ReadOnly Tokens As New List(Of Security.Tokens.UsernameToken)
            Public ReadOnly Elements As New ArrayList
            Public ReadOnly Timestamp As New TimestampHeader
        End Class

        Public Class TimestampHeader
            Public TtlInSeconds As Long = 300
        End Class
    End Class

    ' Writes the security header just before soap:Body.
    Friend Class ZarfYazici
        Inherits XmlTextWriter
        Const GuvenlikNs = "urn:Microsoft.Web.Services2:Security"
        Private ReadOnly ctx As SoapContext

        Sub New(s As Stream, c As SoapContext)
            MyBase.New(s, New UTF8Encoding(False))
            ctx = c
        End Sub

        Public Overrides Sub WriteStartElement(prefix As String, localName As String, ns As String)
            If localName = "Body" AndAlso ns = "http://schemas.xmlsoap.org/soap/envelope/" AndAlso
               ctx.Security.Tokens.Count + ctx.Attachments.Count > 0 Then
                MyBase.WriteStartElement(prefix, "Header", ns)
                MyBase.WriteStartElement("Security", GuvenlikNs)
                For Each t In ctx.Security.Tokens
                    WriteElementString("Username", GuvenlikNs, t.Username)
                Next
                Dim simdi = Date.UtcNow
                Dim c = XmlConvert.ToString(simdi, XmlDateTimeSerializationMode.Utc)
                Dim e = XmlConvert.ToString(simdi.AddSeconds(ctx.Security.Timestamp.TtlInSeconds), XmlDateTimeSerializationMode.Utc)
                WriteElementString("Created", GuvenlikNs, c)
                WriteElementString("Expires", GuvenlikNs, e)
                Dim veri As New MemoryStream
                Dim b = Encoding.UTF8.GetBytes(c & e)
                veri.Write(b, 0, b.Length)
                For Each a In ctx.Attachments
                    Dim m As New MemoryStream
                    a.Stream.CopyTo(m)
                    m.WriteTo(veri)
                    MyBase.WriteStartElement("Attachment", GuvenlikNs)
                    WriteAttributeString("Id", a.Id)
                    WriteString(Convert.ToBase64String(m.ToArray()))
                    WriteEndElement()
                Next
                ' WSE 2.0 signs with an XML Signature (SignedInfo, SignatureValue) in a
                ' wsse:Security header; this stub writes only a bare HMAC-SHA1 value over Created,
                ' Expires and the attachment bytes.
                For Each s In ctx.Security.Elements.OfType(Of Security.MessageSignature)()
                    Using h As New HMACSHA1(Encoding.UTF8.GetBytes(s.Token.Password))
                        WriteElementString("Signature", GuvenlikNs, Convert.ToBase64String(h.ComputeHash(veri.ToArray())))
                    End Using
                Next
                WriteEndElement()
                WriteEndElement()
            End If
            MyBase.WriteStartElement(prefix, localName, ns)
        End Sub
    End Class
End Namespace

Namespace Microsoft.Web.Services2.Security.Tokens
    ''' <summary>
    ''' WSE 2.0's PasswordOption also has SendHashed and SendPlainText; this stub has only SendNone
    ''' and never writes the password, whatever the option.
    ''' </summary>
    Public Enum PasswordOption
        SendNone
    End Enum

    Public Class UsernameToken
        Public ReadOnly Username As String, Password As String, PasswordOption As PasswordOption

        Sub New(user As String, pass As String, opt As PasswordOption)
            Username = user : Password = pass : PasswordOption = opt
        End Sub
    End Class
End Namespace

Namespace Microsoft.Web.Services2.Security
    Public Class MessageSignature
        Public ReadOnly Token As Tokens.UsernameToken

        Sub New(t As Tokens.UsernameToken)
            Token = t
        End Sub
    End Class
End Namespace

Namespace Microsoft.Web.Services2.Attachments
    Public Class Attachment
        Public ReadOnly Id As String, Stream As Stream

        Sub New(i As String, s As Stream)
            Id = i : Stream = s
        End Sub
    End Class
End Namespace
