Option Strict On
Imports System.ComponentModel
Partial Public Class Ayarlar

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Fonksiyonlar/Metodlar"

    Private Sub Kaydet()
        Try
            Giris.SetConfigValue("WebServis", SrvAdi.Text)
            MsgBox("Kaydedildi")
            ' Save is switched off before hiding, so reopening needs a new test.
            tusKaydet.Enabled = False
            Close()
        Catch ex As Exception
            MsgBox("Hata Olustu Daha Sonra Tekrar Deneyiniz")
        End Try
    End Sub

    Private Sub AdresTest()
        Try
            ' The buttons stay disabled while the blocking Test() call runs, so no second test,
            ' save or close can start.
            tusKaydet.Enabled = False
            tusCikis.Enabled = False
            TEST.Enabled = False
            Cursor = Cursors.WaitCursor
            Dim Kaynak As New KBS_Lokal.KBSUP.KBSUP
            Kaynak.Url = SrvAdi.Text
            Kaynak.Test()
            MsgBox("Test Olumlu")
            tusKaydet.Enabled = True
        Catch ex As Exception
            tusKaydet.Enabled = False
            MsgBox("Servis Adresi Bulunamadı")
        End Try
        ' These run after both success and failure, so the window is never left locked.
        Cursor = Cursors.Default
        tusCikis.Enabled = True
        TEST.Enabled = True
    End Sub

#End Region
#Region "Olay Prosedürleri"
    Private Sub tusKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusKaydet.Click
        Call Kaydet()
    End Sub

    Private Sub tusCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusCikis.Click
        Close()
    End Sub

    Private Sub frm_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        ' Every Close() call here only hides the form, and its field and button state carry over to
        ' the next showing. A modal close (which does not dispose it either) is let through, so the
        ' windows ShowDialog disabled are enabled again.
        e.Cancel = Not Me.Modal
        Me.Hide()
    End Sub

    Private Sub TEST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEST.Click
        Call AdresTest()
    End Sub

    Private Sub menuKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuKaydet.Click
        ' Like the button, the menu saves only an address that has just passed the test.
        If tusKaydet.Enabled Then Call Kaydet()
    End Sub

    Private Sub menuTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTest.Click
        Call AdresTest()
    End Sub

    Private Sub MenuCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCikis.Click
        Close()
    End Sub
#End Region

    Private Sub SrvAdi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SrvAdi.TextChanged
        ' Any edit cancels a passed test, so only an address that just passed AdresTest can be
        ' saved.
        tusKaydet.Enabled = False
    End Sub

End Class
