''' <summary>
''' Lazily creates one vkKBS on the first DATASET read, then returns that instance.
''' </summary>
Public Class KayitClass
    Private ds As vkKBS
    Public ReadOnly Property DATASET() As vkKBS
        Get
            If Not IsNothing(ds) Then Return ds
            ds = New vkKBS
            Return ds
        End Get
    End Property
End Class
