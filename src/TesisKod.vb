Imports System.ComponentModel
Public Class TesisKod

    Public Sub New()
        MyBase.New()

        'Bu çağrı, Windows Form Tasarımcısı için komut aracılığıyla gereklidir.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Loads the stored code before the form opens. If loading fails, the message is shown and the
    ''' dialog still opens with the previous text.
    ''' </summary>
    Public Shadows Function ShowDialog() As MsgBoxResult
        Try
            Me.TesisKodu.Text = GetConfigValue("TesisKodu")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return MyBase.ShowDialog()
    End Function

    ''' <summary>
    ''' The form is hidden, so Close only hides this instance and it can be shown again. A modal close
    ''' (which does not dispose it either) is let through, so the windows ShowDialog disabled are enabled again.
    ''' </summary>
    Private Sub frmClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = Not Me.Modal
        Me.Hide()
    End Sub


    Private Sub tusKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusKaydet.Click
        Try
            ' The global value changes only when saving succeeded, so it matches the stored
            ' setting.
            If SetConfigValue("TesisKodu", CStr(Me.TesisKodu.Text).Trim) Then
                glbTesisKodu = CStr(Me.TesisKodu.Text).Trim
                MsgBox("Kaydedildi")
                Me.Close()
            Else
                MsgBox("Kaydedilemedi. Daha Sonra Tekrar Deneyiniz")
            End If
        Catch ex As Exception
            MsgBox("Hata Oluştu : " & ex.Message)
        End Try
    End Sub


    Private Sub tusCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusCikis.Click
        Me.Close()
    End Sub
End Class
