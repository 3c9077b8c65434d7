' Stands in for IWshRuntimeLibrary.FileSystemObject (the Windows Script Host file system object), over System.IO.
Imports System.IO

Namespace IWshRuntimeLibrary

    Public Class FileSystemObject

        Public Function FolderExists(ByVal FolderSpec As String) As Boolean
            Return Directory.Exists(FolderSpec)
        End Function

        Public Sub CreateFolder(ByVal Path As String)
            Directory.CreateDirectory(Path)
        End Sub

        Public Function FileExists(ByVal FileSpec As String) As Boolean
            Return File.Exists(FileSpec)
        End Function

        ' The extension of the path's last part, without the dot; "" when it has none.
        Public Function GetExtensionName(ByVal Path As String) As String
            Dim name As String = Path.Substring(Path.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
            Dim dot As Integer = name.LastIndexOf("."c)
            If dot < 0 Then Return ""
            Return name.Substring(dot + 1)
        End Function

        Public Sub CopyFile(ByVal Source As String, ByVal Destination As String, Optional ByVal OverWriteFiles As Boolean = True)
            File.Copy(Source, Destination, OverWriteFiles)
        End Sub

        ' With Force, a read-only file is deleted too.
        Public Sub DeleteFile(ByVal FileSpec As String, Optional ByVal Force As Boolean = False)
            If Force Then File.SetAttributes(FileSpec, FileAttributes.Normal)
            File.Delete(FileSpec)
        End Sub

    End Class

    Public Class FileSystemObjectClass
        Inherits FileSystemObject
    End Class

End Namespace
