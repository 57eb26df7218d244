Option Compare Text

Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>其它測試: the test mail, to an SMTP server of the test's own on 127.0.0.1.</summary>
Public Class MailTests
    Inherits OnMainForm

    ''' <summary>
    ''' The server goes into the ini before each test; the port is set per test, 2525 to reach
    ''' SmtpSession or 2526 where nothing listens.
    ''' </summary>
    Public Sub New()
        putIni(gINIFile, "SMTP", "Server", "127.0.0.1")
    End Sub

    ''' <summary>Takes one SMTP session on 127.0.0.1:2525: the login user and the message come back.</summary>
    Private Shared Function SmtpSession() As Threading.Tasks.Task(Of String())
        ' The listener starts before Task.Run returns, so the port is open by the time the form's
        ' send begins.
        Dim loListener As New TcpListener(IPAddress.Loopback, 2525)
        loListener.Start()
        Return Threading.Tasks.Task.Run(
            Function()
                Using loClient = loListener.AcceptTcpClient(), loStream = loClient.GetStream(),
                      loIn As New StreamReader(loStream), loOut As New StreamWriter(loStream) With {.AutoFlush = True, .NewLine = vbCrLf}
                    ' Only one connection is taken; the listener stops as soon as it has accepted.
                    loListener.Stop()
                    Dim lsUser = "", loData As New StringBuilder
                    loOut.WriteLine("220 test")
                    Do
                        Dim lsLine = loIn.ReadLine()
                        ' A closed stream (Nothing) ends the session the same way QUIT does.
                        If lsLine Is Nothing OrElse lsLine.StartsWith("QUIT") Then loOut.WriteLine("221 bye") : Exit Do
                        If lsLine.StartsWith("EHLO") Then
                            ' Advertising AUTH LOGIN on the final "250 " line makes the client log
                            ' in.
                            loOut.WriteLine("250-test" & vbCrLf & "250 AUTH LOGIN")
                        ElseIf lsLine = "AUTH LOGIN" Then
                            loOut.WriteLine("334 VXNlcm5hbWU6")
                            ' The user name arrives as Base64 and is decoded as UTF-8; the
                            ' password line after it is read and discarded.
                            lsUser = Encoding.UTF8.GetString(Convert.FromBase64String(loIn.ReadLine()))
                            loOut.WriteLine("334 UGFzc3dvcmQ6")
                            loIn.ReadLine()
                            loOut.WriteLine("235 ok")
                        ElseIf lsLine = "DATA" Then
                            loOut.WriteLine("354 go")
                            Do
                                lsLine = loIn.ReadLine()
                                ' The message runs up to a line holding a lone "."; headers and
                                ' body are kept alike.
                                If lsLine = "." Then Exit Do
                                loData.AppendLine(lsLine)
                            Loop
                            loOut.WriteLine("250 stored")
                        Else
                            ' Any other command, such as the sender and recipients, gets a plain
                            ' 250.
                            loOut.WriteLine("250 ok")
                        End If
                    Loop
                    ' Item 0 is the login user and item 1 the whole message text.
                    Return {lsUser, loData.ToString()}
                End Using
            End Function)
    End Function

    <Fact>
    Public Sub TestMailIsDeliveredWithItsSubjectBodyAndAttachment()
        putIni(gINIFile, "SMTP", "Port", "2525")
        Dim lsFile = Path.Combine(NewTempDir(), "POS.ini")
        File.WriteAllText(lsFile, "[PARAM]")
        Assert.Empty(Click(moForm.cmdAttachFile, poDialog:=ChooseFile(lsFile)))
        Assert.Equal(lsFile, moForm.txtAttachFile.Text)
        moForm.txtSMTPLogin.Text = "pos@mail.example"
        moForm.txtSMTPpwd.Text = "pw"
        ' The session must be listening before the click sends.
        Dim loSession = SmtpSession()
        Assert.Equal({"SendSMTP OK:mail.test@mail.example"}, Click(moForm.cmdTestMail))
        ' Waiting at most 5 seconds keeps a stuck session from hanging the test.
        Assert.True(loSession.Wait(5000))
        Dim lsMail = loSession.Result(1)
        Assert.Equal("pos@mail.example", loSession.Result(0))
        Assert.Contains("Subject: AutoMail " & Format(Date.Today, "yyyy-MM-dd"), lsMail)
        Assert.Contains("name=POS.ini", lsMail)
        ' The attachment travels Base64-encoded, so its content is looked for in that form.
        Assert.Contains(Convert.ToBase64String(Encoding.UTF8.GetBytes("[PARAM]")), lsMail)
        Assert.True(moForm.cmdTestMail.Visible)
    End Sub

    <Fact>
    Public Sub SenderAccountIsTypedInTheInputBox()
        Assert.Empty(Click(moForm.cmdSetSMTP, poDialog:=Answer("pos@mail.example", "OK")))
        Assert.Equal("pos@mail.example", moForm.txtSMTPLogin.Text)
    End Sub

    <Fact>
    Public Sub WithNoServerTheMailFails()
        putIni(gINIFile, "SMTP", "Port", "2526")
        Assert.Equal({"SendSMTP Fail!"}, Click(moForm.cmdTestMail))
        ' The failure is also written to the error file.
        Assert.Contains("SendSMTP", File.ReadAllText(gERRFile))
    End Sub

End Class
