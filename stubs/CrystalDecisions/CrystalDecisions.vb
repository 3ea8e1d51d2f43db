' Stand-in for the Crystal Reports engine (CrystalDecisions.*): only the types the report wrapper
' uses. A layout is an embedded text file with one section name a line; nothing is rendered.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Private tanim As ReportDefinition

        Public Overridable Property ResourceName As String

        ' Read on first access from the manifest resource that ResourceName names, in the
        ' report's own assembly.
        Public ReadOnly Property ReportDefinition As ReportDefinition
            Get
                If tanim Is Nothing Then
                    Dim a = Me.GetType().Assembly
                    Dim ad = a.GetManifestResourceNames().First(Function(n) n = ResourceName OrElse n.EndsWith("." & ResourceName))
                    tanim = New ReportDefinition
                    Using r As New StreamReader(a.GetManifestResourceStream(ad))
                        Do While r.Peek() >= 0
                            Dim satir = r.ReadLine().Trim()
                            If satir <> "" Then tanim.Sections.Add(New Section(satir))
                        Loop
                    End Using
                End If
                Return tanim
            End Get
        End Property
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

    Public Class Section
        Friend Sub New(ad As String)
            Name = ad
        End Sub

        Public ReadOnly Property Name As String
    End Class

End Namespace

Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As ReportDocument
        Function GetCustomizedCacheKey(request As RequestContext) As String
    End Interface

    Public NotInheritable Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(6)
    End Class

End Namespace

Namespace CrystalDecisions.Shared

    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

End Namespace
