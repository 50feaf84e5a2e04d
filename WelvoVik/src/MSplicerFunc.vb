' Wraps a native helper library and a USB request routine (UsbSrvSendAndReceive) to pull data
' blocks from the splicer and to encode or decode saved files. Each request first turns a key
' number into a command string through GetKeyName, which reads a native NUL-terminated Shift_JIS
' string via IntPtrToString. Most Get functions return True on failure and False on success, and
' the data comes back through ByRef buffers. GetMSS_Init and GetMSH_Init make two requests: the
' first reads a block count, which sizes the second. SplicerFileCheck adds or strips a five-byte
' header around the native shuffle.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Text

Module MSplicerFunc
    Declare Function splcInitialize Lib "valbevikSplicer.dll" Alias "splcInitialize" (ByVal pHandle As Integer) As Boolean
    Declare Function splcGetKeyName Lib "valbevikSplicer.dll" Alias "splcGetKeyName" (ByVal pKeyNo As Integer) As IntPtr
    Declare Function splcGetSheetKey Lib "valbevikSplicer.dll" Alias "splcGetSheetKey" (ByVal pKeyNo As Integer) As IntPtr
    Declare Function splcGetField Lib "valbevikSplicer.dll" Alias "splcGetField" (ByVal pDataNo As Integer, ByVal pFieldNo As Integer) As IntPtr
    Declare Function splcGetOffset Lib "valbevikSplicer.dll" Alias "splcGetOffset" (ByVal pNo As Integer) As Integer
    Declare Function splcShuffle Lib "valbevikSplicer.dll" Alias "splcShuffle" (ByVal pOption As Integer, ByRef pBuffer As Byte) As Boolean
    Public Function GetKeyName(ByVal pKeyNo As Integer) As String
        Dim WKeySign As String = ""
        Dim WPtr As IntPtr = splcGetKeyName(pKeyNo)
        WKeySign = IntPtrToString(WPtr)
        GetKeyName = WKeySign
    End Function
    Public Function GetSheetKey(ByVal pKeyNo As Integer) As String
        Dim WKeySign As String = ""
        Dim WPtr As IntPtr = splcGetSheetKey(pKeyNo)
        WKeySign = IntPtrToString(WPtr)
        GetSheetKey = WKeySign
    End Function
    Public Function GetField(ByVal pDataNo As Integer, ByVal pFieldNo As Integer) As String
        Dim WKeySign As String = ""
        Dim WPtr As IntPtr = splcGetField(pDataNo, pFieldNo)
        WKeySign = IntPtrToString(WPtr)
        GetField = WKeySign
    End Function

    ''' <summary>
    ''' Counts bytes up to the first zero, copies that many, and decodes them as Shift_JIS; for
    ''' bytes 41 42 00, WLen ends at 2 and two bytes are decoded. Any exception shows S02001 and
    ''' returns Nothing.
    ''' </summary>
    Private Function IntPtrToString(ByVal ip As IntPtr) As String

        Dim WLen As Integer = 0                 '文字列の長さを保持
        Dim Retstr As String = Nothing          'スプライサーシート名を返す変数

        Try
            '文字列の長さを数える
            While Marshal.ReadByte(ip, WLen) <> 0
                WLen += 1
            End While

            'ポインタからバイト配列にコピー
            Dim buffer As Byte() = New Byte(WLen - 1) {}
            Marshal.Copy(ip, buffer, 0, WLen)

            'バイト配列から文字列へ変換
            Dim WSheftJis As Encoding = Encoding.GetEncoding("Shift_JIS")       'SheftJisに変換
            Retstr = WSheftJis.GetString(buffer)                                '文字列に返還

        Catch ex As Exception
            MsgBox("System Error : S02001")

        End Try
        IntPtrToString = Retstr                                                 'シート名を返す

    End Function
    ''' <summary>
    ''' The same native call is used in both directions, with the data length as its option argument
    ''' and the first buffer element passed by reference; the result is read back from WBuff. On
    ''' encode, 100 input bytes become 105: the header followed by the transformed data. On decode,
    ''' a 105-byte buffer with the header becomes a new 100-byte array, which reaches the caller
    ''' because pBuffer is ByRef. Returns False only when splcShuffle fails.
    ''' </summary>
    Public Function SplicerFileCheck(ByVal pShuffle As Boolean, ByRef pBuffer() As Byte) As Boolean
        Dim WLength As Integer
        Dim WBuff() As Byte

        WLength = pBuffer.Length
        ' This branch expects a non-empty buffer, because WBuff(0) is passed to the native call.
        If pShuffle = True Then
            '暗号化
            ReDim WBuff(WLength - 1)
            Array.Copy(pBuffer, 0, WBuff, 0, WLength)
            If Not splcShuffle(WLength, WBuff(0)) Then Return False

            ReDim Preserve pBuffer(WLength + 5 - 1)
            Array.Copy(WBuff, 0, pBuffer, 5, WLength)
            pBuffer(0) = &H46   'F 
            pBuffer(1) = &H53   'S 
            pBuffer(2) = &H4D   'M 
            pBuffer(3) = &H44   'D 
            pBuffer(4) = &H43   'C 
        Else
            ' A buffer without the header, or with nothing after it, is left unchanged and still
            ' returns True, so plain files pass through.
            If WLength > 5 AndAlso pBuffer(0) = &H46 AndAlso pBuffer(1) = &H53 AndAlso pBuffer(2) = &H4D AndAlso pBuffer(3) = &H44 AndAlso pBuffer(4) = &H43 Then
                ReDim WBuff(WLength - 1 - 5)
                Array.Copy(pBuffer, 5, WBuff, 0, WLength - 5)
                If Not splcShuffle(WLength - 5, WBuff(0)) Then Return False
                ReDim pBuffer(WLength - 1 - 5)
                Array.Copy(WBuff, 0, pBuffer, 0, WLength - 5)

            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The first request reads two bytes, converted by ReverseToInteger into a block count. The
    ''' second request expects count*256 bytes, so a count of 3 asks for 768. Returns the count, or
    ''' -1 after a message if either request fails.
    ''' </summary>
    Public Function GetMSS_Init(ByRef pBuffer() As Byte) As Integer
        Dim WCommand As String
        Dim WNumber(15) As Byte
        GetMSS_Init = -1

        WCommand = GetKeyName(9)        'データタイプ 9:init 7:data
        ' A True result from UsbSrvSendAndReceive is treated as a receive failure throughout this
        ' module.
        If UsbSrvSendAndReceive(WCommand, WNumber, 2, 1500) Then
            MsgBox(My.Forms.TMainForm.mMSG.Message(68) + ":012")
            GetMSS_Init = -1
            Exit Function
        End If
        Dim WLength As Integer = ReverseToInteger(WNumber, 0)

        '２回目送信
        WCommand = GetKeyName(7)        'データタイプ 9:init 7:data
        If UsbSrvSendAndReceive(WCommand, pBuffer, WLength * 256, 1500) Then            'MSG [ﾃﾞｰﾀ受信失敗]
            MsgBox(My.Forms.TMainForm.mMSG.Message(68) + ":013")
            GetMSS_Init = -1
            Exit Function
        End If

        GetMSS_Init = WLength
    End Function
    ''' <summary>
    ''' Same two-step exchange as GetMSS_Init, but with keys 10 and 8 and 128 bytes per block, so a
    ''' count of 3 asks for 384.
    ''' </summary>
    Public Function GetMSH_Init(ByRef pBuffer() As Byte) As Integer
        Dim WCommand As String
        Dim WNumber(15) As Byte
        GetMSH_Init = -1

        WCommand = GetKeyName(10)
        If UsbSrvSendAndReceive(WCommand, WNumber, 2, 1500) Then
            MsgBox(My.Forms.TMainForm.mMSG.Message(68) + ":014")
            GetMSH_Init = -1
            Exit Function
        End If
        Dim WLength As Integer = ReverseToInteger(WNumber, 0)

        '２回目送信
        WCommand = GetKeyName(8)
        If UsbSrvSendAndReceive(WCommand, pBuffer, WLength * 128, 1500) Then            'MSG [ﾃﾞｰﾀ受信失敗]
            MsgBox(My.Forms.TMainForm.mMSG.Message(68) + ":015")
            GetMSH_Init = -1
            Exit Function
        End If

        GetMSH_Init = WLength
    End Function
    ''' <summary>
    ''' Fills the whole caller-sized buffer; returns True with message 016 on failure, False on
    ''' success.
    ''' </summary>
    Public Function GetMSSall(ByRef pBuffer() As Byte) As Boolean

        Dim WCommand As String

        GetMSSall = True

        WCommand = GetKeyName(3)
        If UsbSrvSendAndReceive(WCommand, pBuffer, pBuffer.Length, 1500) Then            'MSG [ﾃﾞｰﾀ受信失敗]
            MsgBox(My.Forms.TMainForm.mMSG.Message(68) + ":016")
            GetMSSall = True
        Else
            GetMSSall = False
        End If
    End Function
    ''' <summary>
    ''' Like GetMSSall but with key 6 and no message on failure.
    ''' </summary>
    Public Function GetMSFdata(ByRef pBuffer() As Byte) As Boolean

        Dim WCommand As String

        GetMSFdata = True

        WCommand = GetKeyName(6)
        If UsbSrvSendAndReceive(WCommand, pBuffer, pBuffer.Length, 1500) Then            'MSG [ﾃﾞｰﾀ受信失敗]
        Else
            GetMSFdata = False
        End If
    End Function
    ''' <summary>
    ''' Returns False on every path; results come back only through the ByRef arguments. The key-18
    ''' request reads 38 bytes. If it fails, pSpliceModel is set to -99 and a 914-byte key-1 request
    ''' is tried. If that also fails, -99 is left as the model.
    ''' </summary>
    Public Function GetSpliceModel(ByRef pSpliceModel As Integer, ByRef pLocale As Integer,
                                   ByRef pVersion As String, ByRef pSerialNo As String,
                                   ByRef pErrorInformation As Integer) As Boolean

        Dim WBuffer() As Byte
        Dim WBufferEx() As Byte

        ReDim WBuffer(913)
        ReDim WBufferEx(42)

        Dim WCommand = GetKeyName(18)
        If UsbSrvSendAndReceive(WCommand, WBufferEx, 38, 1000) Then            'MSG [ﾃﾞｰﾀ受信失敗]
            pSpliceModel = -99
            WCommand = GetKeyName(1)
            If Not UsbSrvSendAndReceive(WCommand, WBuffer, WBuffer.Length, 1000) Then            'MSG [ﾃﾞｰﾀ受信失敗]
                ' Fallback layout: version in bytes 0–15, model at 16, serial from 20; locale and
                ' error count are forced to 0.
                pSpliceModel = ReverseToInteger(WBuffer, 16)
                pLocale = 0
                pVersion = ReverseToString(WBuffer, 0, 16)
                pSerialNo = ReverseToString(WBuffer, 20, 10)
                pSpliceModel = pSpliceModel + 1
                pErrorInformation = 0
                GetSpliceModel = False
            Else
                GetSpliceModel = False
            End If
            Exit Function
        End If
        ' Primary layout: model at 0 (stored plus one), locale at 2, version in bytes 4–19, serial
        ' in bytes 20–29.
        pSpliceModel = ReverseToInteger(WBufferEx, 0) + 1
        pLocale = ReverseToInteger(WBufferEx, 2)
        pVersion = ReverseToString(WBufferEx, 4, 16)
        pSerialNo = ReverseToString(WBufferEx, 20, 10)

        ' pErrorInformation ends as the number of nonzero bytes among 30–37. If only bytes 30 and
        ' 33 are nonzero, it is 2.
        If Not WBufferEx(30) = 0 Or Not WBufferEx(31) = 0 Or Not WBufferEx(32) = 0 Or
           Not WBufferEx(33) = 0 Or Not WBufferEx(34) = 0 Or Not WBufferEx(35) = 0 Or
           Not WBufferEx(36) = 0 Or Not WBufferEx(37) = 0 Then
            pErrorInformation = 0
            For Index As Integer = 30 To 37
                If Not WBufferEx(Index) = 0 Then pErrorInformation = pErrorInformation + 1
            Next
        Else
            pErrorInformation = 0
        End If
        GetSpliceModel = False
    End Function
    'FSMプリセットデータの取得
    Public Function GetMSPdata(ByRef pBuffer() As Byte) As Boolean

        Dim WCommand As String

        GetMSPdata = True   'エラーが既定値

        WCommand = GetKeyName(1)
        ' Uses the same key 1 as the fallback in GetSpliceModel and fills the caller's whole
        ' buffer, with no message shown.
        If UsbSrvSendAndReceive(WCommand, pBuffer, pBuffer.Length, 1500) Then       'MSG 	[ 送信失敗:%s(%d) [%d] ]
        Else
            GetMSPdata = False
        End If
    End Function
    ''' <summary>
    ''' Two 1920-byte requests, keys 19 then 20, are placed back to back, so pBuffer needs at least
    ''' 3840 bytes. If the second request fails, the first half has already been copied. Returns
    ''' False only when both succeed.
    ''' </summary>
    Public Function GetMSJdata(ByRef pBuffer() As Byte) As Boolean

        Dim WCommand As String
        Dim WBuffer(1920) As Byte

        GetMSJdata = True

        WCommand = GetKeyName(19)
        If UsbSrvSendAndReceive(WCommand, WBuffer, 1920, 1500) Then       'MSG 	[ 送信失敗:%s(%d) [%d] ]
            MsgBox(My.Forms.TMainForm.mMSG.Message(43) + vbCrLf + vbCrLf + My.Forms.TMainForm.mMSG.Message(44))     'MSG 	[受信失敗 : RESPONSE 未受信]
            Exit Function
        End If
        Array.Copy(WBuffer, 0, pBuffer, 0, 1920)

        WCommand = GetKeyName(20)
        If UsbSrvSendAndReceive(WCommand, WBuffer, 1920, 1500) Then       'MSG 	[ 送信失敗:%s(%d) [%d] ]
            MsgBox(My.Forms.TMainForm.mMSG.Message(43) + vbCrLf + vbCrLf + My.Forms.TMainForm.mMSG.Message(44))     'MSG 	[受信失敗 : RESPONSE 未受信]
            Exit Function
        End If
        Array.Copy(WBuffer, 0, pBuffer, 1920, 1920)

        GetMSJdata = False

    End Function
    ''' <summary>
    ''' Same pattern as GetMSJdata with two 307200-byte halves, so pBuffer needs 614400 bytes, and a
    ''' 20-second timeout per request.
    ''' </summary>
    Public Function GetMICdata(ByRef pBuffer() As Byte) As Boolean

        Dim WCommand As String
        Dim WBuffer(307200 - 1) As Byte

        GetMICdata = True

        WCommand = GetKeyName(21)
        If UsbSrvSendAndReceive(WCommand, WBuffer, 307200, 20000) Then        'タイムアウトを20sec
            MsgBox(My.Forms.TMainForm.mMSG.Message(43) + vbCrLf + vbCrLf + My.Forms.TMainForm.mMSG.Message(44) + ErrInfo)
            Exit Function
        End If
        Array.Copy(WBuffer, 0, pBuffer, 0, 307200)

        WCommand = GetKeyName(22)
        If UsbSrvSendAndReceive(WCommand, WBuffer, 307200, 20000) Then
            MsgBox(My.Forms.TMainForm.mMSG.Message(43) + vbCrLf + vbCrLf + My.Forms.TMainForm.mMSG.Message(44) + ErrInfo)
            Exit Function
        End If
        Array.Copy(WBuffer, 0, pBuffer, 307200, 307200)

        GetMICdata = False

    End Function
    'FSMデフォルトデータの取得
    Public Function GetMSHall(ByRef pBuffer() As Byte) As Boolean

        Dim WCommand As String

        GetMSHall = True   'エラーが既定値

        WCommand = GetKeyName(4)
        ' Shows message 008 on failure; the caller's buffer length sets how much is requested.
        If UsbSrvSendAndReceive(WCommand, pBuffer, pBuffer.Length, 1500) Then       'MSG 	[ 送信失敗:%s(%d) [%d] ]
            MsgBox(My.Forms.TMainForm.mMSG.Message(68) + ":008")     'MSG 	[ﾃﾞｰﾀ受信失敗]
        Else
            GetMSHall = False       'MSG [ﾃﾞｰﾀ受信成功]
        End If
    End Function
    'デフォルトのデータを取得
    Public Function GetMSUdata(ByRef pBuffer() As Byte) As Boolean

        Dim WCommand As String

        GetMSUdata = True   'エラーが既定値

        WCommand = GetKeyName(5)
        ' Same as GetMSHall with key 5 and message 009.
        If UsbSrvSendAndReceive(WCommand, pBuffer, pBuffer.Length, 1500) Then       'MSG 	[ 送信失敗:%s(%d) [%d] ]
            MsgBox(My.Forms.TMainForm.mMSG.Message(68) + ":009")     'MSG 	[ﾃﾞｰﾀ受信失敗]
        Else
            GetMSUdata = False       'MSG [ﾃﾞｰﾀ受信成功]
        End If
    End Function
    ''' <summary>
    ''' Reads four bytes, turns them into text with ReverseToString, and relies on Option Strict Off
    ''' to convert the trimmed text into the integer result. Returns -1 after message 010 if the
    ''' request fails.
    ''' </summary>
    Public Function GetMSMCount() As Integer

        Dim WBuffer(4) As Byte
        Dim WStrBuffer As String
        Dim WCommand As String

        GetMSMCount = -1

        WCommand = GetKeyName(23)
        If UsbSrvSendAndReceive(WCommand, WBuffer, 4, 1500) Then
            MsgBox(My.Forms.TMainForm.mMSG.Message(68) + ":010")
            Exit Function
        End If
        WStrBuffer = ReverseToString(WBuffer, 0, 4)
        GetMSMCount = Trim(WStrBuffer)
    End Function
    ''' <summary>
    ''' Sends a command supplied by the caller rather than one from GetKeyName. It uses a 10-second
    ''' timeout and shows message 011 on failure.
    ''' </summary>
    Public Function GetMSM(ByVal pCommand As String, ByRef pBuffer() As Byte, ByRef pLength As Integer) As Boolean


        GetMSM = True
        If UsbSrvSendAndReceive(pCommand, pBuffer, pLength, 10000) Then            'M-FSSファイルレイアウトID   [1] データ取得
            MsgBox(My.Forms.TMainForm.mMSG.Message(68) + ":011")
        Else
            GetMSM = False
        End If

    End Function

End Module
