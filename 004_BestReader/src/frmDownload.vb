''' <summary>
''' Form class frmDownload; its body here declares no members.
''' </summary>
Public Class frmDownload
End Class
