Partial Class KayitGiris
    Inherits System.Windows.Forms.Form

    'Form formu geçersiz kılıyor. Bileşen listesini temizlemek için.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tusKaydet As System.Windows.Forms.Button
    Friend WithEvents tusCikis As System.Windows.Forms.Button
    Friend WithEvents TCKimlikNo As KBS_Lokal.kntTextKutu
    Friend WithEvents Adi As KBS_Lokal.kntTextKutu
    Friend WithEvents Soyadi As KBS_Lokal.kntTextKutu
    Friend WithEvents BabaAdi As KBS_Lokal.kntTextKutu
    Friend WithEvents AnaAdi As KBS_Lokal.kntTextKutu
    Friend WithEvents DogumYeri As KBS_Lokal.kntTextKutu
    Friend WithEvents DogumTarihi As KBS_Lokal.scmTarih
    Friend WithEvents Uyrugu As System.Windows.Forms.ComboBox
    Friend WithEvents KimlikBelgesiTuru As System.Windows.Forms.ComboBox
    Friend WithEvents KimlikSeriNo As KBS_Lokal.kntTextKutu
    Friend WithEvents Cinsiyet As System.Windows.Forms.ComboBox
    Friend WithEvents MedeniHali As System.Windows.Forms.ComboBox
    Friend WithEvents NufusaKayitliOlduguIl As KBS_Lokal.kntTextKutu
    Friend WithEvents NufusaKayitliOlduguIlce As KBS_Lokal.kntTextKutu
    Friend WithEvents NufusaKayitliOlduguMahalle As KBS_Lokal.kntTextKutu
    Friend WithEvents NufusCilt As KBS_Lokal.kntTextKutu
    Friend WithEvents NufusAileSira As KBS_Lokal.kntTextKutu
    Friend WithEvents NufusSiraNo As KBS_Lokal.kntTextKutu
    Friend WithEvents Isi As KBS_Lokal.kntTextKutu
    Friend WithEvents IkametAdresi As KBS_Lokal.kntTextKutu
    Friend WithEvents GelisTarihi As KBS_Lokal.scmTarih
    Friend WithEvents AyrilisTarihi As KBS_Lokal.scmTarih
    Friend WithEvents VerilenOdaNo As KBS_Lokal.kntSayTxtKutu
    Friend WithEvents AracPlakaNo As KBS_Lokal.kntTextKutu
    Friend WithEvents Label1, Label2, Label3, Label4, Label5, Label6, Label7, Label8, Label9, Label10, Label11, Label12, Label13, Label14, Label15, Label16, Label17, Label18, Label19, Label20, Label21, Label22, Label23, Label24 As System.Windows.Forms.Label
    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tusKaydet = New System.Windows.Forms.Button
        Me.tusCikis = New System.Windows.Forms.Button
        Me.TCKimlikNo = New KBS_Lokal.kntTextKutu
        Me.Label1 = New System.Windows.Forms.Label
        Me.Adi = New KBS_Lokal.kntTextKutu
        Me.Label2 = New System.Windows.Forms.Label
        Me.Soyadi = New KBS_Lokal.kntTextKutu
        Me.Label3 = New System.Windows.Forms.Label
        Me.BabaAdi = New KBS_Lokal.kntTextKutu
        Me.Label4 = New System.Windows.Forms.Label
        Me.AnaAdi = New KBS_Lokal.kntTextKutu
        Me.Label5 = New System.Windows.Forms.Label
        Me.DogumYeri = New KBS_Lokal.kntTextKutu
        Me.Label6 = New System.Windows.Forms.Label
        Me.DogumTarihi = New KBS_Lokal.scmTarih
        Me.Label7 = New System.Windows.Forms.Label
        Me.Uyrugu = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.KimlikBelgesiTuru = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.KimlikSeriNo = New KBS_Lokal.kntTextKutu
        Me.Label10 = New System.Windows.Forms.Label
        Me.Cinsiyet = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.MedeniHali = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.NufusaKayitliOlduguIl = New KBS_Lokal.kntTextKutu
        Me.Label13 = New System.Windows.Forms.Label
        Me.NufusaKayitliOlduguIlce = New KBS_Lokal.kntTextKutu
        Me.Label14 = New System.Windows.Forms.Label
        Me.NufusaKayitliOlduguMahalle = New KBS_Lokal.kntTextKutu
        Me.Label15 = New System.Windows.Forms.Label
        Me.NufusCilt = New KBS_Lokal.kntTextKutu
        Me.Label16 = New System.Windows.Forms.Label
        Me.NufusAileSira = New KBS_Lokal.kntTextKutu
        Me.Label17 = New System.Windows.Forms.Label
        Me.NufusSiraNo = New KBS_Lokal.kntTextKutu
        Me.Label18 = New System.Windows.Forms.Label
        Me.Isi = New KBS_Lokal.kntTextKutu
        Me.Label19 = New System.Windows.Forms.Label
        Me.IkametAdresi = New KBS_Lokal.kntTextKutu
        Me.Label20 = New System.Windows.Forms.Label
        Me.GelisTarihi = New KBS_Lokal.scmTarih
        Me.Label21 = New System.Windows.Forms.Label
        Me.AyrilisTarihi = New KBS_Lokal.scmTarih
        Me.Label22 = New System.Windows.Forms.Label
        Me.VerilenOdaNo = New KBS_Lokal.kntSayTxtKutu
        Me.Label23 = New System.Windows.Forms.Label
        Me.AracPlakaNo = New KBS_Lokal.kntTextKutu
        Me.Label24 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TCKimlikNo
        '
        Me.Label1.Location = New System.Drawing.Point(8, 15)
        Me.Label1.Size = New System.Drawing.Size(144, 20)
        Me.Label1.Text = "T.C. Kimlik No :"
        Me.TCKimlikNo.Location = New System.Drawing.Point(160, 12)
        Me.TCKimlikNo.MaxLength = 11
        Me.TCKimlikNo.Name = "TCKimlikNo"
        Me.TCKimlikNo.SayisalGiris = True
        Me.TCKimlikNo.Size = New System.Drawing.Size(200, 20)
        Me.TCKimlikNo.TabIndex = 0
        '
        'Adi
        '
        Me.Label2.Location = New System.Drawing.Point(8, 43)
        Me.Label2.Size = New System.Drawing.Size(144, 20)
        Me.Label2.Text = "Adı :"
        Me.Adi.Location = New System.Drawing.Point(160, 40)
        Me.Adi.MaxLength = 80
        Me.Adi.Name = "Adi"
        Me.Adi.Size = New System.Drawing.Size(200, 20)
        Me.Adi.TabIndex = 1
        '
        'Soyadi
        '
        Me.Label3.Location = New System.Drawing.Point(8, 71)
        Me.Label3.Size = New System.Drawing.Size(144, 20)
        Me.Label3.Text = "Soyadı :"
        Me.Soyadi.Location = New System.Drawing.Point(160, 68)
        Me.Soyadi.MaxLength = 80
        Me.Soyadi.Name = "Soyadi"
        Me.Soyadi.Size = New System.Drawing.Size(200, 20)
        Me.Soyadi.TabIndex = 2
        '
        'BabaAdi
        '
        Me.Label4.Location = New System.Drawing.Point(8, 99)
        Me.Label4.Size = New System.Drawing.Size(144, 20)
        Me.Label4.Text = "Baba Adı :"
        Me.BabaAdi.Location = New System.Drawing.Point(160, 96)
        Me.BabaAdi.MaxLength = 80
        Me.BabaAdi.Name = "BabaAdi"
        Me.BabaAdi.Size = New System.Drawing.Size(200, 20)
        Me.BabaAdi.TabIndex = 3
        '
        'AnaAdi
        '
        Me.Label5.Location = New System.Drawing.Point(8, 127)
        Me.Label5.Size = New System.Drawing.Size(144, 20)
        Me.Label5.Text = "Anne Adı :"
        Me.AnaAdi.Location = New System.Drawing.Point(160, 124)
        Me.AnaAdi.MaxLength = 80
        Me.AnaAdi.Name = "AnaAdi"
        Me.AnaAdi.Size = New System.Drawing.Size(200, 20)
        Me.AnaAdi.TabIndex = 4
        '
        'DogumYeri
        '
        Me.Label6.Location = New System.Drawing.Point(8, 155)
        Me.Label6.Size = New System.Drawing.Size(144, 20)
        Me.Label6.Text = "Doğum Yeri :"
        Me.DogumYeri.Location = New System.Drawing.Point(160, 152)
        Me.DogumYeri.MaxLength = 80
        Me.DogumYeri.Name = "DogumYeri"
        Me.DogumYeri.Size = New System.Drawing.Size(200, 20)
        Me.DogumYeri.TabIndex = 5
        '
        'DogumTarihi
        '
        Me.Label7.Location = New System.Drawing.Point(8, 183)
        Me.Label7.Size = New System.Drawing.Size(144, 20)
        Me.Label7.Text = "Doğum Tarihi :"
        Me.DogumTarihi.CustomFormat = "yyyy-MM-dd"
        Me.DogumTarihi.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DogumTarihi.Location = New System.Drawing.Point(160, 180)
        Me.DogumTarihi.Name = "DogumTarihi"
        Me.DogumTarihi.Size = New System.Drawing.Size(200, 20)
        Me.DogumTarihi.TabIndex = 6
        '
        'Uyrugu
        '
        Me.Label8.Location = New System.Drawing.Point(8, 211)
        Me.Label8.Size = New System.Drawing.Size(144, 20)
        Me.Label8.Text = "Ülkesi :"
        Me.Uyrugu.DisplayMember = "Adi"
        Me.Uyrugu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Uyrugu.Location = New System.Drawing.Point(160, 208)
        Me.Uyrugu.Name = "Uyrugu"
        Me.Uyrugu.Size = New System.Drawing.Size(200, 20)
        Me.Uyrugu.TabIndex = 7
        Me.Uyrugu.ValueMember = "Kod"
        '
        'KimlikBelgesiTuru
        '
        Me.Label9.Location = New System.Drawing.Point(8, 239)
        Me.Label9.Size = New System.Drawing.Size(144, 20)
        Me.Label9.Text = "Kimlik Belgesi Türü :"
        Me.KimlikBelgesiTuru.DisplayMember = "Adi"
        Me.KimlikBelgesiTuru.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KimlikBelgesiTuru.Location = New System.Drawing.Point(160, 236)
        Me.KimlikBelgesiTuru.Name = "KimlikBelgesiTuru"
        Me.KimlikBelgesiTuru.Size = New System.Drawing.Size(200, 20)
        Me.KimlikBelgesiTuru.TabIndex = 8
        Me.KimlikBelgesiTuru.ValueMember = "Kod"
        '
        'KimlikSeriNo
        '
        Me.Label10.Location = New System.Drawing.Point(8, 267)
        Me.Label10.Size = New System.Drawing.Size(144, 20)
        Me.Label10.Text = "Kimlik Seri No :"
        Me.KimlikSeriNo.Location = New System.Drawing.Point(160, 264)
        Me.KimlikSeriNo.MaxLength = 20
        Me.KimlikSeriNo.Name = "KimlikSeriNo"
        Me.KimlikSeriNo.Size = New System.Drawing.Size(200, 20)
        Me.KimlikSeriNo.TabIndex = 9
        '
        'Cinsiyet
        '
        Me.Label11.Location = New System.Drawing.Point(8, 295)
        Me.Label11.Size = New System.Drawing.Size(144, 20)
        Me.Label11.Text = "Cinsiyeti :"
        Me.Cinsiyet.DisplayMember = "Adi"
        Me.Cinsiyet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cinsiyet.Location = New System.Drawing.Point(160, 292)
        Me.Cinsiyet.Name = "Cinsiyet"
        Me.Cinsiyet.Size = New System.Drawing.Size(200, 20)
        Me.Cinsiyet.TabIndex = 10
        Me.Cinsiyet.ValueMember = "Kod"
        '
        'MedeniHali
        '
        Me.Label12.Location = New System.Drawing.Point(8, 323)
        Me.Label12.Size = New System.Drawing.Size(144, 20)
        Me.Label12.Text = "Medeni Hali :"
        Me.MedeniHali.DisplayMember = "Adi"
        Me.MedeniHali.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MedeniHali.Location = New System.Drawing.Point(160, 320)
        Me.MedeniHali.Name = "MedeniHali"
        Me.MedeniHali.Size = New System.Drawing.Size(200, 20)
        Me.MedeniHali.TabIndex = 11
        Me.MedeniHali.ValueMember = "Kod"
        '
        'NufusaKayitliOlduguIl
        '
        Me.Label13.Location = New System.Drawing.Point(376, 15)
        Me.Label13.Size = New System.Drawing.Size(144, 20)
        Me.Label13.Text = "Nüfusa Kayıtlı İl :"
        Me.NufusaKayitliOlduguIl.Location = New System.Drawing.Point(528, 12)
        Me.NufusaKayitliOlduguIl.MaxLength = 80
        Me.NufusaKayitliOlduguIl.Name = "NufusaKayitliOlduguIl"
        Me.NufusaKayitliOlduguIl.Size = New System.Drawing.Size(200, 20)
        Me.NufusaKayitliOlduguIl.TabIndex = 12
        '
        'NufusaKayitliOlduguIlce
        '
        Me.Label14.Location = New System.Drawing.Point(376, 43)
        Me.Label14.Size = New System.Drawing.Size(144, 20)
        Me.Label14.Text = "Nüfusa Kayıtlı İlçe :"
        Me.NufusaKayitliOlduguIlce.Location = New System.Drawing.Point(528, 40)
        Me.NufusaKayitliOlduguIlce.MaxLength = 80
        Me.NufusaKayitliOlduguIlce.Name = "NufusaKayitliOlduguIlce"
        Me.NufusaKayitliOlduguIlce.Size = New System.Drawing.Size(200, 20)
        Me.NufusaKayitliOlduguIlce.TabIndex = 13
        '
        'NufusaKayitliOlduguMahalle
        '
        Me.Label15.Location = New System.Drawing.Point(376, 71)
        Me.Label15.Size = New System.Drawing.Size(144, 20)
        Me.Label15.Text = "Nüfusa Kayıtlı Mahalle :"
        Me.NufusaKayitliOlduguMahalle.Location = New System.Drawing.Point(528, 68)
        Me.NufusaKayitliOlduguMahalle.MaxLength = 80
        Me.NufusaKayitliOlduguMahalle.Name = "NufusaKayitliOlduguMahalle"
        Me.NufusaKayitliOlduguMahalle.Size = New System.Drawing.Size(200, 20)
        Me.NufusaKayitliOlduguMahalle.TabIndex = 14
        '
        'NufusCilt
        '
        Me.Label16.Location = New System.Drawing.Point(376, 99)
        Me.Label16.Size = New System.Drawing.Size(144, 20)
        Me.Label16.Text = "Cilt Kodu :"
        Me.NufusCilt.Location = New System.Drawing.Point(528, 96)
        Me.NufusCilt.MaxLength = 15
        Me.NufusCilt.Name = "NufusCilt"
        Me.NufusCilt.SayisalGiris = True
        Me.NufusCilt.Size = New System.Drawing.Size(200, 20)
        Me.NufusCilt.TabIndex = 15
        '
        'NufusAileSira
        '
        Me.Label17.Location = New System.Drawing.Point(376, 127)
        Me.Label17.Size = New System.Drawing.Size(144, 20)
        Me.Label17.Text = "Aile Sıra No :"
        Me.NufusAileSira.Location = New System.Drawing.Point(528, 124)
        Me.NufusAileSira.MaxLength = 15
        Me.NufusAileSira.Name = "NufusAileSira"
        Me.NufusAileSira.SayisalGiris = True
        Me.NufusAileSira.Size = New System.Drawing.Size(200, 20)
        Me.NufusAileSira.TabIndex = 16
        '
        'NufusSiraNo
        '
        Me.Label18.Location = New System.Drawing.Point(376, 155)
        Me.Label18.Size = New System.Drawing.Size(144, 20)
        Me.Label18.Text = "Birey Sıra No :"
        Me.NufusSiraNo.Location = New System.Drawing.Point(528, 152)
        Me.NufusSiraNo.MaxLength = 15
        Me.NufusSiraNo.Name = "NufusSiraNo"
        Me.NufusSiraNo.SayisalGiris = True
        Me.NufusSiraNo.Size = New System.Drawing.Size(200, 20)
        Me.NufusSiraNo.TabIndex = 17
        '
        'Isi
        '
        Me.Label19.Location = New System.Drawing.Point(376, 183)
        Me.Label19.Size = New System.Drawing.Size(144, 20)
        Me.Label19.Text = "İşi :"
        Me.Isi.Location = New System.Drawing.Point(528, 180)
        Me.Isi.MaxLength = 80
        Me.Isi.Name = "Isi"
        Me.Isi.Size = New System.Drawing.Size(200, 20)
        Me.Isi.TabIndex = 18
        '
        'IkametAdresi
        '
        Me.Label20.Location = New System.Drawing.Point(376, 211)
        Me.Label20.Size = New System.Drawing.Size(144, 20)
        Me.Label20.Text = "İkamet Adresi :"
        Me.IkametAdresi.Location = New System.Drawing.Point(528, 208)
        Me.IkametAdresi.MaxLength = 255
        Me.IkametAdresi.Name = "IkametAdresi"
        Me.IkametAdresi.Size = New System.Drawing.Size(200, 20)
        Me.IkametAdresi.TabIndex = 19
        '
        'GelisTarihi
        '
        Me.Label21.Location = New System.Drawing.Point(376, 239)
        Me.Label21.Size = New System.Drawing.Size(144, 20)
        Me.Label21.Text = "Geliş Tarihi :"
        Me.GelisTarihi.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.GelisTarihi.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.GelisTarihi.Location = New System.Drawing.Point(528, 236)
        Me.GelisTarihi.Name = "GelisTarihi"
        Me.GelisTarihi.Size = New System.Drawing.Size(200, 20)
        Me.GelisTarihi.TabIndex = 20
        '
        'AyrilisTarihi
        '
        Me.Label22.Location = New System.Drawing.Point(376, 267)
        Me.Label22.Size = New System.Drawing.Size(144, 20)
        Me.Label22.Text = "Ayrılış Tarihi :"
        Me.AyrilisTarihi.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.AyrilisTarihi.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.AyrilisTarihi.Location = New System.Drawing.Point(528, 264)
        Me.AyrilisTarihi.Name = "AyrilisTarihi"
        Me.AyrilisTarihi.Size = New System.Drawing.Size(200, 20)
        Me.AyrilisTarihi.TabIndex = 21
        '
        'VerilenOdaNo
        '
        Me.Label23.Location = New System.Drawing.Point(376, 295)
        Me.Label23.Size = New System.Drawing.Size(144, 20)
        Me.Label23.Text = "Oda No :"
        Me.VerilenOdaNo.Location = New System.Drawing.Point(528, 292)
        Me.VerilenOdaNo.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.VerilenOdaNo.Name = "VerilenOdaNo"
        Me.VerilenOdaNo.Size = New System.Drawing.Size(200, 20)
        Me.VerilenOdaNo.TabIndex = 22
        '
        'AracPlakaNo
        '
        Me.Label24.Location = New System.Drawing.Point(376, 323)
        Me.Label24.Size = New System.Drawing.Size(144, 20)
        Me.Label24.Text = "Araç Plaka No :"
        Me.AracPlakaNo.Location = New System.Drawing.Point(528, 320)
        Me.AracPlakaNo.MaxLength = 20
        Me.AracPlakaNo.Name = "AracPlakaNo"
        Me.AracPlakaNo.Size = New System.Drawing.Size(200, 20)
        Me.AracPlakaNo.TabIndex = 23
        '
        'tusKaydet
        '
        Me.tusKaydet.Location = New System.Drawing.Point(8, 356)
        Me.tusKaydet.Name = "tusKaydet"
        Me.tusKaydet.Size = New System.Drawing.Size(80, 29)
        Me.tusKaydet.TabIndex = 24
        Me.tusKaydet.Text = "&Kaydet"
        '
        'tusCikis
        '
        Me.tusCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.tusCikis.Location = New System.Drawing.Point(648, 356)
        Me.tusCikis.Name = "tusCikis"
        Me.tusCikis.Size = New System.Drawing.Size(80, 29)
        Me.tusCikis.TabIndex = 25
        Me.tusCikis.Text = "&İptal"
        '
        'KayitGiris
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.tusCikis
        Me.ClientSize = New System.Drawing.Size(736, 396)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TCKimlikNo, Me.Adi, Me.Soyadi, Me.BabaAdi, Me.AnaAdi, Me.DogumYeri, Me.DogumTarihi, Me.Uyrugu, Me.KimlikBelgesiTuru, Me.KimlikSeriNo, Me.Cinsiyet, Me.MedeniHali, Me.NufusaKayitliOlduguIl, Me.NufusaKayitliOlduguIlce, Me.NufusaKayitliOlduguMahalle, Me.NufusCilt, Me.NufusAileSira, Me.NufusSiraNo, Me.Isi, Me.IkametAdresi, Me.GelisTarihi, Me.AyrilisTarihi, Me.VerilenOdaNo, Me.AracPlakaNo, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13, Me.Label14, Me.Label15, Me.Label16, Me.Label17, Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label22, Me.Label23, Me.Label24, Me.tusKaydet, Me.tusCikis})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KayitGiris"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Kişi Bilgileri"
        Me.ResumeLayout(False)

    End Sub

End Class
