Namespace Off_Button
    ''' <summary>
    ''' 图片按钮：img 是按钮上的图；背景平时为 img_back，鼠标移上为 img_on，按下为 img_click。
    ''' 没有给 img 时，从 folder 目录下的 filename 文件读图。
    ''' </summary>
    Public Class off_button
        Inherits System.Windows.Forms.Button

        ''' <summary>
        ''' The images are kept in fields so mouse events can switch the background among them.
        ''' </summary>
        Private _img As Image = Nothing
        Private _img_back As Image = Nothing
        Private _img_on As Image = Nothing
        Private _img_click As Image = Nothing

        Public Property filename() As String
        Public Property folder() As String

        Public Property img() As Image
            Get
                Return _img
            End Get
            Set(ByVal value As Image)
                _img = value
                ' img sets the button's Image itself, which no mouse state changes.
                Me.Image = value
            End Set
        End Property

        Public Property img_back() As Image
            Get
                Return _img_back
            End Get
            Set(ByVal value As Image)
                _img_back = value
                ' img_back shows at once, while img_on and img_click take effect only on mouse
                ' events.
                Me.BackgroundImage = value
            End Set
        End Property

        Public Property img_on() As Image
            Get
                Return _img_on
            End Get
            Set(ByVal value As Image)
                _img_on = value
            End Set
        End Property

        Public Property img_click() As Image
            Get
                Return _img_click
            End Get
            Set(ByVal value As Image)
                _img_click = value
            End Set
        End Property

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ' A file is read only when no img was assigned and both folder and filename are set; a
            ' missing file leaves the button without an image.
            If _img Is Nothing AndAlso folder <> "" AndAlso filename <> "" Then
                If System.IO.File.Exists(System.IO.Path.Combine(folder, filename)) Then
                    ' Image.FromFile keeps the file open while the image is in use.
                    img = Image.FromFile(System.IO.Path.Combine(folder, filename))
                End If
            End If
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
            ' A state whose image is Nothing keeps the current background, so without img_on,
            ' hovering leaves img_back showing.
            If _img_on IsNot Nothing Then Me.BackgroundImage = _img_on
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
            If _img_back IsNot Nothing Then Me.BackgroundImage = _img_back
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal mevent As System.Windows.Forms.MouseEventArgs)
            ' Pressing shows img_click; releasing goes back to img_on, and img_back returns only
            ' when the mouse leaves.
            If _img_click IsNot Nothing Then Me.BackgroundImage = _img_click
            MyBase.OnMouseDown(mevent)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal mevent As System.Windows.Forms.MouseEventArgs)
            If _img_on IsNot Nothing Then Me.BackgroundImage = _img_on
            MyBase.OnMouseUp(mevent)
        End Sub
    End Class
End Namespace
