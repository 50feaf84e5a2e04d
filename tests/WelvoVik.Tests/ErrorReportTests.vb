Imports System.IO

''' <summary>
''' The Error Report tab through the form, against the splicer stand-in holding three error
''' records (slots 1, 2 and 5) with their images and logs.
''' </summary>
<Collection("Forms")>
Public Class ErrorReportTests
    Implements IDisposable

    Private ReadOnly mSplicer As New Splicer
    Private mForm As WelvoVik.TMainForm
    ''' <summary>
    ''' 132 bytes come before the error slots, then 8 slots of 30 bytes; slot s starts at 132 +
    ''' 30·(s−1), for example 252 for slot 5.
    ''' </summary>
    Private mRecords(132 + 240 - 1) As Byte
    ''' <summary>
    ''' 8 images of 76800 bytes; they are served as two halves of 307200 bytes (K21, K22), four
    ''' images each.
    ''' </summary>
    Private mImages(614399) As Byte

    Public Sub New()
        Ui.Run(Sub()
            mSplicer.Identity(2, "01.10", "SN1234567", 3)
            For Each slot In {1, 2, 5}
                Dim pos As Integer = 132 + 30 * (slot - 1)
                ' The day and the minute both take the slot number, so slot 5 reads "2024/07/05
                ' 09:15:00" as the first test expects.
                WelvoVik.MFunction.ConvertDate("2024/07/0" & slot & " 09:1" & slot & ":00", mRecords, pos)
                mRecords(pos + 6) = &H80                ' Loss
                mRecords(pos + 9) = &H2                 ' Motor Check
                ' Each image's first byte is its slot number, so the image packed into a report
                ' shows which slot it came from.
                mImages(76800 * (slot - 1)) = CByte(slot)
                Dim log(14215) As Byte
                ' Marking the first byte with the slot and the last with 99 lets the test find
                ' both ends of the 14216-byte log inside the report.
                log(0) = CByte(slot) : log(14215) = 99
                mSplicer.Put("K24" & slot, log)
            Next
            mSplicer.Put("K06", mRecords)
            mSplicer.Put("K21", mImages.Take(307200).ToArray())
            mSplicer.Put("K22", mImages.Skip(307200).ToArray())
               End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
            If mForm IsNot Nothing Then mForm.Close()
            mSplicer.Dispose()
               End Sub)
    End Sub

    Private Sub Connect()
        mSplicer.PlugIn()
        mForm = mSplicer.ConnectedForm()
        mForm.tabMain.SelectedTab = mForm.tabErrorReport
    End Sub

    <Fact>
    Public Sub ReportListsTheRecordsAndAFileIsWrittenForOne()
        Ui.Run(Sub()
            Connect()
            mForm.btnGetErrorReport.PerformClick()
            Assert.True(mForm.tabError.Visible)
            ' Only the filled slots 1, 2 and 5 get pages out of the eight the form has.
            Assert.Equal({"Error 1", "Error 2", "Error 5"}, mForm.tabError.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray())
            Assert.Equal("2024/07/05 09:15:00", mForm.lblErrDate05.Text)
            Assert.Equal({"Loss", "Motor Check"}, mForm.lbxErrText05.Items.Cast(Of String)().ToArray())
            ' 240×320 means the stored 320×240 image is shown turned a quarter.
            Assert.Equal(New Size(240, 320), mForm.pbxErrImageX05.Image.Size)

            ' The report is saved where the program's dialog opens: the desktop folder.
            Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            ' A fresh name keeps the test from touching files already on the desktop.
            Dim report As String = Path.Combine(desktop, "report-" & Guid.NewGuid().ToString("N") & ".err")
            Directory.CreateDirectory(desktop)
            mForm.tabError.SelectedTab = mForm.tbpError2
            ' Dialogs types the file name into the save dialog and presses its Save button.
            Using New Dialogs(Path.GetFileName(report))
                mForm.btnErrMail02.PerformClick()
            End Using

            Dim data() As Byte = File.ReadAllBytes(report)
            File.Delete(report)
            Assert.Equal("FSMDC", Text.Encoding.ASCII.GetString(data, 0, 5))
            Dim packed() As Byte = Nothing, plain() As Byte = Nothing
            Dim compress As New WelvoVik.TCompress
            Assert.True(WelvoVik.MSplicerFunc.SplicerFileCheck(False, data))
            ' An empty string from each step is taken as success; the shuffle is undone first,
            ' then the data is unzipped.
            Assert.Equal("", compress.ShuffleEX(data, packed, False, 3))
            Assert.Equal("", compress.GZipDecompress(packed, plain))
            Assert.Equal({2, 0, 2}, {plain(0), plain(1), plain(2)})
            ' Slot 2's record starts at 132 + 30 = 162 and sits at bytes 10–39 of the report.
            Assert.Equal(mRecords.Skip(162).Take(30), plain.Skip(10).Take(30))
            ' The log starts at 100, so its last byte is at 100 + 14215 = 14315.
            Assert.Equal({2, 99}, {plain(100), plain(100 + 14215)})
            ' The image follows the log at 14316, and it is the second 76800-byte image.
            Assert.Equal(mImages.Skip(76800).Take(76800), plain.Skip(14316))
            ' Once saved, the slot's page is emptied and its mail button hidden.
            Assert.Equal("", mForm.lblErrDate02.Text)
            Assert.False(mForm.btnErrMail02.Visible)

            mForm.btnGetErrorReport.PerformClick()
            ' Fetching again leaves out slot 2, the one just saved.
            Assert.Equal({"Error 1", "Error 5"}, mForm.tabError.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray())
               End Sub)
    End Sub

    <Fact>
    Public Sub NoRecordsAndNoSplicerAreSaid()
        Ui.Run(Sub()
            Array.Clear(mRecords, 0, mRecords.Length)
            mSplicer.Put("K06", mRecords)
            mSplicer.Identity(2, "01.10", "SN1234567", 0)
            Connect()
            Using answers As New Dialogs("OK")
                mForm.btnGetErrorReport.PerformClick()
                ' Dialogs reads the message box's text and answers it with "OK".
                Assert.Equal({"Error data does not exist"}, answers.Messages.ToArray())
            End Using
            Assert.False(mForm.tabError.Visible)

            mSplicer.Unplug()
            ' The click waits for the disconnect to be seen, or it would still find a connection
            ' and not give the message.
            Assert.True(Splicer.WaitFor(Function() Not mForm.Text.Contains("Connected")))
            Using answers As New Dialogs("OK")
                mForm.btnGetErrorReport.PerformClick()
                Assert.Equal({"Connection between PC and splicer cannot be confirmed."}, answers.Messages.ToArray())
            End Using
            Assert.False(mForm.tabError.Visible)
               End Sub)
    End Sub

End Class
