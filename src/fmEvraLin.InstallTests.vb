' Installation and diagnostics page of the form: each button runs one check and writes its
' findings, line by line, into a text box, usually stopping at the first failed prerequisite. The
' checks cover FTP login and folder listings through FitsFTP, Startup-folder contents, local SQL
' Server database files and logins, INI-configured data sources of installed programs, generated
' .udl files, saved VB registry settings and a receipt-printer test slip. Most handlers share one
' error pattern: On Error GoTo L1 sends a runtime error to ErrorProc with the method name, then
' Resume L0 continues at a cleanup block that runs under On Error Resume Next. Option Compare Text
' makes =, Select Case and InStr ignore case unless a call passes CompareMethod.Binary.
Option Compare Text

Partial Public Class fmEvraLin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses txtFTP as server,user,folder[,param[,pass]], split on commas or, if there are none,
    ''' on slashes. Text with neither separator is taken as the server alone, with user and folder
    ''' both "store". For example "srv1,store,store" splits into three parts, so UBound is 2 and
    ''' param and password stay empty. With only two parts, index 2 is out of range and the error
    ''' handler takes over before any connection is made.
    ''' </summary>
    Private Sub cmdFTPPassive_Click(sender As Object, e As EventArgs) Handles cmdTestFTP.Click
        On Error GoTo L1
        Dim plFile As List(Of String), poFile As List(Of String)
        Dim oFTP As FitsFTP
        Dim sFTPServer As String
        Dim s As String = ""
        Dim sMsg As String = ""
        Dim sUser As String, sPass As String, sFolder As String
        Dim sParam As String
        Dim sFTPSetting() As String

        ' Switches to the second tab (the index is zero-based) before any output is written.
        tabPage.SelectedIndex = 1

        sParam = ""
        sPass = ""
        If InStr(txtFTP.Text, ",") > 0 Then
            sFTPSetting = Split(txtFTP.Text, ",")
            sFTPServer = sFTPSetting(0)
            sUser = sFTPSetting(1)
            sFolder = sFTPSetting(2)
            If UBound(sFTPSetting) >= 3 Then sParam = sFTPSetting(3)
            If UBound(sFTPSetting) >= 4 Then sPass = sFTPSetting(4)
        ElseIf InStr(txtFTP.Text, "/") > 0 Then
            sFTPSetting = Split(txtFTP.Text, "/")
            sFTPServer = sFTPSetting(0)
            sUser = sFTPSetting(1)
            sFolder = sFTPSetting(2)
            If UBound(sFTPSetting) >= 3 Then sParam = sFTPSetting(3)
            If UBound(sFTPSetting) >= 4 Then sPass = sFTPSetting(4)
        Else
            sFTPServer = txtFTP.Text
            sUser = "store"
            sFolder = "store"
            sParam = ""
            sPass = ""
        End If

        txtP1.Clear()

        ' A failed Open only writes a message; the cleanup at L0 still runs Close.
        oFTP = New FitsFTP(sFTPServer, sUser, sFolder, sParam, sPass)
        If oFTP.Open() = False Then
            sMsg = _T("FTP登入測試失敗", "")
            txtP1.AppendText(sMsg)
            txtP1.AppendText(vbCrLf)

        Else
            sMsg = _T("FTP登入OK", "") & "=>" & sUser
            txtP1.AppendText(sMsg)
            txtP1.AppendText(vbCrLf)
            txtP1.AppendText("=====================================================")
            txtP1.AppendText(vbCrLf)

            ' For this one server address the listing checks are replaced by an upload of
            ' MENU*.txt files through tagFansFTP.
            If sFTPServer = "203.0.113.214" Then
                tagFansFTP(oFTP)
            Else
                plFile = New List(Of String)
                ' The first listing counts files in the login directory.
                If oFTP.ListFile("*", plFile, "") = False Then
                    MsgBox("list files Error")
                Else
                    sMsg = _T("檔案總數:", "") & plFile.Count
                    txtP1.AppendText(sMsg)
                    txtP1.AppendText(vbCrLf)

                    ' Because Option Compare Text is on, "store" in any capitalisation reaches
                    ' these folder checks. A failed ChDir is only reported, and the listing after
                    ' it still runs in whichever directory is current.
                    If sUser = "store" Then
                        If oFTP.ChDir("/StoreDD") = False Then
                            sMsg = _T("上傳資料夾檢查錯誤:", "") & "StoreDD"
                        Else
                            sMsg = _T("上傳資料夾檢查OK:", "") & "StoreDD"
                        End If
                        txtP1.AppendText(sMsg)
                        txtP1.AppendText(vbCrLf)

                        If oFTP.ListFile("*", plFile, "") = False Then
                            MsgBox("list files Error")
                        Else
                            sMsg = _T("檔案總數:", "") & plFile.Count
                            txtP1.AppendText(sMsg)
                            txtP1.AppendText(vbCrLf)

                            If oFTP.ChDir("/Update") = False Then
                                sMsg = _T("下載資料夾檢查錯誤:", "") & "Update"
                            Else
                                sMsg = _T("下載資料夾檢查OK:", "") & "Update"
                            End If
                            txtP1.AppendText(sMsg)
                            txtP1.AppendText(vbCrLf)

                            poFile = New List(Of String)
                            If oFTP.ListFile("*", poFile, "") = False Then
                                MsgBox("list files Error")
                            Else
                                sMsg = _T("檔案總數:", "") & poFile.Count
                                txtP1.AppendText(sMsg)
                                txtP1.AppendText(vbCrLf)

                                oFTP.Close()
                            End If
                        End If
                    End If
                End If
            End If
        End If
' Cleanup runs after normal completion and after handled errors. If oFTP was never created, Close
' raises an error that Resume Next ignores.
L0:
        On Error Resume Next
        oFTP.Close()
        oFTP = Nothing

        Return
L1:
        ' ErrorProc receives the method name. Resume L0 then clears the error and continues at the
        ' cleanup block.
        ErrorProc("cmdFTPPassive_Click")
        Resume L0
        Resume Next
    End Sub

    ''' <summary>
    ''' Uploads every MENU*.txt file in a fixed local folder to the FTP session's current directory
    ''' under its own file name, echoing each local path first. The caller owns poFTP, and this
    ''' method neither opens nor closes it. If the folder is missing, only "No Dir:" is written and
    ''' nothing is sent.
    ''' </summary>
    Private Sub tagFansFTP(poFTP As FitsFTP)
        On Error GoTo L1
        Dim strPath As String
        Dim dirInfo As IO.DirectoryInfo
        Dim tUpLoadFile As IO.FileInfo
        Dim strUpLoadFile As String
        Dim s As String = ""

        Dim strFrom As String = ""

        strFrom = "D:\_ToDo\2tagFans"
        If DirExists(strFrom) = False Then
            s = "No Dir:"
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)
        Else
            strPath = ""
            dirInfo = New IO.DirectoryInfo(strFrom)
            For Each tUpLoadFile In dirInfo.GetFiles("MENU*.txt")
                strUpLoadFile = strFrom & "\" & tUpLoadFile.Name
                s = strUpLoadFile
                txtP1.AppendText(s)
                txtP1.AppendText(vbCrLf)
                ' On failure, the text after "Err:" is whatever PutFile leaves in s, which starts
                ' out as the local path.
                If poFTP.PutFile(strUpLoadFile, tUpLoadFile.Name, s) = False Then
                    txtP1.AppendText("Err:" & s)
                    txtP1.AppendText(vbCrLf)
                End If
            Next
        End If
L0:
        On Error Resume Next

        Return
L1:
        ErrorProc("tagFansFTP")
        Resume L0
        Resume Next
    End Sub

    ''' <summary>
    ''' Clears the output, prints the machine name and the version string from getNET_VERSION, and
    ''' lists the current user's Startup folder. It then runs CheckProg on the BKKPortSrv program.
    ''' </summary>
    Private Sub cmdCheckInstallAP_Click(sender As Object, e As EventArgs) Handles cmdCheckInstallAP.Click
        On Error GoTo L1
        Dim sInf As String
        Dim s As String = ""
        Dim sVer As String, sName As String
        Dim sRegStr As String = ""
        Dim sStartPath As String

        txtP1.Text = ""
        sInf = "============================================================="
        s = "主機名稱:" & System.Environment.MachineName

        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)

        sVer = getNET_VERSION()
        s = ".NET安裝檢查:" & sVer

        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)
        txtP1.AppendText(sInf)
        txtP1.AppendText(vbCrLf)

        sStartPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Startup)
        s = _T("檢查系統啟動程序", "")
        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)
        ' If the Startup folder does not exist its section is skipped, but CheckProg still runs.
        If DirExists(sStartPath) = True Then
            Dim sFile As String
            Dim aryAPFile() As String
            aryAPFile = IO.Directory.GetFiles(sStartPath)
            For Each sFile In aryAPFile
                ' Names are shown without extension. "desktop" (as from desktop.ini) is skipped,
                ' and Option Compare Text makes that match ignore case.
                sName = GetFileNameNoExt(sFile)
                Select Case sName
                    Case "desktop"
                    Case Else
                        txtP1.AppendText("  =>" & sName)
                        txtP1.AppendText(vbCrLf)
                End Select
            Next
            txtP1.AppendText(sInf)
            txtP1.AppendText(vbCrLf)
        End If

        CheckProg("C:\BKKPortSrv\BKKPortSrv", _T("送廚印表服務", ""))
L0:
        On Error Resume Next

        Return
L1:
        ErrorProc("cmdCheckInstallAP_Click")
        Resume L0
        Resume Next
    End Sub

    ''' <summary>
    ''' Returns True only if a SqlConnection built from psCntStr opens. The connection is held for
    ''' half a second after DoEvents and then closed. Any exception, such as a malformed string, a
    ''' refused login or an unreachable server, returns False without detail.
    ''' </summary>
    Private Function TestSQLConn(psCntStr) As Boolean
        Dim pcNwind As SqlClient.SqlConnection

        Try
            pcNwind = New SqlClient.SqlConnection(psCntStr)

            pcNwind.Open()
            DoEvents()
            Pause(0.5)
            pcNwind.Close()
        Catch ex As Exception
            TestSQLConn = False
            Exit Function
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Checks, in order, the SQLData folder, BK35Menu.mdf and bksql.mdf, stopping at the first
    ''' missing one via GoTo L0, so no connection test runs against an incomplete install. It then
    ''' tests logins against the SQL Server named after this machine, with passwords read from
    ''' EvraLin.ini beside the application.
    ''' </summary>
    Private Sub cmdSQLTest_Click(sender As Object, e As EventArgs) Handles cmdSQLTest.Click
        On Error GoTo L1
        Dim s As String = ""
        Dim sCnt As String
        Dim sMsg As String = ""
        Dim sInf As String

        sInf = "============================================================="

        txtP1.Text = ""
        If IO.Directory.Exists("C:\BK35\SQLData") = False Then
            s = "  !" & _T("資料夾:", "") & _T("SQLDATA未安裝", "")
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)
            GoTo L0
        End If
        s = _T("DB檔案檢查", "")
        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)
        If FileExists("C:\BK35\SQLDATA\BK35Menu.mdf") = False Then
            s = "  !" & _T("檔案:", "") & _T("C:\BK35\SQLDATA\BK35MENU.mdf未安裝", "")
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)
            GoTo L0
        End If
        s = "  *BK35MENU" & _T("檔案檢查OK", "")
        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)

        If FileExists("C:\BK35\SQLDATA\bksql.mdf") = False Then
            s = "  !" & _T("檔案:", "") & _T("C:\BK35\SQLDATA\BKSQL.mdf未安裝", "")
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)
            GoTo L0
        End If
        s = "  *BKSQL" & _T("檔案檢查OK", "")
        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)

        txtP1.AppendText(sInf)
        txtP1.AppendText(vbCrLf)

        ' The sa login is tested only when LLID equals "GB", compared without regard to case.
        If LLID = "GB" Then
            s = _T("sa帳號測試", "")
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)
            ' Connecting to master tests only the sa login itself, not a particular application
            ' database.
            sCnt = "Server=" & System.Environment.MachineName & ";Database=master;" & "User Id=sa;" & "Password=" & getIni(App.Path & "\EvraLin.ini", "SQL", "saPassword", "<sa-password>") & ";"

            If TestSQLConn(sCnt) = True Then
                s = "  *sa" & _T("帳號連線測試OK", "") & ""
            Else
                s = "  !sa" & _T("帳號連線測試失敗", "") & ""
            End If
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)
        End If

        s = _T("DB連接測試", "")
        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)

        ' Both database tests use the same idsa login and INI key; only the Database value
        ' differs.
        sCnt = "Server=" & System.Environment.MachineName & ";Database=BK35MENU;" & "User Id=idsa;" & "Password=" & getIni(App.Path & "\EvraLin.ini", "SQL", "idsaPassword", "<db-password>") & ";"

        If TestSQLConn(sCnt) = True Then
            s = "  *BK35MENU" & _T("權限數據庫連線測試OK", "") & ""
        Else
            s = "  !BK35MENU" & _T("權限數據庫連線測試失敗", "") & ""
        End If
        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)

        sCnt = "Server=" & System.Environment.MachineName & ";Database=BKSQL;" & "User Id=idsa;" & "Password=" & getIni(App.Path & "\EvraLin.ini", "SQL", "idsaPassword", "<db-password>") & ";"

        If TestSQLConn(sCnt) = True Then
            s = "  *BKSQL" & _T("交易數據庫連線測試OK", "") & ""
        Else
            s = "  !BKSQL" & _T("交易數據庫連線測試失敗", "") & ""
        End If
        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)
L0:
        On Error Resume Next

        Return
L1:
        ErrorProc("cmdSQLTest_Click")
        Resume L0
        Resume Next
    End Sub

    ''' <summary>
    ''' Verifies one installed program given by its path without extension. psProgPath &amp; ".exe"
    ''' must exist, then psProgPath &amp; ".ini", and then the data source read from that INI must
    ''' name this machine or be "(local)". Each failure writes a line starting with "!" and skips
    ''' the remaining checks; success writes a line starting with "*".
    ''' </summary>
    Private Sub CheckProg(psProgPath As String, psProgName As String)
        On Error GoTo L1
        Dim s As String = ""
        Dim sRegStr As String = ""
        Dim bRet As Boolean, sInfo As String
        Dim sExePath As String, sCodePath As String
        Dim sGCNT As String

        s = psProgName & _T("安裝檢查", "")

        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)

        bRet = False
        sExePath = psProgPath & ".exe"
        sCodePath = psProgPath & ".ini"

        If FileExists(sExePath) = False Then
            s = "  !" & _T("程式沒有安裝", "")
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)
            GoTo L0
        End If

        If FileExists(sCodePath) = False Then
            s = "  !" & _T("設定檔沒有安裝.", "")
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)
            GoTo L0
        End If

        ' Paths containing APClient (any case, due to Option Compare Text) or AutoFits (exact
        ' case, Binary compare) read DBSource directly. All other paths read GCNT and let
        ' getSQLDBSource resolve it. For example, C:\BNServ\BNServ matches neither and takes the
        ' GCNT route.
        If InStr(psProgPath, "APClient") > 0 Then
            sInfo = getIni(sCodePath, "PARAM", "DBSource")
        ElseIf InStr(psProgPath, "AutoFits", CompareMethod.Binary) > 0 Then
            sInfo = getIni(sCodePath, "PARAM", "DBSource")
        Else
            sGCNT = getIni(sCodePath, "PARAM", "GCNT")
            sInfo = getSQLDBSource(sGCNT)
        End If

        ' Case is folded on both sides, so "myhost" passes on a machine named MYHOST. Any other
        ' value is reported together with the expected machine name.
        If UCase(sInfo) <> UCase(System.Environment.MachineName) And LCase(sInfo) <> "(local)" Then
            s = "  !" & _T("INI設定錯誤:", "") & sInfo & _T("應改為", "") & "=>" & System.Environment.MachineName
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)
            GoTo L0
        End If

        s = "  *" & _T("檢查OK", "")
        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)
L0:
        On Error Resume Next

        Return
L1:
        ErrorProc("CheckProg")
        Resume L0
        Resume Next
    End Sub

    ''' <summary>
    ''' Checks the BNServ program and the D:\FTPDir folder tree. It then logs in to the FTP server
    ''' on this machine as store and counts *.jpg files in /menudata and /showdata. Both file lists
    ''' are printed only after the connection is closed, and any failure along the way jumps to L0,
    ''' so nothing after that point is printed.
    ''' </summary>
    Private Sub cmdAMOCFTP_Click(sender As Object, e As EventArgs) Handles cmdAMOCFTP.Click
        On Error GoTo L1
        Dim s As String = ""
        Dim sInf As String
        Dim sErr As String = ""
        Dim oFTP As FitsFTP
        Dim plFile As List(Of String)
        Dim psFile As List(Of String)
        Dim sMenu As String, sShow As String

        sInf = "============================================================="
        txtP1.Text = ""

        CheckProg("C:\BNServ\BNServ", _T("無線點餐通訊服務", ""))

        txtP1.AppendText(sInf)
        txtP1.AppendText(vbCrLf)
        s = _T("圖檔服務檢查", "")
        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)
        txtP1.AppendText(sInf)
        txtP1.AppendText(vbCrLf)

        ' Folders are checked parent first, and a missing folder stops the method before the FTP
        ' login.
        If IO.Directory.Exists("D:\FTPDir") = False Then
            sErr = _T("資料夾:", "") & _T("FTPDir未安裝", "")
            txtP1.AppendText(sErr)
            txtP1.AppendText(vbCrLf)
            GoTo L0
        End If
        sErr = "*FTPDir" & _T("檢查OK", "")
        txtP1.AppendText(sErr)
        txtP1.AppendText(vbCrLf)

        If IO.Directory.Exists("D:\FTPDir\MenuData") = False Then
            sErr = _T("資料夾:", "") & _T("MenuData未安裝", "")
            txtP1.AppendText(sErr)
            txtP1.AppendText(vbCrLf)
            GoTo L0
        End If
        sErr = "*MenuData" & _T("檢查OK", "")
        txtP1.AppendText(sErr)
        txtP1.AppendText(vbCrLf)

        If IO.Directory.Exists("D:\FTPDir\ShowData") = False Then
            sErr = "ShowData" & _T("ShowData未安裝", "")
            txtP1.AppendText(sErr)
            txtP1.AppendText(vbCrLf)
            GoTo L0
        End If
        sErr = "*ShowData" & _T("檢查OK", "")
        txtP1.AppendText(sErr)
        txtP1.AppendText(vbCrLf)
        txtP1.AppendText(sInf)
        txtP1.AppendText(vbCrLf)


        ' Uses the fixed user and folder "store" with an empty param and password, so only a
        ' locally running FTP server is tested.
        oFTP = New FitsFTP("127.0.0.1", "store", "store", "", "")
        If oFTP.Open() = False Then
            s = _T("本機FTP登入測試失敗", "")
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)
            GoTo L0
        End If
        s = _T("*本機FTP登入檢查OK", "")
        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)

        txtP1.AppendText(sInf)
        txtP1.AppendText(vbCrLf)
        If oFTP.ChDir("/menudata") = False Then
            MsgBox("menudata Error")
            GoTo L0
        End If

        plFile = New List(Of String)
        If oFTP.ListFile("*.jpg", plFile, "") = False Then
            MsgBox("list menudata Error")
            GoTo L0
        End If
        s = _T("單品圖檔總數:", "") & plFile.Count
        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)

        ' The session is closed and opened again before changing to /showdata, so the second ChDir
        ' starts from a fresh login rather than from /menudata.
        oFTP.Close()

        If oFTP.Open() = False Then
            s = _T("本機FTP登入測試失敗", "")
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)

            txtP1.AppendText(sInf)
            txtP1.AppendText(vbCrLf)

            GoTo L0
        End If

        If oFTP.ChDir("/showdata") = False Then
            MsgBox("showdata Error")
            GoTo L0
        End If

        psFile = New List(Of String)
        If oFTP.ListFile("*.jpg", psFile, "") = False Then
            MsgBox("list showdata Error")
            GoTo L0
        End If
        s = _T("展示圖檔總數:", "") & psFile.Count
        txtP1.AppendText(s)
        txtP1.AppendText(vbCrLf)

        txtP1.AppendText(sInf)
        txtP1.AppendText(vbCrLf)

        oFTP.Close()

        For Each sMenu In plFile
            s = _T("單品圖檔=>", "") & sMenu
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)
        Next

        txtP1.AppendText(sInf)
        txtP1.AppendText(vbCrLf)

        For Each sShow In psFile
            s = _T("展示圖檔=>", "") & sShow
            txtP1.AppendText(s)
            txtP1.AppendText(vbCrLf)
        Next

        txtP1.AppendText(sInf)
        txtP1.AppendText(vbCrLf)

' This Close may repeat the one above or act on an object that was never created; Resume Next
' absorbs any error from it.
L0:
        On Error Resume Next
        oFTP.Close()
        Return
L1:
        ErrorProc("cmdAMOCFTP_Click")
        Resume L0
        Resume Next
    End Sub

    ''' <summary>
    ''' Writes BK35Menu.udl and BKSQL.udl next to the application, each holding an SQLOLEDB
    ''' connection string for the idsa login against this machine. Each file is passed to
    ''' ShellAndWait in turn, and the second file is written only after the first call returns.
    ''' </summary>
    Private Sub cmdUDLTest_Click(sender As Object, e As EventArgs) Handles cmdUDLTest.Click
        On Error GoTo L1
        Dim s As String = ""
        Dim sMsg As String = ""
        Dim sUDLFile As String
        Dim sConn As String

        txtP1.Text = ""

        sConn = "Provider=SQLOLEDB.1;Persist Security Info=False;User ID=idsa;Password=" & getIni(App.Path & "\EvraLin.ini", "SQL", "idsaPassword", "<db-password>") & ";" & "Initial Catalog=BK35MENU;"
        sConn = sConn & "Data Source=" + System.Environment.MachineName

        ' The file is overwritten (append is False) and written as Unicode, which OLE DB data link
        ' files require. The [oledb] header and the comment line come before the connection
        ' string, as the .udl format expects.
        Using writer As New IO.StreamWriter(App.Path + "\BK35Menu.udl", False, System.Text.Encoding.Unicode)
            writer.WriteLine("[oledb]")
            writer.WriteLine("; Everything after this line is an OLE DB initstring")
            writer.WriteLine(sConn)
        End Using

        sUDLFile = "" & App.Path & "\BK35Menu.udl"
        ShellAndWait(sUDLFile, 1, 0)

        sConn = "Provider=SQLOLEDB.1;Persist Security Info=False;User ID=idsa;Password=" & getIni(App.Path & "\EvraLin.ini", "SQL", "idsaPassword", "<db-password>") & ";" & "Initial Catalog=BKSQL;"
        sConn = sConn & "Data Source=" + System.Environment.MachineName

        Using writer As New IO.StreamWriter(App.Path + "\BKSQL.udl", False, System.Text.Encoding.Unicode)
            writer.WriteLine("[oledb]")
            writer.WriteLine("; Everything after this line is an OLE DB initstring")
            writer.WriteLine(sConn)
        End Using

        sUDLFile = "" & App.Path & "\BKSQL.udl"
        ShellAndWait(sUDLFile, 1, 0)

L0:
        On Error Resume Next

        Return
L1:
        ErrorProc("cmdUDLTest_Click")
        Resume L0
        Resume Next
    End Sub

    Private Sub txtPort_TextChanged(sender As Object, e As EventArgs) Handles txtPort.TextChanged

    End Sub

    Private Sub lblPort_Click(sender As Object, e As EventArgs) Handles lblPort.Click

    End Sub

    ''' <summary>
    ''' Reads the registry area used by VB's SaveSetting under the current user and writes one line
    ''' per stored value into txtP4, as application,section,name,value. A missing root key leaves
    ''' pcReg as Nothing, so the first GetSubKeyNames call raises an error that ErrorProc handles.
    ''' </summary>
    Private Sub cmdViewReg_Click(sender As Object, e As EventArgs) Handles cmdViewReg.Click
        On Error GoTo L1
        Dim pcReg As Microsoft.Win32.RegistryKey
        Dim sMsg As String
        Dim sList As String = ""

        pcReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\", False)

        txtP4.Clear()

        Dim apKeyDir As String
        Dim apSubKeyDir As Microsoft.Win32.RegistryKey
        Dim apKeys() As String
        Dim apSubKeys() As String
        Dim apWrk As String

        Dim apSubKeyEntries() As String
        Dim apSubKeyEntry As String

        Dim apKeyEntryVals As Microsoft.Win32.RegistryKey

        apKeys = pcReg.GetSubKeyNames()
        ' List and enum all application keys 
        For Each apKeyDir In apKeys
            ' ID_KIT is compared case-insensitively under Option Compare Text, and its values are
            ' never read.
            If apKeyDir <> "ID_KIT" Then
                ' Extract application key/Section
                apSubKeyDir = pcReg.OpenSubKey(apKeyDir)
                ' Extract application all subkey entries into array 
                apSubKeys = apSubKeyDir.GetSubKeyNames()
                For Each apSubKeyEntry In apSubKeys
                    ' Each section key is closed after its values are read, and each application
                    ' key after its sections, so handles are not held across iterations.
                    apKeyEntryVals = apSubKeyDir.OpenSubKey(apSubKeyEntry)
                    ' Extract value name for every entry
                    apSubKeyEntries = apKeyEntryVals.GetValueNames()
                    For Each apWrk In apSubKeyEntries
                        ' GetValue returns an Object that & turns into text. For example, a value
                        ' Port=9100 in section Comm of application Pos appears as
                        ' "Pos,Comm,Port,9100".
                        sMsg = apKeyDir & "," & apSubKeyEntry & "," & apWrk & "," & apKeyEntryVals.GetValue(apWrk)
                        txtP4.AppendText(sMsg)
                        txtP4.AppendText(vbCrLf)
                        sList = sList & sMsg & vbCrLf
                    Next
                    apKeyEntryVals.Close()
                Next
                apSubKeyDir.Close()
            End If

        Next
L0:
        On Error Resume Next
        pcReg.Close()
        Return
L1:
        ErrorProc("cmdViewReg_Click")
        Resume L0
        Resume Next
    End Sub

    Private Sub cmdINIFile_Click(sender As Object, e As EventArgs) Handles cmdINIFile.Click
        On Error GoTo L1
        Dim sIniPath As String = "C:\"


        ' FilterIndex is one-based, so 1 selects the INI filter. OpenTxtFile is called only when
        ' the user confirms with OK.
        OpenFileDialog1.InitialDirectory = sIniPath
        OpenFileDialog1.Filter = "INI files |*.ini|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.FileName = ""

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK _
              Then
            OpenTxtFile(OpenFileDialog1.FileName)
        End If
L0:
        On Error Resume Next

        Return
L1:
        ErrorProc("cmdINIFile_Click")
        Resume L0
        Resume Next
    End Sub

    ''' <summary>
    ''' Passes the per-user and all-users Startup folder paths to Process.Start, then shows the user
    ''' name without its domain part.
    ''' </summary>
    Private Sub cmdOpenStartUp_Click(sender As Object, e As EventArgs) Handles cmdOpenStartUp.Click
        On Error GoTo L1
        Dim spath, sMsg As String
        spath = System.Environment.GetFolderPath(Environment.SpecialFolder.Startup)
        '開啟目前使用者的開始功能表 C:\Documents and Settings\User\「開始」功能表\程式集\Startup。
        Process.Start(spath)

        spath = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup)
        Process.Start(spath)

        Dim sName As String

        sName = InStr(My.User.Name, "\")
        sName = Mid$(My.User.Name, InStr(My.User.Name, "\") + 1)
        txtP0.AppendText(_T("User名稱:", "") & sName)

        sMsg = _T("開啟所有用戶及", "") & sName & _T("的啟動資料夾", "")
        lblMsg.Text = sMsg
L0:
        On Error Resume Next

        Return
L1:
        ErrorProc("cmdOpenStartUp_Click")
        Resume L0
        Resume Next
    End Sub

    ''' <summary>
    ''' Passes the fixed backup folder to Process.Start. A failure there is routed to ErrorProc.
    ''' </summary>
    Private Sub cmdOpenBakPath_Click(sender As Object, e As EventArgs) Handles cmdOpenBakPath.Click
        On Error GoTo L1
        Dim sFolder As String

        sFolder = "D:\BK35_SD"

        Process.Start(sFolder)
L0:
        On Error Resume Next

        Return
L1:
        ErrorProc("cmdOpenBakPath_Click")
        Resume L0
        Resume Next
    End Sub

    ''' <summary>
    ''' Works the same way as the backup-folder button, for C:\BK35.
    ''' </summary>
    Private Sub cmdOpenBK35_Click(sender As Object, e As EventArgs) Handles cmdOpenBK35.Click
        On Error GoTo L1
        Dim sFolder As String

        sFolder = "C:\BK35"

        Process.Start(sFolder)
L0:
        On Error Resume Next

        Return
L1:
        ErrorProc("cmdOpenBK35_Click")
        Resume L0
        Resume Next
    End Sub

    ''' <summary>
    ''' Starts Control.exe, the Windows Control Panel. There is no error handler here, so a failure
    ''' from Process.Start is not passed to ErrorProc.
    ''' </summary>
    Private Sub cmdControl_Click(sender As Object, e As EventArgs) Handles cmdControl.Click
        Dim sExe As String

        sExe = "Control.exe"
        Process.Start(sExe)
    End Sub

    ''' <summary>
    ''' Prints a test slip to the port named in cboPrinter. The slip has a centred rule, a QR code
    ''' and its text, left-aligned ruler lines for checking line width and CJK output, then a feed
    ''' and a cut. The handle filled by EP_Open is used by every EP_Put and closed at L0, which also
    ''' runs when the open failed.
    ''' </summary>
    Private Sub cmdTestTM_Click(sender As Object, e As EventArgs) Handles cmdTestTM.Click
        Dim hPrinter As IntPtr
        On Error GoTo L1
        Dim sErr As String = ""
        Dim sCodePort As String = "", sBuff As String = ""

        sCodePort = cboPrinter.Text
        If EP_Open(sCodePort, hPrinter, 9600, 0) = False Then
            sErr = _T("無法開啟", "") & ":" & sCodePort
            MsgBox(sErr)
            GoTo L0
        End If

        ' ESC @ resets the printer, so settings from an earlier job do not carry over.
        sBuff = Chr(27) & "@"
        EP_Put(sCodePort, hPrinter, sBuff)

        sBuff = ""
        ' ESC a 1 centres the following lines until the ESC a 0 further down.
        sBuff = Chr(27) & "a" & Chr(1)
        sBuff = sBuff & "------------------------------" & vbLf
        sBuff = sBuff & vbCrLf
        EP_Put(sCodePort, hPrinter, sBuff)

        'ESC_QRCode 是舊資料格式,中文有問題
        'ESC_QRCode_UTF8 用中文參數造UTF8字串
        Dim sQRInf As String
        ' The same text is printed again as plain text under the QR code, so the two can be
        ' compared.
        sQRInf = "http://203.0.113.37:3030/index.html/testpage/subpage2?店名=範例餐廳&tblid=外51桌-1&PassCode="
        EP_Put(sCodePort, hPrinter, EPSON_TM.ESC_QRCode_UTF8(50, 4, 49, sQRInf))


        sBuff = vbLf
        sBuff = sBuff & vbLf
        sBuff = sBuff & sQRInf & vbLf

        sBuff = sBuff & "------------------------------" & vbLf
        sBuff = sBuff & vbCrLf
        EP_Put(sCodePort, hPrinter, sBuff)

        sBuff = ""
        sBuff = sBuff & Chr(27) & "a" & Chr(0) '還原回靠左
        sBuff = sBuff & _T("EP_出單指令測試", "") & vbLf
        sBuff = sBuff & _T("===========================30", "") & vbLf
        ' The digits mark columns in tens, with A, B and C at columns 11, 20 and 30, so where the
        ' line wraps shows how many characters the paper fits.
        sBuff = sBuff & _T("1234567890A23456789B123456789C123456789", "") & vbLf
        sBuff = sBuff & _T("=====================================40", "") & vbLf
        sBuff = sBuff & _T("中文顯示  一二三四五", "") & vbLf
        sBuff = sBuff & _T("=======================================1234567890", "") & vbLf
        EP_Put(sCodePort, hPrinter, sBuff)

        sBuff = ""
        ' ESC d 9 feeds nine lines, then ESC i cuts the paper.
        sBuff = sBuff & Chr(27) & "d" & Chr(9)
        sBuff = sBuff & Chr(27) & "i"
        EP_Put(sCodePort, hPrinter, sBuff)

L0:
        On Error Resume Next

        EP_Close(sCodePort, hPrinter)
        Return
L1:
        ErrorProc("cmdTestTM_Click")
        Resume L0
        Resume Next
    End Sub

    ''' <summary>
    ''' Clears txtVNC_ID for the on-screen keypad. Each digit button below appends one character and
    ''' returns focus to the box, with any error ignored via Resume Next.
    ''' </summary>
    Private Sub cmdNumClear_Click(sender As Object, e As EventArgs) Handles cmdNumClear.Click
        On Error Resume Next
        txtVNC_ID.Text = ""
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum0_Click(sender As Object, e As EventArgs) Handles cmdNum0.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "0"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum1_Click(sender As Object, e As EventArgs) Handles cmdNum1.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "1"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum2_Click(sender As Object, e As EventArgs) Handles cmdNum2.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "2"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum3_Click(sender As Object, e As EventArgs) Handles cmdNum3.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "3"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum4_Click(sender As Object, e As EventArgs) Handles cmdNum4.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "4"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum5_Click(sender As Object, e As EventArgs) Handles cmdNum5.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "5"
        txtVNC_ID.Focus()
    End Sub

    Private Sub cmdNum6_Click(sender As Object, e As EventArgs) Handles cmdNum6.Click
        On Error Resume Next
        txtVNC_ID.Text = txtVNC_ID.Text & "6"
        txtVNC_ID.Focus()
    End Sub

End Class
