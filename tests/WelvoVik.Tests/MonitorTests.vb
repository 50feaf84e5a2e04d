Imports System.IO
Imports System.Reflection

''' <summary>
''' The Monitor tab through the form, against the splicer stand-in.
''' </summary>
<Collection("Forms")>
Public Class MonitorTests
    Implements IDisposable

    Private ReadOnly mSplicer As New Splicer
    Private mForm As WelvoVik.TMainForm

    Public Sub New()
        Ui.Run(Sub()
            mSplicer.Identity(2, "01.10", "SN1234567")
            ' One 320×240 frame at two pixels a byte.
            Dim frame(38399) As Byte
            frame(0) = &HF0                                  ' pixel (0,0) white
            File.WriteAllBytes(Path.Combine(mSplicer.Folder, "stream1.bin"), frame)
            ' The two frames differ only at (0,0), white (255) against level 8 (136), so both
            ' being shown can be told apart.
            frame(0) = &H80                                  ' pixel (0,0) level 8
            File.WriteAllBytes(Path.Combine(mSplicer.Folder, "stream2.bin"), frame)
            mSplicer.PlugIn()
            mForm = mSplicer.ConnectedForm()
            WelvoVik.MFunction.mImageFileFolder = mSplicer.Folder
               End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
            mForm.Close()
            mSplicer.Dispose()
               End Sub)
    End Sub

    ''' <summary>
    ''' OnMouseDown is protected, so reflection raises it as a left click at (0,0) without a real
    ''' mouse.
    ''' </summary>
    Private Shared Sub MouseDown(ByVal ctl As Control)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    <Fact>
    Public Sub KeysReachTheSplicerAsCommands()
        Ui.Run(Sub()
            mForm.btSET.PerformClick()
            mForm.btARC.PerformClick()
            Assert.Equal({"K0206", "K0202"}, File.ReadAllLines(Path.Combine(mSplicer.Folder, "commands.log")))
               End Sub)
    End Sub

    <Fact>
    Public Sub VideoShowsTheFramesUntilStopped()
        Ui.Run(Sub()
            Dim seen As New HashSet(Of Integer)
            mForm.btSTRM.PerformClick()
            Assert.Equal("Stop Video", mForm.btSTRM.Text)
            ' Each poll samples pixel (0,0) and stops once both frame values have been seen.
            Assert.True(Splicer.WaitFor(Function()
                                            If mForm.pbxMonitor.Image IsNot Nothing Then seen.Add(CType(mForm.pbxMonitor.Image, Bitmap).GetPixel(0, 0).R)
                                            Return seen.Count = 2
                                        End Function))
            Assert.Equal({255, 136}, seen.OrderByDescending(Function(v) v).ToArray())
            mForm.btSTRM.PerformClick()
            Assert.Equal("Start Video", mForm.btSTRM.Text)
            ' The status text changes when streaming ends, not at the click, hence the wait.
            Assert.True(Splicer.WaitFor(Function() mForm.sbrStatus2.Text = "Video streaming terminated"))
               End Sub)
    End Sub

    <Fact>
    Public Sub CopiesFillInOrderAndClearAllEmptiesThem()
        Ui.Run(Sub()
            ' Gives the copies something to take from the monitor.
            mForm.pbxMonitor.Image = New Bitmap(40, 30)
            MouseDown(mForm.pbxMS05)
            ' Clicking MS05 twice fills MS01 and then MS02, not the box clicked, and MS03 stays
            ' empty.
            MouseDown(mForm.pbxMS05)
            Assert.NotNull(mForm.pbxMS01.Image)
            Assert.NotNull(mForm.pbxMS02.Image)
            Assert.Null(mForm.pbxMS03.Image)

            MouseDown(mForm.pbxMS02)
            Using New Dialogs("copy.png")
                mForm.cmnSaveAsImage.PerformClick()
            End Using
            Using saved As Image = Image.FromFile(Path.Combine(mSplicer.Folder, "copy.png"))
                Assert.Equal(Imaging.ImageFormat.Png, saved.RawFormat)
            End Using

            mForm.cmnClearAll.PerformClick()
            Assert.Null(mForm.pbxMS01.Image)
            Assert.Null(mForm.pbxMS02.Image)
            ' After Clear All, filling starts again at MS01 whichever box is clicked.
            MouseDown(mForm.pbxMS09)
            Assert.NotNull(mForm.pbxMS01.Image)
               End Sub)
    End Sub

End Class
