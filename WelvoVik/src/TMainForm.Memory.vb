Option Strict Off
Option Explicit On

Imports C1.Win.C1FlexGrid

Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>Splice results a page (and an Excel sheet) holds.</summary>
    Private Const MEMORY_PAGE As Integer = 200
    ''' <summary>Set by Cancel: Receive Images stops before the next image.</summary>
    Private mCancelImage As Boolean

    '------------------------------------------------------------
    '   交換実績グリッドの1ページ(200件)を Excel の "Memory<n>" シートに書く
    '
    '    Parameters  : [I] String  pFileName : ブック
    '                : [I] Integer pPage     : ページ(0～)
    '------------------------------------------------------------
    Private Sub SaveMemorySheet(ByVal pFileName As String, ByVal pPage As Integer)
        ' Columns 0 to 2 go on every sheet, and data columns start at 3, so page p begins at 3 +
        ' 200p. With 453 columns, page 2 starts at 403 and nCount = min(200, 50) = 50; a page past
        ' the end gets 0 from the Max clamp.
        Dim nFirst As Integer = 3 + MEMORY_PAGE * pPage
        Dim nCount As Integer = Math.Max(0, Math.Min(MEMORY_PAGE, fgrMemory.Cols.Count - nFirst))

        ' A temporary grid holds only this page's columns, so each sheet has at most 203 columns;
        ' Using disposes it after the page is written.
        Using grid As New C1FlexGrid
            grid.Rows.Count = fgrMemory.Rows.Count
            grid.Cols.Count = 3 + nCount
            ' Every row is copied, fixed rows included, so each sheet repeats the three leading
            ' columns for all rows.
            For nRow As Integer = 0 To fgrMemory.Rows.Count - 1
                For nCol As Integer = 0 To 2
                    grid(nRow, nCol) = fgrMemory(nRow, nCol)
                Next
                For nCol As Integer = 0 To nCount - 1
                    grid(nRow, 3 + nCol) = fgrMemory(nRow, nFirst + nCol)
                Next
            Next
            ' Sheet names count from 1 (page 0 is Memory1), which are the names the load routine
            ' looks for; IncludeFixedCells keeps the fixed rows and columns in the file.
            grid.SaveExcel(pFileName, "Memory" & (pPage + 1).ToString, FileFlags.IncludeFixedCells)
        End Using
    End Sub

    '------------------------------------------------------------
    '   交換実績保存ボタンのClickイベント処理
    '
    '    機能　      : 交換実績グリッドを200件ずつ "Memory1"～ のシートに書く
    '------------------------------------------------------------
    Private Sub btnSaveExcelMemory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveExcelMemory.Click
        Dim SFD As New SaveFileDialog
        ' This is the ceiling of the data-column count over 200, with at least 1: 450 data columns
        ' give (450 + 199) \ 200 = 3 pages, and a grid with no data columns still writes one
        ' sheet.
        Dim nPages As Integer = Math.Max(1, (fgrMemory.Cols.Count - 3 + MEMORY_PAGE - 1) \ MEMORY_PAGE)

        With SFD
            .FileName = mModelName(mDataSpliceModel) & "_Memory.xls"
            .InitialDirectory = mSettingFileFolder
            .Filter = "Excel File(*.xls)|*.xls"
            .Title = "Save Splice Results"
            .RestoreDirectory = True
            .CheckPathExists = True
            ' Cancelling the dialog leaves the grid and any existing file untouched.
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With

        Me.Cursor = Cursors.WaitCursor
        ' The old file is removed so the workbook holds only this save's sheets; otherwise a
        ' leftover higher MemoryN sheet would be read back, because the loader keeps going while
        ' the next sheet name exists.
        If IO.File.Exists(SFD.FileName) Then IO.File.Delete(SFD.FileName)
        For nPage As Integer = 0 To nPages - 1
            SaveMemorySheet(SFD.FileName, nPage)
        Next
        Me.Cursor = Cursors.Default
        MsgBox(mMSG.Message(67), MsgBoxStyle.Information)
    End Sub

    '------------------------------------------------------------
    '   交換実績読込ボタンのClickイベント処理
    '
    '    機能　      : "Memory1"～ のシートを順に読み、交換実績グリッドと構造体に戻す
    '------------------------------------------------------------
    Private Sub btnLoadMemoryExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadMemoryExcel.Click
        Dim OFD As New OpenFileDialog
        Dim strSheets() As String
        Dim nCount As Integer = 0
        Dim nPage As Integer = 1

        With OFD
            .InitialDirectory = mSettingFileFolder
            .Filter = "Excel File(*.xls)|*.xls"
            .Title = "Open Splice Results"
            .RestoreDirectory = True
            .CheckFileExists = True
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With

        Me.Cursor = Cursors.WaitCursor
        ' Sheet names are read first, so the loop stops at the first missing MemoryN; pages after
        ' a gap are never read, and a book without Memory1 leaves nCount at 0.
        strSheets = fgrMemory.LoadExcelSheetNames(OFD.FileName)
        ' The grid is reset before loading so no columns from earlier data remain; rows are only
        ' grown below, never shrunk.
        fgrMemory.Cols.Count = 4
        Using grid As New C1FlexGrid
            Do While Array.IndexOf(strSheets, "Memory" & nPage.ToString) >= 0
                grid.LoadExcel(OFD.FileName, "Memory" & nPage.ToString, FileFlags.IncludeFixedCells)
                fgrMemory.Rows.Count = Math.Max(fgrMemory.Rows.Count, grid.Rows.Count)
                ' The width is the three leading columns plus all data read so far. For sheets of
                ' 203 and 53 columns: first 203 columns, then 200 + 53 = 253, with the second
                ' sheet's data in columns 203 to 252 and nCount ending at 250.
                fgrMemory.Cols.Count = nCount + grid.Cols.Count
                For nRow As Integer = 0 To grid.Rows.Count - 1
                    For nCol As Integer = 0 To grid.Cols.Count - 1
                        ' Data columns are appended after earlier pages; the three leading columns
                        ' come from Memory1 only and are ignored on later sheets.
                        If nCol >= 3 Then
                            fgrMemory(nRow, nCount + nCol) = grid(nRow, nCol)
                        ElseIf nPage = 1 Then
                            fgrMemory(nRow, nCol) = grid(nRow, nCol)
                        End If
                    Next
                Next
                nCount += grid.Cols.Count - 3
                nPage += 1
            Loop
        End Using

        ' The structure is cleared, then given the total data-column count and the model, before
        ' the grid is parsed into it.
        mMSM.ClearValue()
        mMSM.mMaxDataCount = nCount
        mMSM.mSplicerModel = mDataSpliceModel
        ' OrElse skips ShowData when GridToStructTable returns True; a True from either ends here
        ' without enabling the grid or showing the save button.
        If mMSM.GridToStructTable(fgrMemory) OrElse mMSM.ShowData(fgrMemory, mUser, False) Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        fgrMemory.Enabled = True
        btnSaveExcelMemory.Visible = True
        Me.Cursor = Cursors.Default
    End Sub

    '------------------------------------------------------------
    '   画像受信ボタンのClickイベント処理
    '
    '    機能　      : スプライサの画像(8件)を1件ずつ読み、X/Y画像・番号・日付・エラーを
    '                : Imagesページに表示する。Cancelで画像の間で止まる
    '------------------------------------------------------------
    Private Sub btnGetImages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGetImages.Click
        ' An image is the X and Y views, then a 30-byte record as the error records have it:
        ' date, fiber errors, diagnostic errors and image number.
        Dim buf(TSelnodorBitmap.VIEW_BYTES * 2 + 30 - 1) As Byte
        Dim bmpX As Bitmap = Nothing
        Dim bmpY As Bitmap = Nothing
        Dim strField As String = ""
        Dim nLength As Integer

        tabMemory.SelectedTab = tabImages
        ' The flag is cleared on each run, so a Cancel from an earlier run does not stop this one.
        mCancelImage = False
        btnCancelImage.Visible = True
        pgbImage.Maximum = 8
        pgbImage.Value = 0
        pgbImage.Visible = True

        For nIndex As Integer = 0 To 7
            ' DoEvents lets a pending Cancel click run and set the flag; the flag is checked only
            ' here, so an image already being read is finished first.
            Application.DoEvents()
            If mCancelImage Then Exit For
            ' Keys are GetKeyName(12) followed by 1 to 8; a True result is treated as failure,
            ' shown with ErrInfo, and ends the run with the earlier images kept.
            If MUsbSplicer.UsbSrvGetImageBmp(MSplicerFunc.GetKeyName(12) & (nIndex + 1).ToString, buf, bmpX, bmpY) Then
                MsgBox(mMSG.Message(56) & vbCrLf & vbCrLf & ErrInfo, MsgBoxStyle.Exclamation)
                Exit For
            End If
            pbxImageX(nIndex).Image = bmpX
            pbxImageY(nIndex).Image = bmpY
            ' Offsets count from the record that follows the two views: image number at +10, date
            ' at +0, fiber-error bits (2 bytes) at +6. strField is reused, so each value is shown
            ' before the next call overwrites it.
            mMSF.ReverseField("int", buf, TSelnodorBitmap.VIEW_BYTES * 2 + 10, "0", nLength, strField, "", 0, 0, "")
            lblImageNo(nIndex).Text = "Image No." & strField
            mMSF.ReverseField("datetime", buf, TSelnodorBitmap.VIEW_BYTES * 2, "", nLength, strField, "", 0, 0, "")
            lblDate(nIndex).Text = strField
            lbxError(nIndex).Items.Clear()
            mMSF.ReverseField("bit", buf, TSelnodorBitmap.VIEW_BYTES * 2 + 6, "", 2, strField, "", 0, 0, "")
            For Each strName As String In mMSF.GetFiberError(strField)
                If strName <> "" Then lbxError(nIndex).Items.Add(strName)
            Next
            btnImage(nIndex).Visible = True
            btnImageY(nIndex).Visible = True
            ' Progress counts finished images and reaches 8 only when all were read.
            pgbImage.Value = nIndex + 1
        Next

        ' This point is reached after completion, Cancel or a failed read alike; slots that were
        ' not reached keep whatever they showed before.
        btnCancelImage.Visible = False
        pgbImage.Visible = False
        pnlImageSub.Enabled = True
        vsbImage.Enabled = True
    End Sub

    '------------------------------------------------------------
    '   画像受信キャンセルボタンのClickイベント処理
    '------------------------------------------------------------
    Private Sub btnCancelImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelImage.Click
        ' Only sets the flag; the running loop sees it before its next image.
        mCancelImage = True
    End Sub

End Class

