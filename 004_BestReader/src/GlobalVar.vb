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
    Private Declare Function RegisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Boolean
    Private Const WM_HOTKEY As Integer = &H312
    Public Event HotkeyPressed(ByVal sender As Object, ByVal e As HotkeyEventArgs)

    ''' <summary>
    ''' Registers the hot key on a window of its own (freed with it by DestroyHandle); wh is set once
    ''' the key is registered. Windows only: Mono has no RegisterHotKey and throws here.
    ''' </summary>
    Public Sub New(ByVal Id As Integer, ByVal fsModifiers As Integer, ByVal vkey As Integer, ByRef wh As System.Threading.ManualResetEvent)
        mwh = wh
        CreateHandle(New System.Windows.Forms.CreateParams With {.Caption = "GlobalHotkeyListener"})
        windowHandle = Handle.ToInt32
        If RegisterHotKey(Handle, Id, fsModifiers, vkey) Then mwh.Set()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_HOTKEY Then RaiseEvent HotkeyPressed(Me, New HotkeyEventArgs(CType((m.LParam.ToInt32 >> 16) And &HFFFF, System.Windows.Forms.Keys), CType(m.LParam.ToInt32 And &HFFFF, HotkeyModifierDefinition)))
        MyBase.WndProc(m)
    End Sub
End Class
