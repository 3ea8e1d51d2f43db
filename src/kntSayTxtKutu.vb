' A NumericUpDown whose Text accepts any object, falls back to Minimum when the value cannot be
' turned into a string, and is rewritten from Value on leaving.
Option Strict On
Option Explicit On

Public Class kntSayTxtKutu

    Inherits NumericUpDown

    Public Sub New()
        MyBase.New()

    End Sub

    Public Shadows Property Text() As Object
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As Object)
            Try
                MyBase.Text = CStr(Value)
            Catch
                MyBase.Text = CStr(Minimum)
            End Try
        End Set
    End Property

    Private Sub kntSayTxtKutu_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        Text = Value
    End Sub

End Class
