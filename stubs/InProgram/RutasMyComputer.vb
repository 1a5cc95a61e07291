' Stand-in for My.Computer.FileSystem (the members the program calls), compiled into the program: Microsoft.VisualBasic's
' FileSystem asks the framework's File and Directory, which don't map Windows paths under Mono; these hand on to the
' program's stand-in of those two classes (RutasWindows.vb), which does.

Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly rutas As New RutasFileSystem

        Public Shadows ReadOnly Property FileSystem As RutasFileSystem
            Get
                Return rutas
            End Get
        End Property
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
