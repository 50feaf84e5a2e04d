Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeErrorReportAndUpgrade()
        Me.Panel16.Size = New System.Drawing.Size(300, 400)
        Me.Panel16.TabIndex = 28
        '
        'pbxErrImageX05
        '
        Me.pbxErrImageX05.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageX05.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageX05.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageX05.Name = "pbxErrImageX05"
        Me.pbxErrImageX05.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageX05.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageX05.TabIndex = 0
        Me.pbxErrImageX05.TabStop = False
        '
        'tbpError6
        '
        Me.tbpError6.BackColor = System.Drawing.Color.Silver
        Me.tbpError6.Controls.Add(Me.btnErrMail06)
        Me.tbpError6.Controls.Add(Me.Button19)
        Me.tbpError6.Controls.Add(Me.lblImageNo06)
        Me.tbpError6.Controls.Add(Me.lblError06)
        Me.tbpError6.Controls.Add(Me.lblSaveDate06)
        Me.tbpError6.Controls.Add(Me.lblErrDate06)
        Me.tbpError6.Controls.Add(Me.lbxErrText06)
        Me.tbpError6.Controls.Add(Me.Label64)
        Me.tbpError6.Controls.Add(Me.Label65)
        Me.tbpError6.Controls.Add(Me.Panel19)
        Me.tbpError6.Controls.Add(Me.Panel18)
        Me.tbpError6.Location = New System.Drawing.Point(4, 24)
        Me.tbpError6.Name = "tbpError6"
        Me.tbpError6.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpError6.Size = New System.Drawing.Size(994, 581)
        Me.tbpError6.TabIndex = 5
        Me.tbpError6.Text = "No Error"
        '
        'btnErrMail06
        '
        Me.btnErrMail06.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail06.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail06.Location = New System.Drawing.Point(20, 20)
        Me.btnErrMail06.Name = "btnErrMail06"
        Me.btnErrMail06.Size = New System.Drawing.Size(200, 30)
        Me.btnErrMail06.TabIndex = 1
        Me.btnErrMail06.Tag = "6"
        Me.btnErrMail06.Text = "Create an Error Report"
        Me.btnErrMail06.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Silver
        Me.Button19.Enabled = False
        Me.Button19.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Location = New System.Drawing.Point(20, 20)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(200, 30)
        Me.Button19.TabIndex = 40
        Me.Button19.Tag = "1"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'lblImageNo06
        '
        Me.lblImageNo06.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblImageNo06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblImageNo06.Enabled = False
        Me.lblImageNo06.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblImageNo06.ForeColor = System.Drawing.Color.Black
        Me.lblImageNo06.Location = New System.Drawing.Point(250, 20)
        Me.lblImageNo06.Name = "lblImageNo06"
        Me.lblImageNo06.Size = New System.Drawing.Size(720, 28)
        Me.lblImageNo06.TabIndex = 39
        Me.lblImageNo06.Text = "Image No."
        Me.lblImageNo06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblError06
        '
        Me.lblError06.BackColor = System.Drawing.Color.Gray
        Me.lblError06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblError06.Enabled = False
        Me.lblError06.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblError06.ForeColor = System.Drawing.Color.Black
        Me.lblError06.Location = New System.Drawing.Point(20, 120)
        Me.lblError06.Name = "lblError06"
        Me.lblError06.Size = New System.Drawing.Size(200, 25)
        Me.lblError06.TabIndex = 38
        Me.lblError06.Text = "Error"
        Me.lblError06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSaveDate06
        '
        Me.lblSaveDate06.BackColor = System.Drawing.Color.Gray
        Me.lblSaveDate06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveDate06.Enabled = False
        Me.lblSaveDate06.ForeColor = System.Drawing.Color.Black
        Me.lblSaveDate06.Location = New System.Drawing.Point(20, 60)
        Me.lblSaveDate06.Name = "lblSaveDate06"
        Me.lblSaveDate06.Size = New System.Drawing.Size(200, 25)
        Me.lblSaveDate06.TabIndex = 37
        Me.lblSaveDate06.Text = "Saved Date"
        Me.lblSaveDate06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrDate06
        '
        Me.lblErrDate06.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblErrDate06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErrDate06.Enabled = False
        Me.lblErrDate06.Location = New System.Drawing.Point(20, 87)
        Me.lblErrDate06.Name = "lblErrDate06"
        Me.lblErrDate06.Size = New System.Drawing.Size(200, 25)
        Me.lblErrDate06.TabIndex = 34
        Me.lblErrDate06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxErrText06
        '
        Me.lbxErrText06.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbxErrText06.FormattingEnabled = True
        Me.lbxErrText06.ItemHeight = 15
        Me.lbxErrText06.Location = New System.Drawing.Point(20, 147)
        Me.lbxErrText06.Name = "lbxErrText06"
        Me.lbxErrText06.Size = New System.Drawing.Size(200, 259)
        Me.lbxErrText06.TabIndex = 33
        Me.lbxErrText06.TabStop = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label64.Location = New System.Drawing.Point(600, 55)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(34, 31)
        Me.Label64.TabIndex = 32
        Me.Label64.Text = "Y"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label65.Location = New System.Drawing.Point(250, 55)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(33, 31)
        Me.Label65.TabIndex = 31
        Me.Label65.Text = "X"
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel19.Controls.Add(Me.pbxErrImageY06)
        Me.Panel19.Location = New System.Drawing.Point(640, 60)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(300, 400)
        Me.Panel19.TabIndex = 29
        '
        'pbxErrImageY06
        '
        Me.pbxErrImageY06.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageY06.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageY06.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageY06.Name = "pbxErrImageY06"
        Me.pbxErrImageY06.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageY06.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageY06.TabIndex = 0
        Me.pbxErrImageY06.TabStop = False
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel18.Controls.Add(Me.pbxErrImageX06)
        Me.Panel18.Location = New System.Drawing.Point(290, 60)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(300, 400)
        Me.Panel18.TabIndex = 28
        '
        'pbxErrImageX06
        '
        Me.pbxErrImageX06.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageX06.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageX06.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageX06.Name = "pbxErrImageX06"
        Me.pbxErrImageX06.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageX06.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageX06.TabIndex = 0
        Me.pbxErrImageX06.TabStop = False
        '
        'tbpError7
        '
        Me.tbpError7.BackColor = System.Drawing.Color.Silver
        Me.tbpError7.Controls.Add(Me.btnErrMail07)
        Me.tbpError7.Controls.Add(Me.Button20)
        Me.tbpError7.Controls.Add(Me.lblImageNo07)
        Me.tbpError7.Controls.Add(Me.lblError07)
        Me.tbpError7.Controls.Add(Me.lblSaveDate07)
        Me.tbpError7.Controls.Add(Me.lblErrDate07)
        Me.tbpError7.Controls.Add(Me.lbxErrText07)
        Me.tbpError7.Controls.Add(Me.Label67)
        Me.tbpError7.Controls.Add(Me.Label68)
        Me.tbpError7.Controls.Add(Me.Panel21)
        Me.tbpError7.Controls.Add(Me.Panel20)
        Me.tbpError7.Location = New System.Drawing.Point(4, 24)
        Me.tbpError7.Name = "tbpError7"
        Me.tbpError7.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpError7.Size = New System.Drawing.Size(994, 581)
        Me.tbpError7.TabIndex = 6
        Me.tbpError7.Text = "No Error"
        '
        'btnErrMail07
        '
        Me.btnErrMail07.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail07.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail07.Location = New System.Drawing.Point(20, 20)
        Me.btnErrMail07.Name = "btnErrMail07"
        Me.btnErrMail07.Size = New System.Drawing.Size(200, 30)
        Me.btnErrMail07.TabIndex = 1
        Me.btnErrMail07.Tag = "7"
        Me.btnErrMail07.Text = "Create an Error Report"
        Me.btnErrMail07.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.Silver
        Me.Button20.Enabled = False
        Me.Button20.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Location = New System.Drawing.Point(20, 20)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(200, 30)
        Me.Button20.TabIndex = 40
        Me.Button20.Tag = "1"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'lblImageNo07
        '
        Me.lblImageNo07.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblImageNo07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblImageNo07.Enabled = False
        Me.lblImageNo07.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblImageNo07.ForeColor = System.Drawing.Color.Black
        Me.lblImageNo07.Location = New System.Drawing.Point(250, 20)
        Me.lblImageNo07.Name = "lblImageNo07"
        Me.lblImageNo07.Size = New System.Drawing.Size(720, 28)
        Me.lblImageNo07.TabIndex = 39
        Me.lblImageNo07.Text = "Image No."
        Me.lblImageNo07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblError07
        '
        Me.lblError07.BackColor = System.Drawing.Color.Gray
        Me.lblError07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblError07.Enabled = False
        Me.lblError07.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblError07.ForeColor = System.Drawing.Color.Black
        Me.lblError07.Location = New System.Drawing.Point(20, 120)
        Me.lblError07.Name = "lblError07"
        Me.lblError07.Size = New System.Drawing.Size(200, 25)
        Me.lblError07.TabIndex = 38
        Me.lblError07.Text = "Error"
        Me.lblError07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSaveDate07
        '
        Me.lblSaveDate07.BackColor = System.Drawing.Color.Gray
        Me.lblSaveDate07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveDate07.Enabled = False
        Me.lblSaveDate07.ForeColor = System.Drawing.Color.Black
        Me.lblSaveDate07.Location = New System.Drawing.Point(20, 60)
        Me.lblSaveDate07.Name = "lblSaveDate07"
        Me.lblSaveDate07.Size = New System.Drawing.Size(200, 25)
        Me.lblSaveDate07.TabIndex = 37
        Me.lblSaveDate07.Text = "Saved Date"
        Me.lblSaveDate07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrDate07
        '
        Me.lblErrDate07.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblErrDate07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErrDate07.Enabled = False
        Me.lblErrDate07.Location = New System.Drawing.Point(20, 87)
        Me.lblErrDate07.Name = "lblErrDate07"
        Me.lblErrDate07.Size = New System.Drawing.Size(200, 25)
        Me.lblErrDate07.TabIndex = 34
        Me.lblErrDate07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxErrText07
        '
        Me.lbxErrText07.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbxErrText07.FormattingEnabled = True
        Me.lbxErrText07.ItemHeight = 15
        Me.lbxErrText07.Location = New System.Drawing.Point(20, 147)
        Me.lbxErrText07.Name = "lbxErrText07"
        Me.lbxErrText07.Size = New System.Drawing.Size(200, 259)
        Me.lbxErrText07.TabIndex = 33
        Me.lbxErrText07.TabStop = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label67.Location = New System.Drawing.Point(600, 55)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(34, 31)
        Me.Label67.TabIndex = 32
        Me.Label67.Text = "Y"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label68.Location = New System.Drawing.Point(250, 55)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(33, 31)
        Me.Label68.TabIndex = 31
        Me.Label68.Text = "X"
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel21.Controls.Add(Me.pbxErrImageY07)
        Me.Panel21.Location = New System.Drawing.Point(640, 60)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(300, 400)
        Me.Panel21.TabIndex = 29
        '
        'pbxErrImageY07
        '
        Me.pbxErrImageY07.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageY07.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageY07.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageY07.Name = "pbxErrImageY07"
        Me.pbxErrImageY07.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageY07.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageY07.TabIndex = 0
        Me.pbxErrImageY07.TabStop = False
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel20.Controls.Add(Me.pbxErrImageX07)
        Me.Panel20.Location = New System.Drawing.Point(290, 60)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(300, 400)
        Me.Panel20.TabIndex = 28
        '
        'pbxErrImageX07
        '
        Me.pbxErrImageX07.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageX07.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageX07.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageX07.Name = "pbxErrImageX07"
        Me.pbxErrImageX07.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageX07.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageX07.TabIndex = 0
        Me.pbxErrImageX07.TabStop = False
        '
        'tbpError8
        '
        Me.tbpError8.BackColor = System.Drawing.Color.Silver
        Me.tbpError8.Controls.Add(Me.btnErrMail08)
        Me.tbpError8.Controls.Add(Me.Button21)
        Me.tbpError8.Controls.Add(Me.lblImageNo08)
        Me.tbpError8.Controls.Add(Me.lblError08)
        Me.tbpError8.Controls.Add(Me.lblSaveDate08)
        Me.tbpError8.Controls.Add(Me.lblErrDate08)
        Me.tbpError8.Controls.Add(Me.lbxErrText08)
        Me.tbpError8.Controls.Add(Me.Label70)
        Me.tbpError8.Controls.Add(Me.Label71)
        Me.tbpError8.Controls.Add(Me.Panel23)
        Me.tbpError8.Controls.Add(Me.Panel22)
        Me.tbpError8.Location = New System.Drawing.Point(4, 24)
        Me.tbpError8.Name = "tbpError8"
        Me.tbpError8.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpError8.Size = New System.Drawing.Size(994, 581)
        Me.tbpError8.TabIndex = 7
        Me.tbpError8.Text = "No Error"
        '
        'btnErrMail08
        '
        Me.btnErrMail08.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail08.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnErrMail08.Location = New System.Drawing.Point(20, 20)
        Me.btnErrMail08.Name = "btnErrMail08"
        Me.btnErrMail08.Size = New System.Drawing.Size(200, 30)
        Me.btnErrMail08.TabIndex = 1
        Me.btnErrMail08.Tag = "8"
        Me.btnErrMail08.Text = "Create an Error Report"
        Me.btnErrMail08.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.Silver
        Me.Button21.Enabled = False
        Me.Button21.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Location = New System.Drawing.Point(20, 20)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(200, 30)
        Me.Button21.TabIndex = 40
        Me.Button21.Tag = "1"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'lblImageNo08
        '
        Me.lblImageNo08.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblImageNo08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblImageNo08.Enabled = False
        Me.lblImageNo08.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lblImageNo08.ForeColor = System.Drawing.Color.Black
        Me.lblImageNo08.Location = New System.Drawing.Point(250, 20)
        Me.lblImageNo08.Name = "lblImageNo08"
        Me.lblImageNo08.Size = New System.Drawing.Size(720, 28)
        Me.lblImageNo08.TabIndex = 39
        Me.lblImageNo08.Text = "Image No."
        Me.lblImageNo08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblError08
        '
        Me.lblError08.BackColor = System.Drawing.Color.Gray
        Me.lblError08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblError08.Enabled = False
        Me.lblError08.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblError08.ForeColor = System.Drawing.Color.Black
        Me.lblError08.Location = New System.Drawing.Point(20, 120)
        Me.lblError08.Name = "lblError08"
        Me.lblError08.Size = New System.Drawing.Size(200, 25)
        Me.lblError08.TabIndex = 38
        Me.lblError08.Text = "Error"
        Me.lblError08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSaveDate08
        '
        Me.lblSaveDate08.BackColor = System.Drawing.Color.Gray
        Me.lblSaveDate08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSaveDate08.Enabled = False
        Me.lblSaveDate08.ForeColor = System.Drawing.Color.Black
        Me.lblSaveDate08.Location = New System.Drawing.Point(20, 60)
        Me.lblSaveDate08.Name = "lblSaveDate08"
        Me.lblSaveDate08.Size = New System.Drawing.Size(200, 25)
        Me.lblSaveDate08.TabIndex = 37
        Me.lblSaveDate08.Text = "Saved Date"
        Me.lblSaveDate08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrDate08
        '
        Me.lblErrDate08.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblErrDate08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErrDate08.Enabled = False
        Me.lblErrDate08.Location = New System.Drawing.Point(20, 87)
        Me.lblErrDate08.Name = "lblErrDate08"
        Me.lblErrDate08.Size = New System.Drawing.Size(200, 25)
        Me.lblErrDate08.TabIndex = 34
        Me.lblErrDate08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbxErrText08
        '
        Me.lbxErrText08.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lbxErrText08.FormattingEnabled = True
        Me.lbxErrText08.ItemHeight = 15
        Me.lbxErrText08.Location = New System.Drawing.Point(20, 147)
        Me.lbxErrText08.Name = "lbxErrText08"
        Me.lbxErrText08.Size = New System.Drawing.Size(200, 259)
        Me.lbxErrText08.TabIndex = 33
        Me.lbxErrText08.TabStop = False
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label70.Location = New System.Drawing.Point(600, 55)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(34, 31)
        Me.Label70.TabIndex = 32
        Me.Label70.Text = "Y"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label71.Location = New System.Drawing.Point(250, 55)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(33, 31)
        Me.Label71.TabIndex = 31
        Me.Label71.Text = "X"
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel23.Controls.Add(Me.pbxErrImageY08)
        Me.Panel23.Location = New System.Drawing.Point(640, 60)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(300, 400)
        Me.Panel23.TabIndex = 29
        '
        'pbxErrImageY08
        '
        Me.pbxErrImageY08.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageY08.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageY08.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageY08.Name = "pbxErrImageY08"
        Me.pbxErrImageY08.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageY08.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageY08.TabIndex = 0
        Me.pbxErrImageY08.TabStop = False
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel22.Controls.Add(Me.pbxErrImageX08)
        Me.Panel22.Location = New System.Drawing.Point(290, 60)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(300, 400)
        Me.Panel22.TabIndex = 28
        '
        'pbxErrImageX08
        '
        Me.pbxErrImageX08.BackColor = System.Drawing.Color.Silver
        Me.pbxErrImageX08.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbxErrImageX08.Location = New System.Drawing.Point(0, 0)
        Me.pbxErrImageX08.Name = "pbxErrImageX08"
        Me.pbxErrImageX08.Size = New System.Drawing.Size(296, 396)
        Me.pbxErrImageX08.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxErrImageX08.TabIndex = 0
        Me.pbxErrImageX08.TabStop = False
        '
        'pnlErrorInformation
        '
        Me.pnlErrorInformation.BackColor = System.Drawing.Color.Silver
        Me.pnlErrorInformation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlErrorInformation.Controls.Add(Me.btnDeleteAll)
        Me.pnlErrorInformation.Controls.Add(Me.Button12)
        Me.pnlErrorInformation.Controls.Add(Me.btnGetErrorReport)
        Me.pnlErrorInformation.Controls.Add(Me.Button11)
        Me.pnlErrorInformation.Controls.Add(Me.btnCancelError)
        Me.pnlErrorInformation.Controls.Add(Me.pgbError)
        Me.pnlErrorInformation.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlErrorInformation.Location = New System.Drawing.Point(3, 3)
        Me.pnlErrorInformation.Name = "pnlErrorInformation"
        Me.pnlErrorInformation.Size = New System.Drawing.Size(1002, 40)
        Me.pnlErrorInformation.TabIndex = 1
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDeleteAll.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDeleteAll.ForeColor = System.Drawing.Color.Black
        Me.btnDeleteAll.Location = New System.Drawing.Point(213, 3)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(200, 30)
        Me.btnDeleteAll.TabIndex = 1
        Me.btnDeleteAll.Tag = "99"
        Me.btnDeleteAll.Text = "Delete All Error Data"
        Me.btnDeleteAll.UseVisualStyleBackColor = False
        Me.btnDeleteAll.Visible = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Silver
        Me.Button12.Enabled = False
        Me.Button12.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.ForeColor = System.Drawing.Color.Black
        Me.Button12.Location = New System.Drawing.Point(213, 3)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(200, 30)
        Me.Button12.TabIndex = 4
        Me.Button12.Tag = "99"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'btnGetErrorReport
        '
        Me.btnGetErrorReport.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGetErrorReport.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnGetErrorReport.ForeColor = System.Drawing.Color.Black
        Me.btnGetErrorReport.Location = New System.Drawing.Point(3, 3)
        Me.btnGetErrorReport.Name = "btnGetErrorReport"
        Me.btnGetErrorReport.Size = New System.Drawing.Size(200, 30)
        Me.btnGetErrorReport.TabIndex = 0
        Me.btnGetErrorReport.Tag = "99"
        Me.btnGetErrorReport.Text = "Get Error Report"
        Me.btnGetErrorReport.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Silver
        Me.Button11.Enabled = False
        Me.Button11.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Location = New System.Drawing.Point(3, 3)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(200, 30)
        Me.Button11.TabIndex = 3
        Me.Button11.Tag = "99"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'btnCancelError
        '
        Me.btnCancelError.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnCancelError.ForeColor = System.Drawing.Color.Black
        Me.btnCancelError.Location = New System.Drawing.Point(423, 3)
        Me.btnCancelError.Name = "btnCancelError"
        Me.btnCancelError.Size = New System.Drawing.Size(150, 30)
        Me.btnCancelError.TabIndex = 2
        Me.btnCancelError.Text = "Cancel"
        Me.btnCancelError.UseVisualStyleBackColor = False
        Me.btnCancelError.Visible = False
        '
        'pgbError
        '
        Me.pgbError.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pgbError.Location = New System.Drawing.Point(583, 13)
        Me.pgbError.Name = "pgbError"
        Me.pgbError.Size = New System.Drawing.Size(243, 10)
        Me.pgbError.TabIndex = 5
        Me.pgbError.Visible = False
        '
        'tbpUpgrade
        '
        Me.tbpUpgrade.BackColor = System.Drawing.Color.Silver
        Me.tbpUpgrade.Controls.Add(Me.pnlSplicer)
        Me.tbpUpgrade.Controls.Add(Me.pnlValbevikDC)
        Me.tbpUpgrade.Location = New System.Drawing.Point(4, 24)
        Me.tbpUpgrade.Name = "tbpUpgrade"
        Me.tbpUpgrade.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpUpgrade.Size = New System.Drawing.Size(1008, 655)
        Me.tbpUpgrade.TabIndex = 17
        Me.tbpUpgrade.Text = "Upgrade"
        '
        'pnlValbevikDC
        '
        Me.pnlValbevikDC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlValbevikDC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlValbevikDC.Controls.Add(Me.pgbFileOpen)
        Me.pnlValbevikDC.Controls.Add(Me.lblVersionNoF)
        Me.pnlValbevikDC.Controls.Add(Me.lblOpenDataTitle)
        Me.pnlValbevikDC.Controls.Add(Me.cmdbtnFile)
        Me.pnlValbevikDC.Controls.Add(Me.Label14)
        Me.pnlValbevikDC.Controls.Add(Me.lblOpenData)
        Me.pnlValbevikDC.Controls.Add(Me.lblNewUtility)
        Me.pnlValbevikDC.Location = New System.Drawing.Point(20, 20)
        Me.pnlValbevikDC.Name = "pnlValbevikDC"
        Me.pnlValbevikDC.Size = New System.Drawing.Size(960, 200)
        Me.pnlValbevikDC.TabIndex = 0
        '
        'pgbFileOpen
        '
        Me.pgbFileOpen.Location = New System.Drawing.Point(240, 60)
        Me.pgbFileOpen.Name = "pgbFileOpen"
        Me.pgbFileOpen.Size = New System.Drawing.Size(690, 12)
        Me.pgbFileOpen.TabIndex = 1
        Me.pgbFileOpen.Visible = False
        '
        'lblVersionNoF
        '
        Me.lblVersionNoF.BackColor = System.Drawing.Color.White
        Me.lblVersionNoF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVersionNoF.Location = New System.Drawing.Point(240, 125)
        Me.lblVersionNoF.Name = "lblVersionNoF"
        Me.lblVersionNoF.Size = New System.Drawing.Size(690, 25)
        Me.lblVersionNoF.TabIndex = 2
        Me.lblVersionNoF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOpenDataTitle
        '
        Me.lblOpenDataTitle.Location = New System.Drawing.Point(20, 90)
        Me.lblOpenDataTitle.Name = "lblOpenDataTitle"
        Me.lblOpenDataTitle.Size = New System.Drawing.Size(200, 25)
        Me.lblOpenDataTitle.TabIndex = 3
        Me.lblOpenDataTitle.Text = "Firmware File"
        Me.lblOpenDataTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdbtnFile
        '
        Me.cmdbtnFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdbtnFile.ForeColor = System.Drawing.Color.Black
        Me.cmdbtnFile.Location = New System.Drawing.Point(20, 20)
        Me.cmdbtnFile.Name = "cmdbtnFile"
        Me.cmdbtnFile.Size = New System.Drawing.Size(200, 30)
        Me.cmdbtnFile.TabIndex = 0
        Me.cmdbtnFile.Tag = "99"
        Me.cmdbtnFile.Text = "Open Firmware File"
        Me.cmdbtnFile.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(20, 125)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(200, 25)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Model / Version / Sum"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOpenData
        '
        Me.lblOpenData.BackColor = System.Drawing.Color.White
        Me.lblOpenData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOpenData.Location = New System.Drawing.Point(240, 90)
        Me.lblOpenData.Name = "lblOpenData"
        Me.lblOpenData.Size = New System.Drawing.Size(690, 25)
        Me.lblOpenData.TabIndex = 5
        Me.lblOpenData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNewUtility
        '
        Me.lblNewUtility.ForeColor = System.Drawing.Color.Blue
        Me.lblNewUtility.Location = New System.Drawing.Point(240, 160)
        Me.lblNewUtility.Name = "lblNewUtility"
        Me.lblNewUtility.Size = New System.Drawing.Size(690, 25)
        Me.lblNewUtility.TabIndex = 6
        Me.lblNewUtility.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlSplicer
        '
        Me.pnlSplicer.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlSplicer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSplicer.Controls.Add(Me.prgUpgBar)
        Me.pnlSplicer.Controls.Add(Me.lblErrorMSG)
        Me.pnlSplicer.Controls.Add(Me.lblVersionNoD)
        Me.pnlSplicer.Controls.Add(Me.lblSizeValue)
        Me.pnlSplicer.Controls.Add(Me.lblDateValue)
        Me.pnlSplicer.Controls.Add(Me.lblVersionValue)
        Me.pnlSplicer.Controls.Add(Me.lblSizeHeader)
        Me.pnlSplicer.Controls.Add(Me.lblDateHeader)
        Me.pnlSplicer.Controls.Add(Me.lblVersionHeader)
        Me.pnlSplicer.Controls.Add(Me.cmdbtnUpg)
        Me.pnlSplicer.Controls.Add(Me.Label9)
        Me.pnlSplicer.Controls.Add(Me.cmdbtnGetInformation)
        Me.pnlSplicer.Controls.Add(Me.cbxStartupCheck)
        Me.pnlSplicer.Controls.Add(Me.lblUpdateInformation)
        Me.pnlSplicer.Controls.Add(Me.lblStatus)
        Me.pnlSplicer.Location = New System.Drawing.Point(20, 240)
        Me.pnlSplicer.Name = "pnlSplicer"
        Me.pnlSplicer.Size = New System.Drawing.Size(960, 390)
        Me.pnlSplicer.TabIndex = 1
        '
        'prgUpgBar
        '
        Me.prgUpgBar.Location = New System.Drawing.Point(240, 300)
        Me.prgUpgBar.Name = "prgUpgBar"
        Me.prgUpgBar.Size = New System.Drawing.Size(690, 20)
        Me.prgUpgBar.TabIndex = 10
        '
        'lblErrorMSG
        '
        Me.lblErrorMSG.ForeColor = System.Drawing.Color.Red
        Me.lblErrorMSG.Location = New System.Drawing.Point(240, 340)
        Me.lblErrorMSG.Name = "lblErrorMSG"
        Me.lblErrorMSG.Size = New System.Drawing.Size(690, 25)
        Me.lblErrorMSG.TabIndex = 11
        Me.lblErrorMSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersionNoD
        '
        Me.lblVersionNoD.BackColor = System.Drawing.Color.White
        Me.lblVersionNoD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVersionNoD.Location = New System.Drawing.Point(240, 60)
        Me.lblVersionNoD.Name = "lblVersionNoD"
        Me.lblVersionNoD.Size = New System.Drawing.Size(200, 25)
        Me.lblVersionNoD.TabIndex = 2
        Me.lblVersionNoD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSizeValue
        '
        Me.lblSizeValue.BackColor = System.Drawing.Color.White
        Me.lblSizeValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSizeValue.Location = New System.Drawing.Point(660, 118)
        Me.lblSizeValue.Name = "lblSizeValue"
        Me.lblSizeValue.Size = New System.Drawing.Size(160, 25)
        Me.lblSizeValue.TabIndex = 7
        Me.lblSizeValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDateValue
        '
        Me.lblDateValue.BackColor = System.Drawing.Color.White
        Me.lblDateValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDateValue.Location = New System.Drawing.Point(450, 118)
        Me.lblDateValue.Name = "lblDateValue"
        Me.lblDateValue.Size = New System.Drawing.Size(200, 25)
        Me.lblDateValue.TabIndex = 6
        Me.lblDateValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVersionValue
        '
        Me.lblVersionValue.BackColor = System.Drawing.Color.White
        Me.lblVersionValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVersionValue.Location = New System.Drawing.Point(240, 118)
        Me.lblVersionValue.Name = "lblVersionValue"
        Me.lblVersionValue.Size = New System.Drawing.Size(200, 25)
        Me.lblVersionValue.TabIndex = 5
        Me.lblVersionValue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSizeHeader
        '
        Me.lblSizeHeader.Location = New System.Drawing.Point(660, 95)
        Me.lblSizeHeader.Name = "lblSizeHeader"
        Me.lblSizeHeader.Size = New System.Drawing.Size(160, 20)
        Me.lblSizeHeader.TabIndex = 14
        Me.lblSizeHeader.Text = "Size"
        '
        'lblDateHeader
        '
        Me.lblDateHeader.Location = New System.Drawing.Point(450, 95)
        Me.lblDateHeader.Name = "lblDateHeader"
        Me.lblDateHeader.Size = New System.Drawing.Size(200, 20)
        Me.lblDateHeader.TabIndex = 13
        Me.lblDateHeader.Text = "Date"
        '
        'lblVersionHeader
        '
        Me.lblVersionHeader.Location = New System.Drawing.Point(240, 95)
        Me.lblVersionHeader.Name = "lblVersionHeader"
        Me.lblVersionHeader.Size = New System.Drawing.Size(200, 20)
        Me.lblVersionHeader.TabIndex = 12
        Me.lblVersionHeader.Text = "Latest Version"
        '
        'cmdbtnUpg
        '
        Me.cmdbtnUpg.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdbtnUpg.ForeColor = System.Drawing.Color.Black
        Me.cmdbtnUpg.Location = New System.Drawing.Point(20, 295)
        Me.cmdbtnUpg.Name = "cmdbtnUpg"
        Me.cmdbtnUpg.Size = New System.Drawing.Size(200, 30)
        Me.cmdbtnUpg.TabIndex = 1
        Me.cmdbtnUpg.Tag = "99"
        Me.cmdbtnUpg.Text = "Upgrade"
        Me.cmdbtnUpg.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(20, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(200, 25)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Splicer Version"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdbtnGetInformation
        '
        Me.cmdbtnGetInformation.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdbtnGetInformation.ForeColor = System.Drawing.Color.Black
        Me.cmdbtnGetInformation.Location = New System.Drawing.Point(20, 20)
        Me.cmdbtnGetInformation.Name = "cmdbtnGetInformation"
        Me.cmdbtnGetInformation.Size = New System.Drawing.Size(200, 30)
        Me.cmdbtnGetInformation.TabIndex = 0
        Me.cmdbtnGetInformation.Tag = "99"
        Me.cmdbtnGetInformation.Text = "Get Information"
        Me.cmdbtnGetInformation.UseVisualStyleBackColor = False
        '
        'cbxStartupCheck
        '
        Me.cbxStartupCheck.Location = New System.Drawing.Point(240, 25)
        Me.cbxStartupCheck.Name = "cbxStartupCheck"
        Me.cbxStartupCheck.Size = New System.Drawing.Size(400, 20)
        Me.cbxStartupCheck.TabIndex = 3
        Me.cbxStartupCheck.Text = "Check for update information at startup"
        Me.cbxStartupCheck.UseVisualStyleBackColor = True
        '
        'lblUpdateInformation
        '
        Me.lblUpdateInformation.BackColor = System.Drawing.Color.White
        Me.lblUpdateInformation.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUpdateInformation.Location = New System.Drawing.Point(240, 150)
        Me.lblUpdateInformation.Name = "lblUpdateInformation"
        Me.lblUpdateInformation.Size = New System.Drawing.Size(690, 135)
        Me.lblUpdateInformation.TabIndex = 8
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(240, 322)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(690, 18)
        Me.lblStatus.TabIndex = 9
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmsSaveMemImage
        '
        Me.cmsSaveMemImage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem1})
        Me.cmsSaveMemImage.Name = "cmsSaveMemImage"
        Me.cmsSaveMemImage.Size = New System.Drawing.Size(153, 26)
        '
        'CopyToolStripMenuItem1
        '
        Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CopyToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.CopyToolStripMenuItem1.Text = "Copy"
        '
        'cmsMemImage
        '
        Me.cmsMemImage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmsCopyImage, Me.cmsSaveImage})
        Me.cmsMemImage.Name = "cmsMemImage"
        Me.cmsMemImage.Size = New System.Drawing.Size(153, 48)
        '
        'cmsCopyImage
        '
        Me.cmsCopyImage.Name = "cmsCopyImage"
        Me.cmsCopyImage.Size = New System.Drawing.Size(152, 22)
        Me.cmsCopyImage.Text = "Copy"
        '
        'cmsSaveImage
        '
        Me.cmsSaveImage.Name = "cmsSaveImage"
        Me.cmsSaveImage.Size = New System.Drawing.Size(152, 22)
        Me.cmsSaveImage.Text = "Save as..."
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem})
        Me.ContextMenuStrip5.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(153, 26)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'cmsImage
        '
        Me.cmsImage.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyCToolStripMenuItem})
        Me.cmsImage.Name = "cmsImage"
        Me.cmsImage.Size = New System.Drawing.Size(154, 26)
        '
        'CopyCToolStripMenuItem
        '
        Me.CopyCToolStripMenuItem.Name = "CopyCToolStripMenuItem"
        Me.CopyCToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyCToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.CopyCToolStripMenuItem.Text = "Copy(&C)"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーToolStripMenuItem, Me.削除DToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(152, 48)
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.コピーToolStripMenuItem.Text = "コピー(&C)"
        '
        '削除DToolStripMenuItem
        '
        Me.削除DToolStripMenuItem.Name = "削除DToolStripMenuItem"
        Me.削除DToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.削除DToolStripMenuItem.Text = "削除(&D)"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーCToolStripMenuItem, Me.削除DToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(152, 48)
        '
        'コピーCToolStripMenuItem
        '
        Me.コピーCToolStripMenuItem.Name = "コピーCToolStripMenuItem"
        Me.コピーCToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.コピーCToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.コピーCToolStripMenuItem.Text = "コピー(&C)"
        '
        '削除DToolStripMenuItem1
        '
        Me.削除DToolStripMenuItem1.Name = "削除DToolStripMenuItem1"
        Me.削除DToolStripMenuItem1.Size = New System.Drawing.Size(151, 22)
        Me.削除DToolStripMenuItem1.Text = "削除(&D)"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーToolStripMenuItem1})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(152, 26)
        '
        'コピーToolStripMenuItem1
        '
        Me.コピーToolStripMenuItem1.Name = "コピーToolStripMenuItem1"
        Me.コピーToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.コピーToolStripMenuItem1.Size = New System.Drawing.Size(151, 22)
        Me.コピーToolStripMenuItem1.Text = "コピー(&C)"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.RestoreDirectory = True
        '
        'tmrAutoSave
        '
        Me.tmrAutoSave.Interval = 1000
        '
        'tmrUpdateCheck
        '
        Me.tmrUpdateCheck.Interval = 3000
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "Firmware File(*.mot)|*.mot"
        Me.OpenFileDialog.RestoreDirectory = True
    End Sub

End Class
