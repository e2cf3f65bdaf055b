Imports System.Drawing
Imports System.Runtime.InteropServices

''' <summary>
''' Gets shell icons by name and attributes. With SHGFI_USEFILEATTRIBUTES the path does not need to
''' exist on disk.
''' </summary>
Public Class IconReader
    Public Enum FolderType
        Open = 0
        Closed = 1
    End Enum
    Public Enum IconSize
        Large = 0
        Small = 1
    End Enum
    Public Shared Function GetFileIcon(ByVal name As String, ByVal size As IconSize, ByVal linkOverlay As Boolean) As Icon
        Dim shfi As New Shell32.SHFILEINFO()
        Dim flags As UInt32 = Shell32.SHGFI_ICON Or Shell32.SHGFI_USEFILEATTRIBUTES

        If True = linkOverlay Then flags += Shell32.SHGFI_LINKOVERLAY

        ' Check the size specified for return.   
        If IconSize.Small = size Then
            flags += Shell32.SHGFI_SMALLICON
        Else
            flags += Shell32.SHGFI_LARGEICON
        End If


        ' On return, shfi.hIcon holds an icon handle that this code must destroy.
        Shell32.SHGetFileInfo(name, Shell32.FILE_ATTRIBUTE_NORMAL, shfi, Marshal.SizeOf(shfi), flags)


        ' Copy (clone) the returned icon to a new object, thus allowing us to clean-up properly.
        Dim icon As Icon = DirectCast(Icon.FromHandle(shfi.hIcon).Clone(), Icon)
        ' The clone above has its own copy, so destroying the shell's handle here leaves the
        ' returned Icon usable. The clone must come first.
        User32.DestroyIcon(shfi.hIcon) ' Cleanup
        Return icon
    End Function
    Public Shared Function GetFolderIcon(ByVal size As IconSize, ByVal folderType As FolderType) As Icon
        Dim flags As UInt32 = Shell32.SHGFI_ICON + Shell32.SHGFI_USEFILEATTRIBUTES

        If FolderType.Open = folderType Then
            flags += Shell32.SHGFI_OPENICON
        End If

        If IconSize.Small = size Then
            flags += Shell32.SHGFI_SMALLICON
        Else
            flags += Shell32.SHGFI_LARGEICON
        End If

        ' Get the folder icon
        Dim shfi As Shell32.SHFILEINFO = New Shell32.SHFILEINFO()
        ' Asks for the icon of the directory attribute alone rather than of any real folder.
        Shell32.SHGetFileInfo(Nothing, Shell32.FILE_ATTRIBUTE_DIRECTORY, shfi, Marshal.SizeOf(shfi), flags)

        System.Drawing.Icon.FromHandle(shfi.hIcon) ' Load the icon from an HICON handle

        ' Now clone the icon, so that it can be successfully stored in an ImageList 
        Dim icon As Icon = DirectCast(Icon.FromHandle(shfi.hIcon).Clone(), Icon)

        ' Same order as in GetFileIcon: clone first, then destroy the shell handle.
        User32.DestroyIcon(shfi.hIcon) ' Cleanup
        Return icon
    End Function
End Class
