' Draws the Baslik caption on a panel and moves it five pixels per repaint, right or left as
' KaymaYonu says, wrapping at the edges. Calling calistir captures ForeColor as the brush and
' starts a background loop that requests a Refresh every 100 ms on the window's thread. Dispose
' aborts that loop.
Option Strict On
Option Explicit On

Imports System.Threading
Public Class pnlKayarYazi
    Inherits System.Windows.Forms.Panel

#Region " Windows Form Tasarımcısı tarafından oluşturulan kısım "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

    Private dBaslik As String
    Private xPos As Int32 = 5
    Private dYon As KaymaYonuEnum
    Private dThr As Thread
    Private dFirca As System.Drawing.Brush = System.Drawing.Brushes.Black

    Property Baslik() As String
        Get
            Return dBaslik
        End Get
        Set(ByVal Value As String)
            dBaslik = Value
        End Set
    End Property

    Property KaymaYonu() As KaymaYonuEnum
        Get
            Return dYon
        End Get
        Set(ByVal Value As KaymaYonuEnum)
            dYon = Value
        End Set
    End Property

    Private Sub hesapla()
        If dYon = KaymaYonuEnum.Saga Then
            ' With a width of 100, moving right goes 5, 10, …, 100, then back to 5.
            If xPos >= Me.Size.Width Then
                xPos = 5
            Else
                xPos = xPos + 5
            End If
        Else
            ' Moving left counts down by 5 and, once at or below 0, restarts from the right edge.
            If xPos <= 0 Then
                xPos = Me.Size.Width
            Else
                xPos = xPos - 5
            End If
        End If

    End Sub

    Sub calistir()
        ' A later ForeColor change shows only after calistir is called again.
        dFirca = New System.Drawing.SolidBrush(Me.ForeColor)

        dThr = New Thread(AddressOf kontrolor)
        dThr.Start()
    End Sub

    ''' <summary>
    ''' Each Refresh adds one 5-pixel step, about ten per second. The Refresh is handed to the
    ''' window's own thread, and only while the window exists. Calling calistir again replaces
    ''' dThr, which ends this earlier loop.
    ''' </summary>
    Sub kontrolor()
        Dim thr As Thread = Thread.CurrentThread
        While thr Is dThr
            If Me.IsHandleCreated Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Refresh))
            Thread.Sleep(100)
        End While
    End Sub

    Sub yaz()

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Stepping here means any repaint, such as one after a resize, also moves the caption.
        hesapla()

        e.Graphics.DrawString(dBaslik, Me.Font, dFirca, xPos, Me.Font.Size + 2)
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        ' The loop ends only when dThr is replaced, so without this it keeps running after the
        ' panel is disposed.
        If Not (IsNothing(dThr)) AndAlso dThr.ThreadState <> ThreadState.Aborted Then
            dThr.Abort()
        End If

        MyBase.Dispose(disposing)

    End Sub

    Public Enum KaymaYonuEnum
        Saga
        Sola
    End Enum

End Class
