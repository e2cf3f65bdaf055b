' Stand-in for the vector drawing (SVG) control behind MyDesk.vectorControl1, a third-party
' control that is not available here. A plain control that keeps the SVG text it loads: LoadSVG
' sets XmlCode, XmlCode gives it back; nothing is drawn.

Namespace VectorControl

    Public Class VectorControl
        Inherits Control

        Public Property XmlCode() As String = ""

        Public Sub LoadSVG(ByVal svg As String)
            XmlCode = svg
        End Sub
    End Class

End Namespace
