' Stand-in for the SkyDrive client window SkyDriveManager.mainGUI (a third-party component and
' online service not available here): an empty tab saying that no SkyDrive is connected.

Namespace SkyDriveManager

    Public Class mainGUI
        Inherits WeifenLuo.WinFormsUI.DockContent

        Public Sub New()
            Text = "SkyDrive"
            Tag = "mySkyDrive"
            Dim info As New Label()
            info.Dock = DockStyle.Fill
            info.TextAlign = ContentAlignment.MiddleCenter
            info.Text = "未连接 SkyDrive"
            Controls.Add(info)
        End Sub
    End Class

End Namespace
