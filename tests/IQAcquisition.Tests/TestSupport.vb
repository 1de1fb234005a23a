Imports System.Reflection
Imports IQAcquisition

' The forms share one message loop, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the analyzer stand-in and opens the main window the way the program does.
''' </summary>
Module TestSupport
    Friend Const HOST As String = "127.0.0.1"
    Private objAnalyzer As Process

    Friend Function RepoFile(ByVal strRelative As String) As String
        Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(strDir, "stubs"))
            strDir = Path.GetDirectoryName(strDir.TrimEnd("/"c))
        Loop
        Return Path.Combine(strDir, strRelative)
    End Function

    ''' <summary>
    ''' (Re)starts the analyzer stand-in for the given model and waits until it answers.
    ''' </summary>
    Friend Sub StartAnalyzer(Optional ByVal strModel As String = "MS2090A")
        If objAnalyzer IsNot Nothing AndAlso Not objAnalyzer.HasExited Then
            objAnalyzer.Kill()
            objAnalyzer.WaitForExit()
        End If
        objAnalyzer = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" --model {1}", RepoFile("stubs/analyzer/analyzer.py"), strModel)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The commands it prints are read and dropped, so its output never fills up.
        objAnalyzer.BeginOutputReadLine()
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() objAnalyzer.Kill()
        Dim objWatch As Stopwatch = Stopwatch.StartNew()
        Do Until SendSCPI("*IDN?", HOST, 500).Contains(strModel)
            Assert.True(objWatch.Elapsed.TotalSeconds < 10, "The analyzer stand-in did not start.")
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>
    ''' The main window, shown, connected to the stand-in when bConnect is set.
    ''' </summary>
    Friend Function OpenForm(Optional ByVal bConnect As Boolean = True) As frmIQStream
        Dim objForm As New frmIQStream
        objForm.Show()
        Application.DoEvents()
        If bConnect Then
            objForm.comboHostname.Text = HOST
            objForm.bttnConnectAnalyzer.PerformClick()
        End If
        Return objForm
    End Function

    Friend Function Query(ByVal strCommand As String) As String
        Return SendSCPI(strCommand, HOST, 3000).Trim
    End Function

    ''' <summary>
    ''' Calls a handler of the form that no control can raise from a test (focus and key events).
    ''' </summary>
    Friend Sub Raise(ByVal objForm As Form, ByVal strHandler As String, ByVal objArgs As EventArgs)
        objForm.GetType.GetMethod(strHandler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objForm, {objForm, objArgs})
    End Sub

    ''' <summary>
    ''' Streams with the form's settings until the stream ends, pressing Stop after
    ''' iStopAfterMs when it is given.
    ''' </summary>
    Friend Sub Stream(ByVal objForm As frmIQStream, Optional ByVal iStopAfterMs As Integer = 0)
        If iStopAfterMs > 0 Then
            ' The click is posted from another thread: the stream's own loop delivers it.
            Dim objStopper As New Threading.Thread(Sub()
                                                       Threading.Thread.Sleep(iStopAfterMs)
                                                       objForm.BeginInvoke(New MethodInvoker(AddressOf objForm.bttnStreamIQ.PerformClick))
                                                   End Sub)
            objStopper.IsBackground = True
            objStopper.Start()
        End If
        objForm.bttnStreamIQ.PerformClick()
    End Sub

    Friend Function NewFolder() As String
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "IQTest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strFolder)
        Return strFolder
    End Function
End Module

''' <summary>
''' Answers every message box shown while it lives and keeps their texts.
''' </summary>
Friend Class MessageBoxWatcher
    Implements IDisposable
    Friend ReadOnly Messages As New List(Of String)
    Private ReadOnly objTimer As New Timer With {.Interval = 50}

    Friend Sub New(ByVal eAnswer As DialogResult)
        AddHandler objTimer.Tick, Sub()
                                      For Each objBox As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList()
                                          Messages.Add(CStr(objBox.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(objBox)))
                                          objBox.DialogResult = eAnswer
                                      Next
                                  End Sub
        objTimer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        objTimer.Dispose()
    End Sub
End Class
