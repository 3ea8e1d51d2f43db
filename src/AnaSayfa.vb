' Main menu form: most handlers open a shared dialog kept on Giris, or pass an address to
' Giris.AdresAc. The export and manual entry items first require Giris.glbTesisKodu to be set. The
' version item asks the KBSUP web service for the latest release and compares it with the
' configured etkSurumNo.Text value, the same value the constructor adds to the window title.
' WebServis, WebYardim and WebAdres are read from configuration on each click, not cached.
Imports System.IO
Imports System.Xml

Public Class AnaSayfa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' After InitializeComponent the title gets the configured version in parentheses, so "Title"
    ''' becomes "Title (1.2)" when etkSurumNo.Text is "1.2".
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.Text = Me.Text & " (" & System.Configuration.ConfigurationSettings.AppSettings("etkSurumNo.Text") & ")"
    End Sub

    Private Sub menuCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCikis.Click
        Me.Close()
    End Sub

    Private Sub menuXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuXML.Click
        ' The code is trimmed first, so a code of only spaces counts as missing and shows the
        ' message. The same guard protects the XLS and manual entry items.
        If Giris.glbTesisKodu.Trim.Length > 0 Then
            ' The same PDOSYAGONDER dialog is used for both exports, and the "XML" or "XLS"
            ' argument picks the format.
            Giris.PDOSYAGONDER.ShowDialog("XML")
        Else
            MsgBox("Tesis Kodu Tanımlı Değil!!" & ControlChars.Cr & "'Bilgi Değişikliği' altındaki 'Tesis Kodu' menüsünden Tesis Kodunuzu Tanımlanyınız.!!")
        End If
    End Sub
    Private Sub menuXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuXLS.Click
        If Giris.glbTesisKodu.Trim.Length > 0 Then
            Giris.PDOSYAGONDER.ShowDialog("XLS")
        Else
            MsgBox("Tesis Kodu Tanımlı Değil!!" & ControlChars.Cr & "'Bilgi Değişikliği' altındaki 'Tesis Kodu' menüsünden Tesis Kodunuzu Tanımlanyınız.!!")
        End If
    End Sub
    Private Sub menuManuel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuManuel.Click
        If Giris.glbTesisKodu.Trim.Length > 0 Then
            Giris.PKAYITLISTE.ShowDialog()
        Else
            MsgBox("Tesis Kodu Tanımlı Değil!!" & ControlChars.Cr & "'Bilgi Değişikliği' altındaki 'Tesis Kodu' menüsünden Tesis Kodunuzu Tanımlanyınız.!!")
        End If
    End Sub

    Private Sub menuServis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuServis.Click
        Giris.PAYARLAR.ShowDialog()
    End Sub

    Private Sub menuKonular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuKonular.Click
        Giris.AdresAc(Giris.GetConfigValue("WebYardim"))
    End Sub

    Private Sub menuVersiyon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuVersiyon.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim ws As KBSUP.KBSUP = New KBSUP.KBSUP
            ' The service address comes from configuration on every call, so a changed WebServis
            ' value takes effect without a restart.
            ws.Url = Giris.GetConfigValue("WebServis")
            Dim strVersiyon As String
            strVersiyon = ws.Versiyon()

            Dim dsVersiyon As New DataSet
            ' The service returns XML text, which is parsed into a DataSet. Only the first row of
            ' the first table is read: item 3 is the version and item 2 is the download address
            ' shown to the user.
            dsVersiyon.ReadXml(New System.Xml.XmlTextReader(New System.IO.StringReader(strVersiyon)))
            Me.Cursor = Cursors.Default
            ' When the table is missing or the service call fails, an exception is raised and the
            ' Catch block shows its message. An empty table is treated as being up to date.
            If Not IsNothing(dsVersiyon.Tables(0)) AndAlso dsVersiyon.Tables(0).Rows.Count > 0 AndAlso dsVersiyon.Tables(0).Rows(0).Item(3) <> Giris.GetConfigValue("etkSurumNo.Text") Then
                MsgBox("Yeni Versiyon Mevcut: " & dsVersiyon.Tables(0).Rows(0).Item(3) & vbNewLine & " Kurulum Dosyası Birazdan İndirilmeye Başlanacak. " & vbNewLine & " İndirdikten Sonra Lütfen Kurulum Talimatına Göre Hareket Ediniz!" & vbNewLine & " İndirmeye Başlanılamaması Durumunda Lütfen Aşağıdaki Adresten İndirmeyei Deneyiniz" & vbNewLine & dsVersiyon.Tables(0).Rows(0).Item(2))
                Me.Cursor = Cursors.WaitCursor
                Dim uriIndirme As Uri = Nothing
                ' Only an absolute http or https address is opened. Any other address is still
                ' shown in the message above but is not opened.
                If Uri.TryCreate(Convert.ToString(dsVersiyon.Tables(0).Rows(0).Item(2)).Trim(), UriKind.Absolute, uriIndirme) AndAlso _
                   (uriIndirme.Scheme = Uri.UriSchemeHttp OrElse uriIndirme.Scheme = Uri.UriSchemeHttps) Then
                    Giris.AdresAc(uriIndirme.AbsoluteUri)
                End If
            Else
                MsgBox("Son Versiyonu Kullanmaktasınız!")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Runs after both the success and the exception paths, so it also clears the WaitCursor
        ' set before the download.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub menuHakkinda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuHakkinda.Click
        Giris.PHAKKINDA.ShowDialog()
    End Sub

    Private Sub menuWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuWeb.Click
        Giris.AdresAc(Giris.GetConfigValue("WebAdres"))
    End Sub

    Private Sub menuTesisKodu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTesisKodu.Click
        Giris.PTESISKOD.ShowDialog()
    End Sub

    Private Sub menuKimlikSorgulama_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuKimlikSorgulama.Click
        Giris.AdresAc("http://tckimlik.nvi.gov.tr/Web/QueryIdentityNumber.aspx")
    End Sub

    Private Sub menuKimlikDogrulama_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuKimlikDogrulama.Click
        Giris.AdresAc("http://tckimlik.nvi.gov.tr/Web/VerifyIdentityNumber.aspx")
    End Sub
End Class
