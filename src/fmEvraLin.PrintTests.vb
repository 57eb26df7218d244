Option Compare Text

Partial Public Class fmEvraLin
    Inherits System.Windows.Forms.Form

#Region "Method"

    ''' <summary>
    ''' Prints a fixed sample receipt in page mode on the named printer. The page is set up, then
    ''' every field is placed at an explicit position inside it. Nothing reaches the paper until the
    ''' form feed near the end, and only after that is the paper cut.
    ''' </summary>
    Sub Test_T70E2(ByVal psPrinter As String)
        Dim pnH As IntPtr
        Dim strM1 As String, strM2 As String
        Dim msg As String = "", strPN As String = "", strCmd As String = ""
        Dim strLine As String = ""
        Dim lresult As Boolean

        ' Every failure jumps to PROC_ERR, which reports the error and resumes at EXIT_PROC, so
        ' the port opened below is closed on both the normal path and the error path.
        On Error GoTo PROC_ERR
        strPN = psPrinter
        ' The handle comes back through pnH, and every later EP_Put and the final EP_Close depend
        ' on it. If the open fails, the routine shows the printer name and skips all output.
        lresult = EP_Open(strPN, pnH, 9600, 0)
        If Not lresult Then
            msg = _T("無法開啟", "") & ":" & strPN
            MsgBox(msg)
            GoTo EXIT_PROC
        End If

        strCmd = Chr(27) & "@"     '取消上次設定
        EP_Put(strPN, pnH, strCmd)

        Dim sTestSite As Object = "公司寶號(Head0)"
        Dim sCompId As Object = ""
        ' The page area has to be defined before anything is positioned. The field calls that
        ' follow all place content inside this 52 by 74.5 mm area.
        EP_Put(strPN, pnH, ESC_PageSet_CMD(52, 74.5, 0))    'nH=52mm, nW=74.5mm
        EP_Put(strPN, pnH, Print_NV_Data(1.45, 0, 32, 32, 1, 1, 0, 0, 8))
        strLine = " 電子發票證明聯"
        ' The fields are sent in increasing order of the first argument, from 3.5 up to 19.7. The
        ' same header-size arguments are repeated for the title and the period line. The number
        ' line uses a different value in the sixth argument.
        EP_Put(strPN, pnH, ESC_Prn_CMD(3.5, 1, 0, 1, 1, 1, 0, strLine))

        strLine = "  " & 2000 & "年01-02月"
        EP_Put(strPN, pnH, ESC_Prn_CMD(5.3, 1, 0, 1, 1, 1, 0, strLine))

        strLine = "AA-88880001"
        EP_Put(strPN, pnH, ESC_Prn_CMD(7, 1, 0, 1, 1, 2, 0, strLine))
        strLine = "2000-01-01 12:00:00 測試"
        EP_Put(strPN, pnH, ESC_Prn_CMD(8, 1, 0, 1, 0, 0, 0, strLine))
        ' The random code and the total are joined on one line. The total part is first passed
        ' through FixLenRight with width 22, which lines it up against the random code on the
        ' left.
        strLine = "隨機碼:" & 9999 & FixLenRight("總計:" & 9999, 22)
        EP_Put(strPN, pnH, ESC_Prn_CMD(9, 1, 0, 1, 0, 0, 0, strLine))
        strLine = "賣方:" & RightFS(sCompId, 8)
        EP_Put(strPN, pnH, ESC_Prn_CMD(10, 1, 0, 1, 0, 0, 0, strLine))

        ' This barcode text repeats the digits printed above it: "2000" and "01" from the period
        ' line, "AA88880001" (the number without its hyphen) and the random code 9999.
        strM1 = "200001AA888800019999"
        EP_Put(strPN, pnH, ESC_Locate_Bar_CMD(11, 4))
        EP_Put(strPN, pnH, ESC_Barcode_CMD(0, 0, 50, 1, 69, strM1))

        strM1 = "AM65800801101041850970000301800003280000000007053786+Jx3FFp7HtLQp7HtLHKDVLQHtLHKHKDVLQ=============="
        strM2 = strM1

        EP_Put(strPN, pnH, ESC_Locate_QR_CMD(13, 4))
        EP_Put(strPN, pnH, ESC_QRCode_CMD(50, 4, 48, strM1))
        ' The second QR code keeps the same first coordinate (13) as the first one but moves the
        ' second coordinate from 4 to 20, so the two codes print side by side.
        EP_Put(strPN, pnH, ESC_Locate_QR_CMD(13, 20))   '13mm, 20mm
        EP_Put(strPN, pnH, ESC_QRCode_CMD(50, 4, 48, strM2))

        strLine = "** 退貨請憑紙本電子發票正本辦理 **"
        EP_Put(strPN, pnH, ESC_Prn_CMD(18.8, 1, 0, 1, 0, 0, 0, strLine))
        strLine = _T("店代號", "") & "(001)" & _T(" 帳單:", "") & _T("000101-001 測試用", "")
        EP_Put(strPN, pnH, ESC_Prn_CMD(19.7, 1, 0, 1, 0, 0, 0, strLine))

        ' The form feed ends the page and prints the buffered content. The cut comes after it so
        ' the paper is not cut before the page is out.
        EP_Put(strPN, pnH, vbFormFeed)
        EP_Put(strPN, pnH, ESC_CutPaper_CMD(66, 0))

' On Error Resume Next here stops a failing close from jumping back into the error handler while
' the routine is cleaning up.
EXIT_PROC:
        On Error Resume Next
        EP_Close(strPN, pnH)
        Exit Sub
PROC_ERR:
        ErrorProc("Test_T70E2")
        Resume EXIT_PROC
        Resume Next
    End Sub
#End Region

    ''' <summary>
    ''' The button is hidden while the update runs so it cannot be clicked a second time, and it is
    ''' shown again on every exit path.
    ''' </summary>
    Private Sub cmdUpdateAP03_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdUpdateAP03.Click
        On Error GoTo PROC_ERR

        cmdUpdateAP03.Visible = False
        ' DoEvents lets the form repaint, so the button visibly disappears before the directory
        ' check and the update begin.
        DoEvents()

        ' The update runs only on a machine where this directory exists. On any other machine the
        ' user gets a message and the routine goes straight to cleanup.
        If Not DirExists("C:\BK35\AP7") Then
            Dim sMsg As String = _T("本作業需在主機執行", "")
            MsgBox(sMsg)
            GoTo EXIT_PROC
        End If

        UpdateAP7("AP03.EXE", "C:\BK35\AP7", "/")

EXIT_PROC:
        On Error Resume Next
        cmdUpdateAP03.Visible = True
        Exit Sub
PROC_ERR:
        ErrorProc("cmdUpdateEXE_Click")
        Resume EXIT_PROC
        Resume Next
    End Sub

    ''' <summary>
    ''' The user picks a file and confirms it. The form is then locked while FTPUpdateAP7 processes
    ''' the chosen name and folder, and success is written to the txtP1 log box.
    ''' </summary>
    Private Sub cmdUpdateAP7EXE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateAP7EXE.Click
        On Error GoTo PROC_ERR

        Dim dlg As New OpenFileDialog
        dlg.DefaultExt = "exe"
        dlg.InitialDirectory = "c:\BK35\AP7"
        dlg.Filter = "EXE files|*.exe|DLL files|*.dll|All files|*.*"
        dlg.Title = _T("請選擇要更新的檔案...", "")

        Dim sFileName As String
        Dim sName As String, strMsg As String
        Dim sPath As String

        ' Cancelling either the file dialog or the confirmation box leaves through EXIT_PROC. That
        ' path re-enables the form even though it was never disabled.
        If dlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            GoTo EXIT_PROC
        End If

        sFileName = dlg.FileName
        sName = GetFileName(sFileName)
        sPath = GetPath(sFileName)
        strMsg = _T("確定要更新程式:", "") & sFileName & "?"
        If MsgBox(strMsg, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            GoTo EXIT_PROC
        End If

        ' sender is typed as Object, so the visible property is resolved at run time against the
        ' button that raised the click.
        sender.visible = False
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' The short pause and DoEvents let the wait cursor and the disabled state appear on screen
        ' before the update call blocks.
        Pause(0.5)
        DoEvents()

        ' FTPUpdateAP7 receives the file name and folder separately, as split by GetFileName and
        ' GetPath. The full path is logged only when it returns True.
        If Not FTPUpdateAP7(sName, sPath) Then
            GoTo EXIT_PROC
        Else
            strMsg = _T("更新程式", "") & ":" & sFileName
            txtP1.AppendText(strMsg & vbCrLf)
        End If

EXIT_PROC:
        On Error Resume Next
        Me.Cursor = Cursors.Default
        sender.visible = True
        Me.Enabled = True
        Exit Sub
PROC_ERR:
        ErrorProc("cmdUpdateAP7EXE_Click")
        Resume EXIT_PROC
        Resume Next
    End Sub

    ''' <summary>
    ''' Prints a sample bill in line mode: a QR code and a Code 39 barcode, a double-size title,
    ''' eight generated item lines, totals, a Code 128 barcode, then it opens the drawer and cuts.
    ''' </summary>
    Private Sub cmdPrintTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTest.Click
        On Error GoTo PROC_ERR
        Dim MyH As IntPtr
        Dim str1 As String, strBar As String
        Dim msg As String = ""
        Dim strPN As String
        Dim strLine As String = ""
        Dim iQty As Object, iAmt As Object
        Dim i As Object, strName As Object, strNo As Object
        Dim strMark As Object, strJumbo As Object
        Dim j As Decimal = 1000
        Dim k As Decimal = 100
        Dim dTotFee As Decimal = 0

        Dim vRight As Decimal = 1100
        Dim strID As String = ""

        strPN = Me.cboPrinter.Text
        ' The open result is not checked here. If the open fails, the first EP_Put error is what
        ' sends control to PROC_ERR.
        EP_Open(strPN, MyH, 9600, 0)

        EP_Put(strPN, MyH, BCMD_Reset())
        EP_Put(strPN, MyH, BCMD_SetAlign(1))
        str1 = ""
        str1 = str1 & "------------------------------" & ESC_LF
        str1 = str1 & vbCrLf
        EP_Put(strPN, MyH, str1)
        str1 = "http://203.0.113.10/download/產品手冊文件"
        ' The QR code is printed under the alignment set just above. Afterwards the same text is
        ' printed again as a readable line between the separators.
        EP_Put(strPN, MyH, BCMD_QRCode(str1, 6))
        strLine = ESC_LF
        strLine = strLine & ESC_LF
        strLine = strLine & str1 & ESC_LF
        strLine = strLine & "------------------------------" & ESC_LF
        strLine = strLine & vbCrLf
        EP_Put(strPN, MyH, strLine)
        EP_Put(strPN, MyH, BCMD_SetAlign(0))
        strID = "0123456789"
        EP_Put(strPN, MyH, BCMD_Barcode_39(strID, 2, 80, 2))

        str1 = "------------------------------" & vbCrLf
        EP_Put(strPN, MyH, str1)
        ' Double size applies only to the title line. BCMD_SetSHSW(0, 0) right after it returns to
        ' normal size before the detail lines.
        EP_Put(strPN, MyH, BCMD_SetDHDW())
        str1 = "[結帳單]101桌" & vbCrLf
        EP_Put(strPN, MyH, str1)
        EP_Put(strPN, MyH, BCMD_SetSHSW(0, 0))
        str1 = vbCrLf
        EP_Put(strPN, MyH, str1)

        str1 = Chr(27) & "a" & Chr(&H0)
        EP_Put(strPN, MyH, BCMD_SetAlign(0))
        str1 = "結帳單號: 170101-002 (測試)" & vbCrLf
        str1 = str1 & "印單時間: " & FormatFS(Now(), "HH:mm") & "      桌次: 101-2" & vbCrLf
        EP_Put(strPN, MyH, str1)
        ' Line and character spacing are set before the item table and stay in effect until the
        ' BCMD_Reset that follows the table.
        EP_Put(strPN, MyH, BCMD_SetLineSpace(80))
        EP_Put(strPN, MyH, BCMD_SetCharSpace(2))
        str1 = "  品名 x 數量         金 額 " & vbCrLf
        EP_Put(strPN, MyH, str1)
        str1 = "-----------------------------" & vbCrLf
        EP_Put(strPN, MyH, str1)

        strLine = ""
        iQty = 0
        strMark = 0
        ' All eight item lines are built into strLine and sent in one call. iQty counts the items,
        ' and each amount is 30 × i. The amounts add up to 30 × 36 = 1080, which is the
        ' consumption amount printed later.
        For i = 1 To 8
            iQty = iQty + 1
            strName = "餐點第" & i & "項" & "ABCdef"
            strNo = ""
            ' Only the last item gets the "-(大)" suffix, which makes its text longer than the
            ' others.
            If i < 8 Then
                strNo = strNo & strName
            Else
                strJumbo = "大"
                strNo = strNo & strName & "-(" & strJumbo & ")"
            End If
            strNo = strNo & " x" & i
            iAmt = 30 * i
            ' Short entries go on one line: the name padded to 20, then the amount right-fitted to
            ' 7. Longer entries are wrapped.
            If LenB(strNo) < 30 Then
                str1 = FixLenLeft(strNo, 20)
                str1 = str1 & " " & FixLenRight(iAmt, 7) & vbCrLf
                strLine = strLine & str1
            Else
                ' In the wrapped case, the first 15 characters go on the amount line padded to 30.
                ' Characters 16 to 30 (Mid start 16, length 15) go on a line of their own, and
                ' anything past 30 is dropped.
                str1 = LeftFS(strNo, 15)
                str1 = FixLenLeft(str1, 30)
                str1 = str1 & " " & FixLenRight(iAmt, 7) & vbCrLf
                strLine = strLine & str1
                If Len(strNo) > 15 Then
                    str1 = Mid(strNo, 16, 15) & vbCrLf
                    strLine = strLine & str1
                End If
            End If

        Next
        EP_Put(strPN, MyH, strLine)
        str1 = "-----------------------------" & vbCrLf
        EP_Put(strPN, MyH, str1)
        ' The reset cancels the table spacing so the totals print with default settings.
        EP_Put(strPN, MyH, BCMD_Reset())
        str1 = "共計" & CStr(iQty) & "項" & vbCrLf
        EP_Put(strPN, MyH, str1)
        ' The figures are fixed sample values that agree with each other: 1080 from the items plus
        ' a 120 service fee gives the 1200 printed as the total.
        j = 1080
        str1 = "消費額: " & FormatFS(j, gAmtFmt) & "元" & vbCrLf
        EP_Put(strPN, MyH, str1)
        k = 120
        str1 = FormatFS(k, "#,##0") & "元 "
        str1 = "服務費: " & str1 & ESC_LF
        EP_Put(strPN, MyH, str1)
        str1 = vbCrLf
        EP_Put(strPN, MyH, str1)
        vRight = 1200
        str1 = "[總金額: " & FormatFS(vRight, gAmtFmt) & "元]"
        str1 = FixLenLeft(str1, 21) & vbCrLf
        EP_Put(strPN, MyH, str1)
        str1 = vbCrLf
        EP_Put(strPN, MyH, str1)

        str1 = "<歡迎光臨>" & vbCrLf
        EP_Put(strPN, MyH, str1)
        ' These digit and CJK ruler lines show how many characters of each kind fit on one printed
        ' line.
        str1 = "1234567890,.123456789,.123456789,.123456789,.123456789" & vbCrLf
        EP_Put(strPN, MyH, str1)
        str1 = "一二三四五六七八九十一二三四五六七八九十一二三四五六七八九十" & vbCrLf
        EP_Put(strPN, MyH, str1)
        str1 = "----------------------------------" & vbCrLf
        EP_Put(strPN, MyH, str1)
        strBar = "123456"
        EP_Put(strPN, MyH, BCMD_Barcode_128(strBar, 2, 80, 2))
        str1 = "----------------------------------" & vbCrLf
        EP_Put(strPN, MyH, str1)
        ' The drawer is opened before the vertical cut, and both are the last commands sent before
        ' the port is closed.
        EP_Put(strPN, MyH, BCMD_OpenDrawer())
        EP_Put(strPN, MyH, BCMD_CutV())
EXIT_PROC:
        On Error Resume Next
        EP_Close(strPN, MyH)
        Exit Sub
PROC_ERR:
        ErrorProc("cmdPrintTest_Click")
        Resume EXIT_PROC
        Resume Next
    End Sub

    ''' <summary>
    ''' Shows page mode: page size first, then a series of SetPosition calls each followed by
    ''' content. Everything is printed only when page mode ends.
    ''' </summary>
    Private Sub testPageMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles testPageMode.Click
        On Error GoTo PROC_ERR
        Dim MyH As IntPtr
        Dim str1 As String
        Dim msg As String = "", strCmd As String = ""
        Dim strLine As String = ""

        msg = Me.cboPrinter.Text
        strCmd = ""
        EP_Open(msg, MyH, 9600, 0)

        'T70系列暫存模式
        EP_Put(msg, MyH, BCMD_T70PageMode(52, 74.5, 0))    'nH=52mm, nW=74.5mm

        '設定起點  (PageMode專用: Y=15mm, X=16mm)
        EP_Put(msg, MyH, BCMD_SetPosition(15, 16))
        EP_Put(msg, MyH, BCMD_PrintBMP(32, 48))

        '設定新起點 (PageMode專用: Y=16mm, X=70mm)
        EP_Put(msg, MyH, BCMD_SetPosition(16, 70))
        str1 = "2000年01-02月"
        EP_Put(msg, MyH, str1)

        ' Each SetPosition takes Y first and X second, in millimetres, as the comments above note.
        ' Here the text starts 5 mm down and 65 mm across.
        EP_Put(msg, MyH, BCMD_SetPosition(5, 65))
        str1 = "ABCDEF"
        EP_Put(msg, MyH, str1)
        str1 = "12345678"
        EP_Put(msg, MyH, BCMD_SetPosition(8, 30))
        EP_Put(msg, MyH, BCMD_Barcode_128(str1, 2, 80, 2))

        EP_Put(msg, MyH, BCMD_SetPosition(20, 2.5))
        str1 = "活動券"
        EP_Put(msg, MyH, str1)

        EP_Put(msg, MyH, BCMD_SetPosition(12, 35))
        str1 = "http://203.0.113.10/download/產品手冊文件"
        EP_Put(msg, MyH, BCMD_QRCode(str1, 6))

        '結束PageMode
        EP_Put(msg, MyH, BCMD_EndPageMode())
        ' The cut is sent after page mode has ended, so it happens after the buffered page has
        ' printed.
        EP_Put(msg, MyH, BCMD_CutPaper(5))

EXIT_PROC:
        On Error Resume Next
        EP_Close(msg, MyH)
        Exit Sub
PROC_ERR:
        ErrorProc("testPageMode_Click")
        Resume EXIT_PROC
        Resume Next
    End Sub

    ''' <summary>
    ''' Resets the printer, sends a raw byte command, then prints left-aligned notice text, a
    ''' barcode with its digits under it, feeds and cuts.
    ''' </summary>
    Private Sub cmdPrintPicTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPicTest.Click
        On Error GoTo PROC_ERR
        Dim MyH As IntPtr
        Dim str1 As String = ""
        Dim msg As String = "", strCmd As String
        Dim strPN As String
        Dim lresult As Boolean
        Dim bCmd() As Byte

        strPN = Me.cboPrinter.Text
        lresult = EP_Open(strPN, MyH, 9600, 0)

        If Not lresult Then
            msg = _T("無法開啟", "") & ":" & strPN
            MsgBox(msg)
            GoTo EXIT_PROC
        End If

        strCmd = Chr(27) & "@"     '取消上次設定
        EP_Put(strPN, MyH, strCmd)

        ' The 11-byte command is built as a Byte array and sent through EP_Put. This array differs
        ' from the one in cmdPrintTK48x32_Click only at index 8 (48 here, 32 there).
        ReDim bCmd(10)
        bCmd(0) = &H1D : bCmd(1) = &H28 : bCmd(2) = &H4C : bCmd(3) = 6
        bCmd(4) = 0 : bCmd(5) = 48 : bCmd(6) = 69 : bCmd(7) = 48 : bCmd(8) = 48
        bCmd(9) = 1 : bCmd(10) = 1
        EP_Put(strPN, MyH, bCmd)

        strCmd = ""
        ' ESC a 0 sets left alignment for the notice text. Each line ends in ESC_LF so it prints
        ' as soon as it arrives.
        strCmd = strCmd & Chr(27) & "a" & Chr(0)
        strCmd = strCmd & _T("", "") & ESC_LF
        strCmd = strCmd & _T("使用說明:", "") & ESC_LF
        strCmd = strCmd & _T("*生日蛋糕以原價抵扣, 恕無法與其他優惠合併使用", "") & ESC_LF
        strCmd = strCmd & _T("*優惠券汙損至無法辨識者無效", "") & ESC_LF
        strCmd = strCmd & _T("*本券無法兌現找零, 遺失不予補發", "") & ESC_LF
        strCmd = strCmd & _T("*單次消費使用, 不限定顆數, 折扣後當下回收", "") & ESC_LF
        strCmd = strCmd & _T("*本券使用期限至2018/12/31止", "") & ESC_LF
        strCmd = strCmd & _T("", "") & ESC_LF
        strCmd = strCmd & _T("客服專線: 05-5550100", "") & ESC_LF
        strCmd = strCmd & _T("", "") & ESC_LF
        EP_Put(strPN, MyH, strCmd)

        EP_Put(strPN, MyH, BCMD_SetAlign(1))
        str1 = "4712896078006"
        EP_Put(strPN, MyH, BCMD_Barcode_39(str1, 1, 80, 2))
        ' The barcode value is sent again as plain text, so the digits print beneath the bars
        ' under the alignment just set.
        EP_Put(strPN, MyH, str1)

        strCmd = ""
        ' ESC d 7 feeds seven lines so the printout clears the cutter, and ESC i then cuts.
        strCmd = strCmd & Chr(27) & "d" & Chr(7)
        strCmd = strCmd & Chr(27) & "i"
        EP_Put(strPN, MyH, strCmd)

EXIT_PROC:
        On Error Resume Next
        EP_Close(strPN, MyH)
        Exit Sub
PROC_ERR:
        ErrorProc("cmdPrintPicTest_Click")
        Resume EXIT_PROC
        Resume Next
    End Sub

    ''' <summary>
    ''' Runs two label routines one after the other on the printer selected in the combo box. An
    ''' error in the first one jumps to PROC_ERR and skips the second.
    ''' </summary>
    Private Sub cmdTSCLibTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTSCLibTest.Click
        On Error GoTo PROC_ERR
        Dim psPrinter As String

        psPrinter = cboPrinter.Text
        TSCLIB_Test(psPrinter)
        TSCLIB_QRCode(psPrinter)

EXIT_PROC:
        On Error Resume Next
        Exit Sub
PROC_ERR:
        ErrorProc("cmdTSCLibTest_Click")
        Resume EXIT_PROC
        Resume Next
    End Sub

    ''' <summary>
    ''' The label library calls must run in order: openport, setup, clearbuffer, then the drawing
    ''' commands, then printlabel. closeport in EXIT_PROC releases the port on every exit path.
    ''' </summary>
    Private Sub Test_TSCLIB_01(ByVal psPrinterName As String)
        On Error GoTo PROC_ERR
        Dim x As Object, y As Object
        Dim iCopies As Integer
        Dim sd As String

        openport(psPrinterName)

        setup("40", "30", "3", "10", "0", "1", "0")
        clearbuffer()

        ' The doubled quotes embed a quoted file name, so the raw command reads PUTBMP 70,
        ' 1,"1234.BMP".
        sd = "PUTBMP 70, 1,""1234.BMP"""
        sendcommand(sd)
        ' windowsfont draws text in a named Windows font at the given position. The later calls
        ' keep the same font and change only the coordinates, the height and the text.
        windowsfont(10, 65, 40, 0, 2, 0, "新細明體", "宮保雞丁")

        x = "123456789"    '條碼值

        barcode("10", "110", "93", "50", "0", "0", "1", "4", x)   '條碼

        y = "示範門市"
        windowsfont(10, 165, 25, 0, 2, 0, "新細明體", y)

        y = "02-5555-0100"
        windowsfont(10, 195, 25, 0, 2, 0, "新細明體", y)

        y = "$50"
        windowsfont(270, 65, 25, 0, 2, 0, "新細明體", y)

        iCopies = 1
        ' A single copy of the composed label is printed.
        printlabel("1", iCopies)

EXIT_PROC:
        On Error Resume Next
        closeport()
        Exit Sub
PROC_ERR:
        ErrorProc("TSCLIB_Test")
        Resume EXIT_PROC
        Resume Next
    End Sub

    Private Sub cmdSMTPpwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSMTPpwd.Click
    End Sub

    ''' <summary>
    ''' Follows the same sequence as cmdPrintPicTest_Click, but with a different byte at index 8 of
    ''' the raw command. It also records in sStep how far the routine got.
    ''' </summary>
    Private Sub cmdPrintTK48x32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintTK48x32.Click
        On Error GoTo PROC_ERR
        Dim MyH As IntPtr
        Dim msg As String = "", strCmd As String, sStep As String = ""
        Dim strPN As String
        Dim lresult As Boolean
        Dim bCmd() As Byte
        Dim sID As String = ""

        strPN = Me.cboPrinter.Text
        lresult = EP_Open(strPN, MyH, 9600, 0)

        If Not lresult Then
            msg = _T("無法開啟", "") & ":" & strPN
            MsgBox(msg)
            GoTo EXIT_PROC
        End If

        ' sStep is updated between stages so that the error report names the last stage reached.
        sStep = "01. Reset"
        strCmd = Chr(27) & "@"     '取消上次設定
        EP_Put(strPN, MyH, strCmd)

        ReDim bCmd(10)
        '1D 28 4C 06 00 30 45 30 20 01 01 >> GS ( L 6 0 48 69 48 32 01 01
        bCmd(0) = &H1D : bCmd(1) = &H28 : bCmd(2) = &H4C : bCmd(3) = 6
        bCmd(4) = 0
        bCmd(5) = 48 : bCmd(6) = 69 : bCmd(7) = 48
        bCmd(8) = 32 : bCmd(9) = 1 : bCmd(10) = 1
        EP_Put(strPN, MyH, bCmd)

        sStep = "02. Print 48x32"

        strCmd = ""
        strCmd = strCmd & Chr(27) & "a" & Chr(0)
        strCmd = strCmd & _T("", "") & ESC_LF
        strCmd = strCmd & _T("使用說明:", "") & ESC_LF
        strCmd = strCmd & _T("*生日蛋糕以原價抵扣, 恕無法與其他優惠合併使用", "") & ESC_LF
        strCmd = strCmd & _T("*優惠券汙損至無法辨識者無效", "") & ESC_LF
        strCmd = strCmd & _T("*本券無法兌現找零, 遺失不予補發", "") & ESC_LF
        strCmd = strCmd & _T("*單次消費使用, 不限定顆數, 折扣後當下回收", "") & ESC_LF
        strCmd = strCmd & _T("*本券使用期限至2018/12/31止", "") & ESC_LF
        strCmd = strCmd & _T("", "") & ESC_LF
        strCmd = strCmd & _T("客服專線: 05-5550100", "") & ESC_LF
        strCmd = strCmd & _T("", "") & ESC_LF
        EP_Put(strPN, MyH, strCmd)

        sStep = "03. after text"
        EP_Put(strPN, MyH, BCMD_SetAlign(1))
        sID = "4712896078006"
        EP_Put(strPN, MyH, BCMD_Barcode_39(sID, 1, 80, 2))
        EP_Put(strPN, MyH, sID)
        sStep = "04. after text"

        strCmd = ""
        strCmd = strCmd & Chr(27) & "d" & Chr(7)
        strCmd = strCmd & Chr(27) & "i"
        EP_Put(strPN, MyH, strCmd)
        sStep = "06.Done"

EXIT_PROC:
        On Error Resume Next
        EP_Close(strPN, MyH)
        Exit Sub
PROC_ERR:
        ' The step text is appended directly to the routine name, with no separator between them.
        ErrorProc("cmdPrintTK48x32_Click" & sStep)
        Resume EXIT_PROC
        Resume Next
    End Sub

    ''' <summary>
    ''' Works the same way as cmdUpdateAP7EXE_Click but starts in a different folder, offers no "All
    ''' files" filter and calls FTPUpdateBK35.
    ''' </summary>
    Private Sub cmdUpdateBK35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateBK35.Click
        On Error GoTo PROC_ERR

        Dim dlg As New OpenFileDialog
        dlg.DefaultExt = "exe"
        dlg.InitialDirectory = "c:\BK35\EXE"
        dlg.Filter = "EXE files|*.exe|DLL files|*.dll"
        dlg.Title = _T("請選擇要更新的檔案...", "")
        Dim sFileName As String
        Dim sName As String, strMsg As String
        Dim sPath As String

        If dlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            GoTo EXIT_PROC
        End If

        sFileName = dlg.FileName
        sName = GetFileName(sFileName)
        sPath = GetPath(sFileName)
        strMsg = _T("確定要更新程式:", "") & sFileName & "?"
        If MsgBox(strMsg, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            GoTo EXIT_PROC
        End If

        sender.visible = False
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        Pause(0.5)
        DoEvents()

        If Not FTPUpdateBK35(sName, sPath) Then
            GoTo EXIT_PROC
        Else
            strMsg = _T("更新程式", "") & ":" & sFileName
            txtP1.AppendText(strMsg & vbCrLf)
        End If

EXIT_PROC:
        On Error Resume Next
        Me.Cursor = Cursors.Default
        sender.visible = True
        Me.Enabled = True
        Exit Sub
PROC_ERR:
        ErrorProc("cmdUpdateBK35_Click")
        Resume EXIT_PROC
        Resume Next
    End Sub

    ''' <summary>
    ''' Fetches the address typed in txtTestSite and writes the raw response to the log. It then
    ''' shows the response with ESC_LF replaced by "/" and opens one message box for each line.
    ''' </summary>
    Private Sub cmdTestFlytechBM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTestFlytechBM.Click

        On Error GoTo PROC_ERR

        txtOut.Text = ""
        DoEvents()

        Dim html As String = CallHttp(txtTestSite.Text, "")

        WriteLog(html)
        ' An empty response gets a "no data" message. For a response such as "a", ESC_LF, "b",
        ' txtOut shows "a/b" and two message boxes appear.
        If html = "" Then
            html = "沒有讀到資料"
            MsgBox(html)
        ElseIf html <> "" Then
            Dim s As String() = html.Split(ESC_LF)
            txtOut.Text = Replace(html, ESC_LF, "/")
            For Each line As String In s
                MsgBox(line)
            Next
        End If

EXIT_PROC:
        On Error Resume Next
        Exit Sub
PROC_ERR:
        ErrorProc("ProcessName")
        Resume EXIT_PROC
        Resume Next
    End Sub

End Class
