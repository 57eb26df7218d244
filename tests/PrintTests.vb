Option Compare Text

Imports System.Text

''' <summary>出單測試: what each button delivers to a printer on 127.0.0.1:9100, and the ESC/POS builders.</summary>
Public Class PrintTests
    Inherits OnMainForm

    Private Shared ReadOnly Big5 As Encoding = Encoding.GetEncoding(950)

    Public Sub New()
        ' Each test builds a new instance, so every test starts aimed at the local printer.
        moForm.cboPrinter.Text = "127.0.0.1"
    End Sub

    ''' <summary>Where poPart stands in poAll, -1 when it doesn't.</summary>
    Private Shared Function Find(ByVal poAll As Byte(), ByVal poPart As Byte(), Optional ByVal pnFrom As Integer = 0) As Integer
        ' If poPart is longer than poAll the loop never runs and -1 comes back; pnFrom lets a
        ' later match be sought.
        For i = pnFrom To poAll.Length - poPart.Length
            If poAll.Skip(i).Take(poPart.Length).SequenceEqual(poPart) Then Return i
        Next
        Return -1
    End Function

    Private Shared Function QRStore(ByVal psData As String) As Byte()
        ' The stored length counts the data bytes plus 3, low byte first: "AB" gives 5, written as
        ' {5, 0}, and 300 digits give 303, written as {47, 1}.
        Dim n = Big5.GetByteCount(psData) + 3
        Return New Byte() {&H1D, &H28, &H6B, n Mod 256, n \ 256, &H31, &H50, &H30}.Concat(Big5.GetBytes(psData)).ToArray()
    End Function

    <Fact>
    Public Sub CommandTestDeliversTheLinesTheChineseLineTheFeedAndTheCut()
        Dim lfPrinted = PrinterListener()
        Assert.Empty(Click(moForm.cmdPrintTest2))
        Dim lsLines = String.Concat(Enumerable.Range(1, 7).Select(Function(i) StrDup(21, CStr(i)) & vbCrLf))
        Assert.Equal(Big5.GetBytes(Chr(27) & "@" & Chr(27) & "a" & Chr(0) & lsLines & "-------中文一二三--------" & vbCrLf & Chr(27) & "d" & Chr(9) & Chr(27) & "i"), lfPrinted())
    End Sub

    <Fact>
    Public Sub TMTestDeliversTheNVGraphicsAndTheQRCodeOfItsUrl()
        Dim lfPrinted = PrinterListener()
        Assert.Empty(Click(moForm.cmdTestTM))
        Dim lb = lfPrinted()
        For Each lnKey In {&H20, &H30}
            Assert.True(Find(lb, {&H1D, &H28, &H4C, 6, 0, &H30, &H45, lnKey, &H30, 1, 1}) > 0)
        Next
        ' These 25 bytes are the same prelude that ESC_QRCode_CMD(50, 6, 49, …) lays before the
        ' data, and the data block is then sought after it.
        Dim lnQR = Find(lb, {&H1D, &H28, &H6B, 4, 0, &H31, &H41, 50, 0, &H1D, &H28, &H6B, 3, 0, &H31, &H43, 6, &H1D, &H28, &H6B, 3, 0, &H31, &H45, 49})
        Assert.True(lnQR > 0)
        Assert.True(Find(lb, QRStore("http://203.0.113.37/download/產品手冊文件").Concat({&H1D, &H28, &H6B, 3, 0, &H31, &H51, &H30}).ToArray(), lnQR) > 0)
        ' The last five bytes are the feed and cut, as in the command test.
        Assert.Equal(Big5.GetBytes(Chr(27) & "d" & vbTab & Chr(27) & "i"), lb.Skip(lb.Length - 5))
    End Sub

    <Fact>
    Public Sub LoadBinDeliversTheChosenFileBetweenInitAndCut()
        Dim lsFile = Path.Combine(NewTempDir(), "logo.BIN")
        File.WriteAllBytes(lsFile, {0, 1, 200, 255})
        Dim lfPrinted = PrinterListener()
        Assert.Empty(Click(moForm.cmdLoadBin, poDialog:=ChooseFile(lsFile)))
        ' The file's four bytes pass through unchanged between the leading two bytes and the
        ' trailing five.
        Assert.Equal(New Byte() {27, 64, 0, 1, 200, 255, 27, 100, 5, 27, 105}, lfPrinted())
    End Sub

    <Fact>
    Public Sub EInvoiceTestDeliversAPageWithItsBarcodeAndTwoQRCodes()
        Dim lfPrinted = PrinterListener()
        Assert.Empty(Click(moForm.cmdInvETest))
        Dim lb = lfPrinted()
        Dim lsQR = "AM65800801101041850970000301800003280000000007053786+Jx3FFp7HtLQp7HtLHKDVLQHtLHKHKDVLQ=============="
        Assert.Equal(New Byte() {27, 64, 27, 76}, lb.Take(4))
        ' The barcode header carries the data length, 20 for "200001AA888800019999", in the layout
        ' ESC_Barcode_CMD builds.
        Assert.True(Find(lb, New Byte() {&H1D, &H6B, 69, 20}.Concat(Encoding.ASCII.GetBytes("200001AA888800019999")).ToArray()) > 0)
        Dim lnFirst = Find(lb, QRStore(lsQR))
        Assert.True(lnFirst > 0)
        ' Searching again from one past the first match requires the same QR data to appear twice.
        Assert.True(Find(lb, QRStore(lsQR), lnFirst + 1) > lnFirst)
        Assert.True(Find(lb, Big5.GetBytes("電子發票證明聯")) > 0)
        ' The page ends with byte 12 and then the cut that ESC_CutPaper_CMD(66, 0) builds.
        Assert.Equal(New Byte() {12, &H1D, &H56, 66, 0}, lb.Skip(lb.Length - 5))
    End Sub

    <Fact>
    Public Sub TheTargetIsTypedInTheDialogsAndCancelKeepsIt()
        Assert.Empty(Click(moForm.cmdSetIP, poDialog:=Answer("127.0.0.2", "cmdOK")))
        Assert.Equal("127.0.0.2", moForm.cboPrinter.Text)
        Assert.Empty(Click(moForm.cmdSetPort, poDialog:=Answer("COM3", "cmdOK")))
        Assert.Equal("COM3", moForm.cboPrinter.Text)
        ' Cancel in either dialog leaves the text as it was, so COM3 stays after both.
        Assert.Empty(Click(moForm.cmdSetIP, poDialog:=Answer("1", "cmdCancel")))
        Assert.Empty(Click(moForm.cmdSetPort, poDialog:=Answer("LPT1", "cmdCancel")))
        Assert.Equal("COM3", moForm.cboPrinter.Text)
    End Sub

    <Fact>
    Public Sub APrinterThatWontOpenIsReported()
        Dim lsFile = Path.Combine(NewTempDir(), "logo.BIN")
        File.WriteAllBytes(lsFile, {1})
        For Each lsPrinter In {"/no/such/printer", "COM77"}
            moForm.cboPrinter.Text = lsPrinter
            Assert.Equal({"無法開啟:" & lsPrinter}, Click(moForm.cmdTestTM))
            Assert.Equal({"無法開啟:" & lsPrinter}, Click(moForm.cmdLoadBin, poDialog:=ChooseFile(lsFile)))
            Assert.Equal({"無法開啟:" & lsPrinter}, Click(moForm.cmdInvETest))
            ' The command test instead reports a single message naming its handler.
            Assert.Contains("cmdPrintTest2_Click", Assert.Single(Click(moForm.cmdPrintTest2)))
        Next
    End Sub

    <Fact>
    Public Sub AFilePrinterGetsTheBytes()
        Dim lsFile = Path.Combine(NewTempDir(), "printer")
        File.WriteAllBytes(lsFile, {})
        moForm.cboPrinter.Text = lsFile
        Assert.Empty(Click(moForm.cmdPrintTest2))
        ' The 49 is the "1" that begins the first test line, so the file got the same bytes a
        ' network printer would.
        Assert.Equal(New Byte() {27, 64, 27, 97, 0, 49}, File.ReadAllBytes(lsFile).Take(6))
    End Sub

    <Fact>
    Public Sub BuildersLayTheCommandSetsBytes()
        Assert.Equal(New Byte() {&H1D, &H28, &H6B, 4, 0, &H31, &H41, 50, 0, &H1D, &H28, &H6B, 3, 0, &H31, &H43, 6, &H1D, &H28, &H6B, 3, 0, &H31, &H45, 49,
                      &H1D, &H28, &H6B, 5, 0, &H31, &H50, &H30, 65, 66, &H1D, &H28, &H6B, 3, 0, &H31, &H51, &H30}, ESC_QRCode_CMD(50, 6, 49, "AB"))
        Dim lsLong = StrDup(300, "9")
        ' Skip(25) passes the prelude, leaving the store header with 303 written as {47, 1}.
        Assert.Equal(New Byte() {&H1D, &H28, &H6B, 47, 1, &H31, &H50, &H30}, ESC_QRCode_CMD(50, 4, 48, lsLong).Skip(25).Take(8))
        ' Each argument lands in order after its command, and the data is preceded by its length,
        ' 3.
        Assert.Equal(New Byte() {&H1D, &H48, 0, &H1D, &H66, 0, &H1D, &H68, 50, &H1D, &H77, 1, &H1D, &H6B, 69, 3, 65, 49, 45}, ESC_Barcode_CMD(0, 0, 50, 1, 69, "A1-"))
        ' Both sizes are multiplied by 8 and written low byte first: &H34 = 52 gives 416 = {&HA0,
        ' 1}, and 74.5 gives 596 = {&H54, 2}.
        Assert.Equal(New Byte() {27, 76, 27, 87, 0, 0, 0, 0, &HA0, 1, &H54, 2, 27, 84, 0}, ESC_PageSet_CMD(&H34, 74.5, 0))
        ' Both positions are multiplied by 8: 13 gives 104 and 4 gives 32.
        Assert.Equal(New Byte() {&H1D, &H24, 104, 0, 27, 36, 32, 0}, ESC_Locate_QR_CMD(13, 4))
        ' 1.45 × 8 = 11.6 comes out as 12.
        Assert.Equal(New Byte() {&H1D, &H24, 12, 0, 27, 36, 0, 0, &H1D, &H28, &H4C, 6, 0, &H30, &H45, 32, 32, 1, 1}, Print_NV_Data(1.45, 0, 32, 32, 1, 1, 0, 0, 8))
        ' The positions here are 7 × 8 = 56 and 1 × 8 = 8, and the text ends in a line feed, 10.
        Assert.Equal(New Byte() {&H1D, &H24, 56, 0, 27, 36, 8, 0, 27, 77, 0, 27, 69, 1, &H1D, &H21, &H11, 27, 45, 0, 65, 10}, ESC_Prn_CMD(7, 1, 0, 1, 1, 2, 0, "A"))
        Assert.Equal(New Byte() {&H1D, &H56, 66, 0}, ESC_CutPaper_CMD(66, 0))
    End Sub

End Class
