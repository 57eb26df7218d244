Option Compare Text

''' <summary>
''' Input dialog for letters and digits such as a port name, COM3 or LPT1 (cmdSetPort).
''' </summary>
Public Class frmANumKey

    Public Sub New()
        InitializeComponent()
        mbDigitsOnly = False
    End Sub

    Public Overloads Function ShowInput(ByRef psValue As String, ByVal psTitle As String) As Boolean
        Return ShowInput(psValue, psTitle, "")
    End Function

End Class
