Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' TCompress as the two programs call it, and an update run of AutoUpdate in a folder of its own
''' against an HTTPS server on this machine.
''' </summary>
Public Class AutoUpdateTests

    ''' <summary>
    ''' Builds the bytes served as the download in the update test: gzip first, then ShuffleEX with
    ''' True and 3. An empty string from either call means success, which is asserted.
    ''' </summary>
    Private Shared Function Pack(ByVal data As Byte()) As Byte()
        Dim compress As New AutoUpdate.TCompress
        Dim zipped() As Byte = Nothing, packed() As Byte = Nothing
        Assert.Equal("", compress.GZipCompress(data, zipped))
        Assert.Equal("", compress.ShuffleEX(zipped, packed, True, 3))
        Return packed
    End Function

    <Fact>
    Public Sub PackedDataUnpacksAndDamageIsRefused()
        ' Because 7 is odd, i * 7 Mod 256 runs through all 256 byte values before repeating (i =
        ' 40 gives 280 Mod 256 = 24). The 5000 bytes are therefore varied but still compressible.
        Dim data() As Byte = Enumerable.Range(0, 5000).Select(Function(i) CByte(i * 7 Mod 256)).ToArray()
        Dim packed() As Byte = Pack(data)
        Dim compress As New AutoUpdate.TCompress
        Dim zipped() As Byte = Nothing, plain() As Byte = Nothing
        ' Unpacking reverses Pack: ShuffleEX with False and the same 3, then GZipDecompress. It
        ' must give back the original bytes exactly.
        Assert.Equal("", compress.ShuffleEX(packed, zipped, False, 3))
        Assert.Equal("", compress.GZipDecompress(zipped, plain))
        Assert.Equal(data, plain)

        ' XOR with &H5A changes four bits of the middle byte, and ShuffleEX must then return an
        ' error text. It must also reject bytes that were never shuffled, and GZipDecompress must
        ' reject bytes that were never zipped.
        packed(packed.Length \ 2) = CByte(packed(packed.Length \ 2) Xor &H5A)
        Assert.NotEqual("", compress.ShuffleEX(packed, zipped, False, 3))
        Assert.NotEqual("", compress.ShuffleEX(data, zipped, False, 3))
        Assert.NotEqual("", compress.GZipDecompress(data, plain))
    End Sub

    ''' <summary>A program of its own for the download: it writes the marker file when started.</summary>
    Private Shared Function SmallProgram(ByVal marker As String) As Byte()
        Dim output As String = Path.GetTempFileName() & ".exe"
        Dim options As New CodeDom.Compiler.CompilerParameters With {.GenerateExecutable = True, .OutputAssembly = output}
        ' The compiled program only writes "started" to the marker path. The marker is pasted into
        ' a C# verbatim string literal.
        Dim result = New Microsoft.CSharp.CSharpCodeProvider().CompileAssemblyFromSource(options,
            "class P { static void Main() { System.IO.File.WriteAllText(@""" & marker & """, ""started""); } }")
        Assert.Empty(result.Errors)
        ' Only the bytes are kept; the compiled file is removed so the test serves them from
        ' memory.
        Dim data() As Byte = IO.File.ReadAllBytes(output)
        IO.File.Delete(output)
        Return data
    End Function

    ''' <summary>Runs openssl in the folder; the files it makes stay there.</summary>
    Private Shared Function OpenSsl(ByVal folder As String, ByVal arguments As String) As String
        ' Standard output is redirected so the caller can use what openssl prints, such as the
        ' subject hash. Any exit code other than 0 fails the test.
        Dim start As New ProcessStartInfo("openssl", arguments) With {.UseShellExecute = False, .WorkingDirectory = folder, .RedirectStandardOutput = True}
        Using run As Process = Process.Start(start)
            ' Output is read to the end before WaitForExit so a full pipe cannot hold the process.
            Dim output As String = run.StandardOutput.ReadToEnd()
            run.WaitForExit()
            Assert.Equal(0, run.ExitCode)
            Return output.Trim()
        End Using
    End Function

    ''' <summary>
    ''' A certificate for 127.0.0.1, trusted by a Mono program whose configuration folder is
    ''' trustFolder (Mono reads trusted roots from .mono/new-certs/Trust there).
    ''' </summary>
    Private Shared Function Certificate(ByVal folder As String, ByVal trustFolder As String) As X509Certificate2
        OpenSsl(folder, "req -x509 -newkey rsa:2048 -nodes -keyout key.pem -out cert.pem -days 1 -subj /CN=127.0.0.1 -addext subjectAltName=IP:127.0.0.1")
        ' The PFX password "x" must match the one used to load it at the end of this function.
        OpenSsl(folder, "pkcs12 -export -in cert.pem -inkey key.pem -out cert.pfx -passout pass:x -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1")
        Dim trust As String = Path.Combine(trustFolder, ".mono", "new-certs", "Trust")
        Directory.CreateDirectory(trust)
        ' The trust entry is named after the certificate's subject hash plus ".0", in the folder
        ' given by trustFolder.
        IO.File.Copy(Path.Combine(folder, "cert.pem"), Path.Combine(trust, OpenSsl(folder, "x509 -subject_hash -noout -in cert.pem") & ".0"))
        Return New X509Certificate2(Path.Combine(folder, "cert.pfx"), "x")
    End Function

    ''' <summary>Answers one HTTPS request on the listener with the data.</summary>
    Private Shared Function ServeOnce(ByVal listener As Sockets.TcpListener, ByVal certificate As X509Certificate2, ByVal data() As Byte) As Threading.Tasks.Task
        Return Threading.Tasks.Task.Run(Sub()
                                            ' AcceptTcpClient blocks until AutoUpdate connects,
                                            ' and only that one connection is answered.
                                            Using client As Sockets.TcpClient = listener.AcceptTcpClient(), ssl As New SslStream(client.GetStream())
                                                ssl.AuthenticateAsServer(certificate)
                                                Dim reader As New StreamReader(ssl)
                                                ' Reads and discards the request headers up to the
                                                ' blank line, so any requested path gets the same
                                                ' data. At end of stream ReadLine gives Nothing,
                                                ' which also equals "" in VB and ends the loop.
                                                Do Until reader.ReadLine() = ""
                                                Loop
                                                ' Content-Length is the exact size of data, and the
                                                ' connection is closed after the body.
                                                Dim head() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: " & data.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                                                ssl.Write(head, 0, head.Length)
                                                ssl.Write(data, 0, data.Length)
                                            End Using
                                        End Sub)
    End Function

    ''' <summary>Runs AutoUpdate in the folder; False when it has not ended after the wait, and it is then stopped.</summary>
    Private Shared Function RunAutoUpdate(ByVal folder As String, ByVal address As String, ByVal milliseconds As Integer) As Boolean
        ' Runs AutoUpdate.exe under mono with the address as its only argument.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(folder, "AutoUpdate.exe") & """ " & address) With {.UseShellExecute = False, .WorkingDirectory = folder}
        ' MONO_IOMAP=all makes Mono tolerate differences in file name case and path separators.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        ' This points Mono's configuration, and with it the trusted roots, at folder/config. That
        ' is where the test's Certificate call places the certificate.
        start.EnvironmentVariables("XDG_CONFIG_HOME") = Path.Combine(folder, "config")
        Using run As Process = Process.Start(start)
            If run.WaitForExit(milliseconds) Then Return True
            run.Kill()
            Return False
        End Using
    End Function

    <Fact>
    Public Sub UpdateComesOnlyOverHttpsThenInstallsTheDownloaderRenamesTheProgramAndStartsIt()
        ' A fresh folder named by a GUID keeps each run apart from the others.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "autoupdate-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' Copies the test output, which includes AutoUpdate.exe and the libraries it loads, into
        ' the folder.
        For Each file As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)))
        Next
        Dim oldProgram() As Byte = Text.Encoding.ASCII.GetBytes("the old program")
        ' Known bytes for the old program, so the renamed copy can be compared later.
        IO.File.WriteAllBytes(Path.Combine(folder, "WelvoVik.exe"), oldProgram)
        ' The downloader writes started.txt inside the same folder when it runs.
        Dim downloader() As Byte = SmallProgram(Path.Combine(folder, "started.txt"))

        ' Port 0 lets the system pick a free port for the HTTPS step.
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ' A second free port is taken and released at once, because HttpListener needs a concrete
        ' port in its prefix.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        ' Over plain HTTP the download is refused: the message stays up and nothing is installed.
        Using plain As New HttpListener
            plain.Prefixes.Add("http://127.0.0.1:" & port & "/")
            plain.Start()
            ' Answers exactly one plain HTTP request with the packed downloader, which would be a
            ' valid download apart from the scheme.
            Threading.Tasks.Task.Run(Sub()
                                         Dim ctx As HttpListenerContext = plain.GetContext()
                                         Dim data() As Byte = Pack(downloader)
                                         ctx.Response.OutputStream.Write(data, 0, data.Length)
                                         ctx.Response.Close()
                                     End Sub)
            ' False means AutoUpdate was still running after 10 seconds and was killed.
            Assert.False(RunAutoUpdate(folder, "http://127.0.0.1:" & port & "/ValbevikDownloader.gz", 10000))
        End Using
        ' Neither the old program nor the downloader file changed.
        Assert.True(IO.File.Exists(Path.Combine(folder, "WelvoVik.exe")))
        Assert.False(IO.File.Exists(Path.Combine(folder, "ValbevikDownloader.exe")))

        ' The server task is not awaited. It waits for AutoUpdate's single connection, and the
        ' trust entry lands under folder/config to match XDG_CONFIG_HOME.
        ServeOnce(listener, Certificate(folder, Path.Combine(folder, "config")), Pack(downloader))
        ' This time AutoUpdate must finish by itself within 60 seconds.
        Assert.True(RunAutoUpdate(folder, "https://127.0.0.1:" & CType(listener.LocalEndpoint, IPEndPoint).Port & "/ValbevikDownloader.gz", 60000))
        listener.Stop()

        ' The saved downloader must equal the unpacked bytes, so AutoUpdate reverses Pack exactly.
        Assert.Equal(downloader, IO.File.ReadAllBytes(Path.Combine(folder, "ValbevikDownloader.exe")))
        Assert.False(IO.File.Exists(Path.Combine(folder, "WelvoVik.exe")))
        ' The old program is kept under its name plus the current date in the form .yyyyMMdd.
        Assert.Equal(oldProgram, IO.File.ReadAllBytes(Path.Combine(folder, "WelvoVik.exe" & Now.ToString(".yyyyMMdd"))))
        Dim watch As Stopwatch = Stopwatch.StartNew()
        ' Polls every 100 ms for up to 10 seconds, because the downloader may create its marker
        ' only after AutoUpdate has exited.
        Do Until IO.File.Exists(Path.Combine(folder, "started.txt")) OrElse watch.ElapsedMilliseconds > 10000
            Threading.Thread.Sleep(100)
        Loop
        Assert.True(IO.File.Exists(Path.Combine(folder, "started.txt")))
        ' Removes the folder only when every assertion before it has passed.
        Directory.Delete(folder, True)
    End Sub

End Class
