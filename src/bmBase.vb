Option Compare Text

Imports System.IO
Imports System.Text

''' <summary>
''' Text, file, INI, log and message helpers shared by the forms.
''' </summary>
Public Module bmBase

    ''' <summary>"GB" under a zh-CN culture, else "" (set by fmMain.initForm).</summary>
    Public LLID As String = ""
    Public gINIFile As String = ""
    Public gLOGFile As String = ""
    Public gERRFile As String = ""

    ''' <summary>
    ''' Every UI string passes here. Under LLID "GB" it is turned into Simplified Chinese; where the
    ''' system can't convert, the text stays as it is.
    ''' </summary>
    Public Function _T(ByVal psText As String, Optional ByVal psKey As String = "") As String
        If LLID <> "GB" Then Return psText
        Try
            Return StrConv(psText, VbStrConv.SimplifiedChinese)
        Catch ex As Exception
            Return psText
        End Try
    End Function

    Public Sub ErrorSave(ByVal psProc As String, ByVal psMsg As String)
        Dim lsLine As String = Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & psProc & " Err:" & Err.Number & " " & Err.Description & " " & psMsg
        Try
            WriteText(lsLine, gERRFile)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ErrorProc(ByVal psProc As String)
        Dim lsMsg As String = psProc & vbCrLf & Err.Number & ":" & Err.Description
        ErrorSave(psProc, "")
        MsgBox(lsMsg, MsgBoxStyle.Exclamation)
    End Sub

    Public Sub WriteLog(ByVal psMsg As String)
        Try
            WriteText(Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & psMsg, gLOGFile)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Appends psText as a line; an empty psText only creates the file.
    ''' </summary>
    Public Sub WriteText(ByVal psText As String, ByVal psFile As String, Optional ByVal poEncoding As Encoding = Nothing)
        If poEncoding Is Nothing Then poEncoding = Encoding.Default
        If psText = "" Then
            File.AppendAllText(psFile, "", poEncoding)
        Else
            File.AppendAllText(psFile, psText & vbCrLf, poEncoding)
        End If
    End Sub

    ''' <summary>
    ''' The value of psKey in [psSection] of a Windows INI file, psDefault when absent. Names are
    ''' matched without regard to case (Option Compare Text).
    ''' </summary>
    Public Function getIni(ByVal psFile As String, ByVal psSection As String, ByVal psKey As String, Optional ByVal psDefault As String = "") As String
        If Not FileExists(psFile) Then Return psDefault
        Dim lbIn As Boolean = False
        For Each lsLine As String In File.ReadAllLines(psFile, Encoding.Default)
            Dim lsTrim As String = Trim(lsLine)
            If LeftFS(lsTrim, 1) = "[" Then
                lbIn = (lsTrim = "[" & psSection & "]")
            ElseIf lbIn And InStr(lsTrim, "=") > 0 Then
                If Trim(Left(lsTrim, InStr(lsTrim, "=") - 1)) = psKey Then Return Trim(Mid(lsTrim, InStr(lsTrim, "=") + 1))
            End If
        Next
        Return psDefault
    End Function

    ''' <summary>
    ''' Sets psKey in [psSection], adding the key or the section where missing; the rest of the file
    ''' is kept.
    ''' </summary>
    Public Sub putIni(ByVal psFile As String, ByVal psSection As String, ByVal psKey As String, ByVal psValue As String)
        Dim lLines As New List(Of String)
        If FileExists(psFile) Then lLines.AddRange(File.ReadAllLines(psFile, Encoding.Default))
        Dim lnSection As Integer = -1
        Dim lnLast As Integer = -1
        For i As Integer = 0 To lLines.Count - 1
            Dim lsTrim As String = Trim(lLines(i))
            If LeftFS(lsTrim, 1) = "[" Then
                If lnSection >= 0 Then Exit For
                If lsTrim = "[" & psSection & "]" Then lnSection = i : lnLast = i
            ElseIf lnSection >= 0 Then
                If InStr(lsTrim, "=") > 0 AndAlso Trim(Left(lsTrim, InStr(lsTrim, "=") - 1)) = psKey Then
                    lLines(i) = psKey & "=" & psValue
                    File.WriteAllLines(psFile, lLines, Encoding.Default)
                    Exit Sub
                End If
                If lsTrim <> "" Then lnLast = i
            End If
        Next
        If lnSection < 0 Then
            lLines.Add("[" & psSection & "]")
            lLines.Add(psKey & "=" & psValue)
        Else
            lLines.Insert(lnLast + 1, psKey & "=" & psValue)
        End If
        File.WriteAllLines(psFile, lLines, Encoding.Default)
    End Sub

    Public Function FileExists(ByVal psPath As String) As Boolean
        Return File.Exists(psPath)
    End Function

    Public Function DirExists(ByVal psPath As String) As Boolean
        Return Directory.Exists(psPath)
    End Function

    Public Function GetFileNameNoExt(ByVal psPath As String) As String
        Return Path.GetFileNameWithoutExtension(psPath)
    End Function

    ''' <summary>Left that never fails: Nothing or a count below one gives "".</summary>
    Public Function LeftFS(ByVal ps As String, ByVal pn As Integer) As String
        If ps Is Nothing Or pn < 1 Then Return ""
        Return Left(ps, pn)
    End Function

    Public Function RightFS(ByVal ps As String, ByVal pn As Integer) As String
        If ps Is Nothing Or pn < 1 Then Return ""
        Return Right(ps, pn)
    End Function

    ''' <summary>Columns a text takes on a receipt or a screen: a full-width character takes two.</summary>
    Private Function TextWidth(ByVal ps As String) As Integer
        Dim n As Integer = 0
        For Each c As Char In ps
            n += If(AscW(c) > 255, 2, 1)
        Next
        Return n
    End Function

    ''' <summary>ps cut to at most pn columns, never splitting a full-width character.</summary>
    Private Function CutWidth(ByVal ps As String, ByVal pn As Integer) As String
        Dim lsOut As New StringBuilder
        Dim n As Integer = 0
        For Each c As Char In If(ps, "")
            n += TextWidth(c)
            If n > pn Then Exit For
            lsOut.Append(c)
        Next
        Return lsOut.ToString
    End Function

    ''' <summary>ps left-aligned in pn columns: padded with spaces on the right or cut.</summary>
    Public Function FixLenLeft(ByVal ps As String, ByVal pn As Integer) As String
        Dim lsText As String = CutWidth(ps, pn)
        Return lsText & Space(pn - TextWidth(lsText))
    End Function

    ''' <summary>ps right-aligned in pn columns: padded with spaces on the left or cut.</summary>
    Public Function FixLenRight(ByVal ps As String, ByVal pn As Integer) As String
        Dim lsText As String = CutWidth(ps, pn)
        Return Space(pn - TextWidth(lsText)) & lsText
    End Function

    ''' <summary>Waits pnSeconds while the forms keep painting.</summary>
    Public Sub Pause(ByVal pnSeconds As Double)
        Dim ldEnd As Date = Now.AddSeconds(pnSeconds)
        Do While Now < ldEnd
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Sub DisplblMsg(ByVal poLabel As Label, ByVal psMsg As String, ByVal pnType As Integer)
        poLabel.Text = psMsg
    End Sub

    ''' <summary>
    ''' Passes the captions of the form's controls through _T; pbCenter also centres the form on the
    ''' screen (frmBlank keeps the place it set itself).
    ''' </summary>
    Public Sub initCaption(ByVal poForm As Form, Optional ByVal pbCenter As Boolean = True)
        poForm.Text = _T(poForm.Text)
        CaptionControls(poForm.Controls)
        If pbCenter Then
            Dim loArea As Rectangle = Screen.FromControl(poForm).WorkingArea
            poForm.Left = loArea.Left + (loArea.Width - poForm.Width) \ 2
            poForm.Top = loArea.Top + (loArea.Height - poForm.Height) \ 2
        End If
    End Sub

    Private Sub CaptionControls(ByVal poControls As Control.ControlCollection)
        For Each loControl As Control In poControls
            If Not (TypeOf loControl Is TextBoxBase Or TypeOf loControl Is ListControl) Then loControl.Text = _T(loControl.Text)
            CaptionControls(loControl.Controls)
        Next
    End Sub

    ''' <summary>Opens a text file in Notepad.</summary>
    Public Sub OpenTxtFile(ByVal psFile As String)
        Process.Start("notepad", """" & psFile & """")
    End Sub

End Module
