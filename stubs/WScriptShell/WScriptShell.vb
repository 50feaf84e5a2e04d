Option Strict Off
Option Explicit On

''' <summary>
''' Stand-in for the Windows script host's shell object (stubs/README.md): CreateObject("WScript.Shell")
''' finds this class by its ProgId. Only Popup, which AutoUpdate calls, is here.
''' </summary>
<System.Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WScriptShell

    ''' <summary>
    ''' Shows pText in a window titled pTitle that closes itself after pSeconds (or on OK) and
    ''' returns the OK code.
    ''' </summary>
    Public Function Popup(ByVal pText As String, Optional ByVal pSeconds As Integer = 0, Optional ByVal pTitle As String = "", Optional ByVal pButtons As Integer = 0) As Integer
        Using frm As New System.Windows.Forms.Form, lbl As New System.Windows.Forms.Label, btn As New System.Windows.Forms.Button, tmr As New System.Windows.Forms.Timer
            frm.Text = pTitle
            frm.ClientSize = New System.Drawing.Size(300, 100)
            frm.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            lbl.SetBounds(10, 10, 280, 40)
            lbl.Text = pText
            btn.SetBounds(110, 60, 80, 28)
            btn.Text = "OK"
            btn.DialogResult = System.Windows.Forms.DialogResult.OK
            frm.Controls.Add(lbl)
            frm.Controls.Add(btn)
            frm.AcceptButton = btn
            If pSeconds > 0 Then
                tmr.Interval = pSeconds * 1000
                AddHandler tmr.Tick, Sub() frm.Close()
                tmr.Start()
            End If
            frm.ShowDialog()
        End Using
        Return MsgBoxResult.Ok
    End Function

End Class
