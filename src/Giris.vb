' Starts the application and holds its shared state. Main records the working folder, fills the
' lookup tables, reads the TesisKodu entry from the config file into glbTesisKodu, and then runs
' the main window. The other windows and helper objects live in module fields and are reached
' through read-only properties. Each property builds its object on first read and hands back the
' same instance after that. GetConfigValue and SetConfigValue read and rewrite
' KBS_Lokal.exe.config in the folder held by glbPrgAdres, so Main must set that folder before
' either one is called.
Imports System.IO
Module Giris

    Friend dBglCumlesi As String
    ''' <summary>
    ''' Folder that holds KBS_Lokal.exe.config. Main sets it from the working directory at start,
    ''' and both config functions build their file path from it.
    ''' </summary>
    Friend glbPrgAdres As String
    ''' <summary>
    ''' Lookup data set that UlkeDoldur fills before the main window is created. Each of its four
    ''' filled tables holds code and display text pairs.
    ''' </summary>
    Friend glbUlkeler As vkKBS

    ''' <summary>
    ''' Holds the TesisKodu config entry as read in Main. It is an empty string when the file or the
    ''' entry cannot be read.
    ''' </summary>
    Public glbTesisKodu As String

    ''' <summary>
    ''' Main window, and the only form here that no lazy property builds. Main creates it and runs
    ''' the message loop on it.
    ''' </summary>
    Friend dAnaSayfa As AnaSayfa
    ''' <summary>
    ''' These are the backing fields for the properties below. Each stays Nothing until its property
    ''' is first read.
    ''' </summary>
    Friend dHakkinda As Hakkinda
    Friend dAyarlar As Ayarlar
    ''' <summary>
    ''' WithEvents lets handlers marked with Handles attach to events of the object held here.
    ''' PDOSYAGONDER fills it.
    ''' </summary>
    Friend WithEvents dDosyaGonder As DosyaGonder
    Friend dKayitListe As KayitListe
    Friend dKayitGiris As KayitGiris
    Friend dXML_KONTROL As XML_Kontrol
    Friend dKayitClass As KayitClass
    Friend dTesisKod As TesisKod

    ''' <summary>
    ''' Each P property follows one pattern. The first read creates the object and stores it in its
    ''' field, and later reads return that same instance. A field set back to Nothing is rebuilt on
    ''' the next read.
    ''' </summary>
    Public ReadOnly Property PTESISKOD() As TesisKod
        Get
            If IsNothing(dTesisKod) Then
                dTesisKod = New TesisKod
            End If
            Return dTesisKod
        End Get
    End Property

    Public ReadOnly Property PXML_KONTROL() As XML_Kontrol
        Get
            If IsNothing(dXML_KONTROL) Then
                dXML_KONTROL = New XML_Kontrol
            End If
            Return dXML_KONTROL
        End Get
    End Property

    Public ReadOnly Property PKAYITCLASS() As KayitClass
        Get
            If IsNothing(dKayitClass) Then
                dKayitClass = New KayitClass
            End If
            Return dKayitClass
        End Get
    End Property


    Public ReadOnly Property PAYARLAR() As Ayarlar
        Get
            If IsNothing(dAyarlar) Then
                dAyarlar = New Ayarlar
            End If
            Return dAyarlar
        End Get
    End Property

    ''' <summary>
    ''' The About box made here is the one Main disposes at exit, so it is cleaned up only when it
    ''' was created through this property.
    ''' </summary>
    Public ReadOnly Property PHAKKINDA() As Hakkinda
        Get
            If IsNothing(dHakkinda) Then
                dHakkinda = New Hakkinda
            End If
            Return dHakkinda
        End Get
    End Property

    ''' <summary>
    ''' Unlike the other properties, this one passes "XLS" to the constructor, so every instance it
    ''' builds is made with that argument.
    ''' </summary>
    Public ReadOnly Property PDOSYAGONDER() As DosyaGonder
        Get
            If IsNothing(dDosyaGonder) Then
                dDosyaGonder = New DosyaGonder("XLS")
            End If
            Return dDosyaGonder
        End Get
    End Property

    Public ReadOnly Property PKAYITLISTE() As KayitListe
        Get
            If IsNothing(dKayitListe) Then
                dKayitListe = New KayitListe
            End If
            Return dKayitListe
        End Get
    End Property

    Public ReadOnly Property PKAYITGIRIS() As KayitGiris
        Get
            If IsNothing(dKayitGiris) Then
                dKayitGiris = New KayitGiris
            End If
            Return dKayitGiris
        End Get
    End Property


    ''' <summary>
    ''' Opens an address in the desktop's browser. Mono 6.x on Linux no longer hands an address it
    ''' cannot run to xdg-open, so there the address is handed to xdg-open here.
    ''' </summary>
    Public Sub AdresAc(ByVal adres As String)
        Try
            ' Process.Start with a bare address asks the shell to open it with its default
            ' handler.
            Process.Start(adres)
        Catch ex As System.ComponentModel.Win32Exception When Environment.OSVersion.Platform = PlatformID.Unix
            ' The address is wrapped in double quotes so xdg-open receives it as one argument even
            ' when it contains spaces. On other platforms the filter is false and the
            ' Win32Exception passes on to the caller.
            Process.Start("xdg-open", """" & adres & """")
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a setting by name. It reads the whole config file and parses it into a DataSet,
    ''' then scans the second inferred table for a row whose first column equals name and returns
    ''' that row's second column. Any failure while reading, parsing or scanning ends in the catch
    ''' and yields an empty string. Callers therefore cannot tell a failed read from an entry whose
    ''' value is empty.
    ''' </summary>
    Public Function GetConfigValue(ByVal name As String) As String
        Dim streamReader As StreamReader
        Dim xml As String

        Try
            ' The path joins glbPrgAdres and the file name with a backslash, so glbPrgAdres must
            ' already be set by Main.
            streamReader = New StreamReader(String.Format("{0}\KBS_Lokal.exe.config", glbPrgAdres))

            xml = streamReader.ReadToEnd

            ' The file is closed before parsing, so the XML is parsed from the in-memory string
            ' and the file is not held open during the scan.
            streamReader.Close()

            Dim dataSet As New DataSet
            ' ReadXml infers its tables from how the elements nest. Tables(1) is the second table
            ' it creates, so the layout of the config file decides which elements are searched.
            dataSet.ReadXml(New Xml.XmlTextReader(New StringReader(xml)))

            For i As Integer = 0 To dataSet.Tables(1).Rows.Count
                ' The first column is compared with name, and the first matching row wins. A name
                ' that appears twice therefore returns its earliest value.
                If dataSet.Tables(1).Rows(i).Item(0) = name Then
                    Return dataSet.Tables(1).Rows(i).Item(1)
                End If
            Next
        Catch ex As Exception
            If Not streamReader Is Nothing Then streamReader.Close()
        End Try

        Return ""
    End Function


    ''' <summary>
    ''' Writes value into the entry called name. The file is read and parsed the same way as in
    ''' GetConfigValue, the first matching row's second column is changed, and the whole DataSet is
    ''' written back over the file. It only changes existing rows and never adds a new entry. It
    ''' returns True only after the write completes, and any exception returns False.
    ''' </summary>
    Public Function SetConfigValue(ByVal name As String, ByVal value As String) As Boolean
        Dim streamReader As StreamReader
        Dim streamWriter As StreamWriter
        Dim xml As String

        Try
            ' The same path rule applies as in GetConfigValue, so glbPrgAdres must be set first.
            streamReader = New StreamReader(String.Format("{0}\KBS_Lokal.exe.config", glbPrgAdres))

            xml = streamReader.ReadToEnd

            streamReader.Close()

            Dim dataSet As New DataSet
            dataSet.ReadXml(New Xml.XmlTextReader(New StringReader(xml)))

            For i As Integer = 0 To dataSet.Tables(1).Rows.Count
                If dataSet.Tables(1).Rows(i).Item(0) = name Then
                    ' Exit For stops at the first match, so only one row changes even if name
                    ' appears more than once.
                    dataSet.Tables(1).Rows(i).Item(1) = value
                    Exit For
                End If
            Next

            ' The file is rewritten from dataSet.GetXml, which renders the data without a schema
            ' or an XML declaration. The saved text follows the DataSet's own layout, not the
            ' original formatting of the file.
            streamWriter = New StreamWriter(String.Format("{0}\KBS_Lokal.exe.config", glbPrgAdres))
            streamWriter.Write(dataSet.GetXml)
            streamWriter.Close()

            Return True
        Catch ex As Exception
            If Not streamReader Is Nothing Then streamReader.Close()
            If Not streamWriter Is Nothing Then streamWriter.Close()
        End Try
        Return False

    End Function

    ''' <summary>
    ''' Entry point, and its steps run in a fixed order. The config functions need glbPrgAdres, and
    ''' glbUlkeler and glbTesisKodu are filled before any form is built. Application.Run blocks
    ''' until the main window closes.
    ''' </summary>
    Public Sub Main()

        ' The working directory, not the executable's folder, is taken as the program folder. The
        ' config file is found only when the process starts in the folder that holds it.
        glbPrgAdres = Directory.GetCurrentDirectory

        Try
            ' The lookup tables are filled first, so they already exist when the main window and
            ' anything it opens are constructed.
            UlkeDoldur()

            ' GetConfigValue catches its own errors, so an unreadable or absent entry leaves
            ' glbTesisKodu as an empty string instead of stopping start-up.
            glbTesisKodu = GetConfigValue("TesisKodu")

            dAnaSayfa = New AnaSayfa

            ' Runs the message loop on this thread until the main window closes. The code after
            ' the Try runs only after that.
            Application.Run(dAnaSayfa)
        Catch ex As Exception
            ' Any exception from start-up or escaping Application.Run is shown in a message box,
            ' and Main still goes on to the cleanup below.
            MsgBox(ex.Message)
        End Try

        ' The main window reference is released after the message loop ends so the forced
        ' collection below can reclaim it. The About box is disposed, which stops its scroller
        ' thread, so the process can end.
        dAnaSayfa = Nothing
        If Not IsNothing(dHakkinda) Then dHakkinda.Dispose()

        GC.Collect()
    End Sub

    ''' <summary>
    ''' Builds a new vkKBS and fills four of its tables with two-column rows, code first and display
    ''' text second. Rows keep the order in which they are added, with TC and KKTC ahead of the
    ''' other countries. Calling it again replaces glbUlkeler with a fresh set instead of adding
    ''' duplicates to the old one. It always returns True.
    ''' </summary>
    Private Function UlkeDoldur() As Boolean
        glbUlkeler = New vkKBS
        ' Rows.Add with an Object array fills columns by position, so each array must follow the
        ' table's column order: code, then name.
        glbUlkeler.Ulke.Rows.Add(New Object() {"TC", "TÜRKİYE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"KKTC", "KUZEY KIBRIS TURK CUMHURİYETİ"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"AFG", "AFGHANISTAN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ALB", "ALBANIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"DZA", "ALGERIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ASM", "AMERICAN SAMOA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"AND", "ANDORRA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"AGO", "ANGOLA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"AIA", "ANGUILLA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ATA", "ANTARCTICA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ATG", "ANTIGUA AND BARBUDA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ARG", "ARGENTINA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ARM", "ARMENIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ABW", "ARUBA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"AUS", "AUSTRALIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"AUT", "AUSTRIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"AZE", "AZERBAIJAN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BHS", "BAHAMAS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BHR", "BAHRAIN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BGD", "BANGLADESH"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BRB", "BARBADOS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BLR", "BELARUS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BEL", "BELGIUM"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BLZ", "BELIZE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BEN", "BENIN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BMU", "BERMUDA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BTN", "BHUTAN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BOL", "BOLIVIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BIH", "BOSNIA AND HERZEGOVINA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BWA", "BOTSWANA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BVT", "BOUVET ISLAND"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BRA", "BRAZIL"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"IOT", "BRITISH INDIAN OCEAN TERRITORY"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BRN", "BRUNEI DARUSSALAM"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BGR", "BULGARIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BFA", "BURKINA FASO"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"BDI", "BURUNDI"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"KHM", "CAMBODIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CMR", "CAMEROON"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CAN", "CANADA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CPV", "CAPE VERDE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CYM", "CAYMAN ISLANDS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CAF", "CENTRAL AFRICAN REPUBLIC"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TCD", "CHAD (Tchad)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CHL", "CHILE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CHN", "CHINA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CXR", "CHRISTMAS ISLAND"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CCK", "COCOS (KEELING) ISLANDS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"COL", "COLOMBIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"COM", "COMOROS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"COG", "CONGO - REPUBLIC OF"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"COD", "CONGO-THE DEMOCRATIC REPUBLIC OF THE (formerly Zaire)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"COK", "COOK ISLANDS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CRI", "COSTA RICA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CIV", "CÔTE DIVOIRE (Ivory Coast)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"HRV", "CROATIA (Hrvatska)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CUB", "CUBA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CYP", "CYPRUS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CZE", "CZECH REPUBLIC"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"DNK", "DENMARK"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"DJI", "DJIBOUTI"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"DMA", "DOMINICA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"DOM", "DOMINICAN REPUBLIC"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ECU", "ECUADOR"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"EGY", "EGYPT"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SLV", "EL SALVADOR"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GNQ", "EQUATORIAL GUINEA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ERI", "ERITREA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"EST", "ESTONIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ETH", "ETHIOPIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"FRO", "FAEROE ISLANDS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"FLK", "FALKLAND ISLANDS (MALVINAS)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"FJI", "FIJI"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"FIN", "FINLAND"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"FRA", "FRANCE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GUF", "FRENCH GUIANA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PYF", "FRENCH POLYNESIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ATF", "FRENCH SOUTHERN TERRITORIES"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GAB", "GABON"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GMB", "GAMBIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GEO", "GEORGIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"DEU", "GERMANY (Deutschland)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GHA", "GHANA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GIB", "GIBRALTAR"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GRC", "GREECE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GRL", "GREENLAND"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GRD", "GRENADA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GLP", "GUADELOUPE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GUM", "GUAM"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GTM", "GUATEMALA"})
        ' GBG, GBJ and ZIM end in ChrW(160), a non-breaking space, so each stored code is four
        ' characters long. An exact match against the three-letter text alone, such as "GBG",
        ' finds no row.
        glbUlkeler.Ulke.Rows.Add(New Object() {"GBG" & ChrW(160), "GUERNSEY"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GIN", "GUINEA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GNB", "GUINEA-BISSAU"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GUY", "GUYANA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"HTI", "HAITI"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"HMD", "HEARD ISLAND AND MCDONALD ISLANDS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"HND", "HONDURAS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"HKG", "HONG KONG (Special Administrative Region of China)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"HUN", "HUNGARY"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ISL", "ICELAND"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"IND", "INDIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"IDN", "INDONESIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"IRN", "IRAN (Islamic Republic of Iran)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"IRQ", "IRAQ"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"IRL", "IRELAND"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ISR", "ISRAEL"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ITA", "ITALY"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"JAM", "JAMAICA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"JPN", "JAPAN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GBJ" & ChrW(160), "JERSEY"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"JOR", "JORDAN (Hashemite Kingdom of Jordan)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"KAZ", "KAZAKHSTAN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"KEN", "KENYA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"KIR", "KIRIBATI"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PRK", "KOREA (Democratic Peoples Republic of [North] Korea)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"KOR", "KOREA (Republic of South Korea)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"KWT", "KUWAIT"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"KGZ", "KYRGYZSTAN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"LAO", "LAO PEOPLE'S DEMOCRATIC REPUBLIC"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"LVA", "LATVIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"LBN", "LEBANON"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"LSO", "LESOTHO"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"LBR", "LIBERIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"LBY", "LIBYA (Libyan Arab Jamahirya)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"LIE", "LIECHTENSTEIN (Fürstentum Liechtenstein)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"LTU", "LITHUANIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"LUX", "LUXEMBOURG"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MAC", "MACAO (Special Administrative Region of China)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MKD", "MACEDONIA (Former Yugoslav Republic of Macedonia)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MDG", "MADAGASCAR"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MWI", "MALAWI"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MYS", "MALAYSIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MDV", "MALDIVES"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MLI", "MALI"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MLT", "MALTA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MHL", "MARSHALL ISLANDS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MTQ", "MARTINIQUE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MRT", "MAURITANIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MUS", "MAURITIUS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MYT", "MAYOTTE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MEX", "MEXICO"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"FSM", "MICRONESIA (Federated States of Micronesia)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MDA", "MOLDOVA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MCO", "MONACO"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MNG", "MONGOLIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MSR", "MONTSERRAT"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MAR", "MOROCCO"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MOZ", "MOZAMBIQUE (Moçambique)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MMR", "MYANMAR (formerly Burma)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"NAM", "NAMIBIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"NRU", "NAURU"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"NPL", "NEPAL"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"NLD", "NETHERLANDS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ANT", "NETHERLANDS ANTILLES"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"NCL", "NEW CALEDONIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"NZL", "NEW ZEALAND"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"NIC", "NICARAGUA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"NER", "NIGER"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"NGA", "NIGERIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"NIU", "NIUE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"NFK", "NORFOLK ISLAND"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"MNP", "NORTHERN MARIANA ISLANDS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"NOR", "NORWAY"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"OMN", "OMAN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PAK", "PAKISTAN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PLW", "PALAU"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PSE", "PALESTINIAN TERRITORIES"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PAN", "PANAMA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PNG", "PAPUA NEW GUINEA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PRY", "PARAGUAY"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PER", "PERU"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PHL", "PHILIPPINES"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PCN", "PITCAIRN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"POL", "POLAND"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PRT", "PORTUGAL"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"PRI", "PUERTO RICO"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"QAT", "QATAR"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"REU", "RÉUNION"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ROU", "ROMANIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"RUS", "RUSSIAN FEDERATION"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"RWA", "RWANDA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SHN", "SAINT HELENA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"KNA", "SAINT KITTS AND NEVIS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"LCA", "SAINT LUCIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SPM", "SAINT PIERRE AND MIQUELON"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"VCT", "SAINT VINCENT AND THE GRENADINES"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"WSM", "SAMOA (formerly Western Samoa)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SMR", "SAN MARINO (Republic of)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"STP", "SAO TOME AND PRINCIPE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SAU", "SAUDI ARABIA (Kingdom of Saudi Arabia)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SEN", "SENEGAL"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SCG", "SERBIA AND MONTENEGRO"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SYC", "SEYCHELLES"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SLE", "SIERRA LEONE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SGP", "SINGAPORE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SVK", "SLOVAKIA (Slovak Republic)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SVN", "SLOVENIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SLB", "SOLOMON ISLANDS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SOM", "SOMALIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ZAF", "SOUTH AFRICA (Zuid Afrika)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SGS", "SOUTH GEORGIA AND THE SOUTH SANDWICH ISLANDS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ESP", "SPAIN (España)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"LKA", "SRI LANKA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SDN", "SUDAN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SUR", "SURINAME"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SJM", "SVALBARD AND JAN MAYEN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SWZ", "SWAZILAND"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SWE", "SWEDEN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"CHE", "SWITZERLAND (Confederation of Helvetia)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"SYR", "SYRIAN ARAB REPUBLIC"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TWN", "TAIWAN (Chinese Taipei for IOC)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TJK", "TAJIKISTAN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TZA", "TANZANIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"THA", "THAILAND"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TLS", "TIMOR-LESTE (formerly East Timor)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TGO", "TOGO"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TKL", "TOKELAU"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TON", "TONGA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TTO", "TRINIDAD AND TOBAGO"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TUN", "TUNISIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TKM", "TURKMENISTAN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TCA", "TURKS AND CAICOS ISLANDS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"TUV", "TUVALU"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"UGA", "UGANDA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"UKR", "UKRAINE"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ARE", "UNITED ARAB EMIRATES"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"GBR", "UNITED KINGDOM (Great Britain)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"USA", "UNITED STATES"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"UMI", "UNITED STATES MINOR OUTLYING ISLANDS"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"URY", "URUGUAY"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"UZB", "UZBEKISTAN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"VUT", "VANUATU"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"VAT", "VATICAN CITY (Holy See)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"VEN", "VENEZUELA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"VNM", "VIET NAM"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"VGB", "VIRGIN ISLANDS( BRITISH)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"VIR", "VIRGIN ISLANDS( U.S.)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"WLF", "WALLIS AND FUTUNA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ESH", "WESTERN SAHARA (formerly Spanish Sahara)"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"YEM", "YEMEN"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ZMB", "ZAMBIA"})
        glbUlkeler.Ulke.Rows.Add(New Object() {"ZIM" & ChrW(160), "ZIMBABWE"})

        ' Identity document types, each keyed by a one-letter code.
        glbUlkeler.KimlikBelgesiTuru.Rows.Add(New Object() {"N", "Nüfus Hüviyet Cüzdanı"})
        glbUlkeler.KimlikBelgesiTuru.Rows.Add(New Object() {"E", "Ehliyet"})
        glbUlkeler.KimlikBelgesiTuru.Rows.Add(New Object() {"P", "Pasaport"})
        glbUlkeler.KimlikBelgesiTuru.Rows.Add(New Object() {"A", "Avrupa Birliği Kimliği"})
        glbUlkeler.KimlikBelgesiTuru.Rows.Add(New Object() {"D", "Diğer"})

        ' Sex codes. E also appears in KimlikBelgesiTuru with another meaning, so a code is unique
        ' only within its own table.
        glbUlkeler.Cinsiyet.Rows.Add(New Object() {"E", "Erkek"})
        glbUlkeler.Cinsiyet.Rows.Add(New Object() {"K", "Kadın"})

        ' Marital status codes. E appears here a third time with yet another meaning, so a lookup
        ' must always name the table it reads.
        glbUlkeler.MedeniHal.Rows.Add(New Object() {"B", "Bekar"})
        glbUlkeler.MedeniHal.Rows.Add(New Object() {"E", "Evli"})

        Return True
    End Function

End Module
