Option Compare Text

Imports System.IO
Imports System.Net

''' <summary>
''' An FTP session on the framework's FtpWebRequest: Open logs in, ChDir moves the current folder,
''' Close ends the session, and Open starts a new one at the root.
''' </summary>
Public Class FitsFTP
    Private msHost As String
    Private moLogin As NetworkCredential
    Private msUpDir As String
    Private msDownDir As String
    Private msDir As String = "/"
    Private mbOpen As Boolean = False

    ''' <summary>psUpDir and psDownDir: the folders PutFile and GetFile use, the current one when "".</summary>
    Public Sub New(ByVal psHost As String, ByVal psUser As String, ByVal psPwd As String, ByVal psUpDir As String, ByVal psDownDir As String)
        msHost = psHost
        moLogin = New NetworkCredential(psUser, psPwd)
        msUpDir = psUpDir
        msDownDir = psDownDir
    End Sub

    Private Function NewRequest(ByVal psPath As String, ByVal psMethod As String) As FtpWebRequest
        Dim loReq As FtpWebRequest = CType(WebRequest.Create("ftp://" & msHost & "/" & psPath.TrimStart("/"c)), FtpWebRequest)
        loReq.Credentials = moLogin
        loReq.Method = psMethod
        loReq.KeepAlive = False
        loReq.Timeout = 15000
        Return loReq
    End Function

    ''' <summary>The names in psDir ("/" ends a folder), Nothing when it can't be listed.</summary>
    Private Function NameList(ByVal psDir As String) As List(Of String)
        Try
            Dim loNames As New List(Of String)
            Using loResp As WebResponse = NewRequest(psDir, WebRequestMethods.Ftp.ListDirectory).GetResponse()
                Using loReader As New StreamReader(loResp.GetResponseStream())
                    Do While loReader.Peek() >= 0
                        Dim lsName As String = Trim(loReader.ReadLine())
                        If lsName <> "" And lsName <> "." And lsName <> ".." Then loNames.Add(Path.GetFileName(lsName))
                    Loop
                End Using
            End Using
            Return loNames
        Catch ex As Exception
            ErrorSave("FitsFTP", msHost & psDir & ":" & ex.Message)
            Return Nothing
        End Try
    End Function

    Private Function DirPath(ByVal psDir As String) As String
        If psDir = "" Then psDir = msDir
        If Not psDir.StartsWith("/") Then psDir = msDir & psDir
        If Not psDir.EndsWith("/") Then psDir = psDir & "/"
        Return psDir
    End Function

    ''' <summary>Logs in; False when the host or the login is refused.</summary>
    Public Function Open() As Boolean
        msDir = "/"
        mbOpen = NameList(msDir) IsNot Nothing
        Return mbOpen
    End Function

    Public Sub Close()
        mbOpen = False
        msDir = "/"
    End Sub

    Public Function ChDir(ByVal psDir As String) As Boolean
        If Not mbOpen Then Return False
        Dim lsDir As String = DirPath(psDir)
        If NameList(lsDir) Is Nothing Then Return False
        msDir = lsDir
        Return True
    End Function

    ''' <summary>The names in the current folder (or psDir) that match psPattern, such as "*.jpg".</summary>
    Public Function ListFile(ByVal psPattern As String, ByRef plFiles As List(Of String), ByVal psDir As String) As Boolean
        If Not mbOpen Then Return False
        Dim loNames As List(Of String) = NameList(DirPath(psDir))
        If loNames Is Nothing Then Return False
        For Each lsName As String In loNames
            If lsName Like psPattern Then plFiles.Add(lsName)
        Next
        Return True
    End Function

    ''' <summary>Uploads psLocal as psRemoteName into the upload folder; the reason in psMsg on failure.</summary>
    Public Function PutFile(ByVal psLocal As String, ByVal psRemoteName As String, ByRef psMsg As String) As Boolean
        Try
            If Not mbOpen Then Throw New CommException("FTP not open")
            Dim loReq As FtpWebRequest = NewRequest(DirPath(msUpDir) & psRemoteName, WebRequestMethods.Ftp.UploadFile)
            Dim lbData As Byte() = File.ReadAllBytes(psLocal)
            Using loStream As Stream = loReq.GetRequestStream()
                loStream.Write(lbData, 0, lbData.Length)
            End Using
            loReq.GetResponse().Close()
            Return True
        Catch ex As Exception
            psMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Downloads psRemoteName from the download folder into psLocal; the reason in psMsg on failure.</summary>
    Public Function GetFile(ByVal psRemoteName As String, ByVal psLocal As String, ByRef psMsg As String) As Boolean
        Try
            If Not mbOpen Then Throw New CommException("FTP not open")
            Using loResp As WebResponse = NewRequest(DirPath(msDownDir) & psRemoteName, WebRequestMethods.Ftp.DownloadFile).GetResponse()
                Using loFile As FileStream = File.Create(psLocal)
                    loResp.GetResponseStream().CopyTo(loFile)
                End Using
            End Using
            Return True
        Catch ex As Exception
            psMsg = ex.Message
            Return False
        End Try
    End Function

End Class
