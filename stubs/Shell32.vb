' Stand-in for the Windows shell's COM library Shell32, which this host lacks: only the members
' that Form1.ZipAndConvertToColumns.vb (Zip, UnZip) calls. A .zip file is a folder here as in
' the shell; the zip work is done with System.IO.Compression.
Imports System.IO
Imports System.IO.Compression

Namespace Shell32

    Public Class Shell
        ' Takes a path, or a Folder as it is.
        Public Function [NameSpace](ByVal vDir As Object) As Folder
            If TypeOf vDir Is Folder Then Return vDir
            Return New Folder(CStr(vDir))
        End Function
    End Class

    Public Class Folder
        Friend ReadOnly Path As String

        Friend Sub New(ByVal v_path As String)
            Path = v_path
        End Sub

        Private ReadOnly Property IsZip As Boolean
            Get
                Return File.Exists(Path) AndAlso Path.EndsWith(".zip", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        Public ReadOnly Property Items As FolderItems
            Get
                Dim names As New List(Of String)
                If IsZip Then
                    Using archive = ZipFile.OpenRead(Path)
                        For Each entry In archive.Entries
                            Dim top = entry.FullName.Replace("\", "/").Split("/"c)(0)
                            If Not names.Contains(top) Then names.Add(top)
                        Next
                    End Using
                ElseIf Directory.Exists(Path) Then
                    names.AddRange(Directory.GetFileSystemEntries(Path))
                End If
                Return New FolderItems(Me, names)
            End Get
        End Property

        ' vItem: a file or folder path, or another folder's Items. vOptions are the shell's
        ' progress and overwrite flags; nothing is asked here, so they change nothing.
        Public Sub CopyHere(ByVal vItem As Object, Optional ByVal vOptions As Object = Nothing)
            Dim sources As New List(Of String)
            Dim from As Folder = Nothing
            If TypeOf vItem Is FolderItems Then
                from = CType(vItem, FolderItems).Parent
                sources.AddRange(CType(vItem, FolderItems).Names)
            Else
                sources.Add(CStr(vItem))
            End If

            If from IsNot Nothing AndAlso from.IsZip Then
                Using archive = ZipFile.OpenRead(from.Path)
                    For Each entry In archive.Entries
                        Dim target = IO.Path.Combine(Path, entry.FullName.Replace("/"c, IO.Path.DirectorySeparatorChar))
                        Directory.CreateDirectory(IO.Path.GetDirectoryName(target))
                        If entry.Name <> "" Then entry.ExtractToFile(target, True)
                    Next
                End Using
            ElseIf IsZip Then
                Using archive = ZipFile.Open(Path, ZipArchiveMode.Update)
                    For Each source In sources
                        If Directory.Exists(source) Then
                            Dim root = IO.Path.GetFileName(source.TrimEnd(IO.Path.DirectorySeparatorChar))
                            ' The folder's own entry, so that an empty folder is one of the archive's items too.
                            archive.CreateEntry(root & "/")
                            For Each f In Directory.GetFiles(source, "*", SearchOption.AllDirectories)
                                archive.CreateEntryFromFile(f, root & "/" & f.Substring(source.Length).TrimStart(IO.Path.DirectorySeparatorChar).Replace(IO.Path.DirectorySeparatorChar, "/"c))
                            Next
                        Else
                            archive.CreateEntryFromFile(source, IO.Path.GetFileName(source))
                        End If
                    Next
                End Using
            Else
                For Each source In sources
                    If Directory.Exists(source) Then
                        My.Computer.FileSystem.CopyDirectory(source, IO.Path.Combine(Path, IO.Path.GetFileName(source)), True)
                    Else
                        File.Copy(source, IO.Path.Combine(Path, IO.Path.GetFileName(source)), True)
                    End If
                Next
            End If
        End Sub
    End Class

    Public Class FolderItems
        Friend ReadOnly Parent As Folder
        Friend ReadOnly Names As List(Of String)

        Friend Sub New(ByVal v_parent As Folder, ByVal v_names As List(Of String))
            Parent = v_parent
            Names = v_names
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Names.Count
            End Get
        End Property
    End Class

End Namespace
