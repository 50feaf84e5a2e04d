Imports System.Reflection

''' <summary>
''' The main form as the program's start makes it (My.Forms, as My.MyApplication does).
''' </summary>
<Collection("Forms")>
Public Class MainFormTests

    ''' <summary>
    ''' Reads a field by reflection, public or not, to reach arrays the form does not expose. A
    ''' wrong name gives Nothing from GetField, and the call then throws.
    ''' </summary>
    Private Shared Function Field(ByVal frm As WelvoVik.TMainForm, ByVal name As String) As Object
        Return GetType(WelvoVik.TMainForm).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(frm)
    End Function

    <Fact>
    Public Sub LoadSetsTabsArraysAndStructs()
        Ui.Run(Sub()
            ' My.Forms gives the default instance, the same one the program's start shows.
            Dim frm As WelvoVik.TMainForm = WelvoVik.My.MyProject.Forms.TMainForm
            frm.Show()
            Application.DoEvents()
            Try
                Dim titles As New List(Of String)
                For Each page As TabPage In frm.tabMain.TabPages
                    titles.Add(page.Text)
                    frm.tabMain.SelectedTab = page
                    ' DoEvents after each selection lets whatever the selection raises run before
                    ' the next page.
                    Application.DoEvents()
                Next
                Assert.Equal(New String() {"Monitor", "Memory", "Settings", "Error Report", "Upgrade"}, titles.ToArray())
                Assert.Equal(8, frm.tabError.TabPages.Count)
                ' The arrays are zero-based, so button 08 is index 7, image Y06 index 5 and MS40
                ' index 39.
                Assert.Same(frm.btnErrMail08, CType(Field(frm, "mbtnMail"), Button())(7))
                Assert.Same(frm.pbxErrImageY06, CType(Field(frm, "mpbxImageY"), PictureBox())(5))
                Assert.Same(frm.pbxImageX08, CType(Field(frm, "pbxImageX"), PictureBox())(7))
                Assert.Same(frm.pbxMS40, CType(Field(frm, "mpbxBitmap"), PictureBox())(39))
                ' The upgrade button sits in a container on the Upgrade page, two parents up.
                Assert.Same(frm.tbpUpgrade, frm.cmdbtnUpg.Parent.Parent)
                Assert.NotNull(frm.mMSS)
                Assert.NotNull(frm.mMSF.mImageBuffer)
                ' The same text comes back from the form when no error records exist
                ' (ErrorReportTests).
                Assert.Equal("Error data does not exist", frm.mMSG.Message(71))
            Finally
                frm.Close()
            End Try
               End Sub)
    End Sub

End Class
