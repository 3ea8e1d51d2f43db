<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnaSayfa
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents menuDosya As System.Windows.Forms.MenuItem
    Friend WithEvents menuXML As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents menuXLS As System.Windows.Forms.MenuItem
    Friend WithEvents menuCikis As System.Windows.Forms.MenuItem
    Friend WithEvents menuManuel As System.Windows.Forms.MenuItem
    Friend WithEvents menuBilgi As System.Windows.Forms.MenuItem
    Friend WithEvents menuServis As System.Windows.Forms.MenuItem
    Friend WithEvents menuKimlikDogrulama As System.Windows.Forms.MenuItem
    Friend WithEvents menuHakkinda As System.Windows.Forms.MenuItem
    Friend WithEvents menuWeb As System.Windows.Forms.MenuItem
    Friend WithEvents menuKonular As System.Windows.Forms.MenuItem
    Friend WithEvents menuYardim As System.Windows.Forms.MenuItem
    Friend WithEvents menuVersiyon As System.Windows.Forms.MenuItem
    Friend WithEvents menuKimlikSorgulama As System.Windows.Forms.MenuItem
    Friend WithEvents menuUygulamalar As System.Windows.Forms.MenuItem
    Friend WithEvents menuTesisKodu As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(AnaSayfa))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.menuDosya = New System.Windows.Forms.MenuItem
        Me.menuXML = New System.Windows.Forms.MenuItem
        Me.menuXLS = New System.Windows.Forms.MenuItem
        Me.menuManuel = New System.Windows.Forms.MenuItem
        Me.menuBilgi = New System.Windows.Forms.MenuItem
        Me.menuTesisKodu = New System.Windows.Forms.MenuItem
        Me.menuServis = New System.Windows.Forms.MenuItem
        Me.menuUygulamalar = New System.Windows.Forms.MenuItem
        Me.menuWeb = New System.Windows.Forms.MenuItem
        Me.menuKimlikSorgulama = New System.Windows.Forms.MenuItem
        Me.menuKimlikDogrulama = New System.Windows.Forms.MenuItem
        Me.menuYardim = New System.Windows.Forms.MenuItem
        Me.menuKonular = New System.Windows.Forms.MenuItem
        Me.menuVersiyon = New System.Windows.Forms.MenuItem
        Me.menuHakkinda = New System.Windows.Forms.MenuItem
        Me.menuCikis = New System.Windows.Forms.MenuItem
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuDosya, Me.menuBilgi, Me.menuUygulamalar, Me.menuYardim, Me.menuCikis})
        '
        'menuDosya
        '
        Me.menuDosya.Index = 0
        Me.menuDosya.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuXML, Me.menuXLS, Me.menuManuel})
        Me.menuDosya.Text = "&Dosya Transferi"
        '
        'menuXML
        '
        Me.menuXML.Index = 0
        Me.menuXML.Text = "&XML Dosya Gönder"
        '
        'menuXLS
        '
        Me.menuXLS.Index = 1
        Me.menuXLS.Text = "&Excel Dosya Gönder"
        '
        'menuManuel
        '
        Me.menuManuel.Index = 2
        Me.menuManuel.Text = "&Manuel Dosya Hazırla"
        '
        'menuBilgi
        '
        Me.menuBilgi.Index = 1
        Me.menuBilgi.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuTesisKodu, Me.menuServis})
        Me.menuBilgi.Text = "&Bilgi Değişikliği"
        '
        'menuTesisKodu
        '
        Me.menuTesisKodu.Index = 0
        Me.menuTesisKodu.Text = "&Tesis Kodu"
        '
        'menuServis
        '
        Me.menuServis.Index = 1
        Me.menuServis.Text = "&Servis Adresi"
        '
        'menuUygulamalar
        '
        Me.menuUygulamalar.Index = 2
        Me.menuUygulamalar.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuWeb, Me.menuKimlikSorgulama, Me.menuKimlikDogrulama})
        Me.menuUygulamalar.Text = "&Uygulamalar"
        '
        'menuWeb
        '
        Me.menuWeb.Index = 0
        Me.menuWeb.Text = "&KBS Web Uygulaması"
        '
        'menuKimlikSorgulama
        '
        Me.menuKimlikSorgulama.Index = 1
        Me.menuKimlikSorgulama.Text = "T.C. Kimlik No Sorgulama"
        '
        'menuKimlikDogrulama
        '
        Me.menuKimlikDogrulama.Index = 2
        Me.menuKimlikDogrulama.Text = "T.C. Kimlik No Doğrulama "
        '
        'menuYardim
        '
        Me.menuYardim.Index = 3
        Me.menuYardim.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuKonular, Me.menuVersiyon, Me.menuHakkinda})
        Me.menuYardim.Text = "&Yardım"
        '
        'menuKonular
        '
        Me.menuKonular.Index = 0
        Me.menuKonular.Text = "Yardım &Online"
        '
        'menuVersiyon
        '
        Me.menuVersiyon.Index = 1
        Me.menuVersiyon.Text = "Yeni &Versiyon Kontrolü"
        '
        'menuHakkinda
        '
        Me.menuHakkinda.Index = 2
        Me.menuHakkinda.Text = "&Hakkında"
        '
        'menuCikis
        '
        Me.menuCikis.Index = 4
        Me.menuCikis.Text = "&Çıkış"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(184, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(68, 85)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'AnaSayfa
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(446, 160)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(456, 189)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(456, 189)
        Me.Name = "AnaSayfa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GEÇİCİ İKAMET YERLERİ İÇİN KİMLİK BİLDİRİM PROGRAMI"
        Me.ResumeLayout(False)

    End Sub

End Class
