' Diagnostic and remote-support handlers for the main form. The test buttons check that the SQL
' data files, the FTP image folders and the service programs are installed and that their settings
' point at this machine, writing one line per check to txtP1, where "*" marks success and "!"
' marks failure. Other handlers list registry settings, open folders and files, and send a test
' receipt to a printer through EP_Open, EP_Put and EP_Close. The keypad and connect handlers build
' an ID in txtVNC_ID, record it through WriteNewID, then launch the VNCP executables with that ID
' and the host in txtRepeater. Option Compare Text makes every = and <> string comparison in this
' file case-insensitive.
Option Compare Text
Imports Evralin.bmBase
Imports System.IO
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO

Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

#Region "測試"

    ''' <summary>
    ''' Runs its checks in a fixed order and stops at the first missing folder or data file, because
    ''' the connection tests below need both databases present. Connection failures do not stop the
    ''' run, so each login or database still gets its own result line.
    ''' </summary>
    Private Sub cmdSQLTest_Click(sender As System.Object, e As System.EventArgs) Handles cmdSQLTest.Click
        On Error GoTo ErrorHandler
        Dim strMsg = ""
        Dim ConStr As String
        Dim Line = "============================================================="
        Dim xSQLSAPW = getIni(gINIFile, "SQL", "saPassword", "YOUR_SA_PASSWORD")

        txtP1.Text = ""

        If Not Directory.Exists("C:\BK35\SQLData") Then
            strMsg = "  !" & _T("資料夾:", "") & _T("SQLDATA未安裝", "")
            txtP1.AppendText(strMsg)
            txtP1.AppendText(ControlChars.NewLine)
            Exit Sub
        End If

        strMsg = _T("DB檔案檢查", "")
        txtP1.AppendText(strMsg)
        txtP1.AppendText(ControlChars.NewLine)

        If Not FileExists("C:\BK35\SQLDATA\BK35Menu.mdf") Then
            strMsg = "  !" & _T("檔案:", "") & _T("C:\BK35\SQLDATA\BK35MENU.mdf未安裝", "")
            txtP1.AppendText(strMsg)
            txtP1.AppendText(ControlChars.NewLine)
            Exit Sub
        End If
        strMsg = "  *BK35MENU" & _T("檔案檢查OK", "")
        txtP1.AppendText(strMsg)
        txtP1.AppendText(ControlChars.NewLine)

        If Not FileExists("C:\BK35\SQLDATA\bksql.mdf") Then
            strMsg = "  !" & _T("檔案:", "") & _T("C:\BK35\SQLDATA\BKSQL.mdf未安裝", "")
            txtP1.AppendText(strMsg)
            txtP1.AppendText(ControlChars.NewLine)
            Exit Sub
        End If
        strMsg = "  *BKSQL" & _T("檔案檢查OK", "")
        txtP1.AppendText(strMsg)
        txtP1.AppendText(ControlChars.NewLine)
        txtP1.AppendText(Line)
        txtP1.AppendText(ControlChars.NewLine)

        ' The sa login test runs only when LLID equals "GB", compared case-insensitively. Any
        ' other value goes straight to the two database tests, which use the idsa login.
        If LLID = "GB" Then
            strMsg = _T("sa帳號測試", "")
            txtP1.AppendText(strMsg)
            txtP1.AppendText(ControlChars.NewLine)
            ' The server name is this machine's name with no instance part, and the test targets
            ' the master database rather than one of the application databases.
            ConStr = "Server=" & Environment.MachineName & ";Database=master;User Id=sa;Password=" & xSQLSAPW & ";"
            If TestSQLConn(ConStr) Then
                strMsg = "  *sa" & _T("帳號連線測試OK", "") & ""
            Else
                strMsg = "  !sa" & _T("帳號連線測試失敗", "") & ""
            End If
            txtP1.AppendText(strMsg)
            txtP1.AppendText(ControlChars.NewLine)
        End If
        strMsg = _T("DB連接測試", "")
        txtP1.AppendText(strMsg)
        txtP1.AppendText(ControlChars.NewLine)

        ' Each database test builds its own connection string and reads the idsa password again;
        ' the two strings differ only in Database. The Boolean from TestSQLConn chooses between
        ' the OK line and the failure line.
        ConStr = "Server=" & Environment.MachineName & ";Database=BK35MENU;User Id=idsa;Password=" & getIni(gINIFile, "SQL", "idsaPassword", "YOUR_IDSA_PASSWORD") & ";"
        If TestSQLConn(ConStr) Then
            strMsg = "  *BK35MENU" & _T("權限數據庫連線測試OK", "") & ""
        Else
            strMsg = "  !BK35MENU" & _T("權限數據庫連線測試失敗", "") & ""
        End If
        txtP1.AppendText(strMsg)
        txtP1.AppendText(ControlChars.NewLine)

        ConStr = "Server=" & Environment.MachineName & ";Database=BKSQL;User Id=idsa;Password=" & getIni(gINIFile, "SQL", "idsaPassword", "YOUR_IDSA_PASSWORD") & ";"
        If TestSQLConn(ConStr) Then
            strMsg = "  *BKSQL" & _T("交易數據庫連線測試OK", "") & ""
        Else
            strMsg = "  !BKSQL" & _T("交易數據庫連線測試失敗", "") & ""
        End If
        txtP1.AppendText(strMsg)
        txtP1.AppendText(ControlChars.NewLine)

' Execution falls into this label after the last check. Labels do not end a Sub, so this Exit Sub
' keeps the normal path from running into ErrorHandler.
ExitHandler:
        On Error Resume Next
        Exit Sub
' ErrorProc receives the routine name. Resume Next then carries on with the statement after the
' one that raised the error, so the remaining checks still run.
ErrorHandler:
        ErrorProc("cmdSQLTest_Click")
        Resume Next

    End Sub

    ''' <summary>
    ''' Takes a path without an extension and checks for the .exe and the .ini beside it. It then
    ''' reads the database server name from the INI and compares it with this machine's name. For
    ''' example, "C:\BNServ\BNServ" checks C:\BNServ\BNServ.exe and C:\BNServ\BNServ.ini. Output is
    ''' appended and txtP1 is never cleared here, so the caller clears it first.
    ''' </summary>
    Private Sub CheckProg(ByVal psProgPath As String, ByVal psProgName As String)
        On Error GoTo ErrorHandler

        Dim GCNT, strSource As String
        Dim str = ""
        Dim ProgFile, iniFile As String


        str = psProgName & _T("安裝檢查", "")
        txtP1.AppendText(str)
        txtP1.AppendText(ControlChars.NewLine)

        ProgFile = psProgPath & ".exe"
        iniFile = psProgPath & ".ini"

        If Not FileExists(ProgFile) Then
            str = "  !" & _T("程式沒有安裝", "")
            txtP1.AppendText(str)
            txtP1.AppendText(ControlChars.NewLine)
            Exit Sub
        End If
        If Not FileExists(iniFile) Then
            str = "  !" & _T("設定檔沒有安裝.", "")
            txtP1.AppendText(str)
            txtP1.AppendText(ControlChars.NewLine)
            Exit Sub
        End If

        ' A path containing APClient (text compare, any case) or AutoFits (binary compare, exact
        ' case) stores the server name directly in PARAM/DBSource. For every other program,
        ' PARAM/GCNT is read and getSQLDBSource turns it into the server name.
        If InStr(psProgPath, "APClient", CompareMethod.Text) > 0 Then
            strSource = getIni(iniFile, "PARAM", "DBSource")
        ElseIf InStr(psProgPath, "AutoFits", CompareMethod.Binary) > 0 Then
            strSource = getIni(iniFile, "PARAM", "DBSource")
        Else
            GCNT = getIni(iniFile, "PARAM", "GCNT")
            strSource = getSQLDBSource(GCNT)
        End If
        ' The check passes when the source equals the machine name in any case, or equals
        ' "(local)". With a machine named POS01, "pos01" and "(LOCAL)" pass. "localhost" fails,
        ' and the message suggests POS01 instead.
        If UCase(strSource) <> UCase(Environment.MachineName) And LCase(strSource) <> "(local)" Then
            str = "  !" & _T("INI設定錯誤:", "") & strSource & _T("應改為", "") & "=>" & Environment.MachineName
            txtP1.AppendText(str)
            txtP1.AppendText(ControlChars.NewLine)
        Else
            str = "  *" & _T("檢查OK", "")
            txtP1.AppendText(str)
            txtP1.AppendText(ControlChars.NewLine)
        End If

ExitHandler:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("CheckProg")
        Resume Next
    End Sub

    ''' <summary>
    ''' First runs CheckProg for BNServ. It then checks D:\FTPDir and its MenuData and ShowData
    ''' subfolders, stopping at the first missing one. Next it logs in to the FTP service on this
    ''' machine and lists the *.jpg files in /menudata and /showdata. Both counts print before
    ''' either file list.
    ''' </summary>
    Private Sub cmdAMOCFTP_Click(sender As System.Object, e As System.EventArgs) Handles cmdAMOCFTP.Click
        On Error GoTo ErrorHandler
        Dim strMsg = ""
        Dim str = ""
        Dim loMenuFiles As List(Of String)
        Dim loShowFiles As List(Of String)
        Dim FTP As FitsFTP

        Dim Line = "============================================================="

        txtP1.Text = ""

        CheckProg("C:\BNServ\BNServ", _T("無線點餐通訊服務", ""))
        txtP1.AppendText(Line)
        txtP1.AppendText(ControlChars.NewLine)

        str = _T("圖檔服務檢查", "")
        txtP1.AppendText(str)
        txtP1.AppendText(ControlChars.NewLine)
        txtP1.AppendText(Line)
        txtP1.AppendText(ControlChars.NewLine)

        If Not Directory.Exists("D:\FTPDir") Then
            strMsg = _T("資料夾:", "") & _T("FTPDir未安裝", "")
            txtP1.AppendText(strMsg)
            txtP1.AppendText(ControlChars.NewLine)
            Exit Sub
        End If
        strMsg = "*FTPDir" & _T("檢查OK", "")
        txtP1.AppendText(strMsg)
        txtP1.AppendText(ControlChars.NewLine)

        If Not Directory.Exists("D:\FTPDir\MenuData") Then
            strMsg = _T("資料夾:", "") & _T("MenuData未安裝", "")
            txtP1.AppendText(strMsg)
            txtP1.AppendText(ControlChars.NewLine)
            Exit Sub
        End If

        strMsg = "*MenuData" & _T("檢查OK", "")
        txtP1.AppendText(strMsg)
        txtP1.AppendText(ControlChars.NewLine)

        If Not Directory.Exists("D:\FTPDir\ShowData") Then
            strMsg = "ShowData" & _T("ShowData未安裝", "")
            txtP1.AppendText(strMsg)
            txtP1.AppendText(ControlChars.NewLine)
            Exit Sub
        End If

        strMsg = "*ShowData" & _T("檢查OK", "")
        txtP1.AppendText(strMsg)
        txtP1.AppendText(ControlChars.NewLine)
        txtP1.AppendText("=============================================================")
        txtP1.AppendText(ControlChars.NewLine)

        ' A single FitsFTP object is used for both listings. If Open fails, the handler ends here
        ' with the failure line and makes no further FTP calls.
        FTP = New FitsFTP("127.0.0.1", "store", getIni(gINIFile, "FTP", "storePassword", "YOUR_FTP_PASSWORD"), "", "")
        If Not FTP.Open() Then
            str = _T("本機FTP登入測試失敗", "")
            txtP1.AppendText(str)
            txtP1.AppendText(ControlChars.NewLine)
            Exit Sub
        End If

        str = _T("*本機FTP登入檢查OK", "")
        txtP1.AppendText(str)
        txtP1.AppendText(ControlChars.NewLine)
        txtP1.AppendText("=============================================================")
        txtP1.AppendText(ControlChars.NewLine)

        ' Failures in ChDir and ListFile are reported in a message box, not in txtP1, and the
        ' session is closed before the handler leaves.
        If Not FTP.ChDir("/menudata") Then
            MsgBox("menudata Error")
            FTP.Close()
            Exit Sub
        End If

        loMenuFiles = New List(Of String)
        If Not FTP.ListFile("*.jpg", loMenuFiles, "") Then
            MsgBox("list menudata Error")
            FTP.Close()
            Exit Sub
        End If

        str = _T("單品圖檔總數:", "") & loMenuFiles.Count
        txtP1.AppendText(str)
        txtP1.AppendText(ControlChars.NewLine)
        ' The session is closed after the menu listing and opened again before changing to
        ' /showdata, so each listing starts from a fresh login. Both lists are kept and printed
        ' only after the second Close.
        FTP.Close()

        If Not FTP.Open() Then
            str = _T("本機FTP登入測試失敗", "")
            txtP1.AppendText(str)
            txtP1.AppendText(ControlChars.NewLine)
            txtP1.AppendText("=============================================================")
            txtP1.AppendText(ControlChars.NewLine)
            Exit Sub
        End If

        If Not FTP.ChDir("/showdata") Then
            MsgBox("showdata Error")
            FTP.Close()
            Exit Sub
        End If

        loShowFiles = New List(Of String)
        If Not FTP.ListFile("*.jpg", loShowFiles, "") Then
            MsgBox("list showdata Error")
            FTP.Close()
            Exit Sub
        End If
        str = _T("展示圖檔總數:", "") & loShowFiles.Count
        txtP1.AppendText(str)
        txtP1.AppendText(ControlChars.NewLine)
        txtP1.AppendText("=============================================================")
        txtP1.AppendText(ControlChars.NewLine)
        FTP.Close()

        ' Each name is printed with its category prefix, menu images first and then display
        ' images, with a rule line after each group.
        For Each fn As String In loMenuFiles
            str = _T("單品圖檔=>", "") & fn
            txtP1.AppendText(str)
            txtP1.AppendText(ControlChars.NewLine)
        Next
        txtP1.AppendText("=============================================================")
        txtP1.AppendText(ControlChars.NewLine)
        For Each fn As String In loShowFiles
            str = _T("展示圖檔=>", "") & fn
            txtP1.AppendText(str)
            txtP1.AppendText(ControlChars.NewLine)
        Next
        txtP1.AppendText("=============================================================")
        txtP1.AppendText(ControlChars.NewLine)

ExitHandler:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdAMOCFTP_Click")
        Resume Next
    End Sub


    ''' <summary>
    ''' Writes two .udl files beside the executable, one for each database. Each file holds an OLE
    ''' DB init string that uses the idsa login against this machine. Each file is then opened
    ''' through ShellAndWait. The BKSQL file is written only after the ShellAndWait call for
    ''' BK35Menu has returned.
    ''' </summary>
    Private Sub cmdUDLTest_Click(sender As System.Object, e As System.EventArgs) Handles cmdUDLTest.Click
        On Error GoTo ErrorHandler

        Dim ConStr As String

        Dim sFile As String

        txtP1.Text = ""

        ConStr = "Provider=SQLOLEDB.1;Persist Security Info=False;User ID=idsa;Password=" & getIni(gINIFile, "SQL", "idsaPassword", "YOUR_IDSA_PASSWORD") & ";Initial Catalog=BK35MENU;"
        ConStr = ConStr & "Data Source=" & Environment.MachineName
        ' A Unicode file with the "[oledb]" header followed by the comment line is the Universal
        ' Data Link file layout. The False argument overwrites any existing file of the same name.
        Using writer1 As StreamWriter = New StreamWriter(App.Path & "\BK35Menu.udl", False, System.Text.Encoding.Unicode)
            writer1.WriteLine("[oledb]")
            writer1.WriteLine("; Everything after this line is an OLE DB initstring")
            writer1.WriteLine(ConStr)
        End Using

        sFile = App.Path & "\BK35Menu.udl"
        ShellAndWait(sFile, AppWinStyle.NormalFocus, 0)

        ConStr = "Provider=SQLOLEDB.1;Persist Security Info=False;User ID=idsa;Password=" & getIni(gINIFile, "SQL", "idsaPassword", "YOUR_IDSA_PASSWORD") & ";Initial Catalog=BKSQL;"
        ConStr = ConStr & "Data Source=" & Environment.MachineName
        Using writer2 As StreamWriter = New StreamWriter(App.Path & "\BKSQL.udl", False, System.Text.Encoding.Unicode)
            writer2.WriteLine("[oledb]")
            writer2.WriteLine("; Everything after this line is an OLE DB initstring")
            writer2.WriteLine(ConStr)
        End Using

        sFile = App.Path & "\BKSQL.udl"
        ShellAndWait(sFile, AppWinStyle.NormalFocus, 0)


ExitHandler:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdUDLTest_Click")
        Resume Next
    End Sub


    Private Sub txtPort_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPort.TextChanged

    End Sub

    Private Sub lblPort_Click(sender As System.Object, e As System.EventArgs) Handles lblPort.Click

    End Sub


    ''' <summary>
    ''' Lists every value under HKCU\Software\VB and VBA Program Settings, which is where VB's
    ''' SaveSetting stores App\Section\Key values. Each value becomes one line,
    ''' "App,Section,Name,Value", in txtP4. The ID_KIT application is skipped, compared without
    ''' regard to case. Only two levels are walked, so values placed directly on an App key or in
    ''' deeper subkeys are not listed.
    ''' </summary>
    Private Sub cmdViewReg_Click(sender As System.Object, e As System.EventArgs) Handles cmdViewReg.Click
        On Error GoTo ErrorHandler

        ' The key is opened read-only (False). It is closed in ExitHandler, which the normal path
        ' falls into.
        Dim BaseKey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\", False)
        Dim AppKey, SectionKey As RegistryKey
        Dim AppNames(), SectionNames(), ValueNameList() As String
        Dim AppName, SectionName, ValueName As String
        Dim sTmp As String

        txtP4.Clear()

        AppNames = BaseKey.GetSubKeyNames()
        For Each AppName In AppNames
            If AppName <> "ID_KIT" Then
                AppKey = BaseKey.OpenSubKey(AppName)

                SectionNames = AppKey.GetSubKeyNames()
                For Each SectionName In SectionNames
                    SectionKey = AppKey.OpenSubKey(SectionName)

                    ValueNameList = SectionKey.GetValueNames()
                    For Each ValueName In ValueNameList
                        ' GetValue returns an Object, and the & operator converts it to text when
                        ' the line is built.
                        sTmp = AppName & "," & SectionName & "," & ValueName & "," & SectionKey.GetValue(ValueName)
                        txtP4.AppendText(sTmp)
                        txtP4.AppendText(ControlChars.NewLine)
                    Next
                    SectionKey.Close()
                Next
                AppKey.Close()
            End If
        Next

ExitHandler:
        On Error Resume Next
        BaseKey.Close()
        Exit Sub
ErrorHandler:
        ErrorProc("cmdViewReg_Click")
        Resume Next
    End Sub

    ''' <summary>
    ''' The dialog starts at C:\, and FilterIndex 1 preselects the first filter pair, INI files. If
    ''' the user cancels, nothing is opened.
    ''' </summary>
    Private Sub cmdINIFile_Click(sender As System.Object, e As System.EventArgs) Handles cmdINIFile.Click
        On Error GoTo ErrorHandler

        Dim strInitDirectory As String

        strInitDirectory = "C:\"
        OpenFileDialog1.InitialDirectory = strInitDirectory
        OpenFileDialog1.Filter = "INI files |*.ini|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            OpenTxtFile(OpenFileDialog1.FileName)
        End If

ExitHandler:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdINIFile_Click")
        Resume Next
    End Sub

    ''' <summary>
    ''' Passing a folder path to Process.Start opens the folder with the shell's default handler.
    ''' Here the folder is the current user's Startup folder.
    ''' </summary>
    Private Sub cmdOpenStartUp_Click(sender As System.Object, e As System.EventArgs) Handles cmdOpenStartUp.Click
        On Error GoTo ErrorHandler

        Dim FolderName As String

        FolderName = Environment.GetFolderPath(Environment.SpecialFolder.Startup)
        Process.Start(FolderName)

ExitHandler:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdOpenStartUp_Click")
        Resume Next
    End Sub

    ''' <summary>
    ''' Same shell open as above, applied to the root of drive D.
    ''' </summary>
    Private Sub cmdOpenBakPath_Click(sender As System.Object, e As System.EventArgs) Handles cmdOpenBakPath.Click
        On Error GoTo ErrorHandler

        Dim FolderName As String

        FolderName = "D:\"
        Process.Start(FolderName)

ExitHandler:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdOpenBakPath_Click")
        Resume Next
    End Sub

    Private Sub cmdOpenBK35_Click(sender As System.Object, e As System.EventArgs) Handles cmdOpenBK35.Click
        On Error GoTo ErrorHandler

        Dim FolderName As String

        FolderName = "C:\BK35"
        Process.Start(FolderName)

ExitHandler:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdOpenBK35_Click")
        Resume Next
    End Sub

    ''' <summary>
    ''' Unlike the handlers around it, this one has no On Error handler, so an exception from
    ''' Process.Start is not passed to ErrorProc.
    ''' </summary>
    Private Sub cmdControl_Click(sender As System.Object, e As System.EventArgs) Handles cmdControl.Click
        Dim lgExe As String
        lgExe = "Control.exe"
        Process.Start(lgExe)
    End Sub

    ''' <summary>
    ''' Sends a test receipt to the port named in cboPrinter. The sequence is: reset, three NVRAM
    ''' command blocks each followed by a caption, a centred rule, a QR code of strURL with the URL
    ''' printed beneath it, left-aligned sample lines, then a feed and a cut. EP_Close in
    ''' ExitHandler runs both after a normal finish and after a failed open.
    ''' </summary>
    Private Sub cmdTestTM_Click(sender As System.Object, e As System.EventArgs) Handles cmdTestTM.Click
        ' hndl is declared before On Error and starts as Nothing. EP_Open receives it together
        ' with the port name, 9600 and 0, and every later EP_Put and EP_Close call takes both the
        ' port and the handle.
        Dim hndl As IntPtr = Nothing
        On Error GoTo ErrorHandler

        Dim strPort As String
        Dim strMsg = ""
        ' Dim bytNV(10) gives 11 bytes, indices 0 to 10. Each block below sets all of them before
        ' sending.
        Dim bytNV(10) As Byte
        Dim strTMP As String

        strPort = cboPrinter.Text

        ' If the open fails, the port name is shown and GoTo ExitHandler still calls EP_Close.
        If Not EP_Open(strPort, hndl, 9600, 0) Then
            strMsg = _T("無法開啟", "") & ":" & strPort
            MsgBox(strMsg)
            GoTo ExitHandler
        End If

        ' Initialize printer
        strTMP = Chr(27) & "@"
        EP_Put(strPort, hndl, strTMP)

        '//測試NVRAM指令模式
        bytNV(0) = &H1D
        bytNV(1) = &H28
        bytNV(2) = &H4C
        bytNV(3) = &H6
        bytNV(4) = &H0
        bytNV(5) = &H30
        bytNV(6) = &H45
        bytNV(7) = &H20
        bytNV(8) = &H20
        bytNV(9) = &H1
        bytNV(10) = &H1

        EP_Put(strPort, hndl, bytNV)

        strTMP = ""
        strTMP = strTMP & vbLf
        strTMP = strTMP + _T("EP_NVRAM 測試: (32, 48) ", "") & vbLf
        strTMP = strTMP & "------------------------------" & vbLf
        strTMP = strTMP & vbLf

        EP_Put(strPort, hndl, strTMP)

        '//測試NVRAM指令模式
        bytNV(0) = &H1D
        bytNV(1) = &H28
        bytNV(2) = &H4C
        bytNV(3) = &H6
        bytNV(4) = &H0
        bytNV(5) = &H30
        bytNV(6) = &H45
        bytNV(7) = &H20
        bytNV(8) = &H30
        bytNV(9) = &H1
        bytNV(10) = &H1
        EP_Put(strPort, hndl, bytNV)
        strTMP = ""
        strTMP = strTMP & vbLf
        strTMP = strTMP + _T("EP_NVRAM 測試: (48, 48) ", "") & vbLf
        strTMP = strTMP & "------------------------------" & vbLf
        strTMP = strTMP & vbLf

        EP_Put(strPort, hndl, strTMP)

        '//測試NVRAM指令模式
        bytNV(0) = &H1D
        bytNV(1) = &H28
        bytNV(2) = &H4C
        bytNV(3) = &H6
        bytNV(4) = &H0
        bytNV(5) = &H30
        bytNV(6) = &H45
        bytNV(7) = &H30
        bytNV(8) = &H30
        bytNV(9) = &H1
        bytNV(10) = &H1
        EP_Put(strPort, hndl, bytNV)

        ' ESC a with argument 1 centres what follows, here the rule, the QR code and the URL text.
        ' The later ESC a with argument 0 returns to left alignment.
        strTMP = "" & Chr(27) & "a" & Chr(1)
        strTMP = strTMP & "------------------------------" & vbLf
        strTMP = strTMP & vbCrLf

        EP_Put(strPort, hndl, strTMP)

        Dim strURL As String
        strURL = "http://203.0.113.37/download/產品手冊文件"
        ' The QR command is built by EPSON_TM.ESC_QRCode_CMD and sent as a single EP_Put call. The
        ' URL is then printed as plain text so it can be read without scanning.
        EP_Put(strPort, hndl, EPSON_TM.ESC_QRCode_CMD(50, 6, 49, strURL))
        strTMP = vbLf
        strTMP = strTMP & vbLf
        strTMP = strTMP & strURL & vbLf
        strTMP = strTMP & "------------------------------" & vbLf
        strTMP = strTMP & vbCrLf
        EP_Put(strPort, hndl, strTMP)

        strTMP = ""
        strTMP = strTMP & "" & Chr(27) & "a" & Chr(0)
        ' The caption and sample lines go through _T like the other captions, so sample text has
        ' to stay within the width the paper can show.
        strTMP = strTMP & _T("EP_出單指令測試", "") & vbLf
        strTMP = strTMP & _T("===========================30", "") & vbLf
        strTMP = strTMP & _T("1234567890A23456789B123456789C123456789", "") & vbLf
        strTMP = strTMP & _T("=====================================40", "") & vbLf
        strTMP = strTMP & _T("中文顯示  一二三四五", "") & vbLf
        strTMP = strTMP & _T("=======================================1234567890", "") & vbLf

        EP_Put(strPort, hndl, strTMP)

        strTMP = ""
        ' ESC d 9 feeds nine lines so the printed text clears the cutter before ESC i cuts the
        ' paper.
        strTMP = strTMP & "" & Chr(27) & "d" & Chr(9)
        '//切刀
        strTMP = strTMP & "" & Chr(27) & "i"

        EP_Put(strPort, hndl, strTMP)

ExitHandler:
        On Error Resume Next
        EP_Close(strPort, hndl)
        Exit Sub
ErrorHandler:
        ErrorProc("cmdTestTM_Click")
        Resume Next
    End Sub

#End Region

#Region "From"

    ''' <summary>
    ''' The keypad clears the ID or appends one digit per button and then returns focus to
    ''' txtVNC_ID, so keyboard input can continue. On Error Resume Next ignores any failure in these
    ''' handlers.
    ''' </summary>
    Private Sub cmdNumClear_Click(sender As System.Object, e As System.EventArgs) Handles cmdNumClear.Click
        On Error Resume Next
        txtVNC_ID.Text = ""
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum0_Click(sender As System.Object, e As System.EventArgs) Handles cmdNum0.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "0"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum1_Click(sender As System.Object, e As System.EventArgs) Handles cmdNum1.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "1"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum2_Click(sender As System.Object, e As System.EventArgs) Handles cmdNum2.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "2"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum3_Click(sender As System.Object, e As System.EventArgs) Handles cmdNum3.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "3"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum4_Click(sender As System.Object, e As System.EventArgs) Handles cmdNum4.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "4"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum5_Click(sender As System.Object, e As System.EventArgs) Handles cmdNum5.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "5"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum6_Click(sender As System.Object, e As System.EventArgs) Handles cmdNum6.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "6"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum7_Click(sender As System.Object, e As System.EventArgs) Handles cmdNum7.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "7"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum8_Click(sender As System.Object, e As System.EventArgs) Handles cmdNum8.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "8"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum9_Click(sender As System.Object, e As System.EventArgs) Handles cmdNum9.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "9"
        txtVNC_ID.Focus()
    End Sub

    ''' <summary>
    ''' Requires a non-empty ID. If a winvnc process is already running, the user is asked whether
    ''' to remove it, with No as the default; No stops here and Yes calls VNCremoveService before
    ''' the launch. The button stays hidden during the launch and is shown again in ExitHandler,
    ''' which every exit path reaches.
    ''' </summary>
    Private Sub cmdConnectVNC_Click(sender As System.Object, e As System.EventArgs) Handles cmdConnectVNC.Click
        On Error GoTo ErrorHandler
        Dim str = ""
        Dim runstr As String
        Dim vncpath As String


        If txtVNC_ID.Text.Length < 1 Then
            str = _T("必需輸入連線ID", "")
            MsgBox(str)
            GoTo ExitHandler
        End If

        If IsProcessRunning("winvnc") Then
            If MsgBox(_T("winvnc服務正在執行中, 要移除嗎", ""), MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                GoTo ExitHandler
            End If
            VNCremoveService()
        End If

        vncpath = App.Path & "\VNCP\winvnc.exe"
        If Not FileExists(vncpath) Then
            str = _T("VNC未安裝:" & vncpath, "")
            MsgBox(str)
            GoTo ExitHandler
        End If

        cmdConnectVNC.Visible = False
        ' DoEvents lets the form repaint with the button hidden before the blocking launch and
        ' pause.
        DoEvents()

        ' With ID 1234 and repeater "host", the arguments become " -sc_exit  -id:1234
        ' -autoreconnect -connect host:5600 -run". The command line is logged exactly as started.
        runstr = " -sc_exit "
        runstr = runstr & " -id:" & txtVNC_ID.Text
        runstr = runstr & " -autoreconnect -connect " & txtRepeater.Text & ":5600 -run"
        StartProg(vncpath, runstr, 0)
        WriteLog(vncpath & " " & runstr)
        Pause(1)

ExitHandler:
        On Error Resume Next
        cmdConnectVNC.Visible = True
        Exit Sub
ErrorHandler:
        ErrorProc("cmdConnectVNC_Click")
        Resume Next
    End Sub


    ''' <summary>
    ''' When msProgPath is "CC1212" and LLID is "GB", the ID must be 4 to 7 characters inclusive, so
    ''' "123" and "12345678" are rejected. WriteNewID records the ID before the viewer's presence is
    ''' checked, so the ID is stored even if the viewer is missing.
    ''' </summary>
    Private Sub cmdConnectCust_Click(sender As System.Object, e As System.EventArgs) Handles cmdConnectCust.Click
        On Error GoTo ErrorHandler
        Dim str = ""
        Dim runstr As String
        Dim vncpath As String

        If txtVNC_ID.Text.Length < 1 Then
            str = _T("必需輸入連線ID", "")
            MsgBox(str)
            GoTo ExitHandler
        End If

        Select Case msProgPath
            Case "CC1212"
                If LLID = "GB" Then
                    If txtVNC_ID.TextLength < 4 Or txtVNC_ID.TextLength > 7 Then
                        str = _T("連線ID需為4-7碼", "")
                        MsgBox(str)
                        GoTo ExitHandler
                    End If
                End If
        End Select

        WriteNewID()
        vncpath = App.Path & "\VNCP\vncviewer.exe"
        If Not FileExists(vncpath) Then
            str = _T("VNC未安裝:" & vncpath, "")
            MsgBox(str)
            GoTo ExitHandler
        End If

        cmdConnectCust.Visible = False
        DoEvents()

        ' The proxy port is 5699 only when txtRepeater matches the host literal tested here, in
        ' any case. Every other host gets 5900.
        If txtRepeater.Text = "relay.example" Then
            runstr = " -proxy " & txtRepeater.Text & ":5699 "
        Else
            runstr = " -proxy " & txtRepeater.Text & ":5900 "
        End If

        ' With ID 1234, the arguments end in " ID:1234 -autoacceptincoming". The pause afterwards
        ' is 7, compared with 1 after starting winvnc.
        runstr = runstr & " ID:" & txtVNC_ID.Text
        runstr = runstr & " -autoacceptincoming"
        StartProg(vncpath, runstr, 0)
        WriteLog(vncpath & " " & runstr)
        Pause(7)

ExitHandler:
        On Error Resume Next
        cmdConnectCust.Visible = True
        Exit Sub
ErrorHandler:
        ErrorProc("cmdConnectCust_Click")
        Resume Next
    End Sub

    ''' <summary>
    ''' Keeps ID.txt beside the executable as lines of the form "ID,...". It appends a new line only
    ''' when no existing line starts with the ID followed by a comma. Including the comma in the
    ''' prefix stops ID 12 from matching a line "123,...". FileMode.OpenOrCreate creates an empty
    ''' file if none exists, so the loop runs zero times and the ID is written.
    ''' </summary>
    Private Sub WriteNewID()
        On Error GoTo ErrorHandler
        Dim myfile As String
        Dim sLine As String = ""
        Dim oReader As StreamReader
        Dim sPrefix As String = ""


        myfile = App.Path & "\ID.txt"
        sPrefix = txtVNC_ID.Text & ","
        oReader = New StreamReader(New FileStream(myfile, FileMode.OpenOrCreate), System.Text.Encoding.Default)
        Do While oReader.EndOfStream <> True
            sLine = oReader.ReadLine

            ' Because of Option Compare Text this prefix test ignores case. On a match the reader
            ' is closed before the early return, so the file is not left open.
            If sPrefix = LeftFS(sLine, sPrefix.Length) Then
                oReader.Close()
                Exit Sub
            End If
        Loop

        ' The reader is closed before WriteText so the file is no longer held open by this stream
        ' when it is appended to.
        oReader.Close()
        WriteText(txtVNC_ID.Text & ",...", myfile, Nothing)

ExitHandler:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("WriteNewID")
        Resume Next
    End Sub

    Private Sub txtRepeater_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRepeater.TextChanged

    End Sub

    ''' <summary>
    ''' Toggles txtRepeater between two hosts. Only a case-insensitive match of the first Case value
    ''' switches to the second host. Any other text, including an empty box or a hand-typed host,
    ''' becomes the first value.
    ''' </summary>
    Private Sub cmdSwitchRepeater_Click(sender As System.Object, e As System.EventArgs) Handles cmdSwitchRepeater.Click
        On Error GoTo ErrorHandler

        Select Case txtRepeater.Text
            Case "relay.example"
                txtRepeater.Text = "203.0.113.37"
            Case Else
                txtRepeater.Text = "relay.example"
        End Select

ExitHandler:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdSwitchRepeater_Click")
        Resume Next
    End Sub

#End Region

#Region "From"

    Private Sub tabPage_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tabPage.SelectedIndexChanged
        On Error GoTo ErrorHandler

        ' SelectedIndex is zero-based, so Case 5 is the sixth tab. Selecting it moves focus to
        ' txtVNC_ID.
        Select Case tabPage.SelectedIndex
            Case 5
                txtVNC_ID.Focus()
        End Select

ExitHandler:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("tabPage_SelectedIndexChanged")
        Resume Next
    End Sub

#End Region

#Region "Comm"
    ''' <summary>
    ''' CID starts empty and is handed to fmList.ShowForm. txtVNC_ID changes only if CID is
    ''' non-empty afterwards, so an empty result leaves the current ID untouched.
    ''' </summary>
    Private Sub cmdSelect_Click(sender As System.Object, e As System.EventArgs) Handles cmdSelect.Click
        On Error GoTo ErrorHandler
        Dim CID = ""

        fmList.ShowForm(CID)
        If CID <> "" Then
            txtVNC_ID.Text = CID
        End If

ExitHandler:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdSelect_Click")
        Resume Next
    End Sub


    ''' <summary>
    ''' Double-clicking the date label opens gLOGFile through OpenTxtFile. If the file is missing,
    ''' the path is shown in lblMsg through DisplblMsg instead of a message box.
    ''' </summary>
    Private Sub lblDate_DoubleClick(sender As System.Object, e As System.EventArgs) Handles lblDate.DoubleClick
        On Error GoTo ErrorHandler
        Dim str = ""

        If FileExists(gLOGFile) Then
            OpenTxtFile(gLOGFile)
        Else
            str = _T("沒找到檔案:", "") & gLOGFile
            DisplblMsg(lblMsg, str, 0)
        End If

ExitHandler:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("lblDate_DoubleClick")
        Resume Next
    End Sub
#End Region

End Class
