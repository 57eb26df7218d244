' Diagnostic and support handlers for the form's setup-check tab. Each button click either reads
' configuration or system state and writes a readable report into txtP0, txtP2 or txtP4, or
' launches an external tool, browser page, console or folder. Most handlers share one On Error
' pattern: an error jumps to ErrHandler, which reports through ErrorProc and resumes at EndProc,
' where cleanup such as re-enabling the form runs. Settings come from the per-user VB settings
' store via GetSetting, and printer ports are looked up by printer name under the spooler's
' Printers registry tree. cmdSaveReg_Click exports that settings tree to a comma-separated text
' file, and cmdLoadReg_Click writes such a file back into the store.
Option Compare Text
Option Explicit On

Imports System.IO
Imports Microsoft.Win32

Partial Public Class fmEvraLin
    Inherits System.Windows.Forms.Form

#Region "檔案查詢"
    ''' <summary>
    ''' Lets the user pick a log, error or text file, starting in the fixed log folder, and hands
    ''' the chosen path to OpenTxtFile; cancelling the dialog does nothing.
    ''' </summary>
    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        On Error GoTo ErrHandler
        Dim sInitDir As String

        sInitDir = "C:\BK35\LOG"

        OpenFileDialog1.InitialDirectory = sInitDir
        ' The first filter entry combines three extensions so log, error and text files show
        ' together; FilterIndex is 1-based, so 1 selects that combined entry.
        OpenFileDialog1.Filter = "Log/Err files |*.log;*.Err;*.txt|Text files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        ' The dialog is shared with cmdLoadReg_Click, so clearing FileName keeps the previous
        ' selection from being preselected.
        OpenFileDialog1.FileName = ""

        If (OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            OpenTxtFile(OpenFileDialog1.FileName)
        End If

' EndProc is the single exit, and On Error Resume Next there keeps any cleanup error from
' re-entering the handler.
EndProc:
        On Error Resume Next
        Exit Sub

ErrHandler:
        ErrorProc("cmdFile_Click")
        ' Resume EndProc clears the error state and leaves through the common exit.
        Resume EndProc

        Resume Next
    End Sub
#End Region

    ''' <summary>
    ''' Builds a text report of this workstation's peripheral setup in txtP0. It shows the
    ''' workstation id, then one block per printer role, the cash drawer port, customer display,
    ''' invoice printer and card terminal type, each read from the BK3 sections SYS, KP, WS, CD and
    ''' IP. Each printer given by a Windows printer name has its port read from that printer's key
    ''' in the spooler's Printers tree, so a name that no longer matches an installed printer shows
    ''' an empty port instead of failing.
    ''' </summary>
    Private Sub cmdBK0001_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBK0001.Click
        On Error GoTo ErrHandler
        Dim sMsg As String = ""
        txtP0.Clear()
        ' GetSetting returns the supplied default when the key is absent, and each block below
        ' tests for that default to tell an unset device from a configured one.
        Dim sValue As String = GetSetting("BK3", "SYS", "POSID", "")
        sMsg = _T("工作站代號", "") & ":" & sValue
        txtP0.AppendText(sMsg)
        txtP0.AppendText(vbCrLf)
        txtP0.AppendText("=============================================================")
        sValue = GetSetting("BK3", "KP", "PrintCheck", "")
        If sValue = "" Then
            sMsg = _T("沒有設定帳單印表機", "")
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        Else
            sMsg = _T("沒有設定帳單印表機型別", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
            sValue = GetSetting("BK3", "KP", "CPrinter", "")
            sMsg = _T("          名稱", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            ' The key is opened read-only. If no printer of that name is registered, the key is
            ' Nothing, ?. yields Nothing, and & turns that into an empty port.
            Dim keyCheck As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & sValue, False)
            sValue = CStr(keyCheck?.GetValue("Port"))
            sMsg = _T(", 連接埠", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        End If
        txtP0.AppendText(vbCrLf)
        ' Same pattern as the previous block: a type value decides whether the printer name and
        ' its spooler port are shown at all.
        sValue = GetSetting("BK3", "KP", "PrintOrder", "")
        If sValue = "" Then
            sMsg = _T("沒有設定點單印表機", "")
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        Else
            sMsg = _T("點單印表機型別", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
            sValue = GetSetting("BK3", "KP", "OPrinter", "")
            sMsg = _T("          名稱", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            Dim keyOrder As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & sValue, False)
            sValue = CStr(keyOrder?.GetValue("Port"))
            sMsg = _T(", 連接埠", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        End If
        txtP0.AppendText(vbCrLf)
        sValue = GetSetting("BK3", "KP", "PrintToGo", "")
        If sValue = "" Then
            sMsg = _T("沒有設定號碼單印表機", "")
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        Else
            sMsg = _T("號碼單印表機型別", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
            sValue = GetSetting("BK3", "KP", "ToGoPrinter", "")
            sMsg = _T("            名稱", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            Dim keyToGo As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & sValue, False)
            sValue = CStr(keyToGo?.GetValue("Port"))
            sMsg = _T(", 連接埠", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        End If
        txtP0.AppendText(vbCrLf)
        sValue = GetSetting("BK3", "KP", "PrintPack", "")
        If sValue = "" Then
            sMsg = _T("沒有設定打包單印表機", "")
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        Else
            sMsg = _T("打包單印表機型別", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
            sValue = GetSetting("BK3", "KP", "PackPrinter", "")
            sMsg = _T("            名稱", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            Dim keyPack As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & sValue, False)
            sValue = CStr(keyPack?.GetValue("Port"))
            sMsg = _T(", 連接埠", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        End If
        txtP0.AppendText(vbCrLf)
        sValue = GetSetting("BK3", "WS", "DrawerPort", "")
        ' Unlike the blocks above, the label printer's second setting is shown directly as the
        ' port, and no spooler lookup is made.
        sValue = GetSetting("BK3", "KP", "txtLabelPrintType", "")
        If sValue = "" Then
            sMsg = _T("沒有設定標籤印表機", "")
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        Else
            sMsg = _T("標籤印表機型別", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            sValue = GetSetting("BK3", "KP", "txtLabelPrinter", "")
            sMsg = _T("        連接埠", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        End If
        txtP0.AppendText(vbCrLf)
        ' The two printers read from OPrinter2 and OPrinter3 are stored by printer name only, so a
        ' non-empty name both marks the printer as set and feeds the spooler lookup.
        sValue = GetSetting("BK3", "KP", "OPrinter2", "")
        If sValue = "" Then
            sMsg = _T("沒有設定菜口印表機", "")
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        Else
            sMsg = _T("菜口印表機名稱", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            Dim keyKitchen As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & sValue, False)
            sValue = CStr(keyKitchen?.GetValue("Port"))
            sMsg = _T(", 連接埠", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        End If
        txtP0.AppendText(vbCrLf)
        sValue = GetSetting("BK3", "KP", "OPrinter3", "")
        If sValue = "" Then
            sMsg = _T("沒有設定第2台菜口印表機", "")
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        Else
            sMsg = _T("第2台菜口印表機名稱", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            Dim keyKitchen2 As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & sValue, False)
            sValue = CStr(keyKitchen2?.GetValue("Port"))
            sMsg = _T(", 連接埠", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        End If
        txtP0.AppendText(vbCrLf)
        ' An unset drawer port prints nothing, whereas an unset printer prints a not-configured
        ' line.
        sValue = GetSetting("BK3", "WS", "DrawerPort", "")
        If sValue = "" Then
        Else
            sValue = GetSetting("BK3", "WS", "DrawerPort", "")
            sMsg = _T("本機錢箱連接埠", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        End If
        sValue = GetSetting("BK3", "CD", "CDtype", "")
        If sValue = "" Then
            sMsg = _T("沒有設定客顯器", "")
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        Else
            sMsg = _T("客顯器型別", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            sValue = GetSetting("BK3", "CD", "CDPort", "")
            sMsg = _T("      連接埠", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        End If
        ' Like the drawer, this printer is omitted silently when its setting is empty.
        sValue = GetSetting("BK3", "KP", "txtLabelGTPrinter", "")
        If sValue = "" Then
        Else
            sMsg = _T("點券印表機名稱", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            Dim keyGT As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & sValue, False)
            sValue = CStr(keyGT?.GetValue("Port"))
            sMsg = _T(", 連接埠", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        End If
        txtP0.AppendText("=============================================================")
        txtP0.AppendText(vbCrLf)
        sValue = GetSetting("BK3", "IP", "InvPrintType", "")
        If sValue = "" Then
            sMsg = _T("沒有設定發票機", "")
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        Else
            sMsg = _T("發票機名稱", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            sValue = GetSetting("BK3", "IP", "InvPrintPort", "")
            sMsg = _T("      連接埠", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
            ' Under Option Compare Text this test is case-insensitive, so "N" or "n" reports no
            ' default invoice printing. Any other value, including an empty one, is shown as Y.
            If sValue = "N" Then
                sMsg = _T("(未預設發票列印)", "")
                txtP0.AppendText(sMsg)
            Else
                sValue = "Y"
                sMsg = _T("(預設發票列印)", "") & ":" & sValue
                txtP0.AppendText(sMsg)
            End If
            txtP0.AppendText(vbCrLf)
        End If
        sValue = GetSetting("BK3", "IP", "EDC_Type", "")
        If sValue = "" Then
        Else
            sMsg = _T("連接信用卡機型", "") & ":" & sValue
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
        End If
        txtP0.AppendText("=============================================================")
        txtP0.AppendText(vbCrLf)
        ' AppendText leaves the view at the end of the text, so moving the caret to 0 and
        ' scrolling shows the top of the report.
        txtP0.SelectionStart = 0
        txtP0.ScrollToCaret()

EndProc:
        On Error Resume Next
        Exit Sub

ErrHandler:
        ErrorProc("cmdBK0001_Click")
        Resume EndProc

        Resume Next
    End Sub

    ''' <summary>
    ''' CheckIDE runs before txtP0 is cleared, so an error there leaves the previous report in
    ''' place; InitCheck then writes into the emptied box.
    ''' </summary>
    Private Sub cmdInitCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInitCheck.Click
        On Error GoTo ErrHandler
        CheckIDE()
        txtP0.Clear()
        InitCheck()

EndProc:
        On Error Resume Next
        Exit Sub

ErrHandler:
        ErrorProc("cmdInitCheck_Click")
        Resume EndProc

        Resume Next
    End Sub

    ''' <summary>
    ''' Lists the machines that the net view command reports, each with the address returned by
    ''' getIP. The form is disabled and shows a wait cursor while the blocking command runs, and
    ''' DoEvents lets that state paint first. EndProc restores both on success and on error.
    ''' </summary>
    Private Sub cmdNet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNet.Click
        On Error GoTo ErrHandler
        Me.Enabled = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        DoEvents()
        Dim sLines() As String, sParts() As String
        Dim sName As String, sMsg As String
        Dim sResult As String = CmdRunRead("net view")
        txtP0.Clear()
        sLines = Split(sResult, vbCrLf, -1, CompareMethod.Text)
        For Each sLine As String In sLines
            ' Only lines starting with two backslashes are machine entries. For example, "\\POS01
            ' Counter" splits on spaces to "\\POS01", and Mid from position 3 gives "POS01".
            If Mid(sLine, 1, 2) = "\\" Then
                sParts = Split(sLine, " ", -1, CompareMethod.Text)
                sName = Mid(sParts(0), 3)
                sMsg = FixLenLeft(sName, 20) & "=>IP:" & getIP(sName)
                txtP0.AppendText(sMsg)
                txtP0.AppendText(vbCrLf)
            End If
        Next

EndProc:
        On Error Resume Next
        Me.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub

ErrHandler:
        ErrorProc("cmdNet_Click")
        Resume EndProc

        Resume Next
    End Sub

    ''' <summary>
    ''' Shows the local printer list from GetLocalPrinters in txtP0. If a specific port-monitor key
    ''' exists, it then appends the port mapping stored in that key's EPD value. An empty printer
    ''' list shows a registry-query error in lblMsg, but the monitor section still runs.
    ''' </summary>
    Private Sub cmdPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrinter.Click
        On Error GoTo ErrHandler
        Dim bData() As Byte
        Dim oValue As Object
        Dim keyMonitor As RegistryKey
        Dim sData As String, sMsg As String
        Dim sPrinters As String = GetLocalPrinters()
        Dim sItem As String
        If sPrinters = "" Then
            DisplblMsg(lblMsg, _T("查詢登錄檔錯誤", ""), 0)
        Else
            txtP0.Text = sPrinters
        End If
        keyMonitor = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Print\Monitors\EPSON Port Handler Monitor")
        If IsNothing(keyMonitor) Then
        Else
            txtP0.AppendText(vbCrLf)
            txtP0.AppendText("=======================================================")
            txtP0.AppendText(vbCrLf)
            sMsg = _T("EPSON連接埠對應:", "")
            txtP0.AppendText(sMsg)
            txtP0.AppendText(vbCrLf)
            oValue = keyMonitor.GetValue("EPD", Nothing)
            ' EPD is binary data decoded as UTF-16, giving null-separated strings that become a
            ' comma list once each null is replaced. If the value is missing, GetString receives
            ' Nothing and raises an error, which ErrorProc reports.
            bData = CType(oValue, Byte())
            sData = System.Text.Encoding.Unicode.GetString(bData)
            sData = sData.Replace(vbNullChar, ",")
            For Each sItem In sData.Split(","c)
                ' Items of two characters or fewer, including the empties left by adjacent nulls,
                ' are skipped. An item starting with E (either case, under Option Compare Text)
                ' opens a pair without a line break. Any other item closes the line, so "EX01"
                ' then "USB001" print " EX01 =>USB001".
                If Len(sItem) > 2 Then
                    If Mid(sItem, 1, 1) = "E" Then
                        sMsg = " " & sItem
                    Else
                        sMsg = " =>" & sItem & vbCrLf
                    End If
                    txtP0.AppendText(sMsg)
                End If
            Next
        End If

EndProc:
        On Error Resume Next
        Exit Sub

ErrHandler:
        ErrorProc("cmdPrinter_Click")
        Resume EndProc

        Resume Next
    End Sub

    ''' <summary>
    ''' Opens the default browser at host .1 of the network prefix held in msIPHead; this handler
    ''' has no error handler, so a launch failure is not caught here.
    ''' </summary>
    Private Sub cmdRounter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRounter.Click
        Dim sUrl As String = "http://" & msIPHead & ".1"
        Process.Start(sUrl)
    End Sub

    ''' <summary>
    ''' Chooses the GB download path when LLID is GB and the general one otherwise; On Error Resume
    ''' Next means a failed launch is ignored.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        On Error Resume Next
        Dim sUrl As String
        If LLID = "GB" Then
            sUrl = "http://203.0.113.10/download/GB"
        Else
            sUrl = "http://203.0.113.10/download"
        End If
        Process.Start(sUrl)
    End Sub

    ''' <summary>
    ''' Treats the text in txtCMD as a small command language, with results in txtP2. A leading HTTP
    ''' in any case goes to StartDoc, and two keyword commands take a port after one separator
    ''' character. A drive path is opened directly, three fixed entries open test pages, and
    ''' anything else runs in a console kept open.
    ''' </summary>
    Private Sub cmdCMD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCMD.Click
        Dim sMsg As String = Nothing
        On Error GoTo ErrHandler
        txtP2.Clear()
        If UCase(LeftFS(txtCMD.Text, 4)) = "HTTP" Then
            StartDoc(txtCMD.Text, 1)
        Else
            Dim sPort As String
            If UCase(LeftFS(txtCMD.Text, 12)) = "RESETCOMPORT" Then
                ' Mid from 14 skips the 12-character keyword plus one separator, so "RESETCOMPORT
                ' COM2" yields "COM2", which is passed on with 9600.
                sPort = Mid(txtCMD.Text, 14)
                If Not ResetComPort(sPort, 9600) Then
                    sMsg = "ResetComPort Error: " & sPort
                    MsgBox(sMsg, MsgBoxStyle.OkOnly)
                Else
                    sMsg = "ResetComPort OK!"
                End If
                txtP2.AppendText(sMsg)
            ElseIf UCase(LeftFS(txtCMD.Text, 18)) = "EPSONPRINTERSTATUS" Then
                ' Position 20 likewise skips the 18-character keyword and one separator. The text
                ' left in sMsg after the call is shown in a message box on failure, or prefixed
                ' with an OK label on success.
                sPort = Mid(txtCMD.Text, 20)
                If Not EpsonPrinterStatus(sPort, sMsg) Then
                    MsgBox(sMsg, MsgBoxStyle.OkOnly)
                Else
                    sMsg = "EpsonPrinterStatus OK:" & sMsg
                End If
                txtP2.AppendText(sMsg)
            ElseIf Mid(txtCMD.Text, 2, 2) = ":\" Then
                Process.Start(txtCMD.Text)
            ElseIf txtCMD.Text = "MQ線上查詢測試" Then
                Process.Start("http://203.0.113.10:3580/MQ/mqLogin.php?u=demo&p=PASSWORD")
            ElseIf txtCMD.Text = "AQ2雲服務測試" Then
                Process.Start("http://203.0.113.10:3090/login.html?u=demo&p=PASSWORD")
            ElseIf txtCMD.Text = "mrmt測試" Then
                Process.Start("http://203.0.113.10:3000/index.html")
            Else
                ' /k keeps the console open after the command finishes so its output can be read.
                Dim sArgs As String = "/k " & txtCMD.Text
                Process.Start("cmd", sArgs)
            End If
        End If

EndProc:
        On Error Resume Next
        Exit Sub

ErrHandler:
        ErrorProc("cmdCMD_Click")
        Resume EndProc

        Resume Next
    End Sub

    ''' <summary>
    ''' Exports every value under the current user's VB and VBA Program Settings key, except the
    ''' ID_KIT application, echoing each row into txtP4. The rows go to Reg_&lt;computer
    ''' name&gt;.TXT in a folder the user picks, overwriting any existing file. If the settings key
    ''' is absent, keyRoot is Nothing and the first call on it raises an error that ErrorProc
    ''' reports.
    ''' </summary>
    Private Sub cmdSaveReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveReg.Click
        On Error GoTo ErrHandler
        Dim dlgFolder As New System.Windows.Forms.FolderBrowserDialog()
        dlgFolder.ShowNewFolderButton = True
        Dim keyRoot As RegistryKey, keyApp As RegistryKey, keySection As RegistryKey
        Dim sApps() As String, sSections() As String, sNames() As String
        Dim sPath As String
        If dlgFolder.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            sPath = dlgFolder.SelectedPath
        Else
            ' Cancelling the folder dialog leaves at once, without touching txtP4 or any file.
            GoTo EndProc
        End If
        keyRoot = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\", False)
        txtP4.Clear()
        Dim sLine As String
        Dim sAll As String = ""
        sApps = keyRoot.GetSubKeyNames()
        Dim swReg As StreamWriter
        Dim sApp As String, sSection As String, sName As String
        For Each sApp In sApps
            If sApp <> "ID_KIT" Then
                keyApp = keyRoot.OpenSubKey(sApp)
                sSections = keyApp.GetSubKeyNames()
                For Each sSection In sSections
                    keySection = keyApp.OpenSubKey(sSection)
                    sNames = keySection.GetValueNames()
                    For Each sName In sNames
                        ' Rows are app,section,name,value joined with unquoted commas.
                        ' cmdLoadReg_Click splits them at the first three commas, so a value that
                        ' contains a comma comes back whole.
                        sLine = CStr(sApp & "," & sSection & "," & sName & "," & keySection.GetValue(sName))
                        txtP4.AppendText(sLine)
                        txtP4.AppendText(vbCrLf)
                        sAll = sAll & sLine & vbCrLf
                    Next
                    keySection.Close()
                Next
                keyApp.Close()
            End If
        Next
        keyRoot.Close()
        ' The file is written from txtP4's text, so the echoed rows are exactly what is saved. It
        ' uses the same Encoding.Default that cmdLoadReg_Click reads with, so both sides agree on
        ' the code page.
        swReg = New StreamWriter(sPath & "\Reg_" & GetComputerName() & ".TXT", False, System.Text.Encoding.Default)
        swReg.WriteLine(txtP4.Text)
        swReg.Close()

EndProc:
        On Error Resume Next
        Exit Sub

ErrHandler:
        ErrorProc("cmdSaveReg_Click")
        Resume EndProc

        Resume Next
    End Sub

    ''' <summary>
    ''' Replaces this machine's settings from a file in the format cmdSaveReg_Click writes. The AP7,
    ''' BK3, BK35 and BKSendBHQ applications are deleted whole first, so any of their settings
    ''' missing from the file are gone afterwards. Each row is then saved back and echoed to txtP4.
    ''' </summary>
    Private Sub cmdLoadReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadReg.Click
        On Error GoTo ErrHandler
        Dim sItems() As String
        Dim sLine As String, sMsg As String
        Dim sFile As String = ""
        Dim srReg As StreamReader
        OpenFileDialog1.InitialDirectory = System.Windows.Forms.Application.StartupPath
        OpenFileDialog1.Filter = "Reg files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            sFile = OpenFileDialog1.FileName
        End If
        If sFile = "" Then
        Else
            ' DeleteSetting raises an error when the application has no settings, so errors are
            ' ignored for these four calls and the normal handler is restored afterwards.
            On Error Resume Next
            DeleteSetting("AP7")
            DeleteSetting("BK3")
            DeleteSetting("BK35")
            DeleteSetting("BKSendBHQ")
            On Error GoTo ErrHandler
            srReg = New StreamReader(sFile, System.Text.Encoding.Default)
            Do While srReg.Peek() <> -1
                sLine = srReg.ReadLine()
                ' A limit of 4 keeps everything after the third comma in the value, so
                ' "BK3,KP,Note,a,b" gives BK3, KP, Note and "a,b". Lines with fewer than three
                ' fields are skipped, such as the blank line that WriteLine leaves after the
                ' exported text.
                sItems = Split(sLine, ",", 4, CompareMethod.Text)
                If sItems.Length >= 3 Then
                    ' Rows for an application named SYS, in any case, are not restored.
                    If sItems(0) = "SYS" Then
                        Continue Do
                    End If
                    On Error Resume Next
                    ' The single value is removed before it is written again; errors are ignored
                    ' because, for the four applications cleared above, it is already gone.
                    DeleteSetting(sItems(0) & "", sItems(1) & "", sItems(2))
                    On Error GoTo ErrHandler
                    SaveSetting(sItems(0) & "", sItems(1) & "", sItems(2) & "", sItems(3) & "")
                    sMsg = sLine
                    txtP4.AppendText(sMsg)
                    txtP4.AppendText(vbCrLf)
                End If
            Loop
        End If

EndProc:
        On Error Resume Next
        ' srReg is Nothing when no file was chosen, and the error from Close is then ignored under
        ' On Error Resume Next.
        srReg.Close()
        Exit Sub

ErrHandler:
        ErrorProc("cmdLoadReg_Click")
        Resume EndProc

        Resume Next
    End Sub

    ''' <summary>
    ''' Writes a scripted session for the command-line ftp client to a fixed file on C:, overwriting
    ''' it on each click, and runs it in a console kept open with /k. The script connects to the
    ''' host in txtFTP and logs in with the next two lines. It then prints the working directory,
    ''' lists it, changes to Storedd, prints the directory again and quits.
    ''' </summary>
    Private Sub cmdFTPTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFTPTestCMD.Click
        On Error GoTo ErrHandler
        Dim sArgs As String
        Using swFtp As New StreamWriter("C:\FTP.TXT", False)
            swFtp.WriteLine("OPEN " & txtFTP.Text)
            swFtp.WriteLine("FTP_USER")
            swFtp.WriteLine("FTP_PASSWORD")
            swFtp.WriteLine("pwd")
            swFtp.WriteLine("dir")
            swFtp.WriteLine("cd Storedd")
            swFtp.WriteLine("pwd")
            swFtp.WriteLine("quit")
        End Using
        sArgs = " /k ftp -s:C:\FTP.TXT"
        Process.Start("cmd", sArgs)

EndProc:
        On Error Resume Next
        Exit Sub

ErrHandler:
        ErrorProc("cmdFTPTest_Click")
        Resume EndProc

        Resume Next
    End Sub

    ''' <summary>
    ''' Opens the BK35 share of the server named in txtPOSServer through the UNC path \\server\BK35.
    ''' The button stays disabled during the launch and is re-enabled in EndProc, even after an
    ''' error.
    ''' </summary>
    Private Sub cmdPOSserver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPOSserver.Click
        On Error GoTo ErrHandler
        cmdPOSserver.Enabled = False
        DoEvents()
        Dim sPath As String = "\\" & txtPOSServer.Text & "\BK35"
        Process.Start(sPath)

EndProc:
        On Error Resume Next
        cmdPOSserver.Enabled = True
        Exit Sub

ErrHandler:
        ErrorProc("cmdPOSserver_Click")
        Resume EndProc

        Resume Next
    End Sub

    ''' <summary>
    ''' For a 32-bit process on 64-bit Windows, System32 is redirected, and Sysnative is the alias
    ''' that reaches the real 64-bit folder. That path is used when present; otherwise msconfig is
    ''' started by name.
    ''' </summary>
    Private Sub cmdMSconfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMSconfig.Click
        Dim sCmd As String = "msconfig"
        If FileExists("C:\Windows\Sysnative\msconfig.exe") Then
            Process.Start("C:\Windows\Sysnative\msconfig.exe")
        Else
            Process.Start(sCmd)
        End If
    End Sub

    Private Sub cmdTelnet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTelnet.Click
        ' Does nothing if the host or port text contains a cmd.exe metacharacter or a quote,
        ' because both are pasted into a cmd command line; a host of "a&b" would otherwise start a
        ' second command.
        If (txtFTP.Text & txtPort.Text).IndexOfAny("&|<>^""%".ToCharArray()) >= 0 Then Exit Sub
        Dim sArgs As String = "/k telnet " & txtFTP.Text & " " & txtPort.Text
        Process.Start("cmd", sArgs)
    End Sub

    Private Sub cmdGPedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGPedit.Click
        Dim sCmd As String = "gpedit.msc"
        Process.Start(sCmd)
    End Sub

    ''' <summary>
    ''' Opens the path typed or chosen in cboLog with OpenTxtFile, the same viewer cmdFile_Click
    ''' uses; any error that call raises goes to ErrorProc.
    ''' </summary>
    Private Sub cmdViewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdViewFile.Click
        On Error GoTo ErrHandler
        Dim sFile As String = cboLog.Text
        OpenTxtFile(sFile)

EndProc:
        On Error Resume Next
        Exit Sub

ErrHandler:
        ErrorProc("cmdViewFile_Click")
        Resume EndProc

        Resume Next
    End Sub

    Private Sub lblMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMode.Click
    End Sub

End Class
