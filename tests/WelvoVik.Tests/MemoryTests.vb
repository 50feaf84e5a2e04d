Imports System.IO

''' <summary>
''' The Memory tab's jobs through the form, against the splicer stand-in holding 450 splice
''' results (three pages) and eight images made here.
''' </summary>
<Collection("Forms")>
Public Class MemoryTests
    Implements IDisposable

    Private ReadOnly mSplicer As New Splicer
    Private mForm As WelvoVik.TMainForm

    Public Sub New()
        Ui.Run(Sub()
            mSplicer.Identity(2, "01.10", "SN1234567")
            SettingsData.Load(mSplicer)
            ' The count is sent as four ASCII characters with a leading space.
            mSplicer.Put("K23", Text.Encoding.ASCII.GetBytes(" 450"))
            ' Each splice result is a 478-byte record.
            Dim results(450 * 478 - 1) As Byte
            For n As Integer = 0 To 449
                ' The day cycles 1–28. For the last result, 449 Mod 28 = 1 gives day 02, which is
                ' what column 452 expects.
                WelvoVik.MFunction.ConvertDate("2024/05/" & (1 + n Mod 28).ToString("00") & " 12:00:00", results, n * 478)
                ' Codes 5 and 7 are the SettingsData code records named SM and NZ. Even n gives
                ' SM, so result 0 is SM and result 449 is NZ.
                results(n * 478 + 7) = CByte(If(n Mod 2 = 0, 5, 7))
                ' The short written here shows as n/100, for example 449 as "4.49".
                WelvoVik.MFunction.ConverShort(CShort(n), results, n * 478 + 8)
            Next
            ' Each tuple gives the key suffix, the first result and the count: 200, 200 and 50,
            ' which together cover all 450.
            For Each page In {Tuple.Create("00010200", 0, 200), Tuple.Create("02010400", 200, 200), Tuple.Create("04010450", 400, 50)}
                Dim data(page.Item3 * 478 - 1) As Byte
                Array.Copy(results, page.Item2 * 478, data, 0, data.Length)
                mSplicer.Put("K11" & page.Item1, data)
            Next
            For n As Integer = 1 To 8
                ' The image is followed by a 30-byte record.
                Dim image(76800 + 30 - 1) As Byte
                ' For n = 8 this is &H8F: level 8 at (0,0), shown as 136.
                image(0) = CByte(n * 16 + 15)                       ' X view: pixel (0,0) level n, (1,0) white
                image(38400) = &HF0                                 ' Y view: pixel (0,0) white
                WelvoVik.MFunction.ConvertDate("2024/06/0" & n & " 08:30:00", image, 76800)
                image(76806) = &H80                                 ' fiber error: Loss
                ' Image 8 therefore reads "Image No.28".
                image(76811) = CByte(20 + n)                        ' image number
                mSplicer.Put("K12" & n, image)
            Next
            mSplicer.PlugIn()
            mForm = mSplicer.ConnectedForm()
            WelvoVik.MFunction.mSettingFileFolder = mSplicer.Folder
            WelvoVik.MFunction.mImageFileFolder = mSplicer.Folder
            mForm.tabMain.SelectedTab = mForm.tabSpliceResult
               End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
            mForm.Close()
            mSplicer.Dispose()
               End Sub)
    End Sub

    Private Sub CheckResults()
        ' 3 leading columns plus 450 results, so result n sits in column n + 3, from 3 up to 452.
        Assert.Equal(453, mForm.fgrMemory.Cols.Count)
        Assert.Equal({"2024/05/01 12:00:00", "SM", "0.00"}, {mForm.fgrMemory(1, 3), mForm.fgrMemory(2, 3), mForm.fgrMemory(3, 3)})
        Assert.Equal({"2024/05/02 12:00:00", "NZ", "4.49"}, {mForm.fgrMemory(1, 452), mForm.fgrMemory(2, 452), mForm.fgrMemory(3, 452)})
    End Sub

    <Fact>
    Public Sub ReceiveSpliceResultsShowsEveryPage()
        Ui.Run(Sub()
            mForm.btnGetSpliceResults.PerformClick()
            CheckResults()
            Assert.True(mForm.btnSaveExcelMemory.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveFileThenLoadFileBringsTheResultsBack()
        Ui.Run(Sub()
            mForm.btnGetSpliceResults.PerformClick()
            Using New Dialogs("results.xls", "OK")
                mForm.btnSaveExcelMemory.PerformClick()
            End Using
            ' Cutting back to 3 columns drops the results, so the check below can only pass if
            ' they came back from the file.
            mForm.fgrMemory.Cols.Count = 3
            Using New Dialogs("results.xls")
                mForm.btnLoadMemoryExcel.PerformClick()
            End Using
            CheckResults()
            ' The loaded file also reaches the form's data, where the last result reads NZ.
            Assert.Equal("NZ", mForm.mMSM.mcCheckItem(114).Value(449))
               End Sub)
    End Sub

    <Fact>
    Public Sub ReceiveImagesShowsEachAndSaveWritesTheXView()
        Ui.Run(Sub()
            mForm.btnGetImages.PerformClick()
            Assert.Equal("Image No.28", mForm.lblImageNo8.Text)
            Assert.Equal("2024/06/03 08:30:00", mForm.lblImage03.Text)
            Assert.Equal({"Loss"}, mForm.lbxImage05.Items.Cast(Of String)().ToArray())
            Assert.Equal(New Size(240, 320), mForm.pbxImageX08.Image.Size)
            ' Level 8 at X pixel (0,0) shows as 136, and turning a quarter moves it to (239,0).
            Assert.Equal(Color.FromArgb(136, 136, 136), CType(mForm.pbxImageX08.Image, Bitmap).GetPixel(239, 0))
            Assert.Equal(Color.FromArgb(255, 255, 255), CType(mForm.pbxImageY08.Image, Bitmap).GetPixel(239, 0))

            mForm.vsbImage.Value = 7
            Using New Dialogs("x8.jpg")
                mForm.btnSaveImage08.PerformClick()
            End Using
            Using saved As Image = Image.FromFile(Path.Combine(mSplicer.Folder, "x8.jpg"))
                Assert.Equal(Imaging.ImageFormat.Jpeg, saved.RawFormat)
                Assert.Equal(New Size(240, 320), saved.Size)
            End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub CancelStopsBetweenImages()
        Ui.Run(Sub()
            ' The timer fires only while the form is handling messages during the transfer, so the
            ' first image arrives and the last does not.
            Using cancel As New Timer With {.Interval = 800}
                AddHandler cancel.Tick, Sub() mForm.btnCancelImage.PerformClick()
                cancel.Start()
                mForm.btnGetImages.PerformClick()
            End Using
            Assert.NotNull(mForm.pbxImageX01.Image)
            Assert.Null(mForm.pbxImageX08.Image)
            Assert.False(mForm.btnCancelImage.Visible)
               End Sub)
    End Sub

End Class
