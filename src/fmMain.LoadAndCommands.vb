Option Compare Text

Imports System.IO

Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

    Private Sub fmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        initForm()
    End Sub

    ''' <summary>
    ''' Writes this computer's name, IPv4 address and MAC address into txtP0, and keeps the first
    ''' three parts of the address in msIPHead for cmdRounter.
    ''' </summary>
    Private Sub InitCheck()
        On Error GoTo EH
        Dim lsName As String = GetComputerName()
        Dim lsIP As String = getIP(lsName)

        txtP0.AppendText(_T("主機名稱") & ":" & lsName & vbCrLf)
        txtP0.AppendText("IP:" & lsIP & vbCrLf)
        txtP0.AppendText("MAC:" & getMacAddress() & vbCrLf)
        msIPHead = LeftFS(lsIP, InStrRev(lsIP, ".") - 1)

EX:
        On Error Resume Next
        Exit Sub
EH:
        Call ErrorProc("InitCheck")
        Resume EX
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFile.Click
        On Error GoTo ErrHandler
        Dim sInitDir As String

        sInitDir = "C:\BK35\LOG"

        OpenFileDialog1.InitialDirectory = sInitDir
        OpenFileDialog1.Filter = "Log/Err files |*.log;*.Err;*.txt|Text files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""

        If (OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            OpenTxtFile(OpenFileDialog1.FileName)
        End If

EndProc:
        On Error Resume Next
        Exit Sub

ErrHandler:
        ErrorProc("cmdFile_Click")
        Resume EndProc
    End Sub

    ''' <summary>
    ''' Runs txtCMD through cmd into txtP2. "ResetComPort COMn" and "EpsonPrinterStatus COMn", which
    ''' cmd can't run, go to the serial port here.
    ''' </summary>
    Private Sub cmdRun_Click(sender As Object, e As EventArgs) Handles cmdRun.Click
        Dim sMsg As String = Nothing
        On Error GoTo ErrHandler
        Dim sPort As String
        txtP2.Clear()
        Me.Cursor = Cursors.WaitCursor
        If UCase(LeftFS(txtCMD.Text, 12)) = "RESETCOMPORT" Then
            sPort = Mid(txtCMD.Text, 14)
            If Not ResetComPort(sPort, 9600) Then
                sMsg = "ResetComPort Error: " & sPort
                MsgBox(sMsg, MsgBoxStyle.OkOnly)
            Else
                sMsg = "ResetComPort OK!"
            End If
            txtP2.AppendText(sMsg)
        ElseIf UCase(LeftFS(txtCMD.Text, 18)) = "EPSONPRINTERSTATUS" Then
            sPort = Mid(txtCMD.Text, 20)
            If Not EpsonPrinterStatus(sPort, sMsg) Then
                MsgBox(sMsg, MsgBoxStyle.OkOnly)
            Else
                sMsg = "EpsonPrinterStatus OK:" & sMsg
            End If
            txtP2.AppendText(sMsg)
        Else
            txtP2.AppendText(CmdRunRead(txtCMD.Text))
        End If

EndProc:
        On Error Resume Next
        Me.Cursor = Cursors.Default
        Exit Sub

ErrHandler:
        ErrorProc("cmdRun_Click")
        Resume EndProc
    End Sub

    Private Sub lstCMD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCMD.SelectedIndexChanged
        txtCMD.Text = lstCMD.Text
    End Sub

    ''' <summary>
    ''' Fetches the newest exe from the FTP host's /Update folder (the login as cmdTestFTP takes it
    ''' from txtFTP), puts it in place of the running one and starts it.
    ''' </summary>
    Private Sub cmdUpdateExe_Click(sender As Object, e As EventArgs) Handles cmdUpdateExe.Click
        On Error GoTo EH
        Dim FTP As FitsFTP
        Dim lsMsg As String = ""
        Dim lsExe As String = IO.Path.Combine(App.Path, App.EXEName & ".exe")
        Dim lsPart() As String = Split(txtFTP.Text & ",store,store", ",")

        Me.Cursor = Cursors.WaitCursor
        FTP = New FitsFTP(lsPart(0), lsPart(1), lsPart(2), "", "")
        If Not (FTP.Open() AndAlso FTP.ChDir("/Update") AndAlso FTP.GetFile(App.EXEName & ".exe", lsExe & ".new", lsMsg)) Then
            MsgBox(_T("自我更新失敗") & ":" & lsPart(0) & "/Update " & lsMsg)
            GoTo EX
        End If
        FTP.Close()

        ' A running exe can be renamed but not overwritten.
        If FileExists(lsExe & ".old") Then File.Delete(lsExe & ".old")
        File.Move(lsExe, lsExe & ".old")
        File.Move(lsExe & ".new", lsExe)
        WriteLog("UpdateExe:" & lsExe)
        Process.Start(lsExe)
        Me.Close()

EX:
        On Error Resume Next
        Me.Cursor = Cursors.Default
        Exit Sub
EH:
        Call ErrorProc("cmdUpdateExe_Click")
        Resume EX
    End Sub

    Private Sub lblProgID_Click(sender As Object, e As EventArgs) Handles lblProgID.Click
        DisplblMsg(lblMsg, "Ver:" & App.Version & " " & App.UpdateDate, 0)
    End Sub

    ''' <summary>The chosen log opens at once; cmdViewFile, which does it, stays hidden.</summary>
    Private Sub cboLog_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboLog.SelectedIndexChanged
        cmdViewFile_Click(sender, e)
    End Sub

    Private Sub lblTitle_Click(sender As Object, e As EventArgs) Handles lblTitle.Click

    End Sub

    Private Sub txtCMD_TextChanged(sender As Object, e As EventArgs) Handles txtCMD.TextChanged

    End Sub

    Private Sub txtP0_TextChanged(sender As Object, e As EventArgs) Handles txtP0.TextChanged

    End Sub

    Private Sub txtP2_TextChanged(sender As Object, e As EventArgs) Handles txtP2.TextChanged

    End Sub

End Class
