''' <summary>The send dialogs and the guest list entered by hand, driven as a user drives them.</summary>
<Collection("Program")>
Public Class FormTests

    ''' <summary>Opens DosyaGonder for tip, sends dosya with sifre1; returns the messages shown and the report box.</summary>
    Private Shared Function DosyaGonder(ByVal tip As String, ByVal dosya As String, ByRef rapor As String) As List(Of String)
        ' The program's one DosyaGonder instance is reused; ShowDialog(tip) switches its title and
        ' filter, so the title checks after each send see the switch on the same form.
        Dim dg As DosyaGonder = Giris.PDOSYAGONDER
        ' The callback fills this local, not rapor, because Visual Basic does not allow a ByRef
        ' parameter inside a lambda.
        Dim r As String = Nothing
        Dim mesajlar As List(Of String) = ProgramOrtami.Kapatarak(Sub() dg.ShowDialog(tip),
                                                                  Sub(f)
                                                                      dg.DosyaYolu.Text = dosya
                                                                      dg.Sifre.Text = "sifre1"
                                                                      dg.tusGonder.PerformClick()
                                                                      ' Gonder clears the report box and refills it from
                                                                      ' HataRaporu only when DOC_Kontrol fails, so an
                                                                      ' empty string here means the field check passed.
                                                                      r = dg.Hatalar.Text
                                                                  End Sub)
        rapor = r
        Return mesajlar
    End Function

    <Fact>
    Public Sub DosyaGonder_XmlVeExcelDosyasiGonderilir()
        Dim rapor As String = Nothing
        Dim once As Integer = ProgramOrtami.Gelenler()

        ' The expected text is the stub server's Mesaj for a list with two Kisi elements; the
        ' Excel file goes through XLS_XML before the same XML steps.
        Assert.Equal({"2 kişi bilgisi alındı"}, DosyaGonder("XLS", ProgramOrtami.Veri("Misafir.xlsx"), rapor))
        Assert.Equal("Excel Dosya Gönder", Giris.PDOSYAGONDER.Text)
        Assert.Equal({"2 kişi bilgisi alındı"}, DosyaGonder("XML", ProgramOrtami.Veri("Misafir.xml"), rapor))
        Assert.Equal("XML Dosya Gönder", Giris.PDOSYAGONDER.Text)
        ' Kabul stores each accepted list as one file under Gelen, so the two sends are expected
        ' to add two to Gelenler.
        Assert.Equal(once + 2, ProgramOrtami.Gelenler())
    End Sub

    <Fact>
    Public Sub DosyaGonder_AlanHatasiRaporlanirVeGonderilmez()
        Dim dosya As String = Path.Combine(ProgramOrtami.Klasor, "hatali.xml")
        ' Replace changes every guest with exactly this Cinsiyet and MedeniHali pair; the
        ' assertions below expect the error on the second guest.
        File.WriteAllText(dosya, File.ReadAllText(ProgramOrtami.Veri("Misafir.xml")).Replace("Cinsiyet=""E"" MedeniHali=""B""", "Cinsiyet=""X"" MedeniHali=""B"""))
        Dim rapor As String = Nothing
        Dim once As Integer = ProgramOrtami.Gelenler()

        ' A failed DOC_Kontrol shows no message box: Gonder fills the report and returns before
        ' Servis is called, so nothing is stored.
        Assert.Empty(DosyaGonder("XML", dosya, rapor))

        Assert.StartsWith("BELİRLENEN HATALAR", rapor)
        Assert.Contains("Satır No:2", rapor)
        Assert.Contains("'Cinsiyeti'", rapor)
        Assert.Equal(once, ProgramOrtami.Gelenler())
    End Sub

    ''' <summary>Fills KayitGiris with a Turkish guest named adi and saves it.</summary>
    Private Shared Sub KisiGir(ByVal g As KayitGiris, ByVal adi As String)
        g.Uyrugu.SelectedValue = "TC"
        g.TCKimlikNo.Text = "10000000146"
        g.Adi.Text = adi
        g.Soyadi.Text = "YILMAZ"
        g.BabaAdi.Text = "MEHMET"
        g.AnaAdi.Text = "AYSE"
        g.DogumTarihi.Value = New Date(1980, 5, 17)
        g.KimlikBelgesiTuru.SelectedValue = "N"
        g.KimlikSeriNo.Text = "A12345678"
        g.Cinsiyet.SelectedValue = "E"
        g.MedeniHali.SelectedValue = "E"
        g.IkametAdresi.Text = "ATATURK BULVARI 1 ANKARA"
        ' Set after ShowDialog(Nothing) has put Now into GelisTarihi, so the saved value is fixed
        ' and can be compared.
        g.GelisTarihi.Value = New Date(2026, 12, 15, 14, 30, 0)
        g.VerilenOdaNo.Value = 101
        g.tusKaydet.PerformClick()
    End Sub

    <Fact>
    Public Sub KayitGiris_KaydedilenVeReddedilenKisi()
        Dim kisi As vkKBS.KisiDataTable = Giris.PKAYITCLASS.DATASET.Kisi
        ' The data set is shared through Giris, so the table is emptied first; with no rows the
        ' largest SiraNo is 0 and the guest gets 1.
        kisi.Rows.Clear()

        Assert.Empty(ProgramOrtami.Kapatarak(Sub() Giris.PKAYITGIRIS.ShowDialog(Nothing), Sub(f) KisiGir(CType(f, KayitGiris), "AHMET")))
        Dim satir As DataRow = Assert.Single(kisi.Rows.Cast(Of DataRow))
        Assert.Equal("1", satir("SiraNo"))
        ' Dates are stored as text in each control's CustomFormat with the invariant culture: date
        ' only here, date and time for GelisTarihi.
        Assert.Equal("1980-05-17", satir("DogumTarihi"))
        Assert.Equal("2026-12-15 14:30:00", satir("GelisTarihi"))
        Assert.Equal("", satir("AyrilisTarihi"))

        ' A blank name trims to an empty string, TekKisiKontrol rejects it, the message is shown
        ' and tusKaydet returns before adding the row.
        Dim mesajlar As List(Of String) = ProgramOrtami.Kapatarak(Sub() Giris.PKAYITGIRIS.ShowDialog(Nothing), Sub(f) KisiGir(CType(f, KayitGiris), " "))
        Assert.StartsWith("'Adı' Bilgisi Hatalı", Assert.Single(mesajlar))
        Assert.Equal(1, kisi.Rows.Count)
        kisi.Rows.Clear()
    End Sub

    <Fact>
    Public Sub scmTarih_VtTarihMilisaniyesiyleGeriOkunur()
        Dim tarih As New scmTarih
        Dim an As New Date(2026, 12, 15, 14, 30, 5, 123)
        tarih.Value = an

        ' Writing VtTarih back to itself must keep the 123 milliseconds for Value to compare
        ' equal.
        tarih.VtTarih = tarih.VtTarih

        Assert.Equal(an, tarih.Value)
        tarih.Dispose()
    End Sub

    <Fact>
    Public Sub KayitListe_ElleGirilenlerGonderilirVeListeBosalir()
        Dim kisi As vkKBS.KisiDataTable = Giris.PKAYITCLASS.DATASET.Kisi
        kisi.Rows.Clear()
        Dim liste As KayitListe = Giris.PKAYITLISTE
        Dim sayilar As New List(Of Integer)
        Dim once As Integer = ProgramOrtami.Gelenler()

        Dim mesajlar As List(Of String) = ProgramOrtami.Kapatarak(
            Sub() liste.ShowDialog(),
            Sub(f)
                ' When handed the KayitGiris dialog that a tusEkle click opens, the callback fills
                ' and saves a guest instead.
                If TypeOf f Is KayitGiris Then
                    ' The first guest is AHMET, the second AYSE; tusKaydet numbers them 1 and 2 as
                    ' the largest SiraNo plus one.
                    KisiGir(CType(f, KayitGiris), If(kisi.Rows.Count = 0, "AHMET", "AYSE"))
                    Return
                End If
                liste.tusEkle.PerformClick()
                liste.tusEkle.PerformClick()
                sayilar.Add(kisi.Rows.Count)
                liste.Sifre.Text = "sifre1"
                liste.tusGonder.PerformClick()
            End Sub)

        ' Two rows existed before the send; a successful KayitListe.Gonder sends them as one list,
        ' then clears Kisi.
        Assert.Equal({2}, sayilar)
        Assert.Equal({"2 kişi bilgisi alındı"}, mesajlar)
        Assert.Equal(0, kisi.Rows.Count)
        Assert.Equal(once + 1, ProgramOrtami.Gelenler())
    End Sub

End Class
