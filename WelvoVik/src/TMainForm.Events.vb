' Handles the main form's events for the settings grids, saved images, error reports, the update
' check and splice results. Settings are loaded into four C1FlexGrid grids, either from an Excel
' workbook or from the device. Each grid is paired with an item table (mMSS, mMSU, mMSH or mMSM)
' that turns grid cells into structured values and redraws them, and the editing handlers send
' checks and error flags to the matching table. An error report is packed with its log, its image
' and part of mMSF into a compressed .err file, and its date goes into the INI file, which
' btnGetErrorReport_Click compares against to hide reports already saved.
Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid
Imports System.IO

Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------
    '   Excelファイル（設定）読込みボタンのClickイベント処理
    '
    '    Parameters  : [I],object,sender : イベントを発生させたオブジェクト
    '                : [I],EventArgs,e   : イベント発生時の状況
    '
    '------------------------------------------------------------
    Private Sub btnReadExcelSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadExcelSetting.Click
        Dim cflFlags As C1.Win.C1FlexGrid.FileFlags
        Dim OFD As New OpenFileDialog

        Dim csmSheetNames() As String
        Dim bRead As Boolean
        Dim nModel As Integer
        Dim strMsg As String

        ' The dialog starts in mSettingFileFolder and filters on *.xls; cancelling leaves the
        ' grids and tables untouched.
        With OFD
            .FilterIndex = 2
            .Title = "Open Setting File"
            .RestoreDirectory = True
            .CheckFileExists = True
            .CheckPathExists = True
            .InitialDirectory = mSettingFileFolder
            .DefaultExt = "xls"
            .FileName = "*.xls"

            If .ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
        End With

        Me.Refresh()
        Me.Cursor = Cursors.WaitCursor

        '------------------------------------------------------------
        'Formatファイルを読み込む
        '------------------------------------------------------------
        csmSheetNames = fgrSpliceMode.LoadExcelSheetNames(OFD.FileName)

        ' IncludeFixedCells loads the fixed header rows and columns as well, so the model string
        ' ends up in cell (0, 3) of the Utility grid, where the model check below reads it.
        cflFlags = C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells

        '各ワークシートのロード
        fgrSpliceMode.LoadExcel(OFD.FileName, "SpliceMode", cflFlags)
        fgrUtility.LoadExcel(OFD.FileName, "Utility", cflFlags)
        fgrHeaterMode.LoadExcel(OFD.FileName, "HeaterMode", cflFlags)

        '------------------------------------------------------------
        'Memoryシートの有無確認→あればそのシートを読む
        '------------------------------------------------------------
        bRead = True
        ' The Memory1 sheet is optional. A load failure only clears bRead, and the memory table
        ' and grid are then emptied instead of filled.
        Try
            fgrMemory.LoadExcel(OFD.FileName, "Memory1", cflFlags)
        Catch
            bRead = False
        End Try

        '------------------------------------------------------------
        'Excelに格納されているModel番号確認
        '------------------------------------------------------------
        mMSS.ClearValue()
        ' The three setting tables are cleared before any abort below. A model mismatch therefore
        ' leaves them empty, while the grids already hold the new workbook.
        mMSU.ClearValue()
        mMSH.ClearValue()

        ' Maps the model string to a number from 1 to 4, and to 0 for any other text. For example,
        ' "VALBEVIK18S" in cell (0, 3) gives 2.
        nModel = 0
        If fgrUtility(0, 3) = "VALBEVIK60S" Then nModel = 1
        If fgrUtility(0, 3) = "VALBEVIK18S" Then nModel = 2
        If fgrUtility(0, 3) = "VALBEVIK60R" Then nModel = 3
        If fgrUtility(0, 3) = "VALBEVIK18R" Then nModel = 4

        ' With a splicer connected (mSpliceModel > 0), a workbook for a different model is
        ' rejected. With nothing connected, any model is accepted, 0 included.
        If mSpliceModel <> nModel And mSpliceModel > 0 Then
            Me.Cursor = Cursors.Default
            MsgBox(mMSG.Message(38), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        strMsg = ""
        If Trim(mSerialNo) <> "" Then
            strMsg = "  [ S/N " & Trim(mSerialNo) & " ] "
        End If

        ' mDataSpliceModel holds the model of the loaded data and indexes mModelName for the
        ' title. The title ends in "Connected" only while mSpliceModel is above 0.
        mDataSpliceModel = nModel
        If mSpliceModel > 0 Then
            Me.Text = mWindowTitle & "  - " & mModelName(mDataSpliceModel) & strMsg & " Connected -"
        Else
            Me.Text = mWindowTitle & "  - " & mModelName(mDataSpliceModel) & strMsg & " -"
        End If

        'Splicer Mode Grid から構造体に値を格納している
        mMSS.mSplicerModel = mDataSpliceModel
        ' Each table needs mSplicerModel set before GridToStructTable. GridToStructTable and
        ' ShowData return True on failure, and the load then stops at that table, leaving later
        ' tables cleared.
        If mMSS.GridToStructTable(fgrSpliceMode) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If mMSS.ShowData(fgrSpliceMode, mUser, False) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'Utility Data Grid から構造体に値を格納している
        mMSU.mSplicerModel = mDataSpliceModel
        If mMSU.GridToStructTable(fgrUtility) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If mMSU.ShowData(fgrUtility, mUser, False) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'Heater Mode Grid から構造体に値を格納している
        mMSH.mSplicerModel = mDataSpliceModel
        If mMSH.GridToStructTable(fgrHeaterMode) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If mMSH.ShowData(fgrHeaterMode, mUser, False) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The memory table is converted only when the Memory1 sheet loaded; otherwise its values
        ' and grid are cleared, so no data from an earlier load remains.
        If bRead = True Then
            mMSM.ClearValue()
            mMSM.mSplicerModel = mDataSpliceModel
            If mMSM.GridToStructTable(fgrMemory) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If mMSM.ShowData(fgrMemory, mUser, False) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        Else
            mMSM.ClearValue()
            mMSM.ClearGrid(fgrMemory)
        End If

        '各グリッドの使用可能/不能設定
        fgrSpliceMode.Enabled = True
        ' The grids become editable only after all tables converted and redrew without error.
        fgrUtility.Enabled = True
        fgrHeaterMode.Enabled = True
        fgrMemory.Enabled = True

        Me.Cursor = Cursors.Default
        btnSaveSetting.Visible = True
        btnSaveExcelSetting.Visible = True
        btnSendAll.Visible = False
        btnSaveSetting.Visible = False
    End Sub

    '------------------------------------------------------------
    '   Spliceモードグリッドのエラー一覧取得イベント処理
    '
    '    Parameters  : [I],object                       : イベントを発生させたオブジェクト
    '                : [I],GetErrorInfoEventArgs        : イベント発生時の状況
    '
    '------------------------------------------------------------
    Private Sub fgrSpliceMode_GetCellErrorInfo(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.GetErrorInfoEventArgs) Handles fgrSpliceMode.GetCellErrorInfo
        ' Error display for each cell is delegated to the grid's own table, which decides which
        ' cells show an error.
        mMSS.SetCellErrorInfo(fgrSpliceMode, sender, e)
    End Sub

    '------------------------------------------------------------
    '   Utilityモードグリッドのエラー一覧取得イベント処理
    '
    '    Parameters  : [I],object                       : イベントを発生させたオブジェクト
    '                : [I],GetErrorInfoEventArgs        : イベント発生時の状況
    '
    '------------------------------------------------------------
    Private Sub fgrUtility_GetCellErrorInfo(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.GetErrorInfoEventArgs) Handles fgrUtility.GetCellErrorInfo
        mMSU.SetCellErrorInfo(fgrUtility, sender, e)
    End Sub

    '------------------------------------------------------------
    '   Heaterグリッドのエラー一覧取得イベント処理
    '
    '    Parameters  : [I],object                       : イベントを発生させたオブジェクト
    '                : [I],GetErrorInfoEventArgs        : イベント発生時の状況
    '
    '------------------------------------------------------------
    Private Sub fgrHeaterMode_GetCellErrorInfo(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.GetErrorInfoEventArgs) Handles fgrHeaterMode.GetCellErrorInfo
        mMSH.SetCellErrorInfo(fgrHeaterMode, sender, e)
    End Sub

    '------------------------------------------------------------
    '   Spliceモードグリッドの編集後イベント処理
    '
    '    Parameters  : [I],object                       : イベントを発生させたオブジェクト
    '                : [I],RowColEventArgs              : イベント発生時の状況
    '
    '------------------------------------------------------------
    Private Sub fgrSpliceMode_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgrSpliceMode.AfterEdit
        mMSS.GridAfterEdit(fgrSpliceMode, e)
    End Sub

#Region "-- 以下更新範囲確認時に使用する  --"

    ''' <summary>
    ''' Converts a Utility edit and then shows an early "Password Boot Lock From" date as "OFF". Its
    ''' counterpart is fgrConfig_MouseDown, which restores the date once the user clicks the cell
    ''' again.
    ''' </summary>
    Private Sub fgrUtility_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgrUtility.AfterEdit
        Dim nModel As Integer
        Dim nIndex As Integer
        Dim strDate As String

        mMSU.GridAfterEdit(fgrUtility, e)

        ' Grid columns from 3 onward hold values, so column c maps to value index c - 3. mColMode
        ' gives the model index for that column, and mStructIndex maps the column and row to an
        ' item.
        nModel = mMSU.mColMode(fgrUtility.Col - 3)
        nIndex = mMSU.mStructIndex(fgrUtility.Col - 3, fgrUtility.Row)

        If mMSU.mcCheckItem(nIndex).Model(nModel).Title = "Password Boot Lock From" Then
            ' The item is looked up from the grid's current cell, while the value is read from the
            ' edited cell e.Row, e.Col.
            strDate = fgrUtility.Item(e.Row, e.Col)
            ' A zero-padded "yyyy/MM/dd" text sorts in date order. For example, "2007/12/31" is
            ' less than "2008/01/01", so the cell becomes a right-aligned "OFF".
            If strDate < "2008/01/01" Then
                fgrUtility.SetCellStyle(e.Row, e.Col, "RightCenter")
                fgrUtility.Item(e.Row, e.Col) = "OFF"
            End If
        End If
    End Sub

    '------------------------------------------------------------
    '   Heaterグリッドの編集後イベント処理
    '
    '    Parameters  : [I],object                       : イベントを発生させたオブジェクト
    '                : [I],RowColEventArgs              : イベント発生時の状況
    '
    '------------------------------------------------------------
    Private Sub fgrHeaterMode_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgrHeaterMode.AfterEdit
        mMSH.GridAfterEdit(fgrHeaterMode, e)
    End Sub

#End Region

    ''' <summary>
    ''' GetThumbnailImage needs an abort delegate. Returning False means the thumbnail is never
    ''' aborted.
    ''' </summary>
    Public Shared Function ThumbnailCallback() As Boolean
        Return False
    End Function

    ' -------------------------------------------------------------------------------------- '
    '  保存ボタンClick イベント処理                                                          '
    '      Paramerters : object( sender )送信元オブジェクト                                  '
    '                  : System.Eventargs( e )イベント生成時の状態                           '
    '      Return      : なし                                                                '
    ' -------------------------------------------------------------------------------------- '
    Private Sub btnSaveImage_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles btnSaveImage01.Click, btnSaveImage02.Click, btnSaveImage03.Click, btnSaveImage04.Click, btnSaveImage05.Click, btnSaveImage06.Click, btnSaveImage07.Click, btnSaveImage08.Click

        Dim SFD As New SaveFileDialog
        Dim btnSender As Button = CType(sender, Button)
        ' The Tag of buttons btnSaveImage01 to 08 holds 1 to 8 and selects pbxImageX(nTag - 1).
        Dim nTag As Integer = CInt(btnSender.Tag)

        SFD.FileName = "*.jpg"
        SFD.InitialDirectory = mImageFileFolder
        SFD.Filter = "File(*.jpg)|*.jpg"
        SFD.FilterIndex = 2
        SFD.Title = "Save Image File"
        SFD.RestoreDirectory = True
        SFD.CheckFileExists = False
        SFD.CheckPathExists = True
        If SFD.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' The picture is scaled to exactly 240 × 320 pixels, whatever its aspect ratio, and saved
        ' as JPEG. FileMode is left to Image.Save, which overwrites an existing file.
        Dim ThumbnailImage As Image = pbxImageX(nTag - 1).Image.GetThumbnailImage(240, 320, _
                                                                         New Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback), System.IntPtr.Zero)
        'Save the thumbnail image in a jpg file.
        ThumbnailImage.Save(SFD.FileName, Imaging.ImageFormat.Jpeg)
        ' The thumbnail is a new image owned here, so it is disposed once saved. The source in the
        ' picture box is kept.
        ThumbnailImage.Dispose()

    End Sub

    ''' <summary>
    ''' Does the same as btnSaveImage_Click, but for the pbxImageY picture boxes.
    ''' </summary>
    Private Sub btnSaveImageY_Click(ByVal sender As Object, _
                                    ByVal e As System.EventArgs) Handles btnSaveImageY01.Click, btnSaveImageY02.Click, btnSaveImageY03.Click, btnSaveImageY04.Click, btnSaveImageY05.Click, btnSaveImageY06.Click, btnSaveImageY07.Click, btnSaveImageY08.Click

        Dim SFD As New SaveFileDialog
        Dim btnSender As Button = CType(sender, Button)
        Dim nTag As Integer = CInt(btnSender.Tag)

        SFD.FileName = "*.jpg"
        SFD.InitialDirectory = mImageFileFolder
        SFD.Filter = "File(*.jpg)|*.jpg"
        SFD.FilterIndex = 2
        SFD.Title = "Save Image File"
        SFD.RestoreDirectory = True
        SFD.CheckFileExists = False
        SFD.CheckPathExists = True
        If SFD.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim ThumbnailImage As Image = pbxImageY(nTag - 1).Image.GetThumbnailImage(240, 320, _
                                                                         New Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback), System.IntPtr.Zero)
        'Save the thumbnail image in a jpg file.
        ThumbnailImage.Save(SFD.FileName, Imaging.ImageFormat.Jpeg)
        ThumbnailImage.Dispose()

    End Sub
    Private Sub vsbImage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsbImage.ValueChanged

        ' The scroll value is a step count that moves the image panel up by one row height per
        ' step: 276 pixels in the ENG layout and 255 otherwise. For example, a value of 2 in ENG
        ' sets Top to -552.
        If mLanguage = "ENG" Then
            pnlImageSub.Top = vsbImage.Value * -276
        Else
            pnlImageSub.Top = vsbImage.Value * -255
        End If

    End Sub
    ' -------------------------------------------------------------------------------------- '
    '  MouseDownイベント処理                                                                    '
    '      Paramerters : Object (object) sender:イベント発生時の状態                         '
    '                  : MouseEventArgs (e) イベント発生の状態                               '
    '      Return      : なし                                                                '
    ' -------------------------------------------------------------------------------------- '
    Private Sub fgrConfig_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles fgrUtility.MouseDown, fgrHeaterMode.MouseDown, fgrSpliceMode.MouseDown, fgrMemory.MouseDown
        Dim nModel As Integer
        Dim nIndex As Integer
        Dim strDate As String

        ' Stores the grid that was clicked and its mouse cell in form fields, for each of the four
        ' grids.
        mfgrInfo = CType(sender, C1FlexGrid)

        mClickRow = mfgrInfo.MouseRow
        mClickCol = mfgrInfo.MouseCol

        ' The date restore below looks only at the Utility grid's current cell, not at
        ' MouseRow/MouseCol. Columns below 3 hold no values.
        If fgrUtility.Col < 3 Then Exit Sub
        If mfgrInfo.Name <> "fgrUtility" Then Exit Sub

        nModel = mMSU.mColMode(fgrUtility.Col - 3)
        nIndex = mMSU.mStructIndex(fgrUtility.Col - 3, fgrUtility.Row)

        If mMSU.mcCheckItem(nIndex).Model(nModel).Title = "Password Boot Lock From" Then
            strDate = fgrUtility.Item(fgrUtility.Row, fgrUtility.Col)
            ' Reverses the "OFF" display from fgrUtility_AfterEdit. The cell gets the "date" style
            ' back, and the stored value for that column is shown again so it can be edited.
            If strDate = "OFF" Then
                fgrUtility.SetCellStyle(fgrUtility.Row, fgrUtility.Col, "date")
                fgrUtility.Item(fgrUtility.Row, fgrUtility.Col) = mMSU.mcCheckItem(nIndex).Value(fgrUtility.Col - 3)
            End If
        End If


    End Sub

    Private Sub fgrConfig_LeaveEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles fgrSpliceMode.LeaveEdit, fgrUtility.LeaveEdit, fgrHeaterMode.LeaveEdit

        ' Leaving the editor resets the input error flag and clears the error mark on the edited
        ' cell.
        mInputError = False

        Dim tmpfgr As C1.Win.C1FlexGrid.C1FlexGrid = CType(sender, C1FlexGrid)
        Dim nIndex As Integer

        ' The grid's Tag selects the table: 1 for splice, 2 for utility and 3 for heater. Any
        ' other Tag changes nothing.
        If tmpfgr.Tag = 1 Then
            nIndex = mMSS.mStructIndex(e.Col - 3, e.Row)
            mMSS.mcCheckItem(nIndex).CellError(e.Col - 3) = False
        End If

        If tmpfgr.Tag = 2 Then
            nIndex = mMSU.mStructIndex(e.Col - 3, e.Row)
            mMSU.mcCheckItem(nIndex).CellError(e.Col - 3) = False
        End If

        If tmpfgr.Tag = 3 Then
            nIndex = mMSH.mStructIndex(e.Col - 3, e.Row)
            mMSH.mcCheckItem(nIndex).CellError(e.Col - 3) = False
        End If

    End Sub

    '------------------------------------------------------------
    '   設定グリッドの編集中イベント処理
    '
    '    機能　      : 編集中の文字を項目の規則で検査し、誤りのセルに印を付ける
    '------------------------------------------------------------
    Private Sub fgrConfig_ChangeEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgrSpliceMode.ChangeEdit, fgrUtility.ChangeEdit, fgrHeaterMode.ChangeEdit
        Dim tmpfgr As C1.Win.C1FlexGrid.C1FlexGrid = CType(sender, C1FlexGrid)
        ' Checks the whole editor text on every change, not only the last key typed.
        ConfigTable(tmpfgr).ItemCheck(tmpfgr, tmpfgr.Editor.Text, tmpfgr.Row, tmpfgr.Col)
    End Sub

    '------------------------------------------------------------
    '   設定グリッドの編集中キー入力イベント処理
    '
    '    機能　      : 数値の項目には数字と"-"だけを通す
    '------------------------------------------------------------
    Private Sub fgrConfig_KeyPressEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.KeyPressEditEventArgs) Handles fgrSpliceMode.KeyPressEdit, fgrUtility.KeyPressEdit, fgrHeaterMode.KeyPressEdit
        ' KeyPressCheck returns True to reject a key; setting e.Handled then drops the character
        ' before it reaches the editor.
        e.Handled = ConfigTable(CType(sender, C1FlexGrid)).KeyPressCheck(e.Row, e.Col, e)
    End Sub

    ''' <summary>The item table that a settings grid shows.</summary>
    Private Function ConfigTable(ByVal pGrid As C1FlexGrid) As TStructureBase
        ' Any grid other than splice or utility gets mMSH. Only the three settings grids are wired
        ' to the callers.
        If pGrid Is fgrSpliceMode Then Return mMSS
        If pGrid Is fgrUtility Then Return mMSU
        Return mMSH
    End Function
    '------------------------------------------------------------
    '   エラー情報保存イベント処理（0～7）
    '
    '    Parameters  : [I] object sender   : 送信元オブジェクト
    '                : [I] EventArgs   e     : ハンドルするイベント
    '
    '    機能　      : 1) SPLICERエラー時の情報をファイルに保存する
    '                : 2) 保存情報は　エラーログ　エラー時画像　構造体の一部
    '
    '------------------------------------------------------------
    Private Sub btnErrMail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnErrMail01.Click, btnErrMail02.Click, btnErrMail03.Click, btnErrMail04.Click, btnErrMail05.Click, btnErrMail06.Click, btnErrMail07.Click, btnErrMail08.Click
        Dim btnSender As Button
        Dim cGzip As New TCompress
        ' aryBuff receives the error log of 14216 bytes. NewBuff is the file image: a header at
        ' 0–2, 30 bytes from mMSF at offset 10, the log at offset 100, and the picture of
        ' mImageSize bytes at 14316.
        Dim aryBuff(14215) As Byte
        Dim NewBuff(14316 + mMSF.mImageSize - 1) As Byte
        Dim buff(14316 + mMSF.mImageSize - 1) As Byte
        Dim strErr As String
        Dim strKey As String
        Dim dtm As DateTime
        Dim strDate As String
        Dim SFD As New SaveFileDialog
        Dim nTag As Integer
        Dim aryPacked() As Byte
        Dim strIniKey As String
        Dim strFolder As String
        'バージョン確認
        If mVersionNo < "01.07" Then
            ' The export is refused when mVersionNo sorts as text before "01.07".
            MsgBox(mMSG.Message(91) + vbCrLf + vbCrLf + mMSG.Message(92), MsgBoxStyle.Information)
            Exit Sub
        End If

        btnSender = CType(sender, Button)
        ' nTag, taken from the button's Tag, is the device page number. mSelectError, taken from
        ' the button's name, indexes the slot's labels and pictures.
        nTag = CInt(btnSender.Tag)

        Dim strW As String
        strW = btnSender.Name
        ' Mid with start Length - 1 takes the last two characters of the name. For example,
        ' "btnErrMail03" gives 3.
        mSelectError = Val(Mid(strW, strW.Length - 1, 2))

        '日付情報を確認
        strDate = mlblDate(mSelectError - 1).Text
        ' The slot's date label must match "yyyy/MM/dd HH:mm:ss" exactly, or ParseExact throws.
        ' The compact form becomes part of the file name.
        dtm = Date.ParseExact(strDate, "yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat)
        strDate = dtm.ToString("yyyyMMddHHmmss")

        With SFD
            ' The suggested name is model name, serial number, "_", timestamp and ".err", and the
            ' dialog starts on the desktop.
            .FileName = mModelName(mSpliceModel) & Trim(mSerialNo) & "_" & strDate & ".err"
            .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            .Filter = "File(*.err)|*.err"
            .FilterIndex = 2
            .Title = "Save Error Data"
            .RestoreDirectory = True
            .CheckFileExists = False
            .CheckPathExists = True
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With
        Me.Refresh()

        'バッファを０クリア
        Array.Clear(NewBuff, 0, NewBuff.Length)
        ' Both buffers are zeroed, so unused bytes in the gaps between fields are written as
        ' zeros.
        Array.Clear(aryBuff, 0, aryBuff.Length)

        'エラーログ情報取得
        strErr = MSplicerFunc.GetKeyName(24)
        ' The request key is key name 24 followed by the page number. UsbSrvSendAndReceive returns
        ' True on failure, with a 1000 timeout value.
        strKey = strErr & nTag.ToString
        If MUsbSplicer.UsbSrvSendAndReceive(strKey, aryBuff, 14216, 1000) Then
            MsgBox(mMSG.Message(43) + vbCrLf + vbCrLf + mMSG.Message(44), MsgBoxStyle.Critical)
            Exit Sub
        End If
        'バッファ先頭にSplicerModel/Locate/Pageno.を設定
        NewBuff(0) = mSpliceModel
        ' The header bytes take the low byte of each value when assigned, under Option Strict Off.
        NewBuff(1) = mLocate
        NewBuff(2) = nTag
        'バッファの一定領域に構造体の一部を編集設定
        Array.Copy(mMSF.mBuffer, 132 + (nTag - 1) * 30, NewBuff, 10, 30)
        'エラーログを設定
        Array.Copy(aryBuff, 0, NewBuff, 100, aryBuff.Length)
        '画像を設定
        Array.Copy(mMSF.mImageBuffer, mMSF.mImageSize * (nTag - 1), NewBuff, 14316, mMSF.mImageSize)
        ' The 30-byte block is copied from mMSF.mBuffer at 132 + (nTag - 1) × 30; page 3, for
        ' example, reads from 192. The picture is copied from mImageBuffer at mImageSize × (nTag -
        ' 1). ReDim replaces buff so GZipCompress can fill it.
        ReDim buff(0)
        ' GZipCompress and ShuffleEX report failure with a non-empty message string, and each
        ' aborts before a file is written.
        strW = cGzip.GZipCompress(NewBuff, buff)
        If strW <> "" Then
            MsgBox(mMSG.Message(37), MsgBoxStyle.Critical)
            cGzip = Nothing
            Exit Sub
        End If
        ReDim aryPacked(0)
        strW = cGzip.ShuffleEX(buff, aryPacked, True, 3)
        If strW <> "" Then
            MsgBox(mMSG.Message(36), MsgBoxStyle.Critical)
            cGzip = Nothing
            Exit Sub
        End If
        cGzip = Nothing

        ' The packed bytes must pass SplicerFileCheck before they are saved; otherwise the same
        ' error as a failed shuffle is shown.
        If Not MSplicerFunc.SplicerFileCheck(True, aryPacked) Then
            Me.Cursor = Cursors.Default
            MsgBox(mMSG.Message(36), MsgBoxStyle.Critical)
            cGzip = Nothing
            Exit Sub
        End If

        '保存
        '=======================================================================
        'BinaryWriterオブジェクトをUsing...End Usingステートメントを使用して廃棄する
        '=======================================================================
        Using BW As New BinaryWriter(New FileStream(SFD.FileName, FileMode.Create))
            ' Disposing the BinaryWriter also closes its FileStream. FileMode.Create overwrites an
            ' existing file.
            BW.Write(aryPacked)
            BW.Close()
        End Using
        '参照日付情報をiniファイルに書き込む
        strDate = mlblDate(mSelectError - 1).Text
        dtm = Date.ParseExact(strDate, "yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat)
        strDate = dtm.ToString("yyyyMMddHHmmss")
        ' Stores the slot's timestamp under model, serial number and page number.
        ' btnGetErrorReport_Click hides a slot whose date equals this value.
        strIniKey = mModelName(mSpliceModel) & Trim(mSerialNo) & nTag.ToString
        PutIniFile("fsmdc", strIniKey, strDate, mIniFileName)

        'フォルダを開く
        strFolder = System.IO.Path.GetDirectoryName(SFD.FileName)
        ' The folder path is quoted so that spaces in it survive as a single argument to explorer.
        Process.Start("explorer.exe", """" & strFolder & """")
        '後処理
        btnSender.Visible = False

        ' Empties the saved slot in the form's arrays, so it shows no picture, log or date until
        ' the next report is read.
        mpbxImageX(mSelectError - 1).Image = Nothing
        mpbxImageY(mSelectError - 1).Image = Nothing

        mlbxError(mSelectError - 1).Items.Clear()

        mlblDate(mSelectError - 1).Text = ""

    End Sub

    ''' <summary>
    ''' The timer tick runs an update check and retries each minute while mNetworkWaitCount is above
    ''' 0. For example, a count of 2 allows three attempts in all before the check gives up.
    ''' </summary>
    Private Sub tmrUpdateCheck_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrUpdateCheck.Tick

        ' Stopping the timer first keeps the tick from running again during the check. The
        ' interval for retries is one minute.
        tmrUpdateCheck.Enabled = False
        tmrUpdateCheck.Interval = 60000

        If Not System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable Then
            ' With retries left, the timer restarts and the count drops by one. With none left,
            ' startup mode closes the form; otherwise control goes on to the update check.
            If mNetworkWaitCount < 1 Then
                tmrUpdateCheck.Enabled = False
                If mStartupCheck = True Then
                    Me.Close()
                    Exit Sub
                End If
            Else
                tmrUpdateCheck.Enabled = True
                mNetworkWaitCount -= 1
                Exit Sub
            End If
        End If

        ' A failed update check is handled like a missing network: retry while the count lasts,
        ' then close the form in startup mode, or otherwise go on.
        If Not CheckUpdateInformation(mModelCode, mcUpdateInformation, True, False) Then
            If mNetworkWaitCount < 1 Then
                If mStartupCheck = True Then
                    Me.Close()
                    Exit Sub
                End If
            Else
                tmrUpdateCheck.Enabled = True
                mNetworkWaitCount -= 1
                Exit Sub
            End If
        End If

        ' Success or exhausted retries reset the count. Startup mode then closes the form, and
        ' interactive mode restores the window.
        mNetworkWaitCount = 0
        If mStartupCheck = True Then
            Me.Close()
            Exit Sub
        End If

        Me.WindowState = FormWindowState.Normal
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnGetErrorReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetErrorReport.Click
        Dim nCount As Integer
        Dim nErrCount As Integer
        Dim nIndex As Integer
        Dim nTag As Integer
        Dim dtm As DateTime
        Dim strDate As String
        Dim strIniDate As String
        Dim strIniKey As String

        nCount = 0
        nErrCount = 0

        Me.Refresh()

        '別メニューから呼ばれた場合、エラーレコードが無い場合はエラーダイアログを消す必要あり
        If mShowErrDialog Then
            ' Closes an error dialog that may be left open from another menu before the records
            ' are read again.
            mShowErrDialog = False
            TDialog.Close()
            Me.Refresh()
        End If

        'エラー情報あり？
        If ShowErrorInformation(True) = False Then
            'エラー情報クリア時に再度デフォルトエラーログをとりに行かない為
            mGetErrInfo = True
        Else
            ' ShowErrorInformation returns False on success. On failure the error tabs are hidden.
            tabError.Visible = False
            Exit Sub
        End If

        ' Goes through the eight report slots. nCount counts slots that have a date, and nErrCount
        ' counts those whose date differs from the INI entry, meaning they have not been exported
        ' yet.
        For nIndex = 0 To 7
            '日付未記入まで継続
            If mlblDate(nIndex).Text <> "" Then
                nTag = mbtnMail(nIndex).Tag

                strDate = mlblDate(nIndex).Text
                dtm = Date.ParseExact(strDate, "yyyy/MM/dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture.DateTimeFormat)
                strDate = dtm.ToString("yyyyMMddHHmmss")
                strIniKey = mModelName(mSpliceModel) & Trim(mSerialNo) & nTag.ToString

                strIniDate = GetIniFile("fsmdc", strIniKey, "", mIniFileName)
                ' A missing INI entry gives "", which never matches a timestamp, so the slot
                ' counts as new and its tab page is shown.
                If strIniDate <> strDate Then
                    nErrCount += 1
                    _tabPageError.ChangeTabPageVisible(nIndex, True)
                Else
                    _tabPageError.ChangeTabPageVisible(nIndex, False)
                End If
                nCount += 1
            Else
                _tabPageError.ChangeTabPageVisible(nIndex, False)
            End If
        Next

        ' btnDeleteAll appears whenever any slot holds a report, including reports already
        ' exported.
        If nCount > 0 Then
            btnDeleteAll.Visible = True
        Else
            btnDeleteAll.Visible = False
        End If
        If nErrCount > 0 Then
            tabError.Visible = True
        Else
            tabError.Visible = False

            ' Without new reports, the message chosen depends on whether mErrorInformation is
            ' nonzero.
            If mErrorInformation <> 0 Then
                MsgBox(mMSG.Message(70), MsgBoxStyle.Information)
            Else
                MsgBox(mMSG.Message(71), MsgBoxStyle.Information)
            End If

        End If

        btnGetErrorReport.Visible = True

    End Sub

    ''' <summary>
    ''' Reads every splice result from the device in pages into mMSM.mBuffer. It copies the code
    ''' table and part of the splice-mode item data into the memory table, then converts the buffer
    ''' and shows one grid column per record.
    ''' </summary>
    Private Sub btnGetSpliceResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetSpliceResults.Click
        Dim nRet As Integer
        Dim nPageNO As Integer
        Dim strKey As String
        Dim aryBuff(95599) As Byte
        Dim nLength As Integer
        Dim nCount As Integer
        Dim nModel As Integer

        tabMemory.SelectedIndex = 0
        tabMemory.Refresh()
        Me.Cursor = Cursors.WaitCursor

        '交換実績件数取得
        nCount = MSplicerFunc.GetMSMCount()
        ' A count of 0 shows a message. A negative count returns silently.
        If nCount <= 0 Then
            Me.Cursor = Cursors.Default
            If nCount = 0 Then
                MsgBox(mMSG.Message(10), MsgBoxStyle.Information)
            End If
            Me.Refresh()
            Exit Sub
        End If

        mMSM.mMaxDataCount = nCount

        '交換実績200件ずつ全部読み込む
        For nPageNO = 0 To 9
            ' Page n asks for records n·P+1 to (n+1)·P, where P is MEMORY_PAGE, or up to nCount on
            ' the last page, with four-digit bounds in the key. For example, with P = 200 and
            ' nCount = 450, the keys end in 00010200, 02010400 and 04010450. Pages past nCount are
            ' skipped, and at most ten pages are read.
            If MEMORY_PAGE * nPageNO < nCount Then
                strKey = MSplicerFunc.GetKeyName(11)

                If MEMORY_PAGE * (nPageNO + 1) < nCount Then
                    strKey = strKey & (MEMORY_PAGE * nPageNO + 1).ToString("0000") & (MEMORY_PAGE * (nPageNO + 1)).ToString("0000")
                    nLength = aryBuff.Length
                Else
                    strKey = strKey & (MEMORY_PAGE * nPageNO + 1).ToString("0000") & nCount.ToString("0000")
                    ' The last page reads 478 bytes per remaining record; with 450 records and P =
                    ' 200, that is 50 × 478 = 23900 bytes.
                    nLength = (nCount - (MEMORY_PAGE * nPageNO)) * 478
                End If
                If MSplicerFunc.GetMSM(strKey, aryBuff, nLength) Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' Each page lands at a stride of the full buffer length, so a short last page
                ' still starts at its page boundary.
                Array.Copy(aryBuff, 0, mMSM.mBuffer, aryBuff.Length * nPageNO, nLength)
            End If
        Next

        '基本設定項目（コードテーブル）の読み込み
        nRet = MSplicerFunc.GetMSS_Init(mMSS.mIniBuffer)
        ' GetMSS_Init returns a negative value on failure; otherwise the value is passed as a size
        ' to CreateCodeTable.
        If nRet < 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'コードテーブル初期化
        mMSS.CreateCodeTable(1, 3, 2, nRet, mMSS.mIniBuffer)
        ' The code table is written to the INI file under the connected model and version.
        mMSS.SaveCodeTableFile(mSpliceModel, mVersionNo, 1, 1, mIniFileName)

        nModel = 1

        nRet = UBound(mMSM.mcCheckItem(nModel).Model)

        ' For each model index, copies Min, Max, Name and NameJpn of mMSS item 1 into mMSM item
        ' 114.
        For nPageNO = 0 To nRet
            mMSM.mcCheckItem(114).Model(nPageNO).Min = mMSS.mcCheckItem(nModel).Model(nPageNO).Min
            mMSM.mcCheckItem(114).Model(nPageNO).Max = mMSS.mcCheckItem(nModel).Model(nPageNO).Max
            mMSM.mcCheckItem(114).Model(nPageNO).Name = mMSS.mcCheckItem(nModel).Model(nPageNO).Name
            mMSM.mcCheckItem(114).Model(nPageNO).NameJpn = mMSS.mcCheckItem(nModel).Model(nPageNO).NameJpn

        Next

        ' The memory table gets a single initial value slot and takes over the splice table's type
        ' codes and names before ByteToStructTable converts the buffer, which returns True on
        ' failure.
        ReDim mMSM.mcInitialValue(0)
        mMSM.mTypeCode = mMSS.mTypeCode
        mMSM.mTypeName = mMSS.mTypeName
        mMSM.mTypeNameDC = mMSS.mTypeNameDC

        mMSM.mSplicerModel = mSpliceModel
        mMSM.mLocate = mLocate
        If mMSM.ByteToStructTable() Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The three leading columns are the non-value columns, followed by one column per record.
        fgrMemory.Cols.Count = nCount + 3

        If mMSM.ShowData(fgrMemory, mUser, False) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        fgrMemory.Enabled = True
        btnSaveExcelMemory.Visible = True
        ' Places the cursor on row 6 of the first record column.
        fgrMemory.Select(6, 3)

        Me.Cursor = Cursors.Default
    End Sub


End Class
