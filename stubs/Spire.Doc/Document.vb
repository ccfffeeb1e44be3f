' Stand-in for Spire.Doc, which NuGet here does not serve: only the members 校对小助手 calls.
' Reads the text of a Word 97-2003 .doc with OpenMcdf: the FIB of the WordDocument stream points
' into the 0Table or 1Table stream at the piece table, whose pieces are UTF-16 or 8-bit text.
Imports System.IO
Imports System.Text
Imports OpenMcdf

Namespace Spire.Doc

    Public Class Document
        Implements IDisposable

        Private text As String = ""

        Public Sub LoadFromFile(fileName As String)
            Using root As RootStorage = RootStorage.OpenRead(fileName, StorageModeFlags.None)
                Dim word As Byte() = ReadStream(root, "WordDocument")
                Dim flags As UShort = BitConverter.ToUInt16(word, &HA)
                Dim table As Byte() = ReadStream(root, If((flags And &H200) <> 0, "1Table", "0Table"))
                Dim ccpText As Integer = BitConverter.ToInt32(word, &H4C)
                Dim fcClx As Integer = BitConverter.ToInt32(word, &H1A2)
                Dim pos As Integer = fcClx
                While table(pos) = 1 ' Prc entries come before the piece table
                    pos += 3 + BitConverter.ToInt16(table, pos + 1)
                End While
                Dim count As Integer = (BitConverter.ToInt32(table, pos + 1) - 4) \ 12
                Dim cps As Integer = pos + 5
                Dim pcds As Integer = cps + (count + 1) * 4
                Dim result As New StringBuilder
                For i As Integer = 0 To count - 1
                    Dim cpStart As Integer = BitConverter.ToInt32(table, cps + i * 4)
                    Dim length As Integer = BitConverter.ToInt32(table, cps + i * 4 + 4) - cpStart
                    Dim fc As Integer = BitConverter.ToInt32(table, pcds + i * 8 + 2)
                    If (fc And &H40000000) <> 0 Then
                        result.Append(Encoding.GetEncoding(1252).GetString(word, (fc And &H3FFFFFFF) \ 2, length))
                    Else
                        result.Append(Encoding.Unicode.GetString(word, fc, length * 2))
                    End If
                Next
                If result.Length > ccpText Then result.Length = ccpText
                text = result.Replace(vbCr, vbCrLf).ToString()
            End Using
        End Sub

        Private Shared Function ReadStream(root As RootStorage, name As String) As Byte()
            Using stream As CfbStream = root.OpenStream(name), copy As New MemoryStream
                stream.CopyTo(copy)
                Return copy.ToArray()
            End Using
        End Function

        Public Function GetText() As String
            Return text
        End Function

        Public Sub Close()
            text = ""
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
