' Stand-in for the Microsoft Scripting Runtime (a Windows COM library that can't be had here):
' only the FileSystemObject.GetFolder and Folder members that the program calls, over System.IO.
' Paths keep the backslash form the callers build and compare.
Namespace Global.Scripting

    Public Class FileSystemObject

        Public Function GetFolder(ByVal FolderPath As String) As Folder
            If Not System.IO.Directory.Exists(FolderPath) Then Throw New System.IO.DirectoryNotFoundException(FolderPath)
            Return New Folder(FolderPath)
        End Function

    End Class

    Public Class Folder

        Public ReadOnly Property Path As String

        Friend Sub New(ByVal FolderPath As String)
            Path = FolderPath
        End Sub

        ' The subfolders by name, each with the parent's path & "\" & its name.
        Public ReadOnly Property SubFolders As System.Collections.Generic.List(Of Folder)
            Get
                Dim Items As New System.Collections.Generic.List(Of Folder)
                For Each Item As String In System.IO.Directory.GetDirectories(Path)
                    Items.Add(New Folder(Path & "\" & System.IO.Path.GetFileName(Item)))
                Next
                Return Items
            End Get
        End Property

    End Class

End Namespace
