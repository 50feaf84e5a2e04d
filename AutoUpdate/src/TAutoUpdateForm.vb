''' <summary>
''' Replaces the main program with a downloaded updater. The HTTPS address passed as the first
''' argument is fetched into a temp folder, restored with TCompress.ShuffleEX and expanded with
''' GZipDecompress. The result is written as ValbevikDownloader.exe beside this program and started
''' once WelvoVik.exe has been renamed to a dated backup. All of it runs once from tmrStart, which
''' Load enables, and each failure shows a message and closes the form.
''' </summary>
Public Class TAutoUpdateForm
    Inherits System.Windows.Forms.Form

    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)

    Public Sub New()
        MyBase.New()

        '
        ' Windows フォーム デザイナ サポートに必要です。
        '
        InitializeComponent()

        '
        ' InitializeComponent() 呼び出しの後で初期化処理を追加します。
        '
    End Sub

    Private Sub TAutoUpdateForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The update work is deferred to tmrStart, so Load returns and the form can appear before
        ' the download begins.
        tmrStart.Enabled = True
    End Sub

    Private Sub tmrStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStart.Tick
        Dim strValbevikDownloaderGz As String
        Dim strValbevikDownloaderExe As String
        Dim strDownloadAddress As String
        Dim strExeFolder As String
        Dim strArgs() As String
        Dim wc As New System.Net.WebClient()

        tmrStart.Enabled = False
        strDownloadAddress = ""

        Try
            ' Element 0 is the program's own path, so at least one argument is needed, and element
            ' 1 is taken as the download address.
            strArgs = System.Environment.GetCommandLineArgs()

            ' 引数の数がおかしい時（たとえば引数がないとき）はやり直し
            If UBound(strArgs) < 1 Then
                Me.Close()
                Exit Sub
            End If

            strDownloadAddress = strArgs(1)
            ' The download is run, so it comes only over HTTPS, whose certificate proves the server.
            If Not strDownloadAddress.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                MsgBox("Update is Error" & vbCrLf & vbCrLf & strDownloadAddress)
                Me.Close()
                Exit Sub
            End If

            strExeFolder = System.IO.Path.GetDirectoryName(Application.ExecutablePath)

            Dim strTempFileFolder As String
            strTempFileFolder = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "Elnozo", "TempFiles")
            If System.IO.Directory.Exists(strTempFileFolder) = False Then
                System.IO.Directory.CreateDirectory(strTempFileFolder)
            End If
            strValbevikDownloaderGz = strTempFileFolder & "\ValbevikDownloader.gz"
            strValbevikDownloaderExe = strExeFolder & "\ValbevikDownloader.exe"
            If System.IO.File.Exists(strValbevikDownloaderExe) Then
                Try
                    ' Removes a stale downloader before the download. A delete failure is ignored,
                    ' and the later File.WriteAllBytes overwrites the file anyway.
                    System.IO.File.Delete(strValbevikDownloaderExe)
                Catch ex As Exception

                End Try
            End If

            Try
                wc.DownloadFile(strDownloadAddress, strValbevikDownloaderGz)
            Catch
                Dim lngTick As Integer

                lngTick = System.Environment.TickCount()
                ' After a failed download, the popup closes itself after 10 s. If OK is clicked
                ' earlier, the rest of the 10 s is slept, e.g. a click after 3000 ms gives
                ' Sleep(7000), so the retry comes about 10 s after the failure either way.
                If CreateObject("WScript.Shell").Popup("Download is retried.", 10, "AutoUpdate", MessageBoxButtons.OK) = MsgBoxResult.Ok Then
                    Dim lngTickNow As Integer
                    lngTickNow = System.Environment.TickCount()
                    If (10000 - (lngTickNow - lngTick)) > 0 Then
                        Sleep(10000 - (lngTickNow - lngTick))
                    End If
                End If
                Try
                    wc.DownloadFile(strDownloadAddress, strValbevikDownloaderGz)
                Catch ex2 As Exception
                    MsgBox("Update is Error" & vbCrLf & vbCrLf & ex2.Message)
                    Me.Close()
                    Exit Sub
                End Try
            End Try

            Dim classCp As New TCompress

            Dim byDownloader As Byte() = Nothing
            Dim strError As String
            Dim bySrc() As Byte = classCp.ReadFileStream(strValbevikDownloaderGz)
            Dim byZipped() As Byte = Nothing
            ' False checks the header, whose key byte must be 3, then the length and the byte sum,
            ' and restores the GZip bytes.
            strError = classCp.ShuffleEX(bySrc, byZipped, False, 3)
            If strError <> "" Then
                MsgBox("Shuffle Error")
                classCp = Nothing
                Me.Close()
                Exit Sub
            End If
            strError = classCp.GZipDecompress(byZipped, byDownloader)
            If strError <> "" Then
                MsgBox("Decompress Error")
                classCp = Nothing
                Me.Close()
                Exit Sub
            End If
            classCp.WriteFileStream(strValbevikDownloaderExe, byDownloader)
            classCp = Nothing

            System.IO.File.Delete(strValbevikDownloaderGz)

            Dim oldPath As String
            Dim newPath As String
            oldPath = strExeFolder & "\WelvoVik.exe"
            newPath = oldPath & Now.ToString(".yyyyMMdd")

            Try
                ' Clears a backup left by an earlier run on the same day, since File.Move fails
                ' when its target exists. Any error here is ignored.
                System.IO.File.Delete(newPath)
            Catch ex As Exception

            End Try

            System.IO.File.Move(oldPath, newPath)
            ' Move throws if WelvoVik.exe is missing, which the outer Catch turns into the
            ' AutoUpdate error, so the downloader starts only after a successful rename.
            System.Diagnostics.Process.Start(strValbevikDownloaderExe)

            Me.Close()
        Catch ex As Exception
            MsgBox("AutoUpdate is Error")
            Me.Close()
            Exit Sub
        Finally
            wc.Dispose()
        End Try

    End Sub
End Class
