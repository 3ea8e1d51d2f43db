Public Class DosyaGonder

    ''' <summary>
    ''' "XML" or "XLS": which kind of file the send reads. One instance serves both menus.
    ''' </summary>
    Private dTip As String

    Public Sub New(ByVal tip As String)
        MyBase.New()

        'Bu çağrı, Windows Form Tasarımcısı için komut aracılığıyla gereklidir.
        InitializeComponent()

        TipAyarla(tip)
    End Sub

    ''' <summary>
    ''' Switches the title and file filter to the given kind, then opens the dialog. The path is
    ''' cleared when the kind changes, and the previous report always.
    ''' </summary>
    Public Shadows Function ShowDialog(ByVal tip As String) As MsgBoxResult
        If tip <> dTip Then DosyaYolu.Text = ""
        TipAyarla(tip)
        Hatalar.Text = ""
        Return MyBase.ShowDialog()
    End Function

    Private Sub TipAyarla(ByVal tip As String)
        dTip = tip
        If tip = "XML" Then
            Me.Text = "XML Dosya Gönder"
            dlgDosya.Filter = "XML Dosyaları (*.xml)|*.xml"
        Else
            Me.Text = "Excel Dosya Gönder"
            dlgDosya.Filter = "Excel Dosyaları (*.xls;*.xlsx)|*.xls;*.xlsx"
        End If
    End Sub

    ''' <summary>
    ''' The lines of the report DOC_Kontrol wrote (File.CreateText writes UTF-8), or none when
    ''' there is no report. KayitListe shows it the same way.
    ''' </summary>
    Friend Shared Function HataRaporu() As String()
        If Not System.IO.File.Exists(PXML_KONTROL.txtPath) Then Return New String() {}
        Return System.IO.File.ReadAllLines(PXML_KONTROL.txtPath, System.Text.Encoding.UTF8)
    End Function

    ''' <summary>
    ''' Reads (Excel first to XML\XLS.XML), validates, checks and sends the file. Each step shows
    ''' its own message when it fails, and a failed step ends the send. Field errors are shown in
    ''' the report box.
    ''' </summary>
    Friend Function Gonder() As Boolean
        Dim yol As String = DosyaYolu.Text.Trim
        Dim doc As New System.Xml.XmlDocument

        Hatalar.Text = ""
        If dTip = "XLS" AndAlso Not PXML_KONTROL.XLS_XML(yol, doc) Then Return False
        If Not PXML_KONTROL.XML_DOC(yol, doc) Then Return False
        If Not PXML_KONTROL.DOC_Kontrol(doc, New vkKBS) Then
            Hatalar.Lines = HataRaporu()
            Return False
        End If
        Return New Servis().Gonder(doc, Sifre.Text)
    End Function

    ''' <summary>
    ''' The form is hidden, never disposed, so the one instance can be shown again. A modal close
    ''' only hides the form anyway, and is let through: Mono re-enables the windows ShowDialog
    ''' disabled only when the close completes.
    ''' </summary>
    Private Sub frmClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = Not Me.Modal
        Me.Hide()
    End Sub

    Private Sub tusGozat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusGozat.Click
        If dlgDosya.ShowDialog() = DialogResult.OK Then DosyaYolu.Text = dlgDosya.FileName
    End Sub

    Private Sub tusGonder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusGonder.Click
        Gonder()
    End Sub

    Private Sub tusCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusCikis.Click
        Me.Close()
    End Sub
End Class
