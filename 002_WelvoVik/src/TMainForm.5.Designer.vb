Partial Class TMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents fgrHeaterMode As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents pnlSpliceModeMTop As System.Windows.Forms.Panel
    Friend WithEvents btnSaveSetting As System.Windows.Forms.Button
    Friend WithEvents btnReadSetting As System.Windows.Forms.Button
    Friend WithEvents btnGetSetting As System.Windows.Forms.Button
    Friend WithEvents pnlMenuRight As System.Windows.Forms.Panel
    Friend WithEvents pnlMenuCenter As System.Windows.Forms.Panel
    Friend WithEvents pbxMonitor As System.Windows.Forms.PictureBox
    Friend WithEvents lblMonitor As System.Windows.Forms.Label
    Friend WithEvents pnlMenuLeft As System.Windows.Forms.Panel
    Friend WithEvents btSTRM As System.Windows.Forms.Button
    Friend WithEvents pnlSheet As System.Windows.Forms.Panel
    Friend WithEvents btSET As System.Windows.Forms.Button
    Friend WithEvents btRESET As System.Windows.Forms.Button
    Friend WithEvents btHEAT As System.Windows.Forms.Button
    Friend WithEvents btENT As System.Windows.Forms.Button
    Friend WithEvents btDOWN As System.Windows.Forms.Button
    Friend WithEvents btMENU As System.Windows.Forms.Button
    Friend WithEvents btUP As System.Windows.Forms.Button
    Friend WithEvents btESC As System.Windows.Forms.Button
    Friend WithEvents btXY As System.Windows.Forms.Button
    Friend WithEvents btARC As System.Windows.Forms.Button
    Friend WithEvents lblPW As System.Windows.Forms.Label
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbpUpgrade As System.Windows.Forms.TabPage
    Friend WithEvents lblNewUtility As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmdbtnUpg As System.Windows.Forms.Button
    Friend WithEvents prgUpgBar As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdbtnFile As System.Windows.Forms.Button
    Friend WithEvents btnSendAll As System.Windows.Forms.Button
    Friend WithEvents 削除DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdbtnGetInformation As System.Windows.Forms.Button
    Friend WithEvents 削除DToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pbxSplicer As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS21 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS22 As System.Windows.Forms.PictureBox
    Friend WithEvents pbxMS23 As System.Windows.Forms.PictureBox

End Class
