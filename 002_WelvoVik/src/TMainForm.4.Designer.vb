Partial Class TMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピーCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerTemp As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピーToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents コピーToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrOP710 As System.Windows.Forms.Timer
    Friend WithEvents tabMonitor As System.Windows.Forms.TabPage
    Friend WithEvents Statusbar As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusText1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbrStatus1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents tmrMonitor As System.Windows.Forms.Timer
    Friend WithEvents cmnBitmap As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnSaveAsImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnClearAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip5 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmsMemImage As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsCopyImage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsImage As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabSetting As System.Windows.Forms.TabControl
    Friend WithEvents pgbSpliceMode As System.Windows.Forms.TabPage
    Friend WithEvents cmsInfo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyCToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fgrSpliceMode As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tmrAutoSave As System.Windows.Forms.Timer
    Friend WithEvents tpgOthers As System.Windows.Forms.TabPage
    Friend WithEvents fgrUtility As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tpgHeater As System.Windows.Forms.TabPage
End Class
