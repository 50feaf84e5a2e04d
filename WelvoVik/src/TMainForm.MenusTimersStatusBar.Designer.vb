Option Explicit On
Option Strict On
Imports System.IO 'DLを使う(ファイルオープン)
Imports System.Diagnostics


Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeMenusTimersAndStatusBar()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TMainForm))
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーToolStripMenuItem2})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(152, 26)
        '
        'コピーToolStripMenuItem2
        '
        Me.コピーToolStripMenuItem2.Name = "コピーToolStripMenuItem2"
        Me.コピーToolStripMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.コピーToolStripMenuItem2.Size = New System.Drawing.Size(151, 22)
        Me.コピーToolStripMenuItem2.Text = "コピー(&C)"
        '
        'cmsInfo
        '
        Me.cmsInfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyCToolStripMenuItem1, Me.PasteToolStripMenuItem})
        Me.cmsInfo.Name = "cmsInfo"
        Me.cmsInfo.Size = New System.Drawing.Size(154, 48)
        '
        'CopyCToolStripMenuItem1
        '
        Me.CopyCToolStripMenuItem1.Name = "CopyCToolStripMenuItem1"
        Me.CopyCToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyCToolStripMenuItem1.Size = New System.Drawing.Size(153, 22)
        Me.CopyCToolStripMenuItem1.Text = "Copy(&C)"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.PasteToolStripMenuItem.Text = "Paste(&V)"
        '
        'FontDialog1
        '
        Me.FontDialog1.AllowVerticalFonts = False
        Me.FontDialog1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FontDialog1.FontMustExist = True
        Me.FontDialog1.ShowEffects = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TimerTemp
        '
        Me.TimerTemp.Interval = 1000
        '
        'SerialPort1
        '
        Me.SerialPort1.PortName = "COM3"
        '
        'tmrOP710
        '
        Me.tmrOP710.Interval = 3000
        '
        'Statusbar
        '
        Me.Statusbar.BackColor = System.Drawing.Color.Silver
        Me.Statusbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.sbrStatus1, Me.sbrStatus2, Me.ToolStripStatusLabel2})
        Me.Statusbar.Location = New System.Drawing.Point(0, 683)
        Me.Statusbar.Name = "Statusbar"
        Me.Statusbar.Size = New System.Drawing.Size(1016, 22)
        Me.Statusbar.TabIndex = 70
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedInner
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(80, 17)
        Me.ToolStripStatusLabel1.Text = "F1:Help"
        '
        'sbrStatus1
        '
        Me.sbrStatus1.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.sbrStatus1.Name = "sbrStatus1"
        Me.sbrStatus1.Size = New System.Drawing.Size(37, 17)
        Me.sbrStatus1.Text = "          "
        '
        'sbrStatus2
        '
        Me.sbrStatus2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.sbrStatus2.ForeColor = System.Drawing.Color.Blue
        Me.sbrStatus2.Name = "sbrStatus2"
        Me.sbrStatus2.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'StatusText1
        '
        Me.StatusText1.Name = "StatusText1"
        Me.StatusText1.Size = New System.Drawing.Size(50, 17)
        Me.StatusText1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmrMonitor
        '
        Me.tmrMonitor.Interval = 1000
        '
        'cmsImageMemory
        '
        Me.cmsImageMemory.Name = "ContextMenuStrip7"
        Me.cmsImageMemory.Size = New System.Drawing.Size(61, 4)
        '
        'tmrModelCheck
        '
        Me.tmrModelCheck.Interval = 1000
        '
        'TMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1016, 705)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.Statusbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "TMainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "VALBEVIK Data Connection"
        Me.tabMain.ResumeLayout(False)
        Me.tabMonitor.ResumeLayout(False)
        Me.pnlMenuCenter.ResumeLayout(False)
        CType(Me.pbxHelpJpn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmnBitmap.ResumeLayout(False)
        CType(Me.pbx18S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbx18R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbx60S, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbx60R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxSaveImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMonitor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenuRight.ResumeLayout(False)
        Me.pnlScreenCopy.ResumeLayout(False)
        CType(Me.pbxMS36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxHelpEng, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS08, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS06, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS04, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS07, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS05, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS03, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxMS01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMenuLeft.ResumeLayout(False)
        Me.pnlMenuLeft.PerformLayout()
        Me.pnlSheet.ResumeLayout(False)
        CType(Me.pbxSplicer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSpliceResult.ResumeLayout(False)
        Me.tabMemory.ResumeLayout(False)
        Me.tabResult.ResumeLayout(False)
        CType(Me.fgrMemory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabImages.ResumeLayout(False)
        Me.pnlImageMain.ResumeLayout(False)
        Me.pnlImageSub.ResumeLayout(False)
        Me.pnlImageSub.PerformLayout()
        Me.pnlImageY08.ResumeLayout(False)
        CType(Me.pbxImageY08, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageX08.ResumeLayout(False)
        CType(Me.pbxImageX08, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageY07.ResumeLayout(False)
        CType(Me.pbxImageY07, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageX07.ResumeLayout(False)
        CType(Me.pbxImageX07, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageY06.ResumeLayout(False)
        CType(Me.pbxImageY06, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageX06.ResumeLayout(False)
        CType(Me.pbxImageX06, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageY05.ResumeLayout(False)
        CType(Me.pbxImageY05, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageX05.ResumeLayout(False)
        CType(Me.pbxImageX05, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageY04.ResumeLayout(False)
        CType(Me.pbxImageY04, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageX04.ResumeLayout(False)
        CType(Me.pbxImageX04, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageY03.ResumeLayout(False)
        CType(Me.pbxImageY03, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageX03.ResumeLayout(False)
        CType(Me.pbxImageX03, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageY02.ResumeLayout(False)
        CType(Me.pbxImageY02, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageX02.ResumeLayout(False)
        CType(Me.pbxImageX02, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageY01.ResumeLayout(False)
        CType(Me.pbxImageY01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImageX01.ResumeLayout(False)
        CType(Me.pbxImageX01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMemoryNemu.ResumeLayout(False)
        Me.pnlMenuImage.ResumeLayout(False)
        Me.pnlMenuResult.ResumeLayout(False)
        Me.tabSettings.ResumeLayout(False)
        Me.tabSetting.ResumeLayout(False)
        Me.pgbSpliceMode.ResumeLayout(False)
        CType(Me.fgrSpliceMode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgHeater.ResumeLayout(False)
        CType(Me.fgrHeaterMode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgOthers.ResumeLayout(False)
        CType(Me.fgrUtility, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgSystemData.ResumeLayout(False)
        Me.tpgSystemData.PerformLayout()
        Me.pnlSpliceModeMTop.ResumeLayout(False)
        Me.tabErrorReport.ResumeLayout(False)
        Me.tabError.ResumeLayout(False)
        Me.tbpError1.ResumeLayout(False)
        Me.tbpError1.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        CType(Me.pbxErrImageY01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        CType(Me.pbxErrImageX01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpError2.ResumeLayout(False)
        Me.tbpError2.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        CType(Me.pbxErrImageY02, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        CType(Me.pbxErrImageX02, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpError3.ResumeLayout(False)
        Me.tbpError3.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        CType(Me.pbxErrImageY03, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        CType(Me.pbxErrImageX03, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpError4.ResumeLayout(False)
        Me.tbpError4.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        CType(Me.pbxErrImageY04, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        CType(Me.pbxErrImageX04, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpError5.ResumeLayout(False)
        Me.tbpError5.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        CType(Me.pbxErrImageY05, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        CType(Me.pbxErrImageX05, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpError6.ResumeLayout(False)
        Me.tbpError6.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        CType(Me.pbxErrImageY06, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel18.ResumeLayout(False)
        CType(Me.pbxErrImageX06, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpError7.ResumeLayout(False)
        Me.tbpError7.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        CType(Me.pbxErrImageY07, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel20.ResumeLayout(False)
        CType(Me.pbxErrImageX07, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpError8.ResumeLayout(False)
        Me.tbpError8.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        CType(Me.pbxErrImageY08, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel22.ResumeLayout(False)
        CType(Me.pbxErrImageX08, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlErrorInformation.ResumeLayout(False)
        Me.tbpUpgrade.ResumeLayout(False)
        Me.pnlValbevikDC.ResumeLayout(False)
        Me.pnlSplicer.ResumeLayout(False)
        Me.cmsSaveMemImage.ResumeLayout(False)
        Me.cmsMemImage.ResumeLayout(False)
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.cmsImage.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.cmsInfo.ResumeLayout(False)
        Me.Statusbar.ResumeLayout(False)
        Me.Statusbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
