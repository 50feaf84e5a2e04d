' Shared helpers for a byte protocol and local settings. The Reverse functions read big-endian
' values from a byte buffer: they copy the bytes in reverse order into a small unmanaged block,
' then marshal that block back as a one-field structure. The Conver functions write values the
' other way, most significant byte first, by reversing BitConverter's host-order bytes.
' ConvertDate packs a text timestamp into six bytes as three big-endian 16-bit words, and
' ReverseToDate turns six such bytes into a digit string. ConvertString and ReverseToString move
' fixed-width, zero-terminated text, GetIniFile and PutIniFile wrap the ANSI kernel32 profile
' calls, and the module also holds program-wide folder, date, INI and user-type fields.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices

Module MFunction
    Public mImageFileFolder As String
    Public mMotFileFolder As String
    Public mSettingFileFolder As String
    Public mTempFileFolder As String
    Public mInformationDate As String
    Public mCancelDate As String
    Public mIniFileName As String
    Enum enmUserType
        ustUser = 0
        ustAgent = 1
        ustDeveloper = 2
        ustOwner = 3
    End Enum
    Public mUser As Boolean
    Public mUserType As enmUserType
    ''' <summary>
    ''' Each of these structures wraps one primitive so Marshal.PtrToStructure can read that value
    ''' from the unmanaged block the Reverse functions fill.
    ''' </summary>
    Private Structure FloatField          '構造体の定義
        <FieldOffset(0)> Public SngValue As Single '   4byte(4byte境界)　単精度浮動小数点型
    End Structure
    Private Structure IntField          '構造体の定義
        <FieldOffset(0)> Public IntValue As Short '   符号付16ビット整数(2byte境界)
    End Structure
    Private Structure Int32Field          '構造体の定義
        <FieldOffset(0)> Public Int32Value As Integer  '   符号付32ビット整数(4byte境界)
    End Structure
    Private Structure DoubleField          '構造体の定義
        <FieldOffset(0)> Public SngValue As Double '   8byte(8byte境界)　倍精度浮動小数点型
    End Structure
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" ( _
          ByVal lpAppName As String, _
          ByVal lpKeyName As String, _
          ByVal lpString As String, _
          ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" ( _
         ByVal lpAppName As String, _
         ByVal lpKeyName As String, _
         ByVal lpDefault As String, _
         ByVal lpReturnedString As String, _
         ByVal nSize As Integer, _
         ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Reads a value into a 4095-character buffer of spaces that the API fills in place and ends
    ''' with a null. Left up to that null gives the value, so an empty value, or a missing key with
    ''' an empty default, returns an empty string. A longer value comes back cut to what fits the
    ''' buffer.
    ''' </summary>
    Public Function GetIniFile(ByVal ApName As String, ByVal KeyName As String, ByVal Defaults As String, ByVal Filename As String) As String
        Dim buf As String

        buf = Space(4095)
        GetPrivateProfileString(ApName, KeyName, Defaults, buf, Len(buf), Filename)
        GetIniFile = Left(buf, InStr(buf, vbNullChar) - 1)
    End Function
    ''' <summary>
    ''' Writes or replaces a key. Any return other than 1 only shows a message box, so the caller
    ''' gets no failure signal and execution goes on.
    ''' </summary>
    Public Sub PutIniFile(ByVal ApName As String, ByVal KeyName As String, ByVal Param As String, ByVal Filename As String)
        Dim Ret As Integer

        Ret = WritePrivateProfileString(ApName, KeyName, Param, Filename)
        If Ret <> 1 Then
            MsgBox("Error WritePrivateProfileString")
        End If
    End Sub
    ''' <summary>
    ''' 4byteのバイト配列をLongに変換します
    ''' </summary>
    ''' <param name="buf">バイト配列</param>
    ''' <param name="pos">位置</param>
    ''' <returns>整数Integer型</returns>
    ''' <remarks></remarks>
    Public Function ReverseToInt32(ByRef buf() As Byte, ByVal pos As Integer) As Integer
        Dim myFld As Int32Field
        Dim size As Integer
        Dim ptr As IntPtr
        Dim i As Integer
        '構造体格納領域確保
        size = Marshal.SizeOf(GetType(Integer))
        ' The block is allocated and freed on each call, and it must stay alive until
        ' PtrToStructure has copied the value into myFld.
        ptr = Marshal.AllocCoTaskMem(size)
        ' Byte pos+3 goes to offset 0 and byte pos to offset 3, so on a little-endian machine
        ' buf(pos) becomes the most significant byte: 00 00 01 02 reads as 258. Four bytes must
        ' exist from pos, or the index throws.
        For i = 0 To size - 1
            '逆転書込み
            Marshal.WriteByte(ptr, i, buf(pos + size - 1 - i))
        Next
        '読み込み
        myFld = CType(Marshal.PtrToStructure(ptr, GetType(Int32Field)), Int32Field)
        '領域解放
        Marshal.FreeCoTaskMem(ptr)
        Return (myFld.Int32Value)
    End Function

    ''' <summary>
    ''' 4byteのバイト配列をSingleに変換します
    ''' </summary>
    ''' <param name="buf">バイト配列</param>
    ''' <param name="pos">位置</param>
    ''' <returns>浮動小数点single型</returns>
    ''' <remarks></remarks>
    Public Function ReverseToSingle(ByRef buf() As Byte, ByVal pos As Integer) As Single
        Dim myFld As FloatField
        Dim size As Integer
        Dim ptr As IntPtr
        Dim i As Integer
        '構造体格納領域確保
        size = Marshal.SizeOf(GetType(Single))
        ptr = Marshal.AllocCoTaskMem(size)
        ' Same big-endian read as ReverseToInt32, but the bits are taken as an IEEE single: 3F 80
        ' 00 00 gives 1.0.
        For i = 0 To size - 1
            '逆転書込み
            Marshal.WriteByte(ptr, i, buf(pos + size - 1 - i))
        Next
        '読み込み
        myFld = CType(Marshal.PtrToStructure(ptr, GetType(FloatField)), FloatField)
        '領域解放
        Marshal.FreeCoTaskMem(ptr)
        Return (myFld.SngValue)
    End Function
    ''' <summary>
    ''' 8byteのバイト配列をdoubleに変換します
    ''' </summary>
    ''' <param name="buf">バイト配列</param>
    ''' <param name="pos">位置</param>
    ''' <returns>浮動小数点double型</returns>
    ''' <remarks></remarks>
    Public Function ReverseToDouble(ByRef buf() As Byte, ByVal pos As Integer) As Double
        Dim myFld As DoubleField
        Dim size As Integer
        Dim ptr As IntPtr
        Dim i As Integer
        '構造体格納領域確保
        size = Marshal.SizeOf(GetType(Double))
        ptr = Marshal.AllocCoTaskMem(size)
        ' Eight bytes are reversed the same way, so 3F F0 00 00 00 00 00 00 reads as 1.0; buf
        ' needs eight bytes from pos.
        For i = 0 To size - 1
            '逆転書込み
            Marshal.WriteByte(ptr, i, buf(pos + size - 1 - i))
        Next
        '読み込み
        myFld = CType(Marshal.PtrToStructure(ptr, GetType(DoubleField)), DoubleField)
        '領域解放
        Marshal.FreeCoTaskMem(ptr)
        Return (myFld.SngValue)
    End Function
    ''' <summary>
    ''' 位置から2byteのバイト配列を取る
    ''' </summary>
    ''' <param name="buf">バイト配列</param>
    ''' <param name="pos">位置</param>
    ''' <returns>整数2byte</returns>
    ''' <remarks></remarks>
    Public Function ReverseToInteger(ByRef buf() As Byte, ByVal pos As Integer) As Integer
        Dim myFld As IntField
        Dim iPtr As IntPtr
        Dim i As Integer
        iPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(GetType(Short)))
        For i = 0 To 1
            ' Two bytes are read big-endian as a signed 16-bit value and widened to Integer with
            ' their sign: FF FE gives -2, and 01 02 gives 258.
            Marshal.WriteByte(iPtr, i, buf(pos + 1 - i))
        Next
        myFld = CType(Marshal.PtrToStructure(iPtr, GetType(IntField)), IntField)
        Marshal.FreeCoTaskMem(iPtr)
        Return (myFld.IntValue)

    End Function
    ''' <summary>
    ''' ReverseToString 文字列
    ''' </summary>
    ''' <param name="buf">バイト配列</param>
    ''' <param name="pos">開始位置</param>
    ''' <param name="len">長さ</param>
    ''' <returns>文字列</returns>
    ''' <remarks></remarks>
    Public Function ReverseToString(ByVal buf() As Byte, ByVal pos As Integer, ByVal len As Integer) As String
        Dim i As Integer
        Dim rtn As String
        rtn = ""
        For i = 0 To len - 1
            ' Zero bytes are skipped rather than ending the text, so 41 00 42 gives "AB". Each
            ' other byte goes through Chr, and len 0 returns an empty string.
            If buf(pos + i) <> 0 Then
                rtn = rtn & Chr(buf(pos + i))
            End If
        Next
        Return (rtn)
    End Function
    ''' <summary>
    ''' 位置から6byteのバイトデータを取る
    ''' </summary>
    ''' <param name="buf">バイト配列</param>
    ''' <param name="pos">開始位置</param>
    ''' <returns>日付文字列</returns>
    ''' <remarks></remarks>
    Public Function ReverseToDate(ByVal buf() As Byte, ByVal pos As Integer) As String
        Dim i As Integer
        Dim s As String
        Dim st As String
        Dim min, sec, year, month, day, week, hour As Integer

        s = ""
        ' The six bytes become a 48-character bit string, each byte padded to eight digits, with
        ' buf(pos) first.
        For i = 0 To 5
            st = "00000000" & Convert.ToString(buf(pos + i), 2)
            s = s & Microsoft.VisualBasic.Right(st, 8)
        Next
        ' Fields are cut by bit position: 1-6, 7-12, 13-16, 17-21, 22-26, 27-29 and 33-39. Bits
        ' 30-32 and 40-48 are ignored.
        st = Mid(s, 1, 6)
        year = Convert.ToInt32(st, 2)
        st = Mid(s, 7, 6)
        month = Convert.ToInt32(st, 2)
        st = Mid(s, 13, 4)
        day = Convert.ToInt32(st, 2)
        st = Mid(s, 17, 5)
        hour = Convert.ToInt32(st, 2)
        st = Mid(s, 22, 5)
        min = Convert.ToInt32(st, 2)
        st = Mid(s, 27, 3)
        week = Convert.ToInt32(st, 2)
        st = Mid(s, 33, 7)
        sec = Convert.ToInt32(st, 2)
        ' Read against ConvertDate's packing, year holds the second, month the minute, day the
        ' month, hour the day, min the hour and sec the two-digit year. The 13-character result is
        ' therefore year, month, day, hour, minute and second in two digits each, then one weekday
        ' digit.
        Dim rtn As String = sec.ToString("00") & day.ToString("00") & _
            hour.ToString("00") & min.ToString("00") & _
            month.ToString("00") & year.ToString("00") & _
            week.ToString("0")
        Return (rtn)
    End Function
    ''' <summary>
    '''  pDate=yy/mm/dd
    '''  pByte(0)=5Byte+10bit date(y/m/d)
    '''    6,6,4,5,5byte year/month/day/hour/min
    '''  pByte(1)=14bit+3bit+3bit_dummy  day of week,weekofday
    '''  pByte(2)=7bit+9bit_dummy sec
    ''' </summary>
    ''' <param name="pDate"></param>
    ''' <param name="pByte"></param>
    ''' <param name="pOffset"></param>
    ''' <remarks></remarks>
    Public Sub ConvertDate(ByVal pDate As String, ByRef pByte() As Byte, ByVal pOffset As Integer)
        Dim day As Date
        Dim I, year, month, d As Integer
        Dim s As String
        Dim st As String
        Dim min, sec, day_w, hour As Integer

        ' pDate must be laid out as yyyy/mm/dd hh:mm:ss by character position. Only characters 3-4
        ' of the year are kept, and CInt throws on any slice that is not numeric.
        year = CInt(Mid(pDate, 3, 2)) : month = CInt(Mid(pDate, 6, 2)) : d = CInt(Mid(pDate, 9, 2))
        hour = CInt(Mid(pDate, 12, 2)) : min = CInt(Mid(pDate, 15, 2)) : sec = CInt(Mid(pDate, 18, 2))
        ' The first ten characters are parsed as a date only to get DayOfWeek, 0 for Sunday
        ' through 6 for Saturday, which fits the 3-bit weekday field.
        day = CDate(Mid(pDate, 1, 10))
        day_w = CInt(day.DayOfWeek)

        ' Each value is padded with zeros, and Right keeps its low bits, so a value too wide for
        ' its field loses its high bits instead of failing. First word is second 6 bits, minute 6,
        ' month 4: for second 5, minute 7, month 3 it is 000101 000111 0011 = &H1473, stored as 14
        ' 73.
        st = "0000000" & Convert.ToString(sec, 2)
        s = Microsoft.VisualBasic.Right(st, 6)
        st = "0000000" & Convert.ToString(min, 2)
        s = s & Microsoft.VisualBasic.Right(st, 6)
        st = "0000000" & Convert.ToString(month, 2)
        s = s & Microsoft.VisualBasic.Right(st, 4)
        I = Convert.ToInt32(s, 2)
        ConverUShort(I, pByte, 0 + pOffset)
        ' Second word: day 5 bits, hour 5 bits, weekday 3 bits, then three zero bits.
        st = "0000000" & Convert.ToString(d, 2)
        s = Microsoft.VisualBasic.Right(st, 5)
        st = "0000000" & Convert.ToString(hour, 2)
        s = s & Microsoft.VisualBasic.Right(st, 5)
        st = "0000000" & Convert.ToString(day_w, 2)
        s = s & Microsoft.VisualBasic.Right(st, 3)
        s = s & "000"
        I = Convert.ToInt32(s, 2)
        ConverUShort(I, pByte, 2 + pOffset)
        ' Third word: the two-digit year in the top 7 bits, with the other nine bits zero. The six
        ' bytes written from pOffset are the layout ReverseToDate reads back.
        st = "0000000" & Convert.ToString(year, 2)
        s = Microsoft.VisualBasic.Right(st, 7)
        s = s & "000000000"
        I = Convert.ToInt32(s, 2)
        ConverUShort(I, pByte, 4 + pOffset)

    End Sub
    ''' <summary>
    ''' ByteToInteger ByteをInteger(VB2005の場合 short)に変換
    ''' </summary>
    ''' <param name="buf">バイト配列</param>
    ''' <param name="pos">開始位置</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ByteToInteger(ByRef buf() As Byte, ByVal pos As Integer) As Integer
        Dim myFld As IntField
        Dim iPtr As IntPtr
        Dim i As Integer
        iPtr = Marshal.AllocCoTaskMem(Marshal.SizeOf(GetType(Short)))
        ' Unlike ReverseToInteger, the bytes keep their order, so on a little-endian machine
        ' buf(pos) is the low byte: 02 01 gives 258.
        For i = 0 To 1
            Marshal.WriteByte(iPtr, i, buf(pos + i))
        Next
        myFld = CType(Marshal.PtrToStructure(iPtr, GetType(IntField)), IntField)
        Marshal.FreeCoTaskMem(iPtr)
        Return (myFld.IntValue)
    End Function
    ''' <summary>
    ''' Shortの変数をVB2005の場合2byteに丸めてからバイトの配列に下位側から入れる。
    ''' </summary>
    ''' <param name="pShot">Short変数</param>
    ''' <param name="pByte">byte配列</param>
    ''' <param name="pOffset">オフセット</param>
    ''' <remarks></remarks>
    Public Sub ConverShort(ByVal pShot As Short, ByRef pByte() As Byte, ByVal pOffset As Integer)
        Dim bytes(8) As Byte

        bytes = System.BitConverter.GetBytes(pShot)
        ' BitConverter returns host order, low byte first on a little-endian machine, so taking
        ' index 1 then 0 writes the value big-endian. 258 becomes 01 02, which ReverseToInteger
        ' reads back.
        pByte(0 + pOffset) = bytes(1)
        pByte(1 + pOffset) = bytes(0)
    End Sub
    ''' <summary>
    ''' UShortの変数をVB2005の可の場合2byteに丸めてからバイトの配列に下位側から入れる。
    ''' </summary>
    ''' <param name="pShot">Ushort変数</param>
    ''' <param name="pByte">byte配列</param>
    ''' <param name="pOffset">オフセット</param>
    ''' <remarks></remarks>
    Public Sub ConverUShort(ByVal pShot As UShort, ByRef pByte() As Byte, ByVal pOffset As Integer)
        Dim bytes(8) As Byte

        bytes = System.BitConverter.GetBytes(pShot)
        ' Same big-endian write for unsigned values up to 65535; ConvertDate stores its packed
        ' words through this.
        pByte(0 + pOffset) = bytes(1)
        pByte(1 + pOffset) = bytes(0)
    End Sub
    ''' <summary>
    ''' Integer(VB2005の場合long)の変数をバイトの配列に下位側から入れる。
    ''' </summary>
    ''' <param name="pInteger">integer変数</param>
    ''' <param name="pByte">byte配列</param>
    ''' <param name="pOffset">オフセット</param>
    ''' <remarks></remarks>
    Public Sub ConverLong(ByVal pInteger As Integer, ByRef pByte() As Byte, ByVal pOffset As Integer)
        Dim bytes(8) As Byte

        bytes = System.BitConverter.GetBytes(pInteger)
        ' Four bytes, most significant first: 258 becomes 00 00 01 02, which ReverseToInt32 reads
        ' back.
        pByte(0 + pOffset) = bytes(3)
        pByte(1 + pOffset) = bytes(2)
        pByte(2 + pOffset) = bytes(1)
        pByte(3 + pOffset) = bytes(0)
    End Sub
    ''' <summary>
    ''' Singleの変数をバイトの配列に下位側から入れる。
    ''' </summary>
    ''' <param name="pSingle">Single変数</param>
    ''' <param name="pByte">byte配列</param>
    ''' <param name="pOffset">オフセット</param>
    ''' <remarks></remarks>
    Public Sub ConverSingle(ByVal pSingle As Single, ByRef pByte() As Byte, ByVal pOffset As Integer)
        Dim bytes(8) As Byte

        bytes = System.BitConverter.GetBytes(pSingle)
        ' 1.0 becomes 3F 80 00 00, which ReverseToSingle reads back.
        pByte(0 + pOffset) = bytes(3)
        pByte(1 + pOffset) = bytes(2)
        pByte(2 + pOffset) = bytes(1)
        pByte(3 + pOffset) = bytes(0)
    End Sub
    ''' <summary>
    ''' Doubleの変数をバイトの配列に下位側から入れる。
    ''' </summary>
    ''' <param name="pDouble">Double変数</param>
    ''' <param name="pByte">byte配列</param>
    ''' <param name="pOffset">オフセット</param>
    ''' <remarks></remarks>
    Public Sub ConverDouble(ByVal pDouble As Double, ByRef pByte() As Byte, ByVal pOffset As Integer)
        Dim bytes(8) As Byte

        bytes = System.BitConverter.GetBytes(pDouble)
        ' Eight bytes, most significant first, which ReverseToDouble reads back; pByte needs eight
        ' bytes from pOffset.
        pByte(0 + pOffset) = bytes(7)
        pByte(1 + pOffset) = bytes(6)
        pByte(2 + pOffset) = bytes(5)
        pByte(3 + pOffset) = bytes(4)
        pByte(4 + pOffset) = bytes(3)
        pByte(5 + pOffset) = bytes(2)
        pByte(6 + pOffset) = bytes(1)
        pByte(7 + pOffset) = bytes(0)
    End Sub
    ''' <summary>
    ''' 文字列をバイト列に変換します
    ''' </summary>
    ''' <param name="pString">文字列</param>
    ''' <param name="pByute">バイト配列</param>
    ''' <param name="pOffset">オフセット</param>
    ''' <param name="pLen">長さ</param>
    ''' <param name="pTitle">シリアル番号（シリアル番号の場合終端文字を入れない）</param>
    ''' <remarks></remarks>
    Public Sub ConvertString(ByVal pString As String, ByRef pByute() As Byte, _
                             ByVal pOffset As Integer, ByVal pLen As Integer, ByVal pTitle As String)
        Dim i As Integer
        ' Only pLen-1 characters are copied, so longer text is cut, and the last slot always gets
        ' the zero terminator. With pLen 1, only the terminator is written.
        For i = 0 To pLen - 2
            If Mid(pString, i + 1, 1) = "" Then
                ' Past the end of the text, slots are padded with spaces, except when pTitle is
                ' "S/N." and the field starts at offset 20, where zeros are used. For "AB" with
                ' pLen 5 the usual result is 41 42 20 20 00.
                If pTitle = "S/N." And pOffset = 20 Then
                    pByute(pOffset + i) = 0
                Else
                    pByute(pOffset + i) = &H20     '半角スペース
                End If
            Else
                ' Asc gives the character's code in the system ANSI code page, and CByte throws
                ' unless that code is 0 to 255.
                pByute(pOffset + i) = CByte(Asc(Mid(pString, i + 1, 1)))
            End If
        Next
        pByute(pOffset + pLen - 1) = 0  '   文字列の終端文字
    End Sub
    ''' <summary>
    ''' オペレーティングシステムの種類を調べます。
    ''' </summary>
    ''' <returns>OS名称</returns>
    ''' <remarks></remarks>
    Public Function GetWindowsVersion() As String
        Dim myOS As System.OperatingSystem = System.Environment.OSVersion
        Dim myWinVer As String = "?"

        ' Only the platform and the major and minor version are checked. Any combination not
        ' listed, including NT 6.1 and later, leaves the result "?".
        Select Case myOS.Platform
            Case PlatformID.Win32NT ' --- Windows NT系 ---
                If myOS.Version.Major = 4 Then
                    myWinVer = "NT4.0"
                ElseIf myOS.Version.Major = 5 Then
                    Select Case myOS.Version.Minor
                        Case 0 : myWinVer = "2000"
                        Case 1 : myWinVer = "XP"
                        Case 2 : myWinVer = "Server2003"
                    End Select
                ElseIf myOS.Version.Major = 6 Then
                    Select Case myOS.Version.Minor
                        Case 0 : myWinVer = "Vista"
                    End Select
                End If
            Case PlatformID.Win32Windows ' --- Windows 9x系 ---
                If myOS.Version.Major = 4 Then
                    Select Case myOS.Version.Minor
                        Case 0 : myWinVer = "95"
                        Case 10 : myWinVer = "98"
                        Case 90 : myWinVer = "Me"
                    End Select
                End If
        End Select

        GetWindowsVersion = myWinVer
    End Function
    ''' <summary>
    ''' テキストファイルへ書き込む
    ''' </summary>
    ''' <param name="pFileName">ファイル名</param>
    ''' <param name="pFile">テキスト</param>
    ''' <returns>True:成功</returns>
    ''' <remarks></remarks>
    Public Function PutTextFile(ByVal pFileName As String, ByVal pFile() As String) As Boolean
        On Error GoTo L0
        ' False in the constructor overwrites an existing file instead of appending. Each array
        ' element becomes one line, and an empty array leaves an empty file.
        Dim SW As StreamWriter = New StreamWriter(pFileName, False)
        Dim I As Integer = -1
        For I = 0 To UBound(pFile)
            SW.WriteLine(pFile(I))
        Next
        SW.Close()
        Return (True)
L0:
        ' The writer is closed on an error too, so the file is not left open.
        Resume L1
L1:
        ' Resume L1 has already ended the handler, so this On Error Resume Next covers Close. If
        ' the constructor failed, SW is Nothing and the error from Close is ignored; the function
        ' still returns False.
        On Error Resume Next
        SW.Close()
        Return (False)

    End Function
    ''' <summary>
    ''' テキスト編集（前後の空白の削除、ゴミの削除)
    ''' </summary>
    ''' <param name="pText">編集元テキスト</param>
    ''' <returns>編集後文字列</returns>
    ''' <remarks></remarks>
    Public Function TrimNull(ByVal pText As String) As String
        Dim I As Integer
        Dim mRtnString As String

        '   Character "NULL"を削除する
        mRtnString = Trim(pText)
        ' Spaces are trimmed again after the cut, so "AB  " followed by nulls becomes "AB".
        I = InStr(mRtnString, vbNullChar)
        ' Everything from the first null on is dropped, even text that is not null after it. Trim
        ' alone removes only spaces, not nulls.
        If I > 0 Then mRtnString = Mid(mRtnString, 1, I - 1)
        Return Trim(mRtnString)
    End Function
End Module
