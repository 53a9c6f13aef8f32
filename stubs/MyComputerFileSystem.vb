' Stand-in for one member of Visual Basic's runtime that fails under Mono, compiled in only when not building on Windows:
' there My.Computer.FileSystem.DeleteFile(file, UIOption, RecycleOption) deletes a directory instead of the file.
' The calls on My.Computer.FileSystem stay as they are and go to Microsoft.VisualBasic.FileIO.FileSystem.
Namespace My

    Partial Friend Class MyComputer

        Public Shadows ReadOnly Property FileSystem() As MonoFileSystem
            Get
                Return New MonoFileSystem
            End Get
        End Property

    End Class

    Friend Class MonoFileSystem

        Public Function ReadAllText(file As String, encoding As System.Text.Encoding) As String
            Return FileIO.FileSystem.ReadAllText(file, encoding)
        End Function

        Public Sub DeleteFile(file As String, showUI As FileIO.UIOption, recycle As FileIO.RecycleOption)
            FileIO.FileSystem.DeleteFile(file, showUI, recycle)
        End Sub

    End Class
End Namespace
