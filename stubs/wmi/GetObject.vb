' Stand-in for WMI off Windows, where Mono has no monikers and GetObject("winmgmts:...") fails.
' A Module of the root namespace, so mainform.CpuId's unqualified GetObject finds it first. Its one
' Win32_Processor takes its ProcessorId from the processor information Linux gives (cpuinfo).
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Module WmiStandIn

    Public Function GetObject(pathName As String) As Object
        Return New WmiServices
    End Function

    Public Class WmiServices
        Public Function ExecQuery(query As String) As Object()
            If query.IndexOf("Win32_Processor", StringComparison.OrdinalIgnoreCase) < 0 Then Return New Object() {}
            Return New Object() {New Win32Processor}
        End Function
    End Class

    Public Class Win32Processor
        ' The fields of the first processor that stay the same across boots, hashed to 16 hex digits.
        Public ReadOnly Property ProcessorId As String
            Get
                Dim info As New StringBuilder
                For Each line In File.ReadAllLines("/proc/cpuinfo")
                    If line.Trim() = "" Then Exit For
                    Dim key As String = line.Split(":"c)(0).Trim()
                    If {"vendor_id", "cpu family", "model", "model name", "stepping", "flags", "CPU implementer", "CPU part"}.Contains(key) Then info.AppendLine(line)
                Next
                Dim hash As Byte() = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(info.ToString()))
                Return BitConverter.ToString(hash, 0, 8).Replace("-", "")
            End Get
        End Property
    End Class

End Module
