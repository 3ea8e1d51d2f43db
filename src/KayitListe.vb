Public Class KayitListe

    Public Sub New()
        MyBase.New()

        'Bu çağrı, Windows Form Tasarımcısı için komut aracılığıyla gereklidir.
        InitializeComponent()

        Liste.DataSource = PKAYITCLASS.DATASET.Kisi
    End Sub

    ''' <summary>
    ''' The guest row under the grid's current row, or Nothing when the list is empty.
    ''' </summary>
    Private Function SeciliSatir() As vkKBS.KisiRow
        If Liste.CurrentRow Is Nothing Then Return Nothing
        Return CType(Liste.CurrentRow.DataBoundItem, DataRowView).Row
    End Function

    ''' <summary>
    ''' Builds the document from the list, checks it and sends it. Field errors are shown in the
    ''' report box; after a successful send the list is emptied.
    ''' </summary>
    Friend Function Gonder() As Boolean
        Dim doc As New System.Xml.XmlDocument

        Hatalar.Text = ""
        If Not PXML_KONTROL.DATASET_DOC(PKAYITCLASS.DATASET, doc) Then Return False
        If Not PXML_KONTROL.DOC_Kontrol(doc, New vkKBS) Then
            Hatalar.Lines = DosyaGonder.HataRaporu()
            Return False
        End If
        If Not New Servis().Gonder(doc, Sifre.Text) Then Return False
        PKAYITCLASS.DATASET.Kisi.Rows.Clear()
        Return True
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

    Private Sub tusEkle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusEkle.Click
        PKAYITGIRIS.ShowDialog(Nothing)
    End Sub

    Private Sub tusDuzelt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusDuzelt.Click
        If Not SeciliSatir() Is Nothing Then PKAYITGIRIS.ShowDialog(SeciliSatir())
    End Sub

    ''' <summary>
    ''' The row is removed, not marked deleted, because DATASET_DOC reads every row in Kisi.Rows.
    ''' </summary>
    Private Sub tusSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusSil.Click
        If Not SeciliSatir() Is Nothing Then PKAYITCLASS.DATASET.Kisi.Rows.Remove(SeciliSatir())
    End Sub

    Private Sub tusGonder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusGonder.Click
        Gonder()
    End Sub

    Private Sub tusCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusCikis.Click
        Me.Close()
    End Sub
End Class
