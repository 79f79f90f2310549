' Reads slices of a file by byte offset and length through a read-only memory map and decodes them
' with code page 932, alongside an exception for bad CSV cells and a small integer holder. A
' CMyMMFile is built with a path and a count of line-ending bytes, and every read drops that many
' bytes from the end of its slice. GetLine returns a whole decoded slice, while GetItem also
' splits it by a delimiter and picks one field. Callers must Dispose the instance to release the
' map.
Imports System.IO.MemoryMappedFiles
Imports System.Text

''' <summary>
''' 不正なCSVデータを検知した場合の例外
''' </summary>
''' <remarks>
''' </remarks>
Public Class InvalidCsvFoundException
    Inherits Exception

    Public Sub New()
    End Sub
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
    Public Sub New(ByVal row As Integer, ByVal col As Integer)
        MyBase.New(col & "列の" & row & "行目に不正な値があります。" & vbNewLine & "該当箇所の値を確認してください")
    End Sub
End Class

Public Class CMyData
    Private _data As Integer

    Sub New(data As Integer)
        _data = data
    End Sub

    Public Property Val As Integer
        Get
            Return _data
        End Get
        Set(value As Integer)
            _data = value
        End Set
    End Property

End Class


Public Class CMyMMFile
    Implements IDisposable

    Private _file_path As String
    ''' <summary>
    ''' Number of line-ending bytes at the end of each slice; with size 10 and a value of 2, reads
    ''' keep bytes 0 through 7.
    ''' </summary>
    Private _new_line As Integer
    Private _mmf As MemoryMappedFile

    Public Sub New(ByVal file_path As String, newLine As Integer)
        _file_path = file_path
        _new_line = newLine
        ' Capacity 0 maps the whole file, and leaveOpen False ties the stream's lifetime to the
        ' map.
        _mmf = MemoryMappedFile.CreateFromFile(New System.IO.FileStream(_file_path, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read), Nothing, 0, MemoryMappedFileAccess.Read, Nothing, System.IO.HandleInheritability.None, False)
    End Sub

    Public Function GetLine(start As Integer, size As Integer) As String
        Using mma = _mmf.CreateViewAccessor(start, size, MemoryMappedFileAccess.Read)
            Dim BufTmp(size - (_new_line + 1)) As Byte

            For i As Integer = 0 To size - (1 + _new_line)
                BufTmp(i) = mma.ReadByte(i)
            Next
            Return System.Text.Encoding.GetEncoding(932).GetString(BufTmp)
        End Using
    End Function

    Public Function GetItem(start As Integer, size As Integer, index As Integer, delimiter As Char) As String
        ' 1バイト文字の場合はペイロードカラムシステムのため除外
        If size <= 2 Then Return ""

        Using mma = _mmf.CreateViewAccessor(start, size, MemoryMappedFileAccess.Read)
            Dim BufTmp(size - (_new_line + 1)) As Byte

            For i As Integer = 0 To size - (1 + _new_line)
                BufTmp(i) = mma.ReadByte(i)
            Next
            Dim str_target As String = System.Text.Encoding.GetEncoding(932).GetString(BufTmp)
            ' Fields are counted from zero, so for "a,b" an index of 2 finds only two fields and
            ' returns an empty string.
            Dim splitRet() As String = Split(str_target, delimiter)

            ' 区切り文字がない場合は処理打ち切り
            If splitRet.Length <= index Then
                Return ""
            Else
                Return splitRet(index)
            End If
        End Using
    End Function

#Region "IDisposable Support"
    Private disposedValue As Boolean ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                ' Disposing the map also closes the FileStream opened in the constructor.
                _mmf.Dispose()
            End If
        End If
        disposedValue = True
    End Sub

    ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


End Class
