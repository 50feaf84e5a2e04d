' Supplies the user-facing message text in Japanese or English, looked up by number. The MSG enum
' gives each message a position from 0 to 99. Two parallel arrays of 100 strings hold the Japanese
' and the English text at those same positions. A new instance starts in Japanese. Location
' switches the language, and every later Message call reads the matching array. Any member added
' to MSG needs a string at the same position in both arrays, or Message fails for it.
Imports UsbClassCpp

''' <summary>
''' The language is kept per instance, so two instances can return different languages for the same
''' index.
''' </summary>
Public Class TMessage

    '=== メッセージテーブル ===
    Dim mLocation As String

    '=== メッセージインデックス ===
    ' メッセージはここからインデックスを
    ' 指定して取得する
    Public Enum MSG
        '=== V1.2.4.0 ===
        MSG0010
        ''' <summary>
        ''' MSG0010 takes the implicit value 0, so MSG0020 is 1. In general a member's value is its
        ''' number divided by 10, minus 1: MSG0540 is 53, which reads "Splicer turned on" in the
        ''' English table.
        ''' </summary>
        MSG0020
        MSG0030
        MSG0040
        MSG0050
        MSG0060
        MSG0070
        MSG0080
        MSG0090
        MSG0100
        MSG0110
        MSG0120
        MSG0130
        MSG0140
        MSG0150
        MSG0160
        MSG0170
        MSG0180
        MSG0190
        MSG0200
        ''' <summary>
        ''' MSG0210 is 20, the last member of the first group.
        ''' </summary>
        MSG0210

        '=== V1.2.6.0 ===
        MSG0220
        ''' <summary>
        ''' The group comment and the blank line do not restart numbering, so MSG0220 is 21 and
        ''' MSG0230 is 22, continuing the same sequence into both arrays.
        ''' </summary>
        MSG0230
        MSG0240
        MSG0250
        MSG0260
        MSG0270
        MSG0280
        MSG0290
        MSG0300
        MSG0310
        MSG0320
        MSG0330
        MSG0340
        MSG0350
        MSG0360
        MSG0370
        MSG0380
        MSG0390
        MSG0400
        MSG0410
        ''' <summary>
        ''' MSG0420 and MSG0430 together make one confirmation: a statement that the mode will be
        ''' reset, followed by the question asking whether that is acceptable.
        ''' </summary>
        MSG0420
        MSG0430
        MSG0440
        MSG0450
        MSG0460
        MSG0470
        MSG0480
        MSG0490
        MSG0500
        MSG0510
        MSG0520
        MSG0530
        MSG0540
        MSG0550
        MSG0560
        MSG0570
        MSG0580
        MSG0590
        MSG0600
        MSG0610
        MSG0620
        MSG0630
        MSG0640
        ''' <summary>
        ''' MSG0650 and MSG0910 map to identical Japanese text but different English text, so the
        ''' Japanese output alone does not show which index was used.
        ''' </summary>
        MSG0650
        MSG0660
        MSG0670
        MSG0680
        MSG0690
        MSG0700
        MSG0710
        MSG0720
        MSG0730
        MSG0740
        ''' <summary>
        ''' MSG0750 introduces a connection procedure, and MSG0760 to MSG0780 hold its three
        ''' numbered steps. Each step is its own entry, so showing the whole procedure takes four
        ''' indices.
        ''' </summary>
        MSG0750
        MSG0760
        MSG0770
        MSG0780
        MSG0790
        MSG0800
        MSG0810
        MSG0820
        MSG0830
        MSG0840
        MSG0850
        ''' <summary>
        ''' MSG0860, MSG0870 and MSG0880 hold one warning split over three entries: two sentence
        ''' fragments and then the closing question. A complete prompt needs all three indices in
        ''' order.
        ''' </summary>
        MSG0860
        MSG0870
        MSG0880
        MSG0890
        MSG0900
        MSG0910
        ''' <summary>
        ''' MSG0920 and MSG0930 are the two halves of one sentence, split mid-clause in both
        ''' languages.
        ''' </summary>
        MSG0920
        MSG0930
        MSG0940
        ''' <summary>
        ''' MSG0950 to MSG0970 form one recovery instruction spread over three consecutive entries.
        ''' </summary>
        MSG0950
        MSG0960
        MSG0970
        MSG0980
        MSG0990
        ''' <summary>
        ''' MSG1000 is 99, the last index. Both arrays have exactly 100 entries, so 99 is the
        ''' highest value Message accepts.
        ''' </summary>
        MSG1000
    End Enum

    '=== メッセージテーブル ===
    ' 日本語
    Dim jaMessageTable() As String = New String() { _
                    "データ変換処理でエラーが発生しました。(ByteToStructTable)", _
                    "データ変換処理でエラーが発生しました。(GridToStructTabl)", _
                    "データ変換処理でエラーが発生しました。(StructTableToByte)", _
                    "データ変換処理でエラーが発生しました。", _
                    "イメージの保存でエラーが発生しました。", _
                    "表示処理でエラーが発生しました。", _
                    "インターネットに接続してください。", _
                    "データをファイルに保存しました。", _
                    "接続エラーが発生しました。", _
                    "再度実行してください。", _
                    "接続結果はありません。", _
                    "入力エラー", _
                    "クリップボードが空です。", _
                    "ペースト位置が誤りです。", _
                    "設定条件がエラーです。", _
                    "設定条件をペーストしました。", _
                    "エラーがあります。", _
                    "設定条件を送信できません。", _
                    "設定条件を保存できません。", _
                    "クリップボードにコピーしました", _
                    "接続モードを融着接続機に送信しました。", _
                    "設定条件を融着接続機に送信しました。", _
                    "加熱モードを融着接続機に送信しました。", _
                    "全設定条件を融着接続機に送信しました。", _
                    "しばらくお待ちください。", _
                    "通信状態です。", _
                    "更新データの読み込みに失敗しました。", _
                    "更新データを選択してください。", _
                    "更新データにエラーがあります。", _
                    "データのダウンロード中にエラーが発生しました。", _
                    "更新データが選択されていません。", _
                    "更新しますか。", _
                    "終了してよろしいですか。", _
                    "イメージはありません。", _
                    "データの読み込みでエラーが発生しました。", _
                    "解凍エラーが発生しました。", _
                    "コード処理でエラーが発生しました。", _
                    "圧縮エラーが発生しました。", _
                    "データのフォーマットが違います。", _
                    "更新モードを確認しました。", _
                    "インストールを完了しました。", _
                    "このモードの全ての項目が初期化されます。", _
                    "よろしいですか？", _
                    "通信処理でエラーが発生しました。", _
                    "プログラムを再起動してください。", _
                    "イメージをクリアしました。", _
                    "イメージを保存しました。", _
                    "動画転送を初期化しました。", _
                    "自動保存開始", _
                    "リプレイ開始", _
                    "動画転送開始", _
                    "動画転送終了", _
                    "動画転送エラー", _
                    "融着接続機がオンになりました。", _
                    "融着接続機がオフになりました。", _
                    "更新情報があります。", _
                    "イメージデータはありません。", _
                    "エラー情報が融着接続機に記録されています。", _
                    "融着機に記録されているエラーデータを全て削除しますか？", _
                    "内容を取得しますか？", _
                    "データを集約したファイルを作成します。", _
                    "このファイルをメールに添付して代理店に送付してください。", _
                    "本ソフトウエアの更新を行ないます。", _
                    "融着接続機のファームウェアはインストールされません。", _
                    "融着接続機のファームウェアの新しい更新があります。", _
                    "新しいファームウェアをインストールしますか。", _
                    "融着接続機の設定を上書きしますか？", _
                    "接続結果を保存しました。", _
                    "融着機の画面を""準備ＯＫ""画面にしてください。", _
                    "エラー報告ファイルを作成しました。", _
                    "エラー報告ファイルを作成していないエラーデータはありません。", _
                    "エラーデータはありません。", _
                    "融着接続機のファームウェアは最新です。", _
                    "融着接続機が接続されていません。", _
                    "下記の手順で融着接続機とPCを接続し、ＯＫをクリックしてください。", _
                    "①融着接続機とPCをUSBケーブルで接続する。", _
                    "②融着接続機の電源を入れる。", _
                    "③ＲＥＡＤＹになるのを確認する。", _
                    "インターネットサイトに接続できません。", _
                    "インターネットの接続状況を確認してください。", _
                    "最新のファームウェアをインストールしています。", _
                    "続けてファームウェアをインストールできます。", _
                    "現在のファームウェアのバージョン", _
                    "最新のファームウェアのバージョン", _
                    "既に最新のファームウェアがインストールされています。", _
                    "古いバージョンのファームウェアをインストールすると、", _
                    "融着接続機の動作に問題が発生する可能性があります。", _
                    "続行しますか?", _
                    "インターネットからファームウェアの更新情報を取得しました。", _
                    "ファームウェアをダウンロードしています...", _
                    "融着接続機のファームウェアの新しい更新があります。", _
                    "この処理を実行するためには、最新のファームウェアが", _
                    "融着接続機にインストールされていることが必要です。", _
                    "融着接続機のアップグレードに失敗しました。", _
                    "一度、融着接続機の電源を切りResetボタンを押しながら融着接続機の電源を入れてください。", _
                    "融着接続機の画面に SOFTWARE UPDATE MODE と表示されていることを", _
                    "確認してから再度アップグレードを実施してください。", _
                    "MSG0980", _
                    "MSG0990", _
                    "MSG1000" _
                                                    }

    '=== メッセージテーブル ===
    ' 英語
    Dim enMessageTable() As String = New String() { _
                    "Conversion Error occurred(ByteToStructTable)", _
                    "Conversion Error occurred(GridToStructTabl)", _
                    "Conversion Error occurred(StructTableToByte)", _
                    "Conversion Error occurred", _
                    "Image data save error", _
                    "Error occured at showing message", _
                    "Connect the PC to the Internet.", _
                    "All data are saved", _
                    "Connection error occurred", _
                    "Try it again", _
                    "Splice results does not exist", _
                    "Input Error", _
                    "Clipboard is empty", _
                    "Paste position error", _
                    "Setting error", _
                    "Pasted settings", _
                    "There is/are error(s)", _
                    "Cannot send settings", _
                    "Cannot save settings", _
                    "Copied it to the clipboard", _
                    "Send splice mode settings to the splicer", _
                    "Send utility settings to the splicer", _
                    "Send heater mode settings to the splicer", _
                    "Send all of settings to the splicer.", _
                    "Please wait for a while.", _
                    "Communication is in progress.", _
                    "Update data open error", _
                    "Select an update data.", _
                    "Inconsistency found in update data", _
                    "Error occurred during download", _
                    "No update data is selected", _
                    "Do you update it?", _
                    "Do you want to exit?", _
                    "Images does not exist", _
                    "Data read error", _
                    "Decompress error occurred", _
                    "Coding error occurred", _
                    "Compress error occurred", _
                    "Data format error", _
                    "Update mode confirmed", _
                    "Completed", _
                    "All parameters in this mode will be reset to the original factory values.", _
                    "Is it ok?", _
                    "Communication error", _
                    "Please restart this software", _
                    "The image is removed", _
                    "The image is saved", _
                    "Video streaming initialized", _
                    "Sequential Capture Started", _
                    "Replay Started", _
                    "Video streaming started", _
                    "Video streaming terminated", _
                    "Video streaming error", _
                    "Splicer turned on", _
                    "Splicer turned off", _
                    "There is update information", _
                    "Image data does not exist", _
                    "There is/are error data in the memory of the splicer.", _
                    "Do you remove all of error data in the splicer?", _
                    "Do you download the data?", _
                    "I make the file which gathered data.", _
                    "Attach this file to an e-mail message and then send it to the distributor.", _
                    "VALBEVIK Data Connection will update VALBEVIK Data Connection itself.", _
                    "The firmware of the splicer will not be installed at this time.", _
                    "There is a new firmware update for splicers.", _
                    "Do you install the new firmware? ", _
                    "Overwrite settings of the splicer?", _
                    "Splice results have been saved", _
                    "Set the splicer to ""READY"" status", _
                    "The error report has been created.", _
                    "There is no error data that has been used to create its error report file.", _
                    "Error data does not exist", _
                    "The firmware of the splicer is up to date.", _
                    "Connection between PC and splicer cannot be confirmed.", _
                    "Please make a connection between PC and the splicer by the following procedure. Then click [OK].", _
                    "(1) Connect PC and splicer by an USB cable.", _
                    "(2) Turn on the splicer.", _
                    "(3) Wait until ""READY"" status message appears.", _
                    "Cannot connect to the Internet site.", _
                    "Please check the internet connection.", _
                    "Installing the new firmware...", _
                    "You can continue to install the firmware.", _
                    "The version of the present firmware", _
                    "The version of the new firmware", _
                    "The firmware has already been updated with the latest version.", _
                    "The old version of firmware may cause", _
                    "some troubles to the splicer.", _
                    "Do you install the firmware anyway?", _
                    "Information of the latest firmware has been received from the Internet site.", _
                    "Now downloading the firmware...", _
                    "New version of firmware for splicers is available now.", _
                    "The latest firmware should be installed to the splicer", _
                    "in order to execute this function.", _
                    "Upgrade has failed.", _
                    "Please turn off the Splicer and then turn on the Splicer with pressing RESET button.", _
                    "Please confirm that the Splicer indicates SOFTWARE UPGRADE MODE.", _
                    "Then upgrade the Splicer again", _
                    "MSG0980", _
                    "MSG0990", _
                    "MSG1000" _
                                                    }

    ''' <summary>
    ''' Japanese is the default until Location is called.
    ''' </summary>
    Public Sub New()
        mLocation = "ja"
    End Sub

    '=== ロケーションの設定 ===
    Public Sub Location(ByVal pLocation As String)
        ' The value is stored without any check. Only a value equal to "ja" selects Japanese.
        ' Every other string, including "en" and Nothing (which VB compares as an empty string),
        ' selects English.
        mLocation = pLocation
    End Sub

    '=== メッセージの取得 ===
    Public Function Message(ByVal pMessageIndex As Integer) As String
        ' The language is re-read on every call, so a Location change affects all later messages
        ' without rebuilding anything.
        If mLocation = "ja" Then
            ' pMessageIndex is used directly as the array position. A value outside 0 to 99 raises
            ' IndexOutOfRangeException rather than returning a default text.
            Message = jaMessageTable(pMessageIndex)
        Else
            ' This indexes the English table the same way. Because the arrays are parallel,
            ' MSG0090 (value 8) yields "接続エラーが発生しました。" in Japanese or "Connection error occurred"
            ' in English.
            Message = enMessageTable(pMessageIndex)
        End If
    End Function

End Class
