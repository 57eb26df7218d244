Option Compare Text

''' <summary>
''' Input dialog for a number such as an IP address (cmdSetIP): digits and dots only.
''' </summary>
Public Class frmNumKey

    ''' <summary>frmANumKey turns this off to take letters too.</summary>
    Protected mbDigitsOnly As Boolean = True

    ''' <summary>
    ''' Shows psValue with psTitle (the default title when "") and psMsg under the box; True and the
    ''' typed value on OK, False on Cancel.
    ''' </summary>
    Public Function ShowInput(ByRef psValue As String, ByVal psTitle As String, ByVal psMsg As String) As Boolean
        initCaption(Me, False)
        Me.Text = ""
        If psTitle <> "" Then lblTitle.Text = _T(psTitle)
        lblMsg.Text = _T(psMsg)
        txtInput.Text = psValue
        txtInput.SelectAll()
        If Me.ShowDialog() <> DialogResult.OK Then Return False
        psValue = txtInput.Text
        Return True
    End Function

    Private Sub txtInput_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtInput.KeyPress
        If mbDigitsOnly And Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = "." Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

End Class
