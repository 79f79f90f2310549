''' <summary>
''' Progress dialog shown by frmImport while a file is read or copied.
''' </summary>
Public Class WaitDlg

    Public Property ProgressMin() As Integer
        Get
            Return ProgressBar1.Minimum
        End Get
        Set(ByVal value As Integer)
            ProgressBar1.Minimum = value
        End Set
    End Property

    Public Property ProgressMax() As Integer
        Get
            Return ProgressBar1.Maximum
        End Get
        Set(ByVal value As Integer)
            ProgressBar1.Maximum = value
        End Set
    End Property

    Public Property ProgressValue() As Integer
        Get
            Return ProgressBar1.Value
        End Get
        Set(ByVal value As Integer)
            ProgressBar1.Value = Math.Min(Math.Max(value, ProgressBar1.Minimum), ProgressBar1.Maximum)
            lblMainMsg.Refresh()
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
