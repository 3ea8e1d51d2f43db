Imports System.Reflection
Imports System.Threading

''' <summary>The start, the settings file, the facility code, the About box and the exit.</summary>
<Collection("Program")>
Public Class GirisTests

    ''' <summary>
    ''' Runs against the state that the shared collection fixture left behind. The fixture has
    ''' already run Giris.Main once and kept its main window's title. The title must end in the
    ''' version in parentheses, the country and identity-document code tables must be loaded, and
    ''' glbPrgAdres must equal the working folder the fixture switched to.
    ''' </summary>
    <Fact>
    Public Sub Baslangic_AnaPencereSurumleVeKodTablolariDolu()
        Assert.EndsWith("(1.0.0)", ProgramOrtami.AnaBaslik)
        Assert.Equal("TÜRKİYE", Giris.glbUlkeler.Ulke.FindByKod("TC")("Adi"))
        Assert.Equal(5, Giris.glbUlkeler.KimlikBelgesiTuru.Rows.Count)
        Assert.Equal(Directory.GetCurrentDirectory(), Giris.glbPrgAdres)
    End Sub

    <Fact>
    Public Sub Ayar_YazilanProgramKlasorundekiDosyadanOkunur()
        ' The working folder is moved into the XML subfolder before the write, so the checks below
        ' show that the settings file is found in the program folder and not through the current
        ' directory.
        Dim baska As String = Path.Combine(ProgramOrtami.Klasor, "XML")
        Try
            Directory.SetCurrentDirectory(baska)
            Assert.True(Giris.SetConfigValue("WebAdres", "http://localhost:8091/web/"))
        Finally
            ' Restored in Finally, so a failing write does not leave later tests in the subfolder,
            ' where relative paths would resolve elsewhere.
            Directory.SetCurrentDirectory(ProgramOrtami.Klasor)
        End Try

        ' No settings file may appear in the subfolder, because the write went to the program
        ' folder's copy.
        Assert.False(File.Exists(Path.Combine(baska, "KBS_Lokal.exe.config")))
        Assert.Equal("http://localhost:8091/web/", Giris.GetConfigValue("WebAdres"))
        Assert.Equal("1.0.0", Giris.GetConfigValue("etkSurumNo.Text"))
        ' An unknown key reads back as an empty string, and writing it returns False instead of
        ' adding the key.
        Assert.Equal("", Giris.GetConfigValue("Yok"))
        Assert.False(Giris.SetConfigValue("Yok", "1"))
    End Sub

    <Fact>
    Public Sub TesisKoduYoksaGonderimMenuleriAcilmaz()
        Dim ana As New AnaSayfa
        Dim acilan As New List(Of Form)
        ' A blank but non-empty code must still count as no facility code.
        Giris.glbTesisKodu = "   "
        Try
            ' Kapatarak closes each message box and returns its text, and it passes any other
            ' shown form to acilan.Add. An empty acilan therefore means no sending window opened.
            Dim mesajlar As List(Of String) = ProgramOrtami.Kapatarak(Sub()
                                                                          ana.menuXML.PerformClick()
                                                                          ana.menuXLS.PerformClick()
                                                                          ana.menuManuel.PerformClick()
                                                                      End Sub, AddressOf acilan.Add)
            ' There is one warning per menu click, three in all.
            Assert.Equal(3, mesajlar.Count)
            Assert.All(mesajlar, Sub(m) Assert.StartsWith("Tesis Kodu Tanımlı Değil!!", m))
            Assert.Empty(acilan)
        Finally
            ' Restored to the fixture's code so that later tests in the collection pass the
            ' facility check.
            Giris.glbTesisKodu = "1234567"
            ana.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub WebSayfalariTarayicidaAcilir()
        Dim ana As New AnaSayfa
        ' The browser script written by the fixture appends each address it is given to this log.
        ' Deleting the log first means only these four clicks are counted.
        File.Delete(ProgramOrtami.Tarayici & ".log")

        ana.menuWeb.PerformClick()
        ana.menuKonular.PerformClick()
        ana.menuKimlikSorgulama.PerformClick()
        ana.menuKimlikDogrulama.PerformClick()

        Dim acilan As String() = {}
        ' Each address is handed to a separate browser process, so the log is polled up to 50
        ' times at 100 ms (about five seconds) until it holds four lines.
        For i As Integer = 1 To 50
            If File.Exists(ProgramOrtami.Tarayici & ".log") Then acilan = File.ReadAllLines(ProgramOrtami.Tarayici & ".log")
            If acilan.Length = 4 Then Exit For
            Thread.Sleep(100)
        Next
        Dim beklenen As String() = {Giris.GetConfigValue("WebAdres"), Giris.GetConfigValue("WebYardim"),
                                    "http://tckimlik.nvi.gov.tr/Web/QueryIdentityNumber.aspx", "http://tckimlik.nvi.gov.tr/Web/VerifyIdentityNumber.aspx"}
        ' Separate processes may write in any order, so both lists are sorted before they are
        ' compared.
        Assert.Equal(beklenen.OrderBy(Function(a) a), acilan.OrderBy(Function(a) a))
        ana.Dispose()
    End Sub

    <Fact>
    Public Sub TesisKod_RakamlarKaydedilir()
        Dim ana As New AnaSayfa
        Try
            Dim mesajlar As List(Of String) = ProgramOrtami.Kapatarak(Sub() ana.menuTesisKodu.PerformClick(),
                                                                      Sub(f)
                                                                          Dim t As TesisKod = CType(f, TesisKod)
                                                                          ' Text containing a letter must leave Text as
                                                                          ' Nothing; only the all-digit value below is kept
                                                                          ' and saved.
                                                                          t.TesisKodu.Text = "76a5"
                                                                          Assert.Null(t.TesisKodu.Text)
                                                                          t.TesisKodu.Text = "7654321"
                                                                          t.tusKaydet.PerformClick()
                                                                      End Sub)
            ' One "Kaydedildi" box, and both the global code and the settings file now hold the
            ' new code.
            Assert.Equal({"Kaydedildi"}, mesajlar)
            Assert.Equal("7654321", Giris.glbTesisKodu)
            Assert.Equal("7654321", Giris.GetConfigValue("TesisKodu"))
        Finally
            ' The file and the global are both put back, because other tests in the collection
            ' send as 1234567.
            Giris.SetConfigValue("TesisKodu", "1234567")
            Giris.glbTesisKodu = "1234567"
            ana.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Hakkinda_GosterilipKapaninca_ProgramBitinceKayanYaziDurur()
        ' Assigned inside the form callback and checked after Main has returned.
        Dim kayan As Thread = Nothing
        ' Main runs on this thread. The main window's About click opens a second form, which the
        ' Else branch takes to be Hakkinda.
        ProgramOrtami.Kapatarak(AddressOf Giris.Main, Sub(f)
                                                          If TypeOf f Is AnaSayfa Then
                                                              CType(f, AnaSayfa).menuHakkinda.PerformClick()
                                                          Else
                                                              Dim panel As pnlKayarYazi = CType(f, Hakkinda).Kayar
                                                              ' The scrolling thread is read from the private
                                                              ' field dThr by reflection.
                                                              kayan = CType(GetType(pnlKayarYazi).GetField("dThr", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(panel), Thread)
                                                              Assert.True(kayan.IsAlive)
                                                              ' The thread is a foreground thread, so it has to
                                                              ' end on its own once the program closes. The Join
                                                              ' below allows it 2000 ms to do so.
                                                              Assert.False(kayan.IsBackground)
                                                          End If
                                                      End Sub)

        Assert.NotNull(kayan)
        Assert.True(Giris.dHakkinda.IsDisposed)
        Assert.True(kayan.Join(2000))
    End Sub

    ''' <summary>A scrolling caption that counts its refreshes, and those made off the window's thread.</summary>
    Private Class SayanKayar
        Inherits pnlKayarYazi
        ''' <summary>
        ''' Toplam counts every Refresh. BaskaIsParcacigi counts the calls for which InvokeRequired
        ''' was True, that is, calls made off the thread that owns the control.
        ''' </summary>
        Public Toplam, BaskaIsParcacigi As Integer

        Public Overrides Sub Refresh()
            Toplam += 1
            If InvokeRequired Then BaskaIsParcacigi += 1
            MyBase.Refresh()
        End Sub
    End Class

    <Fact>
    Public Sub KayanYazi_PencereninIsParcacigindaYenilenir()
        Dim pencere As New Form, kayar As New SayanKayar
        pencere.Controls.Add(kayar)
        pencere.Show()
        ' Messages are then pumped for half a second, so that work queued to the window's thread
        ' can run before the form is disposed.
        kayar.calistir()
        Dim bitis As Date = Now.AddMilliseconds(500)
        While Now < bitis
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        pencere.Dispose()

        Assert.True(kayar.Toplam > 0)
        ' At least one refresh happened, and none had InvokeRequired set.
        Assert.Equal(0, kayar.BaskaIsParcacigi)
    End Sub

End Class
