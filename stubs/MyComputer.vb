' Stand-in for one member of Visual Basic's run-time library that fails under Mono:
' My.Computer.FileSystem.DeleteFile(file, UIOption, RecycleOption) throws there for a file
' that exists. Compiled into the program; every other member is the library's own.
Namespace My

    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property FileSystem As MyFileSystem
            Get
                Return New MyFileSystem
            End Get
        End Property

    End Class

    Friend Class MyFileSystem

        ''' <summary>
        ''' SendToRecycleBin moves the file into the desktop's trash folder (XDG), under a name
        ''' that no earlier deleted file has; DeletePermanently deletes it.
        ''' </summary>
        Public Sub DeleteFile(ByVal file As String, ByVal showUI As Microsoft.VisualBasic.FileIO.UIOption, ByVal recycle As Microsoft.VisualBasic.FileIO.RecycleOption)
            If recycle = Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently Then
                IO.File.Delete(file)
                Exit Sub
            End If
            Dim Trash As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".local/share/Trash/files")
            IO.Directory.CreateDirectory(Trash)
            Dim Target As String = IO.Path.Combine(Trash, IO.Path.GetFileName(file))
            Dim Count As Integer = 1
            While IO.File.Exists(Target) OrElse IO.Directory.Exists(Target)
                Count = Count + 1
                Target = IO.Path.Combine(Trash, IO.Path.GetFileNameWithoutExtension(file) & "." & Count & IO.Path.GetExtension(file))
            End While
            IO.File.Move(file, Target)
        End Sub

    End Class

End Namespace
