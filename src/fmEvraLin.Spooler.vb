Option Compare Text

Imports Microsoft.Win32
Imports System.ServiceProcess


Partial Public Class fmEvraLin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops the Print Spooler service and shows its resulting status; the clicked button stays
    ''' hidden until the Finally block, so it cannot be clicked twice while the stop is under way.
    ''' </summary>
    Private Sub cmdSpoolerStop_Click(sender As Object, e As EventArgs) Handles cmdSpoolerStop.Click
        On Error GoTo ErrorHandler

        sender.visible = False

        Dim ServiceCtrl As New ServiceController("SPOOLER")
        ' The pauses and DoEvents around Stop keep the form repainting while the service control
        ' request is handled.
        Pause(1.5)
        DoEvents()
        ServiceCtrl.Stop()
        DoEvents()
        Pause(1)

        ' ServiceController caches Status, so Refresh is needed; without it the message would show
        ' the state read before Stop.
        ServiceCtrl.Refresh()
        Dim Msg As String = _T("目前狀態:", "") & ServiceCtrl.Status.ToString()
        MsgBox(Msg)

[Finally]:
        On Error Resume Next
        sender.visible = True

Exit Sub
ErrorHandler:
    Call ErrorProc("cmdSpoolerStop_Click")
    ' Resume [Finally] makes an error take the same exit path as success, so the button is always
    ' shown again.
    Resume [Finally]
End Sub


''' <summary>
''' Mirror of cmdSpoolerStop_Click that calls Start instead of Stop, with the same pause, Refresh
''' and status message sequence.
''' </summary>
Private Sub cmdSpoolerSrart_Click(sender As Object, e As EventArgs) Handles cmdSpoolerSrart.Click
    On Error GoTo ErrorHandler

    sender.visible = False

    Dim ServiceCtrl As New ServiceController("SPOOLER")
    Pause(1.5)
    DoEvents()
    ServiceCtrl.Start()
    DoEvents()
    Pause(1)

    ' Refresh re-reads the service state so the message reflects the state after Start, not the
    ' cached value.
    ServiceCtrl.Refresh()
    Dim Msg As String = _T("目前狀態:", "") & ServiceCtrl.Status.ToString()
    MsgBox(Msg)

[Finally]:
    On Error Resume Next
    sender.visible = True

Exit Sub
ErrorHandler:
    Call ErrorProc("cmdSpoolerSrart_Click")
    Resume [Finally]

End Sub


''' <summary>
''' Empties the spooler's EpsPosPrinters and PRINTERS folders, including their subfolders.
''' </summary>
Private Sub cmdSpoolerClear_Click(sender As Object, e As EventArgs) Handles cmdSpoolerClear.Click
    On Error GoTo ErrorHandler

    sender.visible = False

    Dim ServiceCtrl As New ServiceController("SPOOLER")

    Pause(0.5)
    DoEvents()
    Dim Msg As String = ServiceCtrl.Status.ToString()
    ' Option Compare Text makes this comparison case-insensitive; a running spooler only triggers
    ' a warning, and the deletion below still goes ahead.
    If Msg <> "Stopped" Then
        Msg = _T("提醒! 需先停止Print Spooler再進行本作業, 否則會有錯誤發生.", "")
        MsgBox(Msg)
    End If

    '刪除 c:\WINDOWS\system32\Spool\EpsPosPrinters 中全部檔案
    Dim Path As String = "C:\WINDOWS\system32\Spool\EpsPosPrinters"
    If DirExists(Path) Then
        ' GetFiles with AllDirectories returns files from every subfolder; the folders themselves
        ' are left in place.
        For Each foundFile As String In System.IO.Directory.GetFiles(Path, "*.*", System.IO.SearchOption.AllDirectories)
            ' If any delete fails, control jumps to ErrorHandler and the remaining files in both
            ' folders are not deleted.
            System.IO.File.Delete(foundFile)
        Next
    End If

    Path = "C:\WINDOWS\system32\spool\PRINTERS"
    If DirExists(Path) Then
        For Each foundFile As String In System.IO.Directory.GetFiles(Path, "*.*", System.IO.SearchOption.AllDirectories)
            System.IO.File.Delete(foundFile)
        Next
    End If

[Finally]:
    On Error Resume Next
    sender.visible = True
    ' Releases the reference; this runs on both the normal and the error path.
    ServiceCtrl = Nothing

Exit Sub
ErrorHandler:
    Call ErrorProc("cmdSpoolerClear_Click")
    Resume [Finally]
End Sub


''' <summary>
''' Values start at 1, so a zero value matches no member.
''' </summary>
Private Enum PrinterStatus As UShort

    Other = 1
    Unknown = 2                 '異常
    Idle = 3                    '閒置
    Printing = 4                '列印中
    Warming_Up = 5
    Stopped_printing = 6
    Offline = 7

End Enum


Private Sub lblMsg_Click(sender As Object, e As EventArgs) Handles lblMsg.Click
    On Error GoTo ErrorHandler


[Finally]:
    On Error Resume Next

Exit Sub
ErrorHandler:
    Call ErrorProc("lblMsg_Click")
    Resume [Finally]
End Sub


''' <summary>
''' Feeds a fixed sample reply to parse_DI166Buf and shows either the parsed weight and unit or the
''' parser's error text.
''' </summary>
Private Sub Button1_Click(sender As Object, e As EventArgs) Handles cmdDI_166.Click
    On Error GoTo ErrorHandler

    Dim buf As String
    Dim Weigh As Decimal
    Dim wkstr As String
    Dim unit As String

    ' The sample lines end with CR and the buffer ends with a single LF.
    buf = "BBB" & vbCr
    buf = buf & "V100" & vbCr
    buf = buf & "0003.456kg" & vbCr
    buf = buf & "4001.200kg" & vbCr
    buf = buf & vbLf

    ' parse_DI166Buf fills Weigh and unit on success and puts its error detail in wkstr on
    ' failure.
    If Not parse_DI166Buf(buf, Weigh, unit, wkstr) Then
        wkstr = "parse_DI166 Error:" & wkstr : MsgBox(wkstr)
    Else
        wkstr = "Weigh:" & Weigh & ", unit:" & unit : MsgBox(wkstr)
    End If


[Finally]:
    On Error Resume Next

Exit Sub
ErrorHandler:
    Call ErrorProc("ProcessName")
    Resume [Finally]
End Sub

Private Sub cmdSoundTest_Click(sender As Object, e As EventArgs) Handles cmdSoundTest.Click
    On Error GoTo ErrorHandler

    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)


[Finally]:
    On Error Resume Next

Exit Sub
ErrorHandler:
    Call ErrorProc("cmdSoundTest_Click")
    Resume [Finally]

End Sub


''' <summary>
''' Opens the SQL Server ErrorLog in Notepad when the MSSQL LOG folder exists, and otherwise shows a
''' message.
''' </summary>
Private Sub cmdSQLserverLog_Click(sender As Object, e As EventArgs) Handles cmdSQLserverLog.Click
    On Error GoTo ErrorHandler

    Dim Msg As String
    Dim Path As String = "C:\Program Files\Microsoft SQL Server\MSSQL\LOG"
    If Not DirExists(Path) Then
        Msg = _T("沒找到MSSQL資料夾", "")
        MsgBox(Msg)
    Else
        Dim NPname As String = "NotePad C:\Program Files\Microsoft SQL Server\MSSQL\LOG\ErrorLog"
        ' The /k switch keeps the cmd window open after Notepad is launched from it.
        Dim bat As String = "/k " & NPname
        Process.Start("cmd", bat)
    End If


[Finally]:
    On Error Resume Next

Exit Sub
ErrorHandler:
    Call ErrorProc("cmdSQLserverLog_Click")
    Resume [Finally]

End Sub


''' <summary>
''' Lists every running process in txtP2 and marks the ones whose name matches txtCMD, switching to
''' them first if any are running.
''' </summary>
Private Sub cmdProcessRunning_Click(sender As Object, e As EventArgs) Handles cmdProcessRunning.Click
    On Error GoTo ErrorHandler

    Dim ProcName As String = txtCMD.Text
    Dim Msg As String
    txtP2.Clear()
    ' An empty name is replaced by "_X_" so IsProcessRunning and the match below receive a
    ' non-empty name.
    If ProcName = "" Then ProcName = "_X_"
    If IsProcessRunning(ProcName) Then
        Msg = "IsProcessRunning 比對OK:" & ProcName
        txtP2.AppendText(Msg & vbNewLine)
        SwitchProg(ProcName)
    End If

    Msg = _T("執行程式清單:", "") & vbNewLine
    txtP2.AppendText(Msg)
    For Each proc As Process In Process.GetProcesses
        Msg = proc.ProcessName & ", Title: " & proc.MainWindowTitle

        ' UCase on both sides makes the match case-insensitive; ProcessName carries no ".exe"
        ' suffix, so the name typed into txtCMD must omit it too.
        If UCase(proc.ProcessName) = UCase(ProcName) Then
            Msg = Msg & " =====================> 執行中..."
        End If

        txtP2.AppendText(Msg & vbNewLine)
    Next

[Finally]:
    On Error Resume Next

Exit Sub
ErrorHandler:
    Call ErrorProc("cmdProcessRunning_Click")
    Resume [Finally]

End Sub

''' <summary>
''' Logs and brings forward the main window of each process with the given name; when several
''' processes share that name, the last one handled ends up in front.
''' </summary>
Public Sub SwitchProg(psProcName As String)

    Dim Msg As String

    On Error GoTo ErrorHandler

    For Each proc As Process In Process.GetProcessesByName(psProcName)
        Msg = "switch to => " & proc.ProcessName
        txtP2.AppendText(Msg & vbNewLine)
        ' MainWindowHandle is zero for a process that has no main window.
        Msg = "    maiWhnd: " & CInt(proc.MainWindowHandle)
        txtP2.AppendText(Msg & vbNewLine)
        SwitchToThisWindow(proc.MainWindowHandle, True)
    Next
[Finally]:
    On Error Resume Next

Exit Sub
ErrorHandler:
    Call ErrorProc("switchWindow")
    Resume [Finally]
End Sub

''' <summary>
''' Shows or hides the call-out panel and the VNC removal button, and stores the choice with
''' SaveSetting under CC1212/CallOut.
''' </summary>
Private Sub chkCallOut_CheckedChanged(sender As Object, e As EventArgs) Handles chkCallOut.CheckedChanged
    On Error GoTo ErrorHandler

    If chkCallOut.Checked Then
        pnlCallOut.Visible = True
        cmdRemoveVNCService.Visible = True
        ' The stored value is "Y" when checked and an empty string when unchecked.
        SaveSetting("CC1212", "CallOut", "chkCallOut", "Y")
    Else
        pnlCallOut.Visible = False
        cmdRemoveVNCService.Visible = False
        SaveSetting("CC1212", "CallOut", "chkCallOut", "")
    End If


[Finally]:
    On Error Resume Next

Exit Sub
ErrorHandler:
    Call ErrorProc("ProcessName")
    Resume [Finally]
End Sub


''' <summary>
''' Runs AnyDesk.exe from the desktop; if it is not already there, it is downloaded into App.Path
''' and copied to the desktop first.
''' </summary>
Private Sub cmdAnyDesk_Click(sender As Object, e As EventArgs) Handles cmdAnyDesk.Click
    On Error GoTo ErrorHandler

    sender.visible = False
    DoEvents()

    Dim sFilename As String = "AnyDesk.exe"
    Dim path As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)

    If Not FileExists(path & "/" & sFilename) Then
        ' If the download fails, the method skips the copy and launch and goes straight to
        ' restoring the button.
        If Not FitsDownload("/", sFilename, App.Path) Then GoTo [Finally]
        ' File.Copy is called without overwrite, which only succeeds because the FileExists check
        ' above found no copy on the desktop.
        System.IO.File.Copy(App.Path & "/" & sFilename, path & "\" & sFilename)
    End If
    Process.Start(path & "/" & sFilename)


[Finally]:
    On Error Resume Next
    sender.visible = True

Exit Sub
ErrorHandler:
    Call ErrorProc("cmdAnyDesk_Click")
    Resume [Finally]

End Sub

''' <summary>
''' Opens the receipt printer, sends one raw escape sequence and closes it again.
''' </summary>
Private Sub cmdDrawerPortTest_Click(sender As Object, e As EventArgs) Handles cmdDrawerPortTest.Click
    On Error GoTo ErrorHandler

    Dim hPrinter As IntPtr

    Dim Msg As String = ""
    Dim PaperName As String = ""

    Dim PrinterName As String = ""
    ' EscP_Open receives an empty PrinterName, and the same variable is used in the failure log;
    ' when the open fails, nothing is sent.
    If Not EscP_Open(PrinterName, hPrinter) Then
        Msg = _T("出單機連線錯誤", "") & ":" & PrinterName : WriteLog(Msg)
        GoTo [Finally]
    End If

    PaperName = Chr(27) & "p" & "02" & Chr(250)
    EscP_Text(hPrinter, PaperName)

    EscP_Close(hPrinter)


[Finally]:
    On Error Resume Next

Exit Sub
ErrorHandler:
    Call ErrorProc("ProcessName")
    Resume [Finally]

End Sub

''' <summary>
''' Lists every registry value under HKLM\SYSTEM whose name contains "IPAddress" into txtP4, and
''' shows OK when the walk ends.
''' </summary>
Private Sub cmdFixIP101_Click(sender As Object, e As EventArgs) Handles cmdFixIP101.Click
    On Error GoTo ErrorHandler

    ' The key is opened writable, and parseKey closes it once the walk finishes.
    Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\", True)
    txtP4.Clear()
    parseKey(key)

    MsgBox("OK")

[Finally]:
    On Error Resume Next

Exit Sub
ErrorHandler:
    Call ErrorProc("cmdFixIP101_Click")
    Resume [Finally]

End Sub


''' <summary>
''' Writes the IPAddress-related values of a single key to txtP4; its own error handler keeps a
''' failure here from stopping parseKey.
''' </summary>
Private Sub procKeyValue(key As RegistryKey)
    On Error GoTo ErrorHandler

    Dim strVal As String, keyPath As String
    For Each Name As String In key.GetValueNames
        ' Values that come back as Nothing are skipped before ToString is called on them.
        If IsNothing(key.GetValue(Name)) Then
            Continue For
        End If

        If key.GetValueKind(Name) = RegistryValueKind.MultiString Then
        End If

        keyPath = key.Name
        ' String.Contains is an ordinal, case-sensitive check that Option Compare Text does not
        ' affect, so only keys whose path has this exact casing are skipped.
        If keyPath.Contains("Print\Monitor") Then Continue For

        strVal = key.GetValue(Name).ToString

        ' This is a substring match, so names such as "DhcpIPAddress" are listed as well.
        If Name.Contains("IPAddress") Then
            txtP4.AppendText("K/V: " & Name & "=>" & strVal & vbCrLf)
        End If

    Next
[Finally]:
    On Error Resume Next

Exit Sub
ErrorHandler:
    Call ErrorProc("procKeyValue")
    Resume [Finally]
End Sub

''' <summary>
''' Walks the registry tree depth-first: the values of a key come first, then each subkey in turn
''' through a recursive call, and the key is closed in Finally.
''' </summary>
Private Function parseKey(key As RegistryKey) As Boolean
    On Error GoTo ErrorHandler

    Dim bMod As Boolean = False
    Dim keyName As String

    procKeyValue(key)
    For Each keyName In key.GetSubKeyNames
        ' A failed subkey only adds an "Error:" line, and the loop then goes on with the next
        ' sibling.
        If Not parseKey(key.OpenSubKey(keyName, True)) Then
            txtP4.AppendText("Error: " & keyName & vbCrLf)
        End If

    Next
    ' Reached only when every subkey has been visited without an error in this call, so an error
    ' makes the function return False.
    bMod = True


[Finally]:
    On Error Resume Next
    key.Close()
    Return bMod

ErrorHandler:
    ' The logged text includes the name of the subkey being visited when the error happened.
    Call ErrorSave("parseKey" & keyName, "")
    Resume [Finally]
End Function


Private Sub cmdDiskMgmt_Click(sender As Object, e As EventArgs) Handles cmdDiskMgmt.Click
    On Error GoTo ErrorHandler

    Dim ProgName As String = "diskmgmt.msc"
    StartProg(ProgName, "", 1)

[Finally]:
    On Error Resume Next

Exit Sub
ErrorHandler:
    Call ErrorProc("cmdDiskMgmt_Click")
    Resume [Finally]
End Sub


''' <summary>
''' Downloads PosRob.exe into App.Path if it is missing, then starts it with a code that is also
''' shown in lblMsg.
''' </summary>
Private Sub cmdPosRob_Click(sender As Object, e As EventArgs) Handles cmdPosRob.Click
    On Error GoTo ErrorHandler

    Dim progname As String = "PosRob.exe"
    If Not FileExists(App.Path & "\" & progname) Then
        Cursor = Cursors.WaitCursor
        DoEvents()
        Dim msg As String = _T("下載", "") & progname
        lblMsg.Text = msg
        GetPosRob(progname)
        Cursor = Cursors.Default
        DoEvents()
    End If

    ' The code is the current month and day as four digits ("MMdd") followed by
    ' RightFS(txtVNC_ID.Text, 2).
    Dim psPW As String = Format(Date.Now, "MMdd") & RightFS(txtVNC_ID.Text, 2)
    StartProg(App.Path & "\" & progname, psPW, 0)
    lblMsg.Text = progname & "啟動代號:" & psPW

[Finally]:
    On Error Resume Next

Exit Sub
ErrorHandler:
    Call ErrorProc("cmdPosRob_Click")
    Resume [Finally]

End Sub

''' <summary>
''' Lets the user pick an exe or dll, asks for confirmation, then hands the file name and folder to
''' FTPUpdateBHQ while the form is disabled.
''' </summary>
Private Sub cmdUpdateBHQ_Click(sender As Object, e As EventArgs) Handles cmdUpdateBHQ.Click
    On Error GoTo ErrorHandler

    Dim Path As String
    Dim Msg As String
    Dim progName As String
    Dim FullProgName As String

    Dim dgfox As New OpenFileDialog

    dgfox.DefaultExt = "exe"
    dgfox.InitialDirectory = "c:\BHQ"
    dgfox.Filter = "EXE files|*.exe|DLL files|*.dll"
    dgfox.Title = _T("請選擇要更新的檔案...", "")

    ' Cancelling the dialog or the confirmation leaves the form untouched, because [Finally] only
    ' restores state that is already in place.
    If dgfox.ShowDialog = Windows.Forms.DialogResult.Cancel Then GoTo [Finally]

    FullProgName = dgfox.FileName
    progName = GetFileName(FullProgName)
    Path = GetPath(FullProgName)

    Msg = _T("確定要更新程式:", "") & FullProgName & "?"
    If MsgBox(Msg, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then GoTo [Finally]

    sender.visible = False
    Cursor = Cursors.WaitCursor
    ' Disabling the whole form blocks any input until the update returns; [Finally] re-enables it
    ' on every path.
    Enabled = False
    Pause(0.5)
    DoEvents()

    If Not FTPUpdateBHQ(progName, Path) Then GoTo [Finally]

    Msg = _T("更新程式", "") & ":" & FullProgName
    txtP1.AppendText(Msg + vbNewLine)


[Finally]:
    On Error Resume Next
    Cursor = Cursors.Default
    sender.visible = True
    Enabled = True

Exit Sub
ErrorHandler:
    Call ErrorProc("cmdUpdateBHQ_Click")
    Resume [Finally]
End Sub


End Class
