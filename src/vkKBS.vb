''' <summary>
''' Typed data set of the code tables (Ulke, KimlikBelgesiTuru, Cinsiyet, MedeniHal: Kod key, Adi)
''' and of the guest list (Kisi). Kisi's columns are strings, in the attribute order that
''' XML_Kontrol.DATASET_DOC reads by position, so that the data set inferred from a guest file
''' merges into it.
''' </summary>
Public Class vkKBS
    Inherits DataSet

    Public ReadOnly Ulke As New KodDataTable("Ulke")
    Public ReadOnly KimlikBelgesiTuru As New KodDataTable("KimlikBelgesiTuru")
    Public ReadOnly Cinsiyet As New KodDataTable("Cinsiyet")
    Public ReadOnly MedeniHal As New KodDataTable("MedeniHal")
    Public ReadOnly Kisi As New KisiDataTable

    Public Sub New()
        MyBase.New("vkKBS")
        Tables.AddRange(New DataTable() {Ulke, KimlikBelgesiTuru, Cinsiyet, MedeniHal, Kisi})
    End Sub

    Public Class KodDataTable
        Inherits DataTable

        Public Sub New(ByVal ad As String)
            MyBase.New(ad)
            PrimaryKey = New DataColumn() {Columns.Add("Kod", GetType(String))}
            Columns.Add("Adi", GetType(String))
        End Sub

        Public Function FindByKod(ByVal Kod As String) As DataRow
            Return Rows.Find(Kod)
        End Function
    End Class

    Public Class KisiDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Kisi")
            For Each ad As String In ("SiraNo TCKimlikNo Adi Soyadi BabaAdi AnaAdi DogumYeri DogumTarihi Uyrugu " & _
                    "KimlikBelgesiTuru KimlikSeriNo NufusaKayitliOlduguIl NufusaKayitliOlduguIlce " & _
                    "NufusaKayitliOlduguMahalle NufusCilt NufusAileSira NufusSiraNo Cinsiyet MedeniHali Isi " & _
                    "IkametAdresi GelisTarihi AyrilisTarihi VerilenOdaNo AracPlakaNo").Split(" "c)
                Columns.Add(ad, GetType(String))
            Next
            PrimaryKey = New DataColumn() {Columns("SiraNo")}
        End Sub

        Protected Overrides Function GetRowType() As Type
            Return GetType(KisiRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New KisiRow(builder)
        End Function
    End Class

    Public Class KisiRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
    End Class

End Class
