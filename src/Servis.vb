' Sends a daily XML list to a remote SOAP service and reacts to its coded reply. Gonder picks a
' route by the "Yon" setting: either it writes the XML to a dated file and uploads it as a signed
' attachment carrying a UsernameToken, or it passes facility code, password and XML as plain
' arguments. Both replies are loaded into a DataSet whose first row carries a status code in
' column 1. KBSUP2 exposes synchronous and Begin/End forms of two operations.
Imports System.IO
Imports System.Xml
Imports Microsoft.Web.Services2.Security
Imports Microsoft.Web.Services2.Security.Tokens
Imports Microsoft.Web.Services2
Imports Microsoft.Web.Services2.Attachments

''' <summary>
''' Inheriting the WSE client protocol lets calls carry a SoapContext with tokens and attachments.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.Web.Services.WebServiceBindingAttribute(Name:="KBSUPSoap", [Namespace]:="http://tempuri.org/KBS_Tesis/KBSUP"), _
 System.ComponentModel.DesignerCategoryAttribute("code")> _
Public Class KBSUP2
    Inherits Microsoft.Web.Services2.WebServicesClientProtocol

    Sub New(ByVal theurl As String)
        MyBase.New()
        Me.Url = theurl
    End Sub


    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KBS_Tesis/KBSUP/Test", RequestNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", ResponseNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function Test() As String
        ' Nothing is sent as an argument, so an empty array is passed, and the wrapped response's
        ' single value comes back at index 0.
        Dim results() As Object = Me.Invoke("Test", New Object(-1) {})
        Return CType(results(0), String)
    End Function

    ''' <summary>
    ''' Pass the returned IAsyncResult to EndTest to get the string.
    ''' </summary>
    Public Function BeginTest(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("Test", New Object(-1) {}, callback, asyncState)
    End Function

    Public Function EndTest(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), String)
    End Function

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/KBS_Tesis/KBSUP/GunlukListeGonder", RequestNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", ResponseNamespace:="http://tempuri.org/KBS_Tesis/KBSUP", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function GunlukListeGonder() As String
        Dim results() As Object = Me.Invoke("GunlukListeGonder", New Object(-1) {})
        Return CType(results(0), String)
    End Function

    Public Function BeginGunlukListeGonder(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("GunlukListeGonder", New Object(-1) {}, callback, asyncState)
    End Function

    Public Function EndGunlukListeGonder(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), String)
    End Function

End Class

Public Class Servis
    Function Gonder(ByVal doc As XmlDocument, ByVal sifre As String) As Boolean
        Dim fs As FileStream, fsr As FileStream
        Dim dst As DataSet
        Dim datBytes() As Byte
        ' Month and day are not zero-padded, so month 3 and day 7 give "_3_7_" in the file name.
        Dim path As String = glbPrgAdres & "\" & Date.Now.Year.ToString & "_" & _
                             Date.Now.Month.ToString & "_" & _
                             Date.Now.Day.ToString & "_" & "Jandarma.txt"
        Dim servisDonus As String = ""
        Dim servis As KBS_Lokal.KBSUP.KBSUPWse
        Try
            If GetConfigValue("Yon") = "1" Then
                If File.Exists(path) Then
                    File.Delete(path)
                End If
                fs = File.Create(path)
                ' The bytes written use the iso-8859-9 code page, and the attachment later streams
                ' exactly these bytes.
                datBytes = System.Text.Encoding.GetEncoding("iso-8859-9").GetBytes(doc.InnerXml)
                fs.Write(datBytes, 0, datBytes.Length)
                fs.Close()

                servis = New KBS_Lokal.KBSUP.KBSUPWse
                servis.Url = GetConfigValue("WebServis")

                ' The attachment reads from this stream when the request is sent, so it stays open
                ' until Finally.
                fsr = File.OpenRead(path)

                ' With SendNone the password is not placed in the message, but the token keeps it
                ' so that the signature added below can be computed from it.
                Dim token As New UsernameToken(glbTesisKodu, sifre, PasswordOption.SendNone)
                Dim context As SoapContext = servis.RequestSoapContext
                context.Security.Tokens.Add(token)

                ' İmzalamayı etkinleştir.
                Dim signature As MessageSignature = New MessageSignature(token)
                ' Create a signature element. 
                context.Security.Elements.Add(signature)

                ' Gönderilecek mesajlar için geçerlilik süresini kısaltıyoruz. Bu olmadan da çalışır.
                context.Security.Timestamp.TtlInSeconds = 60

                ' Attachment gönder.
                context.Attachments.Add(New Attachment("file", fsr))
                servisDonus = servis.GunlukListeGonder()

            Else
                ' The fallback route uses no token, signature or file.
                Dim servis2 As New KBS_Lokal.KBSUP.KBSUP
                servis2.Url = GetConfigValue("WebServis")
                servisDonus = servis2.GunlukListeGonder2(glbTesisKodu, sifre, doc.InnerXml)
            End If

            dst = New DataSet
            Dim reader As New XmlTextReader(New StringReader(servisDonus))
            ' Clearing the resolver stops the reader from fetching external DTDs or entities named
            ' in the reply.
            reader.XmlResolver = Nothing
            dst.ReadXml(reader)
            ' A status of 0 means success: the text in column 0 is shown and True is returned. Any
            ' other code falls through, and the function ends returning False.
            If Not IsNothing(dst.Tables(0)) AndAlso dst.Tables(0).Rows.Count > 0 AndAlso dst.Tables(0).Rows(0).Item(1) = 0 Then
                MsgBox(dst.Tables(0).Rows(0).Item(0))
                Return True
            End If

            ' Columns 1 to 3 of the first row are read as code, description and detail.
            MsgBox("J.Gn.K.lığı Sistemi Hata Bildirmiştir: " & vbNewLine & " Hata Kodu : " & dst.Tables(0).Rows(0).Item(1) & vbNewLine & "Hata Açıklaması: " & dst.Tables(0).Rows(0).Item(2) & vbNewLine & "Hata Detayı: " & dst.Tables(0).Rows(0).Item(3))

            If dst.Tables(0).Rows(0).Item(1) = -1 Then
                If MsgBox("Yeni Şifrenizi Tanımlamak İçin Web Uygulamasına Yönlendirileceksiniz!", vbOKCancel) = vbOK Then
                    AdresAc(GetConfigValue("WebAdres"))
                End If
            ElseIf dst.Tables(0).Rows(0).Item(1) = -2 Then
                If MsgBox("Kullanıcınızı Aktif Hale Getirmek ve Yeni Şifre Tanımlanması İçin Web Uygulamasına Yönlendirileceksiniz!", vbOKCancel) = vbOK Then
                    AdresAc(GetConfigValue("WebAdres"))
                End If

            ElseIf dst.Tables(0).Rows(0).Item(1) = -3 Then
                ' A status of -3 switches "Yon" to "1", so the next call takes the attachment
                ' route. This call still returns False.
                SetConfigValue("Yon", "1")
            End If


        Catch ex As Exception
            ' Any exception is reported here and the function returns False.
            MsgBox("Web Servis Kullanımı Sırasında Hata Oluşmuştur " & vbNewLine & "Üretilen Hata" & vbNewLine & ex.Message)
        Finally
            If Not IsNothing(fs) Then
                fs.Close()
            End If

            If Not IsNothing(fsr) Then
                fsr.Close()
            End If

            ' The delete runs after both streams are closed, so no open handle blocks it. It
            ' removes the file whatever the route or outcome.
            If File.Exists(path) Then
                File.Delete(path)
            End If
        End Try

    End Function
End Class
