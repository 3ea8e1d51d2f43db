Public Class Hakkinda

    Public Sub New()
        MyBase.New()

        'Bu çağrı, Windows Form Tasarımcısı için komut aracılığıyla gereklidir.
        InitializeComponent()

        lblSurum.Text = "Sürüm : " & System.Configuration.ConfigurationSettings.AppSettings("etkSurumNo.Text")
        Kayar.Baslik = lblBaslik.Text & "   " & lblSurum.Text
    End Sub

    ''' <summary>
    ''' The form is hidden, never disposed, so the one instance can be shown again. A modal close
    ''' only hides the form anyway, and is let through: Mono re-enables the windows ShowDialog
    ''' disabled only when the close completes.
    ''' </summary>
    Private Sub frmClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = Not Me.Modal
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
