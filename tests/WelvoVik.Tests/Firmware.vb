Imports System.IO
Imports System.Net

''' <summary>
''' Firmware files (Motorola S-records, CRLF lines as the program counts them) and an HTTP server
''' on this machine that serves the update information and the firmware.
''' </summary>
Public Module Firmware

    ''' <summary>One S2 record: count, 24-bit address, data, and the checksum that makes the sum 0xFF.</summary>
    Public Function S2(ByVal address As Integer, ByVal data As Byte()) As String
        Dim bytes As New List(Of Byte) From {CByte(data.Length + 4), CByte(address >> 16), CByte((address >> 8) And &HFF), CByte(address And &HFF)}
        bytes.AddRange(data)
        Dim sum As Integer = bytes.Sum(Function(b) CInt(b))
        bytes.Add(CByte(&HFF - (sum And &HFF)))
        Return "S2" & String.Concat(bytes.Select(Function(b) b.ToString("X2")))
    End Function

    Private Function Padded(ByVal text As String) As Byte()
        Dim data(15) As Byte
        System.Text.Encoding.ASCII.GetBytes(text, 0, text.Length, data, 0)
        Return data
    End Function

    ''' <summary>A firmware image of the model and version, with 16 bytes in sector 1.</summary>
    Public Function MotFile(ByVal model As String, ByVal version As String) As String
        Return String.Join(vbCrLf, {"S00600004844521B", S2(&H10000, Enumerable.Range(1, 16).Select(Function(i) CByte(i)).ToArray()),
                                     S2(3866576, Padded(model)), S2(3866592, Padded(version)), "S804000000FB"}) & vbCrLf
    End Function

    ''' <summary>Serves files by name at http://127.0.0.1:port/NAME until disposed.</summary>
    Public NotInheritable Class Server
        Implements IDisposable

        Public ReadOnly Files As New Dictionary(Of String, Byte())
        Public ReadOnly Address As String
        Private ReadOnly mListener As New HttpListener

        Public Sub New()
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
            probe.Start()
            Address = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
            probe.Stop()
            mListener.Prefixes.Add(Address)
            mListener.Start()
            Threading.Tasks.Task.Run(AddressOf Serve)
        End Sub

        Private Sub Serve()
            Try
                Do
                    Dim ctx As HttpListenerContext = mListener.GetContext()
                    Dim data As Byte() = Nothing
                    If Files.TryGetValue(ctx.Request.Url.AbsolutePath.TrimStart("/"c), data) Then
                        ctx.Response.ContentLength64 = data.Length
                        ctx.Response.OutputStream.Write(data, 0, data.Length)
                    Else
                        ctx.Response.StatusCode = 404
                    End If
                    ctx.Response.Close()
                Loop
            Catch ex As Exception
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            mListener.Close()
        End Sub
    End Class

End Module
