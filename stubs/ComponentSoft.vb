' Stand-in for the ComponentSoft zip component (ComponentSoft.Compression.Zip and
' ComponentSoft.IO.TransferOptions): hands on to the framework's System.IO.Compression.
Imports System.IO
Imports System.IO.Compression

Namespace ComponentSoft.IO

    Public Enum FileExistsResolveAction
        Overwrite
    End Enum

    Public Enum SymlinksResolveAction
        Ignore
    End Enum

    ''' <summary>Accepted as given: ExtractAll always overwrites, and a zip holds no symlinks.</summary>
    Public Class TransferOptions
        Public Sub New(recursive As Boolean, resolveSymlinks As Boolean, copyFolderTimestamps As Boolean, wildcards As String,
                       onFileExists As FileExistsResolveAction, onSymlink As SymlinksResolveAction, verify As Boolean)
        End Sub
    End Class

End Namespace

Namespace ComponentSoft.Compression

    Public Class Zip
        Implements IDisposable

        Private _archive As ZipArchive
        Private ReadOnly _added As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public Sub New()
        End Sub

        ''' <summary>Opens an existing zip file for reading.</summary>
        Public Sub New(path As String)
            _archive = ZipFile.OpenRead(LocalFile(path))
        End Sub

        ''' <summary>Creates a new zip file (replacing one of the same name) to add files to.</summary>
        Public Sub Create(path As String)
            Close()
            _archive = ZipFile.Open(LocalFile(path), ZipArchiveMode.Create)
        End Sub

        ''' <summary>Extracts every entry below folder, keeping the entries' folders and overwriting.</summary>
        Public Sub ExtractAll(folder As String, options As ComponentSoft.IO.TransferOptions)
            Dim root As String = System.IO.Path.GetFullPath(LocalFile(folder)).TrimEnd(System.IO.Path.DirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
            For Each entry As ZipArchiveEntry In _archive.Entries
                Dim target As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(root, LocalFile(entry.FullName)))
                If Not target.StartsWith(root) Then Throw New IOException($"Zip entry {entry.FullName} lies outside {folder}.")
                If entry.Name = "" Then
                    Directory.CreateDirectory(target)
                Else
                    Directory.CreateDirectory(System.IO.Path.GetDirectoryName(target))
                    entry.ExtractToFile(target, True)
                End If
            Next
        End Sub

        ''' <summary>Adds the file under its file name.</summary>
        Public Sub AddFile(path As String)
            AddFile(path, EntryName(path))
        End Sub

        Public Sub AddFile(path As String, nameInZip As String)
            Dim name As String = nameInZip.Replace("\"c, "/"c).TrimStart("/"c)
            _archive.CreateEntryFromFile(LocalFile(path), name)
            _added.Add(name)
        End Sub

        ''' <summary>Whether AddFile(path) has already added this file's entry.</summary>
        Public Function FileExists(path As String) As Boolean
            Return _added.Contains(EntryName(path))
        End Function

        Public Sub Close()
            If _archive IsNot Nothing Then _archive.Dispose()
            _archive = Nothing
            _added.Clear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Private Shared Function EntryName(path As String) As String
            Return path.Substring(path.LastIndexOfAny({"/"c, "\"c}) + 1)
        End Function

        Private Shared Function LocalFile(path As String) As String
            Return path.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
        End Function
    End Class

End Namespace
