' Stand-in for Microsoft Excel automation (Microsoft.Office.Interop.Excel): only the members the
' program calls. The workbook is read with ExcelDataReader; nothing is written back.
Namespace Microsoft.Office.Interop.Excel

    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        ' No Excel process runs behind the stand-in, and an opened workbook holds nothing open,
        ' so there is nothing to end.
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Open(Filename As String) As Workbook
            Return New Workbook(Filename)
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly sayfalar As New List(Of Worksheet)

        Friend Sub New(yol As String)
            Using s = File.OpenRead(yol), r = ExcelReaderFactory.CreateReader(s)
                Do
                    Dim sayfa As New Worksheet
                    While r.Read()
                        Dim satir(r.FieldCount - 1) As Object
                        For i = 0 To satir.Length - 1
                            satir(i) = r.GetValue(i)
                        Next
                        sayfa.satirlar.Add(satir)
                    End While
                    sayfalar.Add(sayfa)
                Loop While r.NextResult()
            End Using
        End Sub

        ' Index starts at 1.
        Public ReadOnly Property Worksheets(Index As Integer) As Worksheet
            Get
                Return sayfalar(Index - 1)
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly satirlar As New List(Of Object())

        ' Row and column start at 1; a cell outside the data reads Nothing.
        Public ReadOnly Property Cells(RowIndex As Integer, ColumnIndex As Integer) As Range
            Get
                Dim h As New Range
                If RowIndex <= satirlar.Count AndAlso ColumnIndex <= satirlar(RowIndex - 1).Length Then
                    h.Value = satirlar(RowIndex - 1)(ColumnIndex - 1)
                    If TypeOf h.Value Is DBNull Then h.Value = Nothing
                End If
                Return h
            End Get
        End Property
    End Class

    Public Class Range
        Public Property Value As Object
    End Class

End Namespace
