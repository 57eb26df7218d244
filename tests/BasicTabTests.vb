Option Compare Text

Imports Microsoft.Win32

''' <summary>基本作業 and the printers' registry: the buttons that read this machine's POS setup.</summary>
Public Class BasicTabTests
    Implements IDisposable

    ''' <summary>
    ''' The printer key is created in the constructor and its whole tree is deleted in Dispose.
    ''' xUnit builds a new instance for each test, so every test sees one known printer whose port
    ''' is COM3:.
    ''' </summary>
    Private Const PrinterKey As String = "SYSTEM\CurrentControlSet\Control\Print\Printers\EvraTestPrinter"
    Private ReadOnly moForm As fmMain

    Public Sub New()
        ' CreateSubKey opens the key if it already exists, so a key left over from an earlier run
        ' is overwritten and does not cause a failure.
        Using loKey = Registry.LocalMachine.CreateSubKey(PrinterKey)
            loKey.SetValue("Name", "EvraTestPrinter")
            loKey.SetValue("Port", "COM3:")
        End Using
        Try
            ' DeleteSetting throws when the BK3 section is absent, and the empty Catch ignores
            ' that. Every test therefore starts with no saved BK3 settings.
            DeleteSetting("BK3")
        Catch ex As Exception
        End Try
        ' The form starts last, so its startup sees the prepared registry and the cleared
        ' settings.
        moForm = StartMain()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        moForm.Close()
        Registry.LocalMachine.DeleteSubKeyTree(PrinterKey)
    End Sub

    <Fact>
    Public Sub DeviceSettingsShowTheBK3SettingsWithThePrintersPort()
        ' CPrinter names the printer registered above, and the check printer and invoice printer
        ' stay unset. The report must show the COM3: port and both "not set" lines.
        SaveSetting("BK3", "SYS", "POSID", "P01")
        SaveSetting("BK3", "KP", "PrintCheck", "TM88")
        SaveSetting("BK3", "KP", "CPrinter", "EvraTestPrinter")
        SaveSetting("BK3", "CD", "CDtype", "VFD")
        SaveSetting("BK3", "CD", "CDPort", "COM2")
        ' Click returns the text of each message box it answered, so an empty list means the
        ' report ran without any message box.
        Assert.Empty(Click(moForm.cmdBK0001))
        Dim lsText = moForm.txtP0.Text
        Assert.Contains("工作站代號:P01", lsText)
        Assert.Contains("名稱:EvraTestPrinter, 連接埠:COM3:", lsText)
        Assert.Contains("沒有設定點單印表機", lsText)
        ' The spaces after VFD are part of the expected text, so the report's fixed column layout
        ' is checked too.
        Assert.Contains("客顯器型別:VFD      連接埠:COM2", lsText)
        Assert.Contains("沒有設定發票機", lsText)
    End Sub

    <Fact>
    Public Sub APrinterSettingWithNoPrinterInTheRegistryShowsNoPortAndTheReportGoesOn()
        SaveSetting("BK3", "KP", "PrintCheck", "TM88")
        ' NoSuchPrinter has no registry key, so its port comes out empty. The vbCrLf checks that
        ' the line ends right after the colon, and the next assertion proves the report carried
        ' on.
        SaveSetting("BK3", "KP", "CPrinter", "NoSuchPrinter")
        Assert.Empty(Click(moForm.cmdBK0001))
        Assert.Contains("名稱:NoSuchPrinter, 連接埠:" & vbCrLf, moForm.txtP0.Text)
        Assert.Contains("沒有設定點單印表機", moForm.txtP0.Text)
    End Sub

    <Fact>
    Public Sub PrintersAndPortsComeFromTheRegistry()
        ' These three buttons read the same registry key: a printer list with ports in txtP0, the
        ' names in cboPrinter, and the key's raw values in txtP4.
        Assert.Empty(Click(moForm.cmdPrinter))
        Assert.Contains("EvraTestPrinter" & vbCrLf & "  ==> 使用連接埠:COM3:", moForm.txtP0.Text)
        Assert.Empty(Click(moForm.cmdPrtName))
        ' Mono's registry keeps key names in lower case.
        Assert.Contains("EvraTestPrinter", moForm.cboPrinter.Items.Cast(Of String), StringComparer.OrdinalIgnoreCase)
        Assert.Empty(Click(moForm.cmdPrinterReg))
        Assert.Contains("EvraTestPrinter =>", moForm.txtP4.Text, StringComparison.OrdinalIgnoreCase)
        Assert.Contains("Port=COM3:", moForm.txtP4.Text)
    End Sub

    <Fact>
    Public Sub BasicCheckRewritesNameAddressAndMac()
        ' Seeding "old" and then asserting StartsWith proves the check replaces the text instead
        ' of appending to it.
        moForm.txtP0.Text = "old"
        Assert.Empty(Click(moForm.cmdInitCheck))
        Assert.StartsWith("主機名稱:" & Environment.MachineName & vbCrLf & "IP:", moForm.txtP0.Text)
        Assert.Contains("MAC:", moForm.txtP0.Text)
    End Sub

    <Fact>
    Public Sub NetworkListsTheMachinesOfNetViewWithTheirAddresses()
        Assert.Empty(Click(moForm.cmdNet))
        ' Assert.Single over the non-empty lines means exactly one machine is listed, and its name
        ' is padded by FixLenLeft to width 20 before "=>IP:".
        Dim lsLine = Assert.Single(moForm.txtP0.Lines.Where(Function(l) l <> ""))
        Assert.StartsWith(FixLenLeft(Environment.MachineName, 20) & "=>IP:", lsLine)
        ' The pattern anchors a four-part dotted address at the very end of the line.
        Assert.Matches("IP:\d+\.\d+\.\d+\.\d+$", lsLine)
    End Sub

End Class
