Option Compare Text

Class App
    Public Shared ReadOnly Property Path As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    Public Shared ReadOnly Property EXEName As String
        Get
            Return My.Application.Info.AssemblyName
        End Get
    End Property

    Public Shared ReadOnly Property Version As String
        Get
            Return My.Application.Info.Version.ToString
        End Get
    End Property

    Public Shared ReadOnly Property Title As String
        Get
            Return My.Application.Info.Title
        End Get
    End Property

    Public Shared ReadOnly Property UpdateDate As String
        Get
            ' The executable's file name is taken to be the assembly name plus ".exe".
            Dim AppExeName = Path & "\" & EXEName & ".exe"
            Dim FileInf As New IO.FileInfo(AppExeName)
            Return Format(FileInf.LastWriteTime, "yyyy-MM-dd HH:mm:ss")
        End Get
    End Property

    Public Shared ReadOnly Property PrevInstance As Boolean
        Get
            ' The list includes this process, so more than one entry means another copy is
            ' running; any process with the same name also counts.
            Dim Processes = Process.GetProcessesByName(EXEName)
            If Processes.Length > 1 Then Return True
            Return False
        End Get
    End Property
End Class
