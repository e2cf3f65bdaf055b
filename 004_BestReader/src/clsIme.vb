Imports System.Runtime.InteropServices

''' <summary>
''' 输入法：中文输入法处在全角状态时，控件获得焦点或切换输入法后自动切回半角，免得输入全角的字母、数字。
''' </summary>
Public Class clsIme
    ''' <summary>
    ''' A context taken with ImmGetContext is handed back with ImmReleaseContext in
    ''' ChangeControlIme.
    ''' </summary>
    <DllImport("imm32.dll")> _
    Private Shared Function ImmGetContext(ByVal hwnd As IntPtr) As IntPtr
    End Function
    <DllImport("imm32.dll")> _
    Private Shared Function ImmReleaseContext(ByVal hwnd As IntPtr, ByVal himc As IntPtr) As Boolean
    End Function
    <DllImport("imm32.dll")> _
    Private Shared Function ImmGetOpenStatus(ByVal himc As IntPtr) As Boolean
    End Function
    <DllImport("imm32.dll")> _
    Private Shared Function ImmGetConversionStatus(ByVal himc As IntPtr, ByRef lpdw As Integer, ByRef lpdw2 As Integer) As Boolean
    End Function
    <DllImport("imm32.dll")> _
    Private Shared Function ImmSimulateHotKey(ByVal hwnd As IntPtr, ByVal lngHotkey As Integer) As Boolean
    End Function

    ''' <summary>
    ''' The first is the full-shape bit of the conversion mode; the second is the hot-key id that
    ''' toggles between full and half shape.
    ''' </summary>
    Private Const IME_CMODE_FULLSHAPE As Integer = &H8
    Private Const IME_CHOTKEY_SHAPE_TOGGLE As Integer = &H11

    ''' <summary>
    ''' 给控件及其所有子控件挂上半角处理。
    ''' </summary>
    Public Shared Sub SetIme(ByVal ctl As Control)
        ' Enter and ImeModeChanged run the same check. Calling SetIme twice on one control
        ' attaches the handler twice.
        AddHandler ctl.Enter, AddressOf ChangeControlIme
        AddHandler ctl.ImeModeChanged, AddressOf ChangeControlIme
        ' The recursion covers only the children present now; controls added later get no handler.
        For Each ctlChild As Control In ctl.Controls
            SetIme(ctlChild)
        Next
    End Sub

    Private Shared Sub ChangeControlIme(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctl As Control = CType(sender, Control)
        Try
            Dim himc As IntPtr = ImmGetContext(ctl.Handle)
            ' Only an open IME in full-shape mode is toggled. Simulating the shape hot key flips
            ' it to half shape, and a closed or half-shape IME is left alone.
            If ImmGetOpenStatus(himc) Then
                Dim iMode As Integer = 0
                Dim iSentence As Integer = 0
                If ImmGetConversionStatus(himc, iMode, iSentence) AndAlso (iMode And IME_CMODE_FULLSHAPE) > 0 Then
                    ImmSimulateHotKey(ctl.Handle, IME_CHOTKEY_SHAPE_TOGGLE)
                End If
            End If
            ' The context is released whether or not the shape was changed.
            ImmReleaseContext(ctl.Handle, himc)
        Catch ex As Exception
            ' 没有 imm32 的系统（如 Mono）不处理输入法
        End Try
    End Sub
End Class
