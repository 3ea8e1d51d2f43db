Imports System.Xml

''' <summary>Sending to the service stand-in (Servis.Gonder), the address test and the version check.</summary>
<Collection("Program")>
Public Class ServisTests

    ''' <summary>Sends the sample list as facility kod with sifre; returns Gonder's answer and the messages shown.</summary>
    Private Shared Function Gonder(ByVal kod As String, ByVal sifre As String, ByRef mesajlar As List(Of String)) As Boolean
        ' Each call loads a fresh sample, so header changes do not carry over between calls.
        Dim doc As XmlDocument = ProgramOrtami.OrnekBelge()
        doc.DocumentElement.SetAttribute("TesisKodu", kod)
        Dim sonuc As Boolean
        ' The global code is set to match the header for the call and is restored in Finally, even
        ' if Gonder throws.
        Giris.glbTesisKodu = kod
        Try
            ' Gonder runs inside Kapatarak, so its message boxes are closed and their texts are
            ' returned.
            mesajlar = ProgramOrtami.Kapatarak(Sub() sonuc = New Servis().Gonder(doc, sifre))
        Finally
            Giris.glbTesisKodu = "1234567"
        End Try
        Return sonuc
    End Function

    <Fact>
    Public Sub Gonder_DogruSifreyleKabulYanlisSifreyleRed()
        Dim mesajlar As List(Of String) = Nothing
        Dim once As Integer = ProgramOrtami.Gelenler()

        Assert.True(Gonder("1234567", "sifre1", mesajlar))
        Assert.Equal("2 kişi bilgisi alındı", Assert.Single(mesajlar))
        Assert.Equal(once + 1, ProgramOrtami.Gelenler())

        Assert.False(Gonder("1234567", "yanlis", mesajlar))
        Assert.Contains("Hata Kodu : -4", Assert.Single(mesajlar))
        Assert.Equal(once + 1, ProgramOrtami.Gelenler())
    End Sub

    <Fact>
    Public Sub Gonder_Eksi3ImzaliEkKipineGecerVeOnunlaGonderir()
        Dim mesajlar As List(Of String) = Nothing
        Try
            ' For this facility the first send fails with -3 and sets the Yon setting to 1. The
            ' repeat then succeeds, and a wrong password still gives -4.
            Assert.False(Gonder("4567890", "sifre4", mesajlar))
            Assert.Contains("Hata Kodu : -3", Assert.Single(mesajlar))
            Assert.Equal("1", Giris.GetConfigValue("Yon"))

            Assert.True(Gonder("4567890", "sifre4", mesajlar))
            Assert.Equal("2 kişi bilgisi alındı", Assert.Single(mesajlar))

            Assert.False(Gonder("4567890", "yanlis", mesajlar))
            Assert.Contains("Hata Kodu : -4", mesajlar(0))
        Finally
            ' Yon is reset to 0 so that the other facilities keep sending in the default mode.
            Giris.SetConfigValue("Yon", "0")
        End Try
    End Sub

    <Fact>
    Public Sub Gonder_Eksi1VeEksi2WebUygulamasinaYonlendirir()
        Dim mesajlar As List(Of String) = Nothing

        ' Errors -1 and -2 each show two boxes. The second one sends the user to the web
        ' application to set a new password or to activate the user.
        Assert.False(Gonder("2345678", "sifre2", mesajlar))
        Assert.Equal(2, mesajlar.Count)
        Assert.StartsWith("Yeni Şifrenizi Tanımlamak İçin", mesajlar(1))

        Assert.False(Gonder("3456789", "sifre3", mesajlar))
        Assert.StartsWith("Kullanıcınızı Aktif Hale Getirmek", mesajlar(1))
    End Sub

    <Fact>
    Public Sub Ayarlar_AdresiSinarVeKaydeder()
        Dim ayarlar As Ayarlar = Giris.PAYARLAR
        Try
            Dim mesajlar As List(Of String) = ProgramOrtami.Kapatarak(
                Sub() ayarlar.ShowDialog(),
                Sub(f)
                    ' An address whose page does not exist fails the test and leaves the save
                    ' button disabled. The menu save that follows adds no message.
                    ayarlar.SrvAdi.Text = ProgramOrtami.ServisAdresi.Replace("KBSUP.asmx", "YOK.asmx")
                    ayarlar.TEST.PerformClick()
                    Assert.False(ayarlar.tusKaydet.Enabled)
                    ayarlar.menuKaydet.PerformClick()
                    ' Only the case of the page name changes, so the test passes and the saved
                    ' address keeps the case as typed.
                    ayarlar.SrvAdi.Text = ProgramOrtami.ServisAdresi.Replace("KBSUP", "kbsup")
                    ayarlar.TEST.PerformClick()
                    ayarlar.tusKaydet.PerformClick()
                End Sub)

            Assert.Equal({"Servis Adresi Bulunamadı", "Test Olumlu", "Kaydedildi"}, mesajlar)
            Assert.Equal(ProgramOrtami.ServisAdresi.Replace("KBSUP", "kbsup"), Giris.GetConfigValue("WebServis"))
        Finally
            Giris.SetConfigValue("WebServis", ProgramOrtami.ServisAdresi)
        End Try
    End Sub

    <Fact>
    Public Sub Versiyon_YeniSurumuBildirir()
        Dim ana As New AnaSayfa
        Dim mesajlar As List(Of String) = ProgramOrtami.Kapatarak(Sub() ana.menuVersiyon.PerformClick())

        Assert.StartsWith("Yeni Versiyon Mevcut: 2.0.0", mesajlar(0))
        Assert.EndsWith("http://localhost:8080/KBS_Tesis/Kurulum/KBSLokalKurulum.exe", mesajlar(0))
        ana.Dispose()
    End Sub

End Class
