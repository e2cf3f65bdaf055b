' Holds pairs of inverse conversions: image extensions to labels such as "JPEG Image (*.jpg)",
' hotkey modifier bit masks to Alt/Ctrl/Shift flags and text, and three virtual-key codes to
' letters. makeRectangle turns two corner points into a rectangle with a size that is never
' negative.
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Imaging

Module general
    '文件类型映像函数 ---------- v1.2
    Public Function map_Format_to_Visual(ByVal srcSubfix As String) As String
        ' Matching is exact and case-sensitive, so "JPG" gives an empty string.
        Select Case srcSubfix
            Case "jpg" : Return "JPEG Image (*.jpg)"
            Case "bmp" : Return "Windows Bitmap (*.bmp)"
            Case "gif" : Return "GIF Image (*.gif)"
            Case "png" : Return "PNG Image (*.png)"
            Case "tif" : Return "TIFF Image (*.tif)"
            Case Else : Return ""
        End Select
    End Function

    Public Function map_Visual_to_Format(ByVal srcFormat As String) As String
        Dim mystr As String = ""
        ' Keeps the three characters before the final one: "PNG Image (*.png)" → "png)" → "png".
        mystr = Microsoft.VisualBasic.Right(srcFormat, 4)
        mystr = Microsoft.VisualBasic.Left(mystr, 3)
        Return mystr
    End Function

    '键盘修改键相关 ---------- v1.2
    Public Function map_Modifier_to_Visual(ByVal srcModifier As Integer, ByRef isAlt As Boolean, _
                                       ByRef isCtrl As Boolean, ByRef isShift As Boolean)
        isAlt = False
        isCtrl = False
        isShift = False
        ' The bits are 1 Alt, 2 Ctrl and 4 Shift, as in RegisterHotKey's modifiers. The text ends
        ' with " + " so a key name can follow, and 0 or values above 7 return "" with all flags
        ' False.
        Select Case srcModifier
            Case 3 : isAlt = True : isCtrl = True : Return "Alt + Ctrl + "
            Case 5 : isAlt = True : isShift = True : Return "Alt + Shift + "
            Case 6 : isCtrl = True : isShift = True : Return "Ctrl + Shift + "
            Case 7 : isAlt = True : isCtrl = True : isShift = True : Return "Alt + Ctrl + Shift + "
            Case 1 : isAlt = True : Return "Alt + "
            Case 2 : isCtrl = True : Return "Ctrl + "
            Case 4 : isShift = True : Return "Shift + "
            Case Else : Return ""
        End Select
    End Function

    Public Sub map_Visual_to_Modifier(ByRef srcModifier As Integer, ByVal isAlt As Boolean, _
                                           ByVal isCtrl As Boolean, ByVal isShift As Boolean)
        ' This is the inverse of the above: Ctrl and Shift give 2 + 4 = 6.
        srcModifier = 0
        If isAlt Then srcModifier += 1
        If isCtrl Then srcModifier += 2
        If isShift Then srcModifier += 4
    End Sub

    Public Sub map_vkey_to_Visual(ByVal srcVkey As Integer, ByRef Keyname As String)
        ' Letter virtual-key codes equal their uppercase ASCII codes, and any other code leaves
        ' Keyname unchanged.
        Select Case srcVkey
            Case 84 : Keyname = "T"
            Case 71 : Keyname = "G"
            Case 79 : Keyname = "O"
        End Select
    End Sub

    Public Sub map_Visual_to_vkey(ByRef srcVkey As Integer, ByVal Keyname As String)
        ' Any other name leaves srcVkey unchanged.
        Select Case Keyname
            Case "T" : srcVkey = 84
            Case "G" : srcVkey = 71
            Case "O" : srcVkey = 79
        End Select
    End Sub

    Public Function makeRectangle(ByVal stX As Integer, ByVal stY As Integer, _
                                ByVal endX As Integer, ByVal endY As Integer) As Rectangle
        Dim tmpRect As Rectangle

        ' The corners are normalized so the size is never negative: (50,80) to (10,20) gives X 10,
        ' Y 20, width 40 and height 60.
        If stX > endX Then
            tmpRect.X = endX
        Else
            tmpRect.X = stX
        End If


        If stY > endY Then
            tmpRect.Y = endY
        Else
            tmpRect.Y = stY
        End If

        tmpRect.Width = Math.Abs(endX - stX)
        tmpRect.Height = Math.Abs(endY - stY)

        Return tmpRect
    End Function


End Module
