Option Compare Text

Class CommException : Inherits ApplicationException
    ''' <summary>
    ''' Reason becomes the exception's Message, so callers read it there.
    ''' </summary>
    Public Sub New(Reason As String)
        MyBase.New(Reason)
    End Sub
End Class
