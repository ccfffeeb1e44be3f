' Stand-in for iTextSharp, which NuGet here does not serve: only the members 校对小助手 calls,
' reading the PDF with PdfPig.
Imports UglyToad.PdfPig

Namespace iTextSharp.text.pdf

    Public Class PdfReader
        Implements IDisposable

        Friend ReadOnly Pdf As PdfDocument

        Public Sub New(fileName As String)
            Pdf = PdfDocument.Open(fileName)
        End Sub

        Public ReadOnly Property NumberOfPages As Integer
            Get
                Return Pdf.NumberOfPages
            End Get
        End Property

        Public Sub ReleasePage(pageNumber As Integer)
        End Sub

        Public Sub Close()
            Pdf.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Pdf.Dispose()
        End Sub
    End Class

End Namespace

Namespace iTextSharp.text.pdf.parser

    Public Class SimpleTextExtractionStrategy
    End Class

    Public Class PdfTextExtractor
        ' The page's letters in the order the page draws them, with a line break where the
        ' baseline moves to another line.
        Public Shared Function GetTextFromPage(reader As PdfReader, pageNumber As Integer, strategy As SimpleTextExtractionStrategy) As String
            Dim text As New Global.System.Text.StringBuilder
            Dim lastY As Double = Double.NaN
            For Each letter In reader.Pdf.GetPage(pageNumber).Letters
                If Not Double.IsNaN(lastY) AndAlso Math.Abs(letter.StartBaseLine.Y - lastY) > letter.PointSize / 2 Then
                    text.Append(vbLf)
                End If
                text.Append(letter.Value)
                lastY = letter.StartBaseLine.Y
            Next
            Return text.ToString()
        End Function
    End Class

End Namespace
