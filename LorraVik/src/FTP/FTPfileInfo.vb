Imports System.Text.RegularExpressions

Namespace FTP
    ''' <summary>
    ''' One line of an FTP LIST reply, in the Unix layout
    ''' ("-rw-r--r--   1 user group   1536 Dec 15 04:44 index.htm") or the Windows/IIS one
    ''' ("12-15-25  04:44AM       <DIR>          images").
    ''' </summary>
    Public Class FTPfileInfo
        Private Shared ReadOnly UnixLine As New Regex("^(?<type>[-dl])(?<permission>\S{9})\S*\s+\d+\s+\S+(\s+\S+)?\s+(?<size>\d+)\s+(?<timestamp>\w{3}\s+\d{1,2}\s+(\d{1,2}:\d{2}|\d{4}))\s(?<name>.+)$")
        Private Shared ReadOnly WindowsLine As New Regex("^(?<timestamp>\d{2}-\d{2}-\d{2,4}\s+\d{1,2}:\d{2}\s*([AP]M)?)\s+(<DIR>|(?<size>\d+))\s+(?<name>.+)$", RegexOptions.IgnoreCase)

        Private _filename As String = ""
        Private _isDirectory As Boolean
        Private _isFile As Boolean
        Private _fileDateTime As Date
        Private _permission As String = ""
        Private _size As Long

        ''' <summary>
        ''' The name as the listing gives it.
        ''' </summary>
        Public ReadOnly Property Filename() As String
            Get
                Return _filename
            End Get
        End Property

        ''' <summary>
        ''' The name without any folder part the server put before it.
        ''' </summary>
        Public ReadOnly Property NameOnly() As String
            Get
                Return _filename.Substring(_filename.LastIndexOf("/") + 1)
            End Get
        End Property

        Public ReadOnly Property IsDirectory() As Boolean
            Get
                Return _isDirectory
            End Get
        End Property

        ''' <summary>
        ''' A plain file. A symbolic link is neither a file nor a directory.
        ''' </summary>
        Public ReadOnly Property IsFile() As Boolean
            Get
                Return _isFile
            End Get
        End Property

        ''' <summary>
        ''' The server's time as listed. A Unix time without a year that would lie ahead is taken
        ''' as last year's. Date.MinValue when the time could not be read.
        ''' </summary>
        Public ReadOnly Property FileDateTime() As Date
            Get
                Return _fileDateTime
            End Get
        End Property

        ''' <summary>
        ''' The nine Unix permission letters, for example "rw-r--r--"; "" for a Windows listing.
        ''' </summary>
        Public ReadOnly Property Permission() As String
            Get
                Return _permission
            End Get
        End Property

        ''' <summary>
        ''' Bytes; 0 for a folder in a Windows listing.
        ''' </summary>
        Public ReadOnly Property Size() As Long
            Get
                Return _size
            End Get
        End Property

        ''' <summary>
        ''' The entry of one listing line, or Nothing when the line is in neither layout.
        ''' </summary>
        Friend Shared Function Parse(ByVal line As String) As FTPfileInfo
            Dim info As New FTPfileInfo
            Dim m As Match = UnixLine.Match(line)
            Dim stamp As String
            If m.Success Then
                info._isDirectory = (m.Groups("type").Value = "d")
                info._isFile = (m.Groups("type").Value = "-")
                info._permission = m.Groups("permission").Value
                info._filename = m.Groups("name").Value.Trim
                If m.Groups("type").Value = "l" AndAlso info._filename.Contains(" -> ") Then
                    info._filename = info._filename.Substring(0, info._filename.IndexOf(" -> "))
                End If
                stamp = Regex.Replace(m.Groups("timestamp").Value, "\s+", " ")
                If Date.TryParseExact(stamp, New String() {"MMM d HH:mm", "MMM d H:mm"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, info._fileDateTime) Then
                    If info._fileDateTime > Now.AddDays(1) Then info._fileDateTime = info._fileDateTime.AddYears(-1)
                Else
                    Date.TryParseExact(stamp, "MMM d yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, info._fileDateTime)
                End If
            Else
                m = WindowsLine.Match(line)
                If Not m.Success Then Return Nothing
                info._isDirectory = Not m.Groups("size").Success
                info._isFile = m.Groups("size").Success
                info._filename = m.Groups("name").Value.Trim
                stamp = Regex.Replace(m.Groups("timestamp").Value, "\s+", "").ToUpper
                Date.TryParseExact(stamp, New String() {"MM-dd-yyhh:mmtt", "MM-dd-yyyyhh:mmtt", "MM-dd-yyh:mmtt", "MM-dd-yyyyh:mmtt", "MM-dd-yyHH:mm", "MM-dd-yyyyHH:mm"}, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, info._fileDateTime)
            End If
            If m.Groups("size").Success Then info._size = Long.Parse(m.Groups("size").Value)
            Return info
        End Function
    End Class
End Namespace
