Partial Class TesisKod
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
    Friend WithEvents TesisKodu As KBS_Lokal.kntTextKutu
    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısını kullanarak değiştirebilirsiniz.
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TesisKod))
        Me.tusKaydet = New System.Windows.Forms.Button
        Me.tusCikis = New System.Windows.Forms.Button
        Me.TesisKodu = New KBS_Lokal.kntTextKutu
        Me.SuspendLayout()
        '
        'tusKaydet
        '
        Me.tusKaydet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tusKaydet.Location = New System.Drawing.Point(24, 64)
        Me.tusKaydet.Name = "tusKaydet"
        Me.tusKaydet.Size = New System.Drawing.Size(80, 29)
        Me.tusKaydet.TabIndex = 6
        Me.tusKaydet.Text = "&Kaydet"
        '
        'tusCikis
        '
        Me.tusCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.tusCikis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tusCikis.Location = New System.Drawing.Point(152, 64)
        Me.tusCikis.Name = "tusCikis"
        Me.tusCikis.Size = New System.Drawing.Size(80, 29)
        Me.tusCikis.TabIndex = 7
        Me.tusCikis.Text = "&İptal"
        '
        'TesisKodu
        '
        Me.TesisKodu.Location = New System.Drawing.Point(48, 24)
        Me.TesisKodu.MaxLength = 11
        Me.TesisKodu.Name = "TesisKodu"
        Me.TesisKodu.SayisalGiris = True
        Me.TesisKodu.Size = New System.Drawing.Size(176, 20)
        Me.TesisKodu.TabIndex = 8
        '
        'TesisKod
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(256, 109)
        Me.Controls.Add(Me.TesisKodu)
        Me.Controls.Add(Me.tusKaydet)
        Me.Controls.Add(Me.tusCikis)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(264, 136)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(264, 136)
        Me.Name = "TesisKod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tesis Kodu Tanımlama"
        Me.ResumeLayout(False)

    End Sub

End Class
