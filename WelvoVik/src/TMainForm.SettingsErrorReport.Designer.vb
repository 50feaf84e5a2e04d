Partial Public Class TMainForm

    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeSettingsAndErrorReport()
        '
        'tpgSystemData
        '
        Me.tpgSystemData.Text = "Configuration Code"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 20.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.Label5.Location = New System.Drawing.Point(398, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 31)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Keyword"
        '
        'tbxUnlockPassword
        '
        Me.tbxUnlockPassword.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold)
        Me.tbxUnlockPassword.Location = New System.Drawing.Point(512, 65)
        Me.tbxUnlockPassword.MaxLength = 40
        Me.tbxUnlockPassword.Name = "tbxUnlockPassword"
        Me.tbxUnlockPassword.Size = New System.Drawing.Size(459, 29)
        Me.tbxUnlockPassword.TabIndex = 7
        '
        'btnUnlockPassword
        '
        Me.btnUnlockPassword.BackColor = System.Drawing.Color.Silver
        Me.btnUnlockPassword.Enabled = False
        Me.btnUnlockPassword.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnUnlockPassword.Font = New System.Drawing.Font("Times New Roman", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.btnUnlockPassword.ForeColor = System.Drawing.Color.Black
        Me.btnUnlockPassword.Location = New System.Drawing.Point(30, 50)
        Me.btnUnlockPassword.Name = "btnUnlockPassword"
        Me.btnUnlockPassword.Size = New System.Drawing.Size(360, 60)
        Me.btnUnlockPassword.TabIndex = 6
        Me.btnUnlockPassword.Tag = "5"
        Me.btnUnlockPassword.Text = "Unlock Password"
        Me.btnUnlockPassword.UseVisualStyleBackColor = False
        '
        'btnSystem
        '
        Me.btnSystem.BackColor = System.Drawing.Color.Silver
        Me.btnSystem.Enabled = False
        Me.btnSystem.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSystem.Font = New System.Drawing.Font("Times New Roman", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.btnSystem.ForeColor = System.Drawing.Color.Black
        Me.btnSystem.Location = New System.Drawing.Point(30, 200)
        Me.btnSystem.Name = "btnSystem"
        Me.btnSystem.Size = New System.Drawing.Size(360, 60)
        Me.btnSystem.TabIndex = 8
        Me.btnSystem.Tag = "5"
        Me.btnSystem.Text = "Send Configuration Code"
        Me.btnSystem.UseVisualStyleBackColor = False
        '
        'pnlSpliceModeMTop
        '
        Me.pnlSpliceModeMTop.BackColor = System.Drawing.Color.Silver
        Me.pnlSpliceModeMTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSpliceModeMTop.Controls.Add(Me.btnSaveExcelSetting)
        Me.pnlSpliceModeMTop.Controls.Add(Me.Button10)
        Me.pnlSpliceModeMTop.Controls.Add(Me.btnSaveSetting)
        Me.pnlSpliceModeMTop.Controls.Add(Me.Button9)
        Me.pnlSpliceModeMTop.Controls.Add(Me.btnReadSetting)
        Me.pnlSpliceModeMTop.Controls.Add(Me.Button8)
        Me.pnlSpliceModeMTop.Controls.Add(Me.btnSendAll)
        Me.pnlSpliceModeMTop.Controls.Add(Me.Button7)
        Me.pnlSpliceModeMTop.Controls.Add(Me.btnGetSetting)
        Me.pnlSpliceModeMTop.Controls.Add(Me.Button6)
        Me.pnlSpliceModeMTop.Controls.Add(Me.btnReadExcelSetting)
        Me.pnlSpliceModeMTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSpliceModeMTop.Location = New System.Drawing.Point(3, 3)
        Me.pnlSpliceModeMTop.Name = "pnlSpliceModeMTop"
        Me.pnlSpliceModeMTop.Size = New System.Drawing.Size(1002, 41)
        Me.pnlSpliceModeMTop.TabIndex = 92
        '
        'btnSaveExcelSetting
        '
        Me.btnSaveExcelSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveExcelSetting.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveExcelSetting.ForeColor = System.Drawing.Color.Black
        Me.btnSaveExcelSetting.Location = New System.Drawing.Point(640, 3)
        Me.btnSaveExcelSetting.Name = "btnSaveExcelSetting"
        Me.btnSaveExcelSetting.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveExcelSetting.TabIndex = 4
        Me.btnSaveExcelSetting.Text = "Export in Excel Format"
        Me.btnSaveExcelSetting.UseVisualStyleBackColor = False
        Me.btnSaveExcelSetting.Visible = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Silver
        Me.Button10.Enabled = False
        Me.Button10.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(640, 3)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(150, 30)
        Me.Button10.TabIndex = 10
        Me.Button10.UseVisualStyleBackColor = False
        '
        'btnSaveSetting
        '
        Me.btnSaveSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveSetting.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveSetting.ForeColor = System.Drawing.Color.Black
        Me.btnSaveSetting.Location = New System.Drawing.Point(480, 3)
        Me.btnSaveSetting.Name = "btnSaveSetting"
        Me.btnSaveSetting.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveSetting.TabIndex = 3
        Me.btnSaveSetting.Text = "Save File"
        Me.btnSaveSetting.UseVisualStyleBackColor = False
        Me.btnSaveSetting.Visible = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Silver
        Me.Button9.Enabled = False
        Me.Button9.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(480, 3)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(150, 30)
        Me.Button9.TabIndex = 9
        Me.Button9.UseVisualStyleBackColor = False
        '
        'btnReadSetting
        '
        Me.btnReadSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnReadSetting.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnReadSetting.ForeColor = System.Drawing.Color.Black
        Me.btnReadSetting.Location = New System.Drawing.Point(320, 3)
        Me.btnReadSetting.Name = "btnReadSetting"
        Me.btnReadSetting.Size = New System.Drawing.Size(150, 30)
        Me.btnReadSetting.TabIndex = 2
        Me.btnReadSetting.Text = "Load File"
        Me.btnReadSetting.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Silver
        Me.Button8.Enabled = False
        Me.Button8.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(320, 3)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(150, 30)
        Me.Button8.TabIndex = 8
        Me.Button8.UseVisualStyleBackColor = False
        '
        'btnSendAll
        '
        Me.btnSendAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSendAll.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSendAll.ForeColor = System.Drawing.Color.Black
        Me.btnSendAll.Location = New System.Drawing.Point(163, 3)
        Me.btnSendAll.Name = "btnSendAll"
        Me.btnSendAll.Size = New System.Drawing.Size(150, 30)
        Me.btnSendAll.TabIndex = 1
        Me.btnSendAll.Tag = "99"
        Me.btnSendAll.Text = "Send"
        Me.btnSendAll.UseVisualStyleBackColor = False
        Me.btnSendAll.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Silver
        Me.Button7.Enabled = False
        Me.Button7.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(163, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(150, 30)
        Me.Button7.TabIndex = 7
        Me.Button7.Tag = "99"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'btnGetSetting
        '
        Me.btnGetSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGetSetting.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGetSetting.ForeColor = System.Drawing.Color.Black
        Me.btnGetSetting.Location = New System.Drawing.Point(3, 3)
        Me.btnGetSetting.Name = "btnGetSetting"
        Me.btnGetSetting.Size = New System.Drawing.Size(150, 30)
        Me.btnGetSetting.TabIndex = 0
        Me.btnGetSetting.Tag = "99"
        Me.btnGetSetting.Text = "Receive"
        Me.btnGetSetting.UseVisualStyleBackColor = False
        Me.btnGetSetting.Visible = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Silver
        Me.Button6.Enabled = False
        Me.Button6.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(3, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(150, 30)
        Me.Button6.TabIndex = 6
        Me.Button6.Tag = "99"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'btnReadExcelSetting
        '
        Me.btnReadExcelSetting.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnReadExcelSetting.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnReadExcelSetting.ForeColor = System.Drawing.Color.Black
        Me.btnReadExcelSetting.Location = New System.Drawing.Point(840, 3)
        Me.btnReadExcelSetting.Name = "btnReadExcelSetting"
        Me.btnReadExcelSetting.Size = New System.Drawing.Size(150, 30)
        Me.btnReadExcelSetting.TabIndex = 5
        Me.btnReadExcelSetting.Text = "Load Excel File"
        Me.btnReadExcelSetting.UseVisualStyleBackColor = False
        Me.btnReadExcelSetting.Visible = False
        '
        'tabErrorReport
        '
        Me.tabErrorReport.BackColor = System.Drawing.Color.Silver
        Me.tabErrorReport.Controls.Add(Me.tabError)
        Me.tabErrorReport.Controls.Add(Me.pnlErrorInformation)
        Me.tabErrorReport.Location = New System.Drawing.Point(4, 24)
        Me.tabErrorReport.Name = "tabErrorReport"
        Me.tabErrorReport.Padding = New System.Windows.Forms.Padding(3)
        Me.tabErrorReport.Size = New System.Drawing.Size(1008, 655)
        Me.tabErrorReport.TabIndex = 15
        Me.tabErrorReport.Text = "Error Report"
        '
        'tabError
        '
        Me.tabError.Controls.Add(Me.tbpError1)
        Me.tabError.Controls.Add(Me.tbpError2)
        Me.tabError.Controls.Add(Me.tbpError3)
        Me.tabError.Controls.Add(Me.tbpError4)
        Me.tabError.Controls.Add(Me.tbpError5)
        Me.tabError.Controls.Add(Me.tbpError6)
        Me.tabError.Controls.Add(Me.tbpError7)
        Me.tabError.Controls.Add(Me.tbpError8)
        Me.tabError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabError.ItemSize = New System.Drawing.Size(120, 20)
        Me.tabError.Location = New System.Drawing.Point(3, 43)
        Me.tabError.Name = "tabError"
        Me.tabError.SelectedIndex = 0
        Me.tabError.Size = New System.Drawing.Size(1002, 609)
        Me.tabError.TabIndex = 0
        Me.tabError.TabStop = False
        Me.tabError.Visible = False
        '
        'tbpError1
        '
        Me.tbpError1.BackColor = System.Drawing.Color.Silver
        Me.tbpError1.Controls.Add(Me.btnErrMail01)
        Me.tbpError1.Controls.Add(Me.lblImageNo01)
        Me.tbpError1.Controls.Add(Me.lblError01)
        Me.tbpError1.Controls.Add(Me.lblSaveDate01)
        Me.tbpError1.Controls.Add(Me.lblErrDate01)
        Me.tbpError1.Controls.Add(Me.lbxErrText01)
        Me.tbpError1.Controls.Add(Me.Panel9)
        Me.tbpError1.Controls.Add(Me.Panel8)
        Me.tbpError1.Controls.Add(Me.Label49)
        Me.tbpError1.Controls.Add(Me.Label50)
        Me.tbpError1.Location = New System.Drawing.Point(4, 24)
        Me.tbpError1.Name = "tbpError1"
        Me.tbpError1.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpError1.Size = New System.Drawing.Size(994, 581)
        Me.tbpError1.TabIndex = 0
        Me.tbpError1.Text = "No Error"
        '
        'btnErrMail01
        '
        Me.btnErrMail01.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail01.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail01.Location = New System.Drawing.Point(20, 20)
        Me.btnErrMail01.Name = "btnErrMail01"
        Me.btnErrMail01.Size = New System.Drawing.Size(200, 30)
        Me.btnErrMail01.TabIndex = 36
        Me.btnErrMail01.Tag = "1"
        Me.btnErrMail01.Text = "Create an Error Report"
        Me.btnErrMail01.UseVisualStyleBackColor = False
        '
        'lblImageNo01
        '
        Me.lblImageNo01.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblImageNo01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblImageNo01.Enabled = False
        Me.lblImageNo01.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblImageNo01.ForeColor = System.Drawing.Color.Black
        Me.lblImageNo01.Location = New System.Drawing.Point(250, 20)
        Me.lblImageNo01.Name = "lblImageNo01"
        Me.lblImageNo01.Size = New System.Drawing.Size(720, 28)
        Me.lblImageNo01.TabIndex = 35
        Me.lblImageNo01.Text = "Image No."
        Me.lblImageNo01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblError01
        '
        Me.lblError01.BackColor = System.Drawing.Color.Gray
        Me.lblError01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblError01.Enabled = False
        Me.lblError01.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblError01.ForeColor = System.Drawing.Color.White
        Me.lblError01.Location = New System.Drawing.Point(20, 120)
        Me.lblError01.Name = "lblError01"
        Me.lblError01.Size = New System.Drawing.Size(200, 25)
        Me.lblError01.TabIndex = 34
        Me.lblError01.Text = "Error"
        Me.lblError01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSaveDate01
        '
        Me.lblSaveDate01.BackColor = System.Drawing.Color.Gray
        Me.lblSaveDate01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveDate01.Enabled = False
        Me.lblSaveDate01.ForeColor = System.Drawing.Color.White
        Me.lblSaveDate01.Location = New System.Drawing.Point(20, 60)
        Me.lblSaveDate01.Name = "lblSaveDate01"
        Me.lblSaveDate01.Size = New System.Drawing.Size(200, 25)
        Me.lblSaveDate01.TabIndex = 33
        Me.lblSaveDate01.Text = "Saved Date"
        Me.lblSaveDate01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrDate01
        '
        Me.lblErrDate01.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblErrDate01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErrDate01.Enabled = False
        Me.lblErrDate01.Location = New System.Drawing.Point(20, 87)
        Me.lblErrDate01.Name = "lblErrDate01"
        Me.lblErrDate01.Size = New System.Drawing.Size(200, 25)
        Me.lblErrDate01.TabIndex = 30
        Me.lblErrDate01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxErrText01
        '
        Me.lbxErrText01.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbxErrText01.FormattingEnabled = True
        Me.lbxErrText01.ItemHeight = 15
        Me.lbxErrText01.Location = New System.Drawing.Point(20, 147)
        Me.lbxErrText01.Name = "lbxErrText01"
        Me.lbxErrText01.Size = New System.Drawing.Size(200, 259)
        Me.lbxErrText01.TabIndex = 29
        Me.lbxErrText01.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel9.Controls.Add(Me.pbxErrImageY01)
        Me.Panel9.Location = New System.Drawing.Point(640, 60)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(300, 400)
        Me.Panel9.TabIndex = 28
        '
        'pbxErrImageY01
        '
        Me.pbxErrImageY01.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageY01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageY01.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageY01.Name = "pbxErrImageY01"
        Me.pbxErrImageY01.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageY01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageY01.TabIndex = 0
        Me.pbxErrImageY01.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.pbxErrImageX01)
        Me.Panel8.Location = New System.Drawing.Point(290, 60)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(300, 400)
        Me.Panel8.TabIndex = 27
        '
        'pbxErrImageX01
        '
        Me.pbxErrImageX01.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageX01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageX01.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageX01.Name = "pbxErrImageX01"
        Me.pbxErrImageX01.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageX01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageX01.TabIndex = 0
        Me.pbxErrImageX01.TabStop = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label49.Location = New System.Drawing.Point(600, 55)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(34, 31)
        Me.Label49.TabIndex = 26
        Me.Label49.Text = "Y"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label50.Location = New System.Drawing.Point(250, 55)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(33, 31)
        Me.Label50.TabIndex = 25
        Me.Label50.Text = "X"
        '
        'tbpError2
        '
        Me.tbpError2.BackColor = System.Drawing.Color.Silver
        Me.tbpError2.Controls.Add(Me.btnErrMail02)
        Me.tbpError2.Controls.Add(Me.Button14)
        Me.tbpError2.Controls.Add(Me.lblImageNo02)
        Me.tbpError2.Controls.Add(Me.lblError02)
        Me.tbpError2.Controls.Add(Me.lblSaveDate02)
        Me.tbpError2.Controls.Add(Me.lblErrDate02)
        Me.tbpError2.Controls.Add(Me.lbxErrText02)
        Me.tbpError2.Controls.Add(Me.Label53)
        Me.tbpError2.Controls.Add(Me.Label54)
        Me.tbpError2.Controls.Add(Me.Panel11)
        Me.tbpError2.Controls.Add(Me.Panel10)
        Me.tbpError2.Location = New System.Drawing.Point(4, 24)
        Me.tbpError2.Name = "tbpError2"
        Me.tbpError2.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpError2.Size = New System.Drawing.Size(994, 581)
        Me.tbpError2.TabIndex = 1
        Me.tbpError2.Text = "No Error"
        '
        'btnErrMail02
        '
        Me.btnErrMail02.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail02.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail02.Location = New System.Drawing.Point(20, 20)
        Me.btnErrMail02.Name = "btnErrMail02"
        Me.btnErrMail02.Size = New System.Drawing.Size(200, 30)
        Me.btnErrMail02.TabIndex = 1
        Me.btnErrMail02.Tag = "2"
        Me.btnErrMail02.Text = "Create an Error Report"
        Me.btnErrMail02.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Silver
        Me.Button14.Enabled = False
        Me.Button14.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Location = New System.Drawing.Point(20, 20)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(200, 30)
        Me.Button14.TabIndex = 40
        Me.Button14.Tag = "1"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'lblImageNo02
        '
        Me.lblImageNo02.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblImageNo02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblImageNo02.Enabled = False
        Me.lblImageNo02.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblImageNo02.ForeColor = System.Drawing.Color.Black
        Me.lblImageNo02.Location = New System.Drawing.Point(250, 20)
        Me.lblImageNo02.Name = "lblImageNo02"
        Me.lblImageNo02.Size = New System.Drawing.Size(720, 28)
        Me.lblImageNo02.TabIndex = 39
        Me.lblImageNo02.Text = "Image No."
        Me.lblImageNo02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblError02
        '
        Me.lblError02.BackColor = System.Drawing.Color.Gray
        Me.lblError02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblError02.Enabled = False
        Me.lblError02.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblError02.ForeColor = System.Drawing.Color.Black
        Me.lblError02.Location = New System.Drawing.Point(20, 120)
        Me.lblError02.Name = "lblError02"
        Me.lblError02.Size = New System.Drawing.Size(200, 25)
        Me.lblError02.TabIndex = 38
        Me.lblError02.Text = "Error"
        Me.lblError02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSaveDate02
        '
        Me.lblSaveDate02.BackColor = System.Drawing.Color.Gray
        Me.lblSaveDate02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveDate02.Enabled = False
        Me.lblSaveDate02.ForeColor = System.Drawing.Color.Black
        Me.lblSaveDate02.Location = New System.Drawing.Point(20, 60)
        Me.lblSaveDate02.Name = "lblSaveDate02"
        Me.lblSaveDate02.Size = New System.Drawing.Size(200, 25)
        Me.lblSaveDate02.TabIndex = 37
        Me.lblSaveDate02.Text = "Saved Date"
        Me.lblSaveDate02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrDate02
        '
        Me.lblErrDate02.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblErrDate02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErrDate02.Enabled = False
        Me.lblErrDate02.Location = New System.Drawing.Point(20, 87)
        Me.lblErrDate02.Name = "lblErrDate02"
        Me.lblErrDate02.Size = New System.Drawing.Size(200, 25)
        Me.lblErrDate02.TabIndex = 34
        Me.lblErrDate02.Tag = ""
        Me.lblErrDate02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxErrText02
        '
        Me.lbxErrText02.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbxErrText02.FormattingEnabled = True
        Me.lbxErrText02.ItemHeight = 15
        Me.lbxErrText02.Location = New System.Drawing.Point(20, 147)
        Me.lbxErrText02.Name = "lbxErrText02"
        Me.lbxErrText02.Size = New System.Drawing.Size(200, 259)
        Me.lbxErrText02.TabIndex = 33
        Me.lbxErrText02.TabStop = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label53.Location = New System.Drawing.Point(600, 55)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(34, 31)
        Me.Label53.TabIndex = 32
        Me.Label53.Text = "Y"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label54.Location = New System.Drawing.Point(250, 55)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(33, 31)
        Me.Label54.TabIndex = 31
        Me.Label54.Text = "X"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel11.Controls.Add(Me.pbxErrImageY02)
        Me.Panel11.Location = New System.Drawing.Point(640, 60)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(300, 400)
        Me.Panel11.TabIndex = 29
        '
        'pbxErrImageY02
        '
        Me.pbxErrImageY02.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageY02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageY02.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageY02.Name = "pbxErrImageY02"
        Me.pbxErrImageY02.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageY02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageY02.TabIndex = 0
        Me.pbxErrImageY02.TabStop = False
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Controls.Add(Me.pbxErrImageX02)
        Me.Panel10.Location = New System.Drawing.Point(290, 60)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(300, 400)
        Me.Panel10.TabIndex = 28
        '
        'pbxErrImageX02
        '
        Me.pbxErrImageX02.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageX02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageX02.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageX02.Name = "pbxErrImageX02"
        Me.pbxErrImageX02.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageX02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageX02.TabIndex = 0
        Me.pbxErrImageX02.TabStop = False
        '
        'tbpError3
        '
        Me.tbpError3.BackColor = System.Drawing.Color.Silver
        Me.tbpError3.Controls.Add(Me.btnErrMail03)
        Me.tbpError3.Controls.Add(Me.Button15)
        Me.tbpError3.Controls.Add(Me.lblImageNo03)
        Me.tbpError3.Controls.Add(Me.lblError03)
        Me.tbpError3.Controls.Add(Me.lblSaveDate03)
        Me.tbpError3.Controls.Add(Me.lblErrDate03)
        Me.tbpError3.Controls.Add(Me.lbxErrText03)
        Me.tbpError3.Controls.Add(Me.Label55)
        Me.tbpError3.Controls.Add(Me.Label56)
        Me.tbpError3.Controls.Add(Me.Panel13)
        Me.tbpError3.Controls.Add(Me.Panel12)
        Me.tbpError3.Location = New System.Drawing.Point(4, 24)
        Me.tbpError3.Name = "tbpError3"
        Me.tbpError3.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpError3.Size = New System.Drawing.Size(994, 581)
        Me.tbpError3.TabIndex = 2
        Me.tbpError3.Text = "No Error"
        '
        'btnErrMail03
        '
        Me.btnErrMail03.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail03.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail03.Location = New System.Drawing.Point(20, 20)
        Me.btnErrMail03.Name = "btnErrMail03"
        Me.btnErrMail03.Size = New System.Drawing.Size(200, 30)
        Me.btnErrMail03.TabIndex = 1
        Me.btnErrMail03.Tag = "3"
        Me.btnErrMail03.Text = "Create an Error Report"
        Me.btnErrMail03.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.Silver
        Me.Button15.Enabled = False
        Me.Button15.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Location = New System.Drawing.Point(20, 20)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(200, 30)
        Me.Button15.TabIndex = 40
        Me.Button15.Tag = "1"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'lblImageNo03
        '
        Me.lblImageNo03.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblImageNo03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblImageNo03.Enabled = False
        Me.lblImageNo03.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblImageNo03.ForeColor = System.Drawing.Color.Black
        Me.lblImageNo03.Location = New System.Drawing.Point(250, 20)
        Me.lblImageNo03.Name = "lblImageNo03"
        Me.lblImageNo03.Size = New System.Drawing.Size(720, 28)
        Me.lblImageNo03.TabIndex = 39
        Me.lblImageNo03.Text = "Image No."
        Me.lblImageNo03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblError03
        '
        Me.lblError03.BackColor = System.Drawing.Color.Gray
        Me.lblError03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblError03.Enabled = False
        Me.lblError03.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblError03.ForeColor = System.Drawing.Color.Black
        Me.lblError03.Location = New System.Drawing.Point(20, 120)
        Me.lblError03.Name = "lblError03"
        Me.lblError03.Size = New System.Drawing.Size(200, 25)
        Me.lblError03.TabIndex = 38
        Me.lblError03.Text = "Error"
        Me.lblError03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSaveDate03
        '
        Me.lblSaveDate03.BackColor = System.Drawing.Color.Gray
        Me.lblSaveDate03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveDate03.Enabled = False
        Me.lblSaveDate03.ForeColor = System.Drawing.Color.Black
        Me.lblSaveDate03.Location = New System.Drawing.Point(20, 60)
        Me.lblSaveDate03.Name = "lblSaveDate03"
        Me.lblSaveDate03.Size = New System.Drawing.Size(200, 25)
        Me.lblSaveDate03.TabIndex = 37
        Me.lblSaveDate03.Text = "Saved Date"
        Me.lblSaveDate03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrDate03
        '
        Me.lblErrDate03.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblErrDate03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErrDate03.Enabled = False
        Me.lblErrDate03.Location = New System.Drawing.Point(20, 87)
        Me.lblErrDate03.Name = "lblErrDate03"
        Me.lblErrDate03.Size = New System.Drawing.Size(200, 25)
        Me.lblErrDate03.TabIndex = 34
        Me.lblErrDate03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxErrText03
        '
        Me.lbxErrText03.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbxErrText03.FormattingEnabled = True
        Me.lbxErrText03.ItemHeight = 15
        Me.lbxErrText03.Location = New System.Drawing.Point(20, 147)
        Me.lbxErrText03.Name = "lbxErrText03"
        Me.lbxErrText03.Size = New System.Drawing.Size(200, 259)
        Me.lbxErrText03.TabIndex = 33
        Me.lbxErrText03.TabStop = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label55.Location = New System.Drawing.Point(600, 55)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(34, 31)
        Me.Label55.TabIndex = 32
        Me.Label55.Text = "Y"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label56.Location = New System.Drawing.Point(250, 55)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(33, 31)
        Me.Label56.TabIndex = 31
        Me.Label56.Text = "X"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel13.Controls.Add(Me.pbxErrImageY03)
        Me.Panel13.Location = New System.Drawing.Point(640, 60)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(300, 400)
        Me.Panel13.TabIndex = 29
        '
        'pbxErrImageY03
        '
        Me.pbxErrImageY03.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageY03.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageY03.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageY03.Name = "pbxErrImageY03"
        Me.pbxErrImageY03.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageY03.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageY03.TabIndex = 0
        Me.pbxErrImageY03.TabStop = False
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel12.Controls.Add(Me.pbxErrImageX03)
        Me.Panel12.Location = New System.Drawing.Point(290, 60)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(300, 400)
        Me.Panel12.TabIndex = 28
        '
        'pbxErrImageX03
        '
        Me.pbxErrImageX03.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageX03.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageX03.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageX03.Name = "pbxErrImageX03"
        Me.pbxErrImageX03.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageX03.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageX03.TabIndex = 0
        Me.pbxErrImageX03.TabStop = False
        '
        'tbpError4
        '
        Me.tbpError4.BackColor = System.Drawing.Color.Silver
        Me.tbpError4.Controls.Add(Me.btnErrMail04)
        Me.tbpError4.Controls.Add(Me.Button16)
        Me.tbpError4.Controls.Add(Me.lblImageNo04)
        Me.tbpError4.Controls.Add(Me.lblError04)
        Me.tbpError4.Controls.Add(Me.lblSaveDate04)
        Me.tbpError4.Controls.Add(Me.lblErrDate04)
        Me.tbpError4.Controls.Add(Me.lbxErrText04)
        Me.tbpError4.Controls.Add(Me.Label58)
        Me.tbpError4.Controls.Add(Me.Label59)
        Me.tbpError4.Controls.Add(Me.Panel15)
        Me.tbpError4.Controls.Add(Me.Panel14)
        Me.tbpError4.Location = New System.Drawing.Point(4, 24)
        Me.tbpError4.Name = "tbpError4"
        Me.tbpError4.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpError4.Size = New System.Drawing.Size(994, 581)
        Me.tbpError4.TabIndex = 3
        Me.tbpError4.Text = "No Error"
        '
        'btnErrMail04
        '
        Me.btnErrMail04.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail04.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail04.Location = New System.Drawing.Point(20, 20)
        Me.btnErrMail04.Name = "btnErrMail04"
        Me.btnErrMail04.Size = New System.Drawing.Size(200, 30)
        Me.btnErrMail04.TabIndex = 1
        Me.btnErrMail04.Tag = "4"
        Me.btnErrMail04.Text = "Create an Error Report"
        Me.btnErrMail04.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.Silver
        Me.Button16.Enabled = False
        Me.Button16.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Location = New System.Drawing.Point(20, 20)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(200, 30)
        Me.Button16.TabIndex = 40
        Me.Button16.Tag = "1"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'lblImageNo04
        '
        Me.lblImageNo04.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblImageNo04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblImageNo04.Enabled = False
        Me.lblImageNo04.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblImageNo04.ForeColor = System.Drawing.Color.Black
        Me.lblImageNo04.Location = New System.Drawing.Point(250, 20)
        Me.lblImageNo04.Name = "lblImageNo04"
        Me.lblImageNo04.Size = New System.Drawing.Size(720, 28)
        Me.lblImageNo04.TabIndex = 39
        Me.lblImageNo04.Text = "Image No."
        Me.lblImageNo04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblError04
        '
        Me.lblError04.BackColor = System.Drawing.Color.Gray
        Me.lblError04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblError04.Enabled = False
        Me.lblError04.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblError04.ForeColor = System.Drawing.Color.Black
        Me.lblError04.Location = New System.Drawing.Point(20, 120)
        Me.lblError04.Name = "lblError04"
        Me.lblError04.Size = New System.Drawing.Size(200, 25)
        Me.lblError04.TabIndex = 38
        Me.lblError04.Text = "Error"
        Me.lblError04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSaveDate04
        '
        Me.lblSaveDate04.BackColor = System.Drawing.Color.Gray
        Me.lblSaveDate04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveDate04.Enabled = False
        Me.lblSaveDate04.ForeColor = System.Drawing.Color.Black
        Me.lblSaveDate04.Location = New System.Drawing.Point(20, 60)
        Me.lblSaveDate04.Name = "lblSaveDate04"
        Me.lblSaveDate04.Size = New System.Drawing.Size(200, 25)
        Me.lblSaveDate04.TabIndex = 37
        Me.lblSaveDate04.Text = "Saved Date"
        Me.lblSaveDate04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrDate04
        '
        Me.lblErrDate04.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblErrDate04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErrDate04.Enabled = False
        Me.lblErrDate04.Location = New System.Drawing.Point(20, 87)
        Me.lblErrDate04.Name = "lblErrDate04"
        Me.lblErrDate04.Size = New System.Drawing.Size(200, 25)
        Me.lblErrDate04.TabIndex = 34
        Me.lblErrDate04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxErrText04
        '
        Me.lbxErrText04.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbxErrText04.FormattingEnabled = True
        Me.lbxErrText04.ItemHeight = 15
        Me.lbxErrText04.Location = New System.Drawing.Point(20, 147)
        Me.lbxErrText04.Name = "lbxErrText04"
        Me.lbxErrText04.Size = New System.Drawing.Size(200, 259)
        Me.lbxErrText04.TabIndex = 33
        Me.lbxErrText04.TabStop = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label58.Location = New System.Drawing.Point(600, 55)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(34, 31)
        Me.Label58.TabIndex = 32
        Me.Label58.Text = "Y"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label59.Location = New System.Drawing.Point(250, 55)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(33, 31)
        Me.Label59.TabIndex = 31
        Me.Label59.Text = "X"
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel15.Controls.Add(Me.pbxErrImageY04)
        Me.Panel15.Location = New System.Drawing.Point(640, 60)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(300, 400)
        Me.Panel15.TabIndex = 29
        '
        'pbxErrImageY04
        '
        Me.pbxErrImageY04.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageY04.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageY04.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageY04.Name = "pbxErrImageY04"
        Me.pbxErrImageY04.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageY04.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageY04.TabIndex = 0
        Me.pbxErrImageY04.TabStop = False
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel14.Controls.Add(Me.pbxErrImageX04)
        Me.Panel14.Location = New System.Drawing.Point(290, 60)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(300, 400)
        Me.Panel14.TabIndex = 28
        '
        'pbxErrImageX04
        '
        Me.pbxErrImageX04.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageX04.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageX04.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageX04.Name = "pbxErrImageX04"
        Me.pbxErrImageX04.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageX04.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageX04.TabIndex = 0
        Me.pbxErrImageX04.TabStop = False
        '
        'tbpError5
        '
        Me.tbpError5.BackColor = System.Drawing.Color.Silver
        Me.tbpError5.Controls.Add(Me.btnErrMail05)
        Me.tbpError5.Controls.Add(Me.Button18)
        Me.tbpError5.Controls.Add(Me.lblImageNo05)
        Me.tbpError5.Controls.Add(Me.lblError05)
        Me.tbpError5.Controls.Add(Me.lblSaveDate05)
        Me.tbpError5.Controls.Add(Me.lblErrDate05)
        Me.tbpError5.Controls.Add(Me.lbxErrText05)
        Me.tbpError5.Controls.Add(Me.Label61)
        Me.tbpError5.Controls.Add(Me.Label62)
        Me.tbpError5.Controls.Add(Me.Panel17)
        Me.tbpError5.Controls.Add(Me.Panel16)
        Me.tbpError5.Location = New System.Drawing.Point(4, 24)
        Me.tbpError5.Name = "tbpError5"
        Me.tbpError5.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpError5.Size = New System.Drawing.Size(994, 581)
        Me.tbpError5.TabIndex = 4
        Me.tbpError5.Text = "No Error"
        '
        'btnErrMail05
        '
        Me.btnErrMail05.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail05.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail05.Location = New System.Drawing.Point(20, 20)
        Me.btnErrMail05.Name = "btnErrMail05"
        Me.btnErrMail05.Size = New System.Drawing.Size(200, 30)
        Me.btnErrMail05.TabIndex = 1
        Me.btnErrMail05.Tag = "5"
        Me.btnErrMail05.Text = "Create an Error Report"
        Me.btnErrMail05.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.Silver
        Me.Button18.Enabled = False
        Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Location = New System.Drawing.Point(20, 20)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(200, 30)
        Me.Button18.TabIndex = 40
        Me.Button18.Tag = "1"
        Me.Button18.UseVisualStyleBackColor = False
        '
        'lblImageNo05
        '
        Me.lblImageNo05.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblImageNo05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblImageNo05.Enabled = False
        Me.lblImageNo05.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblImageNo05.ForeColor = System.Drawing.Color.Black
        Me.lblImageNo05.Location = New System.Drawing.Point(250, 20)
        Me.lblImageNo05.Name = "lblImageNo05"
        Me.lblImageNo05.Size = New System.Drawing.Size(720, 28)
        Me.lblImageNo05.TabIndex = 39
        Me.lblImageNo05.Text = "Image No."
        Me.lblImageNo05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblError05
        '
        Me.lblError05.BackColor = System.Drawing.Color.Gray
        Me.lblError05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblError05.Enabled = False
        Me.lblError05.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblError05.ForeColor = System.Drawing.Color.Black
        Me.lblError05.Location = New System.Drawing.Point(20, 120)
        Me.lblError05.Name = "lblError05"
        Me.lblError05.Size = New System.Drawing.Size(200, 25)
        Me.lblError05.TabIndex = 38
        Me.lblError05.Text = "Error"
        Me.lblError05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSaveDate05
        '
        Me.lblSaveDate05.BackColor = System.Drawing.Color.Gray
        Me.lblSaveDate05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveDate05.Enabled = False
        Me.lblSaveDate05.ForeColor = System.Drawing.Color.Black
        Me.lblSaveDate05.Location = New System.Drawing.Point(20, 60)
        Me.lblSaveDate05.Name = "lblSaveDate05"
        Me.lblSaveDate05.Size = New System.Drawing.Size(200, 25)
        Me.lblSaveDate05.TabIndex = 37
        Me.lblSaveDate05.Text = "Saved Date"
        Me.lblSaveDate05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrDate05
        '
        Me.lblErrDate05.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblErrDate05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErrDate05.Enabled = False
        Me.lblErrDate05.Location = New System.Drawing.Point(20, 87)
        Me.lblErrDate05.Name = "lblErrDate05"
        Me.lblErrDate05.Size = New System.Drawing.Size(200, 25)
        Me.lblErrDate05.TabIndex = 34
        Me.lblErrDate05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxErrText05
        '
        Me.lbxErrText05.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbxErrText05.FormattingEnabled = True
        Me.lbxErrText05.ItemHeight = 15
        Me.lbxErrText05.Location = New System.Drawing.Point(20, 147)
        Me.lbxErrText05.Name = "lbxErrText05"
        Me.lbxErrText05.Size = New System.Drawing.Size(200, 259)
        Me.lbxErrText05.TabIndex = 33
        Me.lbxErrText05.TabStop = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label61.Location = New System.Drawing.Point(600, 55)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(34, 31)
        Me.Label61.TabIndex = 32
        Me.Label61.Text = "Y"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label62.Location = New System.Drawing.Point(250, 55)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(33, 31)
        Me.Label62.TabIndex = 31
        Me.Label62.Text = "X"
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel17.Controls.Add(Me.pbxErrImageY05)
        Me.Panel17.Location = New System.Drawing.Point(640, 60)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(300, 400)
        Me.Panel17.TabIndex = 29
        '
        'pbxErrImageY05
        '
        Me.pbxErrImageY05.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageY05.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageY05.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageY05.Name = "pbxErrImageY05"
        Me.pbxErrImageY05.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageY05.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageY05.TabIndex = 0
        Me.pbxErrImageY05.TabStop = False
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel16.Controls.Add(Me.pbxErrImageX05)
        Me.Panel16.Location = New System.Drawing.Point(290, 60)
        Me.Panel16.Name = "Panel16"
    End Sub

End Class
