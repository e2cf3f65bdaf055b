Imports System.Runtime.InteropServices

''' <summary>
''' user32 的声明：释放 SHGetFileInfo 返回的图标句柄。
''' </summary>
Public Class User32
    <DllImport("user32.dll", SetLastError:=True)> _
    Public Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Integer
    End Function
End Class
