Option Compare Text

''' <summary>The rules of bmBase and bmSystem that the form's buttons rest on.</summary>
Public Class HelperTests

    <Fact>
    Public Sub IniKeysAreFoundAndSetWithoutRegardToCaseAndTheRestIsKept()
        Dim lsFile = Path.Combine(NewTempDir(), "t.ini")
        File.WriteAllLines(lsFile, {"; comment", "[PARAM]", "ID=1", "", "[admin]", "other=x"})
        ' Section and key match regardless of case, so "param" and "id" find "[PARAM]" and "ID=1".
        Assert.Equal("1", getIni(lsFile, "param", "id"))
        ' A key counts only inside its own section, so one that is absent from it gives "", just
        ' as a missing file does.
        Assert.Equal("", getIni(lsFile, "admin", "ID"))
        Assert.Equal("", getIni(lsFile & ".none", "PARAM", "ID"))
        ' An existing key's line is rewritten with the key spelled as passed, so "ID=1" becomes
        ' "id=2".
        putIni(lsFile, "param", "id", "2")
        ' A new key goes after the section's last key and before its blank line; a new section is
        ' appended at the end of the file.
        putIni(lsFile, "PARAM", "Repeater", "127.0.0.1")
        ' An empty value still writes the key, as "service_commandline=".
        putIni(lsFile, "admin", "service_commandline", "")
        putIni(lsFile, "New", "Key", "v")
        Assert.Equal({"; comment", "[PARAM]", "id=2", "Repeater=127.0.0.1", "", "[admin]", "other=x", "service_commandline=", "[New]", "Key=v"}, File.ReadAllLines(lsFile))
    End Sub

    <Fact>
    Public Sub FixedWidthColumnsCountAFullWidthCharacterAsTwo()
        Assert.Equal("POS01     ", FixLenLeft("POS01", 10))
        ' Each full-width character counts as two columns: 總計 takes 4 and ":99" takes 3, so 7
        ' columns get three spaces of padding.
        Assert.Equal("   總計:99", FixLenRight("總計:99", 10))
        ' "中文字" is 6 wide and a character can't be split, so it is cut to "中文" (4 columns) and
        ' padded with one space.
        Assert.Equal("中文 ", FixLenLeft("中文字", 5))
        ' Text that is too long is cut from the right even when right-aligned.
        Assert.Equal("ABC", FixLenRight("ABCDEF", 3))
    End Sub

    <Fact>
    Public Sub WriteTextAppendsLinesAndAnEmptyTextOnlyCreatesTheFile()
        Dim lsFile = Path.Combine(NewTempDir(), "ID.txt")
        WriteText("", lsFile)
        Assert.Equal(0, File.ReadAllLines(lsFile).Length)
        WriteText("1,...", lsFile)
        WriteText("2,...", lsFile, Nothing)
        Assert.Equal({"1,...", "2,..."}, File.ReadAllLines(lsFile))
    End Sub

    <Fact>
    Public Sub LeftAndRightNeverFail()
        Assert.Equal("", LeftFS("", -1))
        Assert.Equal("", LeftFS(Nothing, 3))
        Assert.Equal("ab", LeftFS("ab", 5))
        Assert.Equal("1", LeftFS("12", 1))
        Assert.Equal("", RightFS("", 8))
        Assert.Equal("45678901", RightFS("12345678901", 8))
    End Sub

    <Fact>
    Public Sub ConnectionStringGivesItsServer()
        Assert.Equal("POS01", getSQLDBSource("Provider=SQLOLEDB.1;Data Source=POS01;Initial Catalog=BKSQL"))
        Assert.Equal("(local)", getSQLDBSource("Server=(local);Database=BKSQL"))
        Assert.Equal("", getSQLDBSource("not a connection string"))
    End Sub

End Class
