' Stand-in for My.Computer.FileSystem (Microsoft.VisualBasic.MyServices.FileSystemProxy of Visual Basic's
' run-time), whose DeleteFile(file, showUI, recycle) under Mono deletes a directory: it hands the call to
' FileIO.FileSystem.DeleteDirectory, which throws DirectoryNotFoundException for a file. The program's My.Computer
' gives Visual Basic's FileIO.FileSystem instead, whose shared members the proxy hands every call to anyway.
Namespace My

    Partial Friend Class MyComputer

        ''' <summary>The file system, through FileIO.FileSystem.</summary>
        Public Shadows ReadOnly Property FileSystem As Microsoft.VisualBasic.FileIO.FileSystem
            Get
                Return New Microsoft.VisualBasic.FileIO.FileSystem()
            End Get
        End Property

    End Class

End Namespace
