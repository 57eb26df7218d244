Option Compare Text

Imports Microsoft.Win32

''' <summary>POS主機安裝檢查: this machine, its .NET, and the POS folders, files and services it lacks.</summary>
Public Class InstallCheckTests
    Inherits OnMainForm

    <Fact>
    Public Sub InstallCheckShowsHostDotNetAndTheMissingKitchenPrintService()
        ' The check reads this Version value from HKLM, so it is set first to know which .NET line
        ' to expect.
        Using loKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full")
            loKey.SetValue("Version", "4.8.04084")
        End Using
        Assert.Empty(Click(moForm.cmdCheckInstallAP))
        ' The report opens with the host name, the .NET version, a rule of 61 "=" and the first
        ' section heading.
        Assert.Equal({"主機名稱:" & Environment.MachineName, ".NET安裝檢查:4.8.04084", StrDup(61, "="), "檢查系統啟動程序"}, moForm.txtP1.Lines.Take(4))
        Assert.EndsWith("送廚印表服務安裝檢查" & vbCrLf & "  !程式沒有安裝" & vbCrLf, moForm.txtP1.Text)
    End Sub

    <Fact>
    Public Sub MissingDatabaseAndPictureFoldersEndTheirChecks()
        Assert.Empty(Click(moForm.cmdSQLTest))
        ' With SQLDATA missing, nothing follows the folder line.
        Assert.Equal("  !資料夾:SQLDATA未安裝" & vbCrLf, moForm.txtP1.Text)
        Assert.Empty(Click(moForm.cmdAMOCFTP))
        Assert.StartsWith("無線點餐通訊服務安裝檢查" & vbCrLf & "  !程式沒有安裝", moForm.txtP1.Text)
        Assert.EndsWith("資料夾:FTPDir未安裝" & vbCrLf, moForm.txtP1.Text)
    End Sub

    <Fact>
    Public Sub UdlTestWritesBothDataLinkFiles()
        ' Both files are deleted first so the click must write them again.
        Dim lsFiles = {"BK35Menu", "BKSQL"}.Select(Function(s) Path.Combine(Evralin.App.Path, s & ".udl"))
        For Each lsFile In lsFiles
            File.Delete(lsFile)
        Next
        Click(moForm.cmdUDLTest)
        For Each lsFile In lsFiles
            ' The files are UTF-16; the first line must be "[oledb]" and the third the connection
            ' string, with the catalog named after the file and this machine as data source.
            Dim lsLines = File.ReadAllLines(lsFile, Text.Encoding.Unicode)
            Assert.Equal("[oledb]", lsLines(0))
            Assert.Equal($"Provider=SQLOLEDB.1;Persist Security Info=False;User ID=idsa;Password=YOUR_IDSA_PASSWORD;Initial Catalog={Path.GetFileNameWithoutExtension(lsFile)};Data Source={Environment.MachineName}", lsLines(2), ignoreCase:=True)
        Next
    End Sub

End Class
