Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Net.Mail

Imports System.Linq

Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

    Private Sub lblMode_DoubleClick(sender As Object, e As EventArgs) Handles lblMode.DoubleClick
        On Error GoTo ErrHandler
        Dim lsMsg As String = ""
        If FileExists(gERRFile) Then
            OpenTxtFile(gERRFile)
        Else
            lsMsg = _T("沒找到檔案:", "") & gERRFile
            DisplblMsg(lblMsg, lsMsg, 0)
        End If
ExitSub:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("lblMode_DoubleClick")
        GoTo ExitSub
        Resume Next  '錯誤測試用
    End Sub

    Private Sub cmdInstallVNCservice_Click(sender As System.Object, e As System.EventArgs) Handles cmdInstallVNCservice.Click
        On Error GoTo ErrHandler
        Dim lsVNC As String
        Dim lsMsg As String = ""
        Dim lsTemp As String
        Dim lsRepeater As String
        lsTemp = ""
        If txtVNC_ID.Text.Length < 1 Then
            lsMsg = _T("必需輸入服務ID", "")
            MsgBox(lsMsg)
        ElseIf txtVNC_ID.Text.Length > 10 Then
            lsMsg = _T("winvnc服務ID需為10碼以內", "")
            MsgBox(lsMsg)
        ElseIf Not IsNumeric(txtVNC_ID.Text) Then
            lsMsg = _T("winvnc服務ID需全部為數字", "")
            MsgBox(lsMsg)
        Else
            lsMsg = _T("確定要安裝winvnc服務?", "")
            lsMsg = lsMsg & vbCrLf & _T("若本機有裝過UltraVNC server, 要先移除服務!", "")
            If LLID = "GB" Then
                lsMsg = lsMsg & vbCrLf & _T("程序(UltraVNC Server=>Remove WinVNC Service)", "")
            Else
                lsMsg = lsMsg & vbCrLf & _T("程式集(UltraVNC Server=>Remove WinVNC Service)", "")
            End If
            '已VNC_ID(10碼), 輸入到VNC參數畫面, 改寫UltraVNC.ini, 再安裝VNC服務
            If MsgBox(lsMsg, vbYesNo + vbDefaultButton2) = vbNo Then GoTo ExitSub
            cmdInstallVNCservice.Visible = False
            DoEvents()

            '檢查winvnc是否在執行中, 已執行中要先結束程序再執行此程序
            If IsProcessRunning("winvnc") Then
                If MsgBox(_T("winvnc服務正在執行中, 要移除嗎", ""), vbYesNo + vbDefaultButton2) = vbNo Then GoTo ExitSub
                VNCremoveService()
            End If

            lsRepeater = txtRepeater.Text

            lsVNC = txtVNC_ID.Text

            '寫入, Debug用
            putIni(App.Path & "\EvraLin.ini", "PARAM", "Repeater", lsRepeater)
            putIni(App.Path & "\EvraLin.ini", "PARAM", "ID", lsVNC)

            '這行不能斷
            lsTemp = " -autoreconnect ID:" & lsVNC & " -connect " & lsRepeater & ":5600 "
            '改寫UltraVNC.ini
            putIni(App.Path & "\VNCP\ultravnc.ini", "admin", "service_commandline", lsTemp)

            VNCinstallService()
            lsMsg = "ID=" & lsVNC & vbCrLf & "Repeater=" & lsRepeater
            lsMsg = lsMsg & vbCrLf & App.Path & "\VNCP\winvnc.exe服務安裝完成"
            MsgBox(lsMsg)
            Pause(1)
        End If
ExitSub:
        On Error Resume Next
        cmdInstallVNCservice.Visible = True
        Exit Sub
ErrHandler:
        ErrorProc("cmdInstallVNCservice_Click")
        GoTo ExitSub
        Resume Next
    End Sub

    Private Sub cmdRemoveVNCService_Click(sender As System.Object, e As System.EventArgs) Handles cmdRemoveVNCService.Click
        On Error GoTo ErrHandler
        Dim lsMsg As String = ""
        cmdRemoveVNCService.Visible = False
        DoEvents()
        VNCremoveService()
        lsMsg = App.Path & "\VNCP\winvnc.exe服務移除"
        MsgBox(lsMsg)
ExitSub:
        On Error Resume Next
        cmdRemoveVNCService.Visible = True
        Exit Sub
ErrHandler:
        ErrorProc("cmdRemoveVNCService_Click")
        GoTo ExitSub
        Resume Next  '錯誤測試用
    End Sub

    Private Sub cmdBack_Click(sender As System.Object, e As System.EventArgs) Handles cmdBack.Click
        On Error Resume Next
        txtVNC_ID.Text = LeftFS(txtVNC_ID.Text, txtVNC_ID.TextLength - 1)
        txtVNC_ID.Focus()
    End Sub

    Private Sub lblTitle_DoubleClick(sender As Object, e As EventArgs) Handles lblTitle.DoubleClick
        On Error Resume Next
        cmdConnectCust.Visible = True
        cmdSelect.Visible = True
    End Sub

    Private Sub cmdPrinterReg_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrinterReg.Click
        On Error GoTo ErrHandler
        Dim lsReg As String
        txtP4.Text = ""
        lsReg = GetLocalPrinters()
        If lsReg = "" Then
            DisplblMsg(lblMsg, _T("查詢登錄檔錯誤", ""), 0)
        Else
            txtP4.Text = lsReg
        End If
ExitSub:
        On Error Resume Next
        cmdRemoveVNCService.Visible = True
        Exit Sub
ErrHandler:
        ErrorProc("cmdPrinterReg_Click")
        GoTo ExitSub
        Resume Next
    End Sub

    Private Sub cmdTestMail_Click(sender As Object, e As EventArgs) Handles cmdTestMail.Click
        On Error GoTo ErrHandler

        Dim toMail As String
        Dim fromMail As String
        Dim csPwd As String
        Dim csSubj As String
        Dim csMsg As String
        Dim csAttFile As String

        sender.visible = False
        DoEvents()

        fromMail = txtSMTPLogin.Text
        csPwd = txtSMTPpwd.Text
        toMail = "mail.test@mail.example"
        csSubj = _T("AutoMail", "") & " " & Format(Date.Today, "yyyy-MM-dd")
        csMsg = _T("傳送測試內文, 中文一行", "")
        csAttFile = txtAttachFile.Text
        If bmFitsFTP.SendSMTP(fromMail, csPwd, toMail, csSubj, csMsg, csAttFile, "") Then
            MsgBox("SendSMTP OK:" & toMail)
        Else
            MsgBox("SendSMTP Fail!")
            GoTo ExitSub
        End If

ExitSub:
        On Error Resume Next
        sender.visible = True
        Exit Sub
ErrHandler:
        ErrorProc("cmdTestMail_Click")
        GoTo ExitSub
        Resume Next

    End Sub

    Private Sub cmdSetSMTP_Click(sender As Object, e As EventArgs) Handles cmdSetSMTP.Click
        On Error GoTo ErrHandler
        Dim lsVal As String
        lsVal = InputBox("input SMTP Server Type")
        txtSMTPLogin.Text = lsVal

ExitSub:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("cmdSetSMTP_Click")
        GoTo ExitSub
        Resume Next   'test
    End Sub

    Private Sub cmdAttachFile_Click(sender As Object, e As EventArgs) Handles cmdAttachFile.Click
        On Error GoTo ErrHandler
        Dim lsVal As String

        lsVal = "C:\"
        OpenFileDialog1.InitialDirectory = lsVal
        OpenFileDialog1.Filter = "INI files |*.ini|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtAttachFile.Text = OpenFileDialog1.FileName
        End If

ExitSub:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("cmdAttachFile_Clicktxt")
        GoTo ExitSub
        Resume Next   'test
    End Sub

    Private Sub cmdPrintTest2_Click(sender As Object, e As EventArgs) Handles cmdPrintTest2.Click
        On Error GoTo ErrHandler

        Dim lsPrinter As String
        Dim hOutput As IntPtr
        Dim lsTemp As String
        Dim lList As List(Of String)

        lsPrinter = cboPrinter.Text

        lList = New List(Of String)

        lsTemp = Chr(27) & "@"                      '//初始化
        lList.Add(lsTemp)

        lsTemp = Chr(27) & "a" & Chr(0)             '//設定向左對齊
        lList.Add(lsTemp)
        lsTemp = "111111111111111111111" & vbCrLf
        lList.Add(lsTemp)
        lsTemp = "222222222222222222222" & vbCrLf
        lList.Add(lsTemp)
        lsTemp = "333333333333333333333" & vbCrLf
        lList.Add(lsTemp)
        lsTemp = "444444444444444444444" & vbCrLf
        lList.Add(lsTemp)
        lsTemp = "555555555555555555555" & vbCrLf
        lList.Add(lsTemp)
        lsTemp = "666666666666666666666" & vbCrLf
        lList.Add(lsTemp)
        lsTemp = "777777777777777777777" & vbCrLf
        lList.Add(lsTemp)

        lsTemp = "-------" & _T("中文一二三", "") & "--------" & vbCrLf
        lList.Add(lsTemp)

        lsTemp = Chr(27) & "d" & Chr(9)             '//走紙9行 
        lList.Add(lsTemp)
        lsTemp = Chr(27) & "i"                      '//切紙 
        lList.Add(lsTemp)

        EP_Open(lsPrinter, hOutput, 9600, 0)

        For Each s As String In lList

            EP_Put(lsPrinter, hOutput, s)

        Next

ExitSub:
        On Error Resume Next
        EP_Close(lsPrinter, hOutput)
        Exit Sub

ErrHandler:
        ErrorProc("cmdPrintTest2_Click")
        GoTo ExitSub
        Resume Next
    End Sub

    Private Sub cmdPrtName_Click(sender As Object, e As EventArgs) Handles cmdPrtName.Click
        On Error GoTo ErrHandler

        Dim objRegKeyPrinters As Microsoft.Win32.RegistryKey

        Dim lsPrinter As String
        Dim lsKeys As String()

        'REGEDIT :HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Control\Print\Printers\
        objRegKeyPrinters = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Print\Printers\")
        cboPrinter.Items.Clear()
        lsKeys = objRegKeyPrinters.GetSubKeyNames()
        objRegKeyPrinters.Close()

        For Each lsPrinter In lsKeys   ' 走訪所有Key 
            cboPrinter.Items.Add(lsPrinter)
        Next
        cboPrinter.DroppedDown = True

ExitSub:
        On Error Resume Next
        Exit Sub

ErrHandler:
        ErrorProc("cmdPrtName_Click")
        GoTo ExitSub
        Resume Next
    End Sub

    Private Sub cmdLoadBin_Click(sender As Object, e As EventArgs) Handles cmdLoadBin.Click
        On Error GoTo ErrHandler

        Dim lsFile As String
        Dim lsRes As String
        Dim lsInfo As String
        Dim hOutput As IntPtr
        Dim lsPrinter As String
        Dim lbData As Byte()

        With New OpenFileDialog
            .InitialDirectory = App.Path
            .Filter = "BIN files (*.BIN)|*.Bin|All files (*.*)|*.*"
            .RestoreDirectory = True

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                lsFile = .FileName
            Else
                GoTo ExitSub
            End If
        End With

        lsRes = ""
        lsInfo = ""

        lsPrinter = cboPrinter.Text

        If Not EP_Open(lsPrinter, hOutput, 9600, 0) Then
            lsRes = _T("無法開啟", "") & ":" & lsPrinter
            MsgBox(lsRes)
            GoTo ExitSub
        End If

        lsInfo = Chr(27) & "@"                      '//初始化
        EP_Put(lsPrinter, hOutput, lsInfo)

        If Not FileExists(lsFile) Then
            MsgBox(_T("沒有找到檔案:", "") & lsFile)
            GoTo ExitSub
        End If
        'read the bytes from the file 
        lbData = File.ReadAllBytes(lsFile)

        EP_Put(lsPrinter, hOutput, lbData)

        lsInfo = ""

        lsInfo = lsInfo & Chr(27) & "d" & Chr(5)             '//走紙5行 
        lsInfo = lsInfo & Chr(27) & "i"                      '//切紙 
        EP_Put(lsPrinter, hOutput, lsInfo)

ExitSub:
        On Error Resume Next
        EP_Close(lsPrinter, hOutput)
        Exit Sub

ErrHandler:
        ErrorProc("cmdLoadBin_Click")
        GoTo ExitSub
        Resume Next
    End Sub

    Private Sub cmdSetPort_Click(sender As Object, e As EventArgs) Handles cmdSetPort.Click
        On Error GoTo ErrHandler
        'JPOS設定用
        Dim lsPort As String

        If frmANumKey.ShowInput(lsPort, "") = False Then GoTo ExitSub
        cboPrinter.Text = lsPort

ExitSub:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("cmdSetPort_Click")
        GoTo ExitSub
        Resume Next

    End Sub

    Private Sub cmdSetIP_Click(sender As Object, e As EventArgs) Handles cmdSetIP.Click
        On Error GoTo ErrHandler
        'JPOS設定用
        Dim lsIP As String

        If frmNumKey.ShowInput(lsIP, "", "") = False Then GoTo ExitSub
        cboPrinter.Text = lsIP

ExitSub:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("cmdSetIP_Click")
        GoTo ExitSub
        Resume Next
    End Sub

    Private Sub cmdInvETest_Click(sender As Object, e As EventArgs) Handles cmdInvETest.Click
        On Error GoTo ErrHandler
        Call Test_T70E2(cboPrinter.Text)
ExitSub:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("cmdInvETest_Click")
        GoTo ExitSub
        Resume Next
    End Sub

    Public Sub Test_T70E2(ByVal psPrinter As String)
        On Error GoTo ErrHandler

        Dim lsInfo As String
        Dim hOutput As IntPtr
        Dim lsTemp As String
        Dim lsPrinter As String
        Dim lsBarCode As String
        Dim lsQrCode As String

        lsInfo = ""
        lsPrinter = psPrinter
        If Not EP_Open(lsPrinter, hOutput, 9600, 0) Then
            lsTemp = _T("無法開啟", "") & ":" & lsPrinter
            MsgBox(lsTemp)
            GoTo ExitSub
        End If

        lsTemp = Chr(27) & "@"                      '//初始化
        EP_Put(lsPrinter, hOutput, lsTemp)

        Dim lsTaxID As String = ""
        EP_Put(lsPrinter, hOutput, ESC_PageSet_CMD(52, 74.5, 0))
        EP_Put(lsPrinter, hOutput, Print_NV_Data(1.45, 0, 32, 32, 1, 1, 0, 0, 8))
        lsTemp = " 電子發票證明聯"
        EP_Put(lsPrinter, hOutput, ESC_Prn_CMD(3.5, 1, 0, 1, 1, 1, 0, lsTemp))
        lsTemp = "  " & 2000 & "年" & "01-02" & "月"
        EP_Put(lsPrinter, hOutput, ESC_Prn_CMD(5.3, 1, 0, 1, 1, 1, 0, lsTemp))
        lsTemp = "AA" & "-" & "88880001"
        EP_Put(lsPrinter, hOutput, ESC_Prn_CMD(7, 1, 0, 1, 1, 2, 0, lsTemp))
        lsTemp = "2000" & "-" & "01" & "-" & "01" & " " & "12:00:00" & " " & "測試"
        EP_Put(lsPrinter, hOutput, ESC_Prn_CMD(8, 1, 0, 1, 0, 0, 0, lsTemp))
        lsInfo = "隨機碼:" & "9999" & FixLenRight("總計:" & 9999, 22)
        EP_Put(lsPrinter, hOutput, ESC_Prn_CMD(9, 1, 0, 1, 0, 0, 0, lsInfo))

        lsInfo = "賣方:" & RightFS(lsTaxID, 8)
        EP_Put(lsPrinter, hOutput, ESC_Prn_CMD(10, 1, 0, 1, 0, 0, 0, lsInfo))
        ''144*32 BarCode
        lsBarCode = "200001AA888800019999"
        EP_Put(lsPrinter, hOutput, ESC_Locate_Bar_CMD(11, 4))
        EP_Put(lsPrinter, hOutput, ESC_Barcode_CMD(0, 0, 50, 1, 69, lsBarCode))
        ''26*26*2 QrCode
        lsQrCode = "AM65800801101041850970000301800003280000000007053786+Jx3FFp7HtLQp7HtLHKDVLQHtLHKHKDVLQ=============="
        EP_Put(lsPrinter, hOutput, ESC_Locate_QR_CMD(13, 4))
        EP_Put(lsPrinter, hOutput, ESC_QRCode_CMD(50, 4, 48, lsQrCode))
        EP_Put(lsPrinter, hOutput, ESC_Locate_QR_CMD(13, 20))
        EP_Put(lsPrinter, hOutput, ESC_QRCode_CMD(50, 4, 48, lsQrCode))

        '這行不能變小
        lsTemp = "** 退貨請憑紙本電子發票正本辦理 **"
        EP_Put(lsPrinter, hOutput, ESC_Prn_CMD(18.8, 1, 0, 1, 0, 0, 0, lsTemp))
        lsTemp = _T("店代號", "") & "(001)" & _T(" 帳單:", "") & _T("000101-001 測試用", "")
        EP_Put(lsPrinter, hOutput, ESC_Prn_CMD(19.7, 1, 0, 1, 0, 0, 0, lsTemp))
        EP_Put(lsPrinter, hOutput, vbFormFeed)  'OFF
        EP_Put(lsPrinter, hOutput, ESC_CutPaper_CMD(66, 0))

ExitSub:
        On Error Resume Next
        EP_Close(lsPrinter, hOutput)
        Exit Sub

ErrHandler:
        ErrorProc("Test_T70E2")
        GoTo ExitSub
        Resume Next
    End Sub

End Class
