' Stand-in for the KBS web service (KBSUP.asmx, SOAP 1.1 document/literal wrapped). Accounts come
' from Hesaplar.xml, the Versiyon answer from Ayarlar.xml; accepted lists are stored in Gelen\.
Public Module Sunucu
    ReadOnly SoapNs As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    ReadOnly KbsNs As XNamespace = "http://tempuri.org/KBS_Tesis/KBSUP"
    ReadOnly WseNs As XNamespace = "urn:Microsoft.Web.Services2:Security"

    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 8080)
        Baslat(port)
        Console.WriteLine("http://localhost:" & port & "/KBS_Tesis/WEBSERVIS/KBSUP.asmx")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ' Starts listening and serves on a background thread; Stop the listener to end it.
    Public Function Baslat(port As Integer) As HttpListener
        Dim l As New HttpListener
        l.Prefixes.Add("http://localhost:" & port & "/")
        l.Start()
        Dim t As New Threading.Thread(
            Sub()
                Do While l.IsListening
                    Try
                        Isle(l.GetContext())
                    Catch
                    End Try
                Loop
            End Sub)
        t.IsBackground = True
        t.Start()
        Return l
    End Function

    Function Yol(ad As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ad)
    End Function

    Sub Isle(c As HttpListenerContext)
        Dim cevap As XElement = Nothing
        c.Response.StatusCode = 404
        If c.Request.Url.AbsolutePath.Equals("/KBS_Tesis/WEBSERVIS/KBSUP.asmx", StringComparison.OrdinalIgnoreCase) Then
            Try
                Dim zarf = XElement.Load(c.Request.InputStream)
                Dim islem = zarf.Element(SoapNs + "Body").Elements().First()
                Dim ad = islem.Name.LocalName, sonuc As String
                Select Case ad
                    Case "Test" : sonuc = "KBSUP"
                    Case "Versiyon"
                        Dim a = XElement.Load(Yol("Ayarlar.xml"))
                        Const n = "ProgramAdi,YayinTarihi,IndirmeAdresi,Versiyon"
                        sonuc = Tablo("Surum", n, n.Split(","c).Select(Function(x) CObj(a.Element(x).Value)).ToArray())
                    Case "GunlukListeGonder2"
                        Dim h = Hesap(islem.Element(KbsNs + "username")?.Value)
                        If h Is Nothing OrElse h.@Sifre <> islem.Element(KbsNs + "password")?.Value Then
                            sonuc = HataliGiris()
                        Else
                            sonuc = Kabul(h, islem.Element(KbsNs + "liste")?.Value, False)
                        End If
                    Case "GunlukListeGonder" : sonuc = EkliGonder(zarf.Element(SoapNs + "Header")?.Element(WseNs + "Security"))
                    Case Else : Throw New InvalidOperationException("Bilinmeyen işlem: " & ad)
                End Select
                c.Response.StatusCode = 200
                cevap = New XElement(KbsNs + (ad & "Response"), New XElement(KbsNs + (ad & "Result"), sonuc))
            Catch ex As Exception
                c.Response.StatusCode = 500
                cevap = <soap:Fault xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/"><faultcode>soap:Client</faultcode><faultstring><%= ex.Message %></faultstring></soap:Fault>
            End Try
            Dim b = Encoding.UTF8.GetBytes(<soap:Envelope xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/"><soap:Body><%= cevap %></soap:Body></soap:Envelope>.ToString())
            c.Response.ContentType = "text/xml; charset=utf-8"
            c.Response.OutputStream.Write(b, 0, b.Length)
        End If
        c.Response.Close()
    End Sub

    Function Hesap(kod As String) As XElement
        Return XElement.Load(Yol("Hesaplar.xml")).Elements("Hesap").FirstOrDefault(Function(h) h.@Kod = kod)
    End Function

    ' One table, one row; the program reads the columns by position.
    Function Tablo(ad As String, sutunlar As String, ParamArray degerler() As Object) As String
        Dim t As New DataTable(ad)
        For Each s In sutunlar.Split(","c)
            t.Columns.Add(s)
        Next
        t.Rows.Add(degerler)
        Dim ds As New DataSet("KBSUP")
        ds.Tables.Add(t)
        Return ds.GetXml()
    End Function

    Function Sonuc(kod As Integer, mesaj As String, aciklama As String, detay As String) As String
        Return Tablo("Sonuc", "Mesaj,Kod,Aciklama,Detay", mesaj, kod, aciklama, detay)
    End Function

    Function HataliGiris() As String
        Return Sonuc(-4, "Giriş reddedildi", "Tesis kodu veya şifre hatalı", "Bilgilerinizi kontrol ediniz")
    End Function

    ' Checks the account state, reads the list and stores it.
    Function Kabul(h As XElement, liste As String, ekli As Boolean) As String
        Select Case h.@Durum
            Case "SifreSuresiDoldu" : Return Sonuc(-1, "Liste alınmadı", "Şifrenizin süresi dolmuştur", "Yeni şifre tanımlayınız")
            Case "Pasif" : Return Sonuc(-2, "Liste alınmadı", "Kullanıcınız aktif değildir", "Kullanıcınızı aktif hale getiriniz")
            Case "EkliGonderim"
                If Not ekli Then Return Sonuc(-3, "Liste alınmadı", "Tesisiniz imzalı ek ile göndermelidir", "Gönderim yöntemi değiştirildi")
        End Select
        Dim k As XElement
        Try
            k = XDocument.Parse(liste).Root
        Catch ex As Exception
            Return Sonuc(-5, "Liste alınmadı", "Liste okunamadı", ex.Message)
        End Try
        If k.Name <> "Konaklama" Then Return Sonuc(-5, "Liste alınmadı", "Liste okunamadı", "Kök öğe Konaklama değil")
        If k.@TesisKodu <> h.@Kod Then Return Sonuc(-6, "Liste alınmadı", "Listedeki tesis kodu kullanıcıyla uyuşmuyor", "TesisKodu: " & k.@TesisKodu)
        Directory.CreateDirectory(Yol("Gelen"))
        Dim dosya = h.@Kod & "_" & Date.Now.ToString("yyyyMMddHHmmssfff") & ".xml"
        File.WriteAllText(Path.Combine(Yol("Gelen"), dosya), liste, Encoding.GetEncoding("iso-8859-9"))
        Return Sonuc(0, k.Elements("Kisi").Count() & " kişi bilgisi alındı", "Liste kaydedildi", dosya)
    End Function

    ' Signed-attachment mode: user name, timestamp and HMAC-SHA1 signature (keyed by the password,
    ' over Created & Expires then the attachments' bytes) from the Security header.
    Function EkliGonder(g As XElement) As String
        Dim h = Hesap(g?.Element(WseNs + "Username")?.Value)
        If h Is Nothing Then Return HataliGiris()
        Dim c = g.Element(WseNs + "Created").Value, e = g.Element(WseNs + "Expires").Value
        Dim ekler = g.Elements(WseNs + "Attachment").Select(Function(a) Convert.FromBase64String(a.Value)).ToList()
        Dim veri As New MemoryStream
        Dim b = Encoding.UTF8.GetBytes(c & e)
        veri.Write(b, 0, b.Length)
        For Each ek In ekler
            veri.Write(ek, 0, ek.Length)
        Next
        Using hm As New HMACSHA1(Encoding.UTF8.GetBytes(h.@Sifre))
            If Convert.ToBase64String(hm.ComputeHash(veri.ToArray())) <> g.Element(WseNs + "Signature")?.Value Then Return HataliGiris()
        End Using
        If XmlConvert.ToDateTime(e, XmlDateTimeSerializationMode.Utc) < Date.UtcNow Then
            Return Sonuc(-7, "Liste alınmadı", "Mesajın geçerlilik süresi dolmuş", "Expires: " & e)
        End If
        If ekler.Count = 0 Then Return Sonuc(-5, "Liste alınmadı", "Liste okunamadı", "Ek yok")
        Return Kabul(h, Encoding.GetEncoding("iso-8859-9").GetString(ekler(0)), True)
    End Function
End Module
