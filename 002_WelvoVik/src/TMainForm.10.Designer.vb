Partial Class TMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnErrMail01 As System.Windows.Forms.Button
    Friend WithEvents pnlMenuResult As System.Windows.Forms.Panel
    Friend WithEvents btnGetSpliceResults As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnLoadMemoryExcel As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents pnlMenuImage As System.Windows.Forms.Panel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btnSaveExcelMemory As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btnCancelImage As System.Windows.Forms.Button
    Friend WithEvents pgbImage As System.Windows.Forms.ProgressBar
    Friend WithEvents btnGetImages As System.Windows.Forms.Button
    Friend WithEvents lblErrorMSG As System.Windows.Forms.Label
    Friend WithEvents pbxMS36 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS37 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS38 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS39 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS40 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS35 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS31 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS33 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS29 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS27 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS34 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS32 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS30 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS28 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS26 As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog

End Class
