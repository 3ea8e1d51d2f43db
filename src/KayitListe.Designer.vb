Partial Class KayitListe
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

    Friend WithEvents Liste As System.Windows.Forms.DataGridView
    Friend WithEvents tusEkle As System.Windows.Forms.Button
    Friend WithEvents tusDuzelt As System.Windows.Forms.Button
    Friend WithEvents tusSil As System.Windows.Forms.Button
    Friend WithEvents lblSifre As System.Windows.Forms.Label
    Friend WithEvents Sifre As System.Windows.Forms.TextBox
    Friend WithEvents tusGonder As System.Windows.Forms.Button
    Friend WithEvents tusCikis As System.Windows.Forms.Button
    Friend WithEvents Hatalar As System.Windows.Forms.TextBox
    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Liste = New System.Windows.Forms.DataGridView
        Me.tusEkle = New System.Windows.Forms.Button
        Me.tusDuzelt = New System.Windows.Forms.Button
        Me.tusSil = New System.Windows.Forms.Button
        Me.lblSifre = New System.Windows.Forms.Label
        Me.Sifre = New System.Windows.Forms.TextBox
        Me.tusGonder = New System.Windows.Forms.Button
        Me.tusCikis = New System.Windows.Forms.Button
        Me.Hatalar = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Liste
        '
        Me.Liste.AllowUserToAddRows = False
        Me.Liste.AllowUserToDeleteRows = False
        Me.Liste.Location = New System.Drawing.Point(8, 8)
        Me.Liste.MultiSelect = False
        Me.Liste.Name = "Liste"
        Me.Liste.ReadOnly = True
        Me.Liste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Liste.Size = New System.Drawing.Size(744, 240)
        Me.Liste.TabIndex = 0
        '
        'tusEkle
        '
        Me.tusEkle.Location = New System.Drawing.Point(8, 256)
        Me.tusEkle.Name = "tusEkle"
        Me.tusEkle.Size = New System.Drawing.Size(80, 29)
        Me.tusEkle.TabIndex = 1
        Me.tusEkle.Text = "&Ekle"
        '
        'tusDuzelt
        '
        Me.tusDuzelt.Location = New System.Drawing.Point(96, 256)
        Me.tusDuzelt.Name = "tusDuzelt"
        Me.tusDuzelt.Size = New System.Drawing.Size(80, 29)
        Me.tusDuzelt.TabIndex = 2
        Me.tusDuzelt.Text = "&Düzelt"
        '
        'tusSil
        '
        Me.tusSil.Location = New System.Drawing.Point(184, 256)
        Me.tusSil.Name = "tusSil"
        Me.tusSil.Size = New System.Drawing.Size(80, 29)
        Me.tusSil.TabIndex = 3
        Me.tusSil.Text = "&Sil"
        '
        'lblSifre
        '
        Me.lblSifre.Location = New System.Drawing.Point(304, 262)
        Me.lblSifre.Name = "lblSifre"
        Me.lblSifre.Size = New System.Drawing.Size(48, 20)
        Me.lblSifre.Text = "Şifre :"
        '
        'Sifre
        '
        Me.Sifre.Location = New System.Drawing.Point(352, 260)
        Me.Sifre.Name = "Sifre"
        Me.Sifre.PasswordChar = "*"c
        Me.Sifre.Size = New System.Drawing.Size(136, 20)
        Me.Sifre.TabIndex = 4
        '
        'tusGonder
        '
        Me.tusGonder.Location = New System.Drawing.Point(496, 256)
        Me.tusGonder.Name = "tusGonder"
        Me.tusGonder.Size = New System.Drawing.Size(80, 29)
        Me.tusGonder.TabIndex = 5
        Me.tusGonder.Text = "&Gönder"
        '
        'tusCikis
        '
        Me.tusCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.tusCikis.Location = New System.Drawing.Point(672, 256)
        Me.tusCikis.Name = "tusCikis"
        Me.tusCikis.Size = New System.Drawing.Size(80, 29)
        Me.tusCikis.TabIndex = 6
        Me.tusCikis.Text = "&Kapat"
        '
        'Hatalar
        '
        Me.Hatalar.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.Hatalar.Location = New System.Drawing.Point(8, 296)
        Me.Hatalar.Multiline = True
        Me.Hatalar.Name = "Hatalar"
        Me.Hatalar.ReadOnly = True
        Me.Hatalar.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Hatalar.Size = New System.Drawing.Size(744, 160)
        Me.Hatalar.TabIndex = 7
        Me.Hatalar.WordWrap = False
        '
        'KayitListe
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.tusCikis
        Me.ClientSize = New System.Drawing.Size(760, 464)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Liste, Me.tusEkle, Me.tusDuzelt, Me.tusSil, Me.lblSifre, Me.Sifre, Me.tusGonder, Me.tusCikis, Me.Hatalar})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KayitListe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manuel Kayıt Listesi"
        Me.ResumeLayout(False)

    End Sub

End Class
