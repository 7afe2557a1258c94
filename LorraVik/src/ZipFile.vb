Imports System.IO
Imports System.IO.Compression

''' <summary>
''' A zip archive (standard zip format, deflated) of shop files, used for the backups and the
''' publish archive. Each entry is named by the full path of the file it was made from, so
''' ExtractAll("") puts every file back where it came from. New(path) reads an existing archive;
''' New(path, method, mode) makes one, which is written when Close is called.
''' </summary>
Public Class ZipFile
    Private ReadOnly _path As String
    Private ReadOnly _method As Byte = 4
    Private _archive As ZipArchive

    Public Sub New(ByVal _zipPath As String)
        _path = _zipPath
    End Sub

    ''' <param name="_compressionMethod">4 Deflate (what ZipForm shows as the method); the zip format is always deflated here.</param>
    ''' <param name="_mode">CreateNew for a new file, Truncate to overwrite one.</param>
    Public Sub New(ByVal _zipPath As String, ByVal _compressionMethod As Byte, ByVal _mode As FileMode)
        _path = _zipPath
        _method = _compressionMethod
        _archive = New ZipArchive(New FileStream(_zipPath, _mode, FileAccess.ReadWrite), ZipArchiveMode.Update)
    End Sub

    Public ReadOnly Property CompressionMethod() As Byte
        Get
            Return _method
        End Get
    End Property

    ''' <summary>
    ''' The entries of the archive file in archive order, or Nothing when the file is not a zip archive
    ''' that can be read.
    ''' </summary>
    Public ReadOnly Property Entries() As List(Of ZipEntry)
        Get
            Dim list As New List(Of ZipEntry)
            Try
                Using archive As ZipArchive = OpenRead()
                    For Each entry As ZipArchiveEntry In archive.Entries
                        list.Add(New ZipEntry(entry))
                    Next
                End Using
            Catch ex As InvalidDataException
                Return Nothing
            Catch ex As IOException
                Return Nothing
            End Try
            Return list
        End Get
    End Property

    ''' <summary>
    ''' The index of the entry made from this file, or -1 when there is none.
    ''' </summary>
    Public Function CheckFileExists(ByVal _file As String) As Integer
        Dim index As Integer = 0
        For Each entry As ZipArchiveEntry In _archive.Entries
            If entry.FullName = _file Then Return index
            index += 1
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Adds the file, named by its path as given.
    ''' </summary>
    Public Sub Add(ByVal _file As String)
        _archive.CreateEntryFromFile(_file, _file, CompressionLevel.Optimal)
    End Sub

    ''' <summary>
    ''' Writes every entry out, overwriting files that exist. With "" each goes to the path it is
    ''' named by; with a folder, to that path inside the folder (without its drive or root).
    ''' </summary>
    Public Sub ExtractAll(ByVal _folder As String)
        Using archive As ZipArchive = OpenRead()
            For Each entry As ZipArchiveEntry In archive.Entries
                Dim target As String = entry.FullName
                If _folder <> "" Then
                    If Path.IsPathRooted(target) Then target = target.Substring(Path.GetPathRoot(target).Length)
                    target = _folder & "\" & target
                End If
                Directory.CreateDirectory(Path.GetDirectoryName(target))
                entry.ExtractToFile(target, True)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Writes a new archive to its file. An archive being read holds nothing open.
    ''' </summary>
    Public Sub Close()
        If _archive IsNot Nothing Then
            _archive.Dispose()
            _archive = Nothing
        End If
    End Sub

    Private Function OpenRead() As ZipArchive
        Return New ZipArchive(New FileStream(_path, FileMode.Open, FileAccess.Read, FileShare.Read), ZipArchiveMode.Read)
    End Function
End Class

''' <summary>
''' One file in a ZipFile, as listed: its name (the path it was made from), its size before and
''' after compression and the time the file was last changed.
''' </summary>
Public Class ZipEntry
    Private ReadOnly _name As String
    Private ReadOnly _size As Long
    Private ReadOnly _compressedSize As Long
    Private ReadOnly _modified As DateTime

    Friend Sub New(ByVal _entry As ZipArchiveEntry)
        _name = _entry.FullName
        _size = _entry.Length
        _compressedSize = _entry.CompressedLength
        _modified = _entry.LastWriteTime.LocalDateTime
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return _name
        End Get
    End Property

    Public ReadOnly Property Size() As Long
        Get
            Return _size
        End Get
    End Property

    Public ReadOnly Property CompressedSize() As Long
        Get
            Return _compressedSize
        End Get
    End Property

    Public ReadOnly Property ModifiedDateTime() As DateTime
        Get
            Return _modified
        End Get
    End Property
End Class
