Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------
    '   スプライサのキー(リモート操作)のClickイベント処理
    '
    '    機能　      : キーの番号(Tag)をコマンドとしてスプライサへ送る
    '------------------------------------------------------------
    Private Sub btKey_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            btARC.Click, btXY.Click, btHEAT.Click, btRESET.Click, btSET.Click, btESC.Click, btUP.Click, btMENU.Click, btDOWN.Click, btENT.Click
        ' The button's Tag holds the key number, so one handler serves all ten splicer keys.
        Dim btnKey As Button = CType(sender, Button)

        ' The command text is the key name at index 2 followed by the Tag as two digits; for
        ' example, Tag 5 appends "05". The status line shows message 43 only when the send call
        ' returns True.
        If MUsbSplicer.UsbSrvSendCommand(MSplicerFunc.GetKeyName(2) & CInt(btnKey.Tag).ToString("00")) Then
            sbrStatus2.Text = mMSG.Message(43)
        End If
    End Sub

    '------------------------------------------------------------
    '   ビデオ開始/停止ボタンのClickイベント処理 (Tag: 0=停止中 1=表示中)
    '------------------------------------------------------------
    Private Sub btSTRM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSTRM.Click
        ' Tag "1" means video is running, so the same button stops the video on the second click.
        If CStr(btSTRM.Tag) = "1" Then
            StopVideo()
            Exit Sub
        End If

        ' The delegate and both handlers are created only on the first start. On later starts they
        ' are reused, so each event is not attached twice, which would run its handler twice per
        ' frame.
        If myDelegate Is Nothing Then
            myDelegate = New CallDelegate(AddressOf ShowMonitorImage)
            AddHandler UsbSrv.ImageReceived, AddressOf UsbSrv_ImageReceived
            AddHandler UsbSrv.StreamingTerminated, AddressOf UsbSrv_StreamingTerminated
        End If
        ' A True result from StreamingStart counts as a failure. The error counter goes up, and
        ' the button, timer and Tag stay in the stopped state.
        If UsbSrv.StreamingStart() Then
            mStreamingError += 1
            sbrStatus2.Text = mMSG.Message(52)
            Exit Sub
        End If
        ' The stopwatch restarts and mMonitorTime returns to 0, so the five-second watchdog
        ' measures from this start and not from an earlier session. Both are set before the timer
        ' is enabled below.
        stopWatch = System.Diagnostics.Stopwatch.StartNew()
        mMonitorTime = 0
        btSTRM.Tag = "1"
        btSTRM.Text = "Stop Video"
        cbxRotate.Enabled = True
        tmrMonitor.Enabled = True
        sbrStatus2.Text = mMSG.Message(50)
    End Sub

    ''' <summary>
    ''' The watchdog timer is switched off first, so it cannot tick and call StopVideo again while
    ''' streaming is being stopped.
    ''' </summary>
    Private Sub StopVideo()
        tmrMonitor.Enabled = False
        UsbSrv.StreamingStop()
        If stopWatch IsNot Nothing Then stopWatch.Stop()
        btSTRM.Tag = "0"
        btSTRM.Text = "Start Video"
        cbxRotate.Enabled = False
    End Sub

    '------------------------------------------------------------
    '   ビデオ画像受信イベント処理 (受信スレッドから呼ばれる)
    '------------------------------------------------------------
    Private Sub UsbSrv_ImageReceived(ByVal bmp As Bitmap)
        ' This runs on the receiving thread. It stores the newest frame in the shared field and
        ' queues ShowMonitorImage on the UI thread without waiting. If frames arrive faster than
        ' the UI draws, a later frame can replace BitM before a queued call reads it.
        BitM = bmp
        Me.BeginInvoke(myDelegate)
    End Sub

    Private Sub ShowMonitorImage()
        ' The frame is copied to a local variable because the receiving thread can replace BitM at
        ' any moment.
        Dim bmp As Bitmap = BitM
        If bmp Is Nothing Then Exit Sub
        ' The rotation changes the received bitmap in place, a quarter turn clockwise, before it
        ' is shown.
        If cbxRotate.Checked Then bmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
        pbxMonitor.Image = bmp
        ' This records when the last frame was shown. tmrMonitor_Tick compares against this time.
        If stopWatch IsNot Nothing Then mMonitorTime = stopWatch.ElapsedMilliseconds
    End Sub

    Private Sub UsbSrv_StreamingTerminated()
        ' Termination is also reported from another thread, so the status update is marshalled to
        ' the UI thread.
        Me.BeginInvoke(New CallDelegate(AddressOf ShowStreamingTerminated))
    End Sub

    Private Sub ShowStreamingTerminated()
        sbrStatus2.Text = mMSG.Message(51)
    End Sub

    '------------------------------------------------------------
    '   ビデオ監視タイマー: 5秒間画像が来なければビデオを止める
    '------------------------------------------------------------
    Private Sub tmrMonitor_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrMonitor.Tick
        ' The stopwatch exists here because the timer is enabled only after it is created. For
        ' example, if the last frame came at 12,000 ms and this tick is at 17,100 ms, the gap is
        ' 5,100 ms, which is over 5,000, so the video stops.
        If stopWatch.ElapsedMilliseconds - mMonitorTime > 5000 Then
            StopVideo()
            ' A stall is counted and reported with the same message as a failed start.
            mStreamingError += 1
            sbrStatus2.Text = mMSG.Message(52)
        End If
    End Sub

    '------------------------------------------------------------
    '   タブのClickイベント処理: Monitorタブを離れたらビデオを止める
    '------------------------------------------------------------
    Private Sub tabMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.Click
        ' Leaving the Monitor tab stops the video only when it is running, so a click while
        ' stopped does nothing.
        If tabMain.SelectedTab IsNot tabMonitor AndAlso CStr(btSTRM.Tag) = "1" Then StopVideo()
    End Sub

    '------------------------------------------------------------
    '   画面コピーのMouseDownイベント処理
    '
    '    機能　      : クリックした画面コピーを覚える(メニューの対象)。左クリックで
    '                : モニタ画像を画面コピーへ順に写す。Shift+左クリックで連続取込を開始/停止する
    '------------------------------------------------------------
    Private Sub pbxMS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
            pbxMS01.MouseDown, pbxMS02.MouseDown, pbxMS03.MouseDown, pbxMS04.MouseDown, pbxMS05.MouseDown, pbxMS06.MouseDown, pbxMS07.MouseDown, pbxMS08.MouseDown, _
            pbxMS09.MouseDown, pbxMS10.MouseDown, pbxMS11.MouseDown, pbxMS12.MouseDown, pbxMS13.MouseDown, pbxMS14.MouseDown, pbxMS15.MouseDown, pbxMS16.MouseDown, _
            pbxMS17.MouseDown, pbxMS18.MouseDown, pbxMS19.MouseDown, pbxMS20.MouseDown, pbxMS21.MouseDown, pbxMS22.MouseDown, pbxMS23.MouseDown, pbxMS24.MouseDown, _
            pbxMS25.MouseDown, pbxMS26.MouseDown, pbxMS27.MouseDown, pbxMS28.MouseDown, pbxMS29.MouseDown, pbxMS30.MouseDown, pbxMS31.MouseDown, pbxMS32.MouseDown, _
            pbxMS33.MouseDown, pbxMS34.MouseDown, pbxMS35.MouseDown, pbxMS36.MouseDown, pbxMS37.MouseDown, pbxMS38.MouseDown, pbxMS39.MouseDown, pbxMS40.MouseDown
        ' The clicked box is stored before the button check. A right click therefore also selects
        ' the box that the menu handlers below act on.
        pbxClickBitmap = CType(sender, PictureBox)
        If e.Button <> MouseButtons.Left Then Exit Sub

        ' Shift with a left click toggles continuous capture. The capture rate is the interval of
        ' tmrAutoSave.
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
            mAutoSave = Not mAutoSave
            tmrAutoSave.Enabled = mAutoSave
            If mAutoSave Then sbrStatus2.Text = mMSG.Message(48)
            Exit Sub
        End If
        ' A plain left click copies one frame. The copy goes to the next slot in the rotation, not
        ' to the box that was clicked.
        CopyMonitorImage()
    End Sub

    '------------------------------------------------------------
    '   連続取込タイマー: モニタ画像を画面コピーへ順に写す
    '------------------------------------------------------------
    Private Sub tmrAutoSave_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAutoSave.Tick
        CopyMonitorImage()
    End Sub

    Private Sub CopyMonitorImage()
        ' If no frame has been shown yet, nothing is copied and the slot index stays the same.
        If pbxMonitor.Image Is Nothing Then Exit Sub
        ' New Bitmap makes a separate copy, so later frames and in-place rotation do not change
        ' the stored image.
        mpbxBitmap(mBitmapIndex).Image = New Bitmap(pbxMonitor.Image)
        ' The index wraps around and overwrites the oldest copy. For example, with 40 boxes, slot
        ' 39 is followed by slot 0.
        mBitmapIndex = (mBitmapIndex + 1) Mod mpbxBitmap.Length
    End Sub

    '------------------------------------------------------------
    '   画面コピーのメニュー: 名前を付けて保存
    '------------------------------------------------------------
    Private Sub cmnSaveAsImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnSaveAsImage.Click
        Dim SFD As New SaveFileDialog
        Dim fmt As Imaging.ImageFormat

        ' The check covers two cases: no box has been clicked yet, or the clicked box is empty.
        If pbxClickBitmap Is Nothing OrElse pbxClickBitmap.Image Is Nothing Then
            MsgBox(mMSG.Message(56), MsgBoxStyle.Information)
            Exit Sub
        End If
        With SFD
            .FileName = "*.bmp"
            .InitialDirectory = mImageFileFolder
            .Filter = "Bitmap(*.bmp)|*.bmp|JPEG(*.jpg)|*.jpg|PNG(*.png)|*.png"
            .Title = "Save Image File"
            .RestoreDirectory = True
            .CheckPathExists = True
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
        End With
        ' The format follows the extension typed, not the chosen filter. For example, "a.PNG" is
        ' lowered to ".png" and saved as PNG, while "a.gif" or a name without an extension is
        ' written as BMP under that name.
        Select Case LCase(Path.GetExtension(SFD.FileName))
            Case ".jpg", ".jpeg" : fmt = Imaging.ImageFormat.Jpeg
            Case ".png" : fmt = Imaging.ImageFormat.Png
            Case Else : fmt = Imaging.ImageFormat.Bmp
        End Select
        pbxClickBitmap.Image.Save(SFD.FileName, fmt)
        sbrStatus2.Text = mMSG.Message(46)
    End Sub

    '------------------------------------------------------------
    '   画面コピーのメニュー: コピー / 切り取り / 消去 / 全消去
    '------------------------------------------------------------
    Private Sub cmnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnCopy.Click
        If pbxClickBitmap Is Nothing OrElse pbxClickBitmap.Image Is Nothing Then Exit Sub
        Clipboard.SetImage(pbxClickBitmap.Image)
        sbrStatus2.Text = mMSG.Message(19)
    End Sub

    Private Sub cmnCopyClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnCopyClear.Click
        If pbxClickBitmap Is Nothing OrElse pbxClickBitmap.Image Is Nothing Then Exit Sub
        ' A cut puts the image on the clipboard first and then empties the box.
        Clipboard.SetImage(pbxClickBitmap.Image)
        pbxClickBitmap.Image = Nothing
        sbrStatus2.Text = mMSG.Message(19)
    End Sub

    Private Sub cmnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnClear.Click
        ' Clearing needs only a selected box, even if it is already empty.
        If pbxClickBitmap Is Nothing Then Exit Sub
        pbxClickBitmap.Image = Nothing
        sbrStatus2.Text = mMSG.Message(45)
    End Sub

    Private Sub cmnClearAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnClearAll.Click
        For Each pbx As PictureBox In mpbxBitmap
            pbx.Image = Nothing
        Next
        ' The index is reset so the next copy starts again at the first box.
        mBitmapIndex = 0
        sbrStatus2.Text = mMSG.Message(45)
    End Sub

End Class
