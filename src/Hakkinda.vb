Public Class Hakkinda

    Public Sub New()
        MyBase.New()

        'Bu çağrı, Windows Form Tasarımcısı için komut aracılığıyla gereklidir.
        InitializeComponent()

        lblSurum.Text = "Sürüm : " & System.Configuration.ConfigurationSettings.AppSettings("etkSurumNo.Text")
        Kayar.Baslik = lblBaslik.Text & "   " & lblSurum.Text
    End Sub

    ''' <summary>
    ''' Closing is cancelled and the form is hidden, so the one instance can be shown again. Mono
    ''' raises Closing once more after the hidden dialog's loop ends; that one is let through, since
    ''' only a finished close re-enables the windows ShowDialog disabled.
    ''' </summary>
    Private Sub frmClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = Me.Visible
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The caption starts scrolling each time the box is shown; a new start replaces the earlier
    ''' scrolling thread, and disposing the form at exit stops it.
    ''' </summary>
    Private Sub frmVisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then Kayar.calistir()
    End Sub

    Private Sub tusCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusCikis.Click
        Me.Close()
    End Sub
End Class
