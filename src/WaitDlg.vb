''' <summary>
''' Progress dialog shown by frmImport while a file is read or copied. The bar shows the progress
''' in percent, so it is redrawn only when the percentage changes.
''' </summary>
Public Class WaitDlg

    Private intMin As Integer
    Private intMax As Integer = 100
    Private intValue As Integer

    Public Property ProgressMin() As Integer
        Get
            Return intMin
        End Get
        Set(ByVal value As Integer)
            intMin = value
        End Set
    End Property

    Public Property ProgressMax() As Integer
        Get
            Return intMax
        End Get
        Set(ByVal value As Integer)
            intMax = value
        End Set
    End Property

    Public Property ProgressValue() As Integer
        Get
            Return intValue
        End Get
        Set(ByVal value As Integer)
            intValue = value
            Dim intPercent As Integer = 0
            If intMin < intMax Then
                intPercent = CInt(Math.Min(Math.Max((CDbl(value) - intMin) * 100 / (intMax - intMin), 0), 100))
            End If
            If ProgressBar1.Value <> intPercent Then ProgressBar1.Value = intPercent
        End Set
    End Property

    Public Property MainMsg() As String
        Get
            Return lblMainMsg.Text
        End Get
        Set(ByVal value As String)
            lblMainMsg.Text = value
        End Set
    End Property

End Class
