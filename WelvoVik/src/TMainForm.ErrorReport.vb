Option Strict Off
Option Explicit On

Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------
    '   エラー情報の読込と表示
    '
    '    Parameters  : [I] Boolean pShow : True=8ページに表示する
    '    Return      : False=読込成功  True=読込失敗
    '
    '    機能　      : 1) エラーレコード(GetMSFdata)と画像(GetMICdata)を読む
    '                : 2) 各ページに日付・エラー名・X/Y画像・スロット番号を表示する
    '------------------------------------------------------------
    Private Function ShowErrorInformation(ByVal pShow As Boolean) As Boolean
        Dim nIndex As Integer
        Dim strDate As String
        ' Holds one slot's image, copied out of the shared image buffer for each record.
        Dim nImage(mMSF.mImageSize - 1) As Byte
        Dim bmp As New TSelnodorBitmap

        Me.Cursor = Cursors.WaitCursor
        ' Both readers return True on failure. The record read shows a message only when pShow is
        ' set, while the image read fails silently.
        If MSplicerFunc.GetMSFdata(mMSF.mBuffer) Then
            Me.Cursor = Cursors.Default
            If pShow Then MsgBox(mMSG.Message(73), MsgBoxStyle.Exclamation)
            Return True
        End If
        If MSplicerFunc.GetMICdata(mMSF.mImageBuffer) Then
            Me.Cursor = Cursors.Default
            Return True
        End If
        ' ByteToStructTable parses mBuffer for the connected model, so the model must be set
        ' first.
        mMSF.mSplicerModel = mSpliceModel
        If mMSF.ByteToStructTable() Then
            Me.Cursor = Cursors.Default
            Return True
        End If

        If pShow Then
            For nIndex = 0 To 7
                ' The 1-based Tag tells btnErrMail_Click which log page and image offset to use.
                mbtnMail(nIndex).Tag = nIndex + 1
                mlbxError(nIndex).Items.Clear()
                ' Item 1 holds the record date, items 2 and 3 the fiber and diagnostic error
                ' codes, and item 4 the image number.
                strDate = mMSF.mcCheckItem(1).Value(nIndex)
                ' A slot without a record is all zero, which reads as this date.
                If strDate = "2000/00/00 00:00:00" Then
                    mlblDate(nIndex).Text = ""
                    mlblImageNo(nIndex).Text = "Image No."
                    mpbxImageX(nIndex).Image = Nothing
                    mpbxImageY(nIndex).Image = Nothing
                    mtpgError(nIndex).Text = "No Error"
                Else
                    mlblDate(nIndex).Text = strDate
                    mlblImageNo(nIndex).Text = "Image No." & mMSF.mcCheckItem(4).Value(nIndex)
                    For Each strName As String In mMSF.GetFiberError(mMSF.mcCheckItem(2).Value(nIndex))
                        If strName <> "" Then mlbxError(nIndex).Items.Add(strName)
                    Next
                    For Each strName As String In mMSF.GetDiagnosticTestError(mMSF.mcCheckItem(3).Value(nIndex))
                        If strName <> "" Then mlbxError(nIndex).Items.Add(strName)
                    Next
                    ' Slot images lie back to back, so slot index 2 starts at 2 * mImageSize.
                    Array.Copy(mMSF.mImageBuffer, mMSF.mImageSize * nIndex, nImage, 0, mMSF.mImageSize)
                    ' The same image bytes are drawn twice, with selector 0 for the X box and 1
                    ' for the Y box.
                    mpbxImageX(nIndex).Image = bmp.MemImage16To24rgbBmp(nImage, True, 0)
                    mpbxImageY(nIndex).Image = bmp.MemImage16To24rgbBmp(nImage, True, 1)
                    mtpgError(nIndex).Text = "Error " & (nIndex + 1).ToString
                    mbtnMail(nIndex).Visible = True
                End If
            Next
        End If
        ' Also reached on success with pShow False, which leaves the parsed tables filled but the
        ' pages untouched.
        Me.Cursor = Cursors.Default
        Return False
    End Function

End Class
