Partial Class fmEvraLin
    Inherits System.Windows.Forms.Form

    'NOTE: 以下程序是 Windows Form 設計工具所需要的
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fmEvraLin))
        Me.pnlTop = New System.Windows.Forms.Panel
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblProgID = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.cmdUpdateExe = New System.Windows.Forms.Button
        Me.pnlBottom = New System.Windows.Forms.Panel
        Me.lblMsg = New System.Windows.Forms.Label
        Me.lblMode = New System.Windows.Forms.Label
        Me.cmdExit = New System.Windows.Forms.Button
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.tabPage = New System.Windows.Forms.TabControl
        Me.pag0 = New System.Windows.Forms.TabPage
        Me.cmdAnyDesk = New System.Windows.Forms.Button
        Me.cmdIDDBX = New System.Windows.Forms.Button
        Me.cmdSetupTV6 = New System.Windows.Forms.Button
        Me.cmdCC1212 = New System.Windows.Forms.Button
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.cmdRounter = New System.Windows.Forms.Button
        Me.cmdAPKit = New System.Windows.Forms.Button
        Me.cmdPrinter = New System.Windows.Forms.Button
        Me.cmdNet = New System.Windows.Forms.Button
        Me.cmdInitCheck = New System.Windows.Forms.Button
        Me.cmdBK0001 = New System.Windows.Forms.Button
        Me.txtP0 = New System.Windows.Forms.TextBox
        Me.pag1 = New System.Windows.Forms.TabPage
        Me.cmdUpdateBK35 = New System.Windows.Forms.Button
        Me.cmdUpdateAP7EXE = New System.Windows.Forms.Button
        Me.cmdUpdateAP03 = New System.Windows.Forms.Button
        Me.cmdAMOCFTP = New System.Windows.Forms.Button
        Me.cmdSQLTest = New System.Windows.Forms.Button
        Me.cmdCheckInstallAP = New System.Windows.Forms.Button
        Me.txtP1 = New System.Windows.Forms.TextBox
        Me.pag2 = New System.Windows.Forms.TabPage
        Me.cmdProcessRunning = New System.Windows.Forms.Button
        Me.txtInputCMD = New System.Windows.Forms.Button
        Me.cmdCMD = New System.Windows.Forms.Button
        Me.cmdRun = New System.Windows.Forms.Button
        Me.txtCMD = New System.Windows.Forms.TextBox
        Me.txtP2 = New System.Windows.Forms.TextBox
        Me.lstCMD = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.pag3 = New System.Windows.Forms.TabPage
        Me.cmdDiskMgmt = New System.Windows.Forms.Button
        Me.cmdSQLserverLog = New System.Windows.Forms.Button
        Me.cmdSpoolerClear = New System.Windows.Forms.Button
        Me.cmdSpoolerSrart = New System.Windows.Forms.Button
        Me.cmdSpoolerStop = New System.Windows.Forms.Button
        Me.cmdAddServer2Domain = New System.Windows.Forms.Button
        Me.cmdNetplwiz = New System.Windows.Forms.Button
        Me.cmdSQLmangr = New System.Windows.Forms.Button
        Me.cmdTaskMgr = New System.Windows.Forms.Button
        Me.cmdControl = New System.Windows.Forms.Button
        Me.cmdOpenBK35 = New System.Windows.Forms.Button
        Me.cmdOpenBakPath = New System.Windows.Forms.Button
        Me.cmdUDLTest = New System.Windows.Forms.Button
        Me.cmdOpenStartUp = New System.Windows.Forms.Button
        Me.cmdINIFile = New System.Windows.Forms.Button
        Me.cmdTestFTP = New System.Windows.Forms.Button
        Me.cmdTelnet = New System.Windows.Forms.Button
        Me.txtPort = New System.Windows.Forms.TextBox
        Me.txtPOSServer = New System.Windows.Forms.TextBox
        Me.txtFTP = New System.Windows.Forms.TextBox
        Me.txtP3 = New System.Windows.Forms.TextBox
        Me.lblPort = New System.Windows.Forms.Label
        Me.cmdMSconfig = New System.Windows.Forms.Button
        Me.cmdGPedit = New System.Windows.Forms.Button
        Me.cmdPOSserver = New System.Windows.Forms.Button
        Me.lblPOSServer = New System.Windows.Forms.Label
        Me.cmdFTPTestCMD = New System.Windows.Forms.Button
        Me.lblFTPHost = New System.Windows.Forms.Label
        Me.cmdFile = New System.Windows.Forms.Button
        Me.cmdViewFile = New System.Windows.Forms.Button
        Me.cboLog = New System.Windows.Forms.ComboBox
        Me.pag4 = New System.Windows.Forms.TabPage
        Me.cmdFixIP101 = New System.Windows.Forms.Button
        Me.cmdPrinterReg = New System.Windows.Forms.Button
        Me.cmdViewReg = New System.Windows.Forms.Button
        Me.cmdLoadReg = New System.Windows.Forms.Button
        Me.cmdSaveReg = New System.Windows.Forms.Button
        Me.txtP4 = New System.Windows.Forms.TextBox
        Me.pag5 = New System.Windows.Forms.TabPage
        Me.cmdPosRob = New System.Windows.Forms.Button
        Me.cmdRemoveVNCService = New System.Windows.Forms.Button
        Me.pnlCallOut = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCallOutID = New System.Windows.Forms.TextBox
        Me.cmdSelect = New System.Windows.Forms.Button
        Me.cmdConnectCust = New System.Windows.Forms.Button
        Me.cmdUninstallVNC = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdNum8 = New System.Windows.Forms.Button
        Me.cmdNum9 = New System.Windows.Forms.Button
        Me.cmdNumClear = New System.Windows.Forms.Button
        Me.cmdNum0 = New System.Windows.Forms.Button
        Me.cmdNum7 = New System.Windows.Forms.Button
        Me.cmdNum1 = New System.Windows.Forms.Button
        Me.cmdNum6 = New System.Windows.Forms.Button
        Me.cmdNum2 = New System.Windows.Forms.Button
        Me.cmdNum5 = New System.Windows.Forms.Button
        Me.cmdBack = New System.Windows.Forms.Button
        Me.cmdNum4 = New System.Windows.Forms.Button
        Me.cmdNum3 = New System.Windows.Forms.Button
        Me.cmdSwitchRepeater = New System.Windows.Forms.Button
        Me.chkCallOut = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmdGenID = New System.Windows.Forms.Button
        Me.chkAutoConnect = New System.Windows.Forms.CheckBox
        Me.lblIDrange = New System.Windows.Forms.Label
        Me.cmdInstallVNCservice = New System.Windows.Forms.Button
        Me.txtRepeater = New System.Windows.Forms.TextBox
        Me.txtVNC_ID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdConnectVNC = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.pag6 = New System.Windows.Forms.TabPage
        Me.cmdDrawerPortTest = New System.Windows.Forms.Button
        Me.cmdTMTest = New System.Windows.Forms.Button
        Me.cmdPrintTK48x32 = New System.Windows.Forms.Button
        Me.cmdTSCLibTest = New System.Windows.Forms.Button
        Me.cmdPrintPicTest = New System.Windows.Forms.Button
        Me.testPageMode = New System.Windows.Forms.Button
        Me.cmdPrintTest = New System.Windows.Forms.Button
        Me.cmdInvETest = New System.Windows.Forms.Button
        Me.cmdLoadBin = New System.Windows.Forms.Button
        Me.cboPrinter = New System.Windows.Forms.ComboBox
        Me.cmdSetIP = New System.Windows.Forms.Button
        Me.cmdPrtName = New System.Windows.Forms.Button
        Me.cmdSetPort = New System.Windows.Forms.Button
        Me.cmdPrintTest2 = New System.Windows.Forms.Button
        Me.cmdTestTM = New System.Windows.Forms.Button
        Me.pag7 = New System.Windows.Forms.TabPage
        Me.cmdSoundTest = New System.Windows.Forms.Button
        Me.cmdDI_166 = New System.Windows.Forms.Button
        Me.cmdTest1777_3504 = New System.Windows.Forms.Button
        Me.cmdTestAP7Mail = New System.Windows.Forms.Button
        Me.cmdTestServAP7 = New System.Windows.Forms.Button
        Me.cmdTestAR2 = New System.Windows.Forms.Button
        Me.cmdHangUpUCard = New System.Windows.Forms.Button
        Me.cmdDialUCard = New System.Windows.Forms.Button
        Me.txtTestSite = New System.Windows.Forms.TextBox
        Me.txtOut = New System.Windows.Forms.TextBox
        Me.cmdTestFlytechBM = New System.Windows.Forms.Button
        Me.cmdAttachFile = New System.Windows.Forms.Button
        Me.txtAttachFile = New System.Windows.Forms.TextBox
        Me.txtSMTPpwd = New System.Windows.Forms.TextBox
        Me.cmdSMTPpwd = New System.Windows.Forms.Button
        Me.cmdSetSMTP = New System.Windows.Forms.Button
        Me.txtSMTPLogin = New System.Windows.Forms.TextBox
        Me.cmdTestMail = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.cmdUpdateBHQ = New System.Windows.Forms.Button
        Me.pnlTop.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.tabPage.SuspendLayout()
        Me.pag0.SuspendLayout()
        Me.pag1.SuspendLayout()
        Me.pag2.SuspendLayout()
        Me.pag3.SuspendLayout()
        Me.pag4.SuspendLayout()
        Me.pag5.SuspendLayout()
        Me.pnlCallOut.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pag6.SuspendLayout()
        Me.pag7.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.lblDate)
        Me.pnlTop.Controls.Add(Me.lblProgID)
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Controls.Add(Me.cmdUpdateExe)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(790, 40)
        Me.pnlTop.TabIndex = 3
        '
        'lblDate
        '
        Me.lblDate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDate.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(643, 6)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(146, 26)
        Me.lblDate.TabIndex = 2
        Me.lblDate.Text = "2014-09-11"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgID
        '
        Me.lblProgID.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblProgID.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgID.Location = New System.Drawing.Point(12, 9)
        Me.lblProgID.Name = "lblProgID"
        Me.lblProgID.Size = New System.Drawing.Size(128, 26)
        Me.lblProgID.TabIndex = 1
        Me.lblProgID.Text = "lblProgID"
        Me.lblProgID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(250, 5)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(300, 35)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "lblTitle"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdUpdateExe
        '
        Me.cmdUpdateExe.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdUpdateExe.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdUpdateExe.Location = New System.Drawing.Point(146, 5)
        Me.cmdUpdateExe.Name = "cmdUpdateExe"
        Me.cmdUpdateExe.Size = New System.Drawing.Size(84, 35)
        Me.cmdUpdateExe.TabIndex = 0
        Me.cmdUpdateExe.Text = "版本更新"
        Me.cmdUpdateExe.UseVisualStyleBackColor = False
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBottom.Controls.Add(Me.lblMsg)
        Me.pnlBottom.Controls.Add(Me.lblMode)
        Me.pnlBottom.Controls.Add(Me.cmdExit)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 560)
        Me.pnlBottom.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(790, 41)
        Me.pnlBottom.TabIndex = 4
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMsg.Location = New System.Drawing.Point(145, 3)
        Me.lblMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(511, 35)
        Me.lblMsg.TabIndex = 12
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMode
        '
        Me.lblMode.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMode.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(9, 9)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(130, 26)
        Me.lblMode.TabIndex = 11
        Me.lblMode.Text = "lblMode"
        Me.lblMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(674, 0)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(108, 35)
        Me.cmdExit.TabIndex = 10
        Me.cmdExit.Text = "結束"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.Blue
        Me.pnlMain.Controls.Add(Me.tabPage)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 40)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Padding = New System.Windows.Forms.Padding(3)
        Me.pnlMain.Size = New System.Drawing.Size(790, 520)
        Me.pnlMain.TabIndex = 5
        '
        'tabPage
        '
        Me.tabPage.Controls.Add(Me.pag0)
        Me.tabPage.Controls.Add(Me.pag1)
        Me.tabPage.Controls.Add(Me.pag2)
        Me.tabPage.Controls.Add(Me.pag3)
        Me.tabPage.Controls.Add(Me.pag4)
        Me.tabPage.Controls.Add(Me.pag5)
        Me.tabPage.Controls.Add(Me.pag6)
        Me.tabPage.Controls.Add(Me.pag7)
        Me.tabPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabPage.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.tabPage.Location = New System.Drawing.Point(3, 3)
        Me.tabPage.Multiline = True
        Me.tabPage.Name = "tabPage"
        Me.tabPage.Padding = New System.Drawing.Point(6, 8)
        Me.tabPage.SelectedIndex = 0
        Me.tabPage.Size = New System.Drawing.Size(784, 514)
        Me.tabPage.TabIndex = 0
        '
        'pag0
        '
        Me.pag0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pag0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pag0.Controls.Add(Me.cmdAnyDesk)
        Me.pag0.Controls.Add(Me.cmdIDDBX)
        Me.pag0.Controls.Add(Me.cmdSetupTV6)
        Me.pag0.Controls.Add(Me.cmdCC1212)
        Me.pag0.Controls.Add(Me.cmdDownload)
        Me.pag0.Controls.Add(Me.cmdRounter)
        Me.pag0.Controls.Add(Me.cmdAPKit)
        Me.pag0.Controls.Add(Me.cmdPrinter)
        Me.pag0.Controls.Add(Me.cmdNet)
        Me.pag0.Controls.Add(Me.cmdInitCheck)
        Me.pag0.Controls.Add(Me.cmdBK0001)
        Me.pag0.Controls.Add(Me.txtP0)
        Me.pag0.Location = New System.Drawing.Point(4, 38)
        Me.pag0.Name = "pag0"
        Me.pag0.Padding = New System.Windows.Forms.Padding(3)
        Me.pag0.Size = New System.Drawing.Size(776, 472)
        Me.pag0.TabIndex = 0
        Me.pag0.Tag = ""
        Me.pag0.Text = "基本作業"
        '
        'cmdAnyDesk
        '
        Me.cmdAnyDesk.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdAnyDesk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAnyDesk.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdAnyDesk.Location = New System.Drawing.Point(661, 186)
        Me.cmdAnyDesk.Name = "cmdAnyDesk"
        Me.cmdAnyDesk.Size = New System.Drawing.Size(107, 34)
        Me.cmdAnyDesk.TabIndex = 42
        Me.cmdAnyDesk.Text = "AnyDesk"
        Me.cmdAnyDesk.UseVisualStyleBackColor = False
        '
        'cmdIDDBX
        '
        Me.cmdIDDBX.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdIDDBX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdIDDBX.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdIDDBX.Location = New System.Drawing.Point(661, 348)
        Me.cmdIDDBX.Name = "cmdIDDBX"
        Me.cmdIDDBX.Size = New System.Drawing.Size(107, 37)
        Me.cmdIDDBX.TabIndex = 41
        Me.cmdIDDBX.Text = "安裝IDDBX"
        Me.cmdIDDBX.UseVisualStyleBackColor = False
        '
        'cmdSetupTV6
        '
        Me.cmdSetupTV6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdSetupTV6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSetupTV6.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdSetupTV6.Location = New System.Drawing.Point(661, 266)
        Me.cmdSetupTV6.Name = "cmdSetupTV6"
        Me.cmdSetupTV6.Size = New System.Drawing.Size(107, 34)
        Me.cmdSetupTV6.TabIndex = 40
        Me.cmdSetupTV6.Text = "葆光TV12"
        Me.cmdSetupTV6.UseVisualStyleBackColor = False
        '
        'cmdCC1212
        '
        Me.cmdCC1212.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdCC1212.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCC1212.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdCC1212.Location = New System.Drawing.Point(661, 226)
        Me.cmdCC1212.Name = "cmdCC1212"
        Me.cmdCC1212.Size = New System.Drawing.Size(107, 37)
        Me.cmdCC1212.TabIndex = 21
        Me.cmdCC1212.Text = "安裝CC1212"
        Me.cmdCC1212.UseVisualStyleBackColor = False
        '
        'cmdDownload
        '
        Me.cmdDownload.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdDownload.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdDownload.Location = New System.Drawing.Point(661, 131)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(107, 38)
        Me.cmdDownload.TabIndex = 7
        Me.cmdDownload.Text = "葆光下載區"
        Me.cmdDownload.UseVisualStyleBackColor = False
        '
        'cmdRounter
        '
        Me.cmdRounter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdRounter.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdRounter.Location = New System.Drawing.Point(659, 86)
        Me.cmdRounter.Name = "cmdRounter"
        Me.cmdRounter.Size = New System.Drawing.Size(109, 34)
        Me.cmdRounter.TabIndex = 6
        Me.cmdRounter.Text = "設定分享器"
        Me.cmdRounter.UseVisualStyleBackColor = False
        '
        'cmdAPKit
        '
        Me.cmdAPKit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdAPKit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAPKit.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdAPKit.Location = New System.Drawing.Point(661, 306)
        Me.cmdAPKit.Name = "cmdAPKit"
        Me.cmdAPKit.Size = New System.Drawing.Size(107, 37)
        Me.cmdAPKit.TabIndex = 20
        Me.cmdAPKit.Text = "安裝APKit"
        Me.cmdAPKit.UseVisualStyleBackColor = False
        '
        'cmdPrinter
        '
        Me.cmdPrinter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPrinter.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdPrinter.Location = New System.Drawing.Point(659, 6)
        Me.cmdPrinter.Name = "cmdPrinter"
        Me.cmdPrinter.Size = New System.Drawing.Size(109, 34)
        Me.cmdPrinter.TabIndex = 4
        Me.cmdPrinter.Text = "檢查印表機"
        Me.cmdPrinter.UseVisualStyleBackColor = False
        '
        'cmdNet
        '
        Me.cmdNet.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdNet.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdNet.Location = New System.Drawing.Point(659, 46)
        Me.cmdNet.Name = "cmdNet"
        Me.cmdNet.Size = New System.Drawing.Size(109, 34)
        Me.cmdNet.TabIndex = 5
        Me.cmdNet.Text = "網路環境"
        Me.cmdNet.UseVisualStyleBackColor = False
        '
        'cmdInitCheck
        '
        Me.cmdInitCheck.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdInitCheck.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdInitCheck.Location = New System.Drawing.Point(659, 408)
        Me.cmdInitCheck.Name = "cmdInitCheck"
        Me.cmdInitCheck.Size = New System.Drawing.Size(109, 38)
        Me.cmdInitCheck.TabIndex = 3
        Me.cmdInitCheck.Text = "基本檢查"
        Me.cmdInitCheck.UseVisualStyleBackColor = False
        '
        'cmdBK0001
        '
        Me.cmdBK0001.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdBK0001.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdBK0001.Location = New System.Drawing.Point(656, 364)
        Me.cmdBK0001.Name = "cmdBK0001"
        Me.cmdBK0001.Size = New System.Drawing.Size(109, 38)
        Me.cmdBK0001.TabIndex = 2
        Me.cmdBK0001.Text = "本機設定"
        Me.cmdBK0001.UseVisualStyleBackColor = False
        Me.cmdBK0001.Visible = False
        '
        'txtP0
        '
        Me.txtP0.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP0.Location = New System.Drawing.Point(7, 6)
        Me.txtP0.Multiline = True
        Me.txtP0.Name = "txtP0"
        Me.txtP0.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtP0.Size = New System.Drawing.Size(646, 456)
        Me.txtP0.TabIndex = 1
        '
        'pag1
        '
        Me.pag1.BackColor = System.Drawing.Color.Blue
        Me.pag1.Controls.Add(Me.cmdUpdateBHQ)
        Me.pag1.Controls.Add(Me.cmdUpdateBK35)
        Me.pag1.Controls.Add(Me.cmdUpdateAP7EXE)
        Me.pag1.Controls.Add(Me.cmdUpdateAP03)
        Me.pag1.Controls.Add(Me.cmdAMOCFTP)
        Me.pag1.Controls.Add(Me.cmdSQLTest)
        Me.pag1.Controls.Add(Me.cmdCheckInstallAP)
        Me.pag1.Controls.Add(Me.txtP1)
        Me.pag1.Location = New System.Drawing.Point(4, 38)
        Me.pag1.Name = "pag1"
        Me.pag1.Size = New System.Drawing.Size(776, 472)
        Me.pag1.TabIndex = 4
        Me.pag1.Text = "程式更新"
        '
        'cmdUpdateBK35
        '
        Me.cmdUpdateBK35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdUpdateBK35.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdUpdateBK35.Location = New System.Drawing.Point(599, 62)
        Me.cmdUpdateBK35.Name = "cmdUpdateBK35"
        Me.cmdUpdateBK35.Size = New System.Drawing.Size(131, 42)
        Me.cmdUpdateBK35.TabIndex = 19
        Me.cmdUpdateBK35.Text = "更新BK35程式"
        Me.cmdUpdateBK35.UseVisualStyleBackColor = False
        '
        'cmdUpdateAP7EXE
        '
        Me.cmdUpdateAP7EXE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdUpdateAP7EXE.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdUpdateAP7EXE.Location = New System.Drawing.Point(609, 261)
        Me.cmdUpdateAP7EXE.Name = "cmdUpdateAP7EXE"
        Me.cmdUpdateAP7EXE.Size = New System.Drawing.Size(131, 44)
        Me.cmdUpdateAP7EXE.TabIndex = 18
        Me.cmdUpdateAP7EXE.Text = "更新AP7程式"
        Me.cmdUpdateAP7EXE.UseVisualStyleBackColor = False
        Me.cmdUpdateAP7EXE.Visible = False
        '
        'cmdUpdateAP03
        '
        Me.cmdUpdateAP03.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdUpdateAP03.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdUpdateAP03.Location = New System.Drawing.Point(640, 378)
        Me.cmdUpdateAP03.Name = "cmdUpdateAP03"
        Me.cmdUpdateAP03.Size = New System.Drawing.Size(109, 38)
        Me.cmdUpdateAP03.TabIndex = 17
        Me.cmdUpdateAP03.Text = "更新AP03"
        Me.cmdUpdateAP03.UseVisualStyleBackColor = False
        Me.cmdUpdateAP03.Visible = False
        '
        'cmdAMOCFTP
        '
        Me.cmdAMOCFTP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdAMOCFTP.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdAMOCFTP.Location = New System.Drawing.Point(640, 323)
        Me.cmdAMOCFTP.Name = "cmdAMOCFTP"
        Me.cmdAMOCFTP.Size = New System.Drawing.Size(109, 49)
        Me.cmdAMOCFTP.TabIndex = 15
        Me.cmdAMOCFTP.Text = "無線點餐服務檢查"
        Me.cmdAMOCFTP.UseVisualStyleBackColor = False
        Me.cmdAMOCFTP.Visible = False
        '
        'cmdSQLTest
        '
        Me.cmdSQLTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdSQLTest.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdSQLTest.Location = New System.Drawing.Point(649, 218)
        Me.cmdSQLTest.Name = "cmdSQLTest"
        Me.cmdSQLTest.Size = New System.Drawing.Size(109, 37)
        Me.cmdSQLTest.TabIndex = 14
        Me.cmdSQLTest.Text = "數據庫檢查"
        Me.cmdSQLTest.UseVisualStyleBackColor = False
        Me.cmdSQLTest.Visible = False
        '
        'cmdCheckInstallAP
        '
        Me.cmdCheckInstallAP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdCheckInstallAP.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdCheckInstallAP.Location = New System.Drawing.Point(649, 175)
        Me.cmdCheckInstallAP.Name = "cmdCheckInstallAP"
        Me.cmdCheckInstallAP.Size = New System.Drawing.Size(109, 37)
        Me.cmdCheckInstallAP.TabIndex = 8
        Me.cmdCheckInstallAP.Text = "檢查啟動程式"
        Me.cmdCheckInstallAP.UseVisualStyleBackColor = False
        Me.cmdCheckInstallAP.Visible = False
        '
        'txtP1
        '
        Me.txtP1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP1.Location = New System.Drawing.Point(9, 28)
        Me.txtP1.Multiline = True
        Me.txtP1.Name = "txtP1"
        Me.txtP1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtP1.Size = New System.Drawing.Size(564, 422)
        Me.txtP1.TabIndex = 2
        '
        'pag2
        '
        Me.pag2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pag2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pag2.Controls.Add(Me.cmdProcessRunning)
        Me.pag2.Controls.Add(Me.txtInputCMD)
        Me.pag2.Controls.Add(Me.cmdCMD)
        Me.pag2.Controls.Add(Me.cmdRun)
        Me.pag2.Controls.Add(Me.txtCMD)
        Me.pag2.Controls.Add(Me.txtP2)
        Me.pag2.Controls.Add(Me.lstCMD)
        Me.pag2.Controls.Add(Me.Label3)
        Me.pag2.Location = New System.Drawing.Point(4, 38)
        Me.pag2.Name = "pag2"
        Me.pag2.Padding = New System.Windows.Forms.Padding(3)
        Me.pag2.Size = New System.Drawing.Size(776, 472)
        Me.pag2.TabIndex = 1
        Me.pag2.Text = "常用指令"
        '
        'cmdProcessRunning
        '
        Me.cmdProcessRunning.BackColor = System.Drawing.Color.Yellow
        Me.cmdProcessRunning.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdProcessRunning.Location = New System.Drawing.Point(231, 77)
        Me.cmdProcessRunning.Name = "cmdProcessRunning"
        Me.cmdProcessRunning.Size = New System.Drawing.Size(127, 34)
        Me.cmdProcessRunning.TabIndex = 13
        Me.cmdProcessRunning.Text = "ProcessCheck"
        Me.cmdProcessRunning.UseVisualStyleBackColor = False
        '
        'txtInputCMD
        '
        Me.txtInputCMD.BackColor = System.Drawing.Color.Yellow
        Me.txtInputCMD.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtInputCMD.Location = New System.Drawing.Point(431, 77)
        Me.txtInputCMD.Name = "txtInputCMD"
        Me.txtInputCMD.Size = New System.Drawing.Size(121, 32)
        Me.txtInputCMD.TabIndex = 7
        Me.txtInputCMD.Text = "輸入指令"
        Me.txtInputCMD.UseVisualStyleBackColor = False
        '
        'cmdCMD
        '
        Me.cmdCMD.BackColor = System.Drawing.Color.Yellow
        Me.cmdCMD.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdCMD.Location = New System.Drawing.Point(609, 77)
        Me.cmdCMD.Name = "cmdCMD"
        Me.cmdCMD.Size = New System.Drawing.Size(121, 32)
        Me.cmdCMD.TabIndex = 6
        Me.cmdCMD.Text = "執行"
        Me.cmdCMD.UseVisualStyleBackColor = False
        '
        'cmdRun
        '
        Me.cmdRun.BackColor = System.Drawing.Color.Yellow
        Me.cmdRun.Location = New System.Drawing.Point(638, 434)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.Size = New System.Drawing.Size(65, 28)
        Me.cmdRun.TabIndex = 5
        Me.cmdRun.Text = "執行"
        Me.cmdRun.UseVisualStyleBackColor = False
        Me.cmdRun.Visible = False
        '
        'txtCMD
        '
        Me.txtCMD.Location = New System.Drawing.Point(231, 27)
        Me.txtCMD.Name = "txtCMD"
        Me.txtCMD.Size = New System.Drawing.Size(535, 30)
        Me.txtCMD.TabIndex = 4
        '
        'txtP2
        '
        Me.txtP2.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP2.Location = New System.Drawing.Point(231, 117)
        Me.txtP2.Multiline = True
        Me.txtP2.Name = "txtP2"
        Me.txtP2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtP2.Size = New System.Drawing.Size(528, 329)
        Me.txtP2.TabIndex = 2
        '
        'lstCMD
        '
        Me.lstCMD.FormattingEnabled = True
        Me.lstCMD.ItemHeight = 19
        Me.lstCMD.Location = New System.Drawing.Point(7, 15)
        Me.lstCMD.Name = "lstCMD"
        Me.lstCMD.Size = New System.Drawing.Size(207, 441)
        Me.lstCMD.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(228, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 26)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "  指令:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pag3
        '
        Me.pag3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pag3.Controls.Add(Me.cmdDiskMgmt)
        Me.pag3.Controls.Add(Me.cmdSQLserverLog)
        Me.pag3.Controls.Add(Me.cmdSpoolerClear)
        Me.pag3.Controls.Add(Me.cmdSpoolerSrart)
        Me.pag3.Controls.Add(Me.cmdSpoolerStop)
        Me.pag3.Controls.Add(Me.cmdAddServer2Domain)
        Me.pag3.Controls.Add(Me.cmdNetplwiz)
        Me.pag3.Controls.Add(Me.cmdSQLmangr)
        Me.pag3.Controls.Add(Me.cmdTaskMgr)
        Me.pag3.Controls.Add(Me.cmdControl)
        Me.pag3.Controls.Add(Me.cmdOpenBK35)
        Me.pag3.Controls.Add(Me.cmdOpenBakPath)
        Me.pag3.Controls.Add(Me.cmdUDLTest)
        Me.pag3.Controls.Add(Me.cmdOpenStartUp)
        Me.pag3.Controls.Add(Me.cmdINIFile)
        Me.pag3.Controls.Add(Me.cmdTestFTP)
        Me.pag3.Controls.Add(Me.cmdTelnet)
        Me.pag3.Controls.Add(Me.txtPort)
        Me.pag3.Controls.Add(Me.txtPOSServer)
        Me.pag3.Controls.Add(Me.txtFTP)
        Me.pag3.Controls.Add(Me.txtP3)
        Me.pag3.Controls.Add(Me.lblPort)
        Me.pag3.Controls.Add(Me.cmdMSconfig)
        Me.pag3.Controls.Add(Me.cmdGPedit)
        Me.pag3.Controls.Add(Me.cmdPOSserver)
        Me.pag3.Controls.Add(Me.lblPOSServer)
        Me.pag3.Controls.Add(Me.cmdFTPTestCMD)
        Me.pag3.Controls.Add(Me.lblFTPHost)
        Me.pag3.Controls.Add(Me.cmdFile)
        Me.pag3.Controls.Add(Me.cmdViewFile)
        Me.pag3.Controls.Add(Me.cboLog)
        Me.pag3.Location = New System.Drawing.Point(4, 38)
        Me.pag3.Name = "pag3"
        Me.pag3.Size = New System.Drawing.Size(776, 472)
        Me.pag3.TabIndex = 2
        Me.pag3.Text = "系統檢查"
        '
        'cmdDiskMgmt
        '
        Me.cmdDiskMgmt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdDiskMgmt.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdDiskMgmt.Location = New System.Drawing.Point(506, 276)
        Me.cmdDiskMgmt.Name = "cmdDiskMgmt"
        Me.cmdDiskMgmt.Size = New System.Drawing.Size(117, 51)
        Me.cmdDiskMgmt.TabIndex = 47
        Me.cmdDiskMgmt.Text = "磁碟機管理"
        Me.cmdDiskMgmt.UseVisualStyleBackColor = False
        '
        'cmdSQLserverLog
        '
        Me.cmdSQLserverLog.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSQLserverLog.Location = New System.Drawing.Point(372, 20)
        Me.cmdSQLserverLog.Name = "cmdSQLserverLog"
        Me.cmdSQLserverLog.Size = New System.Drawing.Size(258, 39)
        Me.cmdSQLserverLog.TabIndex = 46
        Me.cmdSQLserverLog.Text = "查看SQLServer啟動Log檔案"
        Me.cmdSQLserverLog.UseVisualStyleBackColor = False
        '
        'cmdSpoolerClear
        '
        Me.cmdSpoolerClear.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSpoolerClear.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdSpoolerClear.Location = New System.Drawing.Point(255, 276)
        Me.cmdSpoolerClear.Name = "cmdSpoolerClear"
        Me.cmdSpoolerClear.Size = New System.Drawing.Size(117, 51)
        Me.cmdSpoolerClear.TabIndex = 45
        Me.cmdSpoolerClear.Text = "清除Print Spooler 檔案"
        Me.cmdSpoolerClear.UseVisualStyleBackColor = False
        '
        'cmdSpoolerSrart
        '
        Me.cmdSpoolerSrart.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSpoolerSrart.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdSpoolerSrart.Location = New System.Drawing.Point(378, 276)
        Me.cmdSpoolerSrart.Name = "cmdSpoolerSrart"
        Me.cmdSpoolerSrart.Size = New System.Drawing.Size(117, 51)
        Me.cmdSpoolerSrart.TabIndex = 44
        Me.cmdSpoolerSrart.Text = "啟動Print Spooler"
        Me.cmdSpoolerSrart.UseVisualStyleBackColor = False
        '
        'cmdSpoolerStop
        '
        Me.cmdSpoolerStop.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSpoolerStop.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdSpoolerStop.Location = New System.Drawing.Point(132, 276)
        Me.cmdSpoolerStop.Name = "cmdSpoolerStop"
        Me.cmdSpoolerStop.Size = New System.Drawing.Size(117, 51)
        Me.cmdSpoolerStop.TabIndex = 43
        Me.cmdSpoolerStop.Text = "停止Print Spooler"
        Me.cmdSpoolerStop.UseVisualStyleBackColor = False
        '
        'cmdAddServer2Domain
        '
        Me.cmdAddServer2Domain.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdAddServer2Domain.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdAddServer2Domain.Location = New System.Drawing.Point(9, 276)
        Me.cmdAddServer2Domain.Name = "cmdAddServer2Domain"
        Me.cmdAddServer2Domain.Size = New System.Drawing.Size(117, 51)
        Me.cmdAddServer2Domain.TabIndex = 42
        Me.cmdAddServer2Domain.Text = "去除[無法確認發行者]訊息"
        Me.cmdAddServer2Domain.UseVisualStyleBackColor = False
        '
        'cmdNetplwiz
        '
        Me.cmdNetplwiz.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdNetplwiz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdNetplwiz.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNetplwiz.Location = New System.Drawing.Point(9, 204)
        Me.cmdNetplwiz.Name = "cmdNetplwiz"
        Me.cmdNetplwiz.Size = New System.Drawing.Size(117, 58)
        Me.cmdNetplwiz.TabIndex = 41
        Me.cmdNetplwiz.Text = "使用者帳號(netplwiz)"
        Me.cmdNetplwiz.UseVisualStyleBackColor = False
        '
        'cmdSQLmangr
        '
        Me.cmdSQLmangr.BackColor = System.Drawing.Color.Yellow
        Me.cmdSQLmangr.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdSQLmangr.Location = New System.Drawing.Point(640, 204)
        Me.cmdSQLmangr.Name = "cmdSQLmangr"
        Me.cmdSQLmangr.Size = New System.Drawing.Size(122, 59)
        Me.cmdSQLmangr.TabIndex = 40
        Me.cmdSQLmangr.Text = "SQL管理員"
        Me.cmdSQLmangr.UseVisualStyleBackColor = False
        '
        'cmdTaskMgr
        '
        Me.cmdTaskMgr.BackColor = System.Drawing.Color.Yellow
        Me.cmdTaskMgr.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdTaskMgr.Location = New System.Drawing.Point(378, 204)
        Me.cmdTaskMgr.Name = "cmdTaskMgr"
        Me.cmdTaskMgr.Size = New System.Drawing.Size(122, 59)
        Me.cmdTaskMgr.TabIndex = 39
        Me.cmdTaskMgr.Text = "工作管理員 (Taskmgr)"
        Me.cmdTaskMgr.UseVisualStyleBackColor = False
        '
        'cmdControl
        '
        Me.cmdControl.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdControl.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdControl.Location = New System.Drawing.Point(255, 204)
        Me.cmdControl.Name = "cmdControl"
        Me.cmdControl.Size = New System.Drawing.Size(117, 59)
        Me.cmdControl.TabIndex = 22
        Me.cmdControl.Text = "控制面板"
        Me.cmdControl.UseVisualStyleBackColor = False
        '
        'cmdOpenBK35
        '
        Me.cmdOpenBK35.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdOpenBK35.Location = New System.Drawing.Point(364, 405)
        Me.cmdOpenBK35.Name = "cmdOpenBK35"
        Me.cmdOpenBK35.Size = New System.Drawing.Size(155, 39)
        Me.cmdOpenBK35.TabIndex = 21
        Me.cmdOpenBK35.Text = "查看BK35資料夾"
        Me.cmdOpenBK35.UseVisualStyleBackColor = False
        Me.cmdOpenBK35.Visible = False
        '
        'cmdOpenBakPath
        '
        Me.cmdOpenBakPath.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdOpenBakPath.Location = New System.Drawing.Point(260, 410)
        Me.cmdOpenBakPath.Name = "cmdOpenBakPath"
        Me.cmdOpenBakPath.Size = New System.Drawing.Size(155, 39)
        Me.cmdOpenBakPath.TabIndex = 20
        Me.cmdOpenBakPath.Text = "查看D:\BK35_SD"
        Me.cmdOpenBakPath.UseVisualStyleBackColor = False
        Me.cmdOpenBakPath.Visible = False
        '
        'cmdUDLTest
        '
        Me.cmdUDLTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdUDLTest.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdUDLTest.Location = New System.Drawing.Point(569, 406)
        Me.cmdUDLTest.Name = "cmdUDLTest"
        Me.cmdUDLTest.Size = New System.Drawing.Size(109, 43)
        Me.cmdUDLTest.TabIndex = 16
        Me.cmdUDLTest.Text = "UDL測試"
        Me.cmdUDLTest.UseVisualStyleBackColor = False
        Me.cmdUDLTest.Visible = False
        '
        'cmdOpenStartUp
        '
        Me.cmdOpenStartUp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdOpenStartUp.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdOpenStartUp.Location = New System.Drawing.Point(506, 204)
        Me.cmdOpenStartUp.Name = "cmdOpenStartUp"
        Me.cmdOpenStartUp.Size = New System.Drawing.Size(124, 58)
        Me.cmdOpenStartUp.TabIndex = 19
        Me.cmdOpenStartUp.Text = "查看啟動資料夾"
        Me.cmdOpenStartUp.UseVisualStyleBackColor = False
        '
        'cmdINIFile
        '
        Me.cmdINIFile.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdINIFile.Location = New System.Drawing.Point(207, 20)
        Me.cmdINIFile.Name = "cmdINIFile"
        Me.cmdINIFile.Size = New System.Drawing.Size(149, 39)
        Me.cmdINIFile.TabIndex = 18
        Me.cmdINIFile.Text = "查看INI檔案"
        Me.cmdINIFile.UseVisualStyleBackColor = False
        '
        'cmdTestFTP
        '
        Me.cmdTestFTP.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdTestFTP.Location = New System.Drawing.Point(445, 118)
        Me.cmdTestFTP.Name = "cmdTestFTP"
        Me.cmdTestFTP.Size = New System.Drawing.Size(149, 39)
        Me.cmdTestFTP.TabIndex = 17
        Me.cmdTestFTP.Text = "總部FTP測試"
        Me.cmdTestFTP.UseVisualStyleBackColor = False
        '
        'cmdTelnet
        '
        Me.cmdTelnet.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdTelnet.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdTelnet.Location = New System.Drawing.Point(612, 424)
        Me.cmdTelnet.Name = "cmdTelnet"
        Me.cmdTelnet.Size = New System.Drawing.Size(111, 32)
        Me.cmdTelnet.TabIndex = 16
        Me.cmdTelnet.Text = "telnet測試"
        Me.cmdTelnet.UseVisualStyleBackColor = False
        Me.cmdTelnet.Visible = False
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(525, 426)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(81, 30)
        Me.txtPort.TabIndex = 15
        Me.txtPort.Text = "3504"
        Me.txtPort.Visible = False
        '
        'txtPOSServer
        '
        Me.txtPOSServer.Location = New System.Drawing.Point(132, 80)
        Me.txtPOSServer.Name = "txtPOSServer"
        Me.txtPOSServer.Size = New System.Drawing.Size(297, 30)
        Me.txtPOSServer.TabIndex = 10
        Me.txtPOSServer.Text = "192.168.1.101"
        '
        'txtFTP
        '
        Me.txtFTP.Location = New System.Drawing.Point(132, 125)
        Me.txtFTP.Name = "txtFTP"
        Me.txtFTP.Size = New System.Drawing.Size(297, 30)
        Me.txtFTP.TabIndex = 6
        Me.txtFTP.Text = "203.0.113.37"
        '
        'txtP3
        '
        Me.txtP3.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP3.Location = New System.Drawing.Point(484, 353)
        Me.txtP3.Multiline = True
        Me.txtP3.Name = "txtP3"
        Me.txtP3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtP3.Size = New System.Drawing.Size(254, 35)
        Me.txtP3.TabIndex = 2
        Me.txtP3.Text = " "
        Me.txtP3.Visible = False
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(439, 430)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(77, 19)
        Me.lblPort.TabIndex = 14
        Me.lblPort.Text = "通訊Port"
        Me.lblPort.Visible = False
        '
        'cmdMSconfig
        '
        Me.cmdMSconfig.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdMSconfig.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMSconfig.Location = New System.Drawing.Point(132, 204)
        Me.cmdMSconfig.Name = "cmdMSconfig"
        Me.cmdMSconfig.Size = New System.Drawing.Size(117, 59)
        Me.cmdMSconfig.TabIndex = 13
        Me.cmdMSconfig.Text = "msconfig"
        Me.cmdMSconfig.UseVisualStyleBackColor = False
        '
        'cmdGPedit
        '
        Me.cmdGPedit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdGPedit.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGPedit.Location = New System.Drawing.Point(25, 405)
        Me.cmdGPedit.Name = "cmdGPedit"
        Me.cmdGPedit.Size = New System.Drawing.Size(117, 51)
        Me.cmdGPedit.TabIndex = 12
        Me.cmdGPedit.Text = "gpedit"
        Me.cmdGPedit.UseVisualStyleBackColor = False
        Me.cmdGPedit.Visible = False
        '
        'cmdPOSserver
        '
        Me.cmdPOSserver.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPOSserver.Location = New System.Drawing.Point(443, 71)
        Me.cmdPOSserver.Name = "cmdPOSserver"
        Me.cmdPOSserver.Size = New System.Drawing.Size(185, 39)
        Me.cmdPOSserver.TabIndex = 11
        Me.cmdPOSserver.Text = "測試主機分享設定"
        Me.cmdPOSserver.UseVisualStyleBackColor = False
        '
        'lblPOSServer
        '
        Me.lblPOSServer.AutoSize = True
        Me.lblPOSServer.Location = New System.Drawing.Point(21, 83)
        Me.lblPOSServer.Name = "lblPOSServer"
        Me.lblPOSServer.Size = New System.Drawing.Size(80, 19)
        Me.lblPOSServer.TabIndex = 9
        Me.lblPOSServer.Text = "POS主機"
        '
        'cmdFTPTestCMD
        '
        Me.cmdFTPTestCMD.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdFTPTestCMD.Location = New System.Drawing.Point(612, 118)
        Me.cmdFTPTestCMD.Name = "cmdFTPTestCMD"
        Me.cmdFTPTestCMD.Size = New System.Drawing.Size(149, 39)
        Me.cmdFTPTestCMD.TabIndex = 8
        Me.cmdFTPTestCMD.Text = "FTP指令測試"
        Me.cmdFTPTestCMD.UseVisualStyleBackColor = False
        '
        'lblFTPHost
        '
        Me.lblFTPHost.AutoSize = True
        Me.lblFTPHost.Location = New System.Drawing.Point(21, 128)
        Me.lblFTPHost.Name = "lblFTPHost"
        Me.lblFTPHost.Size = New System.Drawing.Size(94, 19)
        Me.lblFTPHost.TabIndex = 7
        Me.lblFTPHost.Text = "FTP主機IP"
        '
        'cmdFile
        '
        Me.cmdFile.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdFile.Location = New System.Drawing.Point(25, 20)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(171, 39)
        Me.cmdFile.TabIndex = 5
        Me.cmdFile.Text = "查看Log/Err檔案"
        Me.cmdFile.UseVisualStyleBackColor = False
        '
        'cmdViewFile
        '
        Me.cmdViewFile.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdViewFile.Location = New System.Drawing.Point(677, 324)
        Me.cmdViewFile.Name = "cmdViewFile"
        Me.cmdViewFile.Size = New System.Drawing.Size(98, 32)
        Me.cmdViewFile.TabIndex = 4
        Me.cmdViewFile.Text = "查看檔案"
        Me.cmdViewFile.UseVisualStyleBackColor = False
        Me.cmdViewFile.Visible = False
        '
        'cboLog
        '
        Me.cboLog.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cboLog.FormattingEnabled = True
        Me.cboLog.Location = New System.Drawing.Point(358, 330)
        Me.cboLog.Name = "cboLog"
        Me.cboLog.Size = New System.Drawing.Size(303, 24)
        Me.cboLog.TabIndex = 3
        Me.cboLog.Visible = False
        '
        'pag4
        '
        Me.pag4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pag4.Controls.Add(Me.cmdFixIP101)
        Me.pag4.Controls.Add(Me.cmdPrinterReg)
        Me.pag4.Controls.Add(Me.cmdViewReg)
        Me.pag4.Controls.Add(Me.cmdLoadReg)
        Me.pag4.Controls.Add(Me.cmdSaveReg)
        Me.pag4.Controls.Add(Me.txtP4)
        Me.pag4.Location = New System.Drawing.Point(4, 38)
        Me.pag4.Name = "pag4"
        Me.pag4.Size = New System.Drawing.Size(776, 472)
        Me.pag4.TabIndex = 3
        Me.pag4.Text = "本機登錄"
        '
        'cmdFixIP101
        '
        Me.cmdFixIP101.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdFixIP101.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdFixIP101.Location = New System.Drawing.Point(661, 307)
        Me.cmdFixIP101.Name = "cmdFixIP101"
        Me.cmdFixIP101.Size = New System.Drawing.Size(109, 59)
        Me.cmdFixIP101.TabIndex = 7
        Me.cmdFixIP101.Text = "處理無法設定IP問題 (192.168.1.101)"
        Me.cmdFixIP101.UseVisualStyleBackColor = False
        Me.cmdFixIP101.Visible = False
        '
        'cmdPrinterReg
        '
        Me.cmdPrinterReg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPrinterReg.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdPrinterReg.Location = New System.Drawing.Point(663, 76)
        Me.cmdPrinterReg.Name = "cmdPrinterReg"
        Me.cmdPrinterReg.Size = New System.Drawing.Size(109, 38)
        Me.cmdPrinterReg.TabIndex = 6
        Me.cmdPrinterReg.Text = "印表機登錄"
        Me.cmdPrinterReg.UseVisualStyleBackColor = False
        Me.cmdPrinterReg.Visible = False
        '
        'cmdViewReg
        '
        Me.cmdViewReg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdViewReg.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdViewReg.Location = New System.Drawing.Point(661, 20)
        Me.cmdViewReg.Name = "cmdViewReg"
        Me.cmdViewReg.Size = New System.Drawing.Size(109, 38)
        Me.cmdViewReg.TabIndex = 5
        Me.cmdViewReg.Text = "查看登錄"
        Me.cmdViewReg.UseVisualStyleBackColor = False
        '
        'cmdLoadReg
        '
        Me.cmdLoadReg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdLoadReg.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdLoadReg.Location = New System.Drawing.Point(661, 237)
        Me.cmdLoadReg.Name = "cmdLoadReg"
        Me.cmdLoadReg.Size = New System.Drawing.Size(109, 38)
        Me.cmdLoadReg.TabIndex = 4
        Me.cmdLoadReg.Text = "復原登錄"
        Me.cmdLoadReg.UseVisualStyleBackColor = False
        '
        'cmdSaveReg
        '
        Me.cmdSaveReg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSaveReg.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdSaveReg.Location = New System.Drawing.Point(661, 183)
        Me.cmdSaveReg.Name = "cmdSaveReg"
        Me.cmdSaveReg.Size = New System.Drawing.Size(109, 38)
        Me.cmdSaveReg.TabIndex = 3
        Me.cmdSaveReg.Text = "儲存登錄"
        Me.cmdSaveReg.UseVisualStyleBackColor = False
        '
        'txtP4
        '
        Me.txtP4.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP4.Location = New System.Drawing.Point(9, 20)
        Me.txtP4.Multiline = True
        Me.txtP4.Name = "txtP4"
        Me.txtP4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtP4.Size = New System.Drawing.Size(646, 405)
        Me.txtP4.TabIndex = 2
        '
        'pag5
        '
        Me.pag5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pag5.Controls.Add(Me.cmdPosRob)
        Me.pag5.Controls.Add(Me.cmdRemoveVNCService)
        Me.pag5.Controls.Add(Me.pnlCallOut)
        Me.pag5.Controls.Add(Me.cmdUninstallVNC)
        Me.pag5.Controls.Add(Me.Panel1)
        Me.pag5.Controls.Add(Me.cmdSwitchRepeater)
        Me.pag5.Controls.Add(Me.chkCallOut)
        Me.pag5.Controls.Add(Me.Button1)
        Me.pag5.Controls.Add(Me.cmdGenID)
        Me.pag5.Controls.Add(Me.chkAutoConnect)
        Me.pag5.Controls.Add(Me.lblIDrange)
        Me.pag5.Controls.Add(Me.cmdInstallVNCservice)
        Me.pag5.Controls.Add(Me.txtRepeater)
        Me.pag5.Controls.Add(Me.txtVNC_ID)
        Me.pag5.Controls.Add(Me.Label2)
        Me.pag5.Controls.Add(Me.cmdConnectVNC)
        Me.pag5.Controls.Add(Me.Label1)
        Me.pag5.Location = New System.Drawing.Point(4, 38)
        Me.pag5.Name = "pag5"
        Me.pag5.Size = New System.Drawing.Size(776, 472)
        Me.pag5.TabIndex = 5
        Me.pag5.Text = "客服連線"
        '
        'cmdPosRob
        '
        Me.cmdPosRob.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdPosRob.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPosRob.Location = New System.Drawing.Point(19, 176)
        Me.cmdPosRob.Name = "cmdPosRob"
        Me.cmdPosRob.Size = New System.Drawing.Size(ERROR_INVALID_PARAMETER, 42)
        Me.cmdPosRob.TabIndex = 42
        Me.cmdPosRob.Text = "PosRob連線"
        Me.cmdPosRob.UseVisualStyleBackColor = False
        '
        'cmdRemoveVNCService
        '
        Me.cmdRemoveVNCService.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdRemoveVNCService.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveVNCService.Location = New System.Drawing.Point(668, 168)
        Me.cmdRemoveVNCService.Name = "cmdRemoveVNCService"
        Me.cmdRemoveVNCService.Size = New System.Drawing.Size(88, 46)
        Me.cmdRemoveVNCService.TabIndex = 32
        Me.cmdRemoveVNCService.Text = "移除服務"
        Me.cmdRemoveVNCService.UseVisualStyleBackColor = False
        Me.cmdRemoveVNCService.Visible = False
        '
        'pnlCallOut
        '
        Me.pnlCallOut.Controls.Add(Me.Label4)
        Me.pnlCallOut.Controls.Add(Me.txtCallOutID)
        Me.pnlCallOut.Controls.Add(Me.cmdSelect)
        Me.pnlCallOut.Controls.Add(Me.cmdConnectCust)
        Me.pnlCallOut.Location = New System.Drawing.Point(258, 281)
        Me.pnlCallOut.Name = "pnlCallOut"
        Me.pnlCallOut.Size = New System.Drawing.Size(453, 134)
        Me.pnlCallOut.TabIndex = 39
        Me.pnlCallOut.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(14, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 24)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "呼叫客戶ID:"
        '
        'txtCallOutID
        '
        Me.txtCallOutID.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCallOutID.Location = New System.Drawing.Point(149, 15)
        Me.txtCallOutID.Name = "txtCallOutID"
        Me.txtCallOutID.Size = New System.Drawing.Size(182, 39)
        Me.txtCallOutID.TabIndex = 41
        Me.txtCallOutID.TabStop = False
        Me.txtCallOutID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdSelect
        '
        Me.cmdSelect.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelect.Location = New System.Drawing.Point(349, 61)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(74, 51)
        Me.cmdSelect.TabIndex = 30
        Me.cmdSelect.Text = "..."
        Me.cmdSelect.UseVisualStyleBackColor = True
        '
        'cmdConnectCust
        '
        Me.cmdConnectCust.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConnectCust.Location = New System.Drawing.Point(149, 59)
        Me.cmdConnectCust.Name = "cmdConnectCust"
        Me.cmdConnectCust.Size = New System.Drawing.Size(182, 56)
        Me.cmdConnectCust.TabIndex = 25
        Me.cmdConnectCust.Text = "呼叫(葆光客服使用)"
        Me.cmdConnectCust.UseVisualStyleBackColor = True
        '
        'cmdUninstallVNC
        '
        Me.cmdUninstallVNC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdUninstallVNC.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUninstallVNC.Location = New System.Drawing.Point(102, 394)
        Me.cmdUninstallVNC.Name = "cmdUninstallVNC"
        Me.cmdUninstallVNC.Size = New System.Drawing.Size(121, 41)
        Me.cmdUninstallVNC.TabIndex = 36
        Me.cmdUninstallVNC.Text = "解除安裝VNC"
        Me.cmdUninstallVNC.UseVisualStyleBackColor = False
        Me.cmdUninstallVNC.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdNum8)
        Me.Panel1.Controls.Add(Me.cmdNum9)
        Me.Panel1.Controls.Add(Me.cmdNumClear)
        Me.Panel1.Controls.Add(Me.cmdNum0)
        Me.Panel1.Controls.Add(Me.cmdNum7)
        Me.Panel1.Controls.Add(Me.cmdNum1)
        Me.Panel1.Controls.Add(Me.cmdNum6)
        Me.Panel1.Controls.Add(Me.cmdNum2)
        Me.Panel1.Controls.Add(Me.cmdNum5)
        Me.Panel1.Controls.Add(Me.cmdBack)
        Me.Panel1.Controls.Add(Me.cmdNum4)
        Me.Panel1.Controls.Add(Me.cmdNum3)
        Me.Panel1.Location = New System.Drawing.Point(296, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(367, 305)
        Me.Panel1.TabIndex = 41
        Me.Panel1.Visible = False
        '
        'cmdNum8
        '
        Me.cmdNum8.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum8.Location = New System.Drawing.Point(105, 15)
        Me.cmdNum8.Name = "cmdNum8"
        Me.cmdNum8.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum8.TabIndex = 21
        Me.cmdNum8.Text = "8"
        Me.cmdNum8.UseVisualStyleBackColor = True
        '
        'cmdNum9
        '
        Me.cmdNum9.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum9.Location = New System.Drawing.Point(193, 15)
        Me.cmdNum9.Name = "cmdNum9"
        Me.cmdNum9.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum9.TabIndex = 22
        Me.cmdNum9.Text = "9"
        Me.cmdNum9.UseVisualStyleBackColor = True
        '
        'cmdNumClear
        '
        Me.cmdNumClear.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNumClear.Location = New System.Drawing.Point(105, 225)
        Me.cmdNumClear.Name = "cmdNumClear"
        Me.cmdNumClear.Size = New System.Drawing.Size(170, 64)
        Me.cmdNumClear.TabIndex = 23
        Me.cmdNumClear.Text = "清除"
        Me.cmdNumClear.UseVisualStyleBackColor = True
        '
        'cmdNum0
        '
        Me.cmdNum0.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum0.Location = New System.Drawing.Point(17, 225)
        Me.cmdNum0.Name = "cmdNum0"
        Me.cmdNum0.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum0.TabIndex = 13
        Me.cmdNum0.Text = "0"
        Me.cmdNum0.UseVisualStyleBackColor = True
        '
        'cmdNum7
        '
        Me.cmdNum7.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum7.Location = New System.Drawing.Point(17, 15)
        Me.cmdNum7.Name = "cmdNum7"
        Me.cmdNum7.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum7.TabIndex = 20
        Me.cmdNum7.Text = "7"
        Me.cmdNum7.UseVisualStyleBackColor = True
        '
        'cmdNum1
        '
        Me.cmdNum1.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum1.Location = New System.Drawing.Point(17, 155)
        Me.cmdNum1.Name = "cmdNum1"
        Me.cmdNum1.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum1.TabIndex = 14
        Me.cmdNum1.Text = "1"
        Me.cmdNum1.UseVisualStyleBackColor = True
        '
        'cmdNum6
        '
        Me.cmdNum6.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum6.Location = New System.Drawing.Point(193, 85)
        Me.cmdNum6.Name = "cmdNum6"
        Me.cmdNum6.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum6.TabIndex = 19
        Me.cmdNum6.Text = "6"
        Me.cmdNum6.UseVisualStyleBackColor = True
        '
        'cmdNum2
        '
        Me.cmdNum2.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum2.Location = New System.Drawing.Point(105, 155)
        Me.cmdNum2.Name = "cmdNum2"
        Me.cmdNum2.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum2.TabIndex = 15
        Me.cmdNum2.Text = "2"
        Me.cmdNum2.UseVisualStyleBackColor = True
        '
        'cmdNum5
        '
        Me.cmdNum5.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum5.Location = New System.Drawing.Point(105, 85)
        Me.cmdNum5.Name = "cmdNum5"
        Me.cmdNum5.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum5.TabIndex = 18
        Me.cmdNum5.Text = "5"
        Me.cmdNum5.UseVisualStyleBackColor = True
        '
        'cmdBack
        '
        Me.cmdBack.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.Location = New System.Drawing.Point(281, 15)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(66, 64)
        Me.cmdBack.TabIndex = 33
        Me.cmdBack.Text = "<"
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'cmdNum4
        '
        Me.cmdNum4.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum4.Location = New System.Drawing.Point(17, 85)
        Me.cmdNum4.Name = "cmdNum4"
        Me.cmdNum4.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum4.TabIndex = 17
        Me.cmdNum4.Text = "4"
        Me.cmdNum4.UseVisualStyleBackColor = True
        '
        'cmdNum3
        '
        Me.cmdNum3.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum3.Location = New System.Drawing.Point(193, 155)
        Me.cmdNum3.Name = "cmdNum3"
        Me.cmdNum3.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum3.TabIndex = 16
        Me.cmdNum3.Text = "3"
        Me.cmdNum3.UseVisualStyleBackColor = True
        '
        'cmdSwitchRepeater
        '
        Me.cmdSwitchRepeater.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSwitchRepeater.Location = New System.Drawing.Point(81, 404)
        Me.cmdSwitchRepeater.Name = "cmdSwitchRepeater"
        Me.cmdSwitchRepeater.Size = New System.Drawing.Size(121, 37)
        Me.cmdSwitchRepeater.TabIndex = 28
        Me.cmdSwitchRepeater.Text = "切換服務器"
        Me.cmdSwitchRepeater.UseVisualStyleBackColor = True
        Me.cmdSwitchRepeater.Visible = False
        '
        'chkCallOut
        '
        Me.chkCallOut.AutoSize = True
        Me.chkCallOut.Location = New System.Drawing.Point(19, 296)
        Me.chkCallOut.Name = "chkCallOut"
        Me.chkCallOut.Size = New System.Drawing.Size(161, 23)
        Me.chkCallOut.TabIndex = 40
        Me.chkCallOut.Text = "顯示客服功能鍵"
        Me.chkCallOut.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button1.Location = New System.Drawing.Point(19, 351)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(148, 37)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "重設POS vnc服務"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'cmdGenID
        '
        Me.cmdGenID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdGenID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGenID.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdGenID.Location = New System.Drawing.Point(159, 24)
        Me.cmdGenID.Name = "cmdGenID"
        Me.cmdGenID.Size = New System.Drawing.Size(136, 37)
        Me.cmdGenID.TabIndex = 37
        Me.cmdGenID.Text = "自動取ID"
        Me.cmdGenID.UseVisualStyleBackColor = False
        Me.cmdGenID.Visible = False
        '
        'chkAutoConnect
        '
        Me.chkAutoConnect.AutoSize = True
        Me.chkAutoConnect.Location = New System.Drawing.Point(19, 267)
        Me.chkAutoConnect.Name = "chkAutoConnect"
        Me.chkAutoConnect.Size = New System.Drawing.Size(199, 23)
        Me.chkAutoConnect.TabIndex = 35
        Me.chkAutoConnect.Text = "執行時自動接受連線"
        Me.chkAutoConnect.UseVisualStyleBackColor = True
        Me.chkAutoConnect.Visible = False
        '
        'lblIDrange
        '
        Me.lblIDrange.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDrange.ForeColor = System.Drawing.Color.Black
        Me.lblIDrange.Location = New System.Drawing.Point(382, 63)
        Me.lblIDrange.Name = "lblIDrange"
        Me.lblIDrange.Size = New System.Drawing.Size(200, 19)
        Me.lblIDrange.TabIndex = 34
        Me.lblIDrange.Text = "(數字10碼內, 可用TV6的ID)"
        Me.lblIDrange.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIDrange.Visible = False
        '
        'cmdInstallVNCservice
        '
        Me.cmdInstallVNCservice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdInstallVNCservice.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInstallVNCservice.Location = New System.Drawing.Point(19, 366)
        Me.cmdInstallVNCservice.Name = "cmdInstallVNCservice"
        Me.cmdInstallVNCservice.Size = New System.Drawing.Size(183, 37)
        Me.cmdInstallVNCservice.TabIndex = 31
        Me.cmdInstallVNCservice.Text = "設定WinVNC服務"
        Me.cmdInstallVNCservice.UseVisualStyleBackColor = False
        Me.cmdInstallVNCservice.Visible = False
        '
        'txtRepeater
        '
        Me.txtRepeater.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtRepeater.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRepeater.Location = New System.Drawing.Point(19, 118)
        Me.txtRepeater.Name = "txtRepeater"
        Me.txtRepeater.ReadOnly = True
        Me.txtRepeater.Size = New System.Drawing.Size(233, 29)
        Me.txtRepeater.TabIndex = 27
        '
        'txtVNC_ID
        '
        Me.txtVNC_ID.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVNC_ID.Location = New System.Drawing.Point(400, 21)
        Me.txtVNC_ID.Name = "txtVNC_ID"
        Me.txtVNC_ID.Size = New System.Drawing.Size(182, 39)
        Me.txtVNC_ID.TabIndex = 0
        Me.txtVNC_ID.TabStop = False
        Me.txtVNC_ID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(15, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 19)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "[葆光服務IP]"
        '
        'cmdConnectVNC
        '
        Me.cmdConnectVNC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdConnectVNC.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConnectVNC.Location = New System.Drawing.Point(588, 22)
        Me.cmdConnectVNC.Name = "cmdConnectVNC"
        Me.cmdConnectVNC.Size = New System.Drawing.Size(169, 55)
        Me.cmdConnectVNC.TabIndex = 0
        Me.cmdConnectVNC.Text = "接受連線(客戶端)"
        Me.cmdConnectVNC.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(304, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 24)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "本機 ID:"
        '
        'pag6
        '
        Me.pag6.Controls.Add(Me.cmdDrawerPortTest)
        Me.pag6.Controls.Add(Me.cmdTMTest)
        Me.pag6.Controls.Add(Me.cmdPrintTK48x32)
        Me.pag6.Controls.Add(Me.cmdTSCLibTest)
        Me.pag6.Controls.Add(Me.cmdPrintPicTest)
        Me.pag6.Controls.Add(Me.testPageMode)
        Me.pag6.Controls.Add(Me.cmdPrintTest)
        Me.pag6.Controls.Add(Me.cmdInvETest)
        Me.pag6.Controls.Add(Me.cmdLoadBin)
        Me.pag6.Controls.Add(Me.cboPrinter)
        Me.pag6.Controls.Add(Me.cmdSetIP)
        Me.pag6.Controls.Add(Me.cmdPrtName)
        Me.pag6.Controls.Add(Me.cmdSetPort)
        Me.pag6.Controls.Add(Me.cmdPrintTest2)
        Me.pag6.Controls.Add(Me.cmdTestTM)
        Me.pag6.Location = New System.Drawing.Point(4, 38)
        Me.pag6.Name = "pag6"
        Me.pag6.Size = New System.Drawing.Size(776, 472)
        Me.pag6.TabIndex = 7
        Me.pag6.Text = "出單測試"
        Me.pag6.UseVisualStyleBackColor = True
        '
        'cmdDrawerPortTest
        '
        Me.cmdDrawerPortTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdDrawerPortTest.Location = New System.Drawing.Point(140, 316)
        Me.cmdDrawerPortTest.Name = "cmdDrawerPortTest"
        Me.cmdDrawerPortTest.Size = New System.Drawing.Size(149, 39)
        Me.cmdDrawerPortTest.TabIndex = 41
        Me.cmdDrawerPortTest.Text = "DrawerPort測試"
        Me.cmdDrawerPortTest.UseVisualStyleBackColor = False
        Me.cmdDrawerPortTest.Visible = False
        '
        'cmdTMTest
        '
        Me.cmdTMTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdTMTest.Location = New System.Drawing.Point(37, 396)
        Me.cmdTMTest.Name = "cmdTMTest"
        Me.cmdTMTest.Size = New System.Drawing.Size(149, 39)
        Me.cmdTMTest.TabIndex = 40
        Me.cmdTMTest.Text = "T88測試"
        Me.cmdTMTest.UseVisualStyleBackColor = False
        Me.cmdTMTest.Visible = False
        '
        'cmdPrintTK48x32
        '
        Me.cmdPrintTK48x32.BackColor = System.Drawing.Color.Gold
        Me.cmdPrintTK48x32.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdPrintTK48x32.Location = New System.Drawing.Point(467, 244)
        Me.cmdPrintTK48x32.Name = "cmdPrintTK48x32"
        Me.cmdPrintTK48x32.Size = New System.Drawing.Size(149, 39)
        Me.cmdPrintTK48x32.TabIndex = 39
        Me.cmdPrintTK48x32.Text = "圖形測試(48x32)"
        Me.cmdPrintTK48x32.UseVisualStyleBackColor = False
        '
        'cmdTSCLibTest
        '
        Me.cmdTSCLibTest.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdTSCLibTest.Location = New System.Drawing.Point(225, 244)
        Me.cmdTSCLibTest.Name = "cmdTSCLibTest"
        Me.cmdTSCLibTest.Size = New System.Drawing.Size(149, 39)
        Me.cmdTSCLibTest.TabIndex = 38
        Me.cmdTSCLibTest.Text = "TSCLIB測試"
        Me.cmdTSCLibTest.UseVisualStyleBackColor = False
        '
        'cmdPrintPicTest
        '
        Me.cmdPrintPicTest.BackColor = System.Drawing.Color.Gold
        Me.cmdPrintPicTest.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdPrintPicTest.Location = New System.Drawing.Point(467, 317)
        Me.cmdPrintPicTest.Name = "cmdPrintPicTest"
        Me.cmdPrintPicTest.Size = New System.Drawing.Size(149, 39)
        Me.cmdPrintPicTest.TabIndex = 37
        Me.cmdPrintPicTest.Text = "活動券測試(48x48)"
        Me.cmdPrintPicTest.UseVisualStyleBackColor = False
        '
        'testPageMode
        '
        Me.testPageMode.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.testPageMode.Location = New System.Drawing.Point(467, 362)
        Me.testPageMode.Name = "testPageMode"
        Me.testPageMode.Size = New System.Drawing.Size(149, 39)
        Me.testPageMode.TabIndex = 36
        Me.testPageMode.Text = "PageMode測試"
        Me.testPageMode.UseVisualStyleBackColor = False
        '
        'cmdPrintTest
        '
        Me.cmdPrintTest.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPrintTest.Location = New System.Drawing.Point(139, 178)
        Me.cmdPrintTest.Name = "cmdPrintTest"
        Me.cmdPrintTest.Size = New System.Drawing.Size(149, 39)
        Me.cmdPrintTest.TabIndex = 35
        Me.cmdPrintTest.Text = "BCMD指令測試"
        Me.cmdPrintTest.UseVisualStyleBackColor = False
        '
        'cmdInvETest
        '
        Me.cmdInvETest.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdInvETest.Location = New System.Drawing.Point(308, 178)
        Me.cmdInvETest.Name = "cmdInvETest"
        Me.cmdInvETest.Size = New System.Drawing.Size(149, 39)
        Me.cmdInvETest.TabIndex = 34
        Me.cmdInvETest.Text = "電子發票測試"
        Me.cmdInvETest.UseVisualStyleBackColor = False
        '
        'cmdLoadBin
        '
        Me.cmdLoadBin.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdLoadBin.Location = New System.Drawing.Point(37, 244)
        Me.cmdLoadBin.Name = "cmdLoadBin"
        Me.cmdLoadBin.Size = New System.Drawing.Size(149, 39)
        Me.cmdLoadBin.TabIndex = 33
        Me.cmdLoadBin.Text = "載入圖檔測試"
        Me.cmdLoadBin.UseVisualStyleBackColor = False
        '
        'cboPrinter
        '
        Me.cboPrinter.FormattingEnabled = True
        Me.cboPrinter.Location = New System.Drawing.Point(140, 59)
        Me.cboPrinter.Name = "cboPrinter"
        Me.cboPrinter.Size = New System.Drawing.Size(163, 27)
        Me.cboPrinter.TabIndex = 32
        Me.cboPrinter.Text = "COM1"
        '
        'cmdSetIP
        '
        Me.cmdSetIP.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSetIP.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdSetIP.Location = New System.Drawing.Point(419, 56)
        Me.cmdSetIP.Name = "cmdSetIP"
        Me.cmdSetIP.Size = New System.Drawing.Size(90, 32)
        Me.cmdSetIP.TabIndex = 31
        Me.cmdSetIP.Text = "指定IP..."
        Me.cmdSetIP.UseVisualStyleBackColor = False
        '
        'cmdPrtName
        '
        Me.cmdPrtName.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPrtName.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdPrtName.Location = New System.Drawing.Point(37, 47)
        Me.cmdPrtName.Name = "cmdPrtName"
        Me.cmdPrtName.Size = New System.Drawing.Size(97, 39)
        Me.cmdPrtName.TabIndex = 30
        Me.cmdPrtName.Text = "出單機..."
        Me.cmdPrtName.UseVisualStyleBackColor = False
        '
        'cmdSetPort
        '
        Me.cmdSetPort.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSetPort.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdSetPort.Location = New System.Drawing.Point(323, 56)
        Me.cmdSetPort.Name = "cmdSetPort"
        Me.cmdSetPort.Size = New System.Drawing.Size(90, 32)
        Me.cmdSetPort.TabIndex = 29
        Me.cmdSetPort.Text = "連接埠..."
        Me.cmdSetPort.UseVisualStyleBackColor = False
        '
        'cmdPrintTest2
        '
        Me.cmdPrintTest2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPrintTest2.Location = New System.Drawing.Point(139, 120)
        Me.cmdPrintTest2.Name = "cmdPrintTest2"
        Me.cmdPrintTest2.Size = New System.Drawing.Size(149, 39)
        Me.cmdPrintTest2.TabIndex = 24
        Me.cmdPrintTest2.Text = "EP指令測試"
        Me.cmdPrintTest2.UseVisualStyleBackColor = False
        '
        'cmdTestTM
        '
        Me.cmdTestTM.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdTestTM.Location = New System.Drawing.Point(308, 120)
        Me.cmdTestTM.Name = "cmdTestTM"
        Me.cmdTestTM.Size = New System.Drawing.Size(149, 39)
        Me.cmdTestTM.TabIndex = 23
        Me.cmdTestTM.Text = "EP出單測試(2)"
        Me.cmdTestTM.UseVisualStyleBackColor = False
        '
        'pag7
        '
        Me.pag7.Controls.Add(Me.cmdSoundTest)
        Me.pag7.Controls.Add(Me.cmdDI_166)
        Me.pag7.Controls.Add(Me.cmdTest1777_3504)
        Me.pag7.Controls.Add(Me.cmdTestAP7Mail)
        Me.pag7.Controls.Add(Me.cmdTestServAP7)
        Me.pag7.Controls.Add(Me.cmdTestAR2)
        Me.pag7.Controls.Add(Me.cmdHangUpUCard)
        Me.pag7.Controls.Add(Me.cmdDialUCard)
        Me.pag7.Controls.Add(Me.txtTestSite)
        Me.pag7.Controls.Add(Me.txtOut)
        Me.pag7.Controls.Add(Me.cmdTestFlytechBM)
        Me.pag7.Controls.Add(Me.cmdAttachFile)
        Me.pag7.Controls.Add(Me.txtAttachFile)
        Me.pag7.Controls.Add(Me.txtSMTPpwd)
        Me.pag7.Controls.Add(Me.cmdSMTPpwd)
        Me.pag7.Controls.Add(Me.cmdSetSMTP)
        Me.pag7.Controls.Add(Me.txtSMTPLogin)
        Me.pag7.Controls.Add(Me.cmdTestMail)
        Me.pag7.Location = New System.Drawing.Point(4, 38)
        Me.pag7.Name = "pag7"
        Me.pag7.Size = New System.Drawing.Size(776, 472)
        Me.pag7.TabIndex = 6
        Me.pag7.Text = "其它測試"
        Me.pag7.UseVisualStyleBackColor = True
        '
        'cmdSoundTest
        '
        Me.cmdSoundTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSoundTest.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSoundTest.Location = New System.Drawing.Point(231, 119)
        Me.cmdSoundTest.Name = "cmdSoundTest"
        Me.cmdSoundTest.Size = New System.Drawing.Size(149, 47)
        Me.cmdSoundTest.TabIndex = 51
        Me.cmdSoundTest.Text = "SoundTest"
        Me.cmdSoundTest.UseVisualStyleBackColor = False
        '
        'cmdDI_166
        '
        Me.cmdDI_166.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdDI_166.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDI_166.Location = New System.Drawing.Point(57, 395)
        Me.cmdDI_166.Name = "cmdDI_166"
        Me.cmdDI_166.Size = New System.Drawing.Size(149, 47)
        Me.cmdDI_166.TabIndex = 50
        Me.cmdDI_166.Text = "DI_166"
        Me.cmdDI_166.UseVisualStyleBackColor = False
        Me.cmdDI_166.Visible = False
        '
        'cmdTest1777_3504
        '
        Me.cmdTest1777_3504.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdTest1777_3504.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdTest1777_3504.Location = New System.Drawing.Point(558, 216)
        Me.cmdTest1777_3504.Name = "cmdTest1777_3504"
        Me.cmdTest1777_3504.Size = New System.Drawing.Size(149, 52)
        Me.cmdTest1777_3504.TabIndex = 49
        Me.cmdTest1777_3504.Text = "IP回報服務測試"
        Me.cmdTest1777_3504.UseVisualStyleBackColor = False
        '
        'cmdTestAP7Mail
        '
        Me.cmdTestAP7Mail.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdTestAP7Mail.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdTestAP7Mail.Location = New System.Drawing.Point(558, 154)
        Me.cmdTestAP7Mail.Name = "cmdTestAP7Mail"
        Me.cmdTestAP7Mail.Size = New System.Drawing.Size(149, 52)
        Me.cmdTestAP7Mail.TabIndex = 48
        Me.cmdTestAP7Mail.Text = "AP7 Mail測試"
        Me.cmdTestAP7Mail.UseVisualStyleBackColor = False
        '
        'cmdTestServAP7
        '
        Me.cmdTestServAP7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdTestServAP7.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdTestServAP7.Location = New System.Drawing.Point(558, 95)
        Me.cmdTestServAP7.Name = "cmdTestServAP7"
        Me.cmdTestServAP7.Size = New System.Drawing.Size(149, 52)
        Me.cmdTestServAP7.TabIndex = 47
        Me.cmdTestServAP7.Text = "AP7雲服務測試"
        Me.cmdTestServAP7.UseVisualStyleBackColor = False
        '
        'cmdTestAR2
        '
        Me.cmdTestAR2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdTestAR2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdTestAR2.Location = New System.Drawing.Point(558, 37)
        Me.cmdTestAR2.Name = "cmdTestAR2"
        Me.cmdTestAR2.Size = New System.Drawing.Size(149, 52)
        Me.cmdTestAR2.TabIndex = 46
        Me.cmdTestAR2.Text = "AR2業績回報測試"
        Me.cmdTestAR2.UseVisualStyleBackColor = False
        '
        'cmdHangUpUCard
        '
        Me.cmdHangUpUCard.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdHangUpUCard.Location = New System.Drawing.Point(231, 37)
        Me.cmdHangUpUCard.Name = "cmdHangUpUCard"
        Me.cmdHangUpUCard.Size = New System.Drawing.Size(149, 52)
        Me.cmdHangUpUCard.TabIndex = 45
        Me.cmdHangUpUCard.Text = "關閉UCard"
        Me.cmdHangUpUCard.UseVisualStyleBackColor = False
        '
        'cmdDialUCard
        '
        Me.cmdDialUCard.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdDialUCard.Location = New System.Drawing.Point(57, 37)
        Me.cmdDialUCard.Name = "cmdDialUCard"
        Me.cmdDialUCard.Size = New System.Drawing.Size(149, 52)
        Me.cmdDialUCard.TabIndex = 44
        Me.cmdDialUCard.Text = "呼叫UCard連線"
        Me.cmdDialUCard.UseVisualStyleBackColor = False
        '
        'txtTestSite
        '
        Me.txtTestSite.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtTestSite.Location = New System.Drawing.Point(171, 172)
        Me.txtTestSite.Name = "txtTestSite"
        Me.txtTestSite.Size = New System.Drawing.Size(362, 33)
        Me.txtTestSite.TabIndex = 43
        Me.txtTestSite.Text = "http://127.0.0.1:8089"
        Me.txtTestSite.Visible = False
        '
        'txtOut
        '
        Me.txtOut.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOut.Location = New System.Drawing.Point(546, 265)
        Me.txtOut.Multiline = True
        Me.txtOut.Name = "txtOut"
        Me.txtOut.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOut.Size = New System.Drawing.Size(182, 188)
        Me.txtOut.TabIndex = 42
        Me.txtOut.Visible = False
        '
        'cmdTestFlytechBM
        '
        Me.cmdTestFlytechBM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdTestFlytechBM.Location = New System.Drawing.Point(16, 153)
        Me.cmdTestFlytechBM.Name = "cmdTestFlytechBM"
        Me.cmdTestFlytechBM.Size = New System.Drawing.Size(149, 52)
        Me.cmdTestFlytechBM.TabIndex = 41
        Me.cmdTestFlytechBM.Text = "FlytechBM測試"
        Me.cmdTestFlytechBM.UseVisualStyleBackColor = False
        Me.cmdTestFlytechBM.Visible = False
        '
        'cmdAttachFile
        '
        Me.cmdAttachFile.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdAttachFile.Location = New System.Drawing.Point(16, 336)
        Me.cmdAttachFile.Name = "cmdAttachFile"
        Me.cmdAttachFile.Size = New System.Drawing.Size(149, 39)
        Me.cmdAttachFile.TabIndex = 31
        Me.cmdAttachFile.Text = "郵件附檔"
        Me.cmdAttachFile.UseVisualStyleBackColor = False
        Me.cmdAttachFile.Visible = False
        '
        'txtAttachFile
        '
        Me.txtAttachFile.Location = New System.Drawing.Point(171, 343)
        Me.txtAttachFile.Name = "txtAttachFile"
        Me.txtAttachFile.Size = New System.Drawing.Size(369, 30)
        Me.txtAttachFile.TabIndex = 30
        Me.txtAttachFile.Visible = False
        '
        'txtSMTPpwd
        '
        Me.txtSMTPpwd.Location = New System.Drawing.Point(171, 285)
        Me.txtSMTPpwd.Name = "txtSMTPpwd"
        Me.txtSMTPpwd.Size = New System.Drawing.Size(209, 30)
        Me.txtSMTPpwd.TabIndex = 29
        Me.txtSMTPpwd.Text = "<SMTP_PASSWORD>"
        Me.txtSMTPpwd.Visible = False
        '
        'cmdSMTPpwd
        '
        Me.cmdSMTPpwd.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSMTPpwd.Location = New System.Drawing.Point(16, 278)
        Me.cmdSMTPpwd.Name = "cmdSMTPpwd"
        Me.cmdSMTPpwd.Size = New System.Drawing.Size(149, 39)
        Me.cmdSMTPpwd.TabIndex = 28
        Me.cmdSMTPpwd.Text = "郵件發送密碼"
        Me.cmdSMTPpwd.UseVisualStyleBackColor = False
        Me.cmdSMTPpwd.Visible = False
        '
        'cmdSetSMTP
        '
        Me.cmdSetSMTP.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSetSMTP.Location = New System.Drawing.Point(16, 222)
        Me.cmdSetSMTP.Name = "cmdSetSMTP"
        Me.cmdSetSMTP.Size = New System.Drawing.Size(149, 39)
        Me.cmdSetSMTP.TabIndex = 27
        Me.cmdSetSMTP.Text = "郵件發送帳號"
        Me.cmdSetSMTP.UseVisualStyleBackColor = False
        Me.cmdSetSMTP.Visible = False
        '
        'txtSMTPLogin
        '
        Me.txtSMTPLogin.Location = New System.Drawing.Point(171, 229)
        Me.txtSMTPLogin.Name = "txtSMTPLogin"
        Me.txtSMTPLogin.Size = New System.Drawing.Size(309, 30)
        Me.txtSMTPLogin.TabIndex = 26
        Me.txtSMTPLogin.Text = "support@mail.example"
        Me.txtSMTPLogin.Visible = False
        '
        'cmdTestMail
        '
        Me.cmdTestMail.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdTestMail.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTestMail.Location = New System.Drawing.Point(292, 406)
        Me.cmdTestMail.Name = "cmdTestMail"
        Me.cmdTestMail.Size = New System.Drawing.Size(149, 47)
        Me.cmdTestMail.TabIndex = 25
        Me.cmdTestMail.Text = "SendMail"
        Me.cmdTestMail.UseVisualStyleBackColor = False
        Me.cmdTestMail.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cmdUpdateBHQ
        '
        Me.cmdUpdateBHQ.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdUpdateBHQ.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdUpdateBHQ.Location = New System.Drawing.Point(599, 127)
        Me.cmdUpdateBHQ.Name = "cmdUpdateBHQ"
        Me.cmdUpdateBHQ.Size = New System.Drawing.Size(131, 42)
        Me.cmdUpdateBHQ.TabIndex = 20
        Me.cmdUpdateBHQ.Text = "更新BHQ程式"
        Me.cmdUpdateBHQ.UseVisualStyleBackColor = False
        '
        'fmEvraLin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 601)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fmEvraLin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Evralin"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.tabPage.ResumeLayout(False)
        Me.pag0.ResumeLayout(False)
        Me.pag0.PerformLayout()
        Me.pag1.ResumeLayout(False)
        Me.pag1.PerformLayout()
        Me.pag2.ResumeLayout(False)
        Me.pag2.PerformLayout()
        Me.pag3.ResumeLayout(False)
        Me.pag3.PerformLayout()
        Me.pag4.ResumeLayout(False)
        Me.pag4.PerformLayout()
        Me.pag5.ResumeLayout(False)
        Me.pag5.PerformLayout()
        Me.pnlCallOut.ResumeLayout(False)
        Me.pnlCallOut.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.pag6.ResumeLayout(False)
        Me.pag7.ResumeLayout(False)
        Me.pag7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblProgID As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tabPage As System.Windows.Forms.TabControl
    Friend WithEvents pag0 As System.Windows.Forms.TabPage
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdRounter As System.Windows.Forms.Button
    Friend WithEvents cmdPrinter As System.Windows.Forms.Button
    Friend WithEvents cmdNet As System.Windows.Forms.Button
    Friend WithEvents cmdInitCheck As System.Windows.Forms.Button
    Friend WithEvents cmdBK0001 As System.Windows.Forms.Button
    Friend WithEvents txtP0 As System.Windows.Forms.TextBox
    Friend WithEvents cmdUpdateExe As System.Windows.Forms.Button
    Friend WithEvents pag1 As System.Windows.Forms.TabPage
    Friend WithEvents cmdUDLTest As System.Windows.Forms.Button
    Friend WithEvents cmdAMOCFTP As System.Windows.Forms.Button
    Friend WithEvents cmdSQLTest As System.Windows.Forms.Button
    Friend WithEvents cmdCheckInstallAP As System.Windows.Forms.Button
    Friend WithEvents txtP1 As System.Windows.Forms.TextBox
    Friend WithEvents pag2 As System.Windows.Forms.TabPage
    Friend WithEvents cmdCMD As System.Windows.Forms.Button
    Friend WithEvents cmdRun As System.Windows.Forms.Button
    Friend WithEvents txtCMD As System.Windows.Forms.TextBox
    Friend WithEvents txtP2 As System.Windows.Forms.TextBox
    Friend WithEvents lstCMD As System.Windows.Forms.ListBox
    Friend WithEvents pag3 As System.Windows.Forms.TabPage
    Friend WithEvents cmdTestTM As System.Windows.Forms.Button
    Friend WithEvents cmdControl As System.Windows.Forms.Button
    Friend WithEvents cmdOpenBK35 As System.Windows.Forms.Button
    Friend WithEvents cmdOpenBakPath As System.Windows.Forms.Button
    Friend WithEvents cmdOpenStartUp As System.Windows.Forms.Button
    Friend WithEvents cmdINIFile As System.Windows.Forms.Button
    Friend WithEvents cmdTestFTP As System.Windows.Forms.Button
    Friend WithEvents cmdTelnet As System.Windows.Forms.Button
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtPOSServer As System.Windows.Forms.TextBox
    Friend WithEvents txtFTP As System.Windows.Forms.TextBox
    Friend WithEvents txtP3 As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents cmdMSconfig As System.Windows.Forms.Button
    Friend WithEvents cmdGPedit As System.Windows.Forms.Button
    Friend WithEvents cmdPOSserver As System.Windows.Forms.Button
    Friend WithEvents lblPOSServer As System.Windows.Forms.Label
    Friend WithEvents cmdFTPTestCMD As System.Windows.Forms.Button
    Friend WithEvents lblFTPHost As System.Windows.Forms.Label
    Friend WithEvents cmdFile As System.Windows.Forms.Button
    Friend WithEvents cmdViewFile As System.Windows.Forms.Button
    Friend WithEvents cboLog As System.Windows.Forms.ComboBox
    Friend WithEvents pag4 As System.Windows.Forms.TabPage
    Friend WithEvents cmdPrinterReg As System.Windows.Forms.Button
    Friend WithEvents cmdViewReg As System.Windows.Forms.Button
    Friend WithEvents cmdLoadReg As System.Windows.Forms.Button
    Friend WithEvents cmdSaveReg As System.Windows.Forms.Button
    Friend WithEvents txtP4 As System.Windows.Forms.TextBox
    Friend WithEvents pag5 As System.Windows.Forms.TabPage
    Friend WithEvents lblIDrange As Label
    Friend WithEvents cmdBack As Button
    Friend WithEvents cmdRemoveVNCService As Button
End Class
