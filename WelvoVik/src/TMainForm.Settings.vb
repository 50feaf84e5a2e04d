Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid
Imports System.IO

Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------
    '   設定受信ボタンのClickイベント処理
    '
    '    機能　      : 1) コードテーブル(ファイバ・スリーブ種類)を読む
    '                : 2) 接続モード・加熱モード・その他の設定を読み、グリッドに表示する
    '------------------------------------------------------------
    Private Sub btnGetSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetSetting.Click
        ' Reading takes three steps: the code tables, then the three settings buffers, then the
        ' grids. Any step that returns True aborts. The cursor is restored and the Send and Save
        ' buttons stay as they were.
        Me.Cursor = Cursors.WaitCursor

        'コードテーブル
        If ReadCodeTable(mMSS, MSplicerFunc.GetMSS_Init(mMSS.mIniBuffer), 3, 2, 1) OrElse _
           ReadCodeTable(mMSH, MSplicerFunc.GetMSH_Init(mMSH.mIniBuffer), 2, 0, 2) Then
            ' This is reached when a code table count is negative. Because of OrElse, the sleeve
            ' table is not read if the fiber table failed.
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        '設定
        If MSplicerFunc.GetMSSall(mMSS.mBuffer) OrElse MSplicerFunc.GetMSHall(mMSH.mBuffer) OrElse MSplicerFunc.GetMSUdata(mMSU.mBuffer) Then
            ' The three buffer reads also short-circuit, so a failed read skips the reads after
            ' it.
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The model of the connected splicer becomes the data model. ShowSettings and the saved
        ' file name both use it.
        mDataSpliceModel = mSpliceModel
        If ShowSettings() Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Send appears only after a read from the splicer. Loading a file shows only the two Save
        ' buttons.
        btnSendAll.Visible = True
        btnSaveSetting.Visible = True
        btnSaveExcelSetting.Visible = True
        Me.Cursor = Cursors.Default
    End Sub

    '------------------------------------------------------------
    '   読んだコードテーブル(pCount件)を構造体に作り、INIに保存する (True=読めなかった)
    '------------------------------------------------------------
    Private Function ReadCodeTable(ByVal pStruct As TStructureBase, ByVal pCount As Integer, ByVal pNameIndex As Integer, _
                                   ByVal pFiberCount As Integer, ByVal pCodeType As Integer) As Boolean
        ' A negative count is a failure. A count of zero builds nothing, keeps the current code
        ' table and still returns False.
        If pCount < 0 Then Return True
        If pCount > 0 Then
            ' The table is built into item 1. MSS takes names from item 3 and fiber counts from
            ' item 2, while MSH takes names from item 2 and passes 0 for no fiber count.
            pStruct.CreateCodeTable(1, pNameIndex, pFiberCount, pCount, pStruct.mIniBuffer)
            ' The INI is written only when its stored version for this model is empty or lower
            ' than mVersionNo as text. Code type 1 goes to the FiberType section and 2 to
            ' SleeveType.
            pStruct.SaveCodeTableFile(mSpliceModel, mVersionNo, pCodeType, 1, mIniFileName)
        End If
        Return False
    End Function

    '------------------------------------------------------------
    '   構造体のバッファを変換してグリッドに表示する (True=失敗)
    '------------------------------------------------------------
    Private Function ShowSettings() As Boolean
        ' The model and locale are set on each structure before conversion, because
        ' ByteToStructTable selects column modes by mSplicerModel.
        For Each st As TStructureBase In New TStructureBase() {mMSS, mMSU, mMSH}
            st.mSplicerModel = mDataSpliceModel
            st.mLocate = mLocate
        Next
        mMSU.InitCheckItem()
        ' Each structure is converted and then shown, in the order MSS, MSU, MSH. The first
        ' failure stops the loop, and the later grids keep their old content.
        If mMSS.ByteToStructTable() OrElse mMSS.ShowData(fgrSpliceMode, mUser, False) Then Return True
        If mMSU.ByteToStructTable() OrElse mMSU.ShowData(fgrUtility, mUser, False) Then Return True
        If mMSH.ByteToStructTable() OrElse mMSH.ShowData(fgrHeaterMode, mUser, False) Then Return True
        ' The grids are enabled only after all three succeed.
        fgrSpliceMode.Enabled = True
        fgrUtility.Enabled = True
        fgrHeaterMode.Enabled = True
        Return False
    End Function

    '------------------------------------------------------------
    '   設定送信ボタンのClickイベント処理
    '
    '    機能　      : グリッドの値をバッファにしてスプライサへ送る(上書き確認あり)
    '------------------------------------------------------------
    Private Sub btnSendAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendAll.Click
        If MsgBox(mMSG.Message(66), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        ' The grids are converted back before sending. If any conversion fails, nothing is sent.
        If GridsToBuffers() Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' True from a send counts as a failure. OrElse skips the remaining sends, so the splicer
        ' can end up holding new splice modes while its utility and heater settings are unchanged.
        If MUsbSplicer.UsbSrvSendData(MSplicerFunc.GetKeyName(3), mMSS.mBuffer, mMSS.mBufferSize, 1500) OrElse _
           MUsbSplicer.UsbSrvSendData(MSplicerFunc.GetKeyName(5), mMSU.mBuffer, mMSU.mBufferSize, 1500) OrElse _
           MUsbSplicer.UsbSrvSendData(MSplicerFunc.GetKeyName(4), mMSH.mBuffer, mMSH.mBufferSize, 1500) Then
            Me.Cursor = Cursors.Default
            MsgBox(mMSG.Message(17) & vbCrLf & vbCrLf & ErrInfo, MsgBoxStyle.Critical)
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
        MsgBox(mMSG.Message(40), MsgBoxStyle.Information)
    End Sub

    '------------------------------------------------------------
    '   3つのグリッドの値を構造体のバッファに戻す (True=失敗)
    '------------------------------------------------------------
    Private Function GridsToBuffers() As Boolean
        ' Each structure goes from grid to table to bytes. The first failure stops the chain, and
        ' the buffers after it are not changed.
        Return mMSS.GridToStructTable(fgrSpliceMode) OrElse mMSS.StructTableToByte() OrElse _
               mMSU.GridToStructTable(fgrUtility) OrElse mMSU.StructTableToByte() OrElse _
               mMSH.GridToStructTable(fgrHeaterMode) OrElse mMSH.StructTableToByte()
    End Function

    '------------------------------------------------------------
    '   設定保存ボタンのClickイベント処理
    '
    '    機能　      : モデル・地域と3つのバッファを圧縮・暗号化してファイルに保存する
    '                  (エラーレポートと同じ形式)
    '------------------------------------------------------------
    Private Sub btnSaveSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveSetting.Click
        Dim SFD As New SaveFileDialog
        Dim cGzip As New TCompress
        Dim buff() As Byte = Nothing
        Dim aryPacked() As Byte = Nothing

        With SFD
            ' The default file name is the data model's name with ".dat" added.
            .FileName = mModelName(mDataSpliceModel) & ".dat"
            .InitialDirectory = mSettingFileFolder
            .Filter = "Setting File(*.dat)|*.dat"
            .Title = "Save Setting File"
            .RestoreDirectory = True
            .CheckPathExists = True
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With

        ' Conversion happens after the dialog, so a cancelled dialog leaves the buffers untouched.
        If GridsToBuffers() Then Exit Sub
        ' The layout is: byte 0 the model, byte 1 the locale, then the MSS, MSU and MSH buffers at
        ' their full sizes. With sizes a, b and c, the total is 2 + a + b + c, which
        ' btnReadSetting checks.
        Using ms As New MemoryStream
            ms.WriteByte(CByte(mDataSpliceModel))
            ms.WriteByte(CByte(mLocate))
            For Each st As TStructureBase In New TStructureBase() {mMSS, mMSU, mMSH}
                ms.Write(st.mBuffer, 0, st.mBufferSize)
            Next
            ' The data is gzipped, then shuffled, then checked. For the TCompress calls, an empty
            ' return string means success. Any failure shows message 18 and writes no file.
            If cGzip.GZipCompress(ms.ToArray(), buff) <> "" OrElse cGzip.ShuffleEX(buff, aryPacked, True, 3) <> "" OrElse _
               Not MSplicerFunc.SplicerFileCheck(True, aryPacked) Then
                MsgBox(mMSG.Message(18), MsgBoxStyle.Critical)
                Exit Sub
            End If
        End Using
        ' The file is written only after every packing step has passed.
        File.WriteAllBytes(SFD.FileName, aryPacked)
        MsgBox(mMSG.Message(7), MsgBoxStyle.Information)
    End Sub

    '------------------------------------------------------------
    '   設定読込ボタンのClickイベント処理
    '
    '    機能　      : 保存した設定ファイルを戻してグリッドに表示する
    '                  (コードテーブルは受信時にINIへ保存したもの)
    '------------------------------------------------------------
    Private Sub btnReadSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadSetting.Click
        Dim OFD As New OpenFileDialog
        Dim cGzip As New TCompress
        Dim data() As Byte
        Dim buff() As Byte = Nothing
        Dim plain() As Byte = Nothing
        Dim nModel As Integer
        Dim nPos As Integer

        With OFD
            .InitialDirectory = mSettingFileFolder
            .Filter = "Setting File(*.dat)|*.dat"
            .Title = "Open Setting File"
            .RestoreDirectory = True
            .CheckFileExists = True
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With

        ' Loading reverses the save steps: check, unshuffle, decompress, then a length check. The
        ' length check rejects any file whose size does not match the current three buffer sizes.
        data = File.ReadAllBytes(OFD.FileName)
        If Not MSplicerFunc.SplicerFileCheck(False, data) OrElse cGzip.ShuffleEX(data, buff, False, 3) <> "" OrElse _
           cGzip.GZipDecompress(buff, plain) <> "" OrElse plain.Length <> 2 + mMSS.mBufferSize + mMSU.mBufferSize + mMSH.mBufferSize Then
            MsgBox(mMSG.Message(34), MsgBoxStyle.Critical)
            Exit Sub
        End If

        nModel = plain(0)
        ' The file's model must match the connected model unless no splicer model is set (0 or
        ' less). For example, a connected model 2 rejects a model 3 file, while with 0 the file
        ' loads as model 3.
        If mSpliceModel <> nModel And mSpliceModel > 0 Then
            MsgBox(mMSG.Message(38), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' From here on, the file's model and locale replace the current ones and all three buffers
        ' are overwritten.
        mDataSpliceModel = nModel
        mLocate = plain(1)
        nPos = 2
        ' The buffers are copied in the same order they were saved: MSS, MSU, MSH.
        For Each st As TStructureBase In New TStructureBase() {mMSS, mMSU, mMSH}
            Array.Copy(plain, nPos, st.mBuffer, 0, st.mBufferSize)
            nPos += st.mBufferSize
        Next
        ' Item 1's names and ranges are saved before GetCodeTableFile runs. If the INI holds no
        ' table for this model, that snapshot is restored; otherwise the INI table replaces it.
        mMSS.SaveCheckItem(1)
        mMSS.GetCodeTableFile(nModel, 1, 1, mIniFileName)
        mMSH.SaveCheckItem(1)
        mMSH.GetCodeTableFile(nModel, 2, 1, mIniFileName)

        ' The Send button's visibility is not changed by loading a file.
        If ShowSettings() Then Exit Sub
        btnSaveSetting.Visible = True
        btnSaveExcelSetting.Visible = True
    End Sub

    '------------------------------------------------------------
    '   Excel形式出力ボタンのClickイベント処理
    '
    '    機能　      : SpliceMode・Utility・HeaterMode・Memory1 の4シートのブックを作る
    '------------------------------------------------------------
    Private Sub btnSaveExcelSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveExcelSetting.Click
        Dim SFD As New SaveFileDialog
        ' IncludeFixedCells exports the number, title and unit columns as well as the values.
        Dim cflFlags As FileFlags = FileFlags.IncludeFixedCells

        With SFD
            .FileName = mModelName(mDataSpliceModel) & ".xls"
            .InitialDirectory = mSettingFileFolder
            .Filter = "Excel File(*.xls)|*.xls"
            .Title = "Save Setting File"
            .RestoreDirectory = True
            .CheckPathExists = True
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With

        Me.Cursor = Cursors.WaitCursor
        ' Any existing file is deleted so the workbook starts empty before the three grid sheets
        ' and the memory sheet are written into it by name.
        If File.Exists(SFD.FileName) Then File.Delete(SFD.FileName)
        fgrSpliceMode.SaveExcel(SFD.FileName, "SpliceMode", cflFlags)
        fgrUtility.SaveExcel(SFD.FileName, "Utility", cflFlags)
        fgrHeaterMode.SaveExcel(SFD.FileName, "HeaterMode", cflFlags)
        ' The fourth sheet comes from SaveMemorySheet with index 0.
        SaveMemorySheet(SFD.FileName, 0)
        Me.Cursor = Cursors.Default
        MsgBox(mMSG.Message(7), MsgBoxStyle.Information)
    End Sub

End Class
