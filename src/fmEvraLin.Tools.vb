Option Compare Text

Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Partial Public Class fmEvraLin
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Downloads SetupAPkit.exe into App.Path and runs it; when the download fails, nothing further
    ''' happens.
    ''' </summary>
    Private Sub cmdAPKit_Click(sender As Object, e As EventArgs) Handles cmdAPKit.Click
        Dim lsFName As String
        On Error GoTo errHand
        sender.visible = False : DoEvents()

        lsFName = "SetupAPkit.exe"
        If FitsDownload("/", lsFName, App.Path) = False Then
        Else
            StartProg(App.Path & "/" & lsFName, "", 0)
        End If
goout:
        On Error Resume Next
        sender.visible = True
        Exit Sub
errHand:
        ErrorProc("cmdAPKit_Click") : Resume goout
        Resume Next
    End Sub

    ''' <summary>
    ''' Downloads SetupCC1212.exe and opens it; when this program runs as CC1212, it then ends at
    ''' once.
    ''' </summary>
    Private Sub cmdCC1212_Click(sender As Object, e As EventArgs) Handles cmdCC1212.Click
        Dim lsFName As String
        On Error GoTo errHand
        sender.visible = False : DoEvents()

        lsFName = "SetupCC1212.exe"
        If FitsDownload("/", lsFName, App.Path) = False Then
        Else
            StartDoc(App.Path & "/" & lsFName, 1)
            ' Option Compare Text makes this Case match regardless of letter case.
            Select Case msProgPath
                Case "CC1212"
                    End
            End Select
        End If
goout:
        On Error Resume Next
        sender.visible = True
        Exit Sub
errHand:
        ErrorProc("cmdCC1212_Click") : Resume goout
        Resume Next
    End Sub

    ''' <summary>
    ''' Stores the AutoConnect choice as Y or N in the [PARAM] section of EvraLin.ini in App.Path.
    ''' </summary>
    Private Sub chkAutoConnect_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoConnect.CheckedChanged
        Dim lsMsg As String
        On Error GoTo errHand

        If chkAutoConnect.Checked = True Then
            putIni(App.Path & "\EvraLin.ini", "PARAM", "AutoConnect", "Y")
        Else
            putIni(App.Path & "\EvraLin.ini", "PARAM", "AutoConnect", "N")
        End If
        ' The warning about the missing connection ID comes after the setting is saved, so the
        ' choice is kept even when the ID is empty.
        If txtVNC_ID.Text = "" Then
            lsMsg = _T("請設定本機連線ID", "")
            MsgBox(lsMsg)
        End If
goout:
        On Error Resume Next
        Exit Sub
errHand:
        ErrorProc("chkAutoConnect_CheckedChanged") : Resume goout
        Resume Next
    End Sub

    ''' <summary>
    ''' Launches ssms.exe on systems marked WIN10 or WIN7 and the older sqlmangr tool on any other
    ''' system.
    ''' </summary>
    Private Sub cmdSQLmangr_Click(sender As Object, e As EventArgs) Handles cmdSQLmangr.Click
        On Error GoTo errHand

        Select Case msOSType
            Case "WIN10", "WIN7"
                Process.Start("ssms.exe")
            Case Else
                StartDoc("sqlmangr", 1)
        End Select
goout:
        On Error Resume Next
        Exit Sub
errHand:
        ErrorProc("cmdSQLmangr_Click") : Resume goout
        Resume Next
    End Sub

    Private Sub cmdTaskMgr_Click(sender As Object, e As EventArgs) Handles cmdTaskMgr.Click
        Dim lsProgram As String
        On Error GoTo errHand
        lsProgram = "taskmgr.exe"
        StartProg(lsProgram, "", 1)
goout:
        On Error Resume Next
        Exit Sub
errHand:
        ErrorProc("cmdTaskMgr_Click") : Resume goout
        Resume Next
    End Sub

    ''' <summary>
    ''' Downloads the TV12 connection program, copies it to the desktop and runs the desktop copy.
    ''' </summary>
    Private Sub cmdSetupTV6_Click(sender As Object, e As EventArgs) Handles cmdSetupTV6.Click
        Dim lsFName As String, lsPath As String
        On Error GoTo errHand
        sender.visible = False : DoEvents()

        lsFName = "葆光TV12連線.exe"
        If FitsDownload("/", lsFName, App.Path) = False Then
        Else
            lsPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            ' The copy overwrites any existing desktop file, so the file that runs is always the
            ' freshly downloaded one.
            File.Copy(App.Path & "/" & lsFName, lsPath & "\" & lsFName, True)
            Process.Start(lsPath & "/" & lsFName)
        End If
goout:
        On Error Resume Next
        sender.visible = True
        Exit Sub
errHand:
        ErrorProc("cmdSetupTV6_Click") : Resume goout
        Resume Next
    End Sub

    ''' <summary>
    ''' Runs the UltraVNC uninstaller from the 64-bit Program Files folder, or from the x86 folder
    ''' if it is not found there; if neither exists, it reports that there is nothing to remove.
    ''' </summary>
    Private Sub cmdUninstallVNC_Click(sender As Object, e As EventArgs) Handles cmdUninstallVNC.Click
        Dim lsMsg As String = "", lsFile As String, lsPath As String = ""
        Dim lsFolder As String, lsErr As String
        On Error GoTo errHand
        lsErr = ""
        lsFolder = "C:\Program Files\UltraVNC"
        ' lsErr records which branch was reached.
        lsErr = "00."
        lsFile = lsFolder & "\unins000.exe"
        If FileExists(lsFile) = True Then
            lsErr = "01."
            ' Shell returns as soon as the uninstaller has started and does not wait for it to
            ' finish.
            Shell(lsFile, AppWinStyle.MinimizedFocus)
        Else
            lsErr = "10."
            lsFolder = "C:\Program Files (x86)\UltraVNC"
            lsFile = lsFolder & "\unins000.exe"
            If FileExists(lsFile) = True Then
                lsErr = "11."
                Shell(lsFile, AppWinStyle.MinimizedFocus)
            Else
                lsMsg = _T("沒找到UltraVNC的卸載程式, 解除安裝完成", "")
                lblMsg.Text = lsMsg
                lsErr = "OK."
            End If
        End If
goout:
        On Error Resume Next

        Exit Sub
errHand:
        ErrorProc("cmdUninstallVNC_Click") : Resume goout
        Resume Next
    End Sub

    ''' <summary>
    ''' Same download-then-run flow as cmdAPKit_Click, for SetupIDDBX.exe.
    ''' </summary>
    Private Sub cmdIDDBX_Click(sender As Object, e As EventArgs) Handles cmdIDDBX.Click
        Dim lsFName As String
        On Error GoTo errHand
        sender.visible = False : DoEvents()

        lsFName = "SetupIDDBX.exe"
        If FitsDownload("/", lsFName, App.Path) = False Then
        Else
            StartProg(App.Path & "/" & lsFName, "", 0)
        End If
goout:
        On Error Resume Next
        sender.visible = True
        Exit Sub
errHand:
        ErrorProc("cmdIDDBX_Click") : Resume goout
        Resume Next
    End Sub

    ''' <summary>
    ''' Opens the user-accounts tool: netplwiz.exe by default, or "control userpasswords2" on XP.
    ''' </summary>
    Private Sub cmdNetplwiz_Click(sender As Object, e As EventArgs) Handles cmdNetplwiz.Click
        Dim lsCMD, lsOSV As String
        On Error GoTo errHand
        lsCMD = ""
        lsCMD = "netplwiz.exe"
        lsOSV = My.Computer.Info.OSFullName
        ' For example, OSFullName "Microsoft Windows XP Professional" has " XP" at a position
        ' greater than 1, so the XP command is used.
        If InStr(lsOSV, " XP", CompareMethod.Text) > 1 Then
            lsCMD = "control userpasswords2"
        End If
        StartDoc(lsCMD, 1)
goout:
        On Error Resume Next
        Exit Sub
errHand:
        ErrorProc("cmdNetplwiz_Click") : Resume goout
        Resume Next
    End Sub

    ''' <summary>
    ''' Dials the "UCard" connection without prompting; InternetDial returns 0 on success and stores
    ''' the connection handle in miConnection, which cmdHangUpUCard_Click later uses.
    ''' </summary>
    Private Sub cmdDialUCard_Click(sender As Object, e As EventArgs) Handles cmdDialUCard.Click
        Dim liRes As Integer, lsMsg As String
        On Error GoTo errHand
        liRes = InternetDial(IntPtr.Zero, "UCard", INTERNET_DIAL_UNATTENDED, miConnection, 0)
        If liRes = 0 Then
            lsMsg = _T("OK", "")
            MsgBox(lsMsg)
        Else
            ' The non-zero result code is appended to the failure message.
            lsMsg = _T("失敗", "") & liRes
            MsgBox(lsMsg)
        End If
goout:
        On Error Resume Next
        Exit Sub
errHand:
        ErrorProc("cmdDialUCard_Click") : Resume goout
        Resume Next
    End Sub


    ''' <summary>
    ''' Hangs up the connection stored in miConnection; a zero handle means no dial has succeeded.
    ''' </summary>
    Private Sub cmdHangUpUCard_Click(sender As Object, e As EventArgs) Handles cmdHangUpUCard.Click
        Dim liRes As Integer, lsMsg As String
        On Error GoTo errHand
        If miConnection <> IntPtr.Zero Then
            liRes = InternetHangUp(miConnection, 0)
            ' InternetHangUp returns 0 on success.
            If liRes = 0 Then
                lsMsg = _T("OK", "")
                MsgBox(lsMsg)
            Else
                lsMsg = _T("失敗", "")
                MsgBox(lsMsg)
            End If
        Else
            lsMsg = _T("No Connection", "")
            MsgBox(lsMsg)
        End If
goout:
        On Error Resume Next
        Exit Sub
errHand:
        ErrorProc("cmdHangUpUCard_Click") : Resume goout
        Resume Next
    End Sub


    ''' <summary>
    ''' Edits txtCMD through the on-screen keypad, using the current text as the default.
    ''' </summary>
    Private Sub txtInputCMD_Click(sender As Object, e As EventArgs) Handles txtInputCMD.Click
        Dim lsVal As String
        On Error GoTo errHand

        lsVal = txtCMD.Text
        ' If the keypad is cancelled, txtCMD stays unchanged.
        If frmANumKey.ShowInput2(lsVal, _T("輸入指令", ""), lsVal) = False Then Exit Sub
        txtCMD.Text = lsVal
goout:
        On Error Resume Next
        Exit Sub
errHand:
        ErrorProc("txtInputCMD_Click") : Resume goout
        Resume Next
    End Sub


    Private Sub txtCMD_DoubleClick(sender As Object, e As EventArgs) Handles txtCMD.DoubleClick
        On Error GoTo errHand
        txtCMD.Text = ""
goout:
        On Error Resume Next
        Exit Sub
errHand:
        ErrorProc("txtCMD_DoubleClick") : Resume goout
        Resume Next
    End Sub


    ''' <summary>
    ''' Proposes a connection ID, preferring the TeamViewer ID and otherwise deriving one from the
    ''' MAC address, and writes it to txtVNC_ID unless the user answers No.
    ''' </summary>
    Private Sub cmdGenID_Click(sender As Object, e As EventArgs) Handles cmdGenID.Click
        Dim lsMac As String, lsVal As String, lsMsg As String
        Dim lsID As String, liVal As Integer

        On Error GoTo errHand

        lsID = getTeamViewerID()
        If lsID = "" Then
            lsMac = getMacAddress()
            ' Drops the first four characters and reads the rest as hex; for example, if
            ' getMacAddress returned "001122AABBCC", the remainder "22AABBCC" gives 581614540.
            lsVal = Mid(lsMac, 5)
            liVal = Val("&H" & lsVal)
            ' A negative hex result is turned positive, so the ID never starts with a minus sign.
            If liVal < 0 Then liVal *= -1
            lsID = "" & liVal
            lsMsg = _T("使用MAC計算ID: ", "") & lsID
        Else
            lsID = lsID
            lsMsg = _T("使用TeamViewer ID: ", "") & lsID
        End If

        If MsgBox(lsMsg, MsgBoxStyle.YesNo) <> MsgBoxResult.No Then
            txtVNC_ID.Text = lsID
        End If
goout:
        On Error Resume Next
        Exit Sub
errHand:
        ErrorProc("cmdGenID_Click") : Resume goout
        Resume Next
    End Sub

    ''' <summary>
    ''' Writes a .reg file that adds the POS host typed by the user to the Internet Explorer ZoneMap
    ''' in HKCU, then opens that file so Windows imports it.
    ''' </summary>
    Private Sub cmdAddServer2Domain_Click(sender As Object, e As EventArgs) Handles cmdAddServer2Domain.Click
        Dim lsRegFile As String, lsVServer As String, lsCaption As String
        Dim lsNotice As String, loRegFile As System.IO.StreamWriter
        On Error GoTo errHand

        lsRegFile = App.Path & "\AddServer2Domain.reg"
        lsVServer = "Server"
        lsCaption = "請輸入POS主機名稱或IP(Win7下, 設IP無效)"
        If frmANumKey.ShowInput2(lsVServer, lsCaption, lsVServer) = False Then Exit Sub
        ' An empty entry exits before the .reg file is created or overwritten.
        If lsVServer = "" Then Exit Sub

        ' Append is False, so any earlier AddServer2Domain.reg is replaced.
        loRegFile = New System.IO.StreamWriter(lsRegFile, False, System.Text.Encoding.Default)
        ' A dotted entry on WIN10 or WIN7 is written as an IP range entry under Ranges\Range1;
        ' every other entry, and a dotted entry on other systems, is written as a key named after
        ' the host under Domains.
        If InStr(lsVServer, ".", CompareMethod.Text) > 0 Then
            Select Case msOSType
                Case "WIN10", "WIN7"
                    ' The .reg format needs this header line followed by a blank line.
                    lsNotice = "Windows Registry Editor Version 5.00"
                    loRegFile.WriteLine(lsNotice)
                    lsNotice = ""
                    loRegFile.WriteLine(lsNotice)
                    lsNotice = "[HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Internet Settings\ZoneMap\Ranges\Range1]"
                    loRegFile.WriteLine(lsNotice)
                    lsNotice = QuotStrDQ("file") & "=dword:00000001"
                    loRegFile.WriteLine(lsNotice)
                    lsNotice = QuotStrDQ(":Range") & "=" & QuotStrDQ(lsVServer)
                    loRegFile.WriteLine(lsNotice)
                Case Else
                    lsNotice = "Windows Registry Editor Version 5.00"
                    loRegFile.WriteLine(lsNotice)
                    lsNotice = ""
                    loRegFile.WriteLine(lsNotice)
                    lsNotice = "[HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Internet Settings\ZoneMap\Domains\"
                    lsNotice = lsNotice & lsVServer & "]"
                    loRegFile.WriteLine(lsNotice)
                    lsNotice = QuotStrDQ("*") & "=dword:00000001"
                    loRegFile.WriteLine(lsNotice)
            End Select
        Else
            lsNotice = "Windows Registry Editor Version 5.00"
            loRegFile.WriteLine(lsNotice)
            lsNotice = ""
            loRegFile.WriteLine(lsNotice)
            lsNotice = "[HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Internet Settings\ZoneMap\Domains\"
            lsNotice = lsNotice & lsVServer & "]"
            loRegFile.WriteLine(lsNotice)
            lsNotice = QuotStrDQ("*") & "=dword:00000001"
            loRegFile.WriteLine(lsNotice)
        End If

        loRegFile.Close()

        Process.Start(lsRegFile)

goout:
        On Error Resume Next
        Exit Sub
errHand:
        ErrorProc("cmdAddServer2Domain_Click") : Resume goout
        Resume Next
    End Sub

    Private Sub cmdTestAR2_Click(sender As Object, e As EventArgs) Handles cmdTestAR2.Click
        ' Connects to the AR service on port 3600 and sends a SEND_KEY command and then a SENDMAIL
        ' command over the same stream; the reply to the second one is shown.
        Dim loTCP As New System.Net.Sockets.TcpClient, loNetStream As NetworkStream
        Dim lsStr, lsIP, lsMsg As String
        On Error GoTo errHand
        sender.visible = False : DoEvents()

        lsIP = "203.0.113.37"
        If frmANumKey.ShowInput2(lsIP, _T("測試主機IP:", ""), lsIP) = False Then GoTo goout
        ' The last two arguments set the connection limits that SockConnect uses.
        If SockConnect(loTCP, lsIP, "3600", 3, 5) = False Then
            lsMsg = _T("連線失敗", "") & "=>203.0.113.37/3600"
            MsgBox(lsMsg, MsgBoxStyle.Critical)
            GoTo goout
        End If

        lsStr = ""
        loNetStream = loTCP.GetStream
        ' lsStr receives the reply and is reused by the next call.
        If SockSendRecv(loNetStream, "AR01SEND_KEY0020200305062364881", lsStr, "N", 30) = False Then
            lsMsg = _T("SEND_KEY失敗", "") & ""
            MsgBox(lsMsg, MsgBoxStyle.Critical)
            GoTo goout
        End If

        If SockSendRecv(loNetStream, "AR01SENDMAIL00測試店代號|測試mail資料", lsStr, "N", 30) = False Then
            lsMsg = _T("SENDMAIL失敗", "") & ""
            MsgBox(lsMsg, MsgBoxStyle.Critical)
            GoTo goout
        End If
        lsMsg = _T("測試ok", "") & "=>" & lsStr
        MsgBox(lsMsg, MsgBoxStyle.Information)
goout:
        On Error Resume Next
        ' When the connection failed, loNetStream is still Nothing; On Error Resume Next lets the
        ' remaining cleanup run anyway.
        loNetStream.Close()
        loTCP.Close()
        sender.visible = True
        Exit Sub
errHand:
        ErrorProc("cmdTestAR2_Click") : Resume goout
        Resume Next
    End Sub

    ''' <summary>
    ''' Checks the cloud service on port 3456 by sending a CUST_CHK request and showing the reply.
    ''' </summary>
    Private Sub cmdTestServAP7_Click(sender As Object, e As EventArgs) Handles cmdTestServAP7.Click
        Dim lsMsg, lsIP, lsPort, lsSendData, lsRecvData As String
        Dim loTCP As New System.Net.Sockets.TcpClient, loNetStream As NetworkStream
        On Error GoTo errHand1
        lsMsg = "" : lsRecvData = ""
        lsIP = "203.0.113.37"
        If frmANumKey.ShowInput2(lsIP, _T("測試主機IP:", ""), lsIP) = False Then GoTo goout

        lsPort = "3456"
        If SockConnect(loTCP, lsIP, lsPort, lsMsg, 30) = False Then
            WriteLog("SockConnect Error:" & lsMsg)
            lsMsg = _T("無法連線到雲服務", "") & ":" & lsIP & "/" & lsPort
            MsgBox(lsMsg, MsgBoxStyle.Critical)
            GoTo goout
        End If
        loNetStream = loTCP.GetStream
        lsSendData = ""
        Dim lsLLID, lsBID As String
        lsLLID = "" : lsBID = ""
        ' Only "GB" is passed through; any other LLID is sent as "00", so this field is always two
        ' characters long.
        If LLID = "GB" Then
            lsLLID = LLID
        Else
            lsLLID = "00"
        End If
        lsBID = "062364881"
        ' For example, with LLID "00" the request is "AP7SCUST_CHK00062364881".
        lsSendData = "AP7SCUST_CHK" & lsLLID
        lsSendData = lsSendData & lsBID
        lsMsg = ""
        If SockSendRecv(loNetStream, lsSendData, lsMsg, "Y", 30) = False Then
            lsMsg = _T("連線錯誤, 回應", "") & ":" & lsMsg
            MsgBox(lsMsg, MsgBoxStyle.Critical)
            GoTo goout
        End If
        ' Mid from position 15 drops the first 14 characters of the reply.
        lsMsg = _T("回應OK", "") & "=>" & Mid(lsMsg, 15)
        MsgBox(lsMsg, MsgBoxStyle.Information)

goout:
        On Error Resume Next
        loNetStream.Close()
        loTCP.Close()
        Exit Sub
errHand1:
        ErrorProc("cmdTestServAP7_Click") : Resume goout
        Resume Next
    End Sub

    ''' <summary>
    ''' Sends one test message through two SMTP servers in turn: first the host typed by the user on
    ''' port 2525, then a fixed server on port 25, both without SSL.
    ''' </summary>
    Private Sub cmdTestAP7Mail_Click(sender As Object, e As EventArgs) Handles cmdTestAP7Mail.Click
        Dim loMailSender As System.Net.Mail.SmtpClient
        Dim liMailServerPort As Integer, lbMailServerSSL As Boolean
        Dim lsTo As String, lsSubj As String, lsMsg As String, lsReply As String, lsAttachFile As String
        Dim lsUser As String, lsPSW As String, loEMail As System.Net.Mail.MailMessage
        Dim loMailSender2 As System.Net.Mail.SmtpClient
        On Error GoTo errHand
        sender.visible = False : DoEvents()

        lsTo = "pos.test@pos-service.example"
        lsSubj = _T("測試郵件", "") & " " & Format(Date.Today, "yyyy-MM-dd")

        lsMsg = _T("傳送測試內文, 中文一行", "") & vbCrLf
        lsMsg = lsMsg & "  << 由Evralin發送 >>"
        lsAttachFile = txtAttachFile.Text
        lsReply = "mail.pos-service.example"
        liMailServerPort = 2525
        lbMailServerSSL = False
        If frmANumKey.ShowInput2(lsReply, _T("測試主機IP:", ""), lsReply) = False Then GoTo goout
        ' Credentials come from lsUser and lsPSW instead of the Windows login, because
        ' UseDefaultCredentials is set to False.
        loMailSender = New System.Net.Mail.SmtpClient
        loEMail = New System.Net.Mail.MailMessage
        lsUser = "ap7@203.0.113.37" : lsPSW = "<SMTP_PASSWORD>"
        loMailSender.Host = lsReply
        loMailSender.Port = liMailServerPort
        loMailSender.EnableSsl = lbMailServerSSL
        loMailSender.UseDefaultCredentials = False
        loMailSender.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network
        loMailSender.Credentials = New System.Net.NetworkCredential(lsUser, lsPSW)
        ' UTF-8 for the subject and body keeps the Chinese text intact.
        loEMail.SubjectEncoding = Encoding.UTF8
        loEMail.BodyEncoding = Encoding.UTF8
        loEMail.IsBodyHtml = False

        loEMail.From = New System.Net.Mail.MailAddress(lsUser, "ap7@lorsafen")
        '' 設定 MailMessage 物件裡面的成員，主旨和內文
        loEMail.To.Add(lsTo)
        loEMail.Subject = lsSubj
        loEMail.Body = lsMsg
        '' 使用 SmtpClient 物件的 Send() 方法來發送郵件
        loMailSender.Send(loEMail)
        DoEvents()
        lsReply = "Send OK:" & lsUser
        MsgBox(lsReply, MsgBoxStyle.Information)

        loMailSender2 = New System.Net.Mail.SmtpClient
        lsUser = "service@pos-service.example" : lsPSW = "<SMTP_PASSWORD_2>"
        loMailSender2.Host = "mail.pos-service.example"
        loMailSender2.Port = 25
        loMailSender2.EnableSsl = False
        loMailSender2.UseDefaultCredentials = False
        loMailSender2.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network
        loMailSender2.Credentials = New System.Net.NetworkCredential(lsUser, lsPSW)
        ' The same MailMessage is reused; only the sender and the subject, which gets "(2)"
        ' appended, are changed before the second send.
        loEMail.From = New System.Net.Mail.MailAddress(lsUser, "dratatec@葆光雲服務")
        loEMail.Subject = lsSubj & "(2)"
        loMailSender2.Send(loEMail)
        DoEvents()
        lsReply = "Send OK:" & lsUser
        MsgBox(lsReply, MsgBoxStyle.Information)

        ' Dispose runs only on the success path.
        loEMail.Dispose()
        loEMail = Nothing

        loMailSender = Nothing
        loMailSender2 = Nothing
goout:
        On Error Resume Next
        sender.visible = True
        Exit Sub
errHand:
        ErrorProc("cmdTestAP7Mail_Click") : Resume goout
        Resume Next
    End Sub

    ''' <summary>
    ''' Sends the same ECHO request to ports 1777 and 3504 on one host, over two separate
    ''' connections; the second port is tried only after the first one answers.
    ''' </summary>
    Private Sub cmdTest1777_3504_Click(sender As Object, e As EventArgs) Handles cmdTest1777_3504.Click
        Dim lsMsg, lsSvrIP, lsPort, lsSendData, lsRecvData As String
        Dim loTCP As System.Net.Sockets.TcpClient, loNetStream As NetworkStream
        Dim loTCP2 As System.Net.Sockets.TcpClient, loNetStream2 As NetworkStream
        On Error GoTo errHand1
        lsMsg = "" : lsRecvData = ""
        loTCP = New System.Net.Sockets.TcpClient
        lsSendData = "" : lsRecvData = ""
        lsSvrIP = "203.0.113.37"
        If frmANumKey.ShowInput2(lsSvrIP, _T("測試主機IP:", ""), lsSvrIP) = False Then GoTo goout

        lsPort = "1777"
        If SockConnect(loTCP, lsSvrIP, lsPort, lsMsg, 30) = False Then
            WriteLog("SockConnect Error:" & lsMsg)
            lsMsg = _T("無法連線到IP服務", "") & ":" & lsSvrIP & "/" & lsPort
            MsgBox(lsMsg, MsgBoxStyle.Critical)
            GoTo goout
        End If
        loNetStream = loTCP.GetStream
        ' The request is the fixed ECHO prefix followed by the same nine-digit suffix used in the
        ' other tests.
        lsSendData = "ECHOTCPCNT00123456789012" & "062364881"
        lsMsg = ""
        If SockSendRecv(loNetStream, lsSendData, lsMsg, lsRecvData, 30) = False Then
            lsMsg = _T("連線錯誤, 回應", "") & ":" & lsMsg
            MsgBox(lsMsg, MsgBoxStyle.Critical)
            GoTo goout
        End If
        lsMsg = _T("1777服務回應OK", "") & "=>" & lsMsg
        MsgBox(lsMsg, MsgBoxStyle.Information)

        loTCP2 = New System.Net.Sockets.TcpClient
        lsPort = "3504"
        If SockConnect(loTCP2, lsSvrIP, lsPort, lsMsg, 30) = False Then
            WriteLog("SockConnect Error:" & lsMsg)
            lsMsg = _T("無法連線到IP服務", "") & ":" & lsSvrIP & "/" & lsPort
            MsgBox(lsMsg, MsgBoxStyle.Critical)
            GoTo goout
        End If
        loNetStream2 = loTCP2.GetStream
        lsSendData = "ECHOTCPCNT00123456789012" & "062364881"
        lsMsg = ""
        If SockSendRecv(loNetStream2, lsSendData, lsMsg, lsRecvData, 30) = False Then
            lsMsg = _T("連線錯誤, 回應", "") & ":" & lsMsg
            MsgBox(lsMsg, MsgBoxStyle.Critical)
            GoTo goout
        End If
        lsMsg = _T("3504服務回應OK", "") & "=>" & lsMsg
        MsgBox(lsMsg, MsgBoxStyle.Information)

goout:
        On Error Resume Next
        ' Streams and clients that were never created are still Nothing; On Error Resume Next
        ' skips their Close calls so the rest of the cleanup still runs.
        loNetStream.Close()
        loTCP.Close()
        loNetStream2.Close()
        loTCP2.Close()
        Exit Sub
errHand1:
        ErrorProc("cmdTest1777_3504_Click") : Resume goout
        Resume Next
    End Sub


    ''' <summary>
    ''' Prints a table's ordering QR code on a serial ESC/POS printer: the table number, the QR code
    ''' for the order page URL, and a scan prompt.
    ''' </summary>
    Public Sub PrintMPO_QRCode(psPrinter As String, pvTblName As String, pvBNServPassCode As String, pvHRemark As String)
        Dim lhPort As IntPtr, lcQRCode() As Byte, lsQRCMD As String, lsValue As String
        ' 顯示 QR code
        On Error GoTo errHand
        ' If the port cannot be opened, the method returns before anything is sent, so goout does
        ' not try to close it.
        If EP_Open(psPrinter, lhPort, 9600, 0) = False Then
            lsValue = _T("無法開啟", "") & ":" & psPrinter : MsgBox(lsValue) : Exit Sub
        End If
        ' ESC @ resets the printer's settings before the layout commands.
        lsValue = Chr(27) & "@"
        EP_Put(psPrinter, lhPort, lsValue)
        Dim lsHost As String, lsQry As String
        lsHost = "http://192.168.1.101:3030/index.html"
        ' ESC a with value 1 centres the lines that follow.
        lsQRCMD = Chr(27) & "a" & Chr(1) : EP_Put(psPrinter, lhPort, lsQRCMD)
        lsQRCMD = Chr(27) & "!0" : EP_Put(psPrinter, lhPort, lsQRCMD)
        lsQRCMD = Chr(28) & "!" & Chr(12) : EP_Put(psPrinter, lhPort, lsQRCMD)
        lsQRCMD = _T("桌號: ", "") & pvTblName & vbLf & vbLf
        EP_Put(psPrinter, lhPort, lsQRCMD)
        ' The table name is percent-encoded before it goes into the URL, for example "A 1" becomes
        ' "A%201".
        lsQry = lsHost & "?tblid=" & Uri.EscapeDataString(pvTblName)
        If pvBNServPassCode <> "" Then
            lsQry = lsQry & "&PassCode=" & pvBNServPassCode
        End If
        ' Option Compare Text makes "ot=" match as well; when it matches, the whole remark is
        ' appended as an extra query parameter.
        If LeftFS(pvHRemark, 3) = "OT=" Then
            lsQry = lsQry & "&" & pvHRemark
        End If
        ' ESC_QRCode_CMD returns the byte sequence for the QR code, and EP_Put sends it unchanged.
        lcQRCode = EPSON_TM.ESC_QRCode_CMD(50, 6, 49, lsQry)

        EP_Put(psPrinter, lhPort, lcQRCode)
        lsQRCMD = vbLf : EP_Put(psPrinter, lhPort, lsQRCMD)
        ' Resets the print modes set above so the closing text prints normally.
        lsQRCMD = Chr(27) & "!" & Chr(0) : EP_Put(psPrinter, lhPort, lsQRCMD)
        lsQRCMD = Chr(28) & "!" & Chr(0) : EP_Put(psPrinter, lhPort, lsQRCMD)
        lsQRCMD = _T("請用手機掃描我進行點餐", "") & vbLf & vbLf : EP_Put(psPrinter, lhPort, lsQRCMD)
        ' ESC d 1 feeds one line after the prompt.
        lsQRCMD = Chr(27) & "d" & Chr(1) : EP_Put(psPrinter, lhPort, lsQRCMD)
goout:
        On Error Resume Next
        ' The port is closed on both the normal path and the error path.
        EP_Close(psPrinter, lhPort)
        Exit Sub

errHand:
        ErrorSave("frmTM88II_EscMPO_QRCode", "") : Resume goout
        Resume Next
    End Sub


End Class
