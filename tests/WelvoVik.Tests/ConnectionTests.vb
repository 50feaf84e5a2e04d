''' <summary>
''' The main form with the splicer stand-in plugged in and out.
''' </summary>
<Collection("Forms")>
Public Class ConnectionTests

    <Fact>
    Public Sub TitleShowsTheConnectedSplicer()
        Ui.Run(Sub()
            Using splicer As New Splicer
                ' The serial number given here reappears inside the expected title.
                splicer.Identity(2, "01.10", "SN1234567")
                splicer.PlugIn()
                Dim frm As WelvoVik.TMainForm = WelvoVik.My.MyProject.Forms.TMainForm
                frm.Show()
                Try
                    Assert.True(Splicer.WaitFor(Function() frm.Text.Contains("Connected")))
                    Assert.Equal("VALBEVIK Data Connection  - VALBEVIK18S  [ S/N SN1234567 ]  Connected -", frm.Text)

                    ' Unplugging must strip the title back to its bare text, and plugging in again
                    ' checks that the form reconnects after a loss and not only at start.
                    splicer.Unplug()
                    Assert.True(Splicer.WaitFor(Function() frm.Text = "VALBEVIK Data Connection"))
                    splicer.PlugIn()
                    Assert.True(Splicer.WaitFor(Function() frm.Text.Contains("Connected")))
                Finally
                    ' Closing in Finally keeps a failed assertion from leaving the shown form open
                    ' for the next test.
                    frm.Close()
                End Try
            End Using
               End Sub)
    End Sub

End Class
