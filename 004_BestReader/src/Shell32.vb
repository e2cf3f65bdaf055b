Imports System.Runtime.InteropServices

''' <summary>
''' shell32 的声明，供 IconReader 取文件和文件夹图标。
''' </summary>
Public Class Shell32
    Public Const MAX_PATH As Integer = 260

    ''' <summary>
    ''' Sequential layout with the Auto charset matches the native structure, so both strings
    ''' marshal as inline character arrays of MAX_PATH and 80.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
    Public Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As UInt32
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=MAX_PATH)> _
        Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> _
        Public szTypeName As String
    End Structure

    ''' <summary>
    ''' These are uFlags values, combined with Or. SHGFI_LARGEICON is zero, so the large icon is
    ''' chosen whenever SHGFI_SMALLICON is absent.
    ''' </summary>
    Public Const SHGFI_ICON As UInt32 = &H100UI
    Public Const SHGFI_LINKOVERLAY As UInt32 = &H8000UI
    Public Const SHGFI_LARGEICON As UInt32 = &H0UI
    Public Const SHGFI_SMALLICON As UInt32 = &H1UI
    Public Const SHGFI_OPENICON As UInt32 = &H2UI
    Public Const SHGFI_USEFILEATTRIBUTES As UInt32 = &H10UI

    ''' <summary>
    ''' These dwFileAttributes values are consulted only with SHGFI_USEFILEATTRIBUTES, which lets
    ''' the icon come from the name alone without the file existing.
    ''' </summary>
    Public Const FILE_ATTRIBUTE_DIRECTORY As UInt32 = &H10UI
    Public Const FILE_ATTRIBUTE_NORMAL As UInt32 = &H80UI

    <DllImport("shell32.dll", CharSet:=CharSet.Auto)> _
    Public Shared Function SHGetFileInfo(ByVal pszPath As String, ByVal dwFileAttributes As UInt32, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As UInt32, ByVal uFlags As UInt32) As IntPtr
    End Function
End Class
