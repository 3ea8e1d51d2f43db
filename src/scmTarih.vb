Public Class scmTarih
    Inherits DateTimePicker

    Public Sub New()
        MyBase.New()
        ' The check box lets the date be left empty. While it is unchecked, Value reads as
        ' Nothing.
        Me.ShowCheckBox = True
    End Sub
    Public Shadows Property Value() As Object
        Get
            If Not Me.Checked Then Return Nothing
            Return MyBase.Value

        End Get
        Set(ByVal tarih As Object)
            ' DBNull, a value CDate rejects, or a date outside the picker's range unchecks the box
            ' instead of throwing.
            Try
                If Not IsDBNull(tarih) Then
                    MyBase.Checked = True
                    MyBase.Value = CDate(tarih)
                Else
                    MyBase.Checked = False
                End If
            Catch ex As Exception
                MyBase.Checked = False
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Gives year digits followed by month, day, hour, minute and second, each padded to two
    ''' digits, and the millisecond padded to three. Reading while unchecked throws, because Value
    ''' is Nothing. The setter reads the digits after the fourteenth as the millisecond and checks
    ''' the box.
    ''' </summary>
    Public Property VtTarih() As Long
        Get
            Return CLng(String.Format("{0}{1}{2}{3}{4}{5}{6}", CStr(Value.Year), CStr(Value.Month).PadLeft(2, "0"c), CStr(Value.Day).PadLeft(2, "0"c), CStr(Value.Hour).PadLeft(2, "0"c), CStr(Value.Minute).PadLeft(2, "0"c), CStr(Value.Second).PadLeft(2, "0"c), CStr(Value.Millisecond).PadLeft(3, "0"c)))
        End Get
        Set(ByVal deger As Long)
            Dim Zaman As String = CStr(deger)
            Me.Value = New Date(CInt(Zaman.Substring(0, 4)), CInt(Zaman.Substring(4, 2)), CInt(Zaman.Substring(6, 2)), CInt(Zaman.Substring(8, 2)), CInt(Zaman.Substring(10, 2)), CInt(Zaman.Substring(12, 2)), CInt(Zaman.Substring(14)))

        End Set
    End Property
End Class
