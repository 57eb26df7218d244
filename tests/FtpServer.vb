Option Compare Text

''' <summary>
''' pure-ftpd (Debian's package) on 127.0.0.1:21 for the FTP buttons: user tester, password secret,
''' with /StoreDD (two files) and /Update (one file, named as the running program) under its root.
''' </summary>
Public Class FtpServer
    Implements IDisposable

    Public ReadOnly Root As String = NewTempDir()
    Private ReadOnly moServer As Process

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Root, "StoreDD"))
        Directory.CreateDirectory(Path.Combine(Root, "Update"))
        File.WriteAllText(Path.Combine(Root, "StoreDD", "a.txt"), "a")
        File.WriteAllText(Path.Combine(Root, "StoreDD", "b.txt"), "b")
        File.Copy(Path.Combine(Evralin.App.Path, Evralin.App.EXEName & ".exe"), Path.Combine(Root, "Update", Evralin.App.EXEName & ".exe"))
        Shell("chmod -R 777 " & Root, AppWinStyle.Hide, True)
        Dim loAdd = Process.Start(New ProcessStartInfo("pure-pw", $"useradd tester -u nobody -g nogroup -d {Root} -f {Root}.passwd -m -F {Root}.pdb") With {.UseShellExecute = False, .RedirectStandardInput = True})
        loAdd.StandardInput.Write("secret" & vbLf & "secret" & vbLf)
        loAdd.StandardInput.Close()
        loAdd.WaitForExit()
        moServer = Process.Start(New ProcessStartInfo("pure-ftpd", $"-S 127.0.0.1,21 -l puredb:{Root}.pdb -E -A -H") With {.UseShellExecute = False})
        Threading.Thread.Sleep(1000)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        moServer.Kill()
        moServer.WaitForExit()
    End Sub
End Class
