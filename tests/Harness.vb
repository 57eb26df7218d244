Option Compare Text

Imports System.Reflection

''' <summary>
''' Starts fmMain as the program does and clicks its buttons, answering every modal window that a
''' click opens: message boxes are recorded and answered with a button's text; other dialogs go to
''' the test's own handler.
''' </summary>
Public Module Harness

    Public Function StartMain() As fmMain
        Dim loForm As New fmMain()
        loForm.Show()
        Application.DoEvents()
        Return loForm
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
    Public Function Click(ByVal poButton As Control, Optional ByVal psButton As String = "OK", Optional ByVal poDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim loPage = TryCast(poButton.Parent, TabPage)
        If loPage IsNot Nothing Then CType(loPage.Parent, TabControl).SelectedTab = loPage
        Return Answering(Sub() CType(poButton, Button).PerformClick(), psButton, poDialog)
    End Function

    ''' <summary>A file dialog's answer: OK with psFile (a folder for a folder dialog).</summary>
    Public Function ChooseFile(ByVal psFile As String) As Action(Of Form)
        Return Sub(loForm)
                   Dim loOwner = loForm.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(loForm)
                   If TypeOf loOwner Is FileDialog Then CType(loOwner, FileDialog).FileName = psFile Else CType(loOwner, FolderBrowserDialog).SelectedPath = psFile
                   loForm.DialogResult = DialogResult.OK
               End Sub
    End Function

End Module
