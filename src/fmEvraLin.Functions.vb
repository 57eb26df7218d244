Option Compare Text
Imports System.IO
Imports System.ServiceProcess
Imports System.Data
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text
Imports System.Security.AccessControl
Imports Microsoft.Win32
Partial Public Class fmEvraLin
    Inherits System.Windows.Forms.Form

  #Region "local function"
  ''' <summary>
  ''' Resolves the name and returns the first address the lookup yields, in whatever order DNS gives
  ''' them, so it may be IPv4 or IPv6. On a failed lookup the error is reported and an empty string
  ''' is returned.
  ''' </summary>
  Public Function getDomainIP(ByVal psFQDN As String) As String
    On Error GoTo ErrorHandler
    Dim lsIP As String = ""
    Dim hostEntry() As IPAddress
    hostEntry = Dns.GetHostAddresses(psFQDN)
    Dim i As IPAddress
    Dim sMsg As String = ""
    For Each i In hostEntry
      lsIP = i.ToString
      Exit For
    Next
ExitHere:
    On Error Resume Next
    Return lsIP
ErrorHandler:
    ErrorProc("getDomainIP")
    Resume ExitHere
  End Function

  Public Function getAnyDeskID() As String
    On Error GoTo ErrorHandler
    Dim lsAnyDeskID As String = ""
    ' The machine-wide config is tried first. The per-user copy under roaming application data is
    ' read only when the machine-wide one is absent. With neither present the result is empty.
    Dim sConfigFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "AnyDesk\System.conf")
    If FileExists(sConfigFile) = False Then
      sConfigFile = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "AnyDesk\System.conf")
    End If
    If FileExists(sConfigFile) = False Then GoTo ExitHere
    Dim sLines As List(Of String) = New List(Of String)
    Dim objReader As StreamReader
    objReader = New StreamReader(sConfigFile, System.Text.Encoding.Default)
    Dim sData As String
    Do While objReader.EndOfStream = False
      sData = objReader.ReadLine()
      ' The 12-character key is matched at the start of the line, without regard to case because
      ' of Option Compare Text. Mid from position 14 skips the one separator character after the
      ' key, so a line of the form key, separator, value yields just the value.
      If Mid(sData, 1, 12) = "ad.anynet.id" Then
        lsAnyDeskID = Mid(sData, 14)
        objReader.Close()
        Exit Do
      End If
    Loop
    objReader.Close()

ExitHere:
    On Error Resume Next
    Return lsAnyDeskID
ErrorHandler:
    ErrorProc("getAnyDeskID")
    Resume ExitHere
  End Function

  Public Function getTeamViewerID() As String
    On Error GoTo ErrorHandler
    Dim lsTVID As String = ""
    Dim rkTV As Microsoft.Win32.RegistryKey
    ' On a 64-bit system the WOW6432Node path is opened, so the value comes from the 32-bit
    ' registry view.
    If System.Environment.Is64BitOperatingSystem Then
      rkTV = Registry.LocalMachine.OpenSubKey("Software\\WOW6432Node\\TeamViewer")
    Else
      rkTV = Registry.LocalMachine.OpenSubKey("Software\\TeamViewer")
    End If
    If rkTV IsNot Nothing Then lsTVID = Trim(rkTV.GetValue("ClientID"))
    ' The log file is read only when the registry gave no ID.
    If lsTVID = "" Then
      Dim sFile As String
      sFile = "C:\Users\Administrator\AppData\Roaming\TeamViewer\TeamViewer12_Logfile.log"
      If FileExists(sFile) Then
        lsTVID = ReadTV12LogID(sFile)
      End If
    End If
    lsTVID = Trim(lsTVID)
ExitHere:
    On Error Resume Next
    ' Runs under Resume Next, so the close is passed over when no key was opened.
    rkTV.Close()
    Return lsTVID
ErrorHandler:
    ErrorSave("getTeamViewerID", "")
    Resume ExitHere
  End Function

  ''' <summary>
  ''' Returns the text after the registration marker on the first line that contains it, up to the
  ''' first comma. A file without the marker gives an empty string.
  ''' </summary>
  Private Function ReadTV12LogID(ByVal psTV12LogFile As String) As String
    On Error GoTo ErrorHandler
    Dim lsLine As String = ""
    Dim lnIndex As Integer
    Dim lsID As String = ""
    Dim lsResult As String = ""
    Dim arrStr As String()
    lsID = ""
    lsResult = ""
    Dim objReader As StreamReader
    objReader = New StreamReader(psTV12LogFile, System.Text.Encoding.UTF8)
    Dim sData As String
    Do While objReader.EndOfStream = False
      lsLine = objReader.ReadLine()
      lnIndex = lsLine.IndexOf("Register successful: ClientID")
      If lnIndex > 0 Then
        ' IndexOf is zero-based and Mid is one-based, and the marker is 29 characters long. A
        ' marker at index 10 makes Mid start at position 41, which skips the marker and one
        ' further character.
        lsLine = Mid(lsLine, lnIndex + 31)
        arrStr = lsLine.Split(",")
        lsID = arrStr(0)
        Exit Do
      End If
    Loop
    lsResult = lsID
ExitHere:
    On Error Resume Next
    objReader.Close()
    Return lsResult
ErrorHandler:
    ErrorSave("ReadTV12LogID", "")
    Resume ExitHere
  End Function

  Private Sub cmdTMTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTMTest.Click
    On Error GoTo ErrorHandler
    Dim erMsg As String = ""
    Dim lsTmp As String = ""
    erMsg = CheckPrinterError("BPT3")
    MsgBox(erMsg)
    ' Three-byte query sent by EP_Talk. The single reply byte comes back in reply.
    Dim query(2) As Byte
    query(0) = &H10
    query(1) = &H4
    query(2) = 1
    Dim reply(0) As Byte
    reply(0) = &H0
    Dim ba As BitArray
    Dim sNbit(7) As String
    Dim i As Integer
    If EP_Talk("192.168.1.61", Nothing, query, reply, erMsg) Then
      MsgBox("OK:" & HexDumpA(reply, 10, " "))
      ' BitArray numbers bit 0 as the lowest bit of the byte. The concatenation below therefore
      ' lists the lowest bit first. A reply of 0x12 gives
      ' "FalseTrueFalseFalseTrueFalseFalseFalse".
      ba = New BitArray(reply)
      ba.Get(3)
      sNbit(0) = ba.Get(0).ToString
      sNbit(1) = ba.Get(1).ToString
      sNbit(2) = ba.Get(2).ToString
      sNbit(3) = ba.Get(3).ToString
      sNbit(4) = ba.Get(4).ToString
      sNbit(5) = ba.Get(5).ToString
      sNbit(6) = ba.Get(6).ToString
      sNbit(7) = ba.Get(7).ToString
      erMsg = String.Concat(sNbit)
      MsgBox(erMsg)
    Else
      MsgBox(erMsg)
    End If

ExitHere:
    On Error Resume Next
    Exit Sub
ErrorHandler:
    ErrorProc("cmdTMTest_Click")
    Resume ExitHere
  End Sub
  ''' <summary>
  ''' Returns True only when the port opens, both status reads return at least one byte and neither
  ''' tested bit is set. Every failure is logged and gives False, and the port is closed on every
  ''' exit.
  ''' </summary>
  Public Function CheckEPSONStatus(ByVal pvInvPrintPort As String) As Boolean
    On Error GoTo ErrorHandler
    Dim llRetry As Boolean = False
    Dim liLastByte As Byte() 'ReadByte
    Dim pnPort As IntPtr
    Dim lsMsg As String
    ' The prefix check uses UCase, so "com1" and "lpt1" are accepted as well. Any other prefix is
    ' rejected before the port is opened.
    If UCase(Mid(pvInvPrintPort, 1, 3)) = "COM" Then
    Else
      Dim lsResult As String = ""
    End If
    Dim liDataLen As Integer
    If UCase(Mid(pvInvPrintPort, 1, 3)) = "COM" Then
    Else
      If UCase(Mid(pvInvPrintPort, 1, 3)) = "LPT" Then
      Else
        lsMsg = _T("只支援 COM/LPT 連接埠:", "") & pvInvPrintPort
        WriteLog("CheckEPSONStatus:" & lsMsg)
        GoTo ExitHere
      End If
    End If
    If PortOpen(pvInvPrintPort, pnPort, 9600, 0, 1000, 8) = False Then
      lsMsg = _T("無法開啟連接埠:", "") & pvInvPrintPort
      WriteLog("CheckEPSONStatus:" & lsMsg)
      GoTo ExitHere
    End If
    Call DoEvents()
    ' ReDim gives four elements, one more than the three bytes the read asks for.
    ReDim liLastByte(3)
    liDataLen = 0
    Dim sSend As String
    sSend = Chr(16) & Chr(4) '傳送的字串
    PortPut(pnPort, sSend)
    Call Pause(0.1)
    If PortRead(pnPort, liLastByte, 3, liDataLen) = False Then
      lsMsg = _T("連接埠無法讀取:", "") & pvInvPrintPort
      WriteLog("CheckEPSONStatus:" & lsMsg)
      GoTo ExitHere
    End If
    ' A read that succeeds but returns no bytes is treated as no response and gives False.
    If liDataLen < 1 Then
      lsMsg = _T("連接埠無回應", "")
      WriteLog("CheckEPSONStatus:" & lsMsg)
      GoTo ExitHere
    Else
      If GetBit(liLastByte(0), 3) = 1 Then
        lsMsg = _T("Printer OffLine", "") & Hex(liLastByte(0))
        WriteLog("CheckEPSONStatus:" & lsMsg)
        GoTo ExitHere
      End If
    End If
    ' The second exchange sends an empty string and reads one byte. It then tests a different bit
    ' of the first byte.
    sSend = "" '傳送的字串
    PortPut(pnPort, sSend)
    Call Pause(0.1)
    If PortRead(pnPort, liLastByte, 1, liDataLen) = False Then
      lsMsg = _T("xxxxxx:", "") & pvInvPrintPort
      WriteLog("CheckEPSONStatus:" & lsMsg)
      GoTo ExitHere
    End If
    If liDataLen < 1 Then
      lsMsg = _T("連接埠無回應", "")
      WriteLog("CheckEPSONStatus:" & lsMsg)
      GoTo ExitHere
    Else
      If GetBit(liLastByte(0), 5) = 1 Then
        lsMsg = _T("Printer OffLine", "") & Hex(liLastByte(0))
        WriteLog("CheckEPSONStatus:" & lsMsg)
        GoTo ExitHere
      End If
    End If
    llRetry = True

ExitHere:
    On Error Resume Next
    Call PortClose(pnPort)
    Return llRetry

ErrorHandler:
    ErrorSave("CheckEPSONStatus", "")
    Resume ExitHere
  End Function

  ''' <summary>
  ''' Supports only the listed type names. Any other type is logged and gives False. A low-paper or
  ''' out-of-paper state also gives False, so callers get True only for a printer with no flagged
  ''' paper condition.
  ''' </summary>
  Public Function CheckPrinterStatus(ByVal pvInvPrintType As String, ByVal pvInvPrintPort As String) As Boolean
    On Error GoTo ErrorHandler
    Dim llRetry As Boolean = False
    Dim liLastByte As Byte() 'ReadByte
    Dim pnPort As IntPtr
    Dim lsMsg As String
    If UCase(Mid(pvInvPrintPort, 1, 3)) = "COM" Then
    Else
      Dim lsResult As String = ""
    End If
    Dim liDataLen As Integer
    If UCase(Mid(pvInvPrintPort, 1, 3)) = "COM" Then
    Else
      If UCase(Mid(pvInvPrintPort, 1, 3)) = "LPT" Then
      Else
        lsMsg = _T("只支援 COM/LPT 連接埠:", "") & pvInvPrintPort
        WriteLog("CheckPrinterStatus:" & lsMsg)
        GoTo ExitHere
      End If
    End If
    If PortOpen(pvInvPrintPort, pnPort, 9600, 0, 1000, 8) = False Then
      lsMsg = _T("無法開啟連接埠:", "") & pvInvPrintPort
      WriteLog("CheckPrinterStatus:" & lsMsg)
      GoTo ExitHere
    End If
    Call DoEvents()
    Select Case pvInvPrintType
      Case "RP420", "DAYEH", "FE", "CF", "T70E2"
        Dim sSend As String
        sSend = Chr(16) & Chr(4) & Chr(4) '傳送的字串
        PortPut(pnPort, sSend)
        Call Pause(0.1)
        ReDim liLastByte(3)
        liDataLen = 0
        If PortRead(pnPort, liLastByte, 3, liDataLen) = False Then
          lsMsg = _T("連接埠無法讀取:", "") & pvInvPrintPort
          WriteLog("CheckPrinterStatus:" & lsMsg)
          GoTo ExitHere
        End If
        If liDataLen < 1 Then
          lsMsg = _T("連接埠無回應", "")
          WriteLog("CheckPrinterStatus:" & lsMsg)
          GoTo ExitHere
        Else
          ' Each condition needs both of its bits set. Hex appends the byte without a prefix, so a
          ' status of 12 is logged as "C".
          If GetBit(liLastByte(0), 2) = 1 And GetBit(liLastByte(0), 3) = 1 Then
            lsMsg = _T("紙張即將用完", "") & Hex(liLastByte(0))
            WriteLog("CheckPrinterStatus:" & lsMsg)
            GoTo ExitHere
          End If
          If GetBit(liLastByte(0), 5) = 1 And GetBit(liLastByte(0), 6) = 1 Then
            lsMsg = _T("缺紙", "") & Hex(liLastByte(0))
            WriteLog("CheckPrinterStatus:" & lsMsg)
            GoTo ExitHere
          End If
        End If
      ' Unsupported types still open and close the port before returning False.
      Case Else
        lsMsg = _T("不支援此型別" & pvInvPrintType, "")
        WriteLog("CheckPrinterStatus:" & lsMsg)
        GoTo ExitHere
    End Select
    llRetry = True

ExitHere:
    On Error Resume Next
    Call PortClose(pnPort)
    Return llRetry

ErrorHandler:
    ErrorSave("CheckPrinterStatus", "")
    Resume ExitHere
  End Function

  ''' <summary>
  ''' Uses the first interface in the order the system lists them. PhysicalAddress.ToString gives
  ''' the hex digits without separators. There is no handler here, so an exception from the lookup
  ''' reaches the caller.
  ''' </summary>
  Public Function getMacAddress() As String
    Dim nics As System.Net.NetworkInformation.NetworkInterface()
    nics = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
    Dim mac As System.Net.NetworkInformation.PhysicalAddress
    mac = nics(0).GetPhysicalAddress()
    Return mac.ToString
  End Function

  ''' <summary>
  ''' Unlike getDomainIP, this returns only the first IPv4 address. When the host has only IPv6
  ''' addresses, or the lookup fails, the result is empty.
  ''' </summary>
  Private Function getIP(ByVal psHostName As String) As String
    On Error GoTo ErrorHandler
    '#8549
    Dim lsIP As String = ""
    Dim hEntry As System.Net.IPHostEntry
    hEntry = System.Net.Dns.GetHostEntry(psHostName)
    'Next, grab address we want from the hEntry
    For Each sIP As System.Net.IPAddress In hEntry.AddressList
      ' The Return inside the loop leaves at once with the first IPv4 match, so ExitHere is
      ' reached only when there is no match.
      If sIP.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
        lsIP = sIP.ToString()
        Return lsIP
      End If
    Next
    '#8549 end

ExitHere:
    On Error Resume Next
    Return lsIP

ErrorHandler:
    ErrorSave("getIP", "")
    Resume ExitHere
  End Function

#End Region

End Class
