Partial Class fmMain
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblProgID = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.tabPage = New System.Windows.Forms.TabControl()
        Me.pag0 = New System.Windows.Forms.TabPage()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.cmdRounter = New System.Windows.Forms.Button()
        Me.cmdPrinter = New System.Windows.Forms.Button()
        Me.cmdNet = New System.Windows.Forms.Button()
        Me.cmdInitCheck = New System.Windows.Forms.Button()
        Me.cmdBK0001 = New System.Windows.Forms.Button()
        Me.txtP0 = New System.Windows.Forms.TextBox()
        Me.cmdUpdateExe = New System.Windows.Forms.Button()
        Me.pag1 = New System.Windows.Forms.TabPage()
        Me.cmdUDLTest = New System.Windows.Forms.Button()
        Me.cmdAMOCFTP = New System.Windows.Forms.Button()
        Me.cmdSQLTest = New System.Windows.Forms.Button()
        Me.cmdCheckInstallAP = New System.Windows.Forms.Button()
        Me.txtP1 = New System.Windows.Forms.TextBox()
        Me.pag2 = New System.Windows.Forms.TabPage()
        Me.cmdCMD = New System.Windows.Forms.Button()
        Me.cmdRun = New System.Windows.Forms.Button()
        Me.txtCMD = New System.Windows.Forms.TextBox()
        Me.txtP2 = New System.Windows.Forms.TextBox()
        Me.lstCMD = New System.Windows.Forms.ListBox()
        Me.pag3 = New System.Windows.Forms.TabPage()
        Me.cmdControl = New System.Windows.Forms.Button()
        Me.cmdOpenBK35 = New System.Windows.Forms.Button()
        Me.cmdOpenBakPath = New System.Windows.Forms.Button()
        Me.cmdOpenStartUp = New System.Windows.Forms.Button()
        Me.cmdINIFile = New System.Windows.Forms.Button()
        Me.cmdTestFTP = New System.Windows.Forms.Button()
        Me.cmdTelnet = New System.Windows.Forms.Button()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.txtPOSServer = New System.Windows.Forms.TextBox()
        Me.txtFTP = New System.Windows.Forms.TextBox()
        Me.txtP3 = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.cmdMSconfig = New System.Windows.Forms.Button()
        Me.cmdGPedit = New System.Windows.Forms.Button()
        Me.cmdPOSserver = New System.Windows.Forms.Button()
        Me.lblPOSServer = New System.Windows.Forms.Label()
        Me.cmdFTPTestCMD = New System.Windows.Forms.Button()
        Me.lblFTPHost = New System.Windows.Forms.Label()
        Me.cmdFile = New System.Windows.Forms.Button()
        Me.cmdViewFile = New System.Windows.Forms.Button()
        Me.cboLog = New System.Windows.Forms.ComboBox()
        Me.pag4 = New System.Windows.Forms.TabPage()
        Me.cmdPrinterReg = New System.Windows.Forms.Button()
        Me.cmdViewReg = New System.Windows.Forms.Button()
        Me.cmdLoadReg = New System.Windows.Forms.Button()
        Me.cmdSaveReg = New System.Windows.Forms.Button()
        Me.txtP4 = New System.Windows.Forms.TextBox()
        Me.pag5 = New System.Windows.Forms.TabPage()
        Me.lblIDrange = New System.Windows.Forms.Label()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdRemoveVNCService = New System.Windows.Forms.Button()
        Me.cmdInstallVNCservice = New System.Windows.Forms.Button()
        Me.cmdSelect = New System.Windows.Forms.Button()
        Me.cmdSwitchRepeater = New System.Windows.Forms.Button()
        Me.txtRepeater = New System.Windows.Forms.TextBox()
        Me.txtVNC_ID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdConnectCust = New System.Windows.Forms.Button()
        Me.cmdConnectVNC = New System.Windows.Forms.Button()
        Me.cmdNumClear = New System.Windows.Forms.Button()
        Me.cmdNum9 = New System.Windows.Forms.Button()
        Me.cmdNum8 = New System.Windows.Forms.Button()
        Me.cmdNum7 = New System.Windows.Forms.Button()
        Me.cmdNum6 = New System.Windows.Forms.Button()
        Me.cmdNum5 = New System.Windows.Forms.Button()
        Me.cmdNum4 = New System.Windows.Forms.Button()
        Me.cmdNum3 = New System.Windows.Forms.Button()
        Me.cmdNum2 = New System.Windows.Forms.Button()
        Me.cmdNum1 = New System.Windows.Forms.Button()
        Me.cmdNum0 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pag6 = New System.Windows.Forms.TabPage()
        Me.cmdLoadBin = New System.Windows.Forms.Button()
        Me.cboPrinter = New System.Windows.Forms.ComboBox()
        Me.cmdSetIP = New System.Windows.Forms.Button()
        Me.cmdPrtName = New System.Windows.Forms.Button()
        Me.cmdSetPort = New System.Windows.Forms.Button()
        Me.cmdPrintTest2 = New System.Windows.Forms.Button()
        Me.cmdTestTM = New System.Windows.Forms.Button()
        Me.pag7 = New System.Windows.Forms.TabPage()
        Me.cmdAttachFile = New System.Windows.Forms.Button()
        Me.txtAttachFile = New System.Windows.Forms.TextBox()
        Me.txtSMTPpwd = New System.Windows.Forms.TextBox()
        Me.cmdSMTPpwd = New System.Windows.Forms.Button()
        Me.cmdSetSMTP = New System.Windows.Forms.Button()
        Me.txtSMTPLogin = New System.Windows.Forms.TextBox()
        Me.cmdTestMail = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.cmdInvETest = New System.Windows.Forms.Button()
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
        Me.pag6.SuspendLayout()
        Me.pag7.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.lblDate)
        Me.pnlTop.Controls.Add(Me.lblProgID)
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(792, 40)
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
        Me.lblProgID.Size = New System.Drawing.Size(206, 26)
        Me.lblProgID.TabIndex = 1
        Me.lblProgID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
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
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBottom.Controls.Add(Me.lblMsg)
        Me.pnlBottom.Controls.Add(Me.lblMode)
        Me.pnlBottom.Controls.Add(Me.cmdExit)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 479)
        Me.pnlBottom.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(792, 41)
        Me.pnlBottom.TabIndex = 4
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMsg.Location = New System.Drawing.Point(200, 3)
        Me.lblMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(400, 35)
        Me.lblMsg.TabIndex = 12
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMode
        '
        Me.lblMode.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMode.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(9, 9)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(146, 26)
        Me.lblMode.TabIndex = 11
        Me.lblMode.Text = "lblMode"
        Me.lblMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(680, 1)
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
        Me.pnlMain.Size = New System.Drawing.Size(792, 439)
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
        Me.tabPage.Size = New System.Drawing.Size(786, 433)
        Me.tabPage.TabIndex = 0
        '
        'pag0
        '
        Me.pag0.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pag0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pag0.Controls.Add(Me.cmdDownload)
        Me.pag0.Controls.Add(Me.cmdRounter)
        Me.pag0.Controls.Add(Me.cmdPrinter)
        Me.pag0.Controls.Add(Me.cmdNet)
        Me.pag0.Controls.Add(Me.cmdInitCheck)
        Me.pag0.Controls.Add(Me.cmdBK0001)
        Me.pag0.Controls.Add(Me.txtP0)
        Me.pag0.Controls.Add(Me.cmdUpdateExe)
        Me.pag0.Location = New System.Drawing.Point(4, 38)
        Me.pag0.Name = "pag0"
        Me.pag0.Padding = New System.Windows.Forms.Padding(3)
        Me.pag0.Size = New System.Drawing.Size(778, 391)
        Me.pag0.TabIndex = 0
        Me.pag0.Tag = ""
        Me.pag0.Text = "基本作業"
        '
        'cmdDownload
        '
        Me.cmdDownload.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdDownload.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdDownload.Location = New System.Drawing.Point(659, 182)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(109, 38)
        Me.cmdDownload.TabIndex = 7
        Me.cmdDownload.Text = "程式下載"
        Me.cmdDownload.UseVisualStyleBackColor = False
        '
        'cmdRounter
        '
        Me.cmdRounter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdRounter.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdRounter.Location = New System.Drawing.Point(659, 138)
        Me.cmdRounter.Name = "cmdRounter"
        Me.cmdRounter.Size = New System.Drawing.Size(109, 38)
        Me.cmdRounter.TabIndex = 6
        Me.cmdRounter.Text = "路由器設定"
        Me.cmdRounter.UseVisualStyleBackColor = False
        '
        'cmdPrinter
        '
        Me.cmdPrinter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPrinter.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdPrinter.Location = New System.Drawing.Point(659, 50)
        Me.cmdPrinter.Name = "cmdPrinter"
        Me.cmdPrinter.Size = New System.Drawing.Size(109, 38)
        Me.cmdPrinter.TabIndex = 4
        Me.cmdPrinter.Text = "檢查印表機"
        Me.cmdPrinter.UseVisualStyleBackColor = False
        '
        'cmdNet
        '
        Me.cmdNet.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdNet.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdNet.Location = New System.Drawing.Point(659, 94)
        Me.cmdNet.Name = "cmdNet"
        Me.cmdNet.Size = New System.Drawing.Size(109, 38)
        Me.cmdNet.TabIndex = 5
        Me.cmdNet.Text = "網路環境"
        Me.cmdNet.UseVisualStyleBackColor = False
        '
        'cmdInitCheck
        '
        Me.cmdInitCheck.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdInitCheck.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdInitCheck.Location = New System.Drawing.Point(659, 299)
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
        Me.cmdBK0001.Location = New System.Drawing.Point(659, 6)
        Me.cmdBK0001.Name = "cmdBK0001"
        Me.cmdBK0001.Size = New System.Drawing.Size(109, 38)
        Me.cmdBK0001.TabIndex = 2
        Me.cmdBK0001.Text = "本機設定"
        Me.cmdBK0001.UseVisualStyleBackColor = False
        '
        'txtP0
        '
        Me.txtP0.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP0.Location = New System.Drawing.Point(7, 6)
        Me.txtP0.Multiline = True
        Me.txtP0.Name = "txtP0"
        Me.txtP0.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtP0.Size = New System.Drawing.Size(646, 375)
        Me.txtP0.TabIndex = 1
        '
        'cmdUpdateExe
        '
        Me.cmdUpdateExe.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdUpdateExe.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdUpdateExe.Location = New System.Drawing.Point(659, 343)
        Me.cmdUpdateExe.Name = "cmdUpdateExe"
        Me.cmdUpdateExe.Size = New System.Drawing.Size(109, 38)
        Me.cmdUpdateExe.TabIndex = 0
        Me.cmdUpdateExe.Text = "自我更新"
        Me.cmdUpdateExe.UseVisualStyleBackColor = False
        '
        'pag1
        '
        Me.pag1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pag1.Controls.Add(Me.cmdUDLTest)
        Me.pag1.Controls.Add(Me.cmdAMOCFTP)
        Me.pag1.Controls.Add(Me.cmdSQLTest)
        Me.pag1.Controls.Add(Me.cmdCheckInstallAP)
        Me.pag1.Controls.Add(Me.txtP1)
        Me.pag1.Location = New System.Drawing.Point(4, 38)
        Me.pag1.Name = "pag1"
        Me.pag1.Size = New System.Drawing.Size(778, 391)
        Me.pag1.TabIndex = 4
        Me.pag1.Text = "POS主機安裝檢查"
        '
        'cmdUDLTest
        '
        Me.cmdUDLTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdUDLTest.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdUDLTest.Location = New System.Drawing.Point(664, 273)
        Me.cmdUDLTest.Name = "cmdUDLTest"
        Me.cmdUDLTest.Size = New System.Drawing.Size(109, 37)
        Me.cmdUDLTest.TabIndex = 16
        Me.cmdUDLTest.Text = "UDL測試"
        Me.cmdUDLTest.UseVisualStyleBackColor = False
        '
        'cmdAMOCFTP
        '
        Me.cmdAMOCFTP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdAMOCFTP.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdAMOCFTP.Location = New System.Drawing.Point(664, 155)
        Me.cmdAMOCFTP.Name = "cmdAMOCFTP"
        Me.cmdAMOCFTP.Size = New System.Drawing.Size(109, 49)
        Me.cmdAMOCFTP.TabIndex = 15
        Me.cmdAMOCFTP.Text = "無線點餐服務檢查"
        Me.cmdAMOCFTP.UseVisualStyleBackColor = False
        '
        'cmdSQLTest
        '
        Me.cmdSQLTest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSQLTest.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdSQLTest.Location = New System.Drawing.Point(664, 112)
        Me.cmdSQLTest.Name = "cmdSQLTest"
        Me.cmdSQLTest.Size = New System.Drawing.Size(109, 37)
        Me.cmdSQLTest.TabIndex = 14
        Me.cmdSQLTest.Text = "數據庫檢查"
        Me.cmdSQLTest.UseVisualStyleBackColor = False
        '
        'cmdCheckInstallAP
        '
        Me.cmdCheckInstallAP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdCheckInstallAP.Font = New System.Drawing.Font("新細明體", 11.0!)
        Me.cmdCheckInstallAP.Location = New System.Drawing.Point(664, 69)
        Me.cmdCheckInstallAP.Name = "cmdCheckInstallAP"
        Me.cmdCheckInstallAP.Size = New System.Drawing.Size(109, 37)
        Me.cmdCheckInstallAP.TabIndex = 8
        Me.cmdCheckInstallAP.Text = "程序安裝檢查"
        Me.cmdCheckInstallAP.UseVisualStyleBackColor = False
        '
        'txtP1
        '
        Me.txtP1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP1.Location = New System.Drawing.Point(3, 3)
        Me.txtP1.Multiline = True
        Me.txtP1.Name = "txtP1"
        Me.txtP1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtP1.Size = New System.Drawing.Size(655, 375)
        Me.txtP1.TabIndex = 2
        '
        'pag2
        '
        Me.pag2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pag2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pag2.Controls.Add(Me.cmdCMD)
        Me.pag2.Controls.Add(Me.cmdRun)
        Me.pag2.Controls.Add(Me.txtCMD)
        Me.pag2.Controls.Add(Me.txtP2)
        Me.pag2.Controls.Add(Me.lstCMD)
        Me.pag2.Location = New System.Drawing.Point(4, 38)
        Me.pag2.Name = "pag2"
        Me.pag2.Padding = New System.Windows.Forms.Padding(3)
        Me.pag2.Size = New System.Drawing.Size(778, 391)
        Me.pag2.TabIndex = 1
        Me.pag2.Text = "CMD指令"
        '
        'cmdCMD
        '
        Me.cmdCMD.BackColor = System.Drawing.Color.Yellow
        Me.cmdCMD.Location = New System.Drawing.Point(713, 15)
        Me.cmdCMD.Name = "cmdCMD"
        Me.cmdCMD.Size = New System.Drawing.Size(60, 28)
        Me.cmdCMD.TabIndex = 6
        Me.cmdCMD.Text = "CMD"
        Me.cmdCMD.UseVisualStyleBackColor = False
        '
        'cmdRun
        '
        Me.cmdRun.BackColor = System.Drawing.Color.Yellow
        Me.cmdRun.Location = New System.Drawing.Point(642, 15)
        Me.cmdRun.Name = "cmdRun"
        Me.cmdRun.Size = New System.Drawing.Size(65, 28)
        Me.cmdRun.TabIndex = 5
        Me.cmdRun.Text = "執行"
        Me.cmdRun.UseVisualStyleBackColor = False
        '
        'txtCMD
        '
        Me.txtCMD.Location = New System.Drawing.Point(220, 13)
        Me.txtCMD.Name = "txtCMD"
        Me.txtCMD.Size = New System.Drawing.Size(416, 30)
        Me.txtCMD.TabIndex = 4
        '
        'txtP2
        '
        Me.txtP2.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP2.Location = New System.Drawing.Point(220, 49)
        Me.txtP2.Multiline = True
        Me.txtP2.Name = "txtP2"
        Me.txtP2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtP2.Size = New System.Drawing.Size(548, 332)
        Me.txtP2.TabIndex = 2
        '
        'lstCMD
        '
        Me.lstCMD.FormattingEnabled = True
        Me.lstCMD.ItemHeight = 19
        Me.lstCMD.Location = New System.Drawing.Point(7, 13)
        Me.lstCMD.Name = "lstCMD"
        Me.lstCMD.Size = New System.Drawing.Size(207, 365)
        Me.lstCMD.TabIndex = 3
        '
        'pag3
        '
        Me.pag3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pag3.Controls.Add(Me.cmdControl)
        Me.pag3.Controls.Add(Me.cmdOpenBK35)
        Me.pag3.Controls.Add(Me.cmdOpenBakPath)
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
        Me.pag3.Size = New System.Drawing.Size(778, 391)
        Me.pag3.TabIndex = 2
        Me.pag3.Text = "系統檢查"
        '
        'cmdControl
        '
        Me.cmdControl.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdControl.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdControl.Location = New System.Drawing.Point(255, 280)
        Me.cmdControl.Name = "cmdControl"
        Me.cmdControl.Size = New System.Drawing.Size(117, 44)
        Me.cmdControl.TabIndex = 22
        Me.cmdControl.Text = "控制面板"
        Me.cmdControl.UseVisualStyleBackColor = False
        '
        'cmdOpenBK35
        '
        Me.cmdOpenBK35.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdOpenBK35.Location = New System.Drawing.Point(367, 20)
        Me.cmdOpenBK35.Name = "cmdOpenBK35"
        Me.cmdOpenBK35.Size = New System.Drawing.Size(155, 39)
        Me.cmdOpenBK35.TabIndex = 21
        Me.cmdOpenBK35.Text = "查看BK35資料夾"
        Me.cmdOpenBK35.UseVisualStyleBackColor = False
        '
        'cmdOpenBakPath
        '
        Me.cmdOpenBakPath.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdOpenBakPath.Location = New System.Drawing.Point(533, 20)
        Me.cmdOpenBakPath.Name = "cmdOpenBakPath"
        Me.cmdOpenBakPath.Size = New System.Drawing.Size(155, 39)
        Me.cmdOpenBakPath.TabIndex = 20
        Me.cmdOpenBakPath.Text = "查看備份資料夾"
        Me.cmdOpenBakPath.UseVisualStyleBackColor = False
        '
        'cmdOpenStartUp
        '
        Me.cmdOpenStartUp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdOpenStartUp.Location = New System.Drawing.Point(388, 279)
        Me.cmdOpenStartUp.Name = "cmdOpenStartUp"
        Me.cmdOpenStartUp.Size = New System.Drawing.Size(155, 44)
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
        Me.cmdTestFTP.Location = New System.Drawing.Point(445, 149)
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
        Me.cmdTelnet.Location = New System.Drawing.Point(194, 342)
        Me.cmdTelnet.Name = "cmdTelnet"
        Me.cmdTelnet.Size = New System.Drawing.Size(111, 32)
        Me.cmdTelnet.TabIndex = 16
        Me.cmdTelnet.Text = "telnet測試"
        Me.cmdTelnet.UseVisualStyleBackColor = False
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(107, 344)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(81, 30)
        Me.txtPort.TabIndex = 15
        Me.txtPort.Text = "3504"
        '
        'txtPOSServer
        '
        Me.txtPOSServer.Location = New System.Drawing.Point(132, 103)
        Me.txtPOSServer.Name = "txtPOSServer"
        Me.txtPOSServer.Size = New System.Drawing.Size(297, 30)
        Me.txtPOSServer.TabIndex = 10
        Me.txtPOSServer.Text = "192.168.1.101"
        '
        'txtFTP
        '
        Me.txtFTP.Location = New System.Drawing.Point(132, 156)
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
        Me.lblPort.Location = New System.Drawing.Point(21, 348)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(77, 19)
        Me.lblPort.TabIndex = 14
        Me.lblPort.Text = "通訊Port"
        '
        'cmdMSconfig
        '
        Me.cmdMSconfig.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdMSconfig.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMSconfig.Location = New System.Drawing.Point(132, 280)
        Me.cmdMSconfig.Name = "cmdMSconfig"
        Me.cmdMSconfig.Size = New System.Drawing.Size(117, 44)
        Me.cmdMSconfig.TabIndex = 13
        Me.cmdMSconfig.Text = "msconfig"
        Me.cmdMSconfig.UseVisualStyleBackColor = False
        '
        'cmdGPedit
        '
        Me.cmdGPedit.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdGPedit.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGPedit.Location = New System.Drawing.Point(9, 279)
        Me.cmdGPedit.Name = "cmdGPedit"
        Me.cmdGPedit.Size = New System.Drawing.Size(117, 44)
        Me.cmdGPedit.TabIndex = 12
        Me.cmdGPedit.Text = "gpedit"
        Me.cmdGPedit.UseVisualStyleBackColor = False
        '
        'cmdPOSserver
        '
        Me.cmdPOSserver.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPOSserver.Location = New System.Drawing.Point(445, 96)
        Me.cmdPOSserver.Name = "cmdPOSserver"
        Me.cmdPOSserver.Size = New System.Drawing.Size(185, 39)
        Me.cmdPOSserver.TabIndex = 11
        Me.cmdPOSserver.Text = "測試主機分享設定"
        Me.cmdPOSserver.UseVisualStyleBackColor = False
        '
        'lblPOSServer
        '
        Me.lblPOSServer.AutoSize = True
        Me.lblPOSServer.Location = New System.Drawing.Point(21, 114)
        Me.lblPOSServer.Name = "lblPOSServer"
        Me.lblPOSServer.Size = New System.Drawing.Size(80, 19)
        Me.lblPOSServer.TabIndex = 9
        Me.lblPOSServer.Text = "POS主機"
        '
        'cmdFTPTestCMD
        '
        Me.cmdFTPTestCMD.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdFTPTestCMD.Location = New System.Drawing.Point(612, 149)
        Me.cmdFTPTestCMD.Name = "cmdFTPTestCMD"
        Me.cmdFTPTestCMD.Size = New System.Drawing.Size(149, 39)
        Me.cmdFTPTestCMD.TabIndex = 8
        Me.cmdFTPTestCMD.Text = "FTP指令測試"
        Me.cmdFTPTestCMD.UseVisualStyleBackColor = False
        '
        'lblFTPHost
        '
        Me.lblFTPHost.AutoSize = True
        Me.lblFTPHost.Location = New System.Drawing.Point(21, 159)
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
        Me.pag4.Controls.Add(Me.cmdPrinterReg)
        Me.pag4.Controls.Add(Me.cmdViewReg)
        Me.pag4.Controls.Add(Me.cmdLoadReg)
        Me.pag4.Controls.Add(Me.cmdSaveReg)
        Me.pag4.Controls.Add(Me.txtP4)
        Me.pag4.Location = New System.Drawing.Point(4, 38)
        Me.pag4.Name = "pag4"
        Me.pag4.Size = New System.Drawing.Size(778, 391)
        Me.pag4.TabIndex = 3
        Me.pag4.Text = "本機登錄"
        '
        'cmdPrinterReg
        '
        Me.cmdPrinterReg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdPrinterReg.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdPrinterReg.Location = New System.Drawing.Point(664, 57)
        Me.cmdPrinterReg.Name = "cmdPrinterReg"
        Me.cmdPrinterReg.Size = New System.Drawing.Size(109, 38)
        Me.cmdPrinterReg.TabIndex = 6
        Me.cmdPrinterReg.Text = "印表機登錄"
        Me.cmdPrinterReg.UseVisualStyleBackColor = False
        '
        'cmdViewReg
        '
        Me.cmdViewReg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdViewReg.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdViewReg.Location = New System.Drawing.Point(661, 13)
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
        Me.txtP4.Location = New System.Drawing.Point(9, 13)
        Me.txtP4.Multiline = True
        Me.txtP4.Name = "txtP4"
        Me.txtP4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtP4.Size = New System.Drawing.Size(646, 375)
        Me.txtP4.TabIndex = 2
        '
        'pag5
        '
        Me.pag5.BackColor = System.Drawing.Color.Blue
        Me.pag5.Controls.Add(Me.lblIDrange)
        Me.pag5.Controls.Add(Me.cmdBack)
        Me.pag5.Controls.Add(Me.cmdRemoveVNCService)
        Me.pag5.Controls.Add(Me.cmdInstallVNCservice)
        Me.pag5.Controls.Add(Me.cmdSelect)
        Me.pag5.Controls.Add(Me.cmdSwitchRepeater)
        Me.pag5.Controls.Add(Me.txtRepeater)
        Me.pag5.Controls.Add(Me.txtVNC_ID)
        Me.pag5.Controls.Add(Me.Label2)
        Me.pag5.Controls.Add(Me.cmdConnectCust)
        Me.pag5.Controls.Add(Me.cmdConnectVNC)
        Me.pag5.Controls.Add(Me.cmdNumClear)
        Me.pag5.Controls.Add(Me.cmdNum9)
        Me.pag5.Controls.Add(Me.cmdNum8)
        Me.pag5.Controls.Add(Me.cmdNum7)
        Me.pag5.Controls.Add(Me.cmdNum6)
        Me.pag5.Controls.Add(Me.cmdNum5)
        Me.pag5.Controls.Add(Me.cmdNum4)
        Me.pag5.Controls.Add(Me.cmdNum3)
        Me.pag5.Controls.Add(Me.cmdNum2)
        Me.pag5.Controls.Add(Me.cmdNum1)
        Me.pag5.Controls.Add(Me.cmdNum0)
        Me.pag5.Controls.Add(Me.Label1)
        Me.pag5.Location = New System.Drawing.Point(4, 38)
        Me.pag5.Name = "pag5"
        Me.pag5.Size = New System.Drawing.Size(778, 391)
        Me.pag5.TabIndex = 5
        Me.pag5.Text = "客服連線"
        '
        'lblIDrange
        '
        Me.lblIDrange.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDrange.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblIDrange.Location = New System.Drawing.Point(227, 78)
        Me.lblIDrange.Name = "lblIDrange"
        Me.lblIDrange.Size = New System.Drawing.Size(169, 19)
        Me.lblIDrange.TabIndex = 34
        Me.lblIDrange.Text = "(數字9碼內)"
        Me.lblIDrange.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdBack
        '
        Me.cmdBack.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.Location = New System.Drawing.Point(664, 310)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(82, 64)
        Me.cmdBack.TabIndex = 33
        Me.cmdBack.Text = "<"
        Me.cmdBack.UseVisualStyleBackColor = True
        '
        'cmdRemoveVNCService
        '
        Me.cmdRemoveVNCService.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.cmdRemoveVNCService.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemoveVNCService.Location = New System.Drawing.Point(213, 206)
        Me.cmdRemoveVNCService.Name = "cmdRemoveVNCService"
        Me.cmdRemoveVNCService.Size = New System.Drawing.Size(82, 37)
        Me.cmdRemoveVNCService.TabIndex = 32
        Me.cmdRemoveVNCService.Text = "移除服務"
        Me.cmdRemoveVNCService.UseVisualStyleBackColor = False
        '
        'cmdInstallVNCservice
        '
        Me.cmdInstallVNCservice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdInstallVNCservice.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInstallVNCservice.Location = New System.Drawing.Point(19, 206)
        Me.cmdInstallVNCservice.Name = "cmdInstallVNCservice"
        Me.cmdInstallVNCservice.Size = New System.Drawing.Size(183, 37)
        Me.cmdInstallVNCservice.TabIndex = 31
        Me.cmdInstallVNCservice.Text = "設定WinVNC服務"
        Me.cmdInstallVNCservice.UseVisualStyleBackColor = False
        '
        'cmdSelect
        '
        Me.cmdSelect.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelect.Location = New System.Drawing.Point(227, 319)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(68, 52)
        Me.cmdSelect.TabIndex = 30
        Me.cmdSelect.Text = "..."
        Me.cmdSelect.UseVisualStyleBackColor = True
        '
        'cmdSwitchRepeater
        '
        Me.cmdSwitchRepeater.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSwitchRepeater.Location = New System.Drawing.Point(19, 153)
        Me.cmdSwitchRepeater.Name = "cmdSwitchRepeater"
        Me.cmdSwitchRepeater.Size = New System.Drawing.Size(121, 37)
        Me.cmdSwitchRepeater.TabIndex = 28
        Me.cmdSwitchRepeater.Text = "切換服務器"
        Me.cmdSwitchRepeater.UseVisualStyleBackColor = True
        '
        'txtRepeater
        '
        Me.txtRepeater.BackColor = System.Drawing.Color.White
        Me.txtRepeater.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRepeater.Location = New System.Drawing.Point(19, 118)
        Me.txtRepeater.Name = "txtRepeater"
        Me.txtRepeater.Size = New System.Drawing.Size(233, 29)
        Me.txtRepeater.TabIndex = 27
        '
        'txtVNC_ID
        '
        Me.txtVNC_ID.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVNC_ID.Location = New System.Drawing.Point(402, 45)
        Me.txtVNC_ID.Name = "txtVNC_ID"
        Me.txtVNC_ID.Size = New System.Drawing.Size(172, 39)
        Me.txtVNC_ID.TabIndex = 0
        Me.txtVNC_ID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(15, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 19)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "[連線服務器]"
        '
        'cmdConnectCust
        '
        Me.cmdConnectCust.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConnectCust.Location = New System.Drawing.Point(19, 322)
        Me.cmdConnectCust.Name = "cmdConnectCust"
        Me.cmdConnectCust.Size = New System.Drawing.Size(202, 49)
        Me.cmdConnectCust.TabIndex = 25
        Me.cmdConnectCust.Text = "呼叫客戶端(DrataTec)"
        Me.cmdConnectCust.UseVisualStyleBackColor = True
        '
        'cmdConnectVNC
        '
        Me.cmdConnectVNC.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdConnectVNC.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConnectVNC.Location = New System.Drawing.Point(580, 30)
        Me.cmdConnectVNC.Name = "cmdConnectVNC"
        Me.cmdConnectVNC.Size = New System.Drawing.Size(182, 55)
        Me.cmdConnectVNC.TabIndex = 24
        Me.cmdConnectVNC.Text = "接受連線(客戶端)"
        Me.cmdConnectVNC.UseVisualStyleBackColor = False
        '
        'cmdNumClear
        '
        Me.cmdNumClear.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNumClear.Location = New System.Drawing.Point(488, 310)
        Me.cmdNumClear.Name = "cmdNumClear"
        Me.cmdNumClear.Size = New System.Drawing.Size(170, 64)
        Me.cmdNumClear.TabIndex = 23
        Me.cmdNumClear.Text = "清除"
        Me.cmdNumClear.UseVisualStyleBackColor = True
        '
        'cmdNum9
        '
        Me.cmdNum9.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum9.Location = New System.Drawing.Point(576, 100)
        Me.cmdNum9.Name = "cmdNum9"
        Me.cmdNum9.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum9.TabIndex = 22
        Me.cmdNum9.Text = "9"
        Me.cmdNum9.UseVisualStyleBackColor = True
        '
        'cmdNum8
        '
        Me.cmdNum8.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum8.Location = New System.Drawing.Point(488, 100)
        Me.cmdNum8.Name = "cmdNum8"
        Me.cmdNum8.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum8.TabIndex = 21
        Me.cmdNum8.Text = "8"
        Me.cmdNum8.UseVisualStyleBackColor = True
        '
        'cmdNum7
        '
        Me.cmdNum7.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum7.Location = New System.Drawing.Point(400, 100)
        Me.cmdNum7.Name = "cmdNum7"
        Me.cmdNum7.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum7.TabIndex = 20
        Me.cmdNum7.Text = "7"
        Me.cmdNum7.UseVisualStyleBackColor = True
        '
        'cmdNum6
        '
        Me.cmdNum6.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum6.Location = New System.Drawing.Point(576, 170)
        Me.cmdNum6.Name = "cmdNum6"
        Me.cmdNum6.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum6.TabIndex = 19
        Me.cmdNum6.Text = "6"
        Me.cmdNum6.UseVisualStyleBackColor = True
        '
        'cmdNum5
        '
        Me.cmdNum5.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum5.Location = New System.Drawing.Point(488, 170)
        Me.cmdNum5.Name = "cmdNum5"
        Me.cmdNum5.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum5.TabIndex = 18
        Me.cmdNum5.Text = "5"
        Me.cmdNum5.UseVisualStyleBackColor = True
        '
        'cmdNum4
        '
        Me.cmdNum4.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum4.Location = New System.Drawing.Point(400, 170)
        Me.cmdNum4.Name = "cmdNum4"
        Me.cmdNum4.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum4.TabIndex = 17
        Me.cmdNum4.Text = "4"
        Me.cmdNum4.UseVisualStyleBackColor = True
        '
        'cmdNum3
        '
        Me.cmdNum3.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum3.Location = New System.Drawing.Point(576, 240)
        Me.cmdNum3.Name = "cmdNum3"
        Me.cmdNum3.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum3.TabIndex = 16
        Me.cmdNum3.Text = "3"
        Me.cmdNum3.UseVisualStyleBackColor = True
        '
        'cmdNum2
        '
        Me.cmdNum2.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum2.Location = New System.Drawing.Point(488, 240)
        Me.cmdNum2.Name = "cmdNum2"
        Me.cmdNum2.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum2.TabIndex = 15
        Me.cmdNum2.Text = "2"
        Me.cmdNum2.UseVisualStyleBackColor = True
        '
        'cmdNum1
        '
        Me.cmdNum1.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum1.Location = New System.Drawing.Point(400, 240)
        Me.cmdNum1.Name = "cmdNum1"
        Me.cmdNum1.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum1.TabIndex = 14
        Me.cmdNum1.Text = "1"
        Me.cmdNum1.UseVisualStyleBackColor = True
        '
        'cmdNum0
        '
        Me.cmdNum0.Font = New System.Drawing.Font("Arial", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNum0.Location = New System.Drawing.Point(400, 310)
        Me.cmdNum0.Name = "cmdNum0"
        Me.cmdNum0.Size = New System.Drawing.Size(82, 64)
        Me.cmdNum0.TabIndex = 13
        Me.cmdNum0.Text = "0"
        Me.cmdNum0.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(296, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 24)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "連線ID:"
        '
        'pag6
        '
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
        Me.pag6.Size = New System.Drawing.Size(778, 391)
        Me.pag6.TabIndex = 7
        Me.pag6.Text = "出單測試"
        Me.pag6.UseVisualStyleBackColor = True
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
        Me.cmdPrintTest2.Location = New System.Drawing.Point(37, 133)
        Me.cmdPrintTest2.Name = "cmdPrintTest2"
        Me.cmdPrintTest2.Size = New System.Drawing.Size(149, 39)
        Me.cmdPrintTest2.TabIndex = 24
        Me.cmdPrintTest2.Text = "EP指令測試"
        Me.cmdPrintTest2.UseVisualStyleBackColor = False
        '
        'cmdTestTM
        '
        Me.cmdTestTM.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdTestTM.Location = New System.Drawing.Point(37, 188)
        Me.cmdTestTM.Name = "cmdTestTM"
        Me.cmdTestTM.Size = New System.Drawing.Size(149, 39)
        Me.cmdTestTM.TabIndex = 23
        Me.cmdTestTM.Text = "EP出單測試(圖)"
        Me.cmdTestTM.UseVisualStyleBackColor = False
        '
        'pag7
        '
        Me.pag7.Controls.Add(Me.cmdAttachFile)
        Me.pag7.Controls.Add(Me.txtAttachFile)
        Me.pag7.Controls.Add(Me.txtSMTPpwd)
        Me.pag7.Controls.Add(Me.cmdSMTPpwd)
        Me.pag7.Controls.Add(Me.cmdSetSMTP)
        Me.pag7.Controls.Add(Me.txtSMTPLogin)
        Me.pag7.Controls.Add(Me.cmdTestMail)
        Me.pag7.Location = New System.Drawing.Point(4, 38)
        Me.pag7.Name = "pag7"
        Me.pag7.Size = New System.Drawing.Size(778, 391)
        Me.pag7.TabIndex = 6
        Me.pag7.Text = "其它測試"
        Me.pag7.UseVisualStyleBackColor = True
        '
        'cmdAttachFile
        '
        Me.cmdAttachFile.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdAttachFile.Location = New System.Drawing.Point(19, 179)
        Me.cmdAttachFile.Name = "cmdAttachFile"
        Me.cmdAttachFile.Size = New System.Drawing.Size(149, 39)
        Me.cmdAttachFile.TabIndex = 31
        Me.cmdAttachFile.Text = "郵件附檔"
        Me.cmdAttachFile.UseVisualStyleBackColor = False
        '
        'txtAttachFile
        '
        Me.txtAttachFile.Location = New System.Drawing.Point(174, 186)
        Me.txtAttachFile.Name = "txtAttachFile"
        Me.txtAttachFile.Size = New System.Drawing.Size(369, 30)
        Me.txtAttachFile.TabIndex = 30
        '
        'txtSMTPpwd
        '
        Me.txtSMTPpwd.Location = New System.Drawing.Point(174, 128)
        Me.txtSMTPpwd.Name = "txtSMTPpwd"
        Me.txtSMTPpwd.Size = New System.Drawing.Size(209, 30)
        Me.txtSMTPpwd.TabIndex = 29
        Me.txtSMTPpwd.Text = "<smtp-password>"
        '
        'cmdSMTPpwd
        '
        Me.cmdSMTPpwd.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSMTPpwd.Location = New System.Drawing.Point(19, 121)
        Me.cmdSMTPpwd.Name = "cmdSMTPpwd"
        Me.cmdSMTPpwd.Size = New System.Drawing.Size(149, 39)
        Me.cmdSMTPpwd.TabIndex = 28
        Me.cmdSMTPpwd.Text = "郵件發送密碼"
        Me.cmdSMTPpwd.UseVisualStyleBackColor = False
        '
        'cmdSetSMTP
        '
        Me.cmdSetSMTP.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdSetSMTP.Location = New System.Drawing.Point(19, 65)
        Me.cmdSetSMTP.Name = "cmdSetSMTP"
        Me.cmdSetSMTP.Size = New System.Drawing.Size(149, 39)
        Me.cmdSetSMTP.TabIndex = 27
        Me.cmdSetSMTP.Text = "郵件發送帳號"
        Me.cmdSetSMTP.UseVisualStyleBackColor = False
        '
        'txtSMTPLogin
        '
        Me.txtSMTPLogin.Location = New System.Drawing.Point(174, 72)
        Me.txtSMTPLogin.Name = "txtSMTPLogin"
        Me.txtSMTPLogin.Size = New System.Drawing.Size(309, 30)
        Me.txtSMTPLogin.TabIndex = 26
        Me.txtSMTPLogin.Text = "sender@mail.example"
        '
        'cmdTestMail
        '
        Me.cmdTestMail.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdTestMail.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTestMail.Location = New System.Drawing.Point(567, 262)
        Me.cmdTestMail.Name = "cmdTestMail"
        Me.cmdTestMail.Size = New System.Drawing.Size(142, 47)
        Me.cmdTestMail.TabIndex = 25
        Me.cmdTestMail.Text = "SendMail"
        Me.cmdTestMail.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cmdInvETest
        '
        Me.cmdInvETest.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmdInvETest.Location = New System.Drawing.Point(37, 299)
        Me.cmdInvETest.Name = "cmdInvETest"
        Me.cmdInvETest.Size = New System.Drawing.Size(149, 39)
        Me.cmdInvETest.TabIndex = 34
        Me.cmdInvETest.Text = "電子發票測試"
        Me.cmdInvETest.UseVisualStyleBackColor = False
        '
        'fmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 520)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "fmMain"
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
    Friend WithEvents lblIDrange As System.Windows.Forms.Label
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdRemoveVNCService As System.Windows.Forms.Button

End Class
