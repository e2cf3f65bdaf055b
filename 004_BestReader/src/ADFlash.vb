''' <summary>
''' Shows a Flash advertisement in its own window. iniSwf builds a Flash ActiveX control at run
''' time, fills the form with it and loads AD.swf from the application folder, passing the ad
''' content as a Flash variable. When loaded, the form places itself at the lower right of the
''' screen. A click on the movie opens the form's Tag through IExplore.exe, but only when the Tag is
''' an absolute http or https address.
''' </summary>
Public Class ADFlash

    Public Sub iniSwf(ByVal flv As String)
        Dim axShockwaveFlash1 As Object = New AxShockwaveFlashObjects.AxShockwaveFlash
        Me.Controls.Add(axShockwaveFlash1)
        AddHandler CType(axShockwaveFlash1, AxShockwaveFlashObjects.AxShockwaveFlash).Click, AddressOf AxShockwaveFlash1_Click
        With axShockwaveFlash1
            .Dock = DockStyle.Fill
            .Enabled = True
            .Location = New System.Drawing.Point(0, 25)
            .Name = "AxShockwaveFlash1"
            .Size = New System.Drawing.Size(756, 390)
            .TabIndex = 2
            ' Any failure while setting the variables or loading the movie is swallowed, which
            ' leaves an empty control on the form.
            Try
                .FlashVars = "vcastr_file=" & flv
                .LoadMovie(0, AppDomain.CurrentDomain.BaseDirectory & "AD.swf")
                .Play()
                .autoplay()
            Catch ex As Exception

            End Try

        End With
    End Sub

    Private Sub ADFlash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Example: a 1920×1040 working area and a 300×200 form give Left 1620 and Top 830, ten
        ' pixels above the bottom edge.
        Me.Left = My.Computer.Screen.WorkingArea.Width - Me.Width
        Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height - 10
    End Sub

    Private Sub AxShockwaveFlash1_Click()

        Try
            ' A Nothing Tag makes ToString throw here, and the catch below reports it.
            Dim linkArgument As String = getLinkArgument(Me.Tag.ToString)
            If linkArgument IsNot Nothing Then
                System.Diagnostics.Process.Start("IExplore.exe", linkArgument)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "ADText")
        End Try
    End Sub

    Private Shared Function getLinkArgument(ByVal link As String) As String
        Dim linkUri As Uri = Nothing
        If Uri.TryCreate(link.Trim(), UriKind.Absolute, linkUri) AndAlso
            (linkUri.Scheme = Uri.UriSchemeHttp OrElse linkUri.Scheme = Uri.UriSchemeHttps) Then
            ' Returns the normalized absolute form of the link; a relative path, a non-web scheme
            ' or unparsable text returns Nothing, so nothing is launched.
            Return linkUri.AbsoluteUri
        End If
        Return Nothing
    End Function


End Class
