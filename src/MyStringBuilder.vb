' Buffers appended text and hands back one CRLF-terminated line per call, keeping any incomplete
' trailing text for later calls.
Option Explicit On
Option Strict On
Imports System.Text
Public Class MyStringBuilder
    Dim sb As New StringBuilder(1024)
    Public Sub New()
        sb.Length = 0
    End Sub
    Public Function Length() As Integer
        Return sb.Length
    End Function
    Public Sub Clear()
        sb.Clear()
    End Sub
    Public Function SetData(ByVal data As String) As String
        Dim s As String
        Dim e As Integer
        Dim t As Integer = 2

        sb.Append(data)
        s = sb.ToString
        e = s.IndexOf(vbCrLf)

        If e >= 0 Then
            Dim t1 As String = s.Substring(0, e)
            ' Drops the line plus its two-character CRLF; buffer "ab" CRLF "cd" returns "ab" and
            ' keeps "cd".
            sb.Remove(0, e + t)
            Return t1
        Else
            Return vbNullChar
        End If
    End Function
End Class
