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

        If Not GetUpdateInformation(CStr(pModel), pUpdateInformation, pCheck, mLanguage) Then
            If pShow Then MsgBox(mMSG.Message(78) & vbCrLf & vbCrLf & mMSG.Message(79), MsgBoxStyle.Exclamation)
            Return False
        End If
        mGetUpdateInformation = True

        strNewest = mFarmVirsion(mCurrentIdx)
        lblVersionValue.Text = strNewest
        lblDateValue.Text = mFarmDate(mCurrentIdx)
        lblSizeValue.Text = mFarmSize(mCurrentIdx)
        lblUpdateInformation.Text = mFarmInformation(mCurrentIdx)
        lblVersionNoD.Text = mVersionNo
        ' The firmware file lies beside the update information.
        mcMotFileURL = pUpdateInformation.Substring(0, pUpdateInformation.LastIndexOfAny(New Char() {"/"c, "\"c}) + 1) & mFarmFileName(mCurrentIdx)

        mNewUpdateInformation = Trim(mVersionNo) <> "" AndAlso strNewest > Trim(mVersionNo)
        If mNewUpdateInformation Then
            lblNewUtility.Text = mMSG.Message(90)
        Else
            lblNewUtility.Text = mMSG.Message(72)
        End If
        If pShow Then MsgBox(mMSG.Message(88) & vbCrLf & vbCrLf & lblNewUtility.Text, MsgBoxStyle.Information)
        Return True
    End Function

End Class
