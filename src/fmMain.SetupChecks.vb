Option Compare Text

Imports Evralin.bmSystem
Imports Evralin.bmBase
Imports System.IO
Imports System.Text
Imports Microsoft.Win32
Imports System.Data.SqlClient

Partial Public Class fmMain
  Inherits System.Windows.Forms.Form

#Region " UI control關鍵字 "

  Private Sub cmdBK0001_Click(sender As System.Object, e As System.EventArgs) Handles cmdBK0001.Click
    On Error GoTo EH
    Dim lsMsg As String = ""
    Dim lsTmp As String
    Dim objRegistry As RegistryKey

    ' The report is rebuilt from scratch on each click. Each GetSetting reads from the BK3
    ' settings, and its "" default stands for "not configured".
    txtP0.Clear()

    lsTmp = GetSetting("BK3", "SYS", "POSID", "")
    lsMsg = _T("工作站代號") & ":" & lsTmp
    txtP0.AppendText(lsMsg)
    txtP0.AppendText(vbCrLf)

    txtP0.AppendText("=============================================================")

    lsTmp = GetSetting("BK3", "KP", "PrintCheck", "")
    If lsTmp = "" Then
      lsMsg = _T("沒有設定帳單印表機")
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    Else
      lsMsg = _T("沒有設定帳單印表機型別") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)

      lsTmp = GetSetting("BK3", "KP", "CPrinter", "")
      lsMsg = _T("          名稱") & ":" & lsTmp
      txtP0.AppendText(lsMsg)

      ' If no printer key exists under this name, OpenSubKey returns Nothing and the port is
      ' shown empty.
      objRegistry = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & lsTmp, False)
      lsTmp = objRegistry?.GetValue("Port")

      lsMsg = _T(", 連接埠") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    End If
    txtP0.AppendText(vbCrLf)


    lsTmp = GetSetting("BK3", "KP", "PrintOrder", "")
    If lsTmp = "" Then
      lsMsg = _T("沒有設定點單印表機")
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    Else
      lsMsg = _T("點單印表機型別") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)

      lsTmp = GetSetting("BK3", "KP", "OPrinter", "")
      lsMsg = _T("          名稱") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      objRegistry = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & lsTmp, False)
      lsTmp = objRegistry?.GetValue("Port")

      lsMsg = _T(", 連接埠") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    End If
    txtP0.AppendText(vbCrLf)


    lsTmp = GetSetting("BK3", "KP", "PrintToGo", "")
    If lsTmp = "" Then
      lsMsg = _T("沒有設定號碼單印表機")
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    Else
      lsMsg = _T("號碼單印表機型別") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)

      lsTmp = GetSetting("BK3", "KP", "ToGoPrinter", "")
      lsMsg = _T("            名稱") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      objRegistry = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & lsTmp, False)
      lsTmp = objRegistry?.GetValue("Port")

      lsMsg = _T(", 連接埠") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    End If
    txtP0.AppendText(vbCrLf)


    lsTmp = GetSetting("BK3", "KP", "PrintPack", "")
    If lsTmp = "" Then
      lsMsg = _T("沒有設定打包單印表機")
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    Else
      lsMsg = _T("打包單印表機型別") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)

      lsTmp = GetSetting("BK3", "KP", "PackPrinter", "")
      lsMsg = _T("            名稱") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      objRegistry = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & lsTmp, False)
      lsTmp = objRegistry?.GetValue("Port")

      lsMsg = _T(", 連接埠") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    End If
    txtP0.AppendText(vbCrLf)


    lsTmp = GetSetting("BK3", "WS", "DrawerPort", "")
    lsTmp = GetSetting("BK3", "KP", "txtLabelPrintType", "")
    If lsTmp = "" Then
      lsMsg = _T("沒有設定標籤印表機")
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    Else
      lsMsg = _T("標籤印表機型別") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      lsTmp = GetSetting("BK3", "KP", "txtLabelPrinter", "")
      lsMsg = _T("        連接埠") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    End If
    txtP0.AppendText(vbCrLf)

    lsTmp = GetSetting("BK3", "KP", "OPrinter2", "")
    If lsTmp = "" Then
      lsMsg = _T("沒有設定菜口印表機")
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    Else
      lsMsg = _T("菜口印表機名稱") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      objRegistry = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & lsTmp, False)
      lsTmp = objRegistry?.GetValue("Port")

      lsMsg = _T(", 連接埠") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    End If
    txtP0.AppendText(vbCrLf)

    lsTmp = GetSetting("BK3", "KP", "OPrinter3", "")
    If lsTmp = "" Then
      lsMsg = _T("沒有設定第2台菜口印表機")
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    Else
      lsMsg = _T("第2台菜口印表機名稱") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      objRegistry = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & lsTmp, False)
      lsTmp = objRegistry?.GetValue("Port")

      lsMsg = _T(", 連接埠") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    End If
    txtP0.AppendText(vbCrLf)
    lsTmp = GetSetting("BK3", "WS", "DrawerPort", "")
    If lsTmp = "" Then
    Else
      lsMsg = _T("本機錢箱連接埠") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    End If


    lsTmp = GetSetting("BK3", "CD", "CDtype", "")
    If lsTmp = "" Then
      lsMsg = _T("沒有設定客顯器")
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    Else
      lsMsg = _T("客顯器型別") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      lsTmp = GetSetting("BK3", "CD", "CDPort", "")
      lsMsg = _T("      連接埠") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    End If

    ' When this setting is empty nothing is printed, unlike the printers above, which print a "not
    ' set" line.
    lsTmp = GetSetting("BK3", "KP", "txtLabelGTPrinter", "")
    If lsTmp = "" Then
    Else
      lsMsg = _T("點券印表機名稱") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      objRegistry = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers\" & lsTmp, False)
      lsTmp = objRegistry?.GetValue("Port")

      lsMsg = _T(", 連接埠") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    End If

    txtP0.AppendText("=============================================================")
    txtP0.AppendText(vbCrLf)


    lsTmp = GetSetting("BK3", "IP", "InvPrintType", "")
    If lsTmp = "" Then
      lsMsg = _T("沒有設定發票機")
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    Else
      lsMsg = _T("發票機名稱") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      lsTmp = GetSetting("BK3", "IP", "InvPrintPort", "")
      lsMsg = _T("      連接埠") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)

      If lsTmp = "N" Then
        lsMsg = _T("(未預設發票列印)")
        txtP0.AppendText(lsMsg)
      Else
        lsTmp = "Y"
        lsMsg = _T("(預設發票列印)") & ":" & lsTmp
        txtP0.AppendText(lsMsg)
      End If
      txtP0.AppendText(vbCrLf)
    End If

    lsTmp = GetSetting("BK3", "IP", "EDC_Type", "")
    If lsTmp = "" Then
    Else
      lsMsg = _T("連接信用卡機型") & ":" & lsTmp
      txtP0.AppendText(lsMsg)
      txtP0.AppendText(vbCrLf)
    End If

    txtP0.AppendText("=============================================================")
    txtP0.AppendText(vbCrLf)

    ' AppendText leaves the caret at the end, so move it back to show the report from the top.
    txtP0.SelectionStart = 0
    txtP0.ScrollToCaret()

' Every handler here follows the same pattern: an error jumps to EH, ErrorProc reports it, and
' Resume EX runs the exit code. On Error Resume Next at EX stops a failure during cleanup from
' re-entering the handler.
EX:
    On Error Resume Next
    Exit Sub
EH:
    Call ErrorProc("cmdBK0001_Click")
    Resume EX
  End Sub

  Private Sub cmdInitCheck_Click(sender As System.Object, e As System.EventArgs) Handles cmdInitCheck.Click
    On Error GoTo EH

    txtP0.Clear()
    Call InitCheck()

EX:
    On Error Resume Next
    Exit Sub
EH:
    Call ErrorProc("cmdInitCheck_Click")
    Resume EX
  End Sub

  Private Sub cmdNet_Click(sender As System.Object, e As System.EventArgs) Handles cmdNet.Click
    On Error GoTo EH
    Dim lsOutput As String
    Dim lsTmp As String
    Dim lsLine() As String
    Dim lsSplit() As String
    Dim lsName As String
    Dim lsEntry As String

    ' The form is disabled and the cursor changed before "net view" blocks. DoEvents lets the
    ' cursor repaint first. EX restores both on the success and error paths alike.
    Me.Enabled = False
    Me.Cursor = Cursors.WaitCursor
    Call DoEvents()

    lsOutput = CmdRunRead("net view")
    txtP0.Clear()
    lsLine = Split(lsOutput, vbCrLf)
    For Each lsTmp In lsLine
      ' Only lines starting with "\\" are machine entries. For "\\POS01   Counter", the first
      ' space-separated token is "\\POS01", and Mid from 3 gives "POS01".
      If Mid(lsTmp, 1, 2) = "\\" Then
        lsSplit = Split(lsTmp, " ")
        lsName = Mid(lsSplit(0), 3)
        lsEntry = FixLenLeft(lsName, 20) & "=>" & "IP:" & getIP(lsName)
        txtP0.AppendText(lsEntry)
        txtP0.AppendText(vbCrLf)
      End If
    Next

EX:
    On Error Resume Next
    Me.Enabled = True
    Me.Cursor = Cursors.Default

    Exit Sub
EH:
    Call ErrorProc("cmdNet_Click")
    Resume EX
  End Sub

  Private Sub cmdPrinter_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrinter.Click
    On Error GoTo EH
    Dim lsKey() As String
    Dim lsLine As String
    Dim lsPrinterKey As String
    Dim rtKey As RegistryKey
    Dim objRegistry As RegistryKey

    objRegistry = Registry.LocalMachine.OpenSubKey("SYSTEM\\CurrentControlSet\\Control\\Print\\Printers", False)
    txtP0.Clear()

    lsKey = objRegistry.GetSubKeyNames()
    For Each lsPrinterKey In lsKey
      rtKey = objRegistry.OpenSubKey(lsPrinterKey)
      lsLine = rtKey.GetValue("Name")
      txtP0.AppendText(lsLine)
      txtP0.AppendText(vbCrLf)

      lsLine = "  ==> " & _T("使用連接埠") & ":" & rtKey.GetValue("Port")
      txtP0.AppendText(lsLine)
      txtP0.AppendText(vbCrLf)
    Next lsPrinterKey

EX:
    On Error Resume Next
    Exit Sub
EH:
    Call ErrorProc("cmdPrinter_Click")
    Resume EX
  End Sub

  Private Sub cmdRounter_Click(sender As System.Object, e As System.EventArgs) Handles cmdRounter.Click
    Dim lsUrl As String
    lsUrl = "http://" & msIPHead & ".1"
    Process.Start(lsUrl)
  End Sub

  Private Sub cmdDownload_Click(sender As System.Object, e As System.EventArgs) Handles cmdDownload.Click
    On Error Resume Next
    Dim lsUrl As String
    If LLID = "GB" Then
      lsUrl = "http://203.0.113.10/download" & "/" & "GB"
    Else
      lsUrl = "http://203.0.113.10/download"
    End If
    Process.Start(lsUrl)
  End Sub

  Private Sub cmdCMD_Click(sender As System.Object, e As System.EventArgs) Handles cmdCMD.Click
    Dim lsCmd As String
    ' /k keeps the console open after the command runs, so its output stays readable. The text box
    ' content is passed to cmd exactly as typed.
    lsCmd = "/k " & txtCMD.Text
    Process.Start("cmd", lsCmd)
  End Sub

  Private Sub cmdSaveReg_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveReg.Click
    On Error GoTo EH
    Dim lsDirFolder As String
    Dim dlgFolder As New FolderBrowserDialog
    dlgFolder.ShowNewFolderButton = True
    If dlgFolder.ShowDialog() = DialogResult.OK Then
      lsDirFolder = dlgFolder.SelectedPath()
    Else
      GoTo EX
    End If

    Dim rtRoot As RegistryKey
    Dim rtApp As RegistryKey
    Dim rtSection As RegistryKey
    Dim lsApps() As String
    Dim lsSections() As String
    Dim lsNames() As String
    Dim lsApp As String
    Dim lsSection As String
    Dim lsName As String
    Dim lsTmp As String

    ' GetSetting and SaveSetting keep their values under HKCU\Software\VB and VBA Program
    ' Settings\<app>\<section>\<key>. This walks all three levels.
    rtRoot = Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\", False)

    txtP4.Clear()
    lsApps = rtRoot.GetSubKeyNames()
    For Each lsApp In lsApps
      ' Option Compare Text makes this and the other string comparisons in this file
      ' case-insensitive.
      If lsApp = "ID_KIT" Then Continue For
      rtApp = rtRoot.OpenSubKey(lsApp)
      lsSections = rtApp.GetSubKeyNames()
      For Each lsSection In lsSections
        rtSection = rtApp.OpenSubKey(lsSection)
        lsNames = rtSection.GetValueNames()
        For Each lsName In lsNames
          ' Each value becomes one line "app,section,key,value", for example
          ' "BK3,SYS,POSID,<value>". cmdLoadReg splits this format back on commas.
          lsTmp = lsApp & "," & lsSection & "," & lsName & "," & rtSection.GetValue(lsName)
          txtP4.AppendText(lsTmp)
          txtP4.AppendText(vbCrLf)
        Next lsName
        rtSection.Close()
      Next lsSection
      rtApp.Close()
    Next lsApp
    rtRoot.Close()

    ' The file is named Reg_<computer name>.TXT and overwrites any earlier file. Encoding.Default
    ' is the ANSI code page. cmdLoadReg reads with the same encoding, so text round-trips on the
    ' same machine.
    Dim FileToWrite As New StreamWriter(lsDirFolder & "\Reg_" & GetComputerName() & ".TXT", False, System.Text.Encoding.Default)
    FileToWrite.WriteLine(txtP4.Text)
    FileToWrite.Close()

EX:
    On Error Resume Next
    Exit Sub
EH:
    Call ErrorProc("cmdSaveReg_Click")
    Resume EX
  End Sub

  Private Sub cmdLoadReg_Click(sender As System.Object, e As System.EventArgs) Handles cmdLoadReg.Click
    On Error GoTo EH
    Dim lsFields() As String
    Dim lsFileName As String = ""
    OpenFileDialog1.InitialDirectory = Application.StartupPath

    OpenFileDialog1.Filter = "Reg files (*.txt)|*.txt|All files (*.*)|*.*"
    OpenFileDialog1.FilterIndex = 1
    OpenFileDialog1.FileName = ""
    If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
      lsFileName = OpenFileDialog1.FileName
    End If
    If lsFileName = "" Then
      GoTo EX
    End If

    ' These three apps are removed in full before loading, so any setting missing from the file
    ' does not survive the restore. DeleteSetting raises when the app is absent, hence the ignored
    ' errors.
    On Error Resume Next
    DeleteSetting("BK3")
    DeleteSetting("BK35")
    DeleteSetting("BKSendBHQ")

    On Error GoTo EH
    Dim thisLine As String
    Dim objReader As New StreamReader(lsFileName, System.Text.Encoding.Default)
    Do While objReader.Peek() <> -1
      thisLine = objReader.ReadLine()
      lsFields = Split(thisLine, ",", 4)
      ' The blank line left by WriteLine after the text box's trailing newline splits into one
      ' field and is skipped here.
      If lsFields.Length < 3 Then Continue Do
      ' Lines whose first two fields are SYS and ID are never restored.
      If lsFields(0) = "SYS" And lsFields(1) = "ID" Then
        Continue Do
      Else
        On Error Resume Next
        ' The single value is removed first, with errors ignored for when it doesn't exist.
        ' SaveSetting then writes the value from the file.
        DeleteSetting(lsFields(0) & "", lsFields(1) & "", lsFields(2))

        On Error GoTo EH
        SaveSetting(lsFields(0) & "", lsFields(1) & "", lsFields(2) & "", lsFields(3) & "")
        txtP4.AppendText(thisLine)
        txtP4.AppendText(vbCrLf)
      End If
    Loop

EX:
    On Error Resume Next
    objReader.Close()
    Exit Sub
EH:
    Call ErrorProc("cmdLoadReg_Click")
    Resume EX
  End Sub

  Private Sub cmdFTPTest_Click(sender As System.Object, e As System.EventArgs) Handles cmdFTPTestCMD.Click
    On Error GoTo EH
    Dim strCommand As String
    ' The script is rewritten on every click. ftp -s reads it line by line, so the two lines after
    ' OPEN are taken as the user name and the password.
    Using sw As New StreamWriter("C:\FTP.TXT", False)
      sw.WriteLine("OPEN " & txtFTP.Text)
      sw.WriteLine("store")
      sw.WriteLine("store")
      sw.WriteLine("pwd")
      sw.WriteLine("dir")
      sw.WriteLine("cd Storedd")
      sw.WriteLine("pwd")
      sw.WriteLine("quit")
    End Using
    strCommand = " /k " + "ftp" + " -s:C:\FTP.TXT"
    System.Diagnostics.Process.Start("cmd", strCommand)
EX:
    On Error Resume Next
    Exit Sub
EH:
    Call ErrorProc("cmdFTPTest_Click")
    Resume EX
  End Sub

  Private Sub cmdPOSserver_Click(sender As System.Object, e As System.EventArgs) Handles cmdPOSserver.Click
    On Error GoTo EH
    Dim lsShare As String
    ' The button stays disabled while Process.Start opens the share, for example \\SERVER\BK35. EX
    ' re-enables it on both paths.
    cmdPOSserver.Enabled = False
    Call DoEvents()
    lsShare = "\\" & txtPOSServer.Text & "\BK35"
    Process.Start(lsShare)
EX:
    On Error Resume Next
    cmdPOSserver.Enabled = True
    Exit Sub
EH:
    Call ErrorProc("cmdPOSserver_Click")
    Resume EX
  End Sub

  Private Sub cmdMSconfig_Click(sender As System.Object, e As System.EventArgs) Handles cmdMSconfig.Click
    Dim lgExe As String = "msconfig"
    ' A 32-bit process on 64-bit Windows is redirected from System32 to SysWOW64. Sysnative
    ' reaches the real System32. When the alias doesn't exist, the plain name is started instead.
    Dim sysNative As String = "C:\Windows\Sysnative\msconfig.exe"
    If FileExists(sysNative) Then
      Process.Start(sysNative)
    Else
      Process.Start(lgExe)
    End If
  End Sub

  Private Sub cmdTelnet_Click(sender As System.Object, e As System.EventArgs) Handles cmdTelnet.Click
    Dim lsCmd As String
    ' This reuses the FTP host box as the telnet target, with the port taken from txtPort.
    lsCmd = "/k " & "telnet " & txtFTP.Text & " " & txtPort.Text
    Process.Start("cmd", lsCmd)
  End Sub

  Private Sub cmdGPedit_Click(sender As System.Object, e As System.EventArgs) Handles cmdGPedit.Click
    Dim lgExe As String = "gpedit.msc"
    Process.Start(lgExe)
  End Sub

  Private Sub cmdViewFile_Click(sender As System.Object, e As System.EventArgs) Handles cmdViewFile.Click
    On Error GoTo EH
    Dim lsFile As String = cboLog.Text
    OpenTxtFile(lsFile)
EX:
    On Error Resume Next
    Exit Sub
EH:
    Call ErrorProc("cmdViewFile_Click")
    Resume EX
  End Sub

  Private Sub lblMode_Click(sender As System.Object, e As System.EventArgs) Handles lblMode.Click

  End Sub

  Private Sub cmdFTPPassive_Click(sender As System.Object, e As System.EventArgs) Handles cmdTestFTP.Click
    On Error GoTo EH
    Dim lsMsg As String = ""
    Dim lsUser As String
    Dim lsPwd As String
    Dim FTP As FitsFTP
    Dim lsHost As String

    ' Results go to txtP1, so the second tab is selected before anything is written.
    tabPage.SelectedIndex = 1
    Dim lsUpDir As String = ""
    Dim lsDownDir As String = ""
    ' The format is host,user,password[,upload dir[,download dir]]. For example, "host,u,p" leaves
    ' both dirs empty. A comma-separated entry with fewer than three fields fails at tSplit(2) and
    ' goes to EH.
    If InStr(txtFTP.Text, ",") > 0 Then
      Dim tSplit() As String = Split(txtFTP.Text, ",")
      lsHost = tSplit(0)
      lsUser = tSplit(1)
      lsPwd = tSplit(2)
      If UBound(tSplit) >= 3 Then lsUpDir = tSplit(3)
      If UBound(tSplit) >= 4 Then lsDownDir = tSplit(4)
    Else
      ' A bare host name logs in as store/store with no folders.
      lsHost = txtFTP.Text
      lsUser = "store"
      lsPwd = "store"
      lsUpDir = ""
      lsDownDir = ""
    End If
    FTP = New FitsFTP(lsHost, lsUser, lsPwd, lsUpDir, lsDownDir)
    ' A failed login is reported and ends the test. Nothing further is attempted on the
    ' connection.
    If FTP.Open = False Then
      lsMsg = _T("FTP登入測試失敗")
      txtP1.AppendText(lsMsg)
      txtP1.AppendText(vbCrLf)
      GoTo EX
    Else
      lsMsg = _T("FTP登入OK")
      txtP1.AppendText(lsMsg)
      txtP1.AppendText(vbCrLf)
      txtP1.AppendText("=============================================================")
      txtP1.AppendText(vbCrLf)
    End If

    ' Only this host takes the upload path in tagFansFTP. Every other host gets the StoreDD and
    ' Update folder checks.
    If lsHost = "203.0.113.20" Then
      tagFansFTP(FTP)
    Else
      ' A failed ChDir is reported, but the listing that follows still runs in whatever folder is
      ' current.
      If FTP.ChDir("/StoreDD") = False Then
        lsMsg = _T("上傳資料夾檢查錯誤:") & "StoreDD"
      Else
        lsMsg = _T("上傳資料夾檢查OK:") & "StoreDD"
      End If
      txtP1.AppendText(lsMsg)
      txtP1.AppendText(vbCrLf)
      Dim loStoreFiles As New List(Of String)
      If FTP.ListFile("*", loStoreFiles, "") = False Then
        MsgBox("list files Error")
        GoTo EX
      End If
      lsMsg = _T("檔案總數:") & loStoreFiles.Count
      txtP1.AppendText(lsMsg)
      txtP1.AppendText(vbCrLf)

      If FTP.ChDir("/Update") = False Then
        lsMsg = _T("下載資料夾檢查錯誤:") & "Update"
      Else
        lsMsg = _T("下載資料夾檢查OK:") & "Update"
      End If
      txtP1.AppendText(lsMsg)
      txtP1.AppendText(vbCrLf)
      Dim loUpdateFiles As New List(Of String)
      If FTP.ListFile("*", loUpdateFiles, "") = False Then
        MsgBox("list files Error")
        GoTo EX
      End If
      lsMsg = _T("檔案總數:") & loUpdateFiles.Count
      txtP1.AppendText(lsMsg)
      txtP1.AppendText(vbCrLf)

      FTP.Close()
    End If
EX:
    On Error Resume Next
    FTP.Close()
    FTP = Nothing
    Exit Sub
EH:
    Call ErrorProc("cmdFTPPassive_Click")
    Resume EX
  End Sub

  ''' <summary>
  ''' Uploads every MENU*.txt from a fixed local folder through an already opened connection. If the
  ''' folder is missing, a message is written and nothing is sent.
  ''' </summary>
  Private Sub tagFansFTP(poFTP As FitsFTP)
    On Error GoTo EH
    Dim lsMsg As String = ""
    Dim loDir As DirectoryInfo
    Dim loFile As System.IO.FileInfo
    Dim lsFile As String
    Dim lsPath As String

    lsPath = "D:\_ToDo\2tagFans"
    If DirExists(lsPath) = False Then
      lsMsg = "No Dir:"
      txtP1.AppendText(lsMsg)
      txtP1.AppendText(vbCrLf)
      GoTo EX
    End If

    loDir = New System.IO.DirectoryInfo(lsPath)
    For Each loFile In loDir.GetFiles("MENU*.txt")
      lsFile = lsPath & "\" & loFile.Name
      lsMsg = lsFile
      txtP1.AppendText(lsMsg)
      txtP1.AppendText(vbCrLf)
      ' A failed upload writes the message returned by PutFile and moves on to the next file.
      If poFTP.PutFile(lsFile, loFile.Name, lsMsg) = False Then
        txtP1.AppendText("Err:" & lsMsg)
        txtP1.AppendText(vbCrLf)
      End If
    Next loFile

EX:
    On Error Resume Next
    Exit Sub
EH:
    Call ErrorProc("tagFansFTP")
    Resume EX
  End Sub

  Private Sub cmdCheckInstallAP_Click(sender As System.Object, e As System.EventArgs) Handles cmdCheckInstallAP.Click
    On Error GoTo EH
    Dim lsMsg As String = ""
    Dim lsLine As String
    Dim lsVer As String
    Dim lsStartPath As String

    txtP1.Text = ""
    lsLine = "============================================================="
    lsMsg = "主機名稱:" & System.Environment.MachineName
    txtP1.AppendText(lsMsg)
    txtP1.AppendText(vbCrLf)

    lsVer = getNET_VERSION()
    lsMsg = ".NET安裝檢查:" & lsVer
    txtP1.AppendText(lsMsg)
    txtP1.AppendText(vbCrLf)

    txtP1.AppendText(lsLine)
    txtP1.AppendText(vbCrLf)

    ' Lists the current user's Startup folder by file name without extension. "desktop" is
    ' skipped, and the match ignores case.
    lsStartPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Startup)
    lsMsg = _T("檢查系統啟動程序")
    txtP1.AppendText(lsMsg)
    txtP1.AppendText(vbCrLf)
    If DirExists(lsStartPath) Then
      Dim lsPath As String
      For Each lsPath In System.IO.Directory.GetFiles(lsStartPath)
        lsVer = GetFileNameNoExt(lsPath)
        Select Case lsVer
          Case "desktop"

          Case Else
            txtP1.AppendText("  =>" & lsVer)
            txtP1.AppendText(vbCrLf)
        End Select
      Next
      txtP1.AppendText(lsLine)
      txtP1.AppendText(vbCrLf)
    End If

    ' The AP7 client is only checked when LLID is "GB". The kitchen print service is always
    ' checked.
    If LLID = "GB" Then
      lsMsg = "C:\APClient\APClient"
      CheckProg(lsMsg, _T("AP7前台(P)"))
      txtP1.AppendText(lsLine)
      txtP1.AppendText(vbCrLf)
    End If

    lsMsg = "C:\BKKPortSrv\BKKPortSrv"
    CheckProg(lsMsg, _T("送廚印表服務"))

EX:
    On Error Resume Next
    Exit Sub
EH:
    Call ErrorProc("cmdCheckInstallAP_Click")
    Resume EX
  End Sub

  ''' <summary>
  ''' Returns True only when Open succeeds. The connection is held for half a second before closing.
  ''' Any exception, including a malformed connection string, gives False.
  ''' </summary>
  Private Function TestSQLConn(psCntStr As String) As Boolean
    Try
      Dim cnSQL As New SqlConnection(psCntStr)
      cnSQL.Open()
      Call DoEvents()
      Pause(0.5)
      cnSQL.Close()
    Catch ex As Exception
      Return False
    End Try
    Return True
  End Function

#End Region

End Class
