''' <summary>
''' Lets the user edit a hotkey. On load, settings are read from config.ini beside the executable
''' and shown through the checkboxes and key list. Save maps the controls back, writes the file, and
''' has G_Main unload and reload its hotkey only when the key or modifiers changed.
''' </summary>
Public Class frmKeyConfig
    Private Sub Save_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_btn.Click
        map_Visual_to_Modifier(hotfsModifiers, Alt_chk.Checked, Ctrl_chk.Checked, Shift_chk.Checked)
        Debug.Print(hotfsModifiers)
        map_Visual_to_vkey(hotVkey, hotVkey_lst.Text)

        ' Writing happens after both mappings, so the file is written once the new choices are in
        ' hotfsModifiers and hotVkey.
        IOA.set_Config(AppDomain.CurrentDomain.BaseDirectory & "config.ini")

        If hotVkey_reg <> hotVkey Or hotfsModifiers_reg <> hotfsModifiers Then
            G_Main.hotkey_unload()
            G_Main.Hotkey_Load()
        End If

        Me.Close()
    End Sub

    Public Sub Show_parameters_on_screen()
        Dim tss As String = map_Modifier_to_Visual(hotfsModifiers, Alt_chk.Checked, Ctrl_chk.Checked, Shift_chk.Checked)
        map_vkey_to_Visual(hotVkey, hotVkey_lst.Text)
        tss = tss & hotVkey_lst.Text
    End Sub

    Private Sub frmKeyConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        IOA.get_Config(AppDomain.CurrentDomain.BaseDirectory & "config.ini")
        Show_parameters_on_screen()
    End Sub

    Private Sub Cancel_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_btn.Click
        Me.Close()
    End Sub
End Class
