' Stand-in for the Microsoft Scripting Runtime, a Windows COM library that is not to be had here.
' It holds only what Form1 uses and answers from the real file system.
Namespace Global.Scripting

    Public Interface FileSystemObject
        Function FolderExists(ByVal FolderSpec As String) As Boolean
    End Interface

    Public Class FileSystemObjectClass
        Implements FileSystemObject

        Public Function FolderExists(ByVal FolderSpec As String) As Boolean Implements FileSystemObject.FolderExists
            Return System.IO.Directory.Exists(FolderSpec)
        End Function
    End Class

End Namespace
