Imports System.Runtime.InteropServices

''' <summary>
''' A USB service whose replies the test writes: each Read returns the next reply, each Write is
''' recorded. It stands where the program keeps its service (MUsbSplicer.UsbSrv).
''' </summary>
Public Class ScriptedUsb
    Inherits UsbClassCpp.SelnodorSy045Usb

    Public ReadOnly Written As New List(Of Byte())
    Private ReadOnly mReplies As New Queue(Of Byte())

    Public Shared ReadOnly Ack As Byte() = {AscW("R"), AscW("L"), 0, 1, 0, 0, 0, 0}
    Public Shared ReadOnly Nack As Byte() = {AscW("R"), AscW("L"), 0, 0, 0, 0, 0, 0}

    Public Sub New(ByVal ParamArray replies As Byte()())
        For Each r As Byte() In replies
            mReplies.Enqueue(r)
        Next
    End Sub

    Public Overrides Function Write(ByVal buf As IntPtr, ByVal size As Integer, ByVal timeout As Integer) As Integer
        Dim data(size - 1) As Byte
        Marshal.Copy(buf, data, 0, size)
        Written.Add(data)
        Return 0
    End Function

    Public Overrides Function Read(ByVal buf As IntPtr, ByVal size As Integer, ByVal timeout As Integer) As Integer
        If mReplies.Count = 0 Then Return -1
        Dim data As Byte() = mReplies.Dequeue()
        Dim full(size - 1) As Byte
        Array.Copy(data, full, Math.Min(size, data.Length))
        Marshal.Copy(full, 0, buf, size)
        Return 0
    End Function

    Public Shared Function Text(ByVal frame As Byte()) As String
        Return BitConverter.ToString(frame)
    End Function

End Class
