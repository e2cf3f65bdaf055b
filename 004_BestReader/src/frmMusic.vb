''' <summary>
''' Declares no members in this class body; modBas keeps an instance in G_Music.
''' </summary>
Public Class frmMusic
End Class
