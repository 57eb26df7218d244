Option Compare Text

Imports System.Globalization

''' <summary>
''' The program started from a folder whose path holds CC1212: tests/run runs these from such a copy
''' of the build, and the rest from the build itself.
''' </summary>
<Trait("Mode", "CC1212")>
Public Class CC1212Tests
    Implements IDisposable

    ''' <summary>
    ''' The ini file sits beside the program, so values written here before StartMain are present
    ''' when the form starts.
    ''' </summary>
    Private ReadOnly msIni As String = Path.Combine(Evralin.App.Path, "EvraLin.ini")
    Private moForm As fmMain

    Public Sub Dispose() Implements IDisposable.Dispose
        moForm.Close()
        ' The zh-CN test changes CurrentCulture, and resetting it here keeps that culture from
        ' affecting the next test on the thread.
        CultureInfo.CurrentCulture = CultureInfo.InvariantCulture
    End Sub

    <Fact>
    Public Sub StartOpensTheVncTabWithTheSavedIdAndRepeater()
        ' Guards that the run comes from a CC1212 folder, because the assertions below only hold
        ' there.
        Assert.Contains("CC1212", Evralin.App.Path)
        putIni(msIni, "PARAM", "Repeater", "127.0.0.1")
        putIni(msIni, "PARAM", "ID", "4321")
        moForm = StartMain()
        Assert.Equal("CC1212", moForm.lblTitle.Text)
        Assert.Same(moForm.pag5, moForm.tabPage.SelectedTab)
        Assert.Equal("4321", moForm.txtVNC_ID.Text)
        Assert.Equal("127.0.0.1", moForm.txtRepeater.Text)
        Assert.True(moForm.cmdRemoveVNCService.Visible)
        Assert.True(File.Exists(Path.Combine(Evralin.App.Path, "ID.txt")))
    End Sub

    <Fact>
    Public Sub UnderGBTheHiddenCustomerConnectTakesFourToSevenDigits()
        CultureInfo.CurrentCulture = New CultureInfo("zh-CN")
        moForm = StartMain()
        Assert.False(moForm.cmdConnectCust.Visible)
        DoubleClick(moForm.lblTitle)
        Assert.True(moForm.cmdConnectCust.Visible)
        ' "123" and "12345678" fall just outside the 4 to 7 digit range, and each must give the
        ' same single message.
        For Each lsID In {"123", "12345678"}
            moForm.txtVNC_ID.Text = lsID
            Assert.Equal({"連線ID需為4-7碼"}, Click(moForm.cmdConnectCust))
        Next
        ' StartMain deleted StubLog, so an empty result shows that the rejected IDs started no
        ' outside program.
        Assert.Equal("", StubCalls())
    End Sub

End Class
