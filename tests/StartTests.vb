Option Compare Text

''' <summary>The start, the top and bottom bars, and the report-preview form.</summary>
Public Class StartTests

    <Fact>
    Public Sub StartShowsInitCheckFillsTheListsAndExitEnds()
        Dim loForm = StartMain()
        ' The start check's text begins with the host name and then an IP line.
        Assert.StartsWith("主機名稱:" & Environment.MachineName & vbCrLf & "IP:", loForm.txtP0.Text)
        Assert.Equal("POS系統檢查", loForm.lblTitle.Text)
        Assert.Equal(Format(Now, "yyyy-MM-dd"), loForm.lblDate.Text)
        Assert.Contains("ResetComPort COM3", loForm.lstCMD.Items.Cast(Of String))
        ' Startup logs the application path.
        Assert.Contains("App.Path:" & Evralin.App.Path, File.ReadAllText(gLOGFile))
        Click(loForm.cmdExit)
        ' Exit closes and disposes the main form rather than hiding it.
        Assert.True(loForm.IsDisposed)
    End Sub

    <Fact>
    Public Sub ProgramIdShowsVersionAndBuildDateAndTheVncTabFocusesTheId()
        Dim loForm = StartMain()
        ' A Label has no PerformClick, so its protected OnClick is invoked through reflection.
        loForm.lblProgID.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(loForm.lblProgID, {EventArgs.Empty})
        Assert.Equal("Ver:" & Evralin.App.Version & " " & Evralin.App.UpdateDate, loForm.lblMsg.Text)
        loForm.tabPage.SelectedTab = loForm.pag5
        ' Picking the VNC tab puts focus on the ID box.
        Assert.Same(loForm.txtVNC_ID, loForm.ActiveControl)
        loForm.Close()
    End Sub

    <Fact>
    Public Sub ReportPreviewExitHidesItForReuse()
        Dim loForm As New frmBlank()
        loForm.Show()
        Assert.Equal("報表預覽", loForm.lblTitle.Text)
        Assert.Equal("", loForm.Text)
        loForm.cmdExit.PerformClick()
        ' Exit only hides the preview, so the same instance can be shown again; the test disposes
        ' it itself.
        Assert.False(loForm.Visible)
        Assert.False(loForm.IsDisposed)
        loForm.Dispose()
    End Sub

End Class
