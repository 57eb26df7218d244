' Sets up the main form at startup and drives the remote-support service it can install. initForm
' picks a language code from the current culture and fills defaults, log paths and a list of
' diagnostic commands. It then chooses a mode from text in the program's folder path: two modes
' read the repeater and ID settings from EvraLin.ini and report whether a winvnc process is
' running, and any other mode runs InitCheck. VNCinstallService and VNCremoveService both launch
' VNCP\winvnc.exe inside the program folder, and removal also blanks the INI keys that initForm
' reads. Option Compare Text makes the text comparisons in this file ignore case.
Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Globalization
Imports System.Net.NetworkInformation

Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

    ' get MAC address
    Public Function getMacAddress() As String
        Dim interfaces() As NetworkInterface
        interfaces = NetworkInterface.GetAllNetworkInterfaces()
        ' Returns the address of the first adapter in the order the system lists them, formatted
        ' by PhysicalAddress as hex digits with no separators; all other adapters are ignored.
        Return interfaces(0).GetPhysicalAddress().ToString()
    End Function

    ''' <summary>
    ''' Resolves a host name and returns the first IPv4 address in the result list, skipping IPv6
    ''' entries; if no entry is IPv4, the loop ends and the empty sIP is returned.
    ''' </summary>
    Private Function getIP(ByVal psHostName As String) As String
        On Error GoTo L1
        Dim ipEntry As IPHostEntry
        Dim curIPAddress As IPAddress
        Dim sIP As String = ""

        ipEntry = Dns.GetHostEntry(psHostName)
        For Each curIPAddress In ipEntry.AddressList
            If (curIPAddress.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork) Then
                Return curIPAddress.ToString
            End If
        Next

L0:
        On Error Resume Next
        Return sIP
' On any error in this function the handler records it under the name "getIP", then Resume Next
' continues at the statement after the one that failed.
L1:     ErrorSave("getIP", "")
        Resume Next
        Return sIP
    End Function

    Private Sub initForm()
        On Error GoTo L1
        Dim oToolTip As ToolTip = New ToolTip()
        Dim objCultureInfo As CultureInfo
        Dim sMachineName As String
        Dim sTmp As String

        oToolTip.SetToolTip(lblProgID, My.Application.Info.Version.ToString)

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        lblProgID.Text = msProgID
        objCultureInfo = System.Globalization.CultureInfo.CurrentCulture

        ' Only the exact culture name zh-CN selects "GB"; every other culture, including other
        ' Chinese ones, leaves LLID empty. That value steers the repeater default, the command
        ' list and the CC1212 layout below.
        Select Case objCultureInfo.Name
            Case "zh-CN"
                LLID = "GB"
            Case Else
                LLID = ""
        End Select

        If LLID = "" Then
            txtRepeater.Text = "203.0.113.37"
        Else
            txtRepeater.Text = "repeater.example"
        End If

        ' The INI file is tied to the program folder, while the log and error files use relative
        ' paths and so are written to the current working directory.
        gINIFile = App.Path & "\EvraLin.ini"
        gLOGFile = ".\EvraLin.LOG"
        gERRFile = ".\EvraLin.ERR"

        WriteLog("App.Path:" & App.Path)
        Timer1.Interval = 1000
        Timer1.Enabled = True

        Call initCaption(Me)
        Me.Text = ""
        lblDate.Text = Format(Now, "yyyy-MM-dd")
        lblTitle.Text = _T("POS系統檢查")

        cboLog.Items.Clear()
        cboLog.Items.Add("C:\BK35\LOG\BKPOS01.Log")
        cboLog.Items.Add("C:\BK35\LOG\BKPOS01.ERR")
        cboLog.Items.Add("C:\BK35\LOG\BKPOS02.Log")
        cboLog.Items.Add("C:\BK35\LOG\BKPOS02.ERR")
        cboLog.Items.Add("C:\Program Files\Microsoft SQL Server\MSSQL\LOG\ERRORLOG")
        lstCMD.Items.Clear()

        ' The command lists differ by language: GB gets its own folders, ping targets and COM4
        ' printer checks, and the other branch uses COM3. The POS server text set in either branch
        ' is replaced again by the machine-name test below.
        If LLID = "GB" Then
            cmdBK0001.Visible = False

            txtPOSServer.Text = "Server101"
            txtFTP.Text = "repeater.example"

            lstCMD.Items.Add("Dir D:\BK35_SD")
            lstCMD.Items.Add("Dir C:\BK35\DAT")
            lstCMD.Items.Add("Dir C:\BK35\AP7")
            lstCMD.Items.Add("Dir C:\BK35\SQLData")
            lstCMD.Items.Add("Dir C:\APClient")
            lstCMD.Items.Add("Dir C:\BKKPortSrv")
            lstCMD.Items.Add("Dir C:\BNServ")
            lstCMD.Items.Add("Dir C:\AutoFits")
            lstCMD.Items.Add("Ping 192.168.1.1")
            lstCMD.Items.Add("Ping 192.168.1.101")

            lstCMD.Items.Add("MODE COM1:")
            lstCMD.Items.Add("MODE COM2:")
            lstCMD.Items.Add("MODE COM3:")
            lstCMD.Items.Add("MODE COM4:")
            lstCMD.Items.Add("ResetComPort COM4")
            lstCMD.Items.Add("EpsonPrinterStatus COM4")
        Else
            cmdControl.Text = _T("控制台")
            txtPOSServer.Text = "Server"
            lstCMD.Items.Add("Dir C:\BK35\SQLData")
            lstCMD.Items.Add("Dir C:\BK35\DAT")
            lstCMD.Items.Add("Dir C:\BK35\EXE")
            lstCMD.Items.Add("Dir C:\BKClient")
            lstCMD.Items.Add("Dir C:\BKKPortSrv")
            lstCMD.Items.Add("Dir C:\BKTCPSrv")
            lstCMD.Items.Add("Dir C:\BK35_SD")
            lstCMD.Items.Add("Dir D:\BK35_SD")

            lstCMD.Items.Add("Ping 192.168.1.61")
            lstCMD.Items.Add("Ping 192.168.1.62")
            lstCMD.Items.Add("Ping 192.168.1.63")
            lstCMD.Items.Add("Ping 192.168.1.101")
            lstCMD.Items.Add("Ping 192.168.1.102")

            lstCMD.Items.Add("MODE COM1:")
            lstCMD.Items.Add("MODE COM2:")
            lstCMD.Items.Add("MODE COM3:")
            lstCMD.Items.Add("ResetComPort COM3")
            lstCMD.Items.Add("EpsonPrinterStatus COM3")
        End If

        sMachineName = Environment.MachineName

        ' A machine named "server02" becomes "SERVER02" after UCase, its first six letters match
        ' "SERVER", and the machine name becomes the POS server text. Names starting with CTXPVM
        ' are kept the same way, and any other name falls back to SERVER101.
        If LeftFS(UCase(sMachineName), 6) = "SERVER" Then
            txtPOSServer.Text = System.Environment.MachineName
        ElseIf LeftFS(UCase(sMachineName), 6) = "CTXPVM" Then
            txtPOSServer.Text = System.Environment.MachineName
        Else
            txtPOSServer.Text = "SERVER101"
        End If

        Me.Show()

        ' InStr is 1-based and returns 0 when the text is absent, so a folder such as
        ' D:\CC1212\bin (match at position 4) selects CC1212. CC1212 is tested first, and if
        ' neither text appears, msProgPath keeps the value it already had.
        If InStr(App.Path, "CC1212", CompareMethod.Text) > 1 Then
            msProgPath = "CC1212"
        ElseIf InStr(App.Path, "CCFI", CompareMethod.Text) > 1 Then
            msProgPath = "CCFI"
        End If
        WriteLog("Prog.Path:" & msProgPath)
        Select Case msProgPath
            Case "CC1212"
                lblTitle.Text = msProgPath
                ' Selects the same tab index that the default branch removes when the VNCP folder
                ' is missing.
                tabPage.SelectedIndex = 5
                If LLID = "GB" Then
                    lblIDrange.Text = ""
                    cmdConnectCust.Visible = False
                    cmdSelect.Visible = False
                End If
                Dim sRepeater As String = getIni(App.Path & "\EvraLin.ini", "PARAM", "Repeater")
                Dim sVNC_ID As String = getIni(App.Path & "\EvraLin.ini", "PARAM", "ID")

                Dim sVNC_SERVICE_PARAM As String = getIni(App.Path & "\VNCP\ultravnc.ini", "admin", "service_commandline")

                ' The install and remove buttons are made visible only when both Repeater and ID
                ' are non-empty in EvraLin.ini; in that case the stored values also replace the
                ' culture-based repeater default.
                If sRepeater <> "" And sVNC_ID <> "" Then
                    txtRepeater.Text = sRepeater
                    txtVNC_ID.Text = sVNC_ID
                    cmdInstallVNCservice.Visible = True
                    cmdRemoveVNCService.Visible = True
                End If

                If IsProcessRunning("winvnc") Then
                    sTmp = _T("winvnc服務執行中.")

                    txtP0.AppendText(sTmp & vbCrLf)
                    txtP0.AppendText("ID" & "=" & sVNC_ID & vbCrLf & "Repeater=" & sRepeater & vbCrLf)
                    txtP0.AppendText(_T("服務參數=") & sVNC_SERVICE_PARAM)
                    txtP0.AppendText(vbCrLf)
                End If
                lblMsg.Text = App.Path
                If Not FileExists(App.Path & "\ID.txt") Then WriteText("", App.Path & "\ID.txt")

            Case "CCFI"
                lblTitle.Text = msProgPath
                tabPage.SelectedIndex = 5
                Dim sRepeater As String = getIni(App.Path & "\EvraLin.ini", "PARAM", "Repeater")
                Dim sVNC_ID As String = getIni(App.Path & "\EvraLin.ini", "PARAM", "ID")
                Dim sVNC_SERVICE_PARAM As String = getIni(App.Path & "\VNCP\ultravnc.ini", "admin", "service_commandline")
                If IsProcessRunning("winvnc") Then
                    sTmp = _T("winvnc服務執行中.")

                    txtP0.AppendText(sTmp & vbCrLf)
                    txtP0.AppendText("ID" & "=" & sVNC_ID & vbCrLf & "Repeater=" & sRepeater & vbCrLf)
                    txtP0.AppendText(_T("服務參數=") & sVNC_SERVICE_PARAM)
                    txtP0.AppendText(vbCrLf)
                Else
                    sTmp = _T("沒有啟動winvnc服務.")
                    txtP0.AppendText(sTmp & vbCrLf)
                End If
                lblMsg.Text = App.Path
                If Not FileExists(App.Path & "\ID.txt") Then WriteText("", App.Path & "\ID.txt")

            Case Else

                If Not DirExists(App.Path & "\VNCP") Then
                    ' Removing index 5 shifts any later tabs down by one, so code that addresses
                    ' tabs by index after this point sees different numbering.
                    tabPage.TabPages.RemoveAt(5)
                End If

                Call InitCheck()

        End Select

        Me.Cursor = System.Windows.Forms.Cursors.Default
L0:
        On Error Resume Next
        Exit Sub
' ErrorProc is called with the routine name, and Resume Next continues with the next statement.
' One failed step therefore does not stop the rest of initialisation, and the cursor is still
' reset.
L1:     ErrorProc("InitForm:")
        Resume Next
    End Sub


    Private Sub VNCinstallService()
        On Error GoTo L1
        Dim sTmp As String = ""
        Dim sExePath As String
        Dim sPRGParam As String

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' An already running winvnc is ended first and given 1.5 seconds, with DoEvents letting
        ' the form process messages, before the installer is started.
        If IsProcessRunning("winvnc") Then
            sTmp = _T("winvnc已在執行中, 強制結束!")
            KillProcessFS("winvnc")
            Pause(1.5)
            DoEvents()
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

        sExePath = App.Path & "\VNCP\winvnc.exe"

        ' If the executable is missing, the message is logged and shown, and GoTo L0 skips the
        ' install while still restoring the cursor.
        If Not FileExists(sExePath) Then
            sTmp = _T("VNC未安裝:" & sExePath)
            WriteLog(sTmp)
            MsgBox(sTmp)
            GoTo L0
        End If
        sPRGParam = " -install "
        StartProg(sExePath, sPRGParam)
        WriteLog(sExePath & " " & sPRGParam)
L0:
        On Error Resume Next
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
L1:     ErrorProc("VNCinstallService")
        Resume Next
    End Sub

    Private Sub VNCremoveService()
        On Error GoTo L1
        Dim sTmp As String = ""
        Dim sExePath As String
        Dim sPRGParam As String

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        sExePath = App.Path & "\VNCP\winvnc.exe"

        If Not FileExists(sExePath) Then
            sTmp = _T("VNC未安裝:" & sExePath)
            WriteLog(sTmp)
            MsgBox(sTmp)
            GoTo L0
        End If

        ' set ini param
        putIni(App.Path & "\VNCP\ultravnc.ini", "admin", "service_commandline", "")
        ' These keys are blanked before the uninstall runs. The next initForm in CC1212 mode then
        ' finds Repeater and ID empty and does not make the install and remove buttons visible,
        ' whatever the uninstall does.
        putIni(App.Path & "\EvraLin.ini", "PARAM", "Repeater", "")
        putIni(App.Path & "\EvraLin.ini", "PARAM", "ID", "")

        If IsProcessRunning("winvnc") Then
            KillProcessFS("winvnc")
            Pause(1)
            DoEvents()
        End If

        ' uninstall service
        sPRGParam = " -uninstall "
        ' The uninstall starts only after any running winvnc has been ended. The extra argument 1
        ' is passed to StartProg as is, and another one-second pause follows.
        StartProg(sExePath, sPRGParam, 1)
        WriteLog(sExePath & " " & sPRGParam)
        Pause(1)
        DoEvents()
L0:
        On Error Resume Next
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
L1:     ErrorProc("VNCremoveService")
        Resume Next
    End Sub
End Class
