Option Compare Text

''' <summary>CMD指令 and the programs that 系統檢查 hands over to (their stand-ins record the call).</summary>
Public Class CommandTests
    Inherits OnMainForm

    <Fact>
    Public Sub AChosenCommandRunsThroughCmdIntoTheOutput()
        ' Selecting a list item copies it into txtCMD, and the test then overwrites it with its
        ' own command.
        moForm.tabPage.SelectedTab = moForm.pag2
        moForm.lstCMD.SelectedIndex = 0
        Assert.Equal(moForm.lstCMD.Items(0), moForm.txtCMD.Text)
        ' The two echoes, split by a semicolon, each print one line, and the output is compared
        ' with LF line ends.
        moForm.txtCMD.Text = "echo Evralin; echo ok"
        Assert.Empty(Click(moForm.cmdRun))
        Assert.Equal("Evralin" & vbLf & "ok" & vbLf, moForm.txtP2.Text)
    End Sub

    <Fact>
    Public Sub SerialPortCommandsReportAPortThatCantBeOpened()
        ' The port comes from whichever list item matches. Mid from position 14 drops
        ' "ResetComPort " (13 characters), so "ResetComPort COM1" gives "COM1".
        moForm.lstCMD.SelectedItem = moForm.lstCMD.Items.Cast(Of String).First(Function(s) s Like "ResetComPort COM*")
        Dim lsPort = Mid(moForm.txtCMD.Text, 14)
        Assert.Equal({"ResetComPort Error: " & lsPort}, Click(moForm.cmdRun))
        Assert.Equal("ResetComPort Error: " & lsPort, moForm.txtP2.Text)
        ' The same port goes to the status command, whose single message must start with the port
        ' name and also be the whole output.
        moForm.lstCMD.SelectedItem = "EpsonPrinterStatus " & lsPort
        Dim lsMessage = Assert.Single(Click(moForm.cmdRun))
        Assert.StartsWith(lsPort & ":", lsMessage)
        Assert.Equal(lsMessage, moForm.txtP2.Text)
    End Sub

    <Fact>
    Public Sub ConsoleTelnetAndFtpScriptOpenInCmd()
        moForm.txtCMD.Text = "echo 1"
        moForm.txtFTP.Text = "127.0.0.1"
        moForm.txtPort.Text = "1"
        Assert.Empty(Click(moForm.cmdCMD))
        Assert.Empty(Click(moForm.cmdTelnet))
        ' StubLines waits for both calls and sorts them, so the order in which the two windows
        ' started doesn't matter.
        Assert.Equal({"cmd /k echo 1", "cmd /k telnet 127.0.0.1 1"}, StubLines(2))
    End Sub

    ''' <summary>The script goes to C:\FTP.TXT, and drive C: isn't there: the error is reported, no ftp runs.</summary>
    <Fact>
    Public Sub FtpScriptThatCantBeWrittenIsReported()
        moForm.txtFTP.Text = "127.0.0.1"
        ' The one message box names the handler cmdFTPTest_Click, which is how the test recognises
        ' the write error.
        Assert.Contains("cmdFTPTest_Click", Assert.Single(Click(moForm.cmdFTPTestCMD)))
        ' The half-second wait gives any started ftp time to write to StubLog before the test
        ' checks that it stayed empty.
        Threading.Thread.Sleep(500)
        Assert.Equal("", StubCalls())
    End Sub

    <Fact>
    Public Sub SystemToolsOpen()
        Assert.Empty(Click(moForm.cmdMSconfig))
        Assert.Empty(Click(moForm.cmdGPedit))
        Assert.Empty(Click(moForm.cmdControl))
        ' The list is sorted ordinally, so "Control.exe" comes before the lowercase names, and
        ' each recorded call ends in a space.
        Assert.Equal({"Control.exe ", "gpedit.msc ", "msconfig "}, StubLines(3))
    End Sub

    <Fact>
    Public Sub ChosenFilesAndLogsOpenInNotepad()
        Dim lsFile = Path.Combine(NewTempDir(), "BKPOS01.Log")
        File.WriteAllText(lsFile, "log")
        ' ChooseFile types the path into the file dialog and presses its open button, and both
        ' buttons must open that same file.
        Assert.Empty(Click(moForm.cmdFile, poDialog:=ChooseFile(lsFile)))
        Assert.Empty(Click(moForm.cmdINIFile, poDialog:=ChooseFile(lsFile)))
        moForm.cboLog.SelectedIndex = 0
        Assert.Empty(DoubleClick(moForm.lblDate))
        ' The expected calls are sorted ordinally like StubLines, so they match whatever order
        ' notepad was started in.
        Assert.Equal({"notepad " & lsFile, "notepad " & lsFile, "notepad " & CStr(moForm.cboLog.Items(0)), "notepad " & gLOGFile}.OrderBy(Function(s) s, StringComparer.Ordinal), StubLines(4))
    End Sub

    <Fact>
    Public Sub AMissingErrFileIsSaidInTheStatusLine()
        ' Deleting gERRFile guarantees the missing case, which is reported in lblMsg rather than
        ' in a message box, hence Assert.Empty.
        File.Delete(gERRFile)
        Assert.Empty(DoubleClick(moForm.lblMode))
        Assert.Equal("沒找到檔案:" & gERRFile, moForm.lblMsg.Text)
    End Sub

End Class
