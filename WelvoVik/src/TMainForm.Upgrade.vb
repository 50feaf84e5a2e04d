Option Strict Off
Option Explicit On

Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------
    '   アップデート情報の確認
    '
    '    Parameters  : [I] Object  pModel              : モデル名
    '                : [I] String  pUpdateInformation  : アップデート情報(XML)のアドレス
    '                : [I] Boolean pCheck              : GetUpdateInformationへ
    '                : [I] Boolean pShow               : True=結果をメッセージで知らせる
    '    Return      : True=読めた  False=読めない
    '
    '    機能　      : 最新ファームウェアのバージョン・日付・サイズ・情報をUpgradeタブに表示し、
    '                : 接続中のスプライサより新しいかを知らせる
    '------------------------------------------------------------
    Private Function CheckUpdateInformation(ByVal pModel As Object, ByVal pUpdateInformation As String, ByVal pCheck As Boolean, ByVal pShow As Boolean) As Boolean
        Dim strNewest As String

        ' On failure, mGetUpdateInformation becomes False. cmdbtnUpg_Click checks this flag and
        ' refuses to download.
        If Not GetUpdateInformation(CStr(pModel), pUpdateInformation, pCheck, mLanguage) Then
            mGetUpdateInformation = False
            If pShow Then MsgBox(mMSG.Message(78) & vbCrLf & vbCrLf & mMSG.Message(79), MsgBoxStyle.Exclamation)
            Return False
        End If
        mGetUpdateInformation = True

        ' The newest firmware is the entry at mCurrentIdx of the arrays that GetUpdateInformation
        ' fills.
        strNewest = mFarmVirsion(mCurrentIdx)
        lblVersionValue.Text = strNewest
        lblDateValue.Text = mFarmDate(mCurrentIdx)
        lblSizeValue.Text = mFarmSize(mCurrentIdx)
        lblUpdateInformation.Text = mFarmInformation(mCurrentIdx)
        lblVersionNoD.Text = mVersionNo
        ' The firmware file lies beside the update information.
        mcMotFileURL = pUpdateInformation.Substring(0, pUpdateInformation.LastIndexOfAny(New Char() {"/"c, "\"c}) + 1) & mFarmFileName(mCurrentIdx)

        ' Versions are compared as text, not as numbers; for example, "1.10" counts as lower than
        ' "1.9". An empty device version, meaning no splicer version is known, never counts as
        ' newer.
        mNewUpdateInformation = Trim(mVersionNo) <> "" AndAlso strNewest > Trim(mVersionNo)
        If mNewUpdateInformation Then
            lblNewUtility.Text = mMSG.Message(90)
        Else
            lblNewUtility.Text = mMSG.Message(72)
        End If
        ' With pShow False, the result appears only in the labels.
        If pShow Then MsgBox(mMSG.Message(88) & vbCrLf & vbCrLf & lblNewUtility.Text, MsgBoxStyle.Information)
        Return True
    End Function

    '------------------------------------------------------------
    '   情報取得ボタンのClickイベント処理
    '------------------------------------------------------------
    Private Sub cmdbtnGetInformation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdbtnGetInformation.Click
        Me.Cursor = Cursors.WaitCursor
        ' The button always asks for the result to be shown, with pCheck True.
        CheckUpdateInformation(mModelCode, mcUpdateInformation, True, True)
        Me.Cursor = Cursors.Default
    End Sub

    '------------------------------------------------------------
    '   ファイル選択ボタンのClickイベント処理
    '
    '    機能　      : ファームウェアファイル(Sレコード)を読み、モデル・バージョン・サムを表示する
    '------------------------------------------------------------
    Private Sub cmdbtnFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdbtnFile.Click
        ' The form's shared dialog is reused, so the old file name is cleared first.
        OpenFileDialog.InitialDirectory = mMotFileFolder
        OpenFileDialog.FileName = ""
        If OpenFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        lblOpenData.Text = OpenFileDialog.FileName
        ' mLocalFile follows the read result. True makes the next upgrade use this file. A failed
        ' read sets it False, so the next upgrade downloads instead.
        MotFileOK = ReadFirmwareFile(OpenFileDialog.FileName)
        mLocalFile = MotFileOK
    End Sub

    '------------------------------------------------------------
    '   ファームウェアファイルを読む (True=読めた)
    '------------------------------------------------------------
    Private Function ReadFirmwareFile(ByVal pFileName As String) As Boolean
        Dim strModel As String = "", strVersion As String = ""
        Dim strSum8 As String = "", strSum32 As String = "", strStatus As String = ""

        Me.Cursor = Cursors.WaitCursor
        pgbFileOpen.Visible = True
        ' A nonzero result is an error, and strStatus then holds its text. The progress bar is
        ' visible only during the read.
        Dim ret As Long = MotFileRead(pFileName, strModel, strVersion, strSum8, strSum32, pgbFileOpen, strStatus, mLanguage)
        pgbFileOpen.Visible = False
        Me.Cursor = Cursors.Default
        If ret <> 0 Then
            lblVersionNoF.Text = strStatus
            MsgBox(mMSG.Message(26) & vbCrLf & vbCrLf & strStatus, MsgBoxStyle.Exclamation)
            Return False
        End If
        ' The file name and version are kept only on success. mOpenFirmVersion is what
        ' UpgradeSplicer compares against the device.
        mSelectModFileName = pFileName
        mOpenFirmVersion = Trim(TrimH00(strVersion))
        lblVersionNoF.Text = Trim(TrimH00(strModel)) & " / " & mOpenFirmVersion & " / " & strSum8 & " / " & strSum32
        Return True
    End Function

    '------------------------------------------------------------
    '   アップグレードボタンのClickイベント処理
    '
    '    機能　      : 選んだファイル、無ければアップデート情報の最新ファームウェアを
    '                : ダウンロードしてから、スプライサに書き込む
    '------------------------------------------------------------
    Private Sub cmdbtnUpg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdbtnUpg.Click
        ' No upgrade starts unless the USB drive is attached.
        If Not UsbDriveAttached Then
            MsgBox(mMSG.Message(73), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A file read successfully from disk skips the download and goes straight to the write.
        If mLocalFile Then
            UpgradeSplicer()
            Exit Sub
        End If
        If Not mGetUpdateInformation Then
            MsgBox(mMSG.Message(30), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The WebClient and its handlers are created once and reused for later downloads.
        If mWebClient Is Nothing Then
            mWebClient = New System.Net.WebClient
            AddHandler mWebClient.DownloadProgressChanged, AddressOf mWebClient_DownloadProgressChanged
            AddHandler mWebClient.DownloadFileCompleted, AddressOf mWebClient_DownloadFileCompleted
        End If
        ' The file is saved in mMotFileFolder under the firmware's own name, replacing any file of
        ' that name. The call returns at once, and the completion handler continues the work.
        mDownloadFileName = IO.Path.Combine(mMotFileFolder, mFarmFileName(mCurrentIdx))
        lblStatus.Text = mMSG.Message(89)
        prgUpgBar.Maximum = 100
        mWebClient.DownloadFileAsync(New Uri(mcMotFileURL), mDownloadFileName)
    End Sub

    Private Sub mWebClient_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
        ' ProgressPercentage runs from 0 to 100, matching the Maximum set above.
        prgUpgBar.Value = e.ProgressPercentage
    End Sub

    Private Sub mWebClient_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        prgUpgBar.Value = 0
        If e.Error IsNot Nothing Then
            lblStatus.Text = ""
            MsgBox(mMSG.Message(29) & vbCrLf & vbCrLf & e.Error.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        lblOpenData.Text = mDownloadFileName
        ' The downloaded file is read like a local one, and only a successful read goes on to the
        ' write. mLocalFile is not set here, so the next click downloads again.
        If ReadFirmwareFile(mDownloadFileName) Then UpgradeSplicer()
    End Sub

    '------------------------------------------------------------
    '   読んだファームウェアをスプライサに書き込む(確認あり、古い版は警告)
    '------------------------------------------------------------
    Private Sub UpgradeSplicer()
        Dim strMsg As String
        Dim strModel As String = "", strVersion As String = ""

        strMsg = mMSG.Message(82) & " : " & mVersionNo & vbCrLf & mMSG.Message(83) & " : " & mOpenFirmVersion & vbCrLf & vbCrLf
        ' This is also a text comparison. An older file adds the warnings 85 to 87 to the
        ' confirmation.
        If mOpenFirmVersion < Trim(mVersionNo) Then
            strMsg = strMsg & mMSG.Message(85) & vbCrLf & mMSG.Message(86) & vbCrLf & mMSG.Message(87)
        Else
            strMsg = strMsg & mMSG.Message(31)
        End If
        If MsgBox(strMsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        lblStatus.Text = mMSG.Message(40)
        ' Zero means success. UpgradeFirmware reports progress through lblStatus and prgUpgBar,
        ' and returns the new model and version through strModel and strVersion.
        If UpgradeFirmware(lblStatus, prgUpgBar, strModel, strVersion, mLanguage) <> 0 Then
            Me.Cursor = Cursors.Default
            ' On failure the status text is kept in the error label.
            lblErrorMSG.Text = lblStatus.Text
            MsgBox(mMSG.Message(93) & vbCrLf & vbCrLf & mMSG.Message(94) & vbCrLf & mMSG.Message(95) & vbCrLf & mMSG.Message(96), MsgBoxStyle.Critical)
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
        lblErrorMSG.Text = ""
        ' The device version becomes what UpgradeFirmware reported, so later comparisons use the
        ' new firmware.
        mVersionNo = Trim(TrimH00(strVersion))
        lblVersionNoD.Text = mVersionNo
    End Sub

End Class

