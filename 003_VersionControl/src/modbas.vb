' Holds the program's start folder, which is set when Form1 loads, and copies a directory tree
' into another, overwriting files of the same name.
Imports System.IO

Module modbas
    Public G_STARTPATH As String = ""
    Public Sub CopyDirectory(ByVal sourceDirectory As String, ByVal targetDirectory As String)
        Dim diSource As New DirectoryInfo(sourceDirectory)
        Dim diTarget As New DirectoryInfo(targetDirectory)

        CopyAll(diSource, diTarget)
    End Sub

    Private Sub CopyAll(ByVal source As DirectoryInfo, ByVal target As DirectoryInfo)
        If Not Directory.Exists(target.FullName) Then
            Directory.CreateDirectory(target.FullName)
        End If

        ' Copy each file into the new directory.
        For Each fi As FileInfo In source.GetFiles()
            ' Files already in the target that have no counterpart in the source are left in
            ' place.
            fi.CopyTo(Path.Combine(target.ToString, fi.Name), True)
        Next

        ' Copy each subdirectory using recursion.
        For Each diSourceSubDir As DirectoryInfo In source.GetDirectories
            ' CreateSubdirectory returns the existing folder when it is already there.
            Dim nextTargetSubDir As DirectoryInfo = target.CreateSubdirectory(diSourceSubDir.Name)
            CopyAll(diSourceSubDir, nextTargetSubDir)
        Next
    End Sub
End Module
