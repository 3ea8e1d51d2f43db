Imports System.Reflection

''' <summary>
''' Test helpers: the program started in a copy of its output folder, the service stand-in, and a
''' closer for the message boxes and dialogs that the code under test opens.
''' </summary>
Public Class ProgramOrtami
    Public Const Port As Integer = 8091
    Public Const ServisAdresi As String = "http://localhost:8091/KBS_Tesis/WEBSERVIS/KBSUP.asmx"
    Public Shared AnaBaslik As String
    Public Shared ReadOnly Tarayici As String = Path.Combine(Path.GetTempPath(), "kbs_tarayici_" & Process.GetCurrentProcess().Id)
    Public Shared ReadOnly Klasor As String = Path.Combine(Path.GetTempPath(), "kbs_test_" & Process.GetCurrentProcess().Id)

    Public Sub New()
        Dim kaynak As String = AppDomain.CurrentDomain.BaseDirectory
        Directory.CreateDirectory(Path.Combine(Klasor, "XML"))
        File.Copy(Path.Combine(kaynak, "KBS_Lokal.exe.config"), Path.Combine(Klasor, "KBS_Lokal.exe.config"), True)
        File.Copy(Path.Combine(kaynak, "XML", "KayitSema.xsd"), Path.Combine(Klasor, "XML", "KayitSema.xsd"), True)
        Directory.SetCurrentDirectory(Klasor)
        ' The desktop's browser, for xdg-open: it only notes the addresses it is given.
        File.WriteAllText(Tarayici, "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & Tarayici & ".log""" & vbLf)
        Process.Start("chmod", "+x " & Tarayici).WaitForExit()
        Environment.SetEnvironmentVariable("BROWSER", Tarayici)
        AnaBaslik = ProgramiBaslat()
        ' Under a test runner's application domain, Mono's web services replace the settings
        ' reader on their first use, so the forms that read settings when built are built first.
        Dim ayarlar As Form = Giris.PAYARLAR, hakkinda As Form = Giris.PHAKKINDA
        KBSServis.Sunucu.Baslat(Port)
        Giris.SetConfigValue("WebServis", ServisAdresi)
        Giris.SetConfigValue("TesisKodu", "1234567")
        Giris.glbTesisKodu = "1234567"
    End Sub

    ''' <summary>How many lists the service stand-in has stored.</summary>
    Public Shared Function Gelenler() As Integer
        Dim klasor As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Gelen")
        Return If(Directory.Exists(klasor), Directory.GetFiles(klasor).Length, 0)
    End Function

    Public Shared Function Veri(ByVal ad As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Veri", ad)
    End Function

    ''' <summary>The sample guest list: two guests of facility 1234567.</summary>
    Public Shared Function OrnekBelge() As Xml.XmlDocument
        Dim doc As New Xml.XmlDocument
        doc.Load(Veri("Misafir.xml"))
        Return doc
    End Function

    ''' <summary>Runs Giris.Main, closes its main window once shown, and returns that window's title.</summary>
    Public Shared Function ProgramiBaslat() As String
        Dim baslik As String = Nothing
        Kapatarak(AddressOf Giris.Main, Sub(f)
                                            If TypeOf f Is AnaSayfa Then baslik = f.Text : f.Close()
                                        End Sub)
        Return baslik
    End Function

    ''' <summary>
    ''' Runs islem on this thread. A timer closes each message box that opens (its text is returned)
    ''' and hands every other form to formda once each time it is shown, outside the tick (Mono's timer does
    ''' not tick again while its handler runs), then closes that form if it is still open.
    ''' </summary>
    Public Shared Function Kapatarak(ByVal islem As Action, Optional ByVal formda As Action(Of Form) = Nothing) As List(Of String)
        Dim mesajlar As New List(Of String)
        Dim gorulen As New List(Of Form)
        Dim hata As Exception = Nothing
        Dim metin As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim zaman As New Timer With {.Interval = 50}
        AddHandler zaman.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                       If Not f.Visible Then
                                       ElseIf f.GetType() Is metin.DeclaringType Then
                                           mesajlar.Add(CStr(metin.GetValue(f)))
                                           f.Close()
                                       ElseIf Not gorulen.Contains(f) Then
                                           gorulen.Add(f)
                                           If formda IsNot Nothing Then f.BeginInvoke(New Action(Sub()
                                                                                                Try
                                                                                                    formda(f)
                                                                                                Catch ex As Exception
                                                                                                    hata = ex
                                                                                                End Try
                                                                                                If f.Visible Then f.Close()
                                                                                                gorulen.Remove(f)
                                                                                            End Sub))
                                       End If
                                   Next
                               End Sub
        zaman.Start()
        Try
            islem()
        Finally
            zaman.Stop()
            zaman.Dispose()
        End Try
        If hata IsNot Nothing Then Throw New Exception("formda: " & hata.Message, hata)
        Return mesajlar
    End Function
End Class

<CollectionDefinition("Program")>
Public Class ProgramKoleksiyonu
    Implements ICollectionFixture(Of ProgramOrtami)
End Class
