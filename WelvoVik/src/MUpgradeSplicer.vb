' Flashes a firmware image from an S-record file to a device over USB, sector by sector.
' MotFileRead parses the file into UpgWrtData and fills in the model, version and two sums.
' GetFlashInfo sends the sync request, reads the device's tag, model and version, and picks the
' sector range. UpgradeFirmware then erases, writes, reads back and compares each sector, with the
' readback stored in UpgRdData. Every transfer is an 8-byte header whose byte 1 is the command and
' byte 3 the sector number. Replies report a device error in byte 6, and the status of the last
' USB call is kept in dwError.
Option Strict Off
Option Explicit On
Imports System.IO
''' <summary>
''' All state is module-level, so every caller shares the two 4 MiB buffers, SFormat and dwError;
''' running a parse and a flash at the same time would mix their data.
''' </summary>
Module MUpgradeSplicer

    '-------------------------------------------------------------------------------
    ' 定数宣言
    '-------------------------------------------------------------------------------
    '---  タイムアウト (mSec)  ---
    Public Const TRANSFER_TIMEOUT As Integer = 1000
    '---  最大(限界)Sum値  ---
    Public Const CNST_MAX_SUM As Double = 4294967296
    '---  ROM Size  ---
    Public Const CNST_ROM_SIZE As Double = 4194304
    '---  セクタSize  ---
    Public Const CNST_SECT_SIZE As Double = 65536
    '---  セクタNo -> アドレス  ---
    Public Const CNST_ROM_START As Double = 0                 '開始アドレス
    ''' <summary>
    ''' The whole 4 MiB address space, 0 to 4194303; MotFileRead keeps only S2 records whose load
    ''' address falls inside it.
    ''' </summary>
    Public Const CNST_ROM_END As Double = CNST_ROM_SIZE - 1     '終了アドレス
    ''' <summary>
    ''' 3866624 is 59 × 65536, so 3866623 is the last byte of sector 58, which matches
    ''' CNST_LAST_SECT_NUM_FPGA.
    ''' </summary>
    Public Const CNST_ROM_END_FPGA As Integer = 3866624 - 1   '終了アドレス  FPGA搭載Ver.
    Public Const CNST_ROM_END_GA As Double = CNST_ROM_SIZE - 1  '終了アドレス  GA搭載Ver.
    ''' <summary>
    ''' The model field starts 48 bytes below 3866624 and the version field 32 bytes below it;
    ''' MotFileRead reads 16 bytes from each, whichever boot type the device has.
    ''' </summary>
    Public Const CNST_MDL_ADDR_FPGA As Double = 3866576       'モデル名アドレス(開始ｱﾄﾞﾚｽ)
    Public Const CNST_VER_ADDR_FPGA As Double = 3866592       'バージョンNoアドレス(開始ｱﾄﾞﾚｽ)
    '---  最終セクタNo  ---
    Public Const CNST_LAST_SECT_NUM_FPGA As Integer = 58  'FPGA搭載Ver.
    ''' <summary>
    ''' Sector 70 is the highest number Func_Sector_Info accepts, and its last byte is 4194303, the
    ''' same as CNST_ROM_END_GA.
    ''' </summary>
    Public Const CNST_LAST_SECT_NUM_GA As Integer = 70  'GA搭載Ver.
    '---  10進、16進変換  ---
    Public Const CNST_DIGIT_8 As Double = 268435456
    ''' <summary>
    ''' DIGIT_n equals 16^(n-1). FuncChkSumString uses these as hex place values, and
    ''' FuncCalcChkSum32bit uses DIGIT_7, DIGIT_5, DIGIT_3 and DIGIT_1 as byte weights 2^24, 2^16,
    ''' 2^8 and 1.
    ''' </summary>
    Public Const CNST_DIGIT_7 As Double = 16777216
    Public Const CNST_DIGIT_6 As Double = 1048576
    Public Const CNST_DIGIT_5 As Double = 65536
    Public Const CNST_DIGIT_4 As Double = 4096
    Public Const CNST_DIGIT_3 As Double = 256
    Public Const CNST_DIGIT_2 As Double = 16
    Public Const CNST_DIGIT_1 As Double = 1
    '---  Srecord 1行の形式  ---
    Structure StructSFormat
        ''' <summary>
        ''' MotFileRead fills these fields as hex text by character position: the header is
        ''' character 1, the type character 2, the count characters 3 to 4, the 24-bit address
        ''' characters 5 to 10, the data from character 11 up to the last two, and the checksum the
        ''' final two.
        ''' </summary>
        Public RecordHeader As String '1Byte
        Public RecordType As String   '1Byte
        Public ByteCount As String    '2Bytes
        Public LoadAddr As String     '3Byte,4Bytes,5Bytes
        Public Data As String         '6Byte～(n-1)Byte 
        Public CheckSum As String     'nByte
    End Structure
    ''' <summary>
    ''' A single shared instance, overwritten by each line MotFileRead parses; only the current
    ''' line's values are ever held.
    ''' </summary>
    Public SFormat As StructSFormat

    '-------------------------------------------------------------------------------
    ' 変数宣言
    '-------------------------------------------------------------------------------
    '---  GA搭載Boot用の更新イメージバッファ  ---
    Public UpgWrtData(CNST_ROM_SIZE - 1) As Byte  '書込用バッファ
    ''' <summary>
    ''' Both buffers are indexed by absolute flash address. UpgWrtData (above) holds the image
    ''' parsed from the file, and UpgRdData receives what Func_Req_FlashRead reads back, so
    ''' Func_Req_FlashVerify can compare the same index in each.
    ''' </summary>
    Public UpgRdData(CNST_ROM_SIZE - 1) As Byte   '読込用バッファ
    ''' <summary>
    ''' Holds the status of the most recent UsbSrvSend or UsbSrvReceive; nonzero means the transfer
    ''' failed and is passed to Stat2Str for a message.
    ''' </summary>
    Public dwError As Long
    Public mLastSectNum As Integer
    Public mModel As String        '現在の(または更新データの)モデル文字列
    Public mVersion As String      '現在の(または更新データの)Version文字列
    Public mStatus As String       'ステータス
    Public mProgressBar As System.Windows.Forms.ProgressBar
    Public mSelectModFileName As String

    '-------------------------------------------------------------------------------
    '　現在の更新ソフトウェアのバージョン・モデル情報を取得する
    '-------------------------------------------------------------------------------
    '  機能: 現在の更新ソフトウェアのバージョン・モデル情報を表示する
    ' 入力：なし
    ' 出力：pModel   : モデル
    '      pVersion : バージョン
    '      pStatus  : エラー時のステータス文字列
    ' 戻値：0=成功
    '　　　-1=失敗
    ' 参照：
    ' 備考：
    ' 修正:
    Public Function GetFlashInfo(ByRef pModel As String, ByRef pVersion As String, ByRef pLastSectNum As Integer, ByRef pStartAddr As Integer, ByRef pEndAddr As Integer, ByRef pStatus As String) As Long
        ' The sync request goes first, then three info reads with commands 38, 35 and 36, and the
        ' boot type is decided from the tag. The function returns -1 at the first failure, so its
        ' outputs may be only partly set. A sync failure leaves pStatus unchanged.
        Dim ret As Long
        Dim Str1 As String
        Dim TagInfo As String
        Dim ByModel As String
        Dim ByVersion As String

        GetFlashInfo = -1

        pModel = ""
        pVersion = ""

        'アップグレード要求
        ret = Func_Req_Upgrade()
        If ret <> 0 Then
            Exit Function
        End If
        'システム情報
        TagInfo = ""
        ' Command 38 asks for 36 bytes; Func_Req_Info turns two of them into ASCII digits, and one
        ' of these is the boot-type flag tested below.
        ret = Func_Req_Info(38, 36, TagInfo)
        If ret <> 0 Then
            pStatus = "Tag Info Read Error."
            Exit Function
        End If

        'モデル名
        ByModel = ""
        ' Model and version are 16 bytes each. Func_Req_Info replaces byte 15 with a space, and
        ' TrimH00 then cuts the text at the first null.
        ret = Func_Req_Info(35, 16, ByModel)
        If ret = 0 Then
            'モデル名をトリム
            pModel = TrimH00(ByModel)
        Else
            pStatus = "Cannot read the model name"
            Exit Function
        End If

        'バージョンNo
        ByVersion = ""
        ret = Func_Req_Info(36, 16, ByVersion)
        If ret = 0 Then
            pVersion = TrimH00(ByVersion)
        Else
            pStatus = "Cannot read the version number"
            Exit Function
        End If

        'Boot種別チェック
        Str1 = Mid(TagInfo, 35, 1)
        ' Character 35 of TagInfo is RxData(34), which Func_Req_Info shifted by 48, so a raw 0
        ' reads as "0" and a raw 1 as "1". Any other value ends the call with "Tag Info Error."
        If Str1 = "0" Then
            'FPGA搭載Ver.
            pLastSectNum = CNST_LAST_SECT_NUM_FPGA  '58
            ' Both boot types start at 0x10000, so sector 0 is never erased or written by
            ' UpgradeFirmware.
            pStartAddr = CNST_SECT_SIZE             '0x1_0000
            pEndAddr = CNST_ROM_END_FPGA            '3866623
        ElseIf Str1 = "1" Then
            'GA搭載Ver.
            pLastSectNum = CNST_LAST_SECT_NUM_GA  '70
            pStartAddr = CNST_SECT_SIZE           '0x1_0000
            pEndAddr = CNST_ROM_END_GA            '4194303
        Else
            pStatus = "Tag Info Error."
            Exit Function
        End If

        '正常終了
        GetFlashInfo = 0
    End Function
    '-------------------------------------------------------------------------------
    'セクタ消去
    '-------------------------------------------------------------------------------
    '  機能: 指定セクタの消去・カバレージ確認
    ' 入力：SectorNumber : セクタNo.(0～70)
    ' 出力：なし
    ' 戻値：0=成功
    '       1=データ送受信エラー
    '       その他=エラーレスポンス
    ' 参照：Func_Req_Upgrade()
    ' 備考：
    ' 修正:
    Public Function Func_Req_FlashErase(ByVal SectorNumber As Long) As Long
        ' One request and one 8-byte reply. It returns 1 for a USB failure, otherwise the device's
        ' error byte, so a device error code of 1 cannot be told apart from a transfer failure.
        Dim Txstr As String
        Dim TxData(7), RxData(7) As Byte
        '送信データ生成 (ヘッダ部8Bytes分)
        TxData(0) = 0                    'Res/Req          :00
        TxData(1) = &H22                 '消去要求CMD      :0x22
        TxData(2) = 0                    '予備              :0
        TxData(3) = SectorNumber         'セクタNo(0～17)  :00-11
        TxData(4) = 0                    '予備              :00000000
        TxData(5) = 0                    '予備              :00000000
        TxData(6) = 0                    '予備              :Error
        TxData(7) = 0                    '予備              :00000000

        'データ送信 (セクタ消去要求)
        dwError = UsbSrvSend(TxData, UBound(TxData) + 1, TRANSFER_TIMEOUT)
        ' A failed send shows the driver's status text in a message box and stops before waiting
        ' for any reply.
        If dwError Then
            Txstr = Stat2Str(dwError)
            MsgBox(Txstr)
            Func_Req_FlashErase = 1
            Exit Function
        End If

        '消去応答(RES).................(データ受信失敗=1)
        dwError = UsbSrvReceive(RxData, UBound(RxData) + 1, 15000)
        ' The reply wait here is 15000 ms rather than TRANSFER_TIMEOUT, which leaves room for the
        ' device to finish erasing before it answers.
        If dwError Then
            Txstr = Stat2Str(dwError)
            MsgBox(Txstr)
            Func_Req_FlashErase = 1
            Exit Function
        End If

        'エラーレスポンス(RES)...........(エラーレスポンス=N)
        If RxData(6) Then
            ' Byte 6 of the reply carries the device's error code; any nonzero value is returned
            ' as is.
            Func_Req_FlashErase = RxData(6)
            Exit Function
        End If

        Func_Req_FlashErase = 0
    End Function
    '-------------------------------------------------------------------------------
    'セクタ書込
    '-------------------------------------------------------------------------------
    '  機能: セクタの書込
    ' 入力：SectorNumber : セクタNo.(0～17)
    ' 出力：なし
    ' 戻値：0=成功
    '       1=データ送受信エラー
    '       その他=エラーレスポンス
    ' 参照：Func_Req_Upgrade()
    ' 備考：
    ' 修正:
    Public Function Func_Req_FlashWrite(ByVal SectorNumber As Long) As Long
        ' Three exchanges in a fixed order: the header is sent and its 8-byte reply awaited, then
        ' the sector's bytes are sent, then an 8-byte acknowledgement is received. Each USB
        ' failure shows a message box and returns 1. A device error at the first reply stops
        ' before any data is sent.
        Dim i As Long
        Dim Txstr As String
        Dim TxData(7), RxData(7), ByData(CNST_SECT_SIZE - 1) As Byte
        Dim Ret As Long
        Dim SectorSize As Long
        Dim SectorStartAddr As Long
        Dim SectorEndAddr As Long

        '送信データ生成 (ヘッダ部8Bytes分)
        TxData(0) = 0                    'Res/Req          :00
        TxData(1) = &H20                 '書き込み要求CMD  :0x20
        TxData(2) = 0                    '予備              :0
        TxData(3) = SectorNumber         'セクタ(0～17)  :00-0F
        TxData(4) = 0                    '予備              :00000000
        TxData(5) = 0                    '予備              :00000000
        TxData(6) = 0                    '予備              :Error
        TxData(7) = 0                    '予備              :00000000

        ' An out-of-range sector returns 1 before anything is sent. Otherwise this gives the
        ' absolute address range used to copy from UpgWrtData.
        Ret = Func_Sector_Info(SectorNumber, SectorStartAddr, SectorEndAddr, SectorSize)
        If Ret Then : Return 1 : End If '戻り値=エラー
        '書込データ生成　0～SectorSize-1
        For i = 0 To SectorSize - 1
            ' For 8 KiB sectors (63-70) only the first 8192 bytes of ByData are filled and sent.
            ByData(i) = UpgWrtData(SectorStartAddr + i)
        Next

        '-----書込要求(RES)-----
        '送信データ生成　書込要求セクタNo.をセット
        '受信データ生成　応答CMD=0x20

        'セクタ書込要求とセクタNo.
        'データ送信
        dwError = UsbSrvSend(TxData, UBound(TxData) + 1, TRANSFER_TIMEOUT)
        '送信失敗チェック
        If dwError <> 0 Then
            Txstr = Stat2Str(dwError)
            MsgBox(WelvoVik.TMainForm.mMSG.Message(43) & vbCrLf & vbCrLf & WelvoVik.TMainForm.mMSG.Message(44) & vbCrLf & vbCrLf & Txstr)
            Func_Req_FlashWrite = 1
            Exit Function
        End If

        '受信データ生成(ヘッダ部8Byte分)
        '応答データ受信
        dwError = UsbSrvReceive(RxData, UBound(RxData) + 1, 60000)
        '受信失敗チェック
        If dwError <> 0 Then
            ' The reply to the write request is awaited for up to 60000 ms, far longer than the
            ' 1000 ms used for the other steps of this exchange.
            Txstr = Stat2Str(dwError)
            MsgBox(WelvoVik.TMainForm.mMSG.Message(43) & vbCrLf & vbCrLf & WelvoVik.TMainForm.mMSG.Message(44) & vbCrLf & vbCrLf & Txstr)
            Func_Req_FlashWrite = 1
            Exit Function
        End If
        ' A device error at this stage shows a message and returns the code; the sector data is
        ' never sent.
        If RxData(6) Then
            MsgBox(WelvoVik.TMainForm.mMSG.Message(43) & vbCrLf & vbCrLf & WelvoVik.TMainForm.mMSG.Message(44) & vbCrLf & vbCrLf & "Data Transfer Error.", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.Exclamation, "Error")
            Func_Req_FlashWrite = RxData(6)
            Exit Function
        End If

        '-----書込データ(DAT)-----

        'データ送信(セクタ0～17byte)
        'データ受信(無し)
        dwError = UsbSrvSend(ByData, SectorSize, TRANSFER_TIMEOUT)
        ' Exactly SectorSize bytes go out, 65536 or 8192, and the device sends no reply between
        ' the header exchange and this data.
        If dwError <> 0 Then
            Txstr = Stat2Str(dwError)
            MsgBox(WelvoVik.TMainForm.mMSG.Message(43) & vbCrLf & vbCrLf & WelvoVik.TMainForm.mMSG.Message(44) & vbCrLf & vbCrLf & Txstr)
            Func_Req_FlashWrite = 1
            Exit Function
        End If

        '-----書込応答(ACK)-----
        'データ受信
        dwError = UsbSrvReceive(RxData, 8, TRANSFER_TIMEOUT)
        ' The acknowledgement reuses RxData, so byte 6 checked below comes from this reply and not
        ' from the earlier one.
        If dwError <> 0 Then
            Txstr = Stat2Str(dwError)
            MsgBox(WelvoVik.TMainForm.mMSG.Message(43) & vbCrLf & vbCrLf & WelvoVik.TMainForm.mMSG.Message(44) & vbCrLf & vbCrLf & Txstr)
            Func_Req_FlashWrite = 1
            Exit Function
        End If

        'エラーレスポンス(RES)...........(エラーレスポンス=N)
        If RxData(6) Then
            Func_Req_FlashWrite = RxData(6)
            Exit Function
        End If

        Func_Req_FlashWrite = 0
    End Function

    '-------------------------------------------------------------------------------
    'セクタ読込
    '-------------------------------------------------------------------------------
    '  機能: セクタの読込
    ' 入力：SectorNumber : セクタNo.
    ' 出力：なし
    ' 戻値：0=成功
    '       1=データ送受信エラー
    ' 参照：Func_Req_Upgrade()
    ' 備考：
    ' 修正:
    Public Function Func_Req_FlashRead(ByVal SectorNumber As Long) As Long
        ' After the 8-byte request, the device answers directly with SectorSize bytes of data. No
        ' header reply is read and no error byte is checked. The data is then copied into
        ' UpgRdData at the sector's absolute addresses, ready for Func_Req_FlashVerify.
        Dim i As Long
        Dim Txstr As String
        Dim TxData(7), RxData(7), ByData(CNST_SECT_SIZE - 1) As Byte
        Dim SectorSize As Long
        Dim SectorStartAddr As Long
        Dim SectorEndAddr As Long
        Dim Ret As Long

        '送信データ生成 (ヘッダ部8Bytes分)
        TxData(0) = 0                    'Res/Req          :00
        TxData(1) = &H21                 '読み込み要求CMD  :0x21
        TxData(2) = 0                    '予備              :0
        TxData(3) = SectorNumber         'セクタ(0～17)  :00-11
        TxData(4) = 0                    '予備              :00000000
        TxData(5) = 0                    '予備              :00000000
        TxData(6) = 0                    '予備              :Error
        TxData(7) = 0                    '予備              :00000000


        ' Only sectors 1 to 70 are valid; any other number returns 1 before a request is sent.
        Ret = Func_Sector_Info(SectorNumber, SectorStartAddr, SectorEndAddr, SectorSize)
        If Ret Then : Return 1 : End If '戻り値=エラー

        '-----読込要求(RES)-----
        dwError = UsbSrvSend(TxData, UBound(TxData) + 1, TRANSFER_TIMEOUT)
        If dwError <> 0 Then
            Txstr = Stat2Str(dwError)
            MsgBox(WelvoVik.TMainForm.mMSG.Message(43) & vbCrLf & vbCrLf & WelvoVik.TMainForm.mMSG.Message(44) & vbCrLf & vbCrLf & Txstr)
            Func_Req_FlashRead = 1
            Exit Function
        End If

        '-----読込応答(ACK)-----
        'データ受信Size分
        'データ(DAT)...読込データセクタ0～17byte)
        dwError = UsbSrvReceive(ByData, SectorSize, TRANSFER_TIMEOUT)
        '受信失敗チェック
        If dwError <> 0 Then
            ' The receive count is SectorSize, so an 8 KiB sector fills only the first 8192 bytes
            ' of ByData.
            Txstr = Stat2Str(dwError)
            MsgBox(WelvoVik.TMainForm.mMSG.Message(43) & vbCrLf & vbCrLf & WelvoVik.TMainForm.mMSG.Message(44) & vbCrLf & vbCrLf & Txstr)
            Func_Req_FlashRead = 1
            Exit Function
        End If
        '↑データを読み込む

        '読み込んだデータをメモリに展開
        For i = 0 To SectorSize - 1
            ' Example: sector 63 covers 8192 bytes, so ByData(0..8191) lands at
            ' UpgRdData(4128768..4136959).
            UpgRdData(SectorStartAddr + i) = ByData(i)
        Next i
        Func_Req_FlashRead = 0
    End Function

    '-------------------------------------------------------------------------------
    'Flashベリファイ
    '-------------------------------------------------------------------------------
    '  機能: セクタ単位のROMの内容確認
    ' 入力：SectorNumber : セクタNo.(0～17)
    ' 出力：なし
    ' 戻値：0=成功
    '       1=失敗
    ' 参照：Func_Req_Upgrade()
    ' 備考：
    ' 修正:
    Public Function Func_Req_FlashVerify(ByVal SectorNumber As Long) As Long
        ' A pure memory comparison with no USB traffic. It needs UpgWrtData filled by MotFileRead
        ' and UpgRdData filled by Func_Req_FlashRead for the same sector, and returns 1 at the
        ' first differing byte.
        Dim SectorSize As Long
        Dim SectorStartAddr As Long
        Dim SectorEndAddr As Long
        Dim Ret As Long
        Dim I As Long

        Ret = Func_Sector_Info(SectorNumber, SectorStartAddr, SectorEndAddr, SectorSize)
        '戻り値=エラー
        If Ret Then : Return 1 : End If

        ' SectorEndAddr is inclusive, so the loop covers SectorSize bytes, for example 65536 to
        ' 131071 for sector 1.
        For I = SectorStartAddr To SectorEndAddr
            If UpgRdData(I) <> UpgWrtData(I) Then
                Func_Req_FlashVerify = 1
                Exit Function
            End If
        Next

        Func_Req_FlashVerify = 0
    End Function

    '-------------------------------------------------------------------------------
    '文字列変換
    '-------------------------------------------------------------------------------
    '  機能: 数値ステータスを文字列化するよん～
    ' 入力：dwStatus : ステータス.
    ' 出力：なし
    ' 戻値：文字列
    ' 参照：
    ' 備考：呼び方： sStr = Stat2Str(result)
    ' 修正:
    Public Declare Function VB_Stat2Str Lib "WD_UTILS.DLL" (ByVal dwStatus As Long) As String
    ''' <summary>
    ''' The DLL returns a fixed-size text that may contain trailing nulls; the function keeps only
    ''' the part before the first one.
    ''' </summary>
    Public Function Stat2Str(ByVal dwStatus As Long) As String
        Dim s As String '一時的に
        Dim pos As Integer

        Stat2Str = ""
        s = VB_Stat2Str(dwStatus)
        ' InStr returns 0 when there is no null, and the string is then kept whole.
        pos = InStr(s, vbNullChar)
        If pos Then s = Left(s, pos - 1) '0x00以降は捨てる
        Stat2Str = s
    End Function
    '-------------------------------------------------------------------------------
    '例外処理向け  アップグレード要求への変更
    '-------------------------------------------------------------------------------
    '  機能: アップグレード要求への変更
    ' 入力：なし
    ' 出力：なし
    ' 戻値：0=成功
    '       1=データ送受信エラー
    ' 参照：
    ' 備考：
    ' 修正:
    Public Function FuncChangeUpgrade() As Long
        ' Sends command 0xFF and waits for an 8-byte reply. Unlike the other requests it shows no
        ' message box and does not inspect the reply, so only a USB failure gives 1.
        Dim TxData(7), RxData(7) As Byte

        '送信データ生成 (ヘッダ部8Bytes分)
        TxData(0) = 0                    'Res/Req          :00
        TxData(1) = &HFF                 'アップグレードへの変更要求CMD  :0xFF
        TxData(2) = 0                    '予備              :0
        TxData(3) = 0                    'セクタNo          :00-03
        TxData(4) = 0                    '予備              :00000000
        TxData(5) = 0                    '予備              :00000000
        TxData(6) = 0                    '予備              :Error
        TxData(7) = 0                    '予備              :00000000

        'データ送信 (Bootへの変更要求)
        dwError = UsbSrvSend(TxData, UBound(TxData) + 1, TRANSFER_TIMEOUT)
        ' Only the transfer status is checked; a device error byte in the reply is ignored.
        If dwError Then
            FuncChangeUpgrade = 1
            Exit Function
        End If

        'BOOT応答(RES)...(データ受信失敗=1)
        dwError = UsbSrvReceive(RxData, UBound(RxData) + 1, TRANSFER_TIMEOUT)
        If dwError Then
            FuncChangeUpgrade = 1
            Exit Function
        End If

        FuncChangeUpgrade = 0
    End Function
    '-------------------------------------------------------------------------------
    'アップグレード要求
    '-------------------------------------------------------------------------------
    '  機能: 同期
    ' 入力：なし
    ' 出力：なし
    ' 戻値：0=成功
    '       1=データ送受信エラー
    '       その他=エラーレスポンス
    ' 参照：
    ' 備考：
    ' 修正:
    Public Function Func_Req_Upgrade() As Long
        ' Command 0 is the sync request that GetFlashInfo sends before reading the device's info.
        ' UpgradeFirmware reaches the erase and write commands only after that call has succeeded.
        Dim TxData(7), RxData(7) As Byte

        '送信データ生成 (ヘッダ部8Bytes分)
        TxData(0) = 0                    'Res/Req          :00
        TxData(1) = 0               '同期要求CMD      :
        TxData(2) = 0                    '予備              :0
        TxData(3) = 0                    'セクタNo          :00-03
        TxData(4) = 0                    '予備              :00000000
        TxData(5) = 0                    '予備              :00000000
        TxData(6) = 0                    '予備              :Error
        TxData(7) = 0                    '予備              :00000000

        'データ送信 (アップグレード要求)
        dwError = UsbSrvSend(TxData, UBound(TxData) + 1, TRANSFER_TIMEOUT)
        If dwError Then
            Func_Req_Upgrade = 1
            Exit Function
        End If

        'アップグレード応答(RES)...(データ受信失敗=1)
        dwError = UsbSrvReceive(RxData, 8, TRANSFER_TIMEOUT)
        If dwError Then
            Func_Req_Upgrade = 1
            Exit Function
        End If

        'エラーレスポンス(RES)...........(エラーレスポンス=N)
        If RxData(6) Then
            ' Reply bytes are checked in the order 6, 0, 1, 2, and the first nonzero one is
            ' returned as is. A reply whose bytes 0 to 2 and 6 are all zero is the only success.
            Func_Req_Upgrade = RxData(6)
            Exit Function
        End If

        'スタート(前)アドレス異常(E2)
        If RxData(0) Then
            Func_Req_Upgrade = RxData(0)
            Exit Function
        End If

        '転送サイズ異常(E1)
        If RxData(1) Then
            Func_Req_Upgrade = RxData(1)
            Exit Function
        End If

        '前ステータス異常(E0)
        If RxData(2) Then
            Func_Req_Upgrade = RxData(2)
            Exit Function
        End If

        Func_Req_Upgrade = 0
    End Function

    '-------------------------------------------------------------------------------
    'システム情報読込
    '-------------------------------------------------------------------------------
    '  機能: システム情報の読み込み
    ' 入力：cmd       : C'mdは0x23or0x24or0x26
    '       Num       : 読込要求バイト数.
    ' 出力：strInfo   : システム情報格納用文字列(最大36bytes分)
    ' 戻値：0=成功
    '       1=データ送受信エラーまたはC'md不正
    ' 参照：Func_Req_Upgrade()
    ' 備考：
    ' 修正:
    Public Function Func_Req_Info(ByVal cmd As Byte _
    , ByVal Num As Byte _
    , ByRef strInfo As String) As Long
        ' Sends cmd, receives Num bytes into a 36-byte buffer, patches fixed positions by command,
        ' and returns the first Num bytes as a string of characters.
        Dim TxData(7) As Byte
        Dim RxData(35) As Byte

        '送信データ生成 (ヘッダ部8Bytes分)
        TxData(0) = 0                    'Res/Req          :00
        TxData(1) = cmd                  'システム情報要求CMD  :0x23or0x24or0x26
        TxData(2) = 0                    '予備              :00
        TxData(3) = 0                    '予備              :00
        TxData(4) = 0                    '予備              :00
        TxData(5) = 0                    '予備              :00
        TxData(6) = 0                    '予備              :Error
        TxData(7) = 0                    '予備              :00

        '-----システム情報読込要求-----
        'データ送信 (システム情報要求)
        dwError = UsbSrvSend(TxData, UBound(TxData) + 1, TRANSFER_TIMEOUT)
        If dwError Then
            Func_Req_Info = 1
            Exit Function
        End If

        '受信　読込要求(RES)
        dwError = UsbSrvReceive(RxData, Num, TRANSFER_TIMEOUT)
        ' Num bytes are requested, 16 for model and version and 36 for the tag.
        If dwError Then
            Func_Req_Info = 1
            Exit Function
        End If

        ' The commands accepted are 35 (0x23), 36 (0x24) and 38 (0x26). Position 15 becomes a
        ' space for all of them, and command 38 also gets spaces at 31, 33 and 35.
        Select Case cmd
            Case 35, 36
                RxData(15) = 32
            Case 38
                RxData(15) = 32
                RxData(31) = 32
                ' Adding 48 turns a raw value 0 to 9 into the ASCII digit "0" to "9"; GetFlashInfo
                ' tests the result at index 34.
                RxData(32) = RxData(32) + 48
                RxData(33) = 32
                RxData(34) = RxData(34) + 48
                RxData(35) = 32
            ' The request and reply have already gone over USB by this point, so an unknown
            ' command still costs an exchange before it returns 1.
            Case Else
                Func_Req_Info = 1
                Exit Function
        End Select

        strInfo = ""
        Dim i As Long
        ' Each byte becomes one character through Chr, so a null stays in the string until TrimH00
        ' cuts it.
        For i = 0 To Num - 1
            strInfo = strInfo & Chr(RxData(i))
        Next
        Return (0)
    End Function
    '-------------------------------------------------------------------------------
    '更新データ読込
    '-------------------------------------------------------------------------------
    '  機能: 更新データの読込
    ' 入力：pFileName : 読み込み元ファイル名
    ' 出力：pNewModel : モデル
    '　　　pNewVersion ： 更新データのバージョン
    ' 戻値：0 成功
    '       n 失敗
    ' 参照： 
    ' 備考：
    ' 修正:
    Public Function MotFileRead(ByVal pFileName As String _
    , ByRef pNewModel As String, ByRef pNewVersion As String _
    , ByRef pSum8bit As String, ByRef pSum32bit As String _
    , ByRef pProgressBar As System.Windows.Forms.ProgressBar _
    , ByRef pStatus As String _
    , ByVal pLanguage As String) As Long
        ' Fills both buffers with 0xFF, parses each S2 record into UpgWrtData, reads the model and
        ' version fields, and computes two sums over the whole buffer. It returns 1 for a line not
        ' starting with "S" or a count above 20, 2 for a checksum mismatch, 4 for any runtime
        ' error, and 0 on success.
        Dim i As Long
        Dim StartAddr As Long, EndAddr As Long, SectSize As Long

        On Error GoTo ERR1

        pStatus = "Buffer Initialize"
        ' The first phase counts sectors up to 70, the GA last sector; the bar is later re-scaled
        ' to the file length for loading.
        pProgressBar.Maximum = CNST_LAST_SECT_NUM_GA
        pProgressBar.Minimum = 0
        pProgressBar.Value = 0

        'データを全て初期化する。
        Dim TgtAddr As Long
        ' Loops over sectors 1 to 70, so addresses 0 to 65535 (sector 0) are not reset to 0xFF and
        ' keep their previous contents.
        For i = 1 To pProgressBar.Maximum
            Func_Sector_Info(i, StartAddr, EndAddr, SectSize)
            For TgtAddr = StartAddr To EndAddr
                UpgWrtData(TgtAddr) = 255
                UpgRdData(TgtAddr) = 255
            Next
            pProgressBar.Value = i
            Application.DoEvents()
        Next

        Dim ChkSum As Integer
        Dim Data As Byte
        Dim DataL As Long
        Dim Addr As Double
        Dim CountLine As Long
        Dim Sr As StreamReader
        Dim pFileLen As Long
        Dim str1 As String

        ' The file length in bytes becomes the bar maximum, measured against the running byte
        ' count below.
        pFileLen = FileLen(pFileName)
        pProgressBar.Maximum = pFileLen
        pProgressBar.Minimum = 0
        pProgressBar.Value = 0
        pStatus = "Loading..."

        CountLine = 0
        str1 = ""

        Sr = New StreamReader(pFileName)

        str1 = Sr.ReadLine()
        Do Until str1 Is Nothing
            ' Adds 2 per line for the line ending, so the total tracks file bytes when lines end
            ' in CR LF.
            CountLine = CountLine + Len(str1) + 2         '読み込んだ累計バイト数をカウントする
            '呼び出し間隔を狭めるとプログレスバーやスクロールバーが滑らかになるが、その分処理ｽﾋﾟｰﾄﾞは低下する
            If CountLine > pProgressBar.Maximum / 8 Then
                ' The bar moves only after more than one eighth of the file has been read, and the
                ' accumulated count is added then.
                pProgressBar.Value = pProgressBar.Value + CountLine
                CountLine = 0
            End If
            SFormat.RecordHeader = Mid(str1, 1, 1)
            '1.1 レコードがSドットかチェックする
            If SFormat.RecordHeader <> "S" Then
                ' An empty line also fails here, since Mid of an empty string returns an empty
                ' string and not "S".
                Sr.Close()
                MotFileRead = 1
                If pLanguage = "JPN" Then
                    pStatus = "このファイルは更新データではありません。"
                    Exit Function
                Else
                    pStatus = "The file is not update data file"
                    Exit Function
                End If
            End If
            SFormat.RecordType = Mid(str1, 2, 1)

            ' Only S2 records, with a 24-bit address, are stored. Other types that still begin
            ' with "S" pass through without effect.
            If SFormat.RecordType = "2" Then             'S2レコード以外は無視
                SFormat.ByteCount = Mid(str1, 3, 2)      'バイトカウント取得
                Dim ByteCount As Integer
                ' The count covers the 3 address bytes, the data and the 1 checksum byte, so data
                ' length is ByteCount - 4.
                ByteCount = CInt("&H" & SFormat.ByteCount)
                '1.2 1行のBye Countが20以下かチェックする
                If ByteCount > 20 Then
                    ' A limit of 20 allows at most 16 data bytes per record.
                    Sr.Close()
                    MotFileRead = 1
                    If pLanguage = "JPN" Then
                        pStatus = "このファイルは更新データではありません。"
                        Exit Function
                    Else
                        pStatus = "The file is not update data file"
                        Exit Function
                    End If
                End If
                SFormat.LoadAddr = Mid(str1, 5, 6)
                ' The six hex characters give the absolute flash address; for example "010000" is
                ' 65536.
                Addr = CDbl("&H" & SFormat.LoadAddr)
                ' Out-of-range records are skipped silently; the ElseIf simply restates the
                ' in-range case.
                If Addr < CNST_ROM_START Or Addr > CNST_ROM_END Then
                    '範囲内に無ければ無視して次へ
                ElseIf Addr >= CNST_ROM_START And Addr <= CNST_ROM_END Then
                    ' CNST_ROM_START is 0, so the buffer offset equals the load address.
                    DataL = Addr - CNST_ROM_START                'データレングス算出
                    ' Starts at character 11 and drops the 10 leading characters and the 2
                    ' checksum characters.
                    SFormat.Data = Mid(str1, 11, Len(str1) - 12) 'データ取得
                    SFormat.CheckSum = Right(str1, 2)            'チェックサムバイト取得
                    ' The S-record rule is that count, address, data and checksum bytes must sum
                    ' to 0xFF modulo 256. Example: count 05, address 010000 and data 12 sum to
                    ' 5+1+0+0+18 = 24, so the checksum is E7 (231), and 24+231 = 255 passes.
                    ChkSum = 0
                    '1.4 チェックサム確認
                    ChkSum = ChkSum + CType("&H" & Mid(str1, 3, 2), Integer)
                    ChkSum = ChkSum + CType("&H" & Mid(str1, 5, 2), Integer)
                    ChkSum = ChkSum + CType("&H" & Mid(str1, 7, 2), Integer)
                    ChkSum = ChkSum + CType("&H" & Mid(str1, 9, 2), Integer)
                    ChkSum = ChkSum + CType("&H" & SFormat.CheckSum, Integer)

                    'データをバッファに格納
                    Dim k As Long
                    ' With ByteCount = 5 this runs once; with 20 it runs 16 times, two hex
                    ' characters per byte.
                    For k = 0 To ByteCount - 4 - 1
                        Data = CByte("&H" & Mid(SFormat.Data, 1 + 2 * k, 2))
                        ' Bytes are stored before the checksum is known, so a record that fails
                        ' the check has already changed UpgWrtData.
                        UpgWrtData(DataL + k) = Data
                        ChkSum = ChkSum + Data
                    Next k
                    ' ChkSum is an Integer; at most 21 bytes of 255 sum to 5355, so it cannot
                    ' overflow before this reduction.
                    ChkSum = ChkSum Mod 256            'チェックサム算出
                    If ChkSum <> 255 Then              'チェックサムエラー
                        Sr.Close()
                        MotFileRead = 2
                        If pLanguage = "JPN" Then
                            pStatus = "更新データに誤りがあります。"
                            Exit Function
                        Else
                            pStatus = "Checksum does not match"
                            Exit Function
                        End If
                    End If
                End If
            End If
            str1 = Sr.ReadLine()
            Application.DoEvents()
        Loop
        Sr.Close()
        Sr.Dispose()

        pProgressBar.Value = pProgressBar.Maximum

        '対応FPGA仕様 基本仕様書 第1.7版  2013/07/27 p.160参照
        'モデル名とVerを取得'
        DataL = CNST_MDL_ADDR_FPGA                              'データレングス算出
        ' The fields are read at the FPGA addresses even for a GA image, 16 raw bytes each,
        ' without trimming nulls.
        str1 = ""
        Dim i1 As Long
        For i1 = 0 To 16 - 1
            str1 = str1 & Chr(UpgWrtData(DataL + i1))
        Next
        pNewModel = str1

        DataL = CNST_VER_ADDR_FPGA                              'データレングス算出
        str1 = ""
        For i1 = 0 To 16 - 1
            str1 = str1 & Chr(UpgWrtData(DataL + i1))
        Next
        pNewVersion = str1


        'チェクサム算出
        FuncCalcChkSum8bit(pSum8bit, pStatus)
        'Sum32bit算出
        FuncCalcChkSum32bit(pSum32bit, pStatus)

        ' Both sums are written into the ByRef strings just before this and cover the full 4 MiB
        ' buffer, sector 0 included.
        pProgressBar.Value = 0
        Return 0
' Any runtime error ends up here. This includes a missing file, bad hex in CInt or CByte, and a
' record whose data runs past the buffer end. All of them report "File open error" and return 4.
ERR1:
        If Sr IsNot Nothing Then Sr.Close()
        If pLanguage = "JPN" Then
            pStatus = "ファイルをオープンできません。"
        Else
            pStatus = "File open error"
        End If
        MotFileRead = 4
        Err.Clear()
    End Function
    '-------------------------------------------------------------------------------
    'セクタ情報読込
    '-------------------------------------------------------------------------------
    '  機能: セクタ情報の読み込み
    ' 入力：SectorNumber : セクタNo.
    ' 出力：SectorStartAddr : セクタの書込みスタートアドレス
    '       SectorEndAddr   : セクタの書込みエンドアドレス
    '       SectorSize      : セクタ内のデータサイズ(バイト)
    ' 戻値：0=成功
    '　　　1=失敗
    ' 参照：
    ' 備考：
    ' 修正:
    Public Function Func_Sector_Info(ByVal SectorNumber As Long _
    , ByRef SectorStartAddr As Long _
    , ByRef SectorEndAddr As Long _
    , ByRef SectorSize As Long) As Long

        ' Sectors 1 to 62 are 64 KiB each; for example sector 5 gives 327680 to 393215.
        If (1 <= SectorNumber) And (SectorNumber <= 62) Then
            SectorStartAddr = SectorNumber * &H10000  'セクタ1～62
            SectorEndAddr = SectorStartAddr + &H10000 - 1
            SectorSize = &H10000
        ElseIf (63 <= SectorNumber) And (SectorNumber <= 70) Then
            ' 4128768 is 63 × 65536, where the 8 KiB sectors begin. Sector 63 gives 4128768 to
            ' 4136959, and sector 70 gives 4186112 to 4194303, the last byte of the buffer.
            SectorStartAddr = 4128768 + ((SectorNumber - 63) * &H2000)  'セクタ63～70
            SectorEndAddr = SectorStartAddr + &H2000 - 1
            SectorSize = &H2000
        Else
            ' Sector 0 and anything above 70 return 1 with the outputs left unchanged.
            Return 1
        End If

        Return 0
    End Function
    '-------------------------------------------------------------------------------
    'チェクサム 32bit算出
    '-------------------------------------------------------------------------------
    '  機能: チェクサム 32bit算出
    ' 入力：なし
    '　　　pStatus : 状況文字列
    ' 出力：pSum32bit : チェクサム8文字の16進数文字列
    ' 戻値：0=成功
    ' 参照： 
    ' 備考：
    ' 修正:
    Public Function FuncCalcChkSum32bit(ByRef pSum32bit As String, ByRef pStatus As String) As Long
        ' Sums the buffer as big-endian 32-bit words modulo 2^32 and formats the result as 8 hex
        ' digits.
        Dim tgtAddr As Long

        pStatus = "Calculating sums"
        Dim ChkSum As Double
        ChkSum = 0
        ' Each step weights four bytes by 2^24, 2^16, 2^8 and 1; for example bytes 12 34 56 78 add
        ' 0x12345678.
        For tgtAddr = 0 To UBound(UpgWrtData) Step 4
            ChkSum = ChkSum + UpgWrtData(tgtAddr + 0) * CNST_DIGIT_7
            ChkSum = ChkSum + UpgWrtData(tgtAddr + 1) * CNST_DIGIT_5
            ChkSum = ChkSum + UpgWrtData(tgtAddr + 2) * CNST_DIGIT_3
            ChkSum = ChkSum + UpgWrtData(tgtAddr + 3) * CNST_DIGIT_1

            'チェクサムがCNST_MAX_SUMを超過した場合、減算
            If ChkSum >= CNST_MAX_SUM Then
                ' One word is below 2^32 and the running sum is also below it, so their total is
                ' below 2^33 and a single subtraction brings it back into range.
                ChkSum = ChkSum - CNST_MAX_SUM
            End If
        Next tgtAddr

        pSum32bit = FuncChkSumString(ChkSum)

        Return 0
    End Function
    '-------------------------------------------------------------------------------
    'チェクサム 8 bit算出
    '-------------------------------------------------------------------------------
    '  機能: チェクサム 8 bit算出
    ' 入力：なし
    ' 出力：pSum8bit : チェクサム8文字の16進数文字列
    ' 戻値：0=成功
    ' 参照： 
    ' 備考：
    ' 修正:
    Public Function FuncCalcChkSum8bit(ByRef pSum8bit As String, ByRef pStatus As String) As Long
        ' Adds every byte of UpgWrtData as an unsigned value. For example, a buffer of all 0xFF
        ' gives 4194304 × 255 = 1069547520, formatted as "3FC00000".
        Dim tgtAddr As Long

        pStatus = "Calculating sums"
        Dim ChkSum As Double
        ChkSum = 0
        For tgtAddr = 0 To UBound(UpgWrtData)
            ChkSum = ChkSum + UpgWrtData(tgtAddr)
            'チェクサムが4294967295を超過した場合、減算
            If ChkSum > 4294967295 Then ChkSum = ChkSum - CNST_MAX_SUM
        Next tgtAddr

        ' The total is passed through the same 8-digit formatter as the 32-bit sum.
        pSum8bit = FuncChkSumString(ChkSum)

        Return 0
    End Function
    '-------------------------------------------------------------------------------
    'チェクサム変換
    '-------------------------------------------------------------------------------
    '  機能: チェクサム 数値を16進数の8文字に変換する
    ' 入力：ChkSum : チェクサム
    ' 出力：なし
    ' 戻値：8文字の16進数文字列
    ' 参照： 
    ' 備考：
    ' 修正:
    Public Function FuncChkSumString(ByVal ChkSum As Double) As String
        ' Peels off hex digits from the 16^7 place down to 1 by repeated subtraction. For input
        ' below 2^32 each Hex call yields one character, giving exactly 8 with leading zeros kept,
        ' and any fractional part is dropped.
        Dim Sum8bit1 As String = ""
        Dim Digit As Double
        Digit = ChkSum
        ' Example: 1069547520 yields 3, then F, then C and five zeros, so the result is
        ' "3FC00000".
        Sum8bit1 = Sum8bit1 & Hex(FuncCalcDigit(Digit, CNST_DIGIT_8))
        Sum8bit1 = Sum8bit1 & Hex(FuncCalcDigit(Digit, CNST_DIGIT_7))
        Sum8bit1 = Sum8bit1 & Hex(FuncCalcDigit(Digit, CNST_DIGIT_6))
        Sum8bit1 = Sum8bit1 & Hex(FuncCalcDigit(Digit, CNST_DIGIT_5))
        Sum8bit1 = Sum8bit1 & Hex(FuncCalcDigit(Digit, CNST_DIGIT_4))
        Sum8bit1 = Sum8bit1 & Hex(FuncCalcDigit(Digit, CNST_DIGIT_3))
        Sum8bit1 = Sum8bit1 & Hex(FuncCalcDigit(Digit, CNST_DIGIT_2))
        Sum8bit1 = Sum8bit1 & Hex(FuncCalcDigit(Digit, CNST_DIGIT_1))

        Return (Sum8bit1)
    End Function
    '-------------------------------------------------------------------------------
    '十進数->十六進数変換
    '-------------------------------------------------------------------------------
    '  機能: 十進数->十六進数変換
    ' 入力：Number : 数値
    '　　　Divider : 16の何乗かの数値
    ' 出力：Number : 計算式実行済みの結果
    ' 戻値：16進数の1ケタの値
    ' 参照：
    ' 備考：
    ' 修正:
    Public Function FuncCalcDigit(ByRef Number As Double, ByVal Divider As Double) As Long
        ' Number is ByRef and is left holding the remainder, which the next call uses with the
        ' next lower place value.
        Dim Digit As Long
        Digit = 0
        ' Example: Number = 1069547520 and Divider = 268435456 loop three times, leaving 264241152
        ' and returning 3.
        Do While Number >= Divider
            Number = Number - Divider
            Digit = Digit + 1
        Loop
        Return (Digit)
    End Function
    '-------------------------------------------------------------------------------
    '更新実行
    '-------------------------------------------------------------------------------
    '  機能: モジュールのアップデートを行う
    ' 入力：なし
    ' 出力：pStatus          : ステータスを表示するラベルコントロール
    '　　　pProgressBar     : ステータスを表すプロゲスバーコントロール
    '      pModel           : モジュールモデルを返すダミー変数
    '      pVersion         : モジュールバージョンを返すダミー変数
    '      pLanguage        : 言語を返すダミー変数
    ' 戻値：
    ' 参照: 
    ' 備考：
    ' 修正:
    Public Function UpgradeFirmware(ByRef pStatus As System.Windows.Forms.Label _
    , ByRef pProgressBar As System.Windows.Forms.ProgressBar _
    , ByRef pModel As String _
    , ByRef pVersion As String _
    , ByVal pLanguage As String) As Long '更新処理 成否が返る
        ' Returns -1 unless every step succeeds. The steps are: the device info, then erase,
        ' write, read and verify for each sector from 1 to the last one, then a full-range compare
        ' and a fresh read of model and version. On success the label text from entry is shown
        ' again and in a message box.
        Dim ret As Long
        Dim lastStr As String 'エラーメッセージを連結して処理完了を知らせる
        ' The caller's label text at entry is kept and redisplayed only on success.
        lastStr = pStatus.Text
        pStatus.Text = ""

        Dim i As Long, u As Long, SectorSize As Integer, SectorStartAddr As Integer, SectorEndAddr As Integer

        'FLASHベリファイ
        UpgradeFirmware = -1
        pStatus.Text = ""
        ' The variable SectorSize receives the last sector number here, and the two address
        ' variables receive the start and end of the range. When pStatus.Text is passed ByRef, VB
        ' writes the result back to the property, but a failure then replaces it with "Checking
        ' the connection".
        If GetFlashInfo(pModel, pVersion, SectorSize, SectorStartAddr, SectorEndAddr, pStatus.Text) <> 0 Then
            pStatus.Text = "Checking the connection"
            Exit Function
        End If

        Dim str As String
        'Flash書込
        pProgressBar.Maximum = SectorSize
        pProgressBar.Minimum = 0
        pProgressBar.Value = 0
        ' The order matters for each sector. Erase comes before write so the sector is blank. Read
        ' must come before verify, because verify compares UpgRdData, which only the read fills.
        For u = 1 To SectorSize
            'Flash消去
            pStatus.Text = "Erasing"
            pStatus.Refresh()
            ret = Func_Req_FlashErase(u)
            If ret Then
                pStatus.Text = "Erase Error"
                Exit Function
            End If
            pStatus.Text = "Writing"
            pStatus.Refresh()
            ret = Func_Req_FlashWrite(u)
            If ret Then
                pStatus.Text = "Write Error"
                Exit Function
            End If
            pStatus.Text = "Reading"
            pStatus.Refresh()
            ret = Func_Req_FlashRead(u)
            If ret Then
                pStatus.Text = "Read Error"
                Exit Function
            End If
            pStatus.Text = "Verifing"
            pStatus.Refresh()
            ret = Func_Req_FlashVerify(u)
            If ret Then
                pStatus.Text = "Verify Error"
                Exit Function
            End If
            pProgressBar.Value = u
            Application.DoEvents()
        Next 'u

        'ベリファイ
        For i = SectorStartAddr To SectorEndAddr
            ' Compares the whole range again, for example 65536 to 4194303 on a GA device, after
            ' every sector has passed its own check.
            If UpgRdData(i) <> UpgWrtData(i) Then
                pStatus.Text = "Verify Error"
                Exit Function
            End If
        Next i

        'システム情報
        'モデル名
        str = ""
        ' Unlike GetFlashInfo, the 16-byte string is stored without TrimH00, so it keeps the space
        ' at position 16 and any nulls.
        ret = Func_Req_Info(35, 16, str)
        If ret = 0 Then
            pModel = str
        Else
            If pLanguage = "JPN" Then
                pStatus.Text = "モデル名がありません。"
                Exit Function
            Else
                pStatus.Text = "Cannot read the model name"
                Exit Function
            End If

        End If
        'バージョンNo
        str = ""
        ret = Func_Req_Info(36, 16, str)
        If ret = 0 Then
            pVersion = str
        Else
            If pLanguage = "JPN" Then
                pStatus.Text = "バージョン番号がありません。"
                Exit Function
            Else
                pStatus.Text = "Cannot read the version number"
                Exit Function
            End If
        End If
        ' Only the success path reaches here, so a failure leaves its error text in the label
        ' instead of the original message.
        pStatus.Text = lastStr
        pStatus.Refresh()
        pProgressBar.Value = 0
        UpgradeFirmware = 0
        ' The message box shows the label text from entry, not the model or version just read.
        MsgBox(lastStr, MsgBoxStyle.Information, "Information")
    End Function
    '-------------------------------------------------------------------------------
    'Nullをtrimする
    '-------------------------------------------------------------------------------
    '  機能: Nullをtrimする
    ' 入力：pText : テキスト
    ' 出力：なし
    ' 戻値：TrimNull後のテキスト
    ' 参照：
    ' 備考：
    ' 修正:
    Public Function TrimH00(ByVal pText As String) As String
        ' Returns the text up to the first null character. A null at position 1 gives an empty
        ' string, and text with no null, or an empty string, is returned unchanged.
        Dim i As Integer
        TrimH00 = pText
        For i = 1 To pText.Length
            ' Exit For stops at the first null, so any text after it is dropped even if it is not
            ' null.
            If (Mid(pText, i, 1) = vbNullChar) Then
                TrimH00 = Mid(pText, 1, i - 1)
                Exit For
            End If
        Next
    End Function
End Module
