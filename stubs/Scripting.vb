' Stand-in for the COM Scripting runtime (scrrun.dll, "Microsoft Scripting Runtime"): the
' FileSystemObject members the program calls, on System.IO, and Dictionary, which the program only
' declares. CreateObject("Scripting.FileSystemObject") finds FileSystemObject by its full name.
' Paths are looked up as Windows does ("\" separates, any letter case), like the OLE DB stand-in.
Imports System.IO
Imports System.Linq
Imports System.Data.OleDb

Namespace Global.Scripting

    Public Class FileSystemObject
        Public Function FileExists(ByVal fileSpec As String) As Boolean
            Return File.Exists(Jet.ResolvePath(fileSpec))
        End Function

        Public Function FolderExists(ByVal folderSpec As String) As Boolean
            Return Directory.Exists(Jet.ResolvePath(folderSpec))
        End Function

        ' As the COM method: fails when the folder is there or its parent is not.
        Public Sub CreateFolder(ByVal path As String)
            Dim p As String = Jet.ResolvePath(path).TrimEnd("/"c)
            If Directory.Exists(p) OrElse File.Exists(p) Then Throw New IOException("File already exists")
            Dim parent As String = IO.Path.GetDirectoryName(p)
            If parent <> "" AndAlso Not Directory.Exists(parent) Then Throw New DirectoryNotFoundException("Path not found")
            Directory.CreateDirectory(p)
        End Sub

        ' Deletes the folder and all it holds; a read-only file makes it fail, as without force (the
        ' one caller passes False).
        Public Sub DeleteFolder(ByVal folderSpec As String, ByVal force As Boolean)
            Dim p As String = Jet.ResolvePath(folderSpec)
            If Not Directory.Exists(p) Then Throw New DirectoryNotFoundException("Path not found")
            If Directory.GetFiles(p, "*", SearchOption.AllDirectories).Any(Function(f) (File.GetAttributes(f) And FileAttributes.ReadOnly) <> 0) Then
                Throw New UnauthorizedAccessException("Permission denied")
            End If
            Directory.Delete(p, True)
        End Sub
    End Class

    ' The COM class behind the FileSystemObject interface.
    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class

    ' Declared by the program; nothing on it is called.
    Public Class Dictionary
    End Class

End Namespace
