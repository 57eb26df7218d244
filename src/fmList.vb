Option Compare Text

Imports System.IO

''' <summary>
''' Lists the IDs that WriteNewID saved in App.Path\ID.txt ("ID,..." lines) for cmdSelect.
''' </summary>
Public Class fmList

    ''' <summary>The chosen ID comes back in psID, "" when cancelled.</summary>
    Public Sub ShowForm(ByRef psID As String)
        On Error GoTo ErrHandler
        Dim lsFile As String = App.Path & "\ID.txt"
        psID = ""
        initCaption(Me, False)
        Me.Text = ""
        lstID.Items.Clear()
        If FileExists(lsFile) Then
            For Each lsLine As String In File.ReadAllLines(lsFile, System.Text.Encoding.Default)
                If InStr(lsLine, ",") > 1 Then lstID.Items.Add(Split(lsLine, ",")(0))
            Next
        End If
        If Me.ShowDialog() = DialogResult.OK And lstID.SelectedIndex >= 0 Then psID = lstID.Text
ExitSub:
        On Error Resume Next
        Exit Sub
ErrHandler:
        ErrorProc("fmList.ShowForm")
        GoTo ExitSub
    End Sub

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click, lstID.DoubleClick
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
