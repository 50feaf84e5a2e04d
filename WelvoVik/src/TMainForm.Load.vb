Option Strict Off
Option Explicit On

Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs a form method on the form's own thread, as Invoke needs for work that other threads
    ''' hand on (the streamed video frames).
    ''' </summary>
    Public Delegate Sub CallDelegate()

    '------------------------------------------------------------
    '   フォームのLoadイベント処理
    '
    '    機能　      : 1) 設定ファイル(INI)から言語と作業フォルダを読む
    '                : 2) メッセージ・構造体・コントロール配列を用意する
    '
    '------------------------------------------------------------
    Private Sub TMainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Common parent for the four default work folders; each default is used only when the INI
        ' file gives no path for that folder.
        Dim strDataFolder As String

        '設定ファイルと作業フォルダ
        mIniFileName = IO.Path.Combine(Application.StartupPath, "WelvoVik.ini")
        strDataFolder = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "WelvoVik")
        ' Each folder comes from its own key in the [Setting] section and is created if missing,
        ' so later file dialogs and saves can rely on it existing; a path typed into the INI file
        ' is also created.
        mImageFileFolder = GetFolderSetting("ImageFolder", IO.Path.Combine(strDataFolder, "Images"))
        mSettingFileFolder = GetFolderSetting("SettingFolder", IO.Path.Combine(strDataFolder, "Settings"))
        mMotFileFolder = GetFolderSetting("FirmwareFolder", IO.Path.Combine(strDataFolder, "Firmware"))
        mTempFileFolder = GetFolderSetting("TempFolder", IO.Path.Combine(strDataFolder, "Temp"))
        ' With an empty value, which is the default, the update-check timer below is never
        ' started.
        mcUpdateInformation = GetIniFile("Setting", "UpdateInformation", "", mIniFileName)

        '言語とメッセージ
        mLanguage = GetIniFile("Setting", "Language", "ENG", mIniFileName)
        mMSG = New TMessage
        ' Only the exact text JPN selects Japanese; ENG, a missing key or any other value falls
        ' back to English.
        If mLanguage = "JPN" Then
            mMSG.Location("ja")
        Else
            mMSG.Location("en")
        End If

        '構造体
        mMSS = New TstrSplicerMode
        mMSU = New TstrUtilityData
        mMSH = New TstrHeaterMode
        mMSM = New TstrMemory
        mMSF = New TstrFluidData
        mMSP = New TstrSecretData
        mMSE = New TstrEccMap
        mMSC = New TstrIcData
        ' All eight structures receive the same language code read from the INI file, in one pass,
        ' right after they are created.
        For Each st As TStructureBase In New TStructureBase() {mMSS, mMSU, mMSH, mMSM, mMSF, mMSP, mMSE, mMSC}
            st.mLanguage = mLanguage
        Next
        ' Taken from the utility structure right after it is built; the save routine indexes it by
        ' mDataSpliceModel to build the default file name.
        mModelName = mMSU.mSplicerName

        'Imagesタブのコントロール配列
        pbxImageX = New PictureBox() {pbxImageX01, pbxImageX02, pbxImageX03, pbxImageX04, pbxImageX05, pbxImageX06, pbxImageX07, pbxImageX08}
        ' Index n of every Images array refers to the same slot, 0 to 7, and the receive-images
        ' loop fills all of them together; each array must keep exactly eight entries to match
        ' that loop.
        pbxImageY = New PictureBox() {pbxImageY01, pbxImageY02, pbxImageY03, pbxImageY04, pbxImageY05, pbxImageY06, pbxImageY07, pbxImageY08}
        lblDate = New Label() {lblImage01, lblImage02, lblImage03, lblImage04, lblImage05, lblImage06, lblImage07, lblImage08}
        lblImageNo = New Label() {lblImageNo1, lblImageNo2, lblImageNo3, lblImageNo4, lblImageNo5, lblImageNo6, lblImageNo7, lblImageNo8}
        lbxError = New ListBox() {lbxImage01, lbxImage02, lbxImage03, lbxImage04, lbxImage05, lbxImage06, lbxImage07, lbxImage08}
        btnImage = New Button() {btnSaveImage01, btnSaveImage02, btnSaveImage03, btnSaveImage04, btnSaveImage05, btnSaveImage06, btnSaveImage07, btnSaveImage08}
        btnImageY = New Button() {btnSaveImageY01, btnSaveImageY02, btnSaveImageY03, btnSaveImageY04, btnSaveImageY05, btnSaveImageY06, btnSaveImageY07, btnSaveImageY08}

        'Error Reportタブのコントロール配列
        mpbxImageX = New PictureBox() {pbxErrImageX01, pbxErrImageX02, pbxErrImageX03, pbxErrImageX04, pbxErrImageX05, pbxErrImageX06, pbxErrImageX07, pbxErrImageX08}
        ' Position n in each Error Report array belongs to the n-th error page, so reordering one
        ' array alone would mix controls from different pages.
        mpbxImageY = New PictureBox() {pbxErrImageY01, pbxErrImageY02, pbxErrImageY03, pbxErrImageY04, pbxErrImageY05, pbxErrImageY06, pbxErrImageY07, pbxErrImageY08}
        mlblDate = New Label() {lblErrDate01, lblErrDate02, lblErrDate03, lblErrDate04, lblErrDate05, lblErrDate06, lblErrDate07, lblErrDate08}
        ' These are the lblImageNo01-style labels of the Error Report pages, distinct from the
        ' lblImageNo1-style labels used on the Images page.
        mlblImageNo = New Label() {lblImageNo01, lblImageNo02, lblImageNo03, lblImageNo04, lblImageNo05, lblImageNo06, lblImageNo07, lblImageNo08}
        mlbxError = New ListBox() {lbxErrText01, lbxErrText02, lbxErrText03, lbxErrText04, lbxErrText05, lbxErrText06, lbxErrText07, lbxErrText08}
        mbtnMail = New Button() {btnErrMail01, btnErrMail02, btnErrMail03, btnErrMail04, btnErrMail05, btnErrMail06, btnErrMail07, btnErrMail08}
        mtpgError = New TabPage() {tbpError1, tbpError2, tbpError3, tbpError4, tbpError5, tbpError6, tbpError7, tbpError8}
        mlblSaveDate = New Label() {lblSaveDate01, lblSaveDate02, lblSaveDate03, lblSaveDate04, lblSaveDate05, lblSaveDate06, lblSaveDate07, lblSaveDate08}
        mlblError = New Label() {lblError01, lblError02, lblError03, lblError04, lblError05, lblError06, lblError07, lblError08}

        'Monitorタブの画面コピー(左上から順に)
        mpbxBitmap = New PictureBox() {pbxMS01, pbxMS02, pbxMS03, pbxMS04, pbxMS05, pbxMS06, pbxMS07, pbxMS08, pbxMS09, pbxMS10, _
                                       pbxMS11, pbxMS12, pbxMS13, pbxMS14, pbxMS15, pbxMS16, pbxMS17, pbxMS18, pbxMS19, pbxMS20, _
                                       pbxMS21, pbxMS22, pbxMS23, pbxMS24, pbxMS25, pbxMS26, pbxMS27, pbxMS28, pbxMS29, pbxMS30, _
                                       pbxMS31, pbxMS32, pbxMS33, pbxMS34, pbxMS35, pbxMS36, pbxMS37, pbxMS38, pbxMS39, pbxMS40}

        'タブページの表示切替
        _tabPageManagerM = New TTabPageManager(tabMain)
        _tabPageManagerS = New TTabPageManager(tabSetting)
        _tabPageError = New TTabPageManager(tabError)

        ' Captured here in Load, so it holds the title the form opened with.
        mWindowTitle = Me.Text
        ' Passing components adds the tooltip to the form's container, so it is disposed with the
        ' form; it must exist before Control_Enter first runs.
        ToolTip1 = New ToolTip(components)
        'アップデート情報の確認(失敗したら3回まで再試行)
        If mcUpdateInformation <> "" Then
            ' The counter is loaded before the timer is enabled, so the first tick already sees
            ' the full count.
            mNetworkWaitCount = 3
            tmrUpdateCheck.Enabled = True
        End If
        btnReadExcelSetting.Visible = True

        'USB(スプライサ接続)
        BitmapInit()
        ' Created after BitmapInit; Me.Handle already exists during Load. The handlers are
        ' attached only once the object exists, so an Attached, Detached or PowerChanged event
        ' raised during construction reaches no handler.
        UsbSrv = New UsbClassCpp.SelnodorSy045Usb(Me.Handle)
        AddHandler UsbSrv.Attached, AddressOf UsbSrv_Attached
        AddHandler UsbSrv.Detached, AddressOf UsbSrv_Detached
        AddHandler UsbSrv.PowerChanged, AddressOf UsbSrv_PowerChanged
    End Sub

    '------------------------------------------------------------
    '   ボタン・タブページのEnterイベント処理
    '
    '    機能　      : フォーカスを得たコントロールの名前をステータスバーとツールチップに出す
    '------------------------------------------------------------
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            btARC.Enter, btHEAT.Enter, btRESET.Enter, btSET.Enter, btSTRM.Enter, btXY.Enter, _
            btnGetImages.Enter, btnCancelImage.Enter, btnGetSpliceResults.Enter, btnLoadMemoryExcel.Enter, btnSaveExcelMemory.Enter, _
            btnGetSetting.Enter, btnSendAll.Enter, btnSaveSetting.Enter, btnReadSetting.Enter, btnSaveExcelSetting.Enter, _
            pgbSpliceMode.Enter, tpgHeater.Enter, tpgOthers.Enter, _
            btnErrMail01.Enter, btnErrMail02.Enter, btnErrMail03.Enter, btnErrMail04.Enter, _
            btnErrMail05.Enter, btnErrMail06.Enter, btnErrMail07.Enter, btnErrMail08.Enter, btnGetErrorReport.Enter, _
            cmdbtnFile.Enter, cmdbtnGetInformation.Enter, cmdbtnUpg.Enter
        ' Every sender in the Handles list is a Control, so the cast holds; for a tab page, Text
        ' is its tab caption.
        Dim ctl As Control = CType(sender, Control)

        ' The colour is reset first, so the name shows in mForeColor whatever colour an earlier
        ' status message left.
        sbrStatus1.ForeColor = mForeColor
        sbrStatus1.Text = ctl.Text
        ' The tooltip is set again on each Enter, so it follows any change to the control's Text.
        ToolTip1.SetToolTip(ctl, ctl.Text)
    End Sub

    '------------------------------------------------------------
    '   作業フォルダの取得(INIの[Setting]、無ければ既定値)、無ければ作成する
    '------------------------------------------------------------
    Private Function GetFolderSetting(ByVal pKey As String, ByVal pDefault As String) As String
        Dim strFolder As String = GetIniFile("Setting", pKey, pDefault, mIniFileName)
        ' CreateDirectory also makes any missing parent folders, so the whole default tree under
        ' Documents is built on first run; the path is returned whether or not it had to be
        ' created.
        If Not IO.Directory.Exists(strFolder) Then IO.Directory.CreateDirectory(strFolder)
        Return strFolder
    End Function

End Class
