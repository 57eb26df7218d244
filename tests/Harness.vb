Option Compare Text

Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>
''' Starts fmMain as the program does and clicks its buttons, answering every modal window that a
''' click opens: message boxes are recorded and answered with a button's text; other dialogs go to
''' the test's own handler. The host programs' stand-ins (stubs/) record into StubLog.
''' </summary>
Public Module Harness

    Public ReadOnly StubLog As String = Path.Combine(Path.GetTempPath(), "evralin-tests-stubs.log")

    ''' <summary>A new fmMain, loaded and shown; its start must show no message.</summary>
    Public Function StartMain() As fmMain
        Environment.SetEnvironmentVariable("EVRALIN_STUB_LOG", StubLog)
        File.Delete(StubLog)
        Dim loForm As fmMain = Nothing
        Assert.Empty(Answering(Sub()
                                   loForm = New fmMain()
                                   loForm.Show()
                               End Sub))
        Return loForm
    End Function

    Public Function StubCalls() As String
        Return If(File.Exists(StubLog), File.ReadAllText(StubLog), "")
    End Function

    ''' <summary>
    ''' The stand-ins' calls in order of their text (programs started together finish in any order),
    ''' once pnCount have come or five seconds have gone.
    ''' </summary>
    Public Function StubLines(ByVal pnCount As Integer) As IEnumerable(Of String)
        Dim ldEnd = Now.AddSeconds(5)
        Do While StubCalls().Count(Function(c) c = vbLf) < pnCount And Now < ldEnd
            Threading.Thread.Sleep(50)
        Loop
        Return File.ReadAllLines(StubLog).OrderBy(Function(s) s, StringComparer.Ordinal)
    End Function

    ''' <summary>The text of every message box shown while poAction ran.</summary>
    Public Function Answering(ByVal poAction As Action, Optional ByVal psButton As String = "OK", Optional ByVal poDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim loMessages As New List(Of String)
        Dim loTimer As New Timer With {.Interval = 100}
        AddHandler loTimer.Tick,
            Sub()
                For Each loForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If Not (loForm.Modal And loForm.Visible) Then Continue For
                    If loForm.GetType().Name = "MessageBoxForm" Then
                        loMessages.Add(CStr(loForm.GetType().GetProperty("UIAMessage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(loForm)))
                        Dim loButtons = loForm.Controls.OfType(Of Button)()
                        Dim loAnswer = If(loButtons.FirstOrDefault(Function(b) b.Text = psButton), loButtons.First())
                        loAnswer.PerformClick()
                    ElseIf poDialog IsNot Nothing Then
                        poDialog(loForm)
                    Else
                        loForm.DialogResult = DialogResult.Cancel
                    End If
                Next
            End Sub
        loTimer.Start()
        Try
            poAction()
        Finally
            loTimer.Stop()
            loTimer.Dispose()
        End Try
        Return loMessages
    End Function

    ''' <summary>Clicks poButton on its own tab, as a user would.</summary>
    Public Function Click(ByVal poButton As Button, Optional ByVal psButton As String = "OK", Optional ByVal poDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim loPage = TryCast(poButton.Parent, TabPage)
        If loPage IsNot Nothing Then CType(loPage.Parent, TabControl).SelectedTab = loPage
        Return Answering(Sub() poButton.PerformClick(), psButton, poDialog)
    End Function

    ''' <summary>Raises the double click a user makes on poControl.</summary>
    Public Function DoubleClick(ByVal poControl As Control) As List(Of String)
        Return Answering(Sub() GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(poControl, {EventArgs.Empty}))
    End Function

    ''' <summary>A file dialog's answer: psFile typed in (a folder for a folder dialog), then OK.</summary>
    Public Function ChooseFile(ByVal psFile As String) As Action(Of Form)
        Return Sub(loForm)
                   Dim loFlags = BindingFlags.NonPublic Or BindingFlags.Instance
                   Dim loOwner = loForm.GetType().GetField("owner", loFlags).GetValue(loForm)
                   If TypeOf loOwner Is FileDialog Then
                       CType(GetType(FileDialog).GetField("fileNameComboBox", loFlags).GetValue(loOwner), ComboBox).Text = psFile
                       CType(GetType(FileDialog).GetField("openSaveButton", loFlags).GetValue(loOwner), Button).PerformClick()
                   Else
                       CType(loOwner, FolderBrowserDialog).SelectedPath = psFile
                       CType(GetType(FolderBrowserDialog).GetField("okButton", loFlags).GetValue(loOwner), Button).PerformClick()
                   End If
               End Sub
    End Function

    ''' <summary>A dialog's answer: its text box (if any) gets psText, then the button named or captioned psButton is clicked.</summary>
    Public Function Answer(ByVal psText As String, ByVal psButton As String) As Action(Of Form)
        Return Sub(loForm)
                   Dim loAll As New List(Of Control)({loForm})
                   Dim i = 0
                   Do While i < loAll.Count
                       loAll.AddRange(loAll(i).Controls.Cast(Of Control))
                       i += 1
                   Loop
                   For Each loBox In loAll.OfType(Of TextBox)()
                       loBox.Text = psText
                   Next
                   For Each loList In loAll.OfType(Of ListBox)()
                       loList.SelectedItem = psText
                   Next
                   loAll.OfType(Of Button)().First(Function(b) b.Name = psButton Or b.Text = psButton).PerformClick()
               End Sub
    End Function

    Public Function NewTempDir() As String
        Dim lsDir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(lsDir)
        Return lsDir
    End Function

    ''' <summary>A printer on 127.0.0.1:9100: the bytes of one connection, once it closes.</summary>
    Public Function PrinterListener() As Func(Of Byte())
        Dim loListener As New TcpListener(IPAddress.Loopback, 9100)
        loListener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        loListener.Start()
        Dim loTask = Threading.Tasks.Task.Run(
            Function()
                Using loClient = loListener.AcceptTcpClient(), loBytes As New MemoryStream
                    loClient.GetStream().CopyTo(loBytes)
                    loListener.Stop()
                    Return loBytes.ToArray()
                End Using
            End Function)
        Return Function()
                   If Not loTask.Wait(5000) Then loListener.Stop()
                   Return loTask.Result
               End Function
    End Function

End Module

''' <summary>A test class whose every test gets a new fmMain, closed after it.</summary>
Public MustInherit Class OnMainForm
    Implements IDisposable

    Protected ReadOnly moForm As fmMain = StartMain()

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        moForm.Close()
    End Sub

End Class
