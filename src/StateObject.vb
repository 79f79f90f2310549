' Groups a socket with a byte array and text builder, both sized from buffsize.
Option Explicit On
Imports System.Net.Sockets
Imports System.Text
Public Class StateObject
    Public sock As Socket = Nothing
    Public Const buffsize As Integer = 1024
    Public bytBuff(buffsize) As Byte
    Public sb As New StringBuilder(buffsize)
End Class
