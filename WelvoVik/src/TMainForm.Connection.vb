Option Strict Off
Option Explicit On

Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The USB-attached dialog, shown when a splicer has been identified.
    ''' </summary>
    Private TDialog As TMessegeDialog

    '------------------------------------------------------------
    '   USB接続イベント処理
    '
    '    機能　      : 接続イベントはデバイスの準備前に来るので、スプライサ情報は
    '                : tmrModelCheckで読む
    '------------------------------------------------------------
    Private Sub UsbSrv_Attached()
        UsbDriveAttached = True
        UsbDriveDetached = False
        sbrStatus2.Text = mMSG.Message(53)
        tmrModelCheck.Enabled = True
    End Sub

    '------------------------------------------------------------
    '   USB切断イベント処理
    '------------------------------------------------------------
    Private Sub UsbSrv_Detached()
        UsbDriveAttached = False
        UsbDriveDetached = True
        tmrModelCheck.Enabled = False
        ' Zeroing the model tells other handlers that no splicer is connected. For example,
        ' btnReadExcelSetting_Click skips its model match when mSpliceModel is 0.
        mSpliceModel = 0
        mDataSpliceModel = 0
        mSerialNo = ""
        mVersionNo = ""
        mErrorInformation = 0
        sbrStatus2.Text = mMSG.Message(54)
        ' Restores the plain title that tmrModelCheck_Tick extended with the model and serial
        ' number.
        Me.Text = mWindowTitle
        btnGetSetting.Visible = False
        btnSendAll.Visible = False
        pnlMenuImage.Visible = False
    End Sub

    '------------------------------------------------------------
    '   電源状態変化イベント処理(切断と同じ)
    '------------------------------------------------------------
    Private Sub UsbSrv_PowerChanged()
        ' A power change clears everything as a detach does but leaves the driver loaded. Only a
        ' new attach starts another model read.
        UsbSrv_Detached()
    End Sub

    '------------------------------------------------------------
    '   フォーム終了時、USBドライバを解放する
    '------------------------------------------------------------
    Private Sub TMainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        tmrModelCheck.Enabled = False
        ' The driver is released only if UsbSrv was created.
        If UsbSrv IsNot Nothing Then UsbSrv.UninitDriver()
        UsbDriveAttached = False
    End Sub

    '------------------------------------------------------------
    '   スプライサ情報(モデル・シリアル番号・バージョン)の読込
    '
    '    機能　      : 読めなければ次のTickで再度読む
    '------------------------------------------------------------
    Private Sub tmrModelCheck_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrModelCheck.Tick
        Dim strMsg As String

        ' The timer is stopped on entry and re-armed only after a failed read. Reads therefore
        ' never overlap, and polling stops once a detach clears UsbDriveAttached.
        tmrModelCheck.Enabled = False
        If Not UsbDriveAttached Then Exit Sub

        ' -99 is a marker: if GetSpliceModel leaves it unchanged, the read failed and the next
        ' tick retries.
        mSpliceModel = -99
        MSplicerFunc.GetSpliceModel(mSpliceModel, mLocate, mVersionNo, mSerialNo, mErrorInformation)
        If mSpliceModel = -99 Then
            tmrModelCheck.Enabled = True
            Exit Sub
        End If

        ' The data model follows the connected splicer, so workbooks read later must match it.
        mDataSpliceModel = mSpliceModel
        mModelCode = mModelName(mSpliceModel)
        lblVersionNoD.Text = mVersionNo
        strMsg = ""
        ' The serial part appears only when mSerialNo is not blank after trimming.
        If Trim(mSerialNo) <> "" Then
            strMsg = "  [ S/N " & Trim(mSerialNo) & " ] "
        End If
        Me.Text = mWindowTitle & "  - " & mModelName(mSpliceModel) & strMsg & " Connected -"

        btnGetSetting.Visible = True
        pnlMenuImage.Visible = True

        ' mShowErrDialog lets btnGetErrorReport_Click close this dialog before it shows the error
        ' records.
        TDialog = New TMessegeDialog
        TDialog.Show(Me)
        mShowErrDialog = True
    End Sub

End Class
