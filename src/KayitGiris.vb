Public Class KayitGiris

    ''' <summary>
    ''' The row being edited, or Nothing for a new guest.
    ''' </summary>
    Private dSatir As vkKBS.KisiRow

    Public Sub New()
        MyBase.New()

        'Bu çağrı, Windows Form Tasarımcısı için komut aracılığıyla gereklidir.
        InitializeComponent()

        Uyrugu.DataSource = glbUlkeler.Ulke
        KimlikBelgesiTuru.DataSource = glbUlkeler.KimlikBelgesiTuru
        Cinsiyet.DataSource = glbUlkeler.Cinsiyet
        MedeniHali.DataSource = glbUlkeler.MedeniHal
    End Sub

    ''' <summary>
    ''' Opens the form for a new guest (Nothing) or for a row of PKAYITCLASS.DATASET.Kisi. Each
    ''' field control is named after its Kisi column.
    ''' </summary>
    Public Shadows Function ShowDialog(ByVal satir As vkKBS.KisiRow) As MsgBoxResult
        dSatir = satir
        For Each k As DataColumn In PKAYITCLASS.DATASET.Kisi.Columns
            Dim c As Control = Controls(k.ColumnName)
            Dim s As String = ""
            If Not satir Is Nothing Then s = Convert.ToString(satir(k))
            If TypeOf c Is kntTextKutu Then
                CType(c, kntTextKutu).Text = s
            ElseIf TypeOf c Is ComboBox Then
                If s = "" Then CType(c, ComboBox).SelectedIndex = 0 Else CType(c, ComboBox).SelectedValue = s
            ElseIf TypeOf c Is scmTarih Then
                If s = "" Then CType(c, scmTarih).Value = DBNull.Value Else CType(c, scmTarih).Value = Date.ParseExact(s, CType(c, scmTarih).CustomFormat, System.Globalization.CultureInfo.InvariantCulture)
            ElseIf TypeOf c Is kntSayTxtKutu Then
                CType(c, kntSayTxtKutu).Value = CDec(Val(s))
            End If
        Next
        If satir Is Nothing Then GelisTarihi.Value = Now
        Return MyBase.ShowDialog()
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

    ''' <summary>
    ''' Every column gets a string ("" when empty), since TekKisiKontrol reads them with CStr.
    ''' Dates are written with the invariant culture in the control's CustomFormat, the text
    ''' forms the rules read. On a failed check the message is shown and the form stays open.
    ''' </summary>
    Private Sub tusKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusKaydet.Click
        Dim tablo As vkKBS.KisiDataTable = PKAYITCLASS.DATASET.Kisi
        Dim satir As vkKBS.KisiRow = tablo.NewRow()
        Dim msj As String = ""
        Dim no As Integer = 0

        For Each r As DataRow In tablo.Rows
            no = Math.Max(no, CInt(Val(r("SiraNo"))))
        Next
        satir("SiraNo") = CStr(no + 1)
        If Not dSatir Is Nothing Then satir("SiraNo") = dSatir("SiraNo")

        For Each k As DataColumn In tablo.Columns
            Dim c As Control = Controls(k.ColumnName)
            If TypeOf c Is kntTextKutu Then
                satir(k) = Trim(CType(c, kntTextKutu).Text)
            ElseIf TypeOf c Is ComboBox Then
                satir(k) = Convert.ToString(CType(c, ComboBox).SelectedValue)
            ElseIf TypeOf c Is scmTarih Then
                satir(k) = ""
                If Not CType(c, scmTarih).Value Is Nothing Then satir(k) = CDate(CType(c, scmTarih).Value).ToString(CType(c, scmTarih).CustomFormat, System.Globalization.CultureInfo.InvariantCulture)
            End If
        Next
        satir("VerilenOdaNo") = CStr(VerilenOdaNo.Value)

        If Not PXML_KONTROL.TekKisiKontrol(satir, msj) Then
            MsgBox(msj)
            Return
        End If
        If dSatir Is Nothing Then
            tablo.Rows.Add(satir)
        Else
            dSatir.ItemArray = satir.ItemArray
        End If
        Me.Close()
    End Sub

    Private Sub tusCikis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tusCikis.Click
        Me.Close()
    End Sub
End Class
