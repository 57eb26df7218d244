Option Compare Text

''' <summary>客服連線: the keypad, the IDs and the UltraVNC programs (stand-ins under App.Path\VNCP).</summary>
Public Class VncTests
    Inherits OnMainForm

    ''' <summary>
    ''' The saved-IDs file in App.Path, shared by the tests below.
    ''' </summary>
    Private ReadOnly msIDFile As String = Path.Combine(Evralin.App.Path, "ID.txt")

    Public Sub New()
        moForm.txtRepeater.Text = "127.0.0.1"
    End Sub

    Public Overrides Sub Dispose()
        ' Stops any winvnc a test started before the form is torn down, so none outlives the test.
        KillProcessFS("winvnc")
        MyBase.Dispose()
    End Sub

    <Fact>
    Public Sub KeypadTypesTheIdAndSwitchPicksTheOtherRepeater()
        ' The VNC tab sits at index 5.
        Assert.Same(moForm.pag5, moForm.tabPage.TabPages(5))
        For Each loKey In {moForm.cmdNum1, moForm.cmdNum2, moForm.cmdNum3}
            Click(loKey)
        Next
        Assert.Equal("123", moForm.txtVNC_ID.Text)
        ' Back drops the last digit.
        Click(moForm.cmdBack)
        Assert.Equal("12", moForm.txtVNC_ID.Text)
        Click(moForm.cmdNumClear)
        ' Back on an empty ID does nothing and shows no message.
        Assert.Empty(Click(moForm.cmdBack))
        Assert.Equal("", moForm.txtVNC_ID.Text)
        Click(moForm.cmdSwitchRepeater)
        Assert.Equal("relay.example", moForm.txtRepeater.Text)
        Click(moForm.cmdSwitchRepeater)
        Assert.Equal("203.0.113.37", moForm.txtRepeater.Text)
    End Sub

    <Fact>
    Public Sub ConnectStartsWinvncWithTheIdAndTheRepeater()
        moForm.txtVNC_ID.Text = "1234"
        Assert.Empty(Click(moForm.cmdConnectVNC))
        ' StubCalls gives the command lines the stubs received, each ending in LF; winvnc gets the
        ' ID and port 5600 of the repeater.
        Assert.Equal("winvnc -sc_exit -id:1234 -autoreconnect -connect 127.0.0.1:5600 -run" & vbLf, StubCalls())
        Assert.True(IsProcessRunning("winvnc"))
    End Sub

    <Fact>
    Public Sub CustomerConnectSavesANewIdAndStartsTheViewerThroughTheRepeater()
        ' The build's ID.txt.
        Assert.True(File.Exists(msIDFile))
        Dim lsBefore = File.ReadAllLines(msIDFile)
        moForm.txtVNC_ID.Text = "12"
        Assert.Empty(Click(moForm.cmdConnectCust))
        ' Union keeps the lines already there and adds "12,..." only if it is absent, so the new
        ' ID is appended once.
        Assert.Equal(lsBefore.Union({"12,..."}), File.ReadAllLines(msIDFile))
        ' The viewer reaches the ID through the repeater's port 5900.
        Assert.Equal("vncviewer -proxy 127.0.0.1:5900 ID:12 -autoacceptincoming" & vbLf, StubCalls())
        ' A deleted ID.txt is made again by the next connect.
        File.Delete(msIDFile)
        moForm.txtVNC_ID.Text = "34"
        Assert.Empty(Click(moForm.cmdConnectCust))
        Assert.Equal({"34,..."}, File.ReadAllLines(msIDFile))
    End Sub

    <Fact>
    Public Sub SelectPutsTheChosenSavedIdInTheBoxAndCancelKeepsIt()
        ' The built file is kept as bytes and written back at the end, since this test overwrites
        ' it.
        Dim lbBuilt = File.ReadAllBytes(msIDFile)
        File.WriteAllLines(msIDFile, {"111,...", "222,..."})
        moForm.txtVNC_ID.Text = "9"
        Assert.Empty(Click(moForm.cmdSelect, poDialog:=Answer("222", "cmdOK")))
        Assert.Equal("222", moForm.txtVNC_ID.Text)
        ' Cancel keeps the box at 222 whatever was typed.
        Assert.Empty(Click(moForm.cmdSelect, poDialog:=Answer("111", "cmdCancel")))
        Assert.Equal("222", moForm.txtVNC_ID.Text)
        File.WriteAllBytes(msIDFile, lbBuilt)
    End Sub

    <Fact>
    Public Sub InstallWritesBothInisAndRunsTheServiceRemoveClearsThem()
        Dim lsIni = Path.Combine(Evralin.App.Path, "EvraLin.ini")
        Dim lsVncIni = Path.Combine(Evralin.App.Path, "VNCP", "ultravnc.ini")
        moForm.txtVNC_ID.Text = "1234"
        ' "Yes" answers the confirmation; two messages come back, the last ending with the install
        ' notice.
        Dim loMessages = Click(moForm.cmdInstallVNCservice, "Yes")
        Assert.Equal(2, loMessages.Count)
        Assert.EndsWith("winvnc.exe服務安裝完成", loMessages(1))
        Assert.Equal("127.0.0.1", getIni(lsIni, "PARAM", "Repeater"))
        Assert.Equal("1234", getIni(lsIni, "PARAM", "ID"))
        ' The service command line carries the ID and the repeater's port 5600, as in the direct
        ' connect.
        Assert.Equal("-autoreconnect ID:1234 -connect 127.0.0.1:5600", getIni(lsVncIni, "admin", "service_commandline"))
        Assert.Equal("winvnc -install" & vbLf, StubCalls())
        Assert.True(IsProcessRunning("winvnc"))

        Assert.EndsWith("winvnc.exe服務移除", Assert.Single(Click(moForm.cmdRemoveVNCService)))
        ' Removing clears the ID and the service command line, and runs uninstall.
        Assert.Equal("", getIni(lsIni, "PARAM", "ID"))
        Assert.Equal("", getIni(lsVncIni, "admin", "service_commandline"))
        Assert.EndsWith("winvnc -uninstall" & vbLf, StubCalls())
        Assert.False(IsProcessRunning("winvnc"))
    End Sub

    <Fact>
    Public Sub IdsThatAreEmptyTooLongOrNotDigitsAreRefused()
        ' An empty ID, 11 digits (over the 10 allowed) and a non-digit each get their own refusal.
        For Each loCase In {({"", "必需輸入服務ID"}), ({"12345678901", "winvnc服務ID需為10碼以內"}), ({"12a4", "winvnc服務ID需全部為數字"})}
            moForm.txtVNC_ID.Text = loCase(0)
            Assert.Equal({loCase(1)}, Click(moForm.cmdInstallVNCservice, "Yes"))
        Next
        moForm.txtVNC_ID.Text = ""
        Assert.Equal({"必需輸入連線ID"}, Click(moForm.cmdConnectVNC))
        Assert.Equal({"必需輸入連線ID"}, Click(moForm.cmdConnectCust))
        ' None of the refusals ran a stub.
        Assert.Equal("", StubCalls())
    End Sub

End Class
