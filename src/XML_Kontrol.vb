' Turns guest registration data into a single XML document: a Konaklama header with one Kisi
' element per person. The data comes from an Excel sheet (XLS_XML), an XML file (XML_DOC) or a
' vkKBS dataset (DATASET_DOC). DOC_Kontrol then reads that document into a DataSet, checks the
' header and, through KisiKontrol, every person row. Failures are written to the report file at
' txtPath, and the rows are merged into the caller's vkKBS only when no check failed.
' TekKisiKontrol runs the same field rules on one row but stops at the first failure and returns
' its message instead of writing the report. The shared hataVarmi flag and the report file tie the
' checking methods together, so DOC_Kontrol must be the entry point for a full check.
Imports System.IO
Imports System.Text

Public Class XML_Kontrol

    ''' <summary>
    ''' Set by HataSatiriYaz and by a row that fails in KisiKontrol, and reset at the start of
    ''' DOC_Kontrol.
    ''' </summary>
    Public hataVarmi As Boolean
    ''' <summary>
    ''' Path of the plain-text error report. DOC_Kontrol deletes it at the start of each run;
    ''' HataSatiriYaz and the exception branch of KisiKontrol create it with a heading line on first
    ''' use and append to it after that.
    ''' </summary>
    Public txtPath As String

    ''' <summary>
    ''' Builds the report path from the program folder in Giris.glbPrgAdres, so the XML subfolder
    ''' there must exist before anything is written.
    ''' </summary>
    Public Sub New()
        hataVarmi = False
        txtPath = String.Format("{0}\XML\Hatalar.txt", Giris.glbPrgAdres)
    End Sub

    ''' <summary>
    ''' Reads the first sheet of the workbook at pyol and builds the registration XML from it. The
    ''' XML is loaded into Doc and also saved as XML\XLS.XML under the program folder. On success
    ''' pyol is overwritten with that saved path. Returns False after showing a message box when
    ''' anything fails.
    ''' </summary>
    Public Function XLS_XML(ByRef pyol As String, ByRef Doc As System.Xml.XmlDocument) As Boolean
        Dim myExcel As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim objWB As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim row As Integer

        row = 0
        Dim strXML As New System.Text.StringBuilder

        Try
            ' Starts a new Excel instance through COM; the Finally block closes the workbook and
            ' quits this instance on every path.
            myExcel = CreateObject("Excel.Application")
            objWB = myExcel.Workbooks.Open(pyol)

            ' Excel collections are 1-based, so index 1 is the first sheet in the workbook.
            Dim worksheet1 As Microsoft.Office.Interop.Excel.Worksheet = objWB.Worksheets(1)

            'Excel sayfa indeksi 1 den başlar

            row = 1

            ' The text is held in a .NET string, so this declaration does not decode anything
            ' here; it only names the code page used when the file is saved below.
            strXML.Append("<?xml version=""1.0"" encoding=""iso-8859-9""?>")

            ' A processing instruction named hash. XML_DOC rejects any document whose hash
            ' instruction is missing or has an empty value, so generated documents always carry
            ' one.
            strXML.Append("<?hash 99999?>")

            strXML.Append("<Konaklama ")
            strXML.Append("TesisKodu=""" + Giris.glbTesisKodu + """ ")
            ' Builds the creation time as YYYY-MM-DD HH:MM:SS with zero padding, the same fixed
            ' layout that KntDate parses by character position.
            strXML.Append("Tarih=""" & Now.Year.ToString & "-" & Now.Month.ToString.PadLeft(2, "0"c) & "-" & Now.Day.ToString.PadLeft(2, "0"c) & " " & Now.Hour.ToString.PadLeft(2, "0"c) & ":" & Now.Minute.ToString.PadLeft(2, "0"c) & ":" & Now.Second.ToString.PadLeft(2, "0"c) & """ ")
            strXML.Append("GonderenProgram=""JGNK_XLS"" ")
            strXML.Append("GonderenProgramVersiyon=""" + Giris.GetConfigValue("etkSurumNo.Text") + """>")

            ' Row 1 is the heading row and is skipped, because the loop increments row before
            ' reading any cells. Reading stops at the first row whose column A cell is empty, so a
            ' blank row in the middle cuts off all rows below it.
            Do

                row = row + 1

                'Satır boşsa çık
                If worksheet1.Cells(row, 1).value Is Nothing Then
                    Exit Do
                End If

                strXML.Append("<Kisi ")
                ' SiraNo comes from the sheet position, not from the cells. Data in sheet rows 2,
                ' 3 and 4 becomes SiraNo 1, 2 and 3. Column A is only used as the end marker and
                ' is never copied.
                strXML.Append("SiraNo=""" & (row - 1).ToString & """ ")
                ' Columns B through Y (2 to 25) map in order to TCKimlikNo through AracPlakaNo.
                ' Each value is escaped by XmlDeger so quotes, ampersands and angle brackets
                ' cannot break the attribute.
                strXML.Append("TCKimlikNo=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 2).value)) & """ ")
                strXML.Append("Adi=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 3).value)) & """ ")
                strXML.Append("Soyadi=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 4).value)) & """ ")
                strXML.Append("BabaAdi=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 5).value)) & """ ")
                strXML.Append("AnaAdi=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 6).value)) & """ ")
                strXML.Append("DogumYeri=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 7).value)) & """ ")
                strXML.Append("DogumTarihi=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 8).value)) & """ ")
                strXML.Append("Uyrugu=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 9).value)) & """ ")
                strXML.Append("KimlikBelgesiTuru=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 10).value)) & """ ")
                strXML.Append("KimlikSeriNo=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 11).value)) & """ ")
                strXML.Append("NufusaKayitliOlduguIl=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 12).value)) & """ ")
                strXML.Append("NufusaKayitliOlduguIlce=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 13).value)) & """ ")
                strXML.Append("NufusaKayitliOlduguMahalle=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 14).value)) & """ ")
                strXML.Append("NufusCilt=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 15).value)) & """ ")
                strXML.Append("NufusAileSira=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 16).value)) & """ ")
                strXML.Append("NufusSiraNo=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 17).value)) & """ ")
                strXML.Append("Cinsiyet=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 18).value)) & """ ")
                strXML.Append("MedeniHali=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 19).value)) & """ ")
                strXML.Append("Isi=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 20).value)) & """ ")
                strXML.Append("IkametAdresi=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 21).value)) & """ ")

                strXML.Append("GelisTarihi=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 22).value)) & """ ")
                strXML.Append("AyrilisTarihi=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 23).value)) & """ ")
                strXML.Append("VerilenOdaNo=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 24).value)) & """ ")
                strXML.Append("AracPlakaNo=""" & XmlDeger(Convert.ToString(worksheet1.Cells(row, 25).value)) & """")
                strXML.Append("/>")

            Loop

            strXML.Append("</Konaklama>")

            ' Whitespace-only nodes are dropped. Normalization makes the reader normalize
            ' attribute values and reject characters outside the XML character range; such an
            ' error lands in the Catch block.
            Dim xread As New System.Xml.XmlTextReader(New System.IO.StringReader(strXML.ToString()))
            xread.WhitespaceHandling = System.Xml.WhitespaceHandling.None
            xread.Normalization = True

            ' Any parse error surfaces here as an exception, so neither the output file nor the
            ' changed pyol is produced for bad input.
            Doc.Load(xread)

            ' pyol is ByRef, so from this line on the caller sees the path of the saved XML
            ' instead of the workbook path.
            pyol = String.Format("{0}\XML\XLS.XML", Giris.glbPrgAdres)

            If File.Exists(pyol) Then
                File.Delete(pyol)
            End If

            Dim fs As FileStream
            fs = File.Create(pyol)

            ' Doc.InnerXml keeps the iso-8859-9 declaration, so the bytes are encoded in that same
            ' code page. Characters the code page cannot represent are replaced by the encoding's
            ' default fallback.
            Dim strbytes() As Byte = Text.Encoding.GetEncoding("iso-8859-9").GetBytes(Doc.InnerXml)
            fs.Write(strbytes, 0, strbytes.Length)
            fs.Close()

            ' The Finally block still runs after this Return, so Excel is shut down on success as
            ' well.
            Return True

        Catch ex As Exception
            MsgBox(" 'EXCEL' DOSYA OKUNURKEN HATA İLE KARŞILAŞILDI" & ControlChars.Cr & _
             " Üretilen Hata Mesajı :" & ControlChars.Cr & _
                ex.ToString())
        Finally
            ' The workbook is closed and Excel quit on both the success and failure paths.
            If Not objWB Is Nothing Then
                objWB.Close()
            End If
            If Not myExcel Is Nothing Then
                myExcel.Quit()
            End If
        End Try

        ' Reached only after the Catch block has shown the error message.
        Return False

    End Function

    ''' <summary>
    ''' Loads an XML file into Doc, then parses Doc's text a second time through a validating reader
    ''' against XML\KayitSema.xsd. During that pass it reads the hash processing instruction.
    ''' Returns False with a message for a missing schema, a parse error, a schema violation, any
    ''' other exception or an empty hash; Doc may already hold the loaded content even then.
    ''' </summary>
    Public Function XML_DOC(ByVal pYol As String, ByRef Doc As System.Xml.XmlDocument) As Boolean

        Try

            ' The file is always decoded as ISO-8859-9, whatever its own declaration says. It is
            ' closed also when loading fails.
            Using Reader As New System.IO.StreamReader(pYol, System.Text.Encoding.GetEncoding("iso-8859-9"))

                ' With no resolver, Load fetches no external DTDs or entities that the file refers
                ' to.
                Doc.XmlResolver = Nothing
                Doc.Load(Reader)

            End Using

            ' Stays empty unless a processing instruction named hash with a non-empty value is
            ' read. If several are present, the last one wins.
            Dim hashDegeri As String = ""

            Dim Context As New System.Xml.XmlParserContext(Nothing, Nothing, "", System.Xml.XmlSpace.Default)
            ' The second parse works on the text already loaded into Doc, not on the file. The
            ' empty parser context supplies no name table, namespace manager or base URI.
            Dim xmlNodeReader As New System.Xml.XmlValidatingReader(Doc.InnerXml, System.Xml.XmlNodeType.Document, Context)
            ' With no resolver at all the reader also skips the schemas added below, so it gets one
            ' that knows no addresses: nothing outside is fetched.
            xmlNodeReader.XmlResolver = New System.Xml.Resolvers.XmlPreloadedResolver(System.Xml.Resolvers.XmlKnownDtds.None)

            ' This resolver is given only to the schema collection, to resolve any include or
            ' import inside KayitSema.xsd. It is separate from the document reader's resolver
            ' above.
            Dim resolver As New System.Xml.XmlUrlResolver
            Dim xmlSchemaCollection As New System.Xml.Schema.XmlSchemaCollection()

            'Programın kurulduğu pathdeki XML\KayitSema.xsd dosyasına bakıyor...
            If File.Exists(String.Format("{0}\XML\KayitSema.xsd", Giris.glbPrgAdres)) Then
                ' Lets the schema resolver send the current Windows user's credentials if an
                ' included schema location needs them.
                resolver.Credentials = System.Net.CredentialCache.DefaultCredentials
                Using semaOkuyucu As New System.Xml.XmlTextReader(String.Format("{0}\XML\KayitSema.xsd", Giris.glbPrgAdres))
                    xmlSchemaCollection.Add(Nothing, semaOkuyucu, resolver)
                End Using
            Else
                MsgBox("ŞEMA OLARAK KULLANILAN DOSYA ('XML\KayitSema.xsd') BULUNAMADI. İŞLEME DEVAM EDİLEMİYOR")
                Return False
            End If

            ' SemaKontrol throws on the first validation event, so the first mismatch ends the
            ' loop and is caught as XmlSchemaException below.
            AddHandler xmlNodeReader.ValidationEventHandler, AddressOf Me.SemaKontrol
            xmlNodeReader.ValidationType = Xml.ValidationType.Schema

            xmlNodeReader.Schemas.Add(xmlSchemaCollection)

            ' Reading to the end is what drives the validation. For a processing instruction,
            ' LocalName is its target name and Value is the text after that name.
            Do While xmlNodeReader.Read()
                If xmlNodeReader.LocalName = "hash" Then
                    hashDegeri = xmlNodeReader.Value
                End If
            Loop

            ' A document that passed the schema is still refused when it has no hash value.
            If hashDegeri = "" Then
                MsgBox("HASH DEĞERİ HATALI VEYA EKSİK OLDUĞU İÇİN İŞLEME DEVAM EDİLEMİYOR")
                Return False
            End If

        Catch ex As Xml.XmlException
            MsgBox(" XML YAPISINDA HATA BULUNMAKTADIR" & ControlChars.Cr & _
            " Üretilen Hata Mesajı :" & ControlChars.Cr & _
               ex.ToString())

            Return False

        Catch exc As Xml.Schema.XmlSchemaException
            ' Catches the exception thrown from SemaKontrol, as well as schema errors raised while
            ' the schema collection was compiled.
            MsgBox(" XML YAPISI İSTENEN ŞEMAYA UYMAMAKTADIR" & ControlChars.Cr & _
            " Üretilen Hata Mesajı :" & ControlChars.Cr & _
               exc.ToString())
            Return False

        Catch ex As Exception
            MsgBox(" ÖNGÖRÜLMEYEN HATA OLUŞTU" & ControlChars.Cr & _
            " Üretilen Hata Mesajı :" & ControlChars.Cr & _
              ex.ToString())

            Return False

        End Try

        ' Reached only when the schema is present, validation raised no event and a non-empty hash
        ' was found.
        Return True

    End Function

    ''' <summary>
    ''' Builds the same Konaklama/Kisi XML as XLS_XML, but from the Kisi table of a vkKBS dataset,
    ''' and loads it into pdoc. Unlike XLS_XML it does not save a file. Returns False with a message
    ''' on any exception.
    ''' </summary>
    Public Function DATASET_DOC(ByVal pDs As vkKBS, ByVal pdoc As System.Xml.XmlDocument) As Boolean
        Try

            Dim strXML As New System.Text.StringBuilder

            strXML.Append("<?xml version=""1.0"" encoding=""iso-8859-9""?>")

            strXML.Append("<?hash 99999?>")

            strXML.Append("<Konaklama ")
            strXML.Append("TesisKodu=""" + Giris.glbTesisKodu + """ ")
            strXML.Append("Tarih=""" & Now.Year.ToString & "-" & Now.Month.ToString.PadLeft(2, "0"c) & "-" & Now.Day.ToString.PadLeft(2, "0"c) & " " & Now.Hour.ToString.PadLeft(2, "0"c) & ":" & Now.Minute.ToString.PadLeft(2, "0"c) & ":" & Now.Second.ToString.PadLeft(2, "0"c) & """ ")
            strXML.Append("GonderenProgram=""JGNK_XML"" ")
            strXML.Append("GonderenProgramVersiyon=""" + Giris.GetConfigValue("etkSurumNo.Text") + """>")

            ' Fields are read by column position 0 to 24, so the Kisi table's column order must
            ' match this attribute order. Object_String turns DBNull into an empty string, so a
            ' missing value becomes an empty attribute.
            For Each drow As vkKBS.KisiRow In pDs.Kisi.Rows
                strXML.Append("<Kisi ")
                ' Unlike the sheet path, SiraNo is taken from the row's own first column rather
                ' than from its position. KisiKontrol renumbers it anyway before any merge.
                strXML.Append("SiraNo=""" & XmlDeger(Object_String(drow(0))) & """ ")
                strXML.Append("TCKimlikNo=""" & XmlDeger(Object_String(drow(1))) & """ ")
                strXML.Append("Adi=""" & XmlDeger(Object_String(drow(2))) & """ ")
                strXML.Append("Soyadi=""" & XmlDeger(Object_String(drow(3))) & """ ")
                strXML.Append("BabaAdi=""" & XmlDeger(Object_String(drow(4))) & """ ")
                strXML.Append("AnaAdi=""" & XmlDeger(Object_String(drow(5))) & """ ")
                strXML.Append("DogumYeri=""" & XmlDeger(Object_String(drow(6))) & """ ")
                strXML.Append("DogumTarihi=""" & XmlDeger(Object_String(drow(7))) & """ ")
                strXML.Append("Uyrugu=""" & XmlDeger(Object_String(drow(8))) & """ ")
                strXML.Append("KimlikBelgesiTuru=""" & XmlDeger(Object_String(drow(9))) & """ ")
                strXML.Append("KimlikSeriNo=""" & XmlDeger(Object_String(drow(10))) & """ ")
                strXML.Append("NufusaKayitliOlduguIl=""" & XmlDeger(Object_String(drow(11))) & """ ")
                strXML.Append("NufusaKayitliOlduguIlce=""" & XmlDeger(Object_String(drow(12))) & """ ")
                strXML.Append("NufusaKayitliOlduguMahalle=""" & XmlDeger(Object_String(drow(13))) & """ ")
                strXML.Append("NufusCilt=""" & XmlDeger(Object_String(drow(14))) & """ ")
                strXML.Append("NufusAileSira=""" & XmlDeger(Object_String(drow(15))) & """ ")
                strXML.Append("NufusSiraNo=""" & XmlDeger(Object_String(drow(16))) & """ ")
                strXML.Append("Cinsiyet=""" & XmlDeger(Object_String(drow(17))) & """ ")
                strXML.Append("MedeniHali=""" & XmlDeger(Object_String(drow(18))) & """ ")
                strXML.Append("Isi=""" & XmlDeger(Object_String(drow(19))) & """ ")
                strXML.Append("IkametAdresi=""" & XmlDeger(Object_String(drow(20))) & """ ")

                strXML.Append("GelisTarihi=""" & XmlDeger(Object_String(drow(21))) & """ ")
                strXML.Append("AyrilisTarihi=""" & XmlDeger(Object_String(drow(22))) & """ ")
                strXML.Append("VerilenOdaNo=""" & XmlDeger(Object_String(drow(23))) & """ ")
                strXML.Append("AracPlakaNo=""" & XmlDeger(Object_String(drow(24))) & """")
                strXML.Append("/>")

            Next

            strXML.Append("</Konaklama>")

            Dim xread As New System.Xml.XmlTextReader(New System.IO.StringReader(strXML.ToString()))
            xread.WhitespaceHandling = System.Xml.WhitespaceHandling.None
            xread.Normalization = True

            ' pdoc is a reference to the caller's document, so the loaded content is visible to
            ' the caller even though the parameter is ByVal.
            pdoc.Load(xread)

            Return True

        Catch ex As Exception
            MsgBox(" ÖNGÖRÜLMEYEN HATA OLUŞTU" & ControlChars.Cr & _
            " Üretilen Hata Mesajı :" & ControlChars.Cr & _
              ex.ToString())

            Return False

        End Try
    End Function

#Region " Kontroller "

    '/// <summary>
    '/// DocXML ile Gelen Tüm XML datasetine çevirilir ve burada kontrol edilir.
    '/// </summary>
    '/// <param name="Doc">Kontrol Edilecek Doc</param>
    '/// <param name="pVk">Kontrol Edilecek Dataset</param>
    '/// <returns>False Veriyorsa Hata , True Veriyorsa Dataset Doğrudur</returns>
    Public Function DOC_Kontrol(ByRef Doc As System.Xml.XmlDocument, ByRef pVk As vkKBS) As Boolean
        ' Full check of a loaded document: header fields first, then every Kisi row. The result is
        ' True only when nothing was reported, and only then are the rows merged into pVk. The
        ' flag must be cleared here because every later step only ever sets it.
        hataVarmi = False

        Dim msj As String

        ' Each run starts a fresh report, so the file never mixes errors from two runs.
        If File.Exists(txtPath) Then
            File.Delete(txtPath)
        End If

        Try
            Dim stread As New StringReader(Doc.InnerXml)

            Dim XmlRead As New System.Xml.XmlTextReader(stread)
            ' Prevents the reader from fetching any external DTD or entity while the DataSet reads
            ' the text.
            XmlRead.XmlResolver = Nothing

            Dim ds As New DataSet()
            ' Auto mode infers the tables from the XML itself. The code treats table 0 as the
            ' Konaklama header and table 1 as the Kisi rows. A header attribute missing from the
            ' document leaves no column, so looking it up throws and the general handler reports
            ' it.
            ds.ReadXml(XmlRead, XmlReadMode.Auto)

            ' Başlık Kontrolleri

            If KntNumber(ds.Tables(0).Rows(0)("TesisKodu"), True, False, 15, msj) = False Then
                ' TesisKodu must be present, numeric and at most 15 digits long; only if all three
                ' hold is it compared with the program's own code.
                HataSatiriYaz(False, ds.Tables(0).Rows(0), "TesisKodu", msj)
            Else
                'Programda tanımlanmış tesis kodu ile gelen kodu kontrol et...
                If CStr(ds.Tables(0).Rows(0)("TesisKodu")).Trim <> Giris.glbTesisKodu Then
                    ' The comparison uses the trimmed text, so extra spaces around an otherwise
                    ' matching code are accepted.
                    msj = "Programda tanımlanmış olan tesis kodu farklı:" & Giris.glbTesisKodu
                    HataSatiriYaz(False, ds.Tables(0).Rows(0), "TesisKodu", msj)
                End If
            End If

            ' The two sender fields only need to be present and at most 80 characters long; their
            ' content is not checked.
            If KntString(ds.Tables(0).Rows(0)("GonderenProgram"), True, 80, msj) = False Then
                HataSatiriYaz(False, ds.Tables(0).Rows(0), "GonderenProgram", msj)
            End If

            If KntString(ds.Tables(0).Rows(0)("GonderenProgramVersiyon"), True, 80, msj) = False Then
                HataSatiriYaz(False, ds.Tables(0).Rows(0), "GonderenProgramVersiyon", msj)
            End If

            ' A document with no Kisi element has no second table, so only the header is checked
            ' and an empty document can still pass.
            If ds.Tables.Count > 1 Then
                KisiKontrol(ds, 1, "")
            End If

            ' The merge happens only after all rows were checked, so pVk never receives part of a
            ' document that failed. The merged rows carry the SiraNo values renumbered by
            ' KisiKontrol.
            If hataVarmi = False Then
                pVk.Merge(ds)
            End If

            Return (hataVarmi = False)

        Catch exc As Data.ConstraintException
            ' A ConstraintException raised while reading or merging is reported as clashing person
            ' sequence numbers, for example when several rows share one SiraNo.
            MsgBox(" KİŞİ SIRA NUMARASI ALANINDA UYUMSUZLUK BULUNMAKTADIR" & ControlChars.Cr & _
            " Her Kişi Kaydı İçin Ayrı Sıra Numarası Olmalıdır" & ControlChars.Cr & _
            "Eğer Kullandığınız Program Müşteri Sıra Numrasını, Kişi Sıra Numarası Olarak Kullanıyor ve Aynı Müşteri Birden Fazla Odada Kalıyor İse Lütfen Düzeltiniz!! Üretilen Hata Mesajı :" & ControlChars.Cr & _
              exc.ToString())
            Return False

        Catch ex As Exception

            MsgBox(" ÖNGÖRÜLMEYEN HATA OLUŞTU" & ControlChars.Cr & _
            " Üretilen Hata Mesajı :" & ControlChars.Cr & _
             ex.ToString())
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Records one failure and sets hataVarmi. With Kisi True, drow is a person row and one
    ''' fixed-width line is written with row number, room, names, field label, value and message.
    ''' With Kisi False, drow is the header row and a header line plus a blank line is written. The
    ''' file is opened and closed on every call.
    ''' </summary>
    Private Sub HataSatiriYaz(ByVal Kisi As Boolean, ByVal drow As DataRow, ByVal AlanAdi As String, Optional ByVal mesaj As String = "")
        'Hata var mı diye bir işaretçi koy
        hataVarmi = True

        Dim fStream As StreamWriter

        If File.Exists(txtPath) = False Then
            'Dosya yoksa oluştur
            fStream = File.CreateText(txtPath)
            ' The heading is written only when the file is created, so it appears once per report.
            fStream.WriteLine("BELİRLENEN HATALAR AŞAĞIDA LİSTELENMİŞTİR:")
            fStream.WriteLine("")
            fStream.Flush()
            fStream.Close()
        End If

        ' drow("SiraNo") here is the number assigned by KisiKontrol, not the incoming one.
        If Kisi Then
            fStream = File.AppendText(txtPath)

            ' A DBNull field (an attribute missing from this row) is written as "". PadRight never
            ' shortens, so long values push the later columns out of line.
            fStream.WriteLine(CStr("Satır No:" & drow("SiraNo")).PadRight(22, " "c) & _
                            " Oda No:" & Convert.ToString(drow("VerilenOdaNo")).PadRight(10, " "c) & _
                            "Adı:" & Convert.ToString(drow("Adi")).PadRight(25, " "c) & _
                            "Soyadı:" & Convert.ToString(drow("Soyadi")).PadRight(25, " "c) & _
                            " Hatalı Alan:" & Ad(AlanAdi).PadRight(35, " "c) & _
                            " Değeri:" & Convert.ToString(drow(AlanAdi)).PadRight(25, " "c) & _
                            " Açıklama:" & mesaj)

        Else
            ' Uses CStr on the header value, which throws for a DBNull value, unlike the person
            ' branch that uses Convert.ToString.
            fStream = File.AppendText(txtPath)
            fStream.WriteLine("Dosyanın Başlığındaki Hatalı Alan:" & Ad(AlanAdi).PadRight(35, " "c) & _
                          " Değeri:" & CStr(drow(AlanAdi)).PadRight(25, " "c) & _
                          " Açıklama:" & mesaj)
            fStream.WriteLine("")
        End If

        fStream.Flush()
        fStream.Close()
    End Sub

    ''' <summary>
    ''' Before any check, SiraNo is renumbered 1..n in row order, so the report and the later merge
    ''' use these numbers, not the incoming ones. Every check runs, so one row can add several
    ''' report lines. An exception inside a row writes one general line, counts as an error and
    ''' moves on to the next row. The return value is always False, so callers read hataVarmi
    ''' instead.
    ''' </summary>
    Private Function KisiKontrol(ByVal pDs As DataSet, ByVal pTableNo As Integer, ByRef pMesaj As String) As Boolean
        Dim drow As DataRow

        ' Running row counter. It becomes each row's new SiraNo and is also the number shown in
        ' the general error line when a row throws.
        Dim sno As Integer = 0
        Dim msj As String

        For Each drow In pDs.Tables(pTableNo).Rows
            Try

                ' Renumbering happens before the checks, so every report line already shows the
                ' new number. For example, incoming SiraNo values 7, 7 and 9 become 1, 2 and 3.
                sno += 1
                drow.BeginEdit()
                drow("SiraNo") = sno
                drow.EndEdit()

                ' Uyrugu must be non-blank, at most 5 characters and free of leading or trailing
                ' spaces. When only the space test fails, KntString has left msj empty, so a fixed
                ' message is put in its place.
                If KntString(drow("Uyrugu"), True, 5, msj) = False OrElse CStr(drow("Uyrugu")).Trim <> drow("Uyrugu") Then
                    If msj.Trim.Length = 0 Then
                        msj = "Kod değerlerinden farklı değer girilmiş veya boşluk bulunmaktadır."
                    End If
                    HataSatiriYaz(True, drow, "Uyrugu", msj)
                Else
                    'Kod Tablosunda yer almayan Ülke girdisi için hata yazıyoruz
                    If IsNothing(Giris.glbUlkeler.Ulke.FindByKod(CStr(drow("Uyrugu")))) Then
                        ' Runs only when the format check passed. The code must exist in the Ulke
                        ' reference table that Giris.glbUlkeler holds.
                        msj = "Referans tabloda yer alan kod değerlerinden farklı değer girilmiş."
                        HataSatiriYaz(True, drow, "Uyrugu", msj)
                    End If
                End If

                ' TCKimlikNo is required only when the trimmed Uyrugu is exactly TC. Any value
                ' that is present must still be an 11-digit number, whatever the country.
                If (KntNumber(drow("TCKimlikNo"), CStr(drow("Uyrugu")).Trim = "TC", True, 11, msj) = False) Then
                    HataSatiriYaz(True, drow, "TCKimlikNo", msj)
                End If

                If KntString(drow("Adi"), True, 80, msj) = False Then
                    HataSatiriYaz(True, drow, "Adi", msj)
                End If

                If KntString(drow("Soyadi"), True, 80, msj) = False Then
                    HataSatiriYaz(True, drow, "Soyadi", msj)
                End If

                ' Father's and mother's names are required only for TC; for anyone else they may
                ' be blank but are still limited to 80 characters.
                If KntString(drow("BabaAdi"), drow("Uyrugu") = "TC", 80, msj) = False Then
                    HataSatiriYaz(True, drow, "BabaAdi", msj)
                End If

                If KntString(drow("AnaAdi"), drow("Uyrugu") = "TC", 80, msj) = False Then
                    HataSatiriYaz(True, drow, "AnaAdi", msj)
                End If

                ' KntBool only requires a single non-blank character; the real check is the lookup
                ' in the Cinsiyet reference table that follows.
                If KntBool(drow("Cinsiyet"), True, "E", msj) = False Then
                    HataSatiriYaz(True, drow, "Cinsiyet", msj)
                Else
                    'Kod Tablosunda yer almayan değer girildi ise hata yazıyoruz
                    If IsNothing(Giris.glbUlkeler.Cinsiyet.FindByKod(CStr(drow("Cinsiyet")))) Then
                        msj = "Referans tabloda yer alan kod değerlerinden farklı değer girilmiş."
                        HataSatiriYaz(True, drow, "Cinsiyet", msj)
                    End If
                End If

                ' Marital status is optional, so the reference lookup runs only for a value that
                ' is not blank after trimming.
                If IsNothing(drow("MedeniHali")) = False AndAlso CStr(drow("MedeniHali")).Trim.Length > 0 Then
                    If IsNothing(Giris.glbUlkeler.MedeniHal.FindByKod(CStr(drow("MedeniHali")))) Then
                        msj = "Referans tabloda yer alan kod değerlerinden farklı değer girilmiş."
                        HataSatiriYaz(True, drow, "MedeniHali", msj)
                    End If
                End If

                ' The identity document type is a one-character code that must also exist in the
                ' KimlikBelgesiTuru reference table.
                If KntString(drow("KimlikBelgesiTuru"), True, 1, msj) = False Then
                    HataSatiriYaz(True, drow, "KimlikBelgesiTuru", msj)
                Else
                    If IsNothing(Giris.glbUlkeler.KimlikBelgesiTuru.FindByKod(CStr(drow("KimlikBelgesiTuru")))) Then
                        msj = "Referans tabloda yer alan kod değerlerinden farklı değer girilmiş."
                        HataSatiriYaz(True, drow, "KimlikBelgesiTuru", msj)
                    End If
                End If
                If KntString(drow("KimlikSeriNo"), True, 20, msj) = False Then
                    HataSatiriYaz(True, drow, "KimlikSeriNo", msj)
                End If

                If KntString(drow("NufusaKayitliOlduguIl"), False, 80, msj) = False Then
                    HataSatiriYaz(True, drow, "NufusaKayitliOlduguIl", msj)
                End If

                If KntString(drow("NufusaKayitliOlduguIlce"), False, 80, msj) = False Then
                    HataSatiriYaz(True, drow, "NufusaKayitliOlduguIlce", msj)
                End If

                If KntString(drow("NufusaKayitliOlduguMahalle"), False, 80, msj) = False Then
                    HataSatiriYaz(True, drow, "NufusaKayitliOlduguMahalle", msj)
                End If

                ' The three registry numbers are optional, but a value that is present must be
                ' numeric and at most 15 characters long.
                If (KntNumber(drow("NufusCilt"), False, False, 15, msj) = False) Then
                    HataSatiriYaz(True, drow, "NufusCilt", msj)
                End If

                If KntNumber(drow("NufusAileSira"), False, False, 15, msj) = False Then
                    HataSatiriYaz(True, drow, "NufusAileSira", msj)
                End If

                If KntNumber(drow("NufusSiraNo"), False, False, 15, msj) = False Then
                    HataSatiriYaz(True, drow, "NufusSiraNo", msj)
                End If

                ' Birth date is required and is read as date only, from the first 10 characters in
                ' YYYY-MM-DD form.
                If KntDate(drow("DogumTarihi"), True, False, False, False, msj) = False Then
                    HataSatiriYaz(True, drow, "DogumTarihi", msj)
                End If

                If (KntString(drow("DogumYeri"), False, 80, msj) = False) Then
                    HataSatiriYaz(True, drow, "DogumYeri", msj)

                End If

                If KntString(drow("IkametAdresi"), True, 255, msj) = False Then
                    HataSatiriYaz(True, drow, "IkametAdresi", msj)
                End If

                If KntString(drow("Isi"), False, 80, msj) = False Then
                    HataSatiriYaz(True, drow, "Isi", msj)
                End If

                If KntString(drow("VerilenOdaNo"), False, 15, msj) = False Then
                    HataSatiriYaz(True, drow, "VerilenOdaNo", msj)
                End If

                ' Arrival is required with the full YYYY-MM-DD HH:MM:SS layout. Departure below
                ' uses the same layout but may be blank.
                If KntDate(drow("GelisTarihi"), True, True, True, True, msj) = False Then
                    HataSatiriYaz(True, drow, "GelisTarihi", msj)
                End If

                If KntDate(drow("AyrilisTarihi"), False, True, True, True, msj) = False Then
                    HataSatiriYaz(True, drow, "AyrilisTarihi", msj)
                End If

                If KntString(drow("AracPlakaNo"), False, 20, msj) = False Then
                    HataSatiriYaz(True, drow, "AracPlakaNo", msj)
                End If

            Catch exy As Exception
                ' An unexpected exception in one row still counts as a failure. Only this one
                ' general line is written for the row, and the loop continues with the next row.
                hataVarmi = True

                If File.Exists(txtPath) = False Then
                    'Dosya yoksa oluştur
                    Dim fStream As StreamWriter = File.CreateText(txtPath)

                    fStream.WriteLine("BELİRLENEN HATALAR AŞAĞIDA LİSTELENMİŞTİR:")
                    fStream.WriteLine("")
                    fStream.Flush()
                    fStream.Close()
                End If

                Dim fStream1 As StreamWriter = File.AppendText(txtPath)
                ' Identifies the row only by its new sequence number, followed by the exception
                ' message.
                fStream1.WriteLine(sno & ". KAYITTA HATA GENEL VAR : " & exy.Message)

                fStream1.Flush()
                fStream1.Close()
            End Try
        Next
        Return False
    End Function

    ''' <summary>
    ''' Checks one row with the same rules as KisiKontrol and in the same order, but stops at the
    ''' first failure. pMesaj gets the field label and the check message separated by a carriage
    ''' return; it stays empty on success. SiraNo is not renumbered here and no report file is
    ''' written. An exception returns False with its message.
    ''' </summary>
    Public Function TekKisiKontrol(ByVal drow As DataRow, ByRef pMesaj As String) As Boolean
        Dim msj As String

        pMesaj = ""
        Try
            ' When the format check passes, KntString leaves msj empty. The reference-table miss
            ' below therefore shows only the label line.
            If KntString(drow("Uyrugu"), True, 5, msj) = False OrElse CStr(drow("Uyrugu")).Trim <> drow("Uyrugu") Then
                pMesaj = Ad("Uyrugu") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            Else
                'Kod Tablosunda yer almayan Ülke girdisi için hata yazıyoruz
                If IsNothing(Giris.glbUlkeler.Ulke.FindByKod(CStr(drow("Uyrugu")))) Then
                    pMesaj = Ad("Uyrugu") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                    Return False
                End If
            End If

            If (KntNumber(drow("TCKimlikNo"), CStr(drow("Uyrugu")).Trim = "TC", True, 11, msj) = False) Then

                pMesaj = Ad("TCKimlikNo") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntString(drow("Adi"), True, 80, msj) = False Then
                pMesaj = Ad("Adi") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntString(drow("Soyadi"), True, 80, msj) = False Then
                pMesaj = Ad("Soyadi") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntString(drow("BabaAdi"), drow("Uyrugu") = "TC", 80, msj) = False Then
                pMesaj = Ad("BabaAdi") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntString(drow("AnaAdi"), drow("Uyrugu") = "TC", 80, msj) = False Then
                pMesaj = Ad("AnaAdi") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntBool(drow("Cinsiyet"), True, "E", msj) = False Then
                pMesaj = Ad("Cinsiyet") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            Else
                'Kod Tablosunda yer almayan değer girildi ise hata yazıyoruz
                If IsNothing(Giris.glbUlkeler.Cinsiyet.FindByKod(CStr(drow("Cinsiyet")))) Then
                    pMesaj = Ad("Cinsiyet") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                    Return False
                End If
            End If

            ' As in KisiKontrol, only a non-blank value is looked up in the reference table.
            If KntBool(drow("MedeniHali"), False, "E", msj) = False Then
                pMesaj = Ad("MedeniHali") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            Else
                ' Convert.ToString turns DBNull into an empty string, so a missing marital status
                ' skips the lookup instead of throwing.
                If Convert.ToString(drow("MedeniHali")).Trim.Length > 0 AndAlso IsNothing(Giris.glbUlkeler.MedeniHal.FindByKod(CStr(drow("MedeniHali")))) Then
                    pMesaj = Ad("MedeniHali") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                    Return False
                End If
            End If

            If KntString(drow("KimlikBelgesiTuru"), True, 1, msj) = False Then
                pMesaj = Ad("KimlikBelgesiTuru") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            Else
                If IsNothing(Giris.glbUlkeler.KimlikBelgesiTuru.FindByKod(CStr(drow("KimlikBelgesiTuru")))) Then
                    pMesaj = Ad("KimlikBelgesiTuru") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                    Return False
                End If
            End If

            If KntString(drow("KimlikSeriNo"), True, 20, msj) = False Then
                pMesaj = Ad("KimlikSeriNo") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntString(drow("NufusaKayitliOlduguIl"), False, 80, msj) = False Then
                pMesaj = Ad("NufusaKayitliOlduguIl") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntString(drow("NufusaKayitliOlduguIlce"), False, 80, msj) = False Then
                pMesaj = Ad("NufusaKayitliOlduguIlce") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntString(drow("NufusaKayitliOlduguMahalle"), False, 80, msj) = False Then
                pMesaj = Ad("NufusaKayitliOlduguMahalle") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If (KntNumber(drow("NufusCilt"), False, False, 15, msj) = False) Then
                pMesaj = Ad("NufusCilt") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntNumber(drow("NufusAileSira"), False, False, 15, msj) = False Then
                pMesaj = Ad("NufusAileSira") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntNumber(drow("NufusSiraNo"), False, False, 15, msj) = False Then
                pMesaj = Ad("NufusSiraNo") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntDate(drow("DogumTarihi"), True, False, False, False, msj) = False Then
                pMesaj = Ad("DogumTarihi") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If (KntString(drow("DogumYeri"), False, 80, msj) = False) Then
                pMesaj = Ad("DogumYeri") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntString(drow("IkametAdresi"), True, 255, msj) = False Then
                pMesaj = Ad("IkametAdresi") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntString(drow("Isi"), False, 80, msj) = False Then
                pMesaj = Ad("Isi") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntString(drow("VerilenOdaNo"), False, 15, msj) = False Then
                pMesaj = Ad("VerilenOdaNo") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntDate(drow("GelisTarihi"), True, True, True, True, msj) = False Then
                pMesaj = Ad("GelisTarihi") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntDate(drow("AyrilisTarihi"), False, True, True, True, msj) = False Then
                pMesaj = Ad("AyrilisTarihi") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            If KntString(drow("AracPlakaNo"), False, 20, msj) = False Then
                pMesaj = Ad("AracPlakaNo") & " Bilgisi Hatalı" & ControlChars.Cr & msj
                Return False
            End If

            ' Reached only when every check above passed.
            Return True

        Catch ex As Exception
            ' An exception, such as a column missing from the row, is reported as its own message
            ' with no field label.
            pMesaj = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Passes when a required value is non-blank and the value is no longer than max. Blankness is
    ''' judged on the trimmed text, but the length limit counts surrounding spaces too. A DBNull
    ''' value converts to an empty string, so a missing attribute counts as blank.
    ''' </summary>
    Private Function KntString(ByVal obj As Object, ByVal gerekli As Boolean, ByVal max As Integer, ByRef msj As String) As Boolean
        Dim Value As String
        msj = ""

        ' IsNothing is False for DBNull, so a DBNull value goes through ToString and becomes an
        ' empty string.
        If IsNothing(obj) = False Then Value = obj.ToString() Else Value = ""

        If gerekli And Value.Trim.Length = 0 Then
            msj = "Zorunlu olduğu halde boş bırakılmış."
            Return False
        End If
        ' An optional blank value also gets here and passes, because its length is within any
        ' non-negative max.
        If Value.Length > max Then
            msj = max & " Karakterden fazla bilgi girilmiş."
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks in this order: required and blank fails, optional and blank passes, then the value
    ''' must be numeric, then with tc set it must not be below 10000000000, and last it must be no
    ''' longer than max characters. For example, 12345 with tc set fails the 11-digit rule before
    ''' the length test runs.
    ''' </summary>
    Private Function KntNumber(ByVal obj As Object, ByVal gerekli As Boolean, ByVal tc As Boolean, ByVal max As Integer, ByRef msj As String) As Boolean
        Dim Value As String
        msj = ""

        If IsNothing(obj) = False Then Value = obj.ToString() Else Value = ""

        If gerekli And Value.Trim.Length = 0 Then
            msj = "Zorunlu olduğu halde boş bırakılmış."
            Return False
        End If
        ' An optional blank value returns here, so the numeric and length tests never run for it.
        If gerekli = False And Value.Trim.Length = 0 Then
            Return True
        End If
        If IsNumeric(Value) = False Then
            msj = "Sayısal olmayan değer girilmiş. Eğer bu alan cilt kodu ise '/'veya '-' karakterinin sol tarafı kullanılmalıdır."
            Return False
        End If
        ' Any value of 10 digits or fewer is below 10000000000, so this enforces at least 11
        ' digits. Together with max 11 it means exactly 11.
        If tc And CLng(Value) < 10000000000 Then
            msj = "T.C. Kimlik Numarası alanı 11 rakamdan oluşmalıdır. Eğer kişi T.C. vatandaşı değilse bu alan boş bırakılmalıdır."
            Return False
        End If
        ' Length is measured on the original text, so surrounding spaces count toward max.
        If Value.Length > max Then
            msj = max & " Digitten fazla değer girilmiş."
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Parses the value by fixed character positions rather than by format: year at 0 to 3, month
    ''' at 5 to 6, day at 8 to 9, hour at 11 to 12, minute at 14 to 15, second at 17 to 18. The
    ''' separator characters are never checked. Any exception becomes the format message.
    ''' </summary>
    Private Function KntDate(ByVal obj As Object, ByVal gerekli As Boolean, ByVal saat As Boolean, ByVal dakika As Boolean, ByVal saniye As Boolean, ByRef msj As String) As Boolean
        Dim Value As String
        msj = ""
        Try
            If IsNothing(obj) = False Then Value = obj.ToString() Else Value = ""

            If gerekli And Value.Trim.Length = 0 Then
                msj = "Zorunlu olduğu halde boş bırakılmış."
                Return False
            Else
                ' An optional blank value passes before any parsing, so a short string cannot
                ' throw in that case.
                If gerekli = False And Value.Trim.Length = 0 Then
                    Return True
                End If
                Dim dt As DateTime
                If saniye Then
                    ' saniye wins over dakika, and dakika wins over saat. The callers pass all
                    ' three set or all three clear, so only the full form and the date-only form
                    ' are in use.
                    dt = New DateTime(CType(Value.Substring(0, 4), Integer), CType(Value.Substring(5, 2), Integer), CType(Value.Substring(8, 2), Integer), CType(Value.Substring(11, 2), Integer), CType(Value.Substring(14, 2), Integer), CType(Value.Substring(17, 2), Integer))

                ElseIf dakika Then
                    dt = New DateTime(CType(Value.Substring(0, 4), Integer), CType(Value.Substring(5, 2), Integer), CType(Value.Substring(8, 2), Integer), CType(Value.Substring(11, 2), Integer), CType(Value.Substring(14, 2), Integer), 0)

                ElseIf saat Then
                    dt = New DateTime(CType(Value.Substring(0, 4), Integer), CType(Value.Substring(5, 2), Integer), CType(Value.Substring(8, 2), Integer), CType(Value.Substring(11, 2), Integer), 0, 0)
                Else
                    dt = New DateTime(CType(Value.Substring(0, 4), Integer), CType(Value.Substring(5, 2), Integer), CType(Value.Substring(8, 2), Integer))
                End If
                ' Year 1900 itself is rejected; only 1901 and later pass.
                If dt.Year > 1900 Then
                    Return True
                Else
                    msj = "1900 yılından sonraki tarihler kabul edilmektedir."
                    Return False
                End If
            End If
        Catch ex As Exception
            ' The message lists the expected pattern, adding the time parts that were requested. A
            ' string that is too short or has non-digits in a number position lands here.
            msj = "Tarih istenen formata uymamaktadır: YYYY-AA-GG " & IIf(saat, "SS", "") & IIf(dakika, ":DD", "") & IIf(saniye, ":SS", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The result depends only on length. A required value must be exactly one character after
    ''' trimming, and anything else passes. The caller checks the actual code against a reference
    ''' table.
    ''' </summary>
    Private Function KntBool(ByVal obj As Object, ByVal gerekli As Boolean, ByVal dogru As String, ByRef msj As String) As Boolean
        Dim Value As String
        msj = ""
        If IsNothing(obj) = False Then Value = obj.ToString() Else Value = ""
        ' A required two-character value fails here, as does a blank one.
        If gerekli And Value.Trim.Length <> 1 Then
            msj = "İstenen formata uymamaktadır."
            Return False
        End If
        If gerekli = False And Value.Trim.Length = 0 Then
            Return True
        End If
        Return True
    End Function

    ''' <summary>
    ''' Attached to the validating reader in XML_DOC. It throws on every validation event whatever
    ''' its severity, so warnings stop the read just as errors do; the inner exception carries the
    ''' user-facing text.
    ''' </summary>
    Private Sub SemaKontrol(ByVal sender As Object, ByVal args As System.Xml.Schema.ValidationEventArgs)
        Throw New System.Xml.Schema.XmlSchemaException("Hata Oluştu.", New Exception("Girilen XML ile Şemalar Uyumsuz. Lütfen Sistem Yöneticinize danışınız."))
    End Sub

#End Region

#Region " Yardımcı Fonksiyonlar "

    ''' <summary>
    ''' Used by DATASET_DOC to turn a dataset cell into text. DBNull gives an empty string, and any
    ''' conversion exception also falls through to an empty string.
    ''' </summary>
    Private Function Object_String(ByRef pAlan As Object) As String

        Try
            Return Convert.ToString(pAlan)

        Catch ex As Exception

        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Escapes a value for use inside a double-quoted attribute; a Nothing input gives an empty
    ''' string, so a missing cell becomes an empty attribute.
    ''' </summary>
    Private Function XmlDeger(ByVal pDeger As String) As String
        If pDeger Is Nothing Then
            Return ""
        End If
        Return System.Security.SecurityElement.Escape(pDeger)
    End Function

    ''' <summary>
    ''' Maps a field or header attribute name to the quoted Turkish label used in report lines and
    ''' in TekKisiKontrol messages.
    ''' </summary>
    Private Function Ad(ByVal str As String) As String
        Select Case str
            Case "TCKimlikNo"
                Return "'T.C. Kimlik Numarası'"
            Case "Adi"
                Return "'Adı'"
            Case "Soyadi"
                Return "'Soyadı'"
            Case "BabaAdi"
                Return "'Baba Adı'"
            Case "AnaAdi"
                Return "'Anne Adı'"
            Case "DogumYeri"
                Return "'Doğum Yeri'"
            Case "DogumTarihi"
                Return "'Doğum Tarihi'"
            Case "Uyrugu"
                Return "'Ülkesi'"
            Case "KimlikBelgesiTuru"
                Return "'Kimlik Belgesi Türü'"
            Case "KimlikSeriNo"
                Return "'Kimlik Belgesi Seri ve Numarası'"
            Case "NufusaKayitliOlduguIl"
                Return "'Nüfusa Kayıtlı Olduğu İl'"
            Case "NufusaKayitliOlduguIlce"
                Return "'Nüfusa Kayıtlı Olduğu İlçe'"
            Case "NufusaKayitliOlduguMahalle"
                Return "'Nüfusa Kayıtlı Olduğu Mahalle'"
            Case "NufusCilt"
                Return "'Cilt Kodu'"
            Case "NufusAileSira"
                Return "'Aile Sıra Numarası'"
            Case "NufusSiraNo"
                Return "'Birey Sıra Numarası'"
            Case "Cinsiyet"
                Return "'Cinsiyeti'"
            Case "MedeniHali"
                Return "'Medeni Hali'"
            Case "Isi"
                Return "'İşi'"
            Case "IkametAdresi"
                Return "'İkamet Adresi'"
            Case "GelisTarihi"
                Return "'Geliş Tarihi'"
            Case "AyrilisTarihi"
                Return "'Ayrılış Tarihi'"
            Case "VerilenOdaNo"
                Return "'Oda Numarası'"
            Case "AracPlakaNo"
                Return "'Araç Plaka Numarası'"

            Case "TesisKodu"
                Return "'Tesis Kodu'"
            Case "Tarih"
                Return "'Program Oluşturma Tarihi'"
            Case "GonderenProgram"
                Return "'Gönderen Program'"
            Case "GonderenProgramVersiyon"
                Return "'Gönderen Programın Versiyonu'"
        End Select

        ' A name without a case, such as SiraNo, gets an empty label, so its report line shows no
        ' field name.
        Return ""

    End Function

#End Region

End Class
