Option Compare Text

Imports System.IO.Ports
Imports Microsoft.Win32

''' <summary>
''' Process, registry, port and machine helpers shared by the forms.
''' </summary>
Public Module bmSystem

    ''' <summary>Starts a program with its parameters; pnStyle 0 hides its window.</summary>
    Public Sub StartProg(ByVal psExe As String, ByVal psParam As String, Optional ByVal pnStyle As Integer = 1)
        Dim loInfo As New ProcessStartInfo(psExe, psParam)
        If pnStyle = 0 Then loInfo.WindowStyle = ProcessWindowStyle.Hidden
        Process.Start(loInfo)
    End Sub

    ''' <summary>
    ''' Opens a document through its file association and waits for it to close; pnTimeout in
    ''' milliseconds, 0 for no limit.
    ''' </summary>
    Public Sub ShellAndWait(ByVal psFile As String, ByVal poStyle As AppWinStyle, ByVal pnTimeout As Integer)
        Dim loInfo As New ProcessStartInfo(psFile)
        loInfo.UseShellExecute = True
        If poStyle = AppWinStyle.Hide Then loInfo.WindowStyle = ProcessWindowStyle.Hidden
        Using loProc As Process = Process.Start(loInfo)
            If loProc Is Nothing Then Exit Sub
            If pnTimeout > 0 Then loProc.WaitForExit(pnTimeout) Else loProc.WaitForExit()
        End Using
    End Sub

    ''' <summary>Runs psCmd through cmd /c without a window and returns what it printed.</summary>
    Public Function CmdRunRead(ByVal psCmd As String) As String
        Dim loInfo As New ProcessStartInfo("cmd", "/c " & psCmd)
        loInfo.UseShellExecute = False
        loInfo.CreateNoWindow = True
        loInfo.RedirectStandardOutput = True
        Using loProc As Process = Process.Start(loInfo)
            Dim lsOut As String = loProc.StandardOutput.ReadToEnd()
            loProc.WaitForExit()
            Return lsOut
        End Using
    End Function

    ''' <summary>
    ''' The running processes named psName, without ".exe" ("winvnc"); mono names a native process
    ''' by its whole path, so the name is taken after the last folder.
    ''' </summary>
    Private Function ProcessesNamed(ByVal psName As String) As List(Of Process)
        Dim loFound As New List(Of Process)
        For Each loProc As Process In Process.GetProcesses()
            Try
                If IO.Path.GetFileName(loProc.ProcessName) = psName Then loFound.Add(loProc)
            Catch ex As Exception
            End Try
        Next
        Return loFound
    End Function

    Public Function IsProcessRunning(ByVal psName As String) As Boolean
        Return ProcessesNamed(psName).Count > 0
    End Function

    Public Sub KillProcessFS(ByVal psName As String)
        For Each loProc As Process In ProcessesNamed(psName)
            Try
                loProc.Kill()
                loProc.WaitForExit(3000)
            Catch ex As Exception
                ErrorSave("KillProcessFS", psName & ":" & ex.Message)
            End Try
        Next
    End Sub

    Public Function GetComputerName() As String
        Return Environment.MachineName
    End Function

    ''' <summary>
    ''' The local printers as the registry holds them, a line each with their settings; "" when
    ''' the registry can't be read.
    ''' </summary>
    Public Function GetLocalPrinters() As String
        Try
            Dim lsAll As String = ""
            Using loKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\Print\Printers", False)
                For Each lsName As String In loKey.GetSubKeyNames()
                    Using loPrinter As RegistryKey = loKey.OpenSubKey(lsName)
                        lsAll = lsAll & lsName & " =>"
                        For Each lsValue As String In loPrinter.GetValueNames()
                            lsAll = lsAll & " " & lsValue & "=" & CStr(loPrinter.GetValue(lsValue))
                        Next
                        lsAll = lsAll & vbCrLf
                    End Using
                Next
            End Using
            Return lsAll
        Catch ex As Exception
            ErrorSave("GetLocalPrinters", ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>The .NET Framework versions that the registry lists as installed.</summary>
    Public Function getNET_VERSION() As String
        Dim lsVer As String = ""
        Using loNDP As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP", False)
            If loNDP Is Nothing Then Return ""
            For Each lsName As String In loNDP.GetSubKeyNames()
                If LeftFS(lsName, 1) <> "v" Then Continue For
                Using loKey As RegistryKey = loNDP.OpenSubKey(lsName)
                    If loKey.GetValue("Version") IsNot Nothing Then
                        lsVer = lsVer & " " & CStr(loKey.GetValue("Version"))
                    Else
                        For Each lsSub As String In loKey.GetSubKeyNames()
                            Dim loVer As Object = loKey.OpenSubKey(lsSub).GetValue("Version")
                            If loVer IsNot Nothing Then lsVer = lsVer & " " & CStr(loVer)
                        Next
                    End If
                End Using
            Next
        End Using
        Return Trim(lsVer)
    End Function

    ''' <summary>The data source (server) of a connection string, "" when it names none.</summary>
    Public Function getSQLDBSource(ByVal psGCNT As String) As String
        Try
            Dim loBuilder As New Common.DbConnectionStringBuilder
            loBuilder.ConnectionString = psGCNT
            For Each lsKey As String In {"Data Source", "Server", "Address", "Addr", "Network Address"}
                If loBuilder.ContainsKey(lsKey) Then Return CStr(loBuilder(lsKey))
            Next
        Catch ex As Exception
            ErrorSave("getSQLDBSource", ex.Message)
        End Try
        Return ""
    End Function

    ''' <summary>Opens and closes the serial port; False when it can't be opened.</summary>
    Public Function ResetComPort(ByVal psPort As String, ByVal pnBaud As Integer) As Boolean
        Try
            Using loPort As New SerialPort(psPort, pnBaud)
                loPort.Open()
                loPort.Close()
            End Using
            Return True
        Catch ex As Exception
            ErrorSave("ResetComPort", psPort & ":" & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends DLE EOT 1 (printer status) and puts the reply byte into psMsg; False with the reason
    ''' in psMsg when the port fails or the printer doesn't answer.
    ''' </summary>
    Public Function EpsonPrinterStatus(ByVal psPort As String, ByRef psMsg As String) As Boolean
        Try
            Using loPort As New SerialPort(psPort, 9600)
                loPort.ReadTimeout = 2000
                loPort.Open()
                loPort.Write(New Byte() {&H10, &H4, &H1}, 0, 3)
                psMsg = "&H" & Hex(loPort.ReadByte())
                loPort.Close()
            End Using
            Return True
        Catch ex As Exception
            psMsg = psPort & ":" & ex.Message
            Return False
        End Try
    End Function

End Module
