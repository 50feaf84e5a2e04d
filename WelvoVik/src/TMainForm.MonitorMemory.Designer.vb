Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更してください。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeMonitorAndMemory()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TMainForm))
        '
        'pbxMS25
        '
        Me.pbxMS25.Location = New System.Drawing.Point(293, 388)
        Me.pbxMS25.Name = "pbxMS25"
        Me.pbxMS25.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS25.TabIndex = 43
        Me.pbxMS25.TabStop = False
        Me.pbxMS25.Tag = "25"
        '
        'pbxMS20
        '
        Me.pbxMS20.BackColor = System.Drawing.Color.Black
        Me.pbxMS20.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS20.Location = New System.Drawing.Point(293, 291)
        Me.pbxMS20.Name = "pbxMS20"
        Me.pbxMS20.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS20.TabIndex = 38
        Me.pbxMS20.TabStop = False
        Me.pbxMS20.Tag = "20"
        '
        'pbxMS16
        '
        Me.pbxMS16.BackColor = System.Drawing.Color.Black
        Me.pbxMS16.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS16.Location = New System.Drawing.Point(1, 291)
        Me.pbxMS16.Name = "pbxMS16"
        Me.pbxMS16.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS16.TabIndex = 34
        Me.pbxMS16.TabStop = False
        Me.pbxMS16.Tag = "16"
        '
        'pbxMS18
        '
        Me.pbxMS18.BackColor = System.Drawing.Color.Black
        Me.pbxMS18.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS18.Location = New System.Drawing.Point(147, 291)
        Me.pbxMS18.Name = "pbxMS18"
        Me.pbxMS18.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS18.TabIndex = 37
        Me.pbxMS18.TabStop = False
        Me.pbxMS18.Tag = "18"
        '
        'pbxMS14
        '
        Me.pbxMS14.BackColor = System.Drawing.Color.Black
        Me.pbxMS14.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS14.Location = New System.Drawing.Point(220, 194)
        Me.pbxMS14.Name = "pbxMS14"
        Me.pbxMS14.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS14.TabIndex = 33
        Me.pbxMS14.TabStop = False
        Me.pbxMS14.Tag = "14"
        '
        'pbxMS12
        '
        Me.pbxMS12.BackColor = System.Drawing.Color.Black
        Me.pbxMS12.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS12.Location = New System.Drawing.Point(74, 194)
        Me.pbxMS12.Name = "pbxMS12"
        Me.pbxMS12.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS12.TabIndex = 32
        Me.pbxMS12.TabStop = False
        Me.pbxMS12.Tag = "12"
        '
        'pbxMS19
        '
        Me.pbxMS19.BackColor = System.Drawing.Color.Black
        Me.pbxMS19.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS19.Location = New System.Drawing.Point(220, 291)
        Me.pbxMS19.Name = "pbxMS19"
        Me.pbxMS19.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS19.TabIndex = 36
        Me.pbxMS19.TabStop = False
        Me.pbxMS19.Tag = "19"
        '
        'pbxMS10
        '
        Me.pbxMS10.BackColor = System.Drawing.Color.Black
        Me.pbxMS10.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS10.Location = New System.Drawing.Point(293, 97)
        Me.pbxMS10.Name = "pbxMS10"
        Me.pbxMS10.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS10.TabIndex = 31
        Me.pbxMS10.TabStop = False
        Me.pbxMS10.Tag = "10"
        '
        'pbxMS17
        '
        Me.pbxMS17.BackColor = System.Drawing.Color.Black
        Me.pbxMS17.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS17.Location = New System.Drawing.Point(74, 291)
        Me.pbxMS17.Name = "pbxMS17"
        Me.pbxMS17.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS17.TabIndex = 35
        Me.pbxMS17.TabStop = False
        Me.pbxMS17.Tag = "17"
        '
        'pbxMS08
        '
        Me.pbxMS08.BackColor = System.Drawing.Color.Black
        Me.pbxMS08.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS08.Location = New System.Drawing.Point(147, 97)
        Me.pbxMS08.Name = "pbxMS08"
        Me.pbxMS08.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS08.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS08.TabIndex = 30
        Me.pbxMS08.TabStop = False
        Me.pbxMS08.Tag = "8"
        '
        'pbxMS06
        '
        Me.pbxMS06.BackColor = System.Drawing.Color.Black
        Me.pbxMS06.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS06.Location = New System.Drawing.Point(1, 97)
        Me.pbxMS06.Name = "pbxMS06"
        Me.pbxMS06.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS06.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS06.TabIndex = 29
        Me.pbxMS06.TabStop = False
        Me.pbxMS06.Tag = "6"
        '
        'pbxMS04
        '
        Me.pbxMS04.BackColor = System.Drawing.Color.Black
        Me.pbxMS04.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS04.Location = New System.Drawing.Point(220, 0)
        Me.pbxMS04.Name = "pbxMS04"
        Me.pbxMS04.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS04.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS04.TabIndex = 28
        Me.pbxMS04.TabStop = False
        Me.pbxMS04.Tag = "4"
        '
        'pbxMS02
        '
        Me.pbxMS02.BackColor = System.Drawing.Color.Black
        Me.pbxMS02.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS02.Location = New System.Drawing.Point(74, 0)
        Me.pbxMS02.Name = "pbxMS02"
        Me.pbxMS02.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS02.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS02.TabIndex = 27
        Me.pbxMS02.TabStop = False
        Me.pbxMS02.Tag = "2"
        '
        'pbxMS15
        '
        Me.pbxMS15.BackColor = System.Drawing.Color.Black
        Me.pbxMS15.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS15.Location = New System.Drawing.Point(293, 194)
        Me.pbxMS15.Name = "pbxMS15"
        Me.pbxMS15.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS15.TabIndex = 26
        Me.pbxMS15.TabStop = False
        Me.pbxMS15.Tag = "15"
        '
        'pbxMS13
        '
        Me.pbxMS13.BackColor = System.Drawing.Color.Black
        Me.pbxMS13.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS13.Location = New System.Drawing.Point(147, 194)
        Me.pbxMS13.Name = "pbxMS13"
        Me.pbxMS13.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS13.TabIndex = 25
        Me.pbxMS13.TabStop = False
        Me.pbxMS13.Tag = "13"
        '
        'pbxMS11
        '
        Me.pbxMS11.BackColor = System.Drawing.Color.Black
        Me.pbxMS11.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS11.Location = New System.Drawing.Point(1, 194)
        Me.pbxMS11.Name = "pbxMS11"
        Me.pbxMS11.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS11.TabIndex = 24
        Me.pbxMS11.TabStop = False
        Me.pbxMS11.Tag = "11"
        '
        'pbxMS09
        '
        Me.pbxMS09.BackColor = System.Drawing.Color.Black
        Me.pbxMS09.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS09.Location = New System.Drawing.Point(220, 97)
        Me.pbxMS09.Name = "pbxMS09"
        Me.pbxMS09.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS09.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS09.TabIndex = 23
        Me.pbxMS09.TabStop = False
        Me.pbxMS09.Tag = "9"
        '
        'pbxMS07
        '
        Me.pbxMS07.BackColor = System.Drawing.Color.Black
        Me.pbxMS07.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS07.Location = New System.Drawing.Point(74, 97)
        Me.pbxMS07.Name = "pbxMS07"
        Me.pbxMS07.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS07.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS07.TabIndex = 20
        Me.pbxMS07.TabStop = False
        Me.pbxMS07.Tag = "7"
        '
        'pbxMS05
        '
        Me.pbxMS05.BackColor = System.Drawing.Color.Black
        Me.pbxMS05.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS05.Location = New System.Drawing.Point(293, 0)
        Me.pbxMS05.Name = "pbxMS05"
        Me.pbxMS05.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS05.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS05.TabIndex = 19
        Me.pbxMS05.TabStop = False
        Me.pbxMS05.Tag = "5"
        '
        'pbxMS03
        '
        Me.pbxMS03.BackColor = System.Drawing.Color.Black
        Me.pbxMS03.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS03.Location = New System.Drawing.Point(147, 0)
        Me.pbxMS03.Name = "pbxMS03"
        Me.pbxMS03.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS03.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS03.TabIndex = 18
        Me.pbxMS03.TabStop = False
        Me.pbxMS03.Tag = "3"
        '
        'pbxMS01
        '
        Me.pbxMS01.BackColor = System.Drawing.Color.Black
        Me.pbxMS01.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS01.Location = New System.Drawing.Point(1, 0)
        Me.pbxMS01.Name = "pbxMS01"
        Me.pbxMS01.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS01.TabIndex = 17
        Me.pbxMS01.TabStop = False
        Me.pbxMS01.Tag = "1"
        '
        'pnlMenuLeft
        '
        Me.pnlMenuLeft.BackColor = System.Drawing.Color.Silver
        Me.pnlMenuLeft.Controls.Add(Me.lblStartVideo)
        Me.pnlMenuLeft.Controls.Add(Me.cbxRotate)
        Me.pnlMenuLeft.Controls.Add(Me.btSTRM)
        Me.pnlMenuLeft.Controls.Add(Me.pnlSheet)
        Me.pnlMenuLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlMenuLeft.Location = New System.Drawing.Point(3, 3)
        Me.pnlMenuLeft.Name = "pnlMenuLeft"
        Me.pnlMenuLeft.Size = New System.Drawing.Size(160, 645)
        Me.pnlMenuLeft.TabIndex = 0
        '
        'lblStartVideo
        '
        Me.lblStartVideo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblStartVideo.Location = New System.Drawing.Point(8, 69)
        Me.lblStartVideo.Name = "lblStartVideo"
        Me.lblStartVideo.Size = New System.Drawing.Size(144, 53)
        Me.lblStartVideo.TabIndex = 92
        Me.lblStartVideo.Text = "PCの能力が不足している場合は画像表示をオフにしてください。"
        '
        'cbxRotate
        '
        Me.cbxRotate.AutoSize = True
        Me.cbxRotate.Enabled = False
        Me.cbxRotate.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.cbxRotate.Location = New System.Drawing.Point(43, 47)
        Me.cbxRotate.Name = "cbxRotate"
        Me.cbxRotate.Size = New System.Drawing.Size(74, 23)
        Me.cbxRotate.TabIndex = 1
        Me.cbxRotate.Text = "Rotate"
        Me.cbxRotate.UseVisualStyleBackColor = True
        '
        'btSTRM
        '
        Me.btSTRM.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btSTRM.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btSTRM.Font = New System.Drawing.Font("Times New Roman", 13.0!, System.Drawing.FontStyle.Bold)
        Me.btSTRM.ForeColor = System.Drawing.Color.Black
        Me.btSTRM.Location = New System.Drawing.Point(3, 4)
        Me.btSTRM.Name = "btSTRM"
        Me.btSTRM.Size = New System.Drawing.Size(150, 40)
        Me.btSTRM.TabIndex = 0
        Me.btSTRM.Tag = "0"
        Me.btSTRM.Text = "Start Video"
        Me.btSTRM.UseVisualStyleBackColor = False
        '
        'pnlSheet
        '
        Me.pnlSheet.BackColor = System.Drawing.Color.Silver
        Me.pnlSheet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSheet.Controls.Add(Me.pbxSplicer)
        Me.pnlSheet.Controls.Add(Me.btSET)
        Me.pnlSheet.Controls.Add(Me.btRESET)
        Me.pnlSheet.Controls.Add(Me.btHEAT)
        Me.pnlSheet.Controls.Add(Me.btENT)
        Me.pnlSheet.Controls.Add(Me.btDOWN)
        Me.pnlSheet.Controls.Add(Me.btMENU)
        Me.pnlSheet.Controls.Add(Me.btUP)
        Me.pnlSheet.Controls.Add(Me.btESC)
        Me.pnlSheet.Controls.Add(Me.btXY)
        Me.pnlSheet.Controls.Add(Me.btARC)
        Me.pnlSheet.Controls.Add(Me.lblPW)
        Me.pnlSheet.Location = New System.Drawing.Point(3, 134)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(150, 450)
        Me.pnlSheet.TabIndex = 91
        '
        'pbxSplicer
        '
        Me.pbxSplicer.BackColor = System.Drawing.Color.Silver
        Me.pbxSplicer.Image = CType(resources.GetObject("pbxSplicer.Image"), System.Drawing.Image)
        Me.pbxSplicer.Location = New System.Drawing.Point(22, 15)
        Me.pbxSplicer.Name = "pbxSplicer"
        Me.pbxSplicer.Size = New System.Drawing.Size(32, 32)
        Me.pbxSplicer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxSplicer.TabIndex = 66
        Me.pbxSplicer.TabStop = False
        Me.pbxSplicer.Visible = False
        '
        'btSET
        '
        Me.btSET.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btSET.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btSET.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btSET.ForeColor = System.Drawing.Color.Black
        Me.btSET.Location = New System.Drawing.Point(75, 118)
        Me.btSET.Name = "btSET"
        Me.btSET.Size = New System.Drawing.Size(65, 45)
        Me.btSET.TabIndex = 7
        Me.btSET.Tag = "6"
        Me.btSET.Text = "SET"
        Me.btSET.UseVisualStyleBackColor = False
        '
        'btRESET
        '
        Me.btRESET.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btRESET.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btRESET.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btRESET.ForeColor = System.Drawing.Color.Black
        Me.btRESET.Location = New System.Drawing.Point(75, 63)
        Me.btRESET.Name = "btRESET"
        Me.btRESET.Size = New System.Drawing.Size(65, 45)
        Me.btRESET.TabIndex = 5
        Me.btRESET.Tag = "5"
        Me.btRESET.Text = "RESET"
        Me.btRESET.UseVisualStyleBackColor = False
        '
        'btHEAT
        '
        Me.btHEAT.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btHEAT.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btHEAT.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btHEAT.ForeColor = System.Drawing.Color.Black
        Me.btHEAT.Location = New System.Drawing.Point(75, 8)
        Me.btHEAT.Name = "btHEAT"
        Me.btHEAT.Size = New System.Drawing.Size(65, 45)
        Me.btHEAT.TabIndex = 3
        Me.btHEAT.Tag = "4"
        Me.btHEAT.Text = "HEAT"
        Me.btHEAT.UseVisualStyleBackColor = False
        '
        'btENT
        '
        Me.btENT.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btENT.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btENT.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btENT.ForeColor = System.Drawing.Color.Black
        Me.btENT.Image = CType(resources.GetObject("btENT.Image"), System.Drawing.Image)
        Me.btENT.Location = New System.Drawing.Point(40, 393)
        Me.btENT.Name = "btENT"
        Me.btENT.Size = New System.Drawing.Size(65, 45)
        Me.btENT.TabIndex = 12
        Me.btENT.Tag = "11"
        Me.btENT.UseVisualStyleBackColor = False
        '
        'btDOWN
        '
        Me.btDOWN.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btDOWN.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btDOWN.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 18.0!)
        Me.btDOWN.ForeColor = System.Drawing.Color.Black
        Me.btDOWN.Image = CType(resources.GetObject("btDOWN.Image"), System.Drawing.Image)
        Me.btDOWN.Location = New System.Drawing.Point(40, 338)
        Me.btDOWN.Name = "btDOWN"
        Me.btDOWN.Size = New System.Drawing.Size(65, 45)
        Me.btDOWN.TabIndex = 11
        Me.btDOWN.Tag = "10"
        Me.btDOWN.UseVisualStyleBackColor = False
        '
        'btMENU
        '
        Me.btMENU.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btMENU.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btMENU.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btMENU.ForeColor = System.Drawing.Color.Black
        Me.btMENU.Image = CType(resources.GetObject("btMENU.Image"), System.Drawing.Image)
        Me.btMENU.Location = New System.Drawing.Point(40, 283)
        Me.btMENU.Name = "btMENU"
        Me.btMENU.Size = New System.Drawing.Size(65, 45)
        Me.btMENU.TabIndex = 10
        Me.btMENU.Tag = "9"
        Me.btMENU.UseVisualStyleBackColor = False
        '
        'btUP
        '
        Me.btUP.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btUP.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btUP.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 18.0!)
        Me.btUP.ForeColor = System.Drawing.Color.Black
        Me.btUP.Image = CType(resources.GetObject("btUP.Image"), System.Drawing.Image)
        Me.btUP.Location = New System.Drawing.Point(40, 228)
        Me.btUP.Name = "btUP"
        Me.btUP.Size = New System.Drawing.Size(65, 45)
        Me.btUP.TabIndex = 9
        Me.btUP.Tag = "8"
        Me.btUP.UseVisualStyleBackColor = False
        '
        'btESC
        '
        Me.btESC.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btESC.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btESC.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btESC.ForeColor = System.Drawing.Color.Black
        Me.btESC.Image = CType(resources.GetObject("btESC.Image"), System.Drawing.Image)
        Me.btESC.Location = New System.Drawing.Point(40, 173)
        Me.btESC.Name = "btESC"
        Me.btESC.Size = New System.Drawing.Size(65, 45)
        Me.btESC.TabIndex = 8
        Me.btESC.Tag = "7"
        Me.btESC.UseVisualStyleBackColor = False
        '
        'btXY
        '
        Me.btXY.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btXY.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btXY.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btXY.ForeColor = System.Drawing.Color.Black
        Me.btXY.Location = New System.Drawing.Point(5, 118)
        Me.btXY.Name = "btXY"
        Me.btXY.Size = New System.Drawing.Size(65, 45)
        Me.btXY.TabIndex = 6
        Me.btXY.Tag = "3"
        Me.btXY.Text = "X/Y"
        Me.btXY.UseVisualStyleBackColor = False
        '
        'btARC
        '
        Me.btARC.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btARC.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btARC.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btARC.ForeColor = System.Drawing.Color.Black
        Me.btARC.Location = New System.Drawing.Point(5, 63)
        Me.btARC.Name = "btARC"
        Me.btARC.Size = New System.Drawing.Size(65, 45)
        Me.btARC.TabIndex = 4
        Me.btARC.Tag = "2"
        Me.btARC.Text = "ARC"
        Me.btARC.UseVisualStyleBackColor = False
        '
        'lblPW
        '
        Me.lblPW.BackColor = System.Drawing.Color.Silver
        Me.lblPW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPW.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.lblPW.ForeColor = System.Drawing.Color.White
        Me.lblPW.Location = New System.Drawing.Point(20, 13)
        Me.lblPW.Name = "lblPW"
        Me.lblPW.Size = New System.Drawing.Size(36, 36)
        Me.lblPW.TabIndex = 54
        Me.lblPW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabSpliceResult
        '
        Me.tabSpliceResult.BackColor = System.Drawing.Color.Silver
        Me.tabSpliceResult.Controls.Add(Me.tabMemory)
        Me.tabSpliceResult.Controls.Add(Me.pnlMemoryNemu)
        Me.tabSpliceResult.Location = New System.Drawing.Point(4, 24)
        Me.tabSpliceResult.Name = "tabSpliceResult"
        Me.tabSpliceResult.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSpliceResult.Size = New System.Drawing.Size(1008, 655)
        Me.tabSpliceResult.TabIndex = 16
        Me.tabSpliceResult.Text = "Memory"
        '
        'tabMemory
        '
        Me.tabMemory.Controls.Add(Me.tabResult)
        Me.tabMemory.Controls.Add(Me.tabImages)
        Me.tabMemory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMemory.ItemSize = New System.Drawing.Size(495, 20)
        Me.tabMemory.Location = New System.Drawing.Point(3, 44)
        Me.tabMemory.Name = "tabMemory"
        Me.tabMemory.SelectedIndex = 0
        Me.tabMemory.Size = New System.Drawing.Size(1002, 608)
        Me.tabMemory.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabMemory.TabIndex = 94
        '
        'tabResult
        '
        Me.tabResult.BackColor = System.Drawing.Color.Silver
        Me.tabResult.Controls.Add(Me.fgrMemory)
        Me.tabResult.Location = New System.Drawing.Point(4, 24)
        Me.tabResult.Name = "tabResult"
        Me.tabResult.Padding = New System.Windows.Forms.Padding(3)
        Me.tabResult.Size = New System.Drawing.Size(994, 580)
        Me.tabResult.TabIndex = 0
        Me.tabResult.Text = "Splice Results"
        Me.tabResult.UseVisualStyleBackColor = True
        '
        'fgrMemory
        '
        Me.fgrMemory.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.fgrMemory.AllowEditing = False
        Me.fgrMemory.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.ColumnsUniform
        Me.fgrMemory.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.fgrMemory.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fgrMemory.ColumnInfo = resources.GetString("fgrMemory.ColumnInfo")
        Me.fgrMemory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fgrMemory.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.fgrMemory.Enabled = False
        Me.fgrMemory.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.fgrMemory.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.fgrMemory.Location = New System.Drawing.Point(3, 3)
        Me.fgrMemory.Name = "fgrMemory"
        Me.fgrMemory.Rows.Count = 141
        Me.fgrMemory.Rows.DefaultSize = 19
        Me.fgrMemory.Rows.Frozen = 5
        Me.fgrMemory.ShowSort = False
        Me.fgrMemory.Size = New System.Drawing.Size(988, 574)
        Me.fgrMemory.StyleInfo = resources.GetString("fgrMemory.StyleInfo")
        Me.fgrMemory.TabIndex = 97
        Me.fgrMemory.Tag = "4"
        '
        'tabImages
        '
        Me.tabImages.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabImages.Controls.Add(Me.pnlImageMain)
        Me.tabImages.Location = New System.Drawing.Point(4, 24)
        Me.tabImages.Name = "tabImages"
        Me.tabImages.Padding = New System.Windows.Forms.Padding(3)
        Me.tabImages.Size = New System.Drawing.Size(994, 580)
        Me.tabImages.TabIndex = 1
        Me.tabImages.Text = "Images"
        Me.tabImages.UseVisualStyleBackColor = True
        '
        'pnlImageMain
        '
        Me.pnlImageMain.BackColor = System.Drawing.Color.Silver
        Me.pnlImageMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlImageMain.Controls.Add(Me.vsbImage)
        Me.pnlImageMain.Controls.Add(Me.pnlImageSub)
        Me.pnlImageMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlImageMain.Location = New System.Drawing.Point(3, 3)
        Me.pnlImageMain.Name = "pnlImageMain"
        Me.pnlImageMain.Size = New System.Drawing.Size(988, 574)
        Me.pnlImageMain.TabIndex = 12
        '
        'vsbImage
        '
        Me.vsbImage.Dock = System.Windows.Forms.DockStyle.Right
        Me.vsbImage.Enabled = False
        Me.vsbImage.LargeChange = 1
        Me.vsbImage.Location = New System.Drawing.Point(964, 0)
        Me.vsbImage.Maximum = 7
        Me.vsbImage.Name = "vsbImage"
        Me.vsbImage.Size = New System.Drawing.Size(20, 570)
        Me.vsbImage.TabIndex = 69
        '
        'pnlImageSub
        '
        Me.pnlImageSub.Controls.Add(Me.btnSaveImageY08)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImage08)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImageY07)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImage07)
        Me.pnlImageSub.Controls.Add(Me.Button37)
        Me.pnlImageSub.Controls.Add(Me.Button36)
        Me.pnlImageSub.Controls.Add(Me.Button35)
        Me.pnlImageSub.Controls.Add(Me.Button34)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImageY06)
        Me.pnlImageSub.Controls.Add(Me.Button33)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImage06)
        Me.pnlImageSub.Controls.Add(Me.Button32)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImageY05)
        Me.pnlImageSub.Controls.Add(Me.Button31)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImage05)
        Me.pnlImageSub.Controls.Add(Me.Button30)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImageY04)
        Me.pnlImageSub.Controls.Add(Me.Button29)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImage04)
        Me.pnlImageSub.Controls.Add(Me.Button28)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImageY03)
        Me.pnlImageSub.Controls.Add(Me.Button27)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImage03)
        Me.pnlImageSub.Controls.Add(Me.Button26)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImageY02)
        Me.pnlImageSub.Controls.Add(Me.Button25)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImage02)
        Me.pnlImageSub.Controls.Add(Me.Button24)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImageY01)
        Me.pnlImageSub.Controls.Add(Me.Button23)
        Me.pnlImageSub.Controls.Add(Me.btnSaveImage01)
        Me.pnlImageSub.Controls.Add(Me.Button22)
        Me.pnlImageSub.Controls.Add(Me.lbxImage08)
        Me.pnlImageSub.Controls.Add(Me.lbxImage07)
        Me.pnlImageSub.Controls.Add(Me.lbxImage06)
        Me.pnlImageSub.Controls.Add(Me.lbxImage05)
        Me.pnlImageSub.Controls.Add(Me.lbxImage04)
        Me.pnlImageSub.Controls.Add(Me.lbxImage03)
        Me.pnlImageSub.Controls.Add(Me.lbxImage02)
        Me.pnlImageSub.Controls.Add(Me.lbxImage01)
        Me.pnlImageSub.Controls.Add(Me.lblImageNo8)
        Me.pnlImageSub.Controls.Add(Me.lblImageNo7)
        Me.pnlImageSub.Controls.Add(Me.lblImageNo6)
        Me.pnlImageSub.Controls.Add(Me.lblImageNo5)
        Me.pnlImageSub.Controls.Add(Me.lblImageNo4)
        Me.pnlImageSub.Controls.Add(Me.lblImageNo3)
        Me.pnlImageSub.Controls.Add(Me.lblImageNo2)
        Me.pnlImageSub.Controls.Add(Me.lblImageNo1)
        Me.pnlImageSub.Controls.Add(Me.lblY8)
        Me.pnlImageSub.Controls.Add(Me.lblX8)
        Me.pnlImageSub.Controls.Add(Me.pnlImageY08)
        Me.pnlImageSub.Controls.Add(Me.lblImage08)
        Me.pnlImageSub.Controls.Add(Me.pnlImageX08)
        Me.pnlImageSub.Controls.Add(Me.lblY7)
        Me.pnlImageSub.Controls.Add(Me.lblX7)
        Me.pnlImageSub.Controls.Add(Me.pnlImageY07)
        Me.pnlImageSub.Controls.Add(Me.lblImage07)
        Me.pnlImageSub.Controls.Add(Me.pnlImageX07)
        Me.pnlImageSub.Controls.Add(Me.lblY6)
        Me.pnlImageSub.Controls.Add(Me.lblX6)
        Me.pnlImageSub.Controls.Add(Me.pnlImageY06)
        Me.pnlImageSub.Controls.Add(Me.lblImage06)
        Me.pnlImageSub.Controls.Add(Me.pnlImageX06)
        Me.pnlImageSub.Controls.Add(Me.lblY5)
        Me.pnlImageSub.Controls.Add(Me.lblX5)
        Me.pnlImageSub.Controls.Add(Me.pnlImageY05)
        Me.pnlImageSub.Controls.Add(Me.lblImage05)
        Me.pnlImageSub.Controls.Add(Me.pnlImageX05)
        Me.pnlImageSub.Controls.Add(Me.lblY4)
        Me.pnlImageSub.Controls.Add(Me.lblX4)
        Me.pnlImageSub.Controls.Add(Me.pnlImageY04)
        Me.pnlImageSub.Controls.Add(Me.lblImage04)
        Me.pnlImageSub.Controls.Add(Me.pnlImageX04)
        Me.pnlImageSub.Controls.Add(Me.lblY3)
        Me.pnlImageSub.Controls.Add(Me.lblX3)
        Me.pnlImageSub.Controls.Add(Me.pnlImageY03)
        Me.pnlImageSub.Controls.Add(Me.lblImage03)
        Me.pnlImageSub.Controls.Add(Me.pnlImageX03)
        Me.pnlImageSub.Controls.Add(Me.lblY2)
        Me.pnlImageSub.Controls.Add(Me.lblX2)
        Me.pnlImageSub.Controls.Add(Me.pnlImageY02)
        Me.pnlImageSub.Controls.Add(Me.lblImage02)
        Me.pnlImageSub.Controls.Add(Me.pnlImageX02)
        Me.pnlImageSub.Controls.Add(Me.lblY1)
        Me.pnlImageSub.Controls.Add(Me.lblX1)
        Me.pnlImageSub.Controls.Add(Me.pnlImageY01)
        Me.pnlImageSub.Controls.Add(Me.lblImage01)
        Me.pnlImageSub.Controls.Add(Me.pnlImageX01)
        Me.pnlImageSub.Enabled = False
        Me.pnlImageSub.Location = New System.Drawing.Point(0, 0)
        Me.pnlImageSub.Name = "pnlImageSub"
        Me.pnlImageSub.Size = New System.Drawing.Size(960, 2040)
        Me.pnlImageSub.TabIndex = 0
        '
        'btnSaveImageY08
        '
        Me.btnSaveImageY08.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY08.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY08.Location = New System.Drawing.Point(10, 1850)
        Me.btnSaveImageY08.Name = "btnSaveImageY08"
        Me.btnSaveImageY08.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImageY08.TabIndex = 20
        Me.btnSaveImageY08.Tag = "8"
        Me.btnSaveImageY08.Text = "Save Y Image"
        Me.btnSaveImageY08.UseVisualStyleBackColor = False
        Me.btnSaveImageY08.Visible = False
        '
        'btnSaveImage08
        '
        Me.btnSaveImage08.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage08.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage08.Location = New System.Drawing.Point(10, 1815)
        Me.btnSaveImage08.Name = "btnSaveImage08"
        Me.btnSaveImage08.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImage08.TabIndex = 19
        Me.btnSaveImage08.Tag = "8"
        Me.btnSaveImage08.Text = "Save X Image"
        Me.btnSaveImage08.UseVisualStyleBackColor = False
        Me.btnSaveImage08.Visible = False
        '
        'btnSaveImageY07
        '
        Me.btnSaveImageY07.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY07.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY07.Location = New System.Drawing.Point(10, 1595)
        Me.btnSaveImageY07.Name = "btnSaveImageY07"
        Me.btnSaveImageY07.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImageY07.TabIndex = 18
        Me.btnSaveImageY07.Tag = "7"
        Me.btnSaveImageY07.Text = "Save Y Image"
        Me.btnSaveImageY07.UseVisualStyleBackColor = False
        Me.btnSaveImageY07.Visible = False
        '
        'btnSaveImage07
        '
        Me.btnSaveImage07.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage07.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage07.Location = New System.Drawing.Point(10, 1560)
        Me.btnSaveImage07.Name = "btnSaveImage07"
        Me.btnSaveImage07.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImage07.TabIndex = 17
        Me.btnSaveImage07.Tag = "7"
        Me.btnSaveImage07.Text = "Save X Image"
        Me.btnSaveImage07.UseVisualStyleBackColor = False
        Me.btnSaveImage07.Visible = False
        '
        'Button37
        '
        Me.Button37.BackColor = System.Drawing.Color.Silver
        Me.Button37.Enabled = False
        Me.Button37.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button37.Location = New System.Drawing.Point(10, 1560)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(150, 30)
        Me.Button37.TabIndex = 102
        Me.Button37.Tag = "1"
        Me.Button37.UseVisualStyleBackColor = False
        '
        'Button36
        '
        Me.Button36.BackColor = System.Drawing.Color.Silver
        Me.Button36.Enabled = False
        Me.Button36.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button36.Location = New System.Drawing.Point(10, 1595)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(150, 30)
        Me.Button36.TabIndex = 101
        Me.Button36.Tag = "1"
        Me.Button36.UseVisualStyleBackColor = False
        '
        'Button35
        '
        Me.Button35.BackColor = System.Drawing.Color.Silver
        Me.Button35.Enabled = False
        Me.Button35.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button35.Location = New System.Drawing.Point(10, 1815)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(150, 30)
        Me.Button35.TabIndex = 100
        Me.Button35.Tag = "1"
        Me.Button35.UseVisualStyleBackColor = False
        '
        'Button34
        '
        Me.Button34.BackColor = System.Drawing.Color.Silver
        Me.Button34.Enabled = False
        Me.Button34.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button34.Location = New System.Drawing.Point(10, 1850)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(150, 30)
        Me.Button34.TabIndex = 99
        Me.Button34.Tag = "1"
        Me.Button34.UseVisualStyleBackColor = False
        '
        'btnSaveImageY06
        '
        Me.btnSaveImageY06.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY06.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY06.Location = New System.Drawing.Point(10, 1340)
        Me.btnSaveImageY06.Name = "btnSaveImageY06"
        Me.btnSaveImageY06.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImageY06.TabIndex = 16
        Me.btnSaveImageY06.Tag = "6"
        Me.btnSaveImageY06.Text = "Save Y Image"
        Me.btnSaveImageY06.UseVisualStyleBackColor = False
        Me.btnSaveImageY06.Visible = False
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.Color.Silver
        Me.Button33.Enabled = False
        Me.Button33.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button33.Location = New System.Drawing.Point(10, 1340)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(150, 30)
        Me.Button33.TabIndex = 98
        Me.Button33.Tag = "1"
        Me.Button33.UseVisualStyleBackColor = False
        '
        'btnSaveImage06
        '
        Me.btnSaveImage06.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage06.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage06.Location = New System.Drawing.Point(10, 1305)
        Me.btnSaveImage06.Name = "btnSaveImage06"
        Me.btnSaveImage06.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImage06.TabIndex = 15
        Me.btnSaveImage06.Tag = "6"
        Me.btnSaveImage06.Text = "Save X Image"
        Me.btnSaveImage06.UseVisualStyleBackColor = False
        Me.btnSaveImage06.Visible = False
        '
        'Button32
        '
        Me.Button32.BackColor = System.Drawing.Color.Silver
        Me.Button32.Enabled = False
        Me.Button32.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button32.Location = New System.Drawing.Point(10, 1305)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(150, 30)
        Me.Button32.TabIndex = 97
        Me.Button32.Tag = "1"
        Me.Button32.UseVisualStyleBackColor = False
        '
        'btnSaveImageY05
        '
        Me.btnSaveImageY05.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY05.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY05.Location = New System.Drawing.Point(10, 1085)
        Me.btnSaveImageY05.Name = "btnSaveImageY05"
        Me.btnSaveImageY05.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImageY05.TabIndex = 14
        Me.btnSaveImageY05.Tag = "5"
        Me.btnSaveImageY05.Text = "Save Y Image"
        Me.btnSaveImageY05.UseVisualStyleBackColor = False
        Me.btnSaveImageY05.Visible = False
        '
        'Button31
        '
        Me.Button31.BackColor = System.Drawing.Color.Silver
        Me.Button31.Enabled = False
        Me.Button31.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button31.Location = New System.Drawing.Point(10, 1085)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(150, 30)
        Me.Button31.TabIndex = 96
        Me.Button31.Tag = "1"
        Me.Button31.UseVisualStyleBackColor = False
        '
        'btnSaveImage05
        '
        Me.btnSaveImage05.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage05.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage05.Location = New System.Drawing.Point(10, 1050)
        Me.btnSaveImage05.Name = "btnSaveImage05"
        Me.btnSaveImage05.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImage05.TabIndex = 13
        Me.btnSaveImage05.Tag = "5"
        Me.btnSaveImage05.Text = "Save X Image"
        Me.btnSaveImage05.UseVisualStyleBackColor = False
        Me.btnSaveImage05.Visible = False
        '
        'Button30
        '
        Me.Button30.BackColor = System.Drawing.Color.Silver
        Me.Button30.Enabled = False
        Me.Button30.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button30.Location = New System.Drawing.Point(10, 1050)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(150, 30)
        Me.Button30.TabIndex = 95
        Me.Button30.Tag = "1"
        Me.Button30.UseVisualStyleBackColor = False
        '
        'btnSaveImageY04
        '
        Me.btnSaveImageY04.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY04.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY04.Location = New System.Drawing.Point(10, 830)
        Me.btnSaveImageY04.Name = "btnSaveImageY04"
        Me.btnSaveImageY04.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImageY04.TabIndex = 12
        Me.btnSaveImageY04.Tag = "4"
        Me.btnSaveImageY04.Text = "Save Y Image"
        Me.btnSaveImageY04.UseVisualStyleBackColor = False
        Me.btnSaveImageY04.Visible = False
        '
        'Button29
        '
        Me.Button29.BackColor = System.Drawing.Color.Silver
        Me.Button29.Enabled = False
        Me.Button29.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button29.Location = New System.Drawing.Point(10, 830)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(150, 30)
        Me.Button29.TabIndex = 94
        Me.Button29.Tag = "1"
        Me.Button29.UseVisualStyleBackColor = False
        '
        'btnSaveImage04
        '
        Me.btnSaveImage04.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage04.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage04.Location = New System.Drawing.Point(10, 795)
        Me.btnSaveImage04.Name = "btnSaveImage04"
        Me.btnSaveImage04.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImage04.TabIndex = 11
        Me.btnSaveImage04.Tag = "4"
        Me.btnSaveImage04.Text = "Save X Image"
        Me.btnSaveImage04.UseVisualStyleBackColor = False
        Me.btnSaveImage04.Visible = False
        '
        'Button28
        '
        Me.Button28.BackColor = System.Drawing.Color.Silver
        Me.Button28.Enabled = False
        Me.Button28.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button28.Location = New System.Drawing.Point(10, 795)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(150, 30)
        Me.Button28.TabIndex = 93
        Me.Button28.Tag = "1"
        Me.Button28.UseVisualStyleBackColor = False
        '
        'btnSaveImageY03
        '
        Me.btnSaveImageY03.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY03.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY03.Location = New System.Drawing.Point(10, 575)
        Me.btnSaveImageY03.Name = "btnSaveImageY03"
        Me.btnSaveImageY03.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImageY03.TabIndex = 10
        Me.btnSaveImageY03.Tag = "3"
        Me.btnSaveImageY03.Text = "Save Y Image"
        Me.btnSaveImageY03.UseVisualStyleBackColor = False
        Me.btnSaveImageY03.Visible = False
        '
        'Button27
        '
        Me.Button27.BackColor = System.Drawing.Color.Silver
        Me.Button27.Enabled = False
        Me.Button27.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button27.Location = New System.Drawing.Point(10, 575)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(150, 30)
        Me.Button27.TabIndex = 92
        Me.Button27.Tag = "1"
        Me.Button27.UseVisualStyleBackColor = False
        '
        'btnSaveImage03
        '
        Me.btnSaveImage03.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage03.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage03.Location = New System.Drawing.Point(10, 540)
        Me.btnSaveImage03.Name = "btnSaveImage03"
        Me.btnSaveImage03.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImage03.TabIndex = 9
        Me.btnSaveImage03.Tag = "3"
        Me.btnSaveImage03.Text = "Save X Image"
        Me.btnSaveImage03.UseVisualStyleBackColor = False
        Me.btnSaveImage03.Visible = False
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.Color.Silver
        Me.Button26.Enabled = False
        Me.Button26.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button26.Location = New System.Drawing.Point(10, 540)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(150, 30)
        Me.Button26.TabIndex = 92
        Me.Button26.Tag = "1"
        Me.Button26.UseVisualStyleBackColor = False
        '
        'btnSaveImageY02
        '
        Me.btnSaveImageY02.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY02.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY02.Location = New System.Drawing.Point(10, 320)
        Me.btnSaveImageY02.Name = "btnSaveImageY02"
        Me.btnSaveImageY02.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImageY02.TabIndex = 8
        Me.btnSaveImageY02.Tag = "2"
        Me.btnSaveImageY02.Text = "Save Y Image"
        Me.btnSaveImageY02.UseVisualStyleBackColor = False
        Me.btnSaveImageY02.Visible = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.Silver
        Me.Button25.Enabled = False
        Me.Button25.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button25.Location = New System.Drawing.Point(10, 320)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(150, 30)
        Me.Button25.TabIndex = 92
        Me.Button25.Tag = "1"
        Me.Button25.UseVisualStyleBackColor = False
        '
        'btnSaveImage02
        '
        Me.btnSaveImage02.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage02.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage02.Location = New System.Drawing.Point(10, 285)
        Me.btnSaveImage02.Name = "btnSaveImage02"
        Me.btnSaveImage02.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImage02.TabIndex = 7
        Me.btnSaveImage02.Tag = "2"
        Me.btnSaveImage02.Text = "Save X Image"
        Me.btnSaveImage02.UseVisualStyleBackColor = False
        Me.btnSaveImage02.Visible = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.Silver
        Me.Button24.Enabled = False
        Me.Button24.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button24.Location = New System.Drawing.Point(10, 285)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(150, 30)
        Me.Button24.TabIndex = 92
        Me.Button24.Tag = "1"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'btnSaveImageY01
        '
        Me.btnSaveImageY01.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY01.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImageY01.Location = New System.Drawing.Point(10, 65)
        Me.btnSaveImageY01.Name = "btnSaveImageY01"
        Me.btnSaveImageY01.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImageY01.TabIndex = 6
        Me.btnSaveImageY01.Tag = "1"
        Me.btnSaveImageY01.Text = "Save Y Image"
        Me.btnSaveImageY01.UseVisualStyleBackColor = False
        Me.btnSaveImageY01.Visible = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.Silver
        Me.Button23.Enabled = False
        Me.Button23.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Location = New System.Drawing.Point(10, 65)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(150, 30)
        Me.Button23.TabIndex = 92
        Me.Button23.Tag = "1"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'btnSaveImage01
        '
        Me.btnSaveImage01.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage01.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveImage01.Location = New System.Drawing.Point(10, 30)
        Me.btnSaveImage01.Name = "btnSaveImage01"
        Me.btnSaveImage01.Size = New System.Drawing.Size(150, 30)
        Me.btnSaveImage01.TabIndex = 5
        Me.btnSaveImage01.Tag = "1"
        Me.btnSaveImage01.Text = "Save X Image"
        Me.btnSaveImage01.UseVisualStyleBackColor = False
        Me.btnSaveImage01.Visible = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.Silver
        Me.Button22.Enabled = False
        Me.Button22.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Location = New System.Drawing.Point(10, 30)
        Me.Button22.Name = "Button22"
    End Sub

End Class
