Option Compare Text

''' <summary>總部FTP測試 and 自我更新 against a real FTP server on this machine.</summary>
Public Class FtpTests
    Inherits OnMainForm
    Implements IClassFixture(Of FtpServer)

    ''' <summary>
    ''' IClassFixture gives every test in this class the same server, which starts once and is
    ''' killed after the last test.
    ''' </summary>
    Private ReadOnly moServer As FtpServer

    Public Sub New(ByVal poServer As FtpServer)
        moServer = poServer
    End Sub

    <Fact>
    Public Sub HeadOfficeFtpTestLogsInAndCountsTheUploadAndDownloadFolders()
        moForm.txtFTP.Text = "127.0.0.1,tester,secret"
        Assert.Empty(Click(moForm.cmdTestFTP))
        ' The counts match the server's folders: StoreDD holds two files and Update holds one. The
        ' trailing "" comes from the final line break.
        Assert.Equal({"FTP登入OK", StrDup(61, "="), "上傳資料夾檢查OK:StoreDD", "檔案總數:2", "下載資料夾檢查OK:Update", "檔案總數:1", ""}, moForm.txtP1.Lines)
    End Sub

    <Fact>
    Public Sub AFailedLoginIsReportedAndEndsTheTest()
        moForm.txtFTP.Text = "127.0.0.1,tester,wrong"
        Assert.Empty(Click(moForm.cmdTestFTP))
        Assert.Equal("FTP登入測試失敗" & vbCrLf, moForm.txtP1.Text)
        ' Without a password field the click ends in one message box naming cmdFTPPassive_Click,
        ' instead of the failed-login text.
        moForm.txtFTP.Text = "127.0.0.1,tester"
        Assert.Contains("cmdFTPPassive_Click", Assert.Single(Click(moForm.cmdTestFTP)))
    End Sub

    ''' <summary>Under the tests the program is the runner, so the restarted runner prints its usage.</summary>
    <Fact>
    Public Sub SelfUpdateFetchesTheExeFromUpdateAndRestartsIntoIt()
        Dim lsExe = Path.Combine(Evralin.App.Path, Evralin.App.EXEName & ".exe")
        ' The exe's bytes are kept so the Finally block can restore the program whatever happens
        ' in the assertions.
        Dim lbOld = File.ReadAllBytes(lsExe)
        moForm.txtFTP.Text = "127.0.0.1,tester,secret"
        Try
            Assert.Empty(Click(moForm.cmdUpdateExe))
            ' The old exe must survive as ".old", the server's copy must replace it, and the form
            ' must be hidden once the restart begins.
            Assert.Equal(lbOld, File.ReadAllBytes(lsExe & ".old"))
            Assert.Equal(File.ReadAllBytes(Path.Combine(moServer.Root, "Update", Evralin.App.EXEName & ".exe")), File.ReadAllBytes(lsExe))
            Assert.Contains("UpdateExe:", File.ReadAllText(gLOGFile))
            Assert.False(moForm.Visible)
        Finally
            File.WriteAllBytes(lsExe, lbOld)
        End Try
    End Sub

    <Fact>
    Public Sub SelfUpdateReportsAFailureAndGoesOn()
        moForm.txtFTP.Text = "127.0.0.1,tester,wrong"
        ' On failure the message names the host and the Update folder, and the form stays visible,
        ' unlike after a successful update.
        Assert.StartsWith("自我更新失敗:127.0.0.1/Update", Assert.Single(Click(moForm.cmdUpdateExe)))
        Assert.True(moForm.Visible)
    End Sub

End Class
