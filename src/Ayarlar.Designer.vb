Option Strict On
Partial Public Class Ayarlar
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

    Friend WithEvents pnlTus As System.Windows.Forms.Panel
    Friend WithEvents tusKaydet As System.Windows.Forms.Button
    Friend WithEvents tusCikis As System.Windows.Forms.Button
    Friend WithEvents anaMenu As System.Windows.Forms.MainMenu
    Friend WithEvents menuProgram As System.Windows.Forms.MenuItem
    Friend WithEvents menuKaydet As System.Windows.Forms.MenuItem
    Friend WithEvents MenuCikis As System.Windows.Forms.MenuItem
    Friend WithEvents SrvAdi As System.Windows.Forms.TextBox
    Friend WithEvents Bilgi As System.Windows.Forms.TextBox
    Friend WithEvents TEST As System.Windows.Forms.Button
    Friend WithEvents menuTest As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Ayarlar))
        Dim reader As System.Configuration.AppSettingsReader = New System.Configuration.AppSettingsReader
        Me.pnlTus = New System.Windows.Forms.Panel
        Me.TEST = New System.Windows.Forms.Button
        Me.tusKaydet = New System.Windows.Forms.Button
        Me.tusCikis = New System.Windows.Forms.Button
        Me.anaMenu = New System.Windows.Forms.MainMenu
        Me.menuProgram = New System.Windows.Forms.MenuItem
        Me.menuTest = New System.Windows.Forms.MenuItem
        Me.menuKaydet = New System.Windows.Forms.MenuItem
        Me.MenuCikis = New System.Windows.Forms.MenuItem
        Me.SrvAdi = New System.Windows.Forms.TextBox
        Me.Bilgi = New System.Windows.Forms.TextBox
        Me.pnlTus.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTus
        '
        Me.pnlTus.Controls.Add(Me.TEST)
        Me.pnlTus.Controls.Add(Me.tusKaydet)
        Me.pnlTus.Controls.Add(Me.tusCikis)
        Me.pnlTus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTus.Location = New System.Drawing.Point(0, 97)
        Me.pnlTus.Name = "pnlTus"
        Me.pnlTus.Size = New System.Drawing.Size(480, 48)
        Me.pnlTus.TabIndex = 6
        '
        'TEST
        '
        Me.TEST.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TEST.Location = New System.Drawing.Point(184, 8)
        Me.TEST.Name = "TEST"
        Me.TEST.Size = New System.Drawing.Size(80, 29)
        Me.TEST.TabIndex = 2
        Me.TEST.Text = "&Test"
        '
        'tusKaydet
        '
        Me.tusKaydet.Enabled = False
        Me.tusKaydet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tusKaydet.Location = New System.Drawing.Point(6, 8)
        Me.tusKaydet.Name = "tusKaydet"
        Me.tusKaydet.Size = New System.Drawing.Size(80, 29)
        Me.tusKaydet.TabIndex = 3
        Me.tusKaydet.Text = "&Kaydet"
        '
        'tusCikis
        '
        Me.tusCikis.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.tusCikis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tusCikis.Location = New System.Drawing.Point(376, 8)
        Me.tusCikis.Name = "tusCikis"
        Me.tusCikis.Size = New System.Drawing.Size(80, 29)
        Me.tusCikis.TabIndex = 4
        Me.tusCikis.Text = "&İptal"
        '
        'anaMenu
        '
        Me.anaMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuProgram})
        '
        'menuProgram
        '
        Me.menuProgram.Index = 0
        Me.menuProgram.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuTest, Me.menuKaydet, Me.MenuCikis})
        Me.menuProgram.Text = "&Program"
        '
        'menuTest
        '
        Me.menuTest.Index = 0
        Me.menuTest.Text = "&Test"
        '
        'menuKaydet
        '
        Me.menuKaydet.Index = 1
        Me.menuKaydet.Text = "&Kaydet"
        '
        'MenuCikis
        '
        Me.MenuCikis.Index = 2
        Me.MenuCikis.Text = "&Çıkış"
        '
        'SrvAdi
        '
        Me.SrvAdi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SrvAdi.Location = New System.Drawing.Point(8, 64)
        Me.SrvAdi.MaxLength = 250
        Me.SrvAdi.Name = "SrvAdi"
        Me.SrvAdi.Size = New System.Drawing.Size(457, 20)
        Me.SrvAdi.TabIndex = 1
        Me.SrvAdi.Text = (CType(reader.GetValue("WebServis", GetType(System.String)), String))
        '
        'Bilgi
        '
        Me.Bilgi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bilgi.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Bilgi.Enabled = False
        Me.Bilgi.Location = New System.Drawing.Point(0, 8)
        Me.Bilgi.Multiline = True
        Me.Bilgi.Name = "Bilgi"
        Me.Bilgi.ReadOnly = True
        Me.Bilgi.Size = New System.Drawing.Size(488, 56)
        Me.Bilgi.TabIndex = 8
        Me.Bilgi.Text = "    YETKİLİ BİRİM TARAFINDAN BİLDİRİLEN SERVİS ADRESİ DIŞINDA BİLGİ GİRMEYİNİZ!!" & _
            ControlChars.CrLf & ControlChars.CrLf & "   SERVİS ADRESİNDEN EMİN DEĞİLSENİZ LÜTFEN WEB UYGULAMAMIZI ZİYARET EDİNİZ "
        '
        'Ayarlar
        '
        Me.AcceptButton = Me.tusKaydet
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.tusCikis
        Me.ClientSize = New System.Drawing.Size(480, 145)
        Me.Controls.Add(Me.pnlTus)
        Me.Controls.Add(Me.Bilgi)
        Me.Controls.Add(Me.SrvAdi)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(488, 192)
        Me.Menu = Me.anaMenu
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(488, 192)
        Me.Name = "Ayarlar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SERVİS ADRESİ TANIMLAMA"
        Me.pnlTus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
