Partial Class TMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents pbxMS24 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlScreenCopy As System.Windows.Forms.Panel
    Friend WithEvents pbxMS20 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS16 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS18 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS14 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS12 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS19 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS10 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS17 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS08 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS06 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS04 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS02 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS15 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS13 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS11 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS09 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS07 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS05 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS03 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS01 As System.Windows.Forms.PictureBox
    Friend WithEvents cmnCopyClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSaveExcelSetting As System.Windows.Forms.Button
    Friend WithEvents btnReadExcelSetting As System.Windows.Forms.Button
    Friend WithEvents cmsImageMemory As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsSaveImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbxSaveImage As System.Windows.Forms.PictureBox
    Friend WithEvents pbx18S As System.Windows.Forms.PictureBox
    Friend WithEvents pbx18R As System.Windows.Forms.PictureBox
    Friend WithEvents pbx60S As System.Windows.Forms.PictureBox
    Friend WithEvents pbx60R As System.Windows.Forms.PictureBox
    Friend WithEvents cbxRotate As System.Windows.Forms.CheckBox

End Class
