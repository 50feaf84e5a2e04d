Imports System.IO
Imports System.Reflection
Imports WelvoVik

''' <summary>
''' The Upgrade tab through the form, against the splicer stand-in and an HTTP server on this
''' machine, then the rules of MotFileRead and GetUpdateInformation.
''' </summary>
<Collection("Forms")>
Public Class UpgradeTests
    Implements IDisposable

    ''' <summary>
    ''' The form is created only by Connect, so Dispose closes it only if a test made one, then
    ''' stops the server and the device process.
    ''' </summary>
    Private ReadOnly mSplicer As New Splicer
    Private ReadOnly mServer As New Firmware.Server
    Private mForm As TMainForm

    ''' <summary>
    ''' Two entries are served. Only the second has a file name, size and text, and the first is
    ''' there because GetUpdateInformation fails when an entry lacks its model.
    ''' </summary>
    Private Const UpdateXml As String = "<UpdateInformation>" & _
        "<Update model=""VALBEVIK60S"" date=""2024/08/01""><version>09.00</version></Update>" & _
        "<Update model=""VALBEVIK18S"" date=""2024/09/01""><version>02.00</version><file-name>fw.mot</file-name>" & _
        "<file-size>4 KB</file-size><informationENG>Faster splicing</informationENG></Update></UpdateInformation>"

    ''' <summary>
    ''' Nothing is plugged in yet, so a test can write files into the folder before Connect starts
    ''' the device and the form.
    ''' </summary>
    Public Sub New()
        Ui.Run(Sub()
            mSplicer.Identity(2, "01.10", "SN1234567")
            mServer.Files("update.xml") = Text.Encoding.ASCII.GetBytes(UpdateXml)
            mServer.Files("fw.mot") = Text.Encoding.ASCII.GetBytes(Firmware.MotFile("VALBEVIK18S", "02.00"))
            MFunction.mMotFileFolder = mSplicer.Folder
               End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
            If mForm IsNot Nothing Then mForm.Close()
            mServer.Dispose()
            mSplicer.Dispose()
               End Sub)
    End Sub

    Private Sub Connect()
        mSplicer.PlugIn()
        mForm = mSplicer.ConnectedForm()
        MFunction.mMotFileFolder = mSplicer.Folder
        ' The private mcUpdateInformation field is set through reflection so that the form fetches
        ' update.xml from the local server.
        GetType(TMainForm).GetField("mcUpdateInformation", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(mForm, mServer.Address & "update.xml")
        mForm.tabMain.SelectedTab = mForm.tbpUpgrade
    End Sub

    <Fact>
    Public Sub GetInformationThenUpgradeDownloadsAndWritesTheFirmware()
        Ui.Run(Sub()
            Connect()
            ' The labels must show the second entry's version, date, size and text.
            Using New Dialogs("OK")
                mForm.cmdbtnGetInformation.PerformClick()
            End Using
            Assert.Equal({"02.00", "2024/09/01", "4 KB", "Faster splicing"}, {mForm.lblVersionValue.Text, mForm.lblDateValue.Text, mForm.lblSizeValue.Text, mForm.lblUpdateInformation.Text})

            ' "Yes" confirms the upgrade and "OK" answers the end message. WaitFor pumps messages
            ' for up to two minutes until the device's version label reads 02.00.
            Using answers As New Dialogs("Yes", "OK")
                mForm.cmdbtnUpg.PerformClick()
                Assert.True(Splicer.WaitFor(Function() mForm.lblVersionNoD.Text = "02.00", 120000))
            End Using
            ' The download must have been saved in the mot folder. The device is then asked
            ' directly, and the padded reply is trimmed with TrimH00 and Trim.
            Assert.True(File.Exists(Path.Combine(mSplicer.Folder, "fw.mot")))
            Dim version As String = ""
            Assert.Equal(0, MUpgradeSplicer.Func_Req_Info(36, 16, version))
            Assert.Equal("02.00", Trim(MUpgradeSplicer.TrimH00(version)))
               End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingAFileShowsItsModelOrRefusesIt()
        Ui.Run(Sub()
            File.WriteAllText(Path.Combine(mSplicer.Folder, "fw.mot"), Firmware.MotFile("VALBEVIK18S", "02.00"))
            ' The replaced record is the one that MotFileReadChecksEachRecord shows failing with
            ' "Checksum does not match", and choosing that file must put the same text in the
            ' label.
            File.WriteAllText(Path.Combine(mSplicer.Folder, "bad.mot"), Firmware.MotFile("VALBEVIK18S", "02.00").Replace("S804000000FB", "S2050100000AFF"))
            Connect()
            Using New Dialogs("fw.mot")
                mForm.cmdbtnFile.PerformClick()
            End Using
            Assert.StartsWith("VALBEVIK18S / 02.00 / ", mForm.lblVersionNoF.Text)
            Using New Dialogs("bad.mot", "OK")
                mForm.cmdbtnFile.PerformClick()
            End Using
            Assert.Equal("Checksum does not match", mForm.lblVersionNoF.Text)
               End Sub)
    End Sub

    ''' <summary>
    ''' Runs MotFileRead on a temp file of the given text and returns its result code and status
    ''' joined by a space; for example, a bad checksum gives "2 Checksum does not match".
    ''' </summary>
    Private Shared Function Read(ByVal text As String, Optional ByRef model As String = "", Optional ByRef version As String = "") As String
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllText(file, text)
        Dim status As String = "", sum8 As String = "", sum32 As String = ""
        Using bar As New ProgressBar
            Dim ret As Long = MUpgradeSplicer.MotFileRead(file, model, version, sum8, sum32, bar, status, "ENG")
            IO.File.Delete(file)
            Return ret & " " & status
        End Using
    End Function

    <Fact>
    Public Sub MotFileReadChecksEachRecord()
        Ui.Run(Sub()
            Dim model As String = "", version As String = ""
            ' Only the code is checked ("0 "), and model and version come back padded, so TrimH00
            ' is applied.
            Assert.Equal("0 ", Read(Firmware.MotFile("VALBEVIK60R", "03.10"), model, version).Substring(0, 2))
            Assert.Equal("VALBEVIK60R", MUpgradeSplicer.TrimH00(model))
            Assert.Equal("03.10", MUpgradeSplicer.TrimH00(version))
            ' A line that is not an S record, and an S2 record with 17 zero bytes, both give code
            ' 1. A record that fails its checksum gives code 2.
            Assert.Equal("1 The file is not update data file", Read("X0030000FC" & vbCrLf))
            Assert.Equal("1 The file is not update data file", Read(Firmware.S2(&H10000, New Byte(16) {}) & vbCrLf))
            Assert.Equal("2 Checksum does not match", Read("S2050100000AFF" & vbCrLf))
               End Sub)
    End Sub

    <Fact>
    Public Sub UpdateInformationTakesTheModelsEntriesAndNeedsEveryModel()
        Ui.Run(Sub()
            Dim file As String = Path.GetTempFileName()
            IO.File.WriteAllText(file, UpdateXml)
            ' Only the requested model's entry is kept: one version and, at mCurrentIdx, its file
            ' name. A model with no entry fails, and so does a file whose other entry has lost its
            ' model attribute.
            Assert.True(MUsbSplicer.GetUpdateInformation("VALBEVIK18S", file, True, "ENG"))
            Assert.Equal({"02.00"}, MUsbSplicer.mFarmVirsion)
            Assert.Equal("fw.mot", MUsbSplicer.mFarmFileName(MUsbSplicer.mCurrentIdx))
            Assert.False(MUsbSplicer.GetUpdateInformation("VALBEVIK18R", file, True, "ENG"))
            IO.File.WriteAllText(file, UpdateXml.Replace("model=""VALBEVIK60S""", ""))
            Assert.False(MUsbSplicer.GetUpdateInformation("VALBEVIK18S", file, True, "ENG"))
            IO.File.Delete(file)
               End Sub)
    End Sub

End Class
