' Stand-in for System.IO.File, System.IO.Directory, My.Computer.FileSystem and Image.FromFile (the members the program
' calls), compiled into the program: Mono's MONO_IOMAP maps Windows paths (C:\..., backslashes) when a file is opened,
' but not for Exists, Delete, Copy, CreateDirectory or Image.FromFile; these map the path the same way (C:\x\y is C:/x/y
' under the working folder) and hand on to FileInfo, DirectoryInfo, FileStream and System.Drawing.Image.

Namespace Global.System.IO

    Public NotInheritable Class File
        Friend Shared Function Ruta(path As String) As String
            If Global.System.IO.Path.DirectorySeparatorChar = "\"c OrElse path Is Nothing Then Return path
            Return path.Replace("\"c, "/"c)
        End Function

        Public Shared Function Exists(path As String) As Boolean
            Return Not String.IsNullOrEmpty(path) AndAlso New FileInfo(Ruta(path)).Exists
        End Function

        Public Shared Sub Delete(path As String)
            Call New FileInfo(Ruta(path)).Delete()
        End Sub

        Public Shared Sub Copy(sourceFileName As String, destFileName As String, Optional overwrite As Boolean = False)
            Call New FileInfo(Ruta(sourceFileName)).CopyTo(Ruta(destFileName), overwrite)
        End Sub

        Public Shared Function Create(path As String) As FileStream
            Return New FileStream(Ruta(path), FileMode.Create)
        End Function

        Public Shared Function CreateText(path As String) As StreamWriter
            Return New StreamWriter(Ruta(path))
        End Function

        Public Shared Function OpenText(path As String) As StreamReader
            Return New StreamReader(Ruta(path))
        End Function

        Public Shared Sub WriteAllBytes(path As String, bytes As Byte())
            Using fs = Create(path)
                fs.Write(bytes, 0, bytes.Length)
            End Using
        End Sub

        Public Shared Function ReadAllBytes(path As String) As Byte()
            Using fs As New FileStream(Ruta(path), FileMode.Open, FileAccess.Read), ms As New MemoryStream
                fs.CopyTo(ms)
                Return ms.ToArray()
            End Using
        End Function
    End Class

    Public NotInheritable Class Directory
        Public Shared Function Exists(path As String) As Boolean
            Return Not String.IsNullOrEmpty(path) AndAlso New DirectoryInfo(File.Ruta(path)).Exists
        End Function

        Public Shared Function CreateDirectory(path As String) As DirectoryInfo
            Dim d As New DirectoryInfo(File.Ruta(path))
            d.Create()
            Return d
        End Function
    End Class

End Namespace

' The program calls Image.FromFile unqualified (and uses Image for nothing else): this class in its root namespace is
' the one those calls reach.
Friend NotInheritable Class Image
    Public Shared Function FromFile(filename As String) As Global.System.Drawing.Image
        Return Global.System.Drawing.Image.FromFile(Global.System.IO.File.Ruta(filename))
    End Function
End Class

Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property FileSystem As New RutasFileSystem
    End Class

    Friend NotInheritable Class RutasFileSystem
        Public Function FileExists(file As String) As Boolean
            Return Global.System.IO.File.Exists(file)
        End Function

        Public Function DirectoryExists(directory As String) As Boolean
            Return Global.System.IO.Directory.Exists(directory)
        End Function

        Public Sub CreateDirectory(directory As String)
            Global.System.IO.Directory.CreateDirectory(directory)
        End Sub

        Public Function GetFileInfo(file As String) As Global.System.IO.FileInfo
            Return New Global.System.IO.FileInfo(Global.System.IO.File.Ruta(file))
        End Function
    End Class
End Namespace
