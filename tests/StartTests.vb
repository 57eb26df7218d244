Option Compare Text

Public Class StartTests

    <Fact>
    Public Sub StartShowsInitCheckAndFillsTheLists()
        Dim loForm = StartMain()
        Assert.Contains("IP:", loForm.txtP0.Text)
        Assert.Contains(Environment.MachineName, loForm.txtP0.Text)
        Assert.True(loForm.lstCMD.Items.Count > 0)
        loForm.Close()
    End Sub

End Class
