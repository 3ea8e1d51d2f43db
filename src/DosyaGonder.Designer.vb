Partial Class DosyaGonder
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

    Friend WithEvents lblDosya As System.Windows.Forms.Label
    Friend WithEvents DosyaYolu As System.Windows.Forms.TextBox
    Friend WithEvents tusGozat As System.Windows.Forms.Button
    Friend WithEvents lblSifre As System.Windows.Forms.Label
    Friend WithEvents Sifre As System.Windows.Forms.TextBox
    Friend WithEvents tusGonder As System.Windows.Forms.Button
    Friend WithEvents tusCikis As System.Windows.Forms.Button
    Friend WithEvents lblHatalar As System.Windows.Forms.Label
    Friend WithEvents Hatalar As System.Windows.Forms.TextBox
    Friend WithEvents dlgDosya As System.Windows.Forms.OpenFileDialog
    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblDosya = New System.Windows.Forms.Label
        Me.DosyaYolu = New System.Windows.Forms.TextBox
        Me.tusGozat = New System.Windows.Forms.Button
        Me.lblSifre = New System.Windows.Forms.Label
        Me.Sifre = New System.Windows.Forms.TextBox
        Me.tusGonder = New System.Windows.Forms.Button
        Me.tusCikis = New System.Windows.Forms.Button
        Me.lblHatalar = New System.Windows.Forms.Label
        Me.Hatalar = New System.Windows.Forms.TextBox
        Me.dlgDosya = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'lblDosya
        '
        Me.lblDosya.Location = New System.Drawing.Point(8, 12)
        Me.lblDosya.Name = "lblDosya"
        Me.lblDosya.Size = New System.Drawing.Size(60, 20)
        Me.lblDosya.Text = "Dosya :"
        '
        'DosyaYolu
        '
        Me.DosyaYolu.Location = New System.Drawing.Point(72, 10)
        Me.DosyaYolu.Name = "DosyaYolu"
        Me.DosyaYolu.Size = New System.Drawing.Size(392, 20)
        Me.DosyaYolu.TabIndex = 1
        '
        'tusGozat
        '
        Me.tusGozat.Location = New System.Drawing.Point(472, 8)
        Me.tusGozat.Name = "tusGozat"
        Me.tusGozat.Size = New System.Drawing.Size(40, 24)
        Me.tusGozat.TabIndex = 2
        Me.tusGozat.Text = "..."
        '
        'lblSifre
        '
        Me.lblSifre.Location = New System.Drawing.Point(8, 46)
        Me.lblSifre.Name = "lblSifre"
        Me.lblSifre.Size = New System.Drawing.Size(60, 20)
        Me.lblSifre.Text = "Şifre :"
        '
        'Sifre
        '
        Me.Sifre.Location = New System.Drawing.Point(72, 44)
        Me.Sifre.Name = "Sifre"
        Me.Sifre.PasswordChar = "*"c
        Me.Sifre.Size = New System.Drawing.Size(160, 20)
        Me.Sifre.TabIndex = 3
        '
        'tusGonder
        '
        Me.tusGonder.Location = New System.Drawing.Point(344, 40)
        Me.tusGonder.Name = "tusGonder"
        Me.tusGonder.Size = New System.Drawing.Size(80, 29)
        Me.tusGonder.TabIndex = 4
        Me.tusGonder.Text = "&Gönder"
        '
        'tusCikis
        '
        Me.tusCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.tusCikis.Location = New System.Drawing.Point(432, 40)
        Me.tusCikis.Name = "tusCikis"
        Me.tusCikis.Size = New System.Drawing.Size(80, 29)
        Me.tusCikis.TabIndex = 5
        Me.tusCikis.Text = "&İptal"
        '
        'lblHatalar
        '
        Me.lblHatalar.Location = New System.Drawing.Point(8, 80)
        Me.lblHatalar.Name = "lblHatalar"
        Me.lblHatalar.Size = New System.Drawing.Size(200, 20)
        Me.lblHatalar.Text = "Hata Raporu :"
        '
        'Hatalar
        '
        Me.Hatalar.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.Hatalar.Location = New System.Drawing.Point(8, 100)
        Me.Hatalar.Multiline = True
        Me.Hatalar.Name = "Hatalar"
        Me.Hatalar.ReadOnly = True
        Me.Hatalar.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Hatalar.Size = New System.Drawing.Size(504, 224)
        Me.Hatalar.TabIndex = 6
        Me.Hatalar.WordWrap = False
        '
        'DosyaGonder
        '
        Me.AcceptButton = Me.tusGonder
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.tusCikis
        Me.ClientSize = New System.Drawing.Size(520, 332)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblDosya, Me.DosyaYolu, Me.tusGozat, Me.lblSifre, Me.Sifre, Me.tusGonder, Me.tusCikis, Me.lblHatalar, Me.Hatalar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DosyaGonder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub

End Class
