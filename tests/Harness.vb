Imports System.Collections.Concurrent
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.ExceptionServices
Imports Xunit.Abstractions
Imports Xunit.Sdk

''' <summary>
''' All forms live on one UI thread, as in the program. Tests run their bodies there; waits pump
''' its messages, so replies handed over with BeginInvoke are handled. Message boxes are answered
''' with their first button and their texts kept in Messages.
''' </summary>
Public Module Ui
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' Which button of a message box is pressed: 0 the first (OK, Yes), 1 the second (Cancel, No).
    ''' </summary>
    Public MsgBoxButton As Integer = 0
    Private ReadOnly qWork As New BlockingCollection(Of Action)
    Private thUi As Thread
    Private WithEvents tmrMsgBox As System.Windows.Forms.Timer

    Public Sub Run(ByVal action As Action)
        SyncLock qWork
            If thUi Is Nothing Then
                thUi = New Thread(AddressOf UiLoop)
                thUi.IsBackground = True
                thUi.SetApartmentState(ApartmentState.STA)
                thUi.Start()
            End If
        End SyncLock
        Dim err As Exception = Nothing
        Dim done As New ManualResetEventSlim(False)
        qWork.Add(Sub()
                      Try
                          action()
                      Catch ex As Exception
                          err = ex
                      End Try
                      done.Set()
                  End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("UI thread did not finish")
        If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    Private Sub UiLoop()
        tmrMsgBox = New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
        Dim work As Action = Nothing
        Do
            If qWork.TryTake(work, 10) Then
                work()
            ElseIf Not qWork.IsCompleted Then
                Application.DoEvents()
            End If
        Loop Until qWork.IsCompleted
    End Sub

    ''' <summary>
    ''' Ends the UI thread's loop, so that no window code runs while the runner exits.
    ''' </summary>
    Public Sub Shutdown()
        qWork.CompleteAdding()
        If thUi IsNot Nothing Then thUi.Join(TimeSpan.FromSeconds(10))
    End Sub

    Private Sub tmrMsgBox_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrMsgBox.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                Messages.Add(CStr(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                CType(f.GetType.GetField("buttons", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), Button())(MsgBoxButton).PerformClick()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Pumps the UI thread's messages until cond holds; fails after the timeout.
    ''' </summary>
    Public Sub WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal seconds As Double = 15, Optional ByVal what As String = "condition")
        Dim sw As Stopwatch = Stopwatch.StartNew
        Do Until cond()
            If sw.Elapsed.TotalSeconds > seconds Then Throw New TimeoutException("timed out waiting for " & what & "; messages: " & String.Join(" | ", Messages))
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' A control of a form by its name, for the ones the form keeps private.
    ''' </summary>
    Public Function Find(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Types text into a grid cell and leaves it, as a user does.
    ''' </summary>
    Public Sub TypeCell(ByVal g As DataGridView, ByVal col As Integer, ByVal row As Integer, ByVal text As String)
        g.CurrentCell = g(col, row)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        g.CurrentCell = g(col, row + 1)
    End Sub

    ''' <summary>
    ''' Clicks a button as a user does, first bringing forward the tab page it sits on.
    ''' </summary>
    Public Sub Click(ByVal btn As Button)
        Dim c As Control = btn
        Do While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        Loop
        btn.PerformClick()
    End Sub

    ''' <summary>
    ''' Types text into a box and presses Enter, which commits it.
    ''' </summary>
    Public Sub Enter(ByVal box As Control, ByVal text As String)
        box.Text = text
        Press(box, Keys.Enter)
    End Sub

    ''' <summary>
    ''' Presses keys on a control, as its KeyDown handlers see them.
    ''' </summary>
    Public Sub Press(ByVal ctl As Control, ByVal keyData As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {New KeyEventArgs(keyData)})
    End Sub

    ''' <summary>
    ''' Calls one of a form's private methods, for steps behind a file dialog.
    ''' </summary>
    Public Function CallPrivate(ByVal obj As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        Return obj.GetType.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(obj, args)
    End Function

End Module

''' <summary>
''' The power supply stand-in (stubs/PowerSupply), run as its own process on a free local port.
''' </summary>
Public Module Device
    Public Port As Integer
    Private prcDevice As Process

    Public Sub Start(Optional ByVal args As String = "")
        If Port = 0 Then
            Dim l As New TcpListener(IPAddress.Loopback, 0)
            l.Start()
            Port = CType(l.LocalEndpoint, IPEndPoint).Port
            l.Stop()
        End If
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location), "PowerSupplyStub.exe") & """ --port " & Port & " " & args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        prcDevice = Process.Start(psi)
        Dim line As String = prcDevice.StandardOutput.ReadLine()
        If line Is Nothing OrElse Not line.StartsWith("listening") Then Throw New InvalidOperationException("stand-in did not start: " & line)
    End Sub

    ''' <summary>
    ''' Freezes (STOP) or thaws (CONT) the stand-in: a unit that stops answering, link still open.
    ''' </summary>
    Public Sub Signal(ByVal sig As String)
        Process.Start("kill", "-" & sig & " " & prcDevice.Id).WaitForExit()
    End Sub

    Public Sub [Stop]()
        If prcDevice IsNot Nothing AndAlso Not prcDevice.HasExited Then
            prcDevice.Kill()
            prcDevice.WaitForExit()
        End If
    End Sub

End Module

''' <summary>
''' The program as its users run it: the main form started with no stored key, then, behind the
''' licence check, InitializeSequence connected to the stand-in over LAN.
''' </summary>
Public Module App
    Private blnConnected As Boolean

    Public Function Main() As frmMain
        Return Global.WindowsApplication.My.MyProject.Forms.frmMain
    End Function

    Friend Function Forms() As Global.WindowsApplication.My.MyProject.MyForms
        Return Global.WindowsApplication.My.MyProject.Forms
    End Function

    Public Sub StartMain()
        If Not Main.Visible Then Main.Show()
    End Sub

    Public Sub Connect()
        StartMain()
        If blnConnected Then Return
        Device.Start()
        Global.WindowsApplication.My.MySettings.Default.UseIF = frmMain.IF_TCPIP
        Global.WindowsApplication.My.MySettings.Default.HostIp = "127.0.0.1"
        Global.WindowsApplication.My.MySettings.Default.HostPort = Device.Port
        Global.WindowsApplication.My.MySettings.Default.FilePath = Path.GetTempPath()
        Main.InitializeSequence()
        blnConnected = True
        WaitFor(Function() Global.WindowsApplication.My.MyProject.Forms.frmControl.pspCtrl.strName = "ZX400L", 20, "handshake")
    End Sub
End Module

''' <summary>
''' Runs the tests of a class in the order of their names, so the start without a key comes first.
''' </summary>
Public Class ByNameOrderer
    Implements ITestCaseOrderer

    Public Function OrderTestCases(Of TTestCase As ITestCase)(ByVal testCases As IEnumerable(Of TTestCase)) As IEnumerable(Of TTestCase) Implements ITestCaseOrderer.OrderTestCases
        Return testCases.OrderBy(Function(tc) tc.TestMethod.Method.Name, StringComparer.Ordinal)
    End Function
End Class

''' <summary>
''' Ends the session as a user would: the main form is closed, which stops the program's threads,
''' and the stand-in is stopped.
''' </summary>
Public Class AppSession
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   If App.Main.Visible Then App.Main.Close()
               End Sub)
        Ui.Shutdown()
        Device.Stop()
    End Sub
End Class
