Imports System.Xml

''' <summary>The schema and field rules that every send rests on (XML_Kontrol).</summary>
<Collection("Program")>
Public Class KontrolTests

    ''' <summary>
    ''' Returns the zero-based sira-th child of the root, so Kisi(doc, 1) is the second guest. The
    ''' cast throws if that node is not an element.
    ''' </summary>
    Private Function Kisi(ByVal doc As XmlDocument, ByVal sira As Integer) As XmlElement
        Return CType(doc.DocumentElement.ChildNodes(sira), XmlElement)
    End Function

    <Fact>
    Public Sub DOC_Kontrol_GecerliListe_NumaralanipVeriSetineAktarilir()
        Dim vk As New vkKBS

        ' The sample's header code is 1234567, which matches the global code set by the fixture.
        Assert.True(Giris.PXML_KONTROL.DOC_Kontrol(ProgramOrtami.OrnekBelge(), vk))

        Assert.False(Giris.PXML_KONTROL.hataVarmi)
        ' A valid list leaves no error report at txtPath.
        Assert.False(File.Exists(Giris.PXML_KONTROL.txtPath))
        ' Rows are numbered 1 and 2 in SiraNo, and SiraNo is also the key that Rows.Find looks up.
        Assert.Equal({"1", "2"}, vk.Kisi.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("SiraNo"))))
        Assert.Equal("SMITH", vk.Kisi.Rows.Find("2")("Soyadi"))
    End Sub

    <Fact>
    Public Sub DOC_Kontrol_HataliAlanlar_RaporaYazilirVeAktarilmaz()
        Dim doc As XmlDocument = ProgramOrtami.OrnekBelge()
        doc.DocumentElement.SetAttribute("TesisKodu", "7654321")
        ' Four faults are spread across the header and both rows, and the report must list each
        ' one. Row numbers in the report start at 1.
        Kisi(doc, 0).SetAttribute("GelisTarihi", "2026-12-15")
        Kisi(doc, 1).SetAttribute("Cinsiyet", "X")
        Kisi(doc, 1).SetAttribute("TCKimlikNo", "123")
        Dim vk As New vkKBS

        Assert.False(Giris.PXML_KONTROL.DOC_Kontrol(doc, vk))

        Assert.True(Giris.PXML_KONTROL.hataVarmi)
        ' Any fault leaves the data set empty; nothing is imported partially.
        Assert.Equal(0, vk.Kisi.Rows.Count)
        Dim satirlar As String() = File.ReadAllLines(Giris.PXML_KONTROL.txtPath)
        Assert.Equal("BELİRLENEN HATALAR AŞAĞIDA LİSTELENMİŞTİR:", satirlar(0))
        Assert.Contains(satirlar, Function(s) s.StartsWith("Dosyanın Başlığındaki Hatalı Alan:'Tesis Kodu'"))
        Assert.Contains(satirlar, Function(s) s.StartsWith("Satır No:1") AndAlso s.Contains("'Geliş Tarihi'"))
        Assert.Contains(satirlar, Function(s) s.StartsWith("Satır No:2") AndAlso s.Contains("'Cinsiyeti'") AndAlso s.Contains("Referans tabloda"))
        Assert.Contains(satirlar, Function(s) s.StartsWith("Satır No:2") AndAlso s.Contains("11 rakamdan"))
    End Sub

    <Fact>
    Public Sub DOC_Kontrol_SatirdaHataVeEksikAlan_RaporaYazilirVeAktarilmaz()
        Dim doc As XmlDocument = ProgramOrtami.OrnekBelge()
        ' A 20-digit volume number is reported as a general error on the 2nd record, not as a
        ' field message, and no message box is shown.
        Kisi(doc, 1).SetAttribute("NufusCilt", "99999999999999999999")
        Dim vk As New vkKBS
        Dim sonuc As Boolean = True

        Assert.Empty(ProgramOrtami.Kapatarak(Sub() sonuc = Giris.PXML_KONTROL.DOC_Kontrol(doc, vk)))
        Assert.False(sonuc)
        Assert.Equal(0, vk.Kisi.Rows.Count)
        Assert.Contains("2. KAYITTA HATA GENEL VAR : ", File.ReadAllText(Giris.PXML_KONTROL.txtPath))

        doc = ProgramOrtami.OrnekBelge()
        ' A missing attribute and a bad code on the same row both end up on a "Satır No:2" line.
        ' The missing field is named as " Oda No:" padded with spaces.
        Kisi(doc, 1).RemoveAttribute("VerilenOdaNo")
        Kisi(doc, 1).SetAttribute("Cinsiyet", "X")
        Assert.Empty(ProgramOrtami.Kapatarak(Sub() sonuc = Giris.PXML_KONTROL.DOC_Kontrol(doc, vk)))
        Assert.False(sonuc)
        Dim satirlar As String() = File.ReadAllLines(Giris.PXML_KONTROL.txtPath)
        Assert.Contains(satirlar, Function(s) s.StartsWith("Satır No:2") AndAlso s.Contains(" Oda No:    ") AndAlso s.Contains("'Cinsiyeti'"))
    End Sub

    ''' <summary>Puts deger into alan, checks that TekKisiKontrol refuses the row, restores alan and returns the message.</summary>
    Private Shared Function Reddedilen(ByVal satir As DataRow, ByVal alan As String, ByVal deger As String) As String
        ' The old value is kept as Object so that it is restored exactly, DBNull included.
        Dim eski As Object = satir(alan)
        Dim mesaj As String = Nothing
        satir(alan) = deger
        ' TekKisiKontrol fills mesaj through its ByRef argument.
        Assert.False(Giris.PXML_KONTROL.TekKisiKontrol(satir, mesaj))
        satir(alan) = eski
        Return mesaj
    End Function

    <Fact>
    Public Sub TekKisiKontrol_KodTablosuVeTarihKurallari()
        Dim vk As New vkKBS
        ' DOC_Kontrol is run first only to get a row shaped by the data set's Kisi table.
        Assert.True(Giris.PXML_KONTROL.DOC_Kontrol(ProgramOrtami.OrnekBelge(), vk))
        Dim satir As DataRow = vk.Kisi.Rows(1)
        Dim mesaj As String = Nothing

        Assert.True(Giris.PXML_KONTROL.TekKisiKontrol(satir, mesaj))

        Assert.StartsWith("'Ülkesi' Bilgisi Hatalı", Reddedilen(satir, "Uyrugu", "XYZ"))
        Assert.StartsWith("'Medeni Hali' Bilgisi Hatalı", Reddedilen(satir, "MedeniHali", "X"))
        ' An empty marital status passes, unlike an unknown code.
        satir("MedeniHali") = ""
        Assert.True(Giris.PXML_KONTROL.TekKisiKontrol(satir, mesaj))
        satir("MedeniHali") = "B"
        ' The last day of 1900 is refused, because only dates after 1900 are accepted.
        Assert.EndsWith("1900 yılından sonraki tarihler kabul edilmektedir.", Reddedilen(satir, "DogumTarihi", "1900-12-31"))
        ' The refused departure date gets a message that names the field and ends with the
        ' expected date-time format.
        mesaj = Reddedilen(satir, "AyrilisTarihi", "2026-12-17")
        Assert.StartsWith("'Ayrılış Tarihi' Bilgisi Hatalı", mesaj)
        Assert.EndsWith("YYYY-AA-GG SS:DD:SS", mesaj)
    End Sub

    <Fact>
    Public Sub XML_DOC_SemayaUyanKabulUymayanVeHashsizRed()
        Dim dosya As String = Path.Combine(ProgramOrtami.Klasor, "sema.xml")
        Dim metin As String = File.ReadAllText(ProgramOrtami.Veri("Misafir.xml"))
        Dim mesajlar As List(Of String)

        ' The unchanged sample passes and shows no message box.
        mesajlar = ProgramOrtami.Kapatarak(Sub() Assert.True(Giris.PXML_KONTROL.XML_DOC(ProgramOrtami.Veri("Misafir.xml"), New XmlDocument)))
        Assert.Empty(mesajlar)

        ' One extra attribute that the schema does not know makes XML_DOC return False and show a
        ' single schema message.
        File.WriteAllText(dosya, metin.Replace("AracPlakaNo=""06ABC123""", "AracPlakaNo=""06ABC123"" Renk=""KIRMIZI"""))
        mesajlar = ProgramOrtami.Kapatarak(Sub() Assert.False(Giris.PXML_KONTROL.XML_DOC(dosya, New XmlDocument)))
        Assert.Contains("İSTENEN ŞEMAYA UYMAMAKTADIR", Assert.Single(mesajlar))

        ' Removing the hash processing instruction is refused with a single box that begins with
        ' HASH DEĞERİ.
        File.WriteAllText(dosya, metin.Replace("<?hash 99999?>", ""))
        mesajlar = ProgramOrtami.Kapatarak(Sub() Assert.False(Giris.PXML_KONTROL.XML_DOC(dosya, New XmlDocument)))
        Assert.StartsWith("HASH DEĞERİ", Assert.Single(mesajlar))
    End Sub

    <Fact>
    Public Sub XLS_XML_ExcelSayfasiListeyeCevrilirVeSemayaUyar()
        Dim yol As String = ProgramOrtami.Veri("Misafir.xlsx")
        Dim doc As New XmlDocument

        ' yol is passed ByRef. On return it points at the XLS.XML file generated in the program
        ' folder's XML subfolder.
        Assert.True(Giris.PXML_KONTROL.XLS_XML(yol, doc))

        Assert.Equal(Giris.glbPrgAdres & "\XML\XLS.XML", yol)
        Assert.True(File.Exists(yol))
        Dim kisiler As XmlNodeList = doc.DocumentElement.SelectNodes("Kisi")
        Assert.Equal({"1", "2"}, kisiler.Cast(Of XmlElement).Select(Function(k) k.GetAttribute("SiraNo")))
        ' The sheet's date-time cell comes out as "yyyy-MM-dd HH:mm:ss" text.
        Assert.Equal("2026-12-15 14:30:00", CType(kisiler(0), XmlElement).GetAttribute("GelisTarihi"))
        Assert.Equal("1234567", doc.DocumentElement.GetAttribute("TesisKodu"))
        ' The generated file must then pass the same schema and hash check as a hand-written list.
        Assert.True(Giris.PXML_KONTROL.XML_DOC(yol, New XmlDocument))
    End Sub

    <Fact>
    Public Sub Rapor_BolumlerYerlesimSirasiyla()
        ' Section6 must sit at index 2 of the definition's sections, so the order follows the
        ' layout and not the number in the name.
        Dim rpt As rapor = CType(New Cachedrapor().CreateReport(), rapor)

        Assert.Equal("Section6", rpt.Section6.Name)
        Assert.Same(rpt.ReportDefinition.Sections(2), rpt.Section6)
        Assert.Equal("Section5", rpt.Section5.Name)
    End Sub

End Class
