Option Compare Text

''' <summary>本機登錄: the VB settings listed, saved to Reg_computer.TXT and restored from it.</summary>
Public Class RegistryTests
    Inherits OnMainForm

    <Fact>
    Public Sub SettingsAreListedAsAppSectionKeyValueLinesWithoutIdKit()
        SaveSetting("BK3", "SYS", "POSID", "P01")
        SaveSetting("ID_KIT", "SYS", "Key", "hidden")
        Assert.Empty(Click(moForm.cmdViewReg))
        ' Mono's registry keeps key names in lower case.
        Assert.Contains("BK3,SYS,POSID,P01" & vbCrLf, moForm.txtP4.Text, StringComparison.OrdinalIgnoreCase)
        ' Nothing saved under ID_KIT may show up in the list.
        Assert.DoesNotContain("hidden", moForm.txtP4.Text)
    End Sub

    <Fact>
    Public Sub SavedSettingsAreRestoredAndSettingsMissingFromTheFileAreRemoved()
        Dim lsDir = NewTempDir()
        SaveSetting("BK35", "PARAM", "Server", "POS01")
        SaveSetting("BK35", "PARAM", "Port", "9100,9101")
        ' A folder is chosen, and the file name is built from the machine name.
        Assert.Empty(Click(moForm.cmdSaveReg, poDialog:=ChooseFile(lsDir)))
        Dim lsFile = Path.Combine(lsDir, "Reg_" & Environment.MachineName & ".TXT")
        ' Compared without case because of the lower-case key names noted above.
        Assert.Contains("BK35,PARAM,Server,POS01", File.ReadAllLines(lsFile), StringComparer.OrdinalIgnoreCase)

        ' After the save, one value is changed and one key added, so the load must both restore
        ' and remove.
        SaveSetting("BK35", "PARAM", "Server", "changed")
        SaveSetting("BK35", "PARAM", "Extra", "gone")
        ' Cleared so that the listing checked below comes from the load.
        moForm.txtP4.Clear()
        Assert.Empty(Click(moForm.cmdLoadReg, poDialog:=ChooseFile(lsFile)))
        Assert.Equal("POS01", GetSetting("BK35", "PARAM", "Server"))
        Assert.Equal("9100,9101", GetSetting("BK35", "PARAM", "Port"))
        ' A key the file lacks is deleted, so GetSetting falls back to its empty default.
        Assert.Equal("", GetSetting("BK35", "PARAM", "Extra"))
        Assert.Contains("BK35,PARAM,Server,POS01" & vbCrLf, moForm.txtP4.Text, StringComparison.OrdinalIgnoreCase)
    End Sub

End Class
