<Collection("Program")>
Public Class GirisTests

    <Fact>
    Public Sub Baslangic_AnaPencereSurumleVeKodTablolariDolu()
        Assert.EndsWith("(1.0.0)", ProgramOrtami.AnaBaslik)
        Assert.Equal("TÜRKİYE", Giris.glbUlkeler.Ulke.FindByKod("TC")("Adi"))
        Assert.Equal(5, Giris.glbUlkeler.KimlikBelgesiTuru.Rows.Count)
        Assert.Equal(Directory.GetCurrentDirectory(), Giris.glbPrgAdres)
    End Sub

End Class
