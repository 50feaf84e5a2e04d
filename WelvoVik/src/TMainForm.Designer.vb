Partial Class TMainForm
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TMainForm))
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tabMonitor = New System.Windows.Forms.TabPage
        Me.pnlMenuCenter = New System.Windows.Forms.Panel
        Me.pbxHelpJpn = New System.Windows.Forms.PictureBox
        Me.cmnBitmap = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmnSaveAsImage = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnCopyClear = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnClear = New System.Windows.Forms.ToolStripMenuItem
        Me.cmnClearAll = New System.Windows.Forms.ToolStripMenuItem
        Me.pbx18S = New System.Windows.Forms.PictureBox
        Me.pbx18R = New System.Windows.Forms.PictureBox
        Me.pbx60S = New System.Windows.Forms.PictureBox
        Me.pbx60R = New System.Windows.Forms.PictureBox
        Me.pbxSaveImage = New System.Windows.Forms.PictureBox
        Me.pbxMonitor = New System.Windows.Forms.PictureBox
        Me.lblMonitor = New System.Windows.Forms.Label
        Me.pnlMenuRight = New System.Windows.Forms.Panel
        Me.pnlScreenCopy = New System.Windows.Forms.Panel
        Me.pbxMS36 = New System.Windows.Forms.PictureBox
        Me.pbxMS37 = New System.Windows.Forms.PictureBox
        Me.pbxMS38 = New System.Windows.Forms.PictureBox
        Me.pbxMS39 = New System.Windows.Forms.PictureBox
        Me.pbxMS40 = New System.Windows.Forms.PictureBox
        Me.pbxMS35 = New System.Windows.Forms.PictureBox
        Me.pbxMS31 = New System.Windows.Forms.PictureBox
        Me.pbxMS33 = New System.Windows.Forms.PictureBox
        Me.pbxMS29 = New System.Windows.Forms.PictureBox
        Me.pbxMS27 = New System.Windows.Forms.PictureBox
        Me.pbxMS34 = New System.Windows.Forms.PictureBox
        Me.pbxMS32 = New System.Windows.Forms.PictureBox
        Me.pbxMS30 = New System.Windows.Forms.PictureBox
        Me.pbxMS28 = New System.Windows.Forms.PictureBox
        Me.pbxMS26 = New System.Windows.Forms.PictureBox
        Me.pbxHelpEng = New System.Windows.Forms.PictureBox
        Me.pbxMS21 = New System.Windows.Forms.PictureBox
        Me.pbxMS22 = New System.Windows.Forms.PictureBox
        Me.pbxMS23 = New System.Windows.Forms.PictureBox
        Me.pbxMS24 = New System.Windows.Forms.PictureBox
        Me.pbxMS25 = New System.Windows.Forms.PictureBox
        Me.pbxMS20 = New System.Windows.Forms.PictureBox
        Me.pbxMS16 = New System.Windows.Forms.PictureBox
        Me.pbxMS18 = New System.Windows.Forms.PictureBox
        Me.pbxMS14 = New System.Windows.Forms.PictureBox
        Me.pbxMS12 = New System.Windows.Forms.PictureBox
        Me.pbxMS19 = New System.Windows.Forms.PictureBox
        Me.pbxMS10 = New System.Windows.Forms.PictureBox
        Me.pbxMS17 = New System.Windows.Forms.PictureBox
        Me.pbxMS08 = New System.Windows.Forms.PictureBox
        Me.pbxMS06 = New System.Windows.Forms.PictureBox
        Me.pbxMS04 = New System.Windows.Forms.PictureBox
        Me.pbxMS02 = New System.Windows.Forms.PictureBox
        Me.pbxMS15 = New System.Windows.Forms.PictureBox
        Me.pbxMS13 = New System.Windows.Forms.PictureBox
        Me.pbxMS11 = New System.Windows.Forms.PictureBox
        Me.pbxMS09 = New System.Windows.Forms.PictureBox
        Me.pbxMS07 = New System.Windows.Forms.PictureBox
        Me.pbxMS05 = New System.Windows.Forms.PictureBox
        Me.pbxMS03 = New System.Windows.Forms.PictureBox
        Me.pbxMS01 = New System.Windows.Forms.PictureBox
        Me.pnlMenuLeft = New System.Windows.Forms.Panel
        Me.lblStartVideo = New System.Windows.Forms.Label
        Me.cbxRotate = New System.Windows.Forms.CheckBox
        Me.btSTRM = New System.Windows.Forms.Button
        Me.pnlSheet = New System.Windows.Forms.Panel
        Me.pbxSplicer = New System.Windows.Forms.PictureBox
        Me.btSET = New System.Windows.Forms.Button
        Me.btRESET = New System.Windows.Forms.Button
        Me.btHEAT = New System.Windows.Forms.Button
        Me.btENT = New System.Windows.Forms.Button
        Me.btDOWN = New System.Windows.Forms.Button
        Me.btMENU = New System.Windows.Forms.Button
        Me.btUP = New System.Windows.Forms.Button
        Me.btESC = New System.Windows.Forms.Button
        Me.btXY = New System.Windows.Forms.Button
        Me.btARC = New System.Windows.Forms.Button
        Me.lblPW = New System.Windows.Forms.Label
        Me.tabSpliceResult = New System.Windows.Forms.TabPage
        Me.tabMemory = New System.Windows.Forms.TabControl
        Me.tabResult = New System.Windows.Forms.TabPage
        Me.fgrMemory = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.tabImages = New System.Windows.Forms.TabPage
        Me.pnlImageMain = New System.Windows.Forms.Panel
        Me.vsbImage = New System.Windows.Forms.VScrollBar
        Me.pnlImageSub = New System.Windows.Forms.Panel
        Me.btnSaveImageY08 = New System.Windows.Forms.Button
        Me.btnSaveImage08 = New System.Windows.Forms.Button
        Me.btnSaveImageY07 = New System.Windows.Forms.Button
        Me.btnSaveImage07 = New System.Windows.Forms.Button
        Me.Button37 = New System.Windows.Forms.Button
        Me.Button36 = New System.Windows.Forms.Button
        Me.Button35 = New System.Windows.Forms.Button
        Me.Button34 = New System.Windows.Forms.Button
        Me.btnSaveImageY06 = New System.Windows.Forms.Button
        Me.Button33 = New System.Windows.Forms.Button
        Me.btnSaveImage06 = New System.Windows.Forms.Button
        Me.Button32 = New System.Windows.Forms.Button
        Me.btnSaveImageY05 = New System.Windows.Forms.Button
        Me.Button31 = New System.Windows.Forms.Button
        Me.btnSaveImage05 = New System.Windows.Forms.Button
        Me.Button30 = New System.Windows.Forms.Button
        Me.btnSaveImageY04 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.btnSaveImage04 = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.btnSaveImageY03 = New System.Windows.Forms.Button
        Me.Button27 = New System.Windows.Forms.Button
        Me.btnSaveImage03 = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        Me.btnSaveImageY02 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.btnSaveImage02 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.btnSaveImageY01 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.btnSaveImage01 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.lbxImage08 = New System.Windows.Forms.ListBox
        Me.lbxImage07 = New System.Windows.Forms.ListBox
        Me.lbxImage06 = New System.Windows.Forms.ListBox
        Me.lbxImage05 = New System.Windows.Forms.ListBox
        Me.lbxImage04 = New System.Windows.Forms.ListBox
        Me.lbxImage03 = New System.Windows.Forms.ListBox
        Me.lbxImage02 = New System.Windows.Forms.ListBox
        Me.lbxImage01 = New System.Windows.Forms.ListBox
        Me.lblImageNo8 = New System.Windows.Forms.Label
        Me.lblImageNo7 = New System.Windows.Forms.Label
        Me.lblImageNo6 = New System.Windows.Forms.Label
        Me.lblImageNo5 = New System.Windows.Forms.Label
        Me.lblImageNo4 = New System.Windows.Forms.Label
        Me.lblImageNo3 = New System.Windows.Forms.Label
        Me.lblImageNo2 = New System.Windows.Forms.Label
        Me.lblImageNo1 = New System.Windows.Forms.Label
        Me.lblY8 = New System.Windows.Forms.Label
        Me.lblX8 = New System.Windows.Forms.Label
        Me.pnlImageY08 = New System.Windows.Forms.Panel
        Me.pbxImageY08 = New System.Windows.Forms.PictureBox
        Me.lblImage08 = New System.Windows.Forms.Label
        Me.pnlImageX08 = New System.Windows.Forms.Panel
        Me.pbxImageX08 = New System.Windows.Forms.PictureBox
        Me.lblY7 = New System.Windows.Forms.Label
        Me.lblX7 = New System.Windows.Forms.Label
        Me.pnlImageY07 = New System.Windows.Forms.Panel
        Me.pbxImageY07 = New System.Windows.Forms.PictureBox
        Me.lblImage07 = New System.Windows.Forms.Label
        Me.pnlImageX07 = New System.Windows.Forms.Panel
        Me.pbxImageX07 = New System.Windows.Forms.PictureBox
        Me.lblY6 = New System.Windows.Forms.Label
        Me.lblX6 = New System.Windows.Forms.Label
        Me.pnlImageY06 = New System.Windows.Forms.Panel
        Me.pbxImageY06 = New System.Windows.Forms.PictureBox
        Me.lblImage06 = New System.Windows.Forms.Label
        Me.pnlImageX06 = New System.Windows.Forms.Panel
        Me.pbxImageX06 = New System.Windows.Forms.PictureBox
        Me.lblY5 = New System.Windows.Forms.Label
        Me.lblX5 = New System.Windows.Forms.Label
        Me.pnlImageY05 = New System.Windows.Forms.Panel
        Me.pbxImageY05 = New System.Windows.Forms.PictureBox
        Me.lblImage05 = New System.Windows.Forms.Label
        Me.pnlImageX05 = New System.Windows.Forms.Panel
        Me.pbxImageX05 = New System.Windows.Forms.PictureBox
        Me.lblY4 = New System.Windows.Forms.Label
        Me.lblX4 = New System.Windows.Forms.Label
        Me.pnlImageY04 = New System.Windows.Forms.Panel
        Me.pbxImageY04 = New System.Windows.Forms.PictureBox
        Me.lblImage04 = New System.Windows.Forms.Label
        Me.pnlImageX04 = New System.Windows.Forms.Panel
        Me.pbxImageX04 = New System.Windows.Forms.PictureBox
        Me.lblY3 = New System.Windows.Forms.Label
        Me.lblX3 = New System.Windows.Forms.Label
        Me.pnlImageY03 = New System.Windows.Forms.Panel
        Me.pbxImageY03 = New System.Windows.Forms.PictureBox
        Me.lblImage03 = New System.Windows.Forms.Label
        Me.pnlImageX03 = New System.Windows.Forms.Panel
        Me.pbxImageX03 = New System.Windows.Forms.PictureBox
        Me.lblY2 = New System.Windows.Forms.Label
        Me.lblX2 = New System.Windows.Forms.Label
        Me.pnlImageY02 = New System.Windows.Forms.Panel
        Me.pbxImageY02 = New System.Windows.Forms.PictureBox
        Me.lblImage02 = New System.Windows.Forms.Label
        Me.pnlImageX02 = New System.Windows.Forms.Panel
        Me.pbxImageX02 = New System.Windows.Forms.PictureBox
        Me.lblY1 = New System.Windows.Forms.Label
        Me.lblX1 = New System.Windows.Forms.Label
        Me.pnlImageY01 = New System.Windows.Forms.Panel
        Me.pbxImageY01 = New System.Windows.Forms.PictureBox
        Me.lblImage01 = New System.Windows.Forms.Label
        Me.pnlImageX01 = New System.Windows.Forms.Panel
        Me.pbxImageX01 = New System.Windows.Forms.PictureBox
        Me.pnlMemoryNemu = New System.Windows.Forms.Panel
        Me.pnlMenuImage = New System.Windows.Forms.Panel
        Me.btnCancelImage = New System.Windows.Forms.Button
        Me.pgbImage = New System.Windows.Forms.ProgressBar
        Me.btnGetImages = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.pnlMenuResult = New System.Windows.Forms.Panel
        Me.btnSaveExcelMemory = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.btnLoadMemoryExcel = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.btnGetSpliceResults = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.tabSettings = New System.Windows.Forms.TabPage
        Me.tabSetting = New System.Windows.Forms.TabControl
        Me.pgbSpliceMode = New System.Windows.Forms.TabPage
        Me.fgrSpliceMode = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.tpgHeater = New System.Windows.Forms.TabPage
        Me.fgrHeaterMode = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.tpgOthers = New System.Windows.Forms.TabPage
        Me.fgrUtility = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.tpgSystemData = New System.Windows.Forms.TabPage
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbxUnlockPassword = New System.Windows.Forms.TextBox
        Me.btnUnlockPassword = New System.Windows.Forms.Button
        Me.btnSystem = New System.Windows.Forms.Button
        Me.pnlSpliceModeMTop = New System.Windows.Forms.Panel
        Me.btnSaveExcelSetting = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.btnSaveSetting = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.btnReadSetting = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.btnSendAll = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.btnGetSetting = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.btnReadExcelSetting = New System.Windows.Forms.Button
        Me.tabErrorReport = New System.Windows.Forms.TabPage
        Me.tabError = New System.Windows.Forms.TabControl
        Me.tbpError1 = New System.Windows.Forms.TabPage
        Me.btnErrMail01 = New System.Windows.Forms.Button
        Me.lblImageNo01 = New System.Windows.Forms.Label
        Me.lblError01 = New System.Windows.Forms.Label
        Me.lblSaveDate01 = New System.Windows.Forms.Label
        Me.lblErrDate01 = New System.Windows.Forms.Label
        Me.lbxErrText01 = New System.Windows.Forms.ListBox
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.pbxErrImageY01 = New System.Windows.Forms.PictureBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.pbxErrImageX01 = New System.Windows.Forms.PictureBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.tbpError2 = New System.Windows.Forms.TabPage
        Me.btnErrMail02 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.lblImageNo02 = New System.Windows.Forms.Label
        Me.lblError02 = New System.Windows.Forms.Label
        Me.lblSaveDate02 = New System.Windows.Forms.Label
        Me.lblErrDate02 = New System.Windows.Forms.Label
        Me.lbxErrText02 = New System.Windows.Forms.ListBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.pbxErrImageY02 = New System.Windows.Forms.PictureBox
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.pbxErrImageX02 = New System.Windows.Forms.PictureBox
        Me.tbpError3 = New System.Windows.Forms.TabPage
        Me.btnErrMail03 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.lblImageNo03 = New System.Windows.Forms.Label
        Me.lblError03 = New System.Windows.Forms.Label
        Me.lblSaveDate03 = New System.Windows.Forms.Label
        Me.lblErrDate03 = New System.Windows.Forms.Label
        Me.lbxErrText03 = New System.Windows.Forms.ListBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.pbxErrImageY03 = New System.Windows.Forms.PictureBox
        Me.Panel12 = New System.Windows.Forms.Panel
        Me.pbxErrImageX03 = New System.Windows.Forms.PictureBox
        Me.tbpError4 = New System.Windows.Forms.TabPage
        Me.btnErrMail04 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.lblImageNo04 = New System.Windows.Forms.Label
        Me.lblError04 = New System.Windows.Forms.Label
        Me.lblSaveDate04 = New System.Windows.Forms.Label
        Me.lblErrDate04 = New System.Windows.Forms.Label
        Me.lbxErrText04 = New System.Windows.Forms.ListBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Panel15 = New System.Windows.Forms.Panel
        Me.pbxErrImageY04 = New System.Windows.Forms.PictureBox
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.pbxErrImageX04 = New System.Windows.Forms.PictureBox
        Me.tbpError5 = New System.Windows.Forms.TabPage
        Me.btnErrMail05 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.lblImageNo05 = New System.Windows.Forms.Label
        Me.lblError05 = New System.Windows.Forms.Label
        Me.lblSaveDate05 = New System.Windows.Forms.Label
        Me.lblErrDate05 = New System.Windows.Forms.Label
        Me.lbxErrText05 = New System.Windows.Forms.ListBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Panel17 = New System.Windows.Forms.Panel
        Me.pbxErrImageY05 = New System.Windows.Forms.PictureBox
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.pbxErrImageX05 = New System.Windows.Forms.PictureBox
        Me.tbpError6 = New System.Windows.Forms.TabPage
        Me.btnErrMail06 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.lblImageNo06 = New System.Windows.Forms.Label
        Me.lblError06 = New System.Windows.Forms.Label
        Me.lblSaveDate06 = New System.Windows.Forms.Label
        Me.lblErrDate06 = New System.Windows.Forms.Label
        Me.lbxErrText06 = New System.Windows.Forms.ListBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.pbxErrImageY06 = New System.Windows.Forms.PictureBox
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.pbxErrImageX06 = New System.Windows.Forms.PictureBox
        Me.tbpError7 = New System.Windows.Forms.TabPage
        Me.btnErrMail07 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.lblImageNo07 = New System.Windows.Forms.Label
        Me.lblError07 = New System.Windows.Forms.Label
        Me.lblSaveDate07 = New System.Windows.Forms.Label
        Me.lblErrDate07 = New System.Windows.Forms.Label
        Me.lbxErrText07 = New System.Windows.Forms.ListBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.pbxErrImageY07 = New System.Windows.Forms.PictureBox
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.pbxErrImageX07 = New System.Windows.Forms.PictureBox
        Me.tbpError8 = New System.Windows.Forms.TabPage
        Me.btnErrMail08 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.lblImageNo08 = New System.Windows.Forms.Label
        Me.lblError08 = New System.Windows.Forms.Label
        Me.lblSaveDate08 = New System.Windows.Forms.Label
        Me.lblErrDate08 = New System.Windows.Forms.Label
        Me.lbxErrText08 = New System.Windows.Forms.ListBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.pbxErrImageY08 = New System.Windows.Forms.PictureBox
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.pbxErrImageX08 = New System.Windows.Forms.PictureBox
        Me.pnlErrorInformation = New System.Windows.Forms.Panel
        Me.btnDeleteAll = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.btnGetErrorReport = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.btnCancelError = New System.Windows.Forms.Button
        Me.pgbError = New System.Windows.Forms.ProgressBar
        Me.tbpUpgrade = New System.Windows.Forms.TabPage
        Me.pnlValbevikDC = New System.Windows.Forms.Panel
        Me.pgbFileOpen = New System.Windows.Forms.ProgressBar
        Me.lblVersionNoF = New System.Windows.Forms.Label
        Me.lblOpenDataTitle = New System.Windows.Forms.Label
        Me.cmdbtnFile = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblOpenData = New System.Windows.Forms.Label
        Me.lblNewUtility = New System.Windows.Forms.Label
        Me.pnlSplicer = New System.Windows.Forms.Panel
        Me.prgUpgBar = New System.Windows.Forms.ProgressBar
        Me.lblErrorMSG = New System.Windows.Forms.Label
        Me.lblVersionNoD = New System.Windows.Forms.Label
        Me.lblSizeValue = New System.Windows.Forms.Label
        Me.lblDateValue = New System.Windows.Forms.Label
        Me.lblVersionValue = New System.Windows.Forms.Label
        Me.lblSizeHeader = New System.Windows.Forms.Label
        Me.lblDateHeader = New System.Windows.Forms.Label
        Me.lblVersionHeader = New System.Windows.Forms.Label
        Me.cmdbtnUpg = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmdbtnGetInformation = New System.Windows.Forms.Button
        Me.cbxStartupCheck = New System.Windows.Forms.CheckBox
        Me.lblUpdateInformation = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.cmsSaveMemImage = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsMemImage = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsCopyImage = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsSaveImage = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsImage = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.削除DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.削除DToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.cmsInfo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyCToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TimerTemp = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.tmrOP710 = New System.Windows.Forms.Timer(Me.components)
        Me.Statusbar = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbrStatus1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbrStatus2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusText1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.tmrMonitor = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAutoSave = New System.Windows.Forms.Timer(Me.components)
        Me.cmsImageMemory = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tmrModelCheck = New System.Windows.Forms.Timer(Me.components)
        Me.tmrUpdateCheck = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.tabMain.SuspendLayout()
        Me.tabMonitor.SuspendLayout()
        Me.pnlMenuCenter.SuspendLayout()
        CType(Me.pbxHelpJpn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmnBitmap.SuspendLayout()
        CType(Me.pbx18S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbx18R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbx60S, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbx60R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxSaveImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenuRight.SuspendLayout()
        Me.pnlScreenCopy.SuspendLayout()
        CType(Me.pbxMS36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxHelpEng, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS08, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS06, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS04, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS07, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS05, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS03, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxMS01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMenuLeft.SuspendLayout()
        Me.pnlSheet.SuspendLayout()
        CType(Me.pbxSplicer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSpliceResult.SuspendLayout()
        Me.tabMemory.SuspendLayout()
        Me.tabResult.SuspendLayout()
        CType(Me.fgrMemory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabImages.SuspendLayout()
        Me.pnlImageMain.SuspendLayout()
        Me.pnlImageSub.SuspendLayout()
        Me.pnlImageY08.SuspendLayout()
        CType(Me.pbxImageY08, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageX08.SuspendLayout()
        CType(Me.pbxImageX08, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageY07.SuspendLayout()
        CType(Me.pbxImageY07, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageX07.SuspendLayout()
        CType(Me.pbxImageX07, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageY06.SuspendLayout()
        CType(Me.pbxImageY06, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageX06.SuspendLayout()
        CType(Me.pbxImageX06, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageY05.SuspendLayout()
        CType(Me.pbxImageY05, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageX05.SuspendLayout()
        CType(Me.pbxImageX05, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageY04.SuspendLayout()
        CType(Me.pbxImageY04, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageX04.SuspendLayout()
        CType(Me.pbxImageX04, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageY03.SuspendLayout()
        CType(Me.pbxImageY03, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageX03.SuspendLayout()
        CType(Me.pbxImageX03, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageY02.SuspendLayout()
        CType(Me.pbxImageY02, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageX02.SuspendLayout()
        CType(Me.pbxImageX02, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageY01.SuspendLayout()
        CType(Me.pbxImageY01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImageX01.SuspendLayout()
        CType(Me.pbxImageX01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMemoryNemu.SuspendLayout()
        Me.pnlMenuImage.SuspendLayout()
        Me.pnlMenuResult.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.tabSetting.SuspendLayout()
        Me.pgbSpliceMode.SuspendLayout()
        CType(Me.fgrSpliceMode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgHeater.SuspendLayout()
        CType(Me.fgrHeaterMode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgOthers.SuspendLayout()
        CType(Me.fgrUtility, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgSystemData.SuspendLayout()
        Me.pnlSpliceModeMTop.SuspendLayout()
        Me.tabErrorReport.SuspendLayout()
        Me.tabError.SuspendLayout()
        Me.tbpError1.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.pbxErrImageY01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.pbxErrImageX01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpError2.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.pbxErrImageY02, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.pbxErrImageX02, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpError3.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.pbxErrImageY03, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        CType(Me.pbxErrImageX03, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpError4.SuspendLayout()
        Me.Panel15.SuspendLayout()
        CType(Me.pbxErrImageY04, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        CType(Me.pbxErrImageX04, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpError5.SuspendLayout()
        Me.Panel17.SuspendLayout()
        CType(Me.pbxErrImageY05, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel16.SuspendLayout()
        CType(Me.pbxErrImageX05, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpError6.SuspendLayout()
        Me.Panel19.SuspendLayout()
        CType(Me.pbxErrImageY06, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel18.SuspendLayout()
        CType(Me.pbxErrImageX06, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpError7.SuspendLayout()
        Me.Panel21.SuspendLayout()
        CType(Me.pbxErrImageY07, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel20.SuspendLayout()
        CType(Me.pbxErrImageX07, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpError8.SuspendLayout()
        Me.Panel23.SuspendLayout()
        CType(Me.pbxErrImageY08, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel22.SuspendLayout()
        CType(Me.pbxErrImageX08, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlErrorInformation.SuspendLayout()
        Me.tbpUpgrade.SuspendLayout()
        Me.pnlValbevikDC.SuspendLayout()
        Me.pnlSplicer.SuspendLayout()
        Me.cmsSaveMemImage.SuspendLayout()
        Me.cmsMemImage.SuspendLayout()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.cmsImage.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.cmsInfo.SuspendLayout()
        Me.Statusbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabMonitor)
        Me.tabMain.Controls.Add(Me.tabSpliceResult)
        Me.tabMain.Controls.Add(Me.tabSettings)
        Me.tabMain.Controls.Add(Me.tabErrorReport)
        Me.tabMain.Controls.Add(Me.tbpUpgrade)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.tabMain.ItemSize = New System.Drawing.Size(200, 20)
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(1016, 683)
        Me.tabMain.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabMain.TabIndex = 3
        Me.tabMain.TabStop = False
        '
        'tabMonitor
        '
        Me.tabMonitor.BackColor = System.Drawing.Color.Silver
        Me.tabMonitor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tabMonitor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tabMonitor.Controls.Add(Me.pnlMenuCenter)
        Me.tabMonitor.Controls.Add(Me.pnlMenuRight)
        Me.tabMonitor.Controls.Add(Me.pnlMenuLeft)
        Me.tabMonitor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tabMonitor.Location = New System.Drawing.Point(4, 24)
        Me.tabMonitor.Name = "tabMonitor"
        Me.tabMonitor.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMonitor.Size = New System.Drawing.Size(1008, 655)
        Me.tabMonitor.TabIndex = 8
        Me.tabMonitor.Text = "Monitor"
        '
        'pnlMenuCenter
        '
        Me.pnlMenuCenter.BackColor = System.Drawing.Color.Silver
        Me.pnlMenuCenter.Controls.Add(Me.pbxHelpJpn)
        Me.pnlMenuCenter.Controls.Add(Me.pbx18S)
        Me.pnlMenuCenter.Controls.Add(Me.pbx18R)
        Me.pnlMenuCenter.Controls.Add(Me.pbx60S)
        Me.pnlMenuCenter.Controls.Add(Me.pbx60R)
        Me.pnlMenuCenter.Controls.Add(Me.pbxSaveImage)
        Me.pnlMenuCenter.Controls.Add(Me.pbxMonitor)
        Me.pnlMenuCenter.Controls.Add(Me.lblMonitor)
        Me.pnlMenuCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMenuCenter.Location = New System.Drawing.Point(163, 3)
        Me.pnlMenuCenter.Name = "pnlMenuCenter"
        Me.pnlMenuCenter.Size = New System.Drawing.Size(466, 645)
        Me.pnlMenuCenter.TabIndex = 91
        '
        'pbxHelpJpn
        '
        Me.pbxHelpJpn.BackColor = System.Drawing.Color.Black
        Me.pbxHelpJpn.ContextMenuStrip = Me.cmnBitmap
        Me.pbxHelpJpn.Image = CType(resources.GetObject("pbxHelpJpn.Image"), System.Drawing.Image)
        Me.pbxHelpJpn.Location = New System.Drawing.Point(51, 245)
        Me.pbxHelpJpn.Name = "pbxHelpJpn"
        Me.pbxHelpJpn.Size = New System.Drawing.Size(364, 96)
        Me.pbxHelpJpn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxHelpJpn.TabIndex = 45
        Me.pbxHelpJpn.TabStop = False
        Me.pbxHelpJpn.Tag = "21"
        Me.pbxHelpJpn.Visible = False
        '
        'cmnBitmap
        '
        Me.cmnBitmap.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmnSaveAsImage, Me.cmnCopy, Me.cmnCopyClear, Me.cmnClear, Me.cmnClearAll})
        Me.cmnBitmap.Name = "ContextMenuStrip5"
        Me.cmnBitmap.Size = New System.Drawing.Size(122, 114)
        '
        'cmnSaveAsImage
        '
        Me.cmnSaveAsImage.Name = "cmnSaveAsImage"
        Me.cmnSaveAsImage.Size = New System.Drawing.Size(121, 22)
        Me.cmnSaveAsImage.Text = "Save as ..."
        '
        'cmnCopy
        '
        Me.cmnCopy.BackColor = System.Drawing.SystemColors.Control
        Me.cmnCopy.Font = New System.Drawing.Font("MS UI Gothic", 9.75!)
        Me.cmnCopy.Name = "cmnCopy"
        Me.cmnCopy.Size = New System.Drawing.Size(121, 22)
        Me.cmnCopy.Text = "Copy"
        '
        'cmnCopyClear
        '
        Me.cmnCopyClear.Name = "cmnCopyClear"
        Me.cmnCopyClear.Size = New System.Drawing.Size(121, 22)
        Me.cmnCopyClear.Text = "Cut"
        '
        'cmnClear
        '
        Me.cmnClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmnClear.Name = "cmnClear"
        Me.cmnClear.Size = New System.Drawing.Size(121, 22)
        Me.cmnClear.Text = "Clear"
        '
        'cmnClearAll
        '
        Me.cmnClearAll.Name = "cmnClearAll"
        Me.cmnClearAll.Size = New System.Drawing.Size(121, 22)
        Me.cmnClearAll.Text = "Clear All"
        '
        'pbx18S
        '
        Me.pbx18S.Image = CType(resources.GetObject("pbx18S.Image"), System.Drawing.Image)
        Me.pbx18S.Location = New System.Drawing.Point(321, 432)
        Me.pbx18S.Name = "pbx18S"
        Me.pbx18S.Size = New System.Drawing.Size(70, 82)
        Me.pbx18S.TabIndex = 22
        Me.pbx18S.TabStop = False
        Me.pbx18S.Visible = False
        '
        'pbx18R
        '
        Me.pbx18R.Image = CType(resources.GetObject("pbx18R.Image"), System.Drawing.Image)
        Me.pbx18R.Location = New System.Drawing.Point(229, 432)
        Me.pbx18R.Name = "pbx18R"
        Me.pbx18R.Size = New System.Drawing.Size(70, 82)
        Me.pbx18R.TabIndex = 21
        Me.pbx18R.TabStop = False
        Me.pbx18R.Visible = False
        '
        'pbx60S
        '
        Me.pbx60S.Image = CType(resources.GetObject("pbx60S.Image"), System.Drawing.Image)
        Me.pbx60S.InitialImage = CType(resources.GetObject("pbx60S.InitialImage"), System.Drawing.Image)
        Me.pbx60S.Location = New System.Drawing.Point(142, 432)
        Me.pbx60S.Name = "pbx60S"
        Me.pbx60S.Size = New System.Drawing.Size(70, 82)
        Me.pbx60S.TabIndex = 20
        Me.pbx60S.TabStop = False
        Me.pbx60S.Visible = False
        '
        'pbx60R
        '
        Me.pbx60R.Image = CType(resources.GetObject("pbx60R.Image"), System.Drawing.Image)
        Me.pbx60R.Location = New System.Drawing.Point(57, 432)
        Me.pbx60R.Name = "pbx60R"
        Me.pbx60R.Size = New System.Drawing.Size(70, 82)
        Me.pbx60R.TabIndex = 19
        Me.pbx60R.TabStop = False
        Me.pbx60R.Visible = False
        '
        'pbxSaveImage
        '
        Me.pbxSaveImage.Location = New System.Drawing.Point(69, 96)
        Me.pbxSaveImage.Name = "pbxSaveImage"
        Me.pbxSaveImage.Size = New System.Drawing.Size(70, 82)
        Me.pbxSaveImage.TabIndex = 18
        Me.pbxSaveImage.TabStop = False
        Me.pbxSaveImage.Visible = False
        '
        'pbxMonitor
        '
        Me.pbxMonitor.BackColor = System.Drawing.Color.Black
        Me.pbxMonitor.ErrorImage = Nothing
        Me.pbxMonitor.InitialImage = Nothing
        Me.pbxMonitor.Location = New System.Drawing.Point(10, 5)
        Me.pbxMonitor.Name = "pbxMonitor"
        Me.pbxMonitor.Size = New System.Drawing.Size(421, 585)
        Me.pbxMonitor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMonitor.TabIndex = 17
        Me.pbxMonitor.TabStop = False
        '
        'lblMonitor
        '
        Me.lblMonitor.BackColor = System.Drawing.Color.Black
        Me.lblMonitor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMonitor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMonitor.Location = New System.Drawing.Point(0, 0)
        Me.lblMonitor.Name = "lblMonitor"
        Me.lblMonitor.Size = New System.Drawing.Size(466, 645)
        Me.lblMonitor.TabIndex = 16
        '
        'pnlMenuRight
        '
        Me.pnlMenuRight.Controls.Add(Me.pnlScreenCopy)
        Me.pnlMenuRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlMenuRight.Location = New System.Drawing.Point(629, 3)
        Me.pnlMenuRight.Name = "pnlMenuRight"
        Me.pnlMenuRight.Size = New System.Drawing.Size(372, 645)
        Me.pnlMenuRight.TabIndex = 2
        '
        'pnlScreenCopy
        '
        Me.pnlScreenCopy.AutoScroll = True
        Me.pnlScreenCopy.BackColor = System.Drawing.Color.Silver
        Me.pnlScreenCopy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS36)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS37)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS38)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS39)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS40)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS35)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS31)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS33)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS29)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS27)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS34)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS32)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS30)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS28)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS26)
        Me.pnlScreenCopy.Controls.Add(Me.pbxHelpEng)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS21)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS22)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS23)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS24)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS25)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS20)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS16)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS18)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS14)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS12)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS19)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS10)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS17)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS08)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS06)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS04)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS02)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS15)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS13)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS11)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS09)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS07)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS05)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS03)
        Me.pnlScreenCopy.Controls.Add(Me.pbxMS01)
        Me.pnlScreenCopy.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlScreenCopy.Location = New System.Drawing.Point(2, 0)
        Me.pnlScreenCopy.Name = "pnlScreenCopy"
        Me.pnlScreenCopy.Size = New System.Drawing.Size(370, 645)
        Me.pnlScreenCopy.TabIndex = 52
        '
        'pbxMS36
        '
        Me.pbxMS36.BackColor = System.Drawing.Color.Black
        Me.pbxMS36.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS36.Location = New System.Drawing.Point(1, 679)
        Me.pbxMS36.Name = "pbxMS36"
        Me.pbxMS36.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS36.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS36.TabIndex = 55
        Me.pbxMS36.TabStop = False
        Me.pbxMS36.Tag = "36"
        Me.pbxMS36.Visible = False
        '
        'pbxMS37
        '
        Me.pbxMS37.BackColor = System.Drawing.Color.Black
        Me.pbxMS37.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS37.Location = New System.Drawing.Point(74, 679)
        Me.pbxMS37.Name = "pbxMS37"
        Me.pbxMS37.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS37.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS37.TabIndex = 57
        Me.pbxMS37.TabStop = False
        Me.pbxMS37.Tag = "37"
        Me.pbxMS37.Visible = False
        '
        'pbxMS38
        '
        Me.pbxMS38.BackColor = System.Drawing.Color.Black
        Me.pbxMS38.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS38.Location = New System.Drawing.Point(147, 679)
        Me.pbxMS38.Name = "pbxMS38"
        Me.pbxMS38.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS38.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS38.TabIndex = 56
        Me.pbxMS38.TabStop = False
        Me.pbxMS38.Tag = "38"
        Me.pbxMS38.Visible = False
        '
        'pbxMS39
        '
        Me.pbxMS39.BackColor = System.Drawing.Color.Black
        Me.pbxMS39.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS39.Location = New System.Drawing.Point(220, 679)
        Me.pbxMS39.Name = "pbxMS39"
        Me.pbxMS39.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS39.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS39.TabIndex = 58
        Me.pbxMS39.TabStop = False
        Me.pbxMS39.Tag = "39"
        Me.pbxMS39.Visible = False
        '
        'pbxMS40
        '
        Me.pbxMS40.BackColor = System.Drawing.Color.Black
        Me.pbxMS40.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS40.Location = New System.Drawing.Point(293, 679)
        Me.pbxMS40.Name = "pbxMS40"
        Me.pbxMS40.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS40.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS40.TabIndex = 59
        Me.pbxMS40.TabStop = False
        Me.pbxMS40.Tag = "40"
        Me.pbxMS40.Visible = False
        '
        'pbxMS35
        '
        Me.pbxMS35.BackColor = System.Drawing.Color.Black
        Me.pbxMS35.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS35.Location = New System.Drawing.Point(293, 582)
        Me.pbxMS35.Name = "pbxMS35"
        Me.pbxMS35.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS35.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS35.TabIndex = 54
        Me.pbxMS35.TabStop = False
        Me.pbxMS35.Tag = "35"
        Me.pbxMS35.Visible = False
        '
        'pbxMS31
        '
        Me.pbxMS31.BackColor = System.Drawing.Color.Black
        Me.pbxMS31.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS31.Location = New System.Drawing.Point(1, 582)
        Me.pbxMS31.Name = "pbxMS31"
        Me.pbxMS31.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS31.TabIndex = 50
        Me.pbxMS31.TabStop = False
        Me.pbxMS31.Tag = "31"
        Me.pbxMS31.Visible = False
        '
        'pbxMS33
        '
        Me.pbxMS33.BackColor = System.Drawing.Color.Black
        Me.pbxMS33.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS33.Location = New System.Drawing.Point(147, 582)
        Me.pbxMS33.Name = "pbxMS33"
        Me.pbxMS33.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS33.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS33.TabIndex = 53
        Me.pbxMS33.TabStop = False
        Me.pbxMS33.Tag = "33"
        Me.pbxMS33.Visible = False
        '
        'pbxMS29
        '
        Me.pbxMS29.BackColor = System.Drawing.Color.Black
        Me.pbxMS29.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS29.Location = New System.Drawing.Point(220, 485)
        Me.pbxMS29.Name = "pbxMS29"
        Me.pbxMS29.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS29.TabIndex = 49
        Me.pbxMS29.TabStop = False
        Me.pbxMS29.Tag = "29"
        Me.pbxMS29.Visible = False
        '
        'pbxMS27
        '
        Me.pbxMS27.BackColor = System.Drawing.Color.Black
        Me.pbxMS27.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS27.Location = New System.Drawing.Point(74, 485)
        Me.pbxMS27.Name = "pbxMS27"
        Me.pbxMS27.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS27.TabIndex = 48
        Me.pbxMS27.TabStop = False
        Me.pbxMS27.Tag = "27"
        Me.pbxMS27.Visible = False
        '
        'pbxMS34
        '
        Me.pbxMS34.BackColor = System.Drawing.Color.Black
        Me.pbxMS34.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS34.Location = New System.Drawing.Point(220, 582)
        Me.pbxMS34.Name = "pbxMS34"
        Me.pbxMS34.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS34.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS34.TabIndex = 52
        Me.pbxMS34.TabStop = False
        Me.pbxMS34.Tag = "34"
        Me.pbxMS34.Visible = False
        '
        'pbxMS32
        '
        Me.pbxMS32.BackColor = System.Drawing.Color.Black
        Me.pbxMS32.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS32.Location = New System.Drawing.Point(74, 582)
        Me.pbxMS32.Name = "pbxMS32"
        Me.pbxMS32.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS32.TabIndex = 51
        Me.pbxMS32.TabStop = False
        Me.pbxMS32.Tag = "32"
        Me.pbxMS32.Visible = False
        '
        'pbxMS30
        '
        Me.pbxMS30.BackColor = System.Drawing.Color.Black
        Me.pbxMS30.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS30.Location = New System.Drawing.Point(293, 485)
        Me.pbxMS30.Name = "pbxMS30"
        Me.pbxMS30.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS30.TabIndex = 47
        Me.pbxMS30.TabStop = False
        Me.pbxMS30.Tag = "30"
        Me.pbxMS30.Visible = False
        '
        'pbxMS28
        '
        Me.pbxMS28.BackColor = System.Drawing.Color.Black
        Me.pbxMS28.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS28.Location = New System.Drawing.Point(147, 485)
        Me.pbxMS28.Name = "pbxMS28"
        Me.pbxMS28.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS28.TabIndex = 46
        Me.pbxMS28.TabStop = False
        Me.pbxMS28.Tag = "28"
        Me.pbxMS28.Visible = False
        '
        'pbxMS26
        '
        Me.pbxMS26.BackColor = System.Drawing.Color.Black
        Me.pbxMS26.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS26.Location = New System.Drawing.Point(1, 485)
        Me.pbxMS26.Name = "pbxMS26"
        Me.pbxMS26.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS26.TabIndex = 45
        Me.pbxMS26.TabStop = False
        Me.pbxMS26.Tag = "26"
        Me.pbxMS26.Visible = False
        '
        'pbxHelpEng
        '
        Me.pbxHelpEng.BackColor = System.Drawing.Color.Black
        Me.pbxHelpEng.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbxHelpEng.Image = CType(resources.GetObject("pbxHelpEng.Image"), System.Drawing.Image)
        Me.pbxHelpEng.Location = New System.Drawing.Point(0, 775)
        Me.pbxHelpEng.Name = "pbxHelpEng"
        Me.pbxHelpEng.Size = New System.Drawing.Size(365, 96)
        Me.pbxHelpEng.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxHelpEng.TabIndex = 44
        Me.pbxHelpEng.TabStop = False
        Me.pbxHelpEng.Tag = "21"
        '
        'pbxMS21
        '
        Me.pbxMS21.BackColor = System.Drawing.Color.Black
        Me.pbxMS21.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS21.Location = New System.Drawing.Point(1, 388)
        Me.pbxMS21.Name = "pbxMS21"
        Me.pbxMS21.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS21.TabIndex = 39
        Me.pbxMS21.TabStop = False
        Me.pbxMS21.Tag = "21"
        '
        'pbxMS22
        '
        Me.pbxMS22.BackColor = System.Drawing.Color.Black
        Me.pbxMS22.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS22.Location = New System.Drawing.Point(74, 388)
        Me.pbxMS22.Name = "pbxMS22"
        Me.pbxMS22.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS22.TabIndex = 41
        Me.pbxMS22.TabStop = False
        Me.pbxMS22.Tag = "22"
        '
        'pbxMS23
        '
        Me.pbxMS23.BackColor = System.Drawing.Color.Black
        Me.pbxMS23.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS23.Location = New System.Drawing.Point(147, 388)
        Me.pbxMS23.Name = "pbxMS23"
        Me.pbxMS23.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS23.TabIndex = 40
        Me.pbxMS23.TabStop = False
        Me.pbxMS23.Tag = "23"
        '
        'pbxMS24
        '
        Me.pbxMS24.BackColor = System.Drawing.Color.Black
        Me.pbxMS24.ContextMenuStrip = Me.cmnBitmap
        Me.pbxMS24.Location = New System.Drawing.Point(220, 388)
        Me.pbxMS24.Name = "pbxMS24"
        Me.pbxMS24.Size = New System.Drawing.Size(72, 96)
        Me.pbxMS24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbxMS24.TabIndex = 42
        Me.pbxMS24.TabStop = False
        Me.pbxMS24.Tag = "24"
        '
        'pbxMS25
        '
        Me.pbxMS25.BackColor = System.Drawing.Color.Black
        Me.pbxMS25.ContextMenuStrip = Me.cmnBitmap
        InitializeMonitorAndMemory()
        InitializeMemoryAndSettings()
        InitializeSettingsAndErrorReport()
        InitializeErrorReportAndUpgrade()
        InitializeMenusTimersAndStatusBar()
    End Sub
End Class
