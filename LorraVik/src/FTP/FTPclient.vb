Namespace FTP
    ''' <summary>
    ''' An FTP client for one server and login. Every call is its own request through
    ''' System.Net.FtpWebRequest. Remote paths are written like "/www/index.htm" and are read from the
    ''' folder the login starts in. The port is the open shop's (the FTP tab's Port box).
    ''' ListDirectoryDetail and Upload throw when the server refuses; the other calls return False.
    ''' Either way ErrorMessage keeps the text of the last failure.
    ''' </summary>
    Public Class FTPclient
        Private _hostname As String
        Private _username As String
        Private _password As String
        Private _passive As Boolean
        Private _lastError As String = ""

        Public Sub New(ByVal Hostname As String, ByVal Username As String, ByVal Password As String, ByVal Passive As Boolean)
            _hostname = Hostname
            _username = Username
            _password = Password
            _passive = Passive
        End Sub

        ''' <summary>
        ''' The message of the last failed call, or "" when none has failed.
        ''' </summary>
        Public ReadOnly Property ErrorMessage() As String
            Get
                Return _lastError
            End Get
        End Property

        ''' <summary>
        ''' The entries of a remote folder, from the server's LIST reply.
        ''' </summary>
        Public Function ListDirectoryDetail(ByVal directory As String) As FTPdirectory
            Try
                Dim request As Net.FtpWebRequest = GetRequest(directory, Net.WebRequestMethods.Ftp.ListDirectoryDetails)
                Using response As Net.FtpWebResponse = CType(request.GetResponse(), Net.FtpWebResponse)
                    Using reader As New IO.StreamReader(response.GetResponseStream())
                        Return New FTPdirectory(reader.ReadToEnd())
                    End Using
                End Using
            Catch ex As Exception
                _lastError = ex.Message
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Sends a local file to the remote path, replacing a file of that name, in binary mode.
        ''' </summary>
        Public Sub Upload(ByVal localFilename As String, ByVal targetFilename As String)
            Try
                Dim request As Net.FtpWebRequest = GetRequest(targetFilename, Net.WebRequestMethods.Ftp.UploadFile)
                Using source As New IO.FileStream(localFilename, IO.FileMode.Open, IO.FileAccess.Read)
                    request.ContentLength = source.Length
                    Using target As IO.Stream = request.GetRequestStream()
                        source.CopyTo(target)
                    End Using
                End Using
                request.GetResponse().Close()
            Catch ex As Exception
                _lastError = ex.Message
                Throw
            End Try
        End Sub

        Public Function FtpCreateDirectory(ByVal dirpath As String) As Boolean
            Return Execute(dirpath, Net.WebRequestMethods.Ftp.MakeDirectory, Nothing)
        End Function

        ''' <summary>
        ''' Removes a remote folder. Servers remove only empty ones.
        ''' </summary>
        Public Function FtpDeleteDirectory(ByVal dirpath As String) As Boolean
            Return Execute(dirpath, Net.WebRequestMethods.Ftp.RemoveDirectory, Nothing)
        End Function

        Public Function FtpDelete(ByVal filename As String) As Boolean
            Return Execute(filename, Net.WebRequestMethods.Ftp.DeleteFile, Nothing)
        End Function

        ''' <summary>
        ''' Both names are full remote paths, for example "/www/old.htm" and "/www/new.htm".
        ''' </summary>
        Public Function FtpFileRename(ByVal sourceFilename As String, ByVal newName As String) As Boolean
            Return Execute(sourceFilename, Net.WebRequestMethods.Ftp.Rename, newName)
        End Function

        Public Function FtpDirectoryRename(ByVal sourceDirectory As String, ByVal newName As String) As Boolean
            Return Execute(sourceDirectory, Net.WebRequestMethods.Ftp.Rename, newName)
        End Function

        Private Function Execute(ByVal _path As String, ByVal _method As String, ByVal _renameTo As String) As Boolean
            Try
                Dim request As Net.FtpWebRequest = GetRequest(_path, _method)
                If _renameTo IsNot Nothing Then
                    ' A bare new name is read in the source's folder, so "/www/old.htm" to
                    ' "/www/new.htm" sends "new.htm". A path would be read from the server's root,
                    ' not the login folder, so a target in another folder goes as written.
                    Dim sourcePath As String = "/" & String.Join("/", _path.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries))
                    Dim targetPath As String = "/" & String.Join("/", _renameTo.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries))
                    If sourcePath.Substring(0, sourcePath.LastIndexOf("/")) = targetPath.Substring(0, targetPath.LastIndexOf("/")) Then
                        request.RenameTo = targetPath.Substring(targetPath.LastIndexOf("/") + 1)
                    Else
                        request.RenameTo = _renameTo
                    End If
                End If
                request.GetResponse().Close()
                Return True
            Catch ex As Exception
                _lastError = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Doubled slashes are dropped, because Mono reads a path beginning "//" from the server's
        ''' root instead of the login folder. Each name is escaped so "#", "%" and spaces stay part of it.
        ''' For example "//www/c# 1.htm" gives "ftp://host/www/c%23%201.htm".
        ''' </summary>
        Private Function GetRequest(ByVal _path As String, ByVal _method As String) As Net.FtpWebRequest
            Dim uriPath As String = ""
            For Each part As String In _path.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                uriPath &= "/" & Uri.EscapeDataString(part)
            Next
            If uriPath = "" Then uriPath = "/"
            Dim request As Net.FtpWebRequest = CType(Net.WebRequest.Create(New Uri("ftp://" & _hostname & ":" & GoApplication.ShopData.GetFTPPort & uriPath)), Net.FtpWebRequest)
            request.Method = _method
            request.Credentials = New Net.NetworkCredential(_username, _password)
            request.UsePassive = _passive
            request.UseBinary = True
            Return request
        End Function
    End Class
End Namespace
