Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' The splicer stand-in on a data folder of the test's own, on a free port of this machine.
''' </summary>
Public NotInheritable Class Splicer
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "splicer-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly mPort As Integer
    Private mProcess As Process
    Private ReadOnly mLog As New Concurrent.ConcurrentQueue(Of String)

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        mPort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Environment.SetEnvironmentVariable("SPLICER_DEVICE", "127.0.0.1:" & mPort)
    End Sub

    Public Sub PlugIn()
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SplicerDevice.exe")
        mProcess = Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & Folder & """ " & mPort) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler mProcess.OutputDataReceived, Sub(o, e) mLog.Enqueue(e.Data)
        mProcess.BeginOutputReadLine()
        WaitFor(Function() File.Exists(Path.Combine(Folder, "listening")), 30000)
    End Sub

    Public Sub Unplug()
        If mProcess IsNot Nothing AndAlso Not mProcess.HasExited Then
            mProcess.Kill()
            mProcess.WaitForExit()
        End If
        mProcess = Nothing
    End Sub

    ''' <summary>The identity reply of GetSpliceModel: model number - 1, locale, version, serial number, error slots.</summary>
    Public Sub Identity(ByVal model As Integer, ByVal version As String, ByVal serial As String, Optional ByVal errors As Integer = 0)
        Dim reply(37) As Byte
        reply(1) = CByte(model - 1)
        Text.Encoding.ASCII.GetBytes(version, 0, version.Length, reply, 4)
        Text.Encoding.ASCII.GetBytes(serial, 0, serial.Length, reply, 20)
        For i As Integer = 0 To errors - 1
            reply(30 + i) = 1
        Next
        File.WriteAllBytes(Path.Combine(Folder, "K18.bin"), reply)
    End Sub

    ''' <summary>The reply the stand-in gives to data key (a file of its folder).</summary>
    Public Sub Put(ByVal key As String, ByVal data As Byte())
        File.WriteAllBytes(Path.Combine(Folder, key & ".bin"), data)
    End Sub

    Public Function Received(ByVal key As String) As Byte()
        Return File.ReadAllBytes(Path.Combine(Folder, key & ".received"))
    End Function

    ''' <summary>Starts the main form as the program does and waits for it to identify the splicer.</summary>
    Public Function ConnectedForm() As WelvoVik.TMainForm
        Dim frm As WelvoVik.TMainForm = WelvoVik.My.MyProject.Forms.TMainForm
        frm.Show()
        WelvoVik.MFunction.mIniFileName = Path.Combine(Folder, "WelvoVik.ini")
        If Not WaitFor(Function() frm.Text.Contains("Connected"), 30000) Then
            ' A constructor that fails gets no Dispose: leave nothing running for the next test.
            Dim msg As String = "The form did not identify the splicer: " & frm.Text & " / " & String.Join(" | ", mLog)
            frm.Close()
            Dispose()
            Assert.True(False, msg)
        End If
        Return frm
    End Function

    ''' <summary>Pumps this thread's messages (the USB events and timers come through them) until done() or the timeout.</summary>
    Public Shared Function WaitFor(ByVal done As Func(Of Boolean), Optional ByVal milliseconds As Integer = 10000) As Boolean
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until done()
            If watch.ElapsedMilliseconds > milliseconds Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Unplug()
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
    End Sub

End Class
