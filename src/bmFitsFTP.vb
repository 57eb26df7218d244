Option Compare Text

Imports System.Net
Imports System.Net.Mail

''' <summary>
''' Mail for the 其它測試 tab. The SMTP server is [SMTP] Server and Port in the program's INI
''' (gINIFile), by default smtp. and the sender's domain on port 25.
''' </summary>
Public Module bmFitsFTP

    ''' <summary>Logs in as psFrom and sends the mail; psAttachFile and psCC when not empty.</summary>
    Public Function SendSMTP(ByVal psFrom As String, ByVal psPwd As String, ByVal psTo As String, ByVal psSubject As String, ByVal psBody As String, ByVal psAttachFile As String, ByVal psCC As String) As Boolean
        Try
            Dim lsServer As String = getIni(gINIFile, "SMTP", "Server")
            If lsServer = "" Then lsServer = "smtp." & Mid(psFrom, InStr(psFrom, "@") + 1)
            Dim lsPort As String = getIni(gINIFile, "SMTP", "Port")
            Using loMail As New MailMessage(psFrom, psTo, psSubject, psBody)
                If psCC <> "" Then loMail.CC.Add(psCC)
                If psAttachFile <> "" Then loMail.Attachments.Add(New Attachment(psAttachFile))
                Using loClient As New SmtpClient(lsServer, If(lsPort = "", 25, CInt(lsPort)))
                    loClient.Credentials = New NetworkCredential(psFrom, psPwd)
                    loClient.Send(loMail)
                End Using
            End Using
            Return True
        Catch ex As Exception
            ErrorSave("SendSMTP", ex.Message)
            Return False
        End Try
    End Function

End Module
