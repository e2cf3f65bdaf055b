' Stand-in for the Shockwave Flash ActiveX control (AxShockwaveFlashObjects.AxShockwaveFlash),
' which cannot run here. A plain control that keeps the movie path and FlashVars it is given;
' nothing is played or rendered.

Namespace AxShockwaveFlashObjects

    Public Class AxShockwaveFlash
        Inherits Control

        Public Property Movie() As String = ""
        Public Property FlashVars() As String = ""

        ''' <summary>Loads a movie; layer 0 replaces the main movie.</summary>
        Public Sub LoadMovie(ByVal layer As Integer, ByVal url As String)
            If layer = 0 Then Movie = url
        End Sub

        Public Sub Play()
        End Sub

        Public Sub autoplay()
        End Sub

        Public Sub Forward()
        End Sub
    End Class

End Namespace
