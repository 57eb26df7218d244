Option Compare Text

Namespace My
    ' The start: My.Application (MyType WindowsForms) opens fmMain as the main form.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Evralin.fmMain
        End Sub
    End Class
End Namespace
