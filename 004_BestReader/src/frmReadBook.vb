' A form that fills the screen's working area when it loads. It has a public booOK flag and a
' timer that switches itself off on its first tick.
Imports System.Windows.Forms

Public Class frmReadBook

    Public booOK As Boolean = False
    Private Sub frmReadBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' WorkingArea leaves out the taskbar, so the window covers the screen without hiding it.
        Me.Top = My.Computer.Screen.WorkingArea.Top
        Me.Left = My.Computer.Screen.WorkingArea.Left
        Me.Width = My.Computer.Screen.WorkingArea.Width
        Me.Height = My.Computer.Screen.WorkingArea.Height
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
    End Sub
End Class
