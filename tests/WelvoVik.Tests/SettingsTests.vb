Imports System.IO
Imports C1.Win.C1FlexGrid

''' <summary>
''' The Settings tab's jobs through the form, against the splicer stand-in.
''' </summary>
<Collection("Forms")>
Public Class SettingsTests
    Implements IDisposable

    Private ReadOnly mSplicer As New Splicer
    Private mForm As WelvoVik.TMainForm

    ''' <summary>
    ''' The order matters: Identity writes the identity reply and SettingsData.Load runs before
    ''' PlugIn starts the device process on the test folder. ConnectedForm then waits until the
    ''' form's title reports the splicer as connected. The setting-file folder is pointed at the
    ''' test folder so the save and read dialogs land there, and Get Setting is clicked so every
    ''' test starts with the received settings on screen.
    ''' </summary>
    Public Sub New()
        ' Every form step goes through Ui.Run, so the form is made, pumped and closed on the one
        ' thread that owns its messages, and a failed assertion is rethrown to the test.
        Ui.Run(Sub()
            mSplicer.Identity(2, "01.10", "SN1234567")
            SettingsData.Load(mSplicer)
            mSplicer.PlugIn()
            mForm = mSplicer.ConnectedForm()
            WelvoVik.MFunction.mSettingFileFolder = mSplicer.Folder
            mForm.tabMain.SelectedTab = mForm.tabSettings
            mForm.btnGetSetting.PerformClick()
               End Sub)
    End Sub

    ''' <summary>
    ''' The form is closed before Splicer.Dispose kills the device process and deletes the folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
            mForm.Close()
            mSplicer.Dispose()
               End Sub)
    End Sub

    ''' <summary>
    ''' Reads nine cells from the three grids in the same order as Expected, trimming each one, so
    ''' one array comparison checks them all.
    ''' </summary>
    Private Function Values() As String()
        Return {mForm.fgrSpliceMode(1, 3), mForm.fgrSpliceMode(3, 4), mForm.fgrSpliceMode(4, 4), mForm.fgrSpliceMode(5, 3), mForm.fgrSpliceMode(6, 3), _
                mForm.fgrUtility(2, 3), mForm.fgrUtility(4, 4), mForm.fgrHeaterMode(1, 3), mForm.fgrHeaterMode(3, 4)}.Select(Function(v) Trim(CStr(v))).ToArray()
    End Function

    ''' <summary>
    ''' Index-aligned with Values: for example, fgrUtility(2, 3) pairs with "2024/04/15", the date
    ''' the editing test later sees shown as OFF.
    ''' </summary>
    Private Shared ReadOnly Expected As String() = {"SM", "NZ Fast", "Clad", "100", "ON", "2024/04/15", "5", "60mm", "30"}

    <Fact>
    Public Sub ReceiveShowsTheSplicerSettings()
        Ui.Run(Sub()
            Assert.Equal(Expected, Values())
            Assert.Equal("VALBEVIK18S", mForm.fgrUtility(0, 3))
            Assert.True(mForm.btnSendAll.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub SendWritesTheEditedValues()
        Ui.Run(Sub()
            ' 100 becomes 150 in one cell, and a cell in column 4 is set to AUTO, so two distinct
            ' fields of the K03 block change.
            mForm.fgrSpliceMode(5, 3) = "150"
            mForm.fgrSpliceMode(1, 4) = "AUTO"
            ' The answers are queued for the dialogs in order: "Yes" confirms the send and "OK"
            ' closes the result message, which must read "Completed".
            Using answers As New Dialogs("Yes", "OK")
                mForm.btnSendAll.PerformClick()
                Assert.Equal("Completed", answers.Messages.Last())
            End Using
            ' Received reads the K03.received file that the device process wrote when the form
            ' sent that block.
            Dim sent() As Byte = mSplicer.Received("K03")
            Dim original() As Byte = File.ReadAllBytes(Path.Combine(mSplicer.Folder, "K03.bin"))
            ' 150 is written as a two-byte big-endian value at bytes 22 and 23, giving {0, 150};
            ' AUTO becomes code 1 at bytes 256 and 257.
            Assert.Equal({0, 150}, {sent(22), sent(23)})
            Assert.Equal({0, 1}, {sent(256), sent(257)})
            ' Only the low bytes are put back from the original block. The whole-array match then
            ' proves that nothing else changed, including the high bytes 22 and 256, which must
            ' already have been 0.
            sent(23) = original(23) : sent(257) = original(257)
            Assert.Equal(original, sent)
            ' The K05 and K04 blocks had no edits, so they must come back byte for byte as the
            ' files they were loaded from.
            Assert.Equal(File.ReadAllBytes(Path.Combine(mSplicer.Folder, "K05.bin")), mSplicer.Received("K05"))
            Assert.Equal(File.ReadAllBytes(Path.Combine(mSplicer.Folder, "K04.bin")), mSplicer.Received("K04"))
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveFileThenLoadFileBringsTheValuesBack()
        Ui.Run(Sub()
            Using New Dialogs("settings.dat", "OK")
                mForm.btnSaveSetting.PerformClick()
            End Using
            ' The saved file must begin with the five ASCII characters FSMDC.
            Assert.StartsWith("FSMDC", Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(mSplicer.Folder, "settings.dat")), 0, 5))
            mForm.fgrSpliceMode(3, 4) = "Changed"
            mForm.fgrUtility(4, 4) = "9"
            ' An empty file must be refused with "Data read error" as the only message, and the
            ' two edited cells must keep their edited values rather than being cleared.
            File.WriteAllBytes(Path.Combine(mSplicer.Folder, "empty.dat"), {})
            Using answers As New Dialogs("empty.dat", "OK")
                mForm.btnReadSetting.PerformClick()
                Assert.Equal({"Data read error"}, answers.Messages.ToArray())
            End Using
            Assert.Equal({"Changed", "9"}, {CStr(mForm.fgrSpliceMode(3, 4)), CStr(mForm.fgrUtility(4, 4))})
            ' Only a file name is queued this time; reading the good file must restore all nine
            ' Expected values over the edits.
            Using New Dialogs("settings.dat")
                mForm.btnReadSetting.PerformClick()
            End Using
            Assert.Equal(Expected, Values())
               End Sub)
    End Sub

    <Fact>
    Public Sub ExportThenLoadExcelBringsTheValuesBackAndChecksTheModel()
        Ui.Run(Sub()
            Dim book As String = Path.Combine(mSplicer.Folder, "settings.xls")
            Using New Dialogs("settings.xls", "OK")
                mForm.btnSaveExcelSetting.PerformClick()
            End Using
            Using grid As New C1FlexGrid
                ' The export must hold exactly these four sheets, in this order.
                Assert.Equal({"SpliceMode", "Utility", "HeaterMode", "Memory1"}, grid.LoadExcelSheetNames(book))
            End Using
            mForm.fgrSpliceMode(3, 4) = "Changed"
            Using New Dialogs("settings.xls")
                mForm.btnReadExcelSetting.PerformClick()
            End Using
            Assert.Equal(Expected, Values())
            ' A second export is made after reading back. IncludeFixedCells loads the fixed row 0,
            ' so each of the three setting sheets must carry the model string in row 0, column 3.
            Using New Dialogs("again.xls", "OK")
                mForm.btnSaveExcelSetting.PerformClick()
            End Using
            Using grid As New C1FlexGrid
                For Each sheet In {"SpliceMode", "Utility", "HeaterMode"}
                    grid.LoadExcel(Path.Combine(mSplicer.Folder, "again.xls"), sheet, FileFlags.IncludeFixedCells)
                    Assert.Equal("VALBEVIK18S", grid(0, 3))
                Next
            End Using

            ' The Utility sheet is rewritten with a different model string in row 0, column 3.
            ' Reading the book must then fail with "Data format error" as the only message.
            Using grid As New C1FlexGrid
                grid.LoadExcel(book, "Utility", FileFlags.IncludeFixedCells)
                grid(0, 3) = "VALBEVIK60S"
                grid.SaveExcel(book, "Utility", FileFlags.IncludeFixedCells)
            End Using
            Using answers As New Dialogs("settings.xls", "OK")
                mForm.btnReadExcelSetting.PerformClick()
                Assert.Equal({"Data format error"}, answers.Messages.ToArray())
            End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub EditingMarksBadValuesShowsNamesAndOffAndAClickBringsTheDateBack()
        Ui.Run(Sub()
            Dim grid As C1FlexGrid = mForm.fgrUtility
            ' The utility grid is edited after its Others page has been selected.
            mForm.tabSetting.SelectedTab = mForm.tpgOthers
            ' mark names row 4, column 3, and SetCellErrorInfo fills in its ErrorText.
            Dim mark As New GetErrorInfoEventArgs(4, 3)
            grid.Select(4, 3)
            grid.StartEditing()
            Dim key As New KeyPressEventArgs("a"c)
            ' OnKeyPress is protected, so it is called through reflection on the editor to run the
            ' form's key handling. The letter "a" must come back Handled, which means it is
            ' refused.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(grid.Editor, {key})
            Assert.True(key.Handled)
            ' A key in a title column, where the grid stands after display, is refused too.
            Assert.True(mForm.mMSU.KeyPressCheck(4, 1, New KeyPressEventArgs("1"c)))
            ' "75" is marked with "Error" and a light pink editor, while "0" passes. ErrorText is
            ' cleared first so that the empty result comes from the "0" check itself and is not
            ' left over.
            grid.Editor.Text = "75"
            mForm.mMSU.SetCellErrorInfo(grid, grid, mark)
            Assert.Equal("Error", mark.ErrorText)
            Assert.Equal(Color.LightPink, grid.Editor.BackColor)
            mark.ErrorText = ""
            grid.Editor.Text = "0"
            mForm.mMSU.SetCellErrorInfo(grid, grid, mark)
            Assert.Equal("", mark.ErrorText)
            grid.FinishEditing(True)
            ' A zero in a cell with names shows the first name, OFF.
            Assert.Equal("OFF", grid(4, 3))

            grid.Select(2, 3)
            grid.StartEditing()
            ' A date before 2008 is shown as OFF once the edit is finished.
            grid.Editor.Text = "2007/05/01"
            grid.FinishEditing(True)
            Assert.Equal("OFF", grid(2, 3))
            ' fgrConfig_MouseDown is private, so it is called through reflection with a left
            ' click. The click must bring back the received date, 2024/04/15.
            GetType(WelvoVik.TMainForm).GetMethod("fgrConfig_MouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                .Invoke(mForm, {grid, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            Assert.Equal("2024/04/15", grid(2, 3))
               End Sub)
    End Sub

End Class

