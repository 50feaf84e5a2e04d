' Drives a USB device through UsbSrv using a small framed protocol, and reads per-model update
' entries from an XML document. Each request starts with an 8-byte header: "C", "M", a request
' type byte and the command length, followed by the command text. The device answers with an
' 8-byte "R","L" reply whose fourth byte is 1 for ACK and 0 for NACK. UsbSrvSend and UsbSrvReceive
' move bytes through a temporary unmanaged block, and the higher-level helpers chain them into
' send/ack, send/ack/fetch and send/ack/payload/ack sequences. All of these helpers return True on
' failure and leave a message in the shared ErrInfo.
Option Explicit On
Option Strict On

Imports System.Net.NetworkInformation
Imports System.Xml
Imports UsbClassCpp.SelnodorSy045Usb
Imports System.Runtime.InteropServices

Module MUsbSplicer


#Region " Declare Varibles "
    ''' <summary>
    ''' 1280 bytes, the size of every local frame buffer and of the shared Buffer. A command is
    ''' further limited because its length must fit the single header length byte.
    ''' </summary>
    Private Const BUF_MAX As Integer = 1024 + 256

    ''' <summary>
    ''' Device connection used by UsbSrvSend and UsbSrvReceive; a Write or Read result of 0 is
    ''' success and any other value is reported as an error code.
    ''' </summary>
    Public UsbSrv As UsbClassCpp.SelnodorSy045Usb

    Public mOptnDate As String
    ''' <summary>
    ''' Parallel arrays rebuilt by GetUpdateInformation; index k in each one describes the k-th
    ''' Update entry that matched the requested model, in document order.
    ''' </summary>
    Public mFarmDate() As String
    Public mFarmVirsion() As String
    Public mFarmFileName() As String
    Public mFarmSize() As String
    Public mFarmInformation() As String
    Public mUtilityPgm() As String
    Public mUtilityVer() As String
    Public mUtilitySize() As String
    ''' <summary>
    ''' Set by GetUpdateInformation to the last index of those arrays, which is the matching entry
    ''' that appears last in the document.
    ''' </summary>
    Public mCurrentIdx As Integer
    Public CurrentIsOld As Boolean

    Public ShowUpgradeForm As Boolean

    ''' <summary>
    ''' Created by BitmapInit; UsbSrvGetImageBmp calls through it, so BitmapInit must run before any
    ''' image fetch.
    ''' </summary>
    Private Utl As TSelnodorBitmap
    Private UnmBuf As IntPtr

    Public UsbDriveAttached As Boolean
    Public UsbDriveDetached As Boolean
    Public UsbImageStreaming As Boolean

    Public strTimeLog As String

    ''' <summary>
    ''' Last failure message, overwritten by each failing helper; callers read it after a True
    ''' result, directly or via UsbSrvGetErrorInfo and ACK_NCK_MessageCheck.
    ''' </summary>
    Public ErrInfo As String
    ''' <summary>
    ''' The winmm function returns the system time in milliseconds, wrapping in the Integer range.
    ''' </summary>
    Private Declare Function timeGetTime Lib "winmm.dll" () As Integer
    Public TimeStart As Long
    Public TimeEnd As Long
    ''' <summary>
    ''' Shared receive area filled only by the UsbSrvReceive overload without a buffer argument and
    ''' handed out by UsbSrvGetRecvDataRef; the other helpers declare a local Buffer that shadows
    ''' it.
    ''' </summary>
    Public Buffer(BUF_MAX - 1) As Byte

#End Region


    ''' <summary>
    ''' Sends a type-1 command frame and, unless recvAckNck is False, waits for the 8-byte reply;
    ''' returns False only when the send succeeds and, if awaited, the reply is an ACK.
    ''' </summary>
    Public Function UsbSrvSendCommand(ByVal cmd As String, Optional ByVal recvAckNck As Boolean = True) As Boolean
        Const COMMAND_LENGTH As Integer = 8
        Dim Buffer(BUF_MAX - 1) As Byte
        Dim BufLen As Integer
        Dim c As Integer

        ' Zeroing the frame leaves header bytes 4 to 7 at 0, because this method never sets them
        ' explicitly.
        System.Array.Clear(Buffer, 0, Buffer.Length)
        Buffer(0) = Asc("C")
        Buffer(1) = Asc("M")
        Buffer(2) = 1
        ' Example: cmd "AB" gives the header C, M, 1, 2, 0, 0, 0, 0 followed by the bytes of A and
        ' B at offsets 8 and 9.
        Buffer(3) = CType(cmd.Length, Byte)
        BufLen = cmd.Length
        For c = 0 To BufLen - 1
            Buffer(COMMAND_LENGTH + c) = CType(Asc(cmd.Substring(c, 1)), Byte)
        Next
        ' For "AB", BufLen becomes 2 + 8 = 10, so only the header and the text are written.
        BufLen += COMMAND_LENGTH  'add command header length

        'Send COMMAND
        If UsbSrvSend(Buffer, BufLen) Then
            UsbSrvSendCommand = True
            ' This overwrites the "(Write Error [n])" text set by UsbSrvSend, so the code is not
            ' kept.
            ErrInfo = "UsbSrvSendCommand Error"
            Exit Function
        End If

        ' Without an acknowledgement the call reports success as soon as the write completes.
        If recvAckNck = False Then
            UsbSrvSendCommand = False
            Exit Function
        End If


        'Receive ACK/NCK
        BufLen = COMMAND_LENGTH
        ' The reply reuses the same array; clearing it means a short read cannot leave command
        ' bytes that look like "R","L".
        System.Array.Clear(Buffer, 0, BUF_MAX)
        If UsbSrvReceive(Buffer, BufLen) Then
            UsbSrvSendCommand = True
            ErrInfo = "ACK/NCK Receive Error"
            Exit Function
        End If

        UsbSrvSendCommand = False
        ' Only bytes 0, 1 and 3 are checked; byte 2 and bytes 4 to 7 of the reply are ignored.
        If Chr(Buffer(0)) = "R" And Chr(Buffer(1)) = "L" And Buffer(3) = 1 Then   'ACK receive
            UsbSrvSendCommand = False
        ElseIf Chr(Buffer(0)) = "R" And Chr(Buffer(1)) = "L" And Buffer(3) = 0 Then   'NACK receive
            ErrInfo = "Receive NCK"
            UsbSrvSendCommand = True
        Else
            ErrInfo = "Receive Unknown Data"
            UsbSrvSendCommand = True
        End If
    End Function

    ''' <summary>
    ''' Fetches data with a type-3 command, its ACK, a bare type-4 request, then one read of
    ''' recvLength bytes into recvBuffer; returns False only when every stage succeeds.
    ''' </summary>
    Public Function UsbSrvSendAndReceive(ByVal cmd As String, ByRef recvBuffer() As Byte, ByVal recvLength As Integer, Optional ByVal timeout As Integer = 1000) As Boolean
        Const COMMAND_LENGTH As Integer = 8
        Dim Buffer(BUF_MAX - 1) As Byte
        Dim BufLen As Integer
        Dim c As Integer = Len(cmd)
        ' Records the current stage so that the Catch block can report where an exception
        ' happened.
        Dim keyword As String = ""
        Try
            'Execute Get data command
            Buffer(0) = Asc("C")
            Buffer(1) = Asc("M")
            Buffer(2) = 3
            Buffer(3) = CType(cmd.Length, Byte)
            BufLen = cmd.Length + COMMAND_LENGTH

            'dummy(4-7)=0
            Buffer(4) = 0
            Buffer(5) = 0
            Buffer(6) = 0
            Buffer(7) = 0

            For c = 0 To cmd.Length - 1
                Buffer(c + COMMAND_LENGTH) = CType(Asc(cmd.Substring(c, 1)), Byte)
            Next

            'SEND COMMAND
            If UsbSrvSend(Buffer, BufLen, timeout) Then
                ErrInfo = "Send Error"
                UsbSrvSendAndReceive = True
                Exit Function
            End If

            'Receive ACK/NCK
            keyword = "UsbSrvReceive"
            BufLen = COMMAND_LENGTH
            System.Array.Clear(Buffer, 0, BUF_MAX)
            If UsbSrvReceive(Buffer, BufLen, timeout) Then
                ' UsbSrvReceive has already put "(Read Error [n])" in ErrInfo, so the result
                ' reads, for example, "ACK/NCK Receive Error (Read Error [5])".
                ErrInfo = "ACK/NCK Receive Error " & ErrInfo
                UsbSrvSendAndReceive = True
                Exit Function
            End If

            ' Execution falls through to the data request only on an ACK; both other branches
            ' exit.
            UsbSrvSendAndReceive = False
            keyword = "ACK/NCK Check"
            If Chr(Buffer(0)) = "R" And Chr(Buffer(1)) = "L" And Buffer(3) = 1 Then   'ACK receive
                UsbSrvSendAndReceive = False
            ElseIf Chr(Buffer(0)) = "R" And Chr(Buffer(1)) = "L" And Buffer(3) = 0 Then   'NACK receive
                ErrInfo = "Receive NCK"
                UsbSrvSendAndReceive = True
                Exit Function
            Else
                ErrInfo = "Receive Unknown Data"
                UsbSrvSendAndReceive = True
                Exit Function
            End If

            keyword = "UsbSrvSend 2"
            System.Array.Clear(Buffer, 0, BUF_MAX)
            Buffer(0) = Asc("C")
            Buffer(1) = Asc("M")
            ' Type 4 with a zero length byte carries no command text, so only the 8 header bytes
            ' are sent.
            Buffer(2) = 4
            Buffer(3) = 0
            Buffer(4) = 0
            Buffer(5) = 0
            Buffer(6) = 0
            Buffer(7) = 0
            If UsbSrvSend(Buffer, COMMAND_LENGTH, timeout) Then
                ErrInfo = "Send2 Error"
                UsbSrvSendAndReceive = True
                Exit Function
            End If

            'Receive Data
            System.Threading.Thread.Sleep(500)
            ' After a 500 ms pause, the data goes straight into the caller's array, which must
            ' hold at least recvLength bytes, or the copy throws and the Catch reports this stage.
            keyword = "UsbSrvReceive 2"
            If UsbSrvReceive(recvBuffer, recvLength, timeout) Then
                ErrInfo = "Receive Error " & ErrInfo
                UsbSrvSendAndReceive = True
                Exit Function
            End If
            UsbSrvSendAndReceive = False

        Catch ex As Exception
            ' Any exception, including a command too long for the length byte or the frame, ends
            ' here with the stage name appended.
            ErrInfo = "UsbSrvSendAndReceive Error:" & keyword
            UsbSrvSendAndReceive = True
        End Try
    End Function

    ''' <summary>
    ''' Uploads sndBuffer: a type-2 command frame with ACK, then the raw payload of sndLength bytes
    ''' with a second ACK; returns False only if both replies are ACKs.
    ''' </summary>
    Public Function UsbSrvSendData(ByVal cmd As String, ByVal sndBuffer() As Byte, ByVal sndLength As Integer, Optional ByVal timeout As Integer = 1000) As Boolean
        Const COMMAND_LENGTH As Integer = 8
        Dim Buffer(BUF_MAX - 1) As Byte
        Dim BufLen As Integer
        Dim c As Integer = Len(cmd)

        Try
            Buffer(0) = Asc("C")
            Buffer(1) = Asc("M")
            Buffer(2) = 2
            Buffer(3) = CType(cmd.Length, Byte)
            BufLen = cmd.Length + COMMAND_LENGTH
            Buffer(4) = 0
            Buffer(5) = 0
            Buffer(6) = 0
            Buffer(7) = 0

            For c = 0 To cmd.Length - 1
                Buffer(c + COMMAND_LENGTH) = CType(Asc(cmd.Substring(c, 1)), Byte)
            Next
            'SEND COMMAND
            If UsbSrvSend(Buffer, BufLen, timeout) Then
                ' Send failures here and for the payload set no extra text, so ErrInfo holds only
                ' UsbSrvSend's "(Write Error [n])".
                UsbSrvSendData = True
                Exit Function
            End If

            'Receive ACK/NCK
            BufLen = COMMAND_LENGTH
            System.Array.Clear(Buffer, 0, BUF_MAX)
            If UsbSrvReceive(Buffer, BufLen, timeout) Then
                ErrInfo = "ACK/NCK Receive Error " & ErrInfo
                UsbSrvSendData = True
                Exit Function
            End If
            UsbSrvSendData = False
            If Chr(Buffer(0)) = "R" And Chr(Buffer(1)) = "L" And Buffer(3) = 1 Then   'ACK receive
                UsbSrvSendData = False
            ElseIf Chr(Buffer(0)) = "R" And Chr(Buffer(1)) = "L" And Buffer(3) = 0 Then   'NACK receive
                ErrInfo = "Receive NCK"
                UsbSrvSendData = True
                Exit Function
            Else
                ErrInfo = "Receive Unknown Data"
                UsbSrvSendData = True
                Exit Function
            End If


            'SEND DATA
            If UsbSrvSend(sndBuffer, sndLength, timeout) Then
                ' The payload goes out unframed, exactly sndLength bytes from the start of
                ' sndBuffer.
                UsbSrvSendData = True
                Exit Function
            End If

            'Receive ACK/NCK
            BufLen = COMMAND_LENGTH
            ' The second reply is judged by the same ACK/NACK rules as the first.
            System.Array.Clear(Buffer, 0, BUF_MAX)
            If UsbSrvReceive(Buffer, BufLen, timeout) Then
                ErrInfo = "ACK/NCK Receive Error " & ErrInfo
                UsbSrvSendData = True
                Exit Function
            End If
            UsbSrvSendData = False
            If Chr(Buffer(0)) = "R" And Chr(Buffer(1)) = "L" And Buffer(3) = 1 Then   'ACK receive
                UsbSrvSendData = False
            ElseIf Chr(Buffer(0)) = "R" And Chr(Buffer(1)) = "L" And Buffer(3) = 0 Then   'NACK receive
                ErrInfo = "Receive NCK"
                UsbSrvSendData = True
                Exit Function
            Else
                ErrInfo = "Receive Unknown Data"
                UsbSrvSendData = True
                Exit Function
            End If
        Catch ex As Exception
            ErrInfo = "UsbSrvSendData Error"
            UsbSrvSendData = True
        End Try
    End Function

    ''' <summary>
    ''' Copies the first size bytes of buf into a fresh CoTaskMem block, writes it with the timeout
    ''' in milliseconds, and returns True with the error code in ErrInfo when Write is nonzero.
    ''' </summary>
    Public Function UsbSrvSend(ByRef buf() As Byte, ByVal size As Integer, Optional ByVal timeout As Integer = 1000) As Boolean
        Dim ret As Integer
        Dim DataPtr As IntPtr

        DataPtr = Marshal.AllocCoTaskMem(size)
        Marshal.Copy(buf, 0, DataPtr, size)
        ret = UsbSrv.Write(DataPtr, size, timeout)
        If ret <> 0 Then 'error
            ErrInfo = "(Write Error [" & ret.ToString & "])"
            UsbSrvSend = True
        Else
            UsbSrvSend = False
        End If
        ' The block is released on both the success and error paths once Write has returned.
        Marshal.FreeCoTaskMem(DataPtr)
    End Function

    ''' <summary>
    ''' Reads exactly size bytes into a temporary block and copies them to buf only on success, so
    ''' buf keeps its old contents after a failed read.
    ''' </summary>
    Public Function UsbSrvReceive(ByRef buf() As Byte, ByVal size As Integer, Optional ByVal timeout As Integer = 1000) As Boolean
        Dim ret As Integer
        Dim DataPtr As IntPtr

        DataPtr = Marshal.AllocCoTaskMem(size)
        ret = UsbSrv.Read(DataPtr, size, timeout)
        If ret = 0 Then
            Marshal.Copy(DataPtr, buf, 0, size)
            UsbSrvReceive = False
        Else
            ErrInfo = "(Read Error [" & ret.ToString & "])"
            UsbSrvReceive = True
        End If
        Marshal.FreeCoTaskMem(DataPtr)
    End Function

    ''' <summary>
    ''' Same read, but the data lands in the module-level Buffer, so size must not exceed 1280.
    ''' </summary>
    Public Function UsbSrvReceive(ByVal size As Integer, Optional ByVal timeout As Integer = 1000) As Boolean
        Dim ret As Integer
        Dim DataPtr As IntPtr

        DataPtr = Marshal.AllocCoTaskMem(size)
        ret = UsbSrv.Read(DataPtr, size, timeout)
        If ret = 0 Then
            Marshal.Copy(DataPtr, Buffer, 0, size)
            UsbSrvReceive = False
        Else
            ErrInfo = "(Read Error [" & ret.ToString & "])"
            UsbSrvReceive = True
        End If
        Marshal.FreeCoTaskMem(DataPtr)
    End Function

    ''' <summary>
    ''' Returns a copy of the current message instead of the shared string itself.
    ''' </summary>
    Public Function UsbSrvGetErrorInfo() As String
        UsbSrvGetErrorInfo = String.Copy(ErrInfo)
    End Function

    ''' <summary>
    ''' Returns the module-level Buffer array itself, so the caller sees later reads made through
    ''' the buffer-less UsbSrvReceive.
    ''' </summary>
    Public Function UsbSrvGetRecvDataRef() As Array
        UsbSrvGetRecvDataRef = Buffer
    End Function

    ''' <summary>
    ''' Fetches a full frame of buf.Length bytes with a 20 s timeout, then builds bmpX and bmpY from
    ''' the same data; on failure the command text is appended to ErrInfo and the bitmaps are left
    ''' unchanged.
    ''' </summary>
    Public Function UsbSrvGetImageBmp(ByVal command As String, ByRef buf() As Byte, ByRef bmpX As Bitmap, ByRef bmpY As Bitmap) As Boolean
        If UsbSrvSendAndReceive(command, buf, buf.Length, 20000) Then
            ErrInfo = ErrInfo & command
            UsbSrvGetImageBmp = True
            Exit Function
        Else
            ' The two conversions differ only in their last argument, 0 for bmpX and 1 for bmpY.
            bmpX = Utl.MemImage16To24rgbBmp(buf, True, 0)
            bmpY = Utl.MemImage16To24rgbBmp(buf, True, 1)
            UsbSrvGetImageBmp = False
        End If
    End Function

    ''' <summary>
    ''' Must run before UsbSrvGetImageBmp, since it creates the converter Utl.
    ''' </summary>
    Public Sub BitmapInit()
        Utl = New TSelnodorBitmap
        UnmBuf = Marshal.AllocCoTaskMem(921856)
    End Sub

    ''' <summary>
    ''' Loads the update XML and fills the parallel update arrays with every Update entry whose
    ''' model equals pModel; returns True only if at least one entry matched and the document was
    ''' read without error.
    ''' </summary>
    Public Function GetUpdateInformation(ByVal pModel As String, ByVal pUpdateInfomation As String, _
                                         ByVal pCheck As Boolean, ByVal pLanguage As String) As Boolean
        Dim doc As New System.Xml.XmlDocument
        Dim nd As System.Xml.XmlNode, nl As XmlNodeList,
            nsmgr As XmlNamespaceManager
        Dim i, n As Integer
        Dim modelname As String

        ' No network means no attempt to load, since pUpdateInfomation may name a remote document.
        If NetworkInterface.GetIsNetworkAvailable = False Then
            Return False
        End If

        Try
            nsmgr = New XmlNamespaceManager(doc.NameTable)
            ' With no resolver, the load does not fetch external DTDs or entities.
            doc.XmlResolver = Nothing
            doc.Load(pUpdateInfomation)
            nsmgr.AddNamespace("mk", "elnozo")

            n = 0
            modelname = ""

            'All update inforamtion read
            'If OK, Other information read
            'If NG then return false
            nl = doc.SelectNodes("UpdateInformation/Update", nsmgr)
            ' If no entry matches pModel, the function returns False and the arrays are not used.
            If nl.Count > 0 Then
                ' Each Update element needs a model attribute; one missing attribute, even on an
                ' entry for another model, aborts with False.
                For i = 0 To nl.Count - 1
                    nd = nl(i).SelectSingleNode("@model", nsmgr)
                    If Not nd Is Nothing Then
                        modelname = nd.InnerText
                    Else
                        Return False
                    End If

                    'Get model update information
                    If modelname = pModel Then
                        n = n + 1
                        ' ReDim Preserve keeps earlier matches and sizes every array to n, so a
                        ' second call also shrinks arrays left longer by a previous call.
                        ReDim Preserve mFarmDate(n - 1)
                        ReDim Preserve mFarmVirsion(n - 1)
                        ReDim Preserve mFarmFileName(n - 1)
                        ReDim Preserve mFarmSize(n - 1)
                        ReDim Preserve mFarmInformation(n - 1)

                        ReDim Preserve mUtilityPgm(n - 1)
                        ReDim Preserve mUtilityVer(n - 1)
                        ReDim Preserve mUtilitySize(n - 1)

                        'update date
                        nd = nl(i).SelectSingleNode("@date", nsmgr)
                        If Not nd Is Nothing Then
                            mFarmDate(n - 1) = nd.InnerText
                            ' mOptnDate ends as the date of the last matching entry.
                            mOptnDate = nd.InnerText
                        Else
                            ' The date attribute and the version element are mandatory, and
                            ' lacking either returns False with the arrays already extended for
                            ' this entry.
                            Return False
                        End If
                        'update version
                        nd = nl(i).SelectSingleNode("version", nsmgr)
                        If Not nd Is Nothing Then
                            mFarmVirsion(n - 1) = nd.InnerText
                        Else
                            Return False
                        End If
                        'file name
                        nd = nl(i).SelectSingleNode("file-name", nsmgr)
                        If Not nd Is Nothing Then
                            mFarmFileName(n - 1) = nd.InnerText
                        Else
                            mFarmFileName(n - 1) = ""
                        End If
                        'file size
                        nd = nl(i).SelectSingleNode("file-size", nsmgr)
                        If Not nd Is Nothing Then
                            mFarmSize(n - 1) = nd.InnerText
                        Else
                            mFarmSize(n - 1) = ""
                        End If

                        ' The language-specific text is tried first; an empty or missing value
                        ' falls back to the plain information element.
                        Try
                            'update information
                            If pLanguage = "JPN" Then
                                nd = nl(i).SelectSingleNode("informationJPN", nsmgr)
                            Else
                                nd = nl(i).SelectSingleNode("informationENG", nsmgr)
                            End If
                            If Not nd Is Nothing Then
                                mFarmInformation(n - 1) = nd.InnerText
                            Else
                                mFarmInformation(n - 1) = ""
                            End If
                        Catch
                            mFarmInformation(n - 1) = ""
                        End Try
                        If mFarmInformation(n - 1) = "" Then
                            'SurvaySystem only English format
                            nd = nl(i).SelectSingleNode("information", nsmgr)
                            If Not nd Is Nothing Then
                                mFarmInformation(n - 1) = nd.InnerText
                            Else
                                mFarmInformation(n - 1) = ""
                            End If
                        End If

                        'Utility file name
                        nd = nl(i).SelectSingleNode("utility", nsmgr)
                        If Not nd Is Nothing Then
                            mUtilityPgm(n - 1) = nd.InnerText
                        Else
                            mUtilityPgm(n - 1) = ""
                        End If
                        'Utility version
                        nd = nl(i).SelectSingleNode("utilityver", nsmgr)
                        If Not nd Is Nothing Then
                            mUtilityVer(n - 1) = nd.InnerText
                        Else
                            mUtilityVer(n - 1) = ""
                        End If
                        'Utility size
                        nd = nl(i).SelectSingleNode("utilitysize", nsmgr)
                        If Not nd Is Nothing Then
                            mUtilitySize(n - 1) = nd.InnerText
                        Else
                            mUtilitySize(n - 1) = ""
                        End If
                    End If
                Next
            End If
            ' Example: three Update entries, two with model "A", give arrays of length 2 and
            ' mCurrentIdx 1.
            If n = 0 Then Return False
            GetUpdateInformation = True

            'Current version No
            mCurrentIdx = UBound(mFarmVirsion)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True when ErrInfo begins with one of the three acknowledgement-stage messages, so
    ''' link failures can be told apart from a device that replied with a NACK or with unknown data.
    ''' </summary>
    Public Function ACK_NCK_MessageCheck() As Boolean
        If Mid(ErrInfo, 1, 21) = "ACK/NCK Receive Error" Or Mid(ErrInfo, 1, 11) = "Receive NCK" Or _
            Mid(ErrInfo, 1, 20) = "Receive Unknown Data" Then
            ACK_NCK_MessageCheck = True
        Else
            ACK_NCK_MessageCheck = False
        End If
    End Function
End Module
