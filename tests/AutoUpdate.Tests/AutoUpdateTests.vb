Imports System.IO
Imports System.Net

''' <summary>
''' TCompress as the two programs call it, and an update run of AutoUpdate in a folder of its own
''' against an HTTP server on this machine.
''' </summary>
Public Class AutoUpdateTests

    Private Shared Function Pack(ByVal data As Byte()) As Byte()
        Dim compress As New AutoUpdate.TCompress
        Dim zipped() As Byte = Nothing, packed() As Byte = Nothing
        Assert.Equal("", compress.GZipCompress(data, zipped))
        Assert.Equal("", compress.ShuffleEX(zipped, packed, True, 3))
        Return packed
    End Function

    <Fact>
    Public Sub PackedDataUnpacksAndDamageIsRefused()
        Dim data() As Byte = Enumerable.Range(0, 5000).Select(Function(i) CByte(i * 7 Mod 256)).ToArray()
        Dim packed() As Byte = Pack(data)
        Dim compress As New AutoUpdate.TCompress
        Dim zipped() As Byte = Nothing, plain() As Byte = Nothing
        Assert.Equal("", compress.ShuffleEX(packed, zipped, False, 3))
        Assert.Equal("", compress.GZipDecompress(zipped, plain))
        Assert.Equal(data, plain)

        packed(packed.Length \ 2) = CByte(packed(packed.Length \ 2) Xor &H5A)
        Assert.NotEqual("", compress.ShuffleEX(packed, zipped, False, 3))
        Assert.NotEqual("", compress.ShuffleEX(data, zipped, False, 3))
        Assert.NotEqual("", compress.GZipDecompress(data, plain))
    End Sub

    ''' <summary>A program of its own for the download: it writes the marker file when started.</summary>
    Private Shared Function SmallProgram(ByVal marker As String) As Byte()
        Dim output As String = Path.GetTempFileName() & ".exe"
        Dim options As New CodeDom.Compiler.CompilerParameters With {.GenerateExecutable = True, .OutputAssembly = output}
        Dim result = New Microsoft.CSharp.CSharpCodeProvider().CompileAssemblyFromSource(options,
            "class P { static void Main() { System.IO.File.WriteAllText(@""" & marker & """, ""started""); } }")
        Assert.Empty(result.Errors)
        Dim data() As Byte = IO.File.ReadAllBytes(output)
        IO.File.Delete(output)
        Return data
    End Function

    <Fact>
    Public Sub UpdateInstallsTheDownloaderRenamesTheProgramAndStartsIt()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "autoupdate-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        For Each file As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)))
        Next
        Dim oldProgram() As Byte = Text.Encoding.ASCII.GetBytes("the old program")
        IO.File.WriteAllBytes(Path.Combine(folder, "WelvoVik.exe"), oldProgram)
        Dim downloader() As Byte = SmallProgram(Path.Combine(folder, "started.txt"))

        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim address As String = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        Using listener As New HttpListener
            listener.Prefixes.Add(address)
            listener.Start()
            Dim served = Threading.Tasks.Task.Run(Sub()
                                                       Dim ctx As HttpListenerContext = listener.GetContext()
                                                       Dim data() As Byte = Pack(downloader)
                                                       ctx.Response.OutputStream.Write(data, 0, data.Length)
                                                       ctx.Response.Close()
                                                   End Sub)
            Dim start As New ProcessStartInfo("mono", """" & Path.Combine(folder, "AutoUpdate.exe") & """ " & address & "ValbevikDownloader.gz") With {.UseShellExecute = False, .WorkingDirectory = folder}
            start.EnvironmentVariables("MONO_IOMAP") = "all"
            Using run As Process = Process.Start(start)
                Assert.True(run.WaitForExit(60000))
            End Using
        End Using

        Assert.Equal(downloader, IO.File.ReadAllBytes(Path.Combine(folder, "ValbevikDownloader.exe")))
        Assert.False(IO.File.Exists(Path.Combine(folder, "WelvoVik.exe")))
        Assert.Equal(oldProgram, IO.File.ReadAllBytes(Path.Combine(folder, "WelvoVik.exe" & Now.ToString(".yyyyMMdd"))))
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until IO.File.Exists(Path.Combine(folder, "started.txt")) OrElse watch.ElapsedMilliseconds > 10000
            Threading.Thread.Sleep(100)
        Loop
        Assert.True(IO.File.Exists(Path.Combine(folder, "started.txt")))
        Directory.Delete(folder, True)
    End Sub

End Class
