Partial Class Hakkinda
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

    Friend WithEvents lblBaslik As System.Windows.Forms.Label
    Friend WithEvents lblSurum As System.Windows.Forms.Label
    Friend WithEvents Kayar As KBS_Lokal.pnlKayarYazi
    Friend WithEvents tusCikis As System.Windows.Forms.Button
    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblBaslik = New System.Windows.Forms.Label
        Me.lblSurum = New System.Windows.Forms.Label
        Me.Kayar = New KBS_Lokal.pnlKayarYazi
        Me.tusCikis = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblBaslik
        '
        Me.lblBaslik.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblBaslik.Location = New System.Drawing.Point(8, 12)
        Me.lblBaslik.Name = "lblBaslik"
        Me.lblBaslik.Size = New System.Drawing.Size(424, 40)
        Me.lblBaslik.Text = "GEÇİCİ İKAMET YERLERİ İÇİN KİMLİK BİLDİRİM PROGRAMI"
        Me.lblBaslik.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSurum
        '
        Me.lblSurum.Location = New System.Drawing.Point(8, 56)
        Me.lblSurum.Name = "lblSurum"
        Me.lblSurum.Size = New System.Drawing.Size(424, 20)
        Me.lblSurum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Kayar
        '
        Me.Kayar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Kayar.ForeColor = System.Drawing.Color.DarkBlue
        Me.Kayar.KaymaYonu = KBS_Lokal.pnlKayarYazi.KaymaYonuEnum.Sola
        Me.Kayar.Location = New System.Drawing.Point(8, 84)
        Me.Kayar.Name = "Kayar"
        Me.Kayar.Size = New System.Drawing.Size(424, 32)
        '
        'tusCikis
        '
        Me.tusCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.tusCikis.Location = New System.Drawing.Point(180, 128)
        Me.tusCikis.Name = "tusCikis"
        Me.tusCikis.Size = New System.Drawing.Size(80, 29)
        Me.tusCikis.TabIndex = 0
        Me.tusCikis.Text = "&Tamam"
        '
        'Hakkinda
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.tusCikis
        Me.ClientSize = New System.Drawing.Size(440, 168)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblBaslik, Me.lblSurum, Me.Kayar, Me.tusCikis})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Hakkinda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hakkında"
        Me.ResumeLayout(False)

    End Sub

End Class
