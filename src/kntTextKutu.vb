Option Explicit On

Imports System.Text.RegularExpressions
''' <summary>
''' In numeric mode, only text that IsNumeric accepts is kept. YaziFormati holds a pattern that
''' rejects text when it matches.
''' </summary>
Public Class kntTextKutu

    Inherits TextBox

    Private dSayisalGiris As Boolean = False
    Private dRegexFormat As String = ""
    Private dRegex As Regex = New Regex(dRegexFormat)
    Private dStr As String = ""

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property YaziFormati() As String
        Get
            Return dRegexFormat
        End Get
        Set(ByVal Value As String)
            dRegexFormat = Value
            dRegex = New Regex(dRegexFormat)
        End Set
    End Property

    Public Function ShouldSerializeYaziFormati() As Boolean
        ' return true if the value is different from the default.
        Return dRegexFormat <> ""
    End Function

    Public Property SayisalGiris() As Boolean
        Get
            Return dSayisalGiris
        End Get
        Set(ByVal Value As Boolean)
            dSayisalGiris = Value
        End Set
    End Property

    Public Function ShouldSerializeSayisalGiris() As Boolean
        ' return true if the value is different from the default.
        Return dSayisalGiris
    End Function

    Public Shadows Property Text() As Object
        Get
            ' In numeric mode an empty box reads as Nothing. The markers "#yeni#" and "_#" read as
            ' a space, so "A#yeni#B" reads "A B".
            Return IIf(MyBase.Text = "" And dSayisalGiris, Nothing, MyBase.Text.Replace("#yeni#", " ").Replace("_#", " "))
        End Get
        Set(ByVal Value As Object)
            Try
                ' Nothing or DBNull throws here and clears the box. In numeric mode a non-numeric
                ' value is cleared too.
                Value = CStr(Value).Trim
                MyBase.Text = CStr(IIf(dSayisalGiris, IIf(IsNumeric(Value), Value, Nothing), Value))
            Catch e As Exception
                MyBase.Text = Nothing
            End Try
        End Set
    End Property

    Private Sub kntTextKutu_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        ' dStr holds the last accepted text as the box holds it, so restoring it keeps markers and
        ' spaces. Restoring raises this event again, and the accepted text passes the checks.
        ' AppendText("") moves the caret to the end.
        If Text <> "" AndAlso Text <> dStr Then
            If dSayisalGiris AndAlso Not IsNumeric(Text) Then
                MyBase.Text = dStr
                AppendText("")
            ElseIf dRegexFormat <> "" AndAlso dRegex.IsMatch(CStr(Text)) Then
                MyBase.Text = dStr
                AppendText("")
            End If
        End If
        dStr = MyBase.Text

    End Sub

End Class
