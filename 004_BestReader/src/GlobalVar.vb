''' <summary>
''' Application-wide state: every form reads and writes these same fields.
''' </summary>
Module GlobalVar
    Public Prefix_fn As String
    Public Dir_Path As String
    Public Area As Integer = 3
    Public Subfix_fn As String
    Public Scr_num As Integer = 0
    Public hotfsModifiers As Integer
    Public hotVkey As Integer
    Public imgRect As Rectangle
    Public hotId As Integer
    Public hotfsModifiers_reg As Integer
    Public hotVkey_reg As Integer
    Public Startup_path As String

End Module

''' <summary>
''' The NativeWindow base supplies a window handle and WndProc for message handling.
''' </summary>
Public Class GlobalHotkeyListener
    Inherits System.Windows.Forms.NativeWindow

    Private windowHandle As Integer
    Private mwh As System.Threading.ManualResetEvent

    Public Sub New(ByVal Id As Integer, ByVal fsModifiers As Integer, ByVal vkey As Integer, ByRef wh As System.Threading.ManualResetEvent)

    End Sub
End Class
