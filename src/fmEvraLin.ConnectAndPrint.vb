Option Compare Text
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.IO.Ports
Imports System.Data.SqlClient

Partial Public Class fmEvraLin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends a digit to the connection ID and moves the focus back to the text box, so typing and
    ''' the on-screen keypad feed the same field; On Error Resume Next makes any failure silent.
    ''' </summary>
    Private Sub cmdNum7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNum7.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "7"
        txtVNC_ID.Focus()
    End Sub

    ''' <summary>
    ''' Same as cmdNum7_Click, with the digit 8.
    ''' </summary>
    Private Sub cmdNum8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNum8.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "8"
        txtVNC_ID.Focus()
    End Sub

    ''' <summary>
    ''' Same as cmdNum7_Click, with the digit 9.
    ''' </summary>
    Private Sub cmdNum9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNum9.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "9"
        txtVNC_ID.Focus()
    End Sub


    'VNCP使用
    Private Sub cmdConnectVNC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnectVNC.Click
        On Error GoTo ErrorHandler
        Dim ErrMsg As String = ""
        Dim sCmdline As String
        Dim sFileName As String
        Dim sTmp As String = ""
        ' Spaces are taken out before the length checks, so " 123 45" counts as the 5 characters
        ' "12345".
        If (InStr(txtVNC_ID.Text, " ")) > 0 Then
            txtVNC_ID.Text = txtVNC_ID.Text.Replace(" ", "")
        End If
        DoEvents()
        If txtVNC_ID.Text.Length < 1 Then
            ErrMsg = _T("必需輸入連線ID", "")
            MsgBox(ErrMsg)
            GoTo ExitPROC
        ElseIf txtVNC_ID.Text.Length > 10 Then
            ErrMsg = _T("連線ID不能大於10碼", "")
            MsgBox(ErrMsg)
            GoTo ExitPROC
        End If
        'winvnc有ID長度限制, 最大21xxxxxxxxx
        If txtVNC_ID.Text.Length = 10 Then
            If LeftFS(txtVNC_ID.Text, 2) >= "21" Then
                ErrMsg = _T("連線ID數值不能大於21xxxxxxxx碼", "")
                MsgBox(ErrMsg)
                GoTo ExitPROC
            End If
        End If

        ' winvnc.exe must sit in the VNCP folder under the program's path; otherwise the handler
        ' stops before changing anything.
        sFileName = App.Path & "\VNCP\winvnc.exe"
        If Not FileExists(sFileName) Then
            ErrMsg = _T("VNC未安裝:" & sFileName, "")
            MsgBox(ErrMsg)
            GoTo ExitPROC
        End If

        ' The button stays hidden while the launch runs so it can't be clicked twice. ExitPROC
        ' shows it again on every path, including after an error through Resume ExitPROC.
        cmdConnectVNC.Visible = False
        DoEvents()
        ' When a winvnc process is already running, VNCremoveService is called and Pause waits
        ' half a second, with the form still painting, before the new instance is started.
        If IsProcessRunning("winvnc") Then
            VNCremoveService()
            Pause(0.5)
        End If
        sCmdline = ""
        sCmdline = sCmdline & " -id:" & txtVNC_ID.Text
        sCmdline = sCmdline & " -autoreconnect -connect " & txtRepeater.Text & ":5600 -run"
        StartProg(sFileName, sCmdline, 0)
        WriteLog(sFileName & " " & sCmdline)
        ' Only IDs of 8 or more characters are stored as [PARAM] ID in EvraLin.ini. putIni adds
        ' the key or the section when missing.
        If Len(txtVNC_ID.Text) >= 8 Then
            putIni(App.Path & "\EvraLin.ini", "PARAM", "ID", txtVNC_ID.Text)
        End If
        ErrMsg = _T("已接受連線:", "") & txtVNC_ID.Text
        txtP0.AppendText(ErrMsg & vbCrLf)     'Console
        DisplblMsg(lblMsg, ErrMsg, 0)
' The cleanup runs under On Error Resume Next, so a failure while restoring the button can't jump
' back into ErrorHandler.
ExitPROC:
        On Error Resume Next
        cmdConnectVNC.Visible = True

        Exit Sub
ErrorHandler:
        ' ErrorProc writes the error to gERRFile and shows it in a message box; control then
        ' returns to ExitPROC.
        ErrorProc("cmdConnectVNC_Click")
        Resume ExitPROC
    End Sub

    '呼出CUST端ID, 產生ID.txt, 再外部更新ID.txt, 讓後換行會出現在ListView, ReadServerTXT中 
    Private Sub cmdConnectCust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnectCust.Click
        On Error GoTo ErrorHandler
        Dim ErrMsg As String = ""
        Dim sCmdline As String
        Dim sFileName As String
        Dim sTmp As String = ""
        If txtCallOutID.Text.Length < 1 Then
            ErrMsg = _T("必需輸入客戶端ID", "")
            MsgBox(ErrMsg)
            GoTo ExitPROC
        End If

        ' WriteNewID runs before the check for vncviewer.exe, so the ID is recorded in ID.txt even
        ' when the viewer is not installed.
        WriteNewID()
        sFileName = App.Path & "\VNCP\vncviewer.exe"
        If Not FileExists(sFileName) Then
            ErrMsg = _T("VNC未安裝:" & sFileName, "")
            MsgBox(ErrMsg)
            GoTo ExitPROC
        End If

        cmdConnectCust.Visible = False
        DoEvents()
        If txtRepeater.Text = "vnc-repeater.example" Then
            sCmdline = " -proxy " & txtRepeater.Text & ":5699 "
        Else
            sCmdline = " -proxy " & txtRepeater.Text & ":5900 "
        End If
        sCmdline = sCmdline & " ID:" & txtCallOutID.Text
        sCmdline = sCmdline & " -autoacceptincoming"

        StartProg(sFileName, sCmdline, 0)
        WriteLog(sFileName & " " & sCmdline)
        ' The seven-second Pause keeps the button hidden while the viewer starts; DoEvents inside
        ' Pause keeps the form responsive.
        Pause(7)
ExitPROC:
        On Error Resume Next
        cmdConnectCust.Visible = True

        Exit Sub
ErrorHandler:
        ErrorProc("cmdConnectCust_Click")
        Resume ExitPROC

    End Sub
    '寫入ID.txt
    Private Sub WriteNewID()
        On Error GoTo ErrorHandler
        Dim ErrMsg As String = ""
        Dim sLine As String, sFileName As String, AsciiWrt As StreamWriter
        Dim sTmp As String = ""
        Dim idstr As String = ""
        ' ID.txt holds one "ID,yyyy-MM-dd" line per called-out ID, with the newest first.
        sFileName = App.Path & "\ID.txt"
        idstr = txtCallOutID.Text & ","
        Dim List1 As New List(Of String)
        ' FileMode.OpenOrCreate makes an empty ID.txt on the first call, so the read loop simply
        ' finds no lines.
        Dim AsciiRead As StreamReader = New StreamReader(New FileStream(sFileName, FileMode.OpenOrCreate), System.Text.Encoding.Default)
        Do While Not AsciiRead.EndOfStream
            sLine = AsciiRead.ReadLine
            ' The match includes the trailing comma, so ID "12" does not match a line "123,...".
            ' Under Option Compare Text the match ignores case. A known ID leaves the file
            ' untouched, and its date is not renewed.
            If idstr = LeftFS(sLine, idstr.Length) Then
                AsciiRead.Close()
                GoTo ExitPROC
            End If
            List1.Add(sLine)
        Loop
        AsciiRead.Close()
        ' The file is deleted and rebuilt with the new ID and today's date on top, then the old
        ' lines in their old order. Blank old lines drop out, because WriteText writes nothing for
        ' "".
        File.Delete(sFileName)
        WriteText(txtCallOutID.Text & "," & Format(Date.Today, "yyyy-MM-dd") & "", sFileName, Nothing)
        ' idstr is reused as the loop variable; its comma-suffixed value is no longer needed at
        ' this point.
        For Each idstr In List1
            WriteText(idstr, sFileName, Nothing)
        Next
ExitPROC:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("WriteNewID")
        Resume ExitPROC

    End Sub

    Private Sub txtRepeater_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRepeater.TextChanged

    End Sub
    'Repeater強制switch
    Private Sub cmdSwitchRepeater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSwitchRepeater.Click
        On Error GoTo ErrorHandler

        Dim ErrMsg As String = ""
        Dim sTmp As String = ""
        Select Case txtRepeater.Text
            Case "203.0.113.10"    'gb
                txtRepeater.Text = "203.0.113.20"
            Case Else
                txtRepeater.Text = "203.0.113.10"
        End Select
ExitPROC:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdSwitchRepeater_Click")
        Resume ExitPROC

    End Sub

    Private Sub tabPage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabPage.SelectedIndexChanged
        On Error GoTo ErrorHandler
        Dim ErrMsg As String = ""
        Dim sTmp As String = ""
        Select Case tabPage.SelectedIndex
            Case 5
        End Select
ExitPROC:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("tabPage_SelectedIndexChanged")
        Resume ExitPROC

    End Sub
    'call out List
    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        On Error GoTo ErrorHandler
        Dim ErrMsg As String = ""
        Dim sTmp As String = ""
        Dim idstr As String = ""
        idstr = ""
        ' The ID chosen in fmList comes back in idstr. When it is still empty, the call-out ID in
        ' the text box is left as it was.
        fmList.ShowForm(idstr)
        If idstr <> "" Then
            txtCallOutID.Text = idstr
        End If
ExitPROC:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdSelect_Click")
        Resume ExitPROC

    End Sub

    Private Sub lblDate_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.DoubleClick
        On Error GoTo ErrorHandler
        Dim ErrMsg As String = ""
        Dim sTmp As String = ""
        ' Double-clicking the date label opens the log file in Notepad. A missing file is only
        ' reported in lblMsg, not in a message box.
        If FileExists(gLOGFile) Then
            OpenTxtFile(gLOGFile)
        Else
            ErrMsg = _T("沒找到檔案:", "") & gLOGFile
            DisplblMsg(lblMsg, ErrMsg, 0)
        End If
ExitPROC:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("lblDate_DoubleClick")
        Resume ExitPROC

    End Sub
    'mode面板開啟錯誤文件
    Private Sub lblMode_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMode.DoubleClick
        On Error GoTo ErrorHandler
        Dim ErrMsg As String = ""
        Dim sTmp As String = ""
        ' Same as lblDate_DoubleClick, but for the error file that ErrorSave appends to.
        If FileExists(gERRFile) Then
            OpenTxtFile(gERRFile)
        Else
            ErrMsg = _T("沒找到檔案:", "") & gERRFile
            DisplblMsg(lblMsg, ErrMsg, 0)
        End If
ExitPROC:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("lblMode_DoubleClick")
        Resume ExitPROC

    End Sub
    '安裝win7 service
    Private Sub cmdInstallVNCservice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInstallVNCservice.Click
        On Error GoTo ErrorHandler
        Dim NewID As String
        Dim ErrMsg As String = ""
        Dim sCmdline As String
        Dim sFileName As String
        Dim NewRepeater As String
        Dim sTmp As String = ""
        sFileName = ""
        ' The service ID must have 1 to 10 characters and pass IsNumeric. Unlike
        ' cmdConnectVNC_Click, there is no "21" limit and spaces are not stripped first.
        If txtVNC_ID.Text.Length < 1 Then
            ErrMsg = _T("必需輸入服務ID", "")
            MsgBox(ErrMsg)
            GoTo ExitPROC
        ElseIf txtVNC_ID.Text.Length > 10 Then
            ErrMsg = _T("winvnc服務ID需為10碼以內", "")
            MsgBox(ErrMsg)
            GoTo ExitPROC
        ElseIf Not IsNumeric(txtVNC_ID.Text) Then
            ErrMsg = _T("winvnc服務ID需全部為數字", "")
            MsgBox(ErrMsg)
            GoTo ExitPROC
        End If

        ErrMsg = _T("確定要安裝winvnc服務?", "")
        ErrMsg = ErrMsg & vbCrLf & _T("若本機有裝過UltraVNC server, 要先移除服務!", "")
        If LLID = "GB" Then
            ErrMsg = ErrMsg & vbCrLf & _T("程序(UltraVNC Server=>Remove WinVNC Service)", "")
        Else
            ErrMsg = ErrMsg & vbCrLf & _T("程式集(UltraVNC Server=>Remove WinVNC Service)", "")
        End If
        ' DefaultButton2 makes No the default answer, so pressing Enter cancels the install.
        If MsgBox(ErrMsg, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then GoTo ExitPROC

        cmdInstallVNCservice.Visible = False
        DoEvents()
        If IsProcessRunning("winvnc") Then
            ' A running winvnc needs a second confirmation. Answering No leaves the service and
            ' both INI files unchanged.
            If MsgBox(_T("winvnc服務正在執行中, 要移除嗎", ""), MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then GoTo ExitPROC
            VNCremoveService()
        End If
        NewRepeater = txtRepeater.Text
        NewID = txtVNC_ID.Text
        putIni(App.Path & "\EvraLin.ini", "PARAM", "Repeater", NewRepeater)
        putIni(App.Path & "\EvraLin.ini", "PARAM", "ID", NewID)

        sCmdline = " -autoreconnect ID:" & NewID & " -connect " & NewRepeater & ":5600 "
        putIni(App.Path & "\VNCP\ultravnc.ini", "admin", "service_commandline", sCmdline)
        VNCP_installService()

        ErrMsg = "ID=" & NewID & vbCrLf & "Repeater=" & NewRepeater
        ErrMsg = ErrMsg & vbCrLf & App.Path & "\VNCP\winvnc.exe服務安裝完成"
        MsgBox(ErrMsg)
        Pause(1)
ExitPROC:
        On Error Resume Next
        cmdInstallVNCservice.Visible = True

        Exit Sub
ErrorHandler:
        ErrorProc("cmdInstallVNCservice_Click")
        Resume ExitPROC

    End Sub
    'VNC移除service
    Private Sub cmdRemoveVNCService_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveVNCService.Click
        On Error GoTo ErrorHandler
        Dim ErrMsg As String = ""
        Dim sTmp As String = ""
        ' The button is hidden during removal and shown again at ExitPROC; the message box appears
        ' only when VNCremoveService returns without error.
        cmdRemoveVNCService.Visible = False
        DoEvents()
        VNCremoveService()
        ErrMsg = "winvnc.exe服務移除"
        MsgBox(ErrMsg)
ExitPROC:
        On Error Resume Next
        cmdRemoveVNCService.Visible = True

        Exit Sub
ErrorHandler:
        ErrorProc("cmdRemoveVNCService_Click")
        Resume ExitPROC

    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        On Error Resume Next
        ' Drops the last character. On an empty box the count is -1, and LeftFS returns "" instead
        ' of raising.
        txtVNC_ID.Text = LeftFS(txtVNC_ID.Text, txtVNC_ID.TextLength - 1)
        txtVNC_ID.Focus()
    End Sub

    Private Sub lblTitle_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.DoubleClick

        On Error GoTo ErrorHandler

        ' The wait cursor is set and then reset to the default at ExitPROC on every path.
        Me.Cursor = Cursors.WaitCursor
        DoEvents()
ExitPROC:
        On Error Resume Next
        Me.Cursor = Cursors.Default
        Exit Sub

ErrorHandler:
        ErrorProc("lblTitle_DoubleClick")
        Resume ExitPROC
    End Sub

    '重建印表機登錄檔
    Private Sub cmdPrinterReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrinterReg.Click
        On Error GoTo ErrorHandler
        Dim PrinterReg As String
        Dim ErrMsg As String
        txtP4.Text = ""
        ' GetLocalPrinters returns "" both when the registry read fails and when no printers are
        ' listed, so either case shows the same message in lblMsg.
        PrinterReg = GetLocalPrinters()
        If PrinterReg = "" Then
            DisplblMsg(lblMsg, _T("查詢登錄檔錯誤", ""), 0)
        Else
            txtP4.Text = PrinterReg
        End If
ExitPROC:
        On Error Resume Next
        cmdRemoveVNCService.Visible = True

        Exit Sub
ErrorHandler:
        ErrorProc("cmdPrinterReg_Click")
        Resume ExitPROC

    End Sub

    Private Sub cmdTestMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTestMail.Click
        On Error GoTo ErrorHandler

        Dim sFileName As String
        Dim sender_email As String, sender_pwd As String
        Dim mailto As String, subject As String, emailcontents As String


        ' sender is an Object, so visible is resolved at run time; it hides whichever button
        ' raised the click.
        sender.visible = False
        DoEvents()
        sender_email = txtSMTPLogin.Text
        sender_pwd = txtSMTPpwd.Text
        ' The recipient is fixed. The subject becomes "AutoMail yyyy-MM-dd", and an empty
        ' txtAttachFile means the mail has no attachment.
        mailto = "pos.test@mail.example"
        subject = _T("AutoMail", "") & " " & Format(Date.Today, "yyyy-MM-dd")
        emailcontents = _T("傳送測試內文, 中文一行", "")
        sFileName = txtAttachFile.Text

        ' SendSMTP logs its own failure reason to gERRFile; here only OK or Fail is shown.
        If SendSMTP(sender_email, sender_pwd, mailto, subject, emailcontents, sFileName, "") Then
            MsgBox("SendSMTP OK:" & mailto)
        Else
            MsgBox("SendSMTP Fail!")
        End If
ExitPROC:
        On Error Resume Next
        sender.visible = True

        Exit Sub

ErrorHandler:
        ErrorProc("cmdTestMail_Click")
        Resume ExitPROC
    End Sub

    Private Sub cmdSetSMTP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetSMTP.Click
        On Error GoTo ErrorHandler
        ' Whatever is typed replaces the SMTP login. Cancelling InputBox returns "", which clears
        ' the box.
        Dim userinput As String = InputBox("input SMTP Server Type")
        txtSMTPLogin.Text = userinput

ExitPROC:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdSetSMTP_Click")
        Resume ExitPROC
    End Sub

    Private Sub cmdAttachFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAttachFile.Click
        On Error GoTo ErrorHandler
        Dim initDir As String = "C:\"

        OpenFileDialog1.InitialDirectory = initDir
        ' FilterIndex 1 opens the dialog on the INI filter, starting in C:\.
        OpenFileDialog1.Filter = "INI files |*.ini|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtAttachFile.Text = OpenFileDialog1.FileName
        End If


ExitPROC:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdAttachFile_Clicktxt")
        Resume ExitPROC

    End Sub

    'gen and send CMD test to printer
    Private Sub cmdPrintTest2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTest2.Click
        On Error GoTo ErrorHandler
        Dim Pid As IntPtr
        Dim TestPort = Me.cboPrinter.Text
        Dim CMDstr As String
        Dim LogoFile As String
        Dim ThePrintArr As New List(Of String)
        ' ESC @ resets the printer and ESC a 0 sets left alignment before the test lines are sent.
        CMDstr = Chr(27) + "@"
        ThePrintArr.Add(CMDstr)
        CMDstr = Chr(27) + Chr(97) + Chr(0)
        ThePrintArr.Add(CMDstr)
        CMDstr = "111111111111111111111" & vbCrLf
        ThePrintArr.Add(CMDstr)
        CMDstr = "222222222222222222222" & vbCrLf
        ThePrintArr.Add(CMDstr)
        CMDstr = "333333333333333333333" & vbCrLf
        ThePrintArr.Add(CMDstr)
        CMDstr = "444444444444444444444" & vbCrLf
        ThePrintArr.Add(CMDstr)
        CMDstr = "555555555555555555555" & vbCrLf
        ThePrintArr.Add(CMDstr)
        CMDstr = "666666666666666666666" & vbCrLf
        ThePrintArr.Add(CMDstr)
        CMDstr = "777777777777777777777" & vbCrLf
        ThePrintArr.Add(CMDstr)
        ' The Chinese line goes through _T, so under LLID "GB" it is converted to Simplified
        ' Chinese. EP_Put then encodes it in the matching code page.
        CMDstr = "-------" & _T("中文一二三", "") & "--------" & vbCrLf
        ThePrintArr.Add(CMDstr)
        ' ESC d 9 feeds nine lines so the printed text clears the cutter before ESC i cuts the
        ' paper.
        CMDstr = Chr(27) + "d" + Chr(9)
        ThePrintArr.Add(CMDstr)
        CMDstr = Chr(27) + Chr(105)          'cut
        ThePrintArr.Add(CMDstr)
        ' The result of EP_Open is not checked here. On failure Pid stays IntPtr.Zero, and the
        ' first EP_Put raises inside GCHandle.FromIntPtr, which sends control to ErrorHandler.
        EP_Open(TestPort, Pid, 9600, 0)
        For Each CMDstr In ThePrintArr
            EP_Put(TestPort, Pid, CMDstr)
        Next
        ' ESC p is the ESC/POS pulse command, sent after the cut. Its parameter bytes are the
        ' characters "0" and "2" and Chr(250).
        CMDstr = Chr(27) & "p02" & Chr(250)
        EP_Put(TestPort, Pid, CMDstr)
ExitPROC:
        On Error Resume Next
        ' EP_Close runs on every path and returns at once when Pid was never opened.
        EP_Close(TestPort, Pid)
        Exit Sub
ErrorHandler:
        ErrorProc("cmdPrintTest2_Click")
        Resume ExitPROC

    End Sub
    '登錄教印表機
    Private Sub cmdPrtName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrtName.Click
        On Error GoTo ErrorHandler
        Dim subKey As Microsoft.Win32.RegistryKey
        Dim subNames() As String
        Dim subName As String
        ' Every subkey name under the Printers key becomes an item in the list. When the key can't
        ' be opened, GetSubKeyNames raises and the list is left cleared.
        subKey = _
            Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Print\Printers\")
        cboPrinter.Items.Clear()
        subNames = subKey.GetSubKeyNames()

        For Each subName In subNames
            Me.cboPrinter.Items.Add(subName)
        Next subName
        ' The list is dropped down at once so a printer can be picked without another click.
        cboPrinter.DroppedDown = True
ExitPROC:
        On Error Resume Next
        subKey.Close()
        Exit Sub
ErrorHandler:
        ErrorProc("cmdPrtName_Click")
        Resume ExitPROC
    End Sub

    Private Sub cmdLoadBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadBin.Click
        On Error GoTo ErrorHandler
        Dim Pid As IntPtr
        Dim ThePrintBin() As Byte
        Dim filePath As String
        ' This dialog is local to the handler, so the form's OpenFileDialog1 used by
        ' cmdAttachFile_Click keeps its own settings.
        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.InitialDirectory = App.Path
        OpenFileDialog1.Filter = "BIN files (*.BIN)|*.Bin|All files (*.*)|*.*"
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            filePath = OpenFileDialog1.FileName
        Else
            GoTo ExitPROC
        End If
        Dim ThePrinterStr As String
        Dim ThePrintTest As String
        Dim ErrMsg As String = ""
        Dim sTmp As String = ""

        Dim TestPort = Me.cboPrinter.Text
        If Not EP_Open(TestPort, Pid, 9600, 0) Then
            ErrMsg = _T("無法開啟", "") & ":" & TestPort
            MsgBox(ErrMsg)
            GoTo ExitPROC
        End If

        ' ESC @ is sent as soon as the printer opens, before the file check. A missing file
        ' therefore still resets the printer, and ExitPROC closes it.
        ThePrinterStr = Chr(27) + "@"
        EP_Put(TestPort, Pid, ThePrinterStr)

        If Not FileExists(filePath) Then
            MsgBox(_T("沒有找到檔案:", "") & filePath)
            GoTo ExitPROC
        End If
        ThePrintBin = File.ReadAllBytes(filePath)
        ' The byte overload of EP_Put sends the file exactly as read, with no code-page
        ' conversion, unlike the string commands around it.
        EP_Put(TestPort, Pid, ThePrintBin)

        'cmd
        ThePrinterStr = ""
        ' ESC d 5 feeds five lines and ESC i cuts, after the file's own commands have been sent.
        ThePrinterStr = ThePrinterStr & Chr(27) + "d" & Chr(5)     '跳5行
        ThePrinterStr = ThePrinterStr & Chr(27) + Chr(105)          'cut
        EP_Put(TestPort, Pid, ThePrinterStr)
ExitPROC:
        On Error Resume Next
        EP_Close(TestPort, Pid)
        Exit Sub

ErrorHandler:
        ErrorProc("cmdLoadBin_Click")
        Resume ExitPROC

    End Sub
    '鍵盤key in 選定印表機port
    Private Sub cmdSetPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetPort.Click
        On Error GoTo ErrorHandler
        Dim retStr As String
        ' The text returned by ShowInput becomes the printer target. EP_Open then reads a COMn
        ' name as a serial port, and anything that is not an IPv4 address as a device or file.
        If frmANumKey.ShowInput(retStr, "") = False Then Exit Sub
        cboPrinter.Text = retStr
ExitPROC:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdSetPort_Click")
        Resume ExitPROC
    End Sub
    '鍵盤key in 選定印表機port
    Private Sub cmdSetIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetIP.Click
        On Error GoTo ErrorHandler
        Dim retStr As String
        ' Same as cmdSetPort_Click, with the numeric keypad. A dotted IPv4 address typed here
        ' makes EP_Open connect over TCP port 9100.
        If frmNumKey.ShowInput(retStr, "", "") = False Then Exit Sub
        cboPrinter.Text = retStr
ExitPROC:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdSetIP_Click")
        Resume ExitPROC
    End Sub

    Private Sub cmdInvETest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInvETest.Click
        On Error GoTo ErrorHandler
        Dim mBKinv As BKInvoice = New BKInvoice
        Dim ThePrintArr As New List(Of String)

        ' The e-invoice test uses the same cboPrinter text as the other print tests, with printer
        ' type "T70WP" and an empty command list passed to PrintInvE.
        mBKinv.InvPrintPort = cboPrinter.Text
        mBKinv.InvPrintType = "T70WP"
        mBKinv.PrintInvE(ThePrintArr, False)
ExitPROC:
        On Error Resume Next
        Exit Sub
ErrorHandler:
        ErrorProc("cmdInvETest_Click")
        Resume ExitPROC
    End Sub
End Class
