' Displays an image advertisement that opens its link when clicked. getAD asks DatabaseBackDo for
' picture ads and passes this control as mObject. getADDs stores the returned XML and enables
' Timer1, whose next tick switches itself off, sets a 30-second interval for later runs and calls
' getXmdate. getXmdate picks one ad at random, downloads its image, stores the link in Tag and the
' title in the tooltip, then reveals the owning BookSearch's Panel1. mBookSearch must be set
' before an ad with content is parsed, because getXmdate reaches Panel1 through it.
Partial Public Class ADPicture
    Private adXml As String = ""
    Private adCount As Integer = 0
    Private _BookSearch As BookSearch

    Public Property mBookSearch() As BookSearch
        Get
            Return _BookSearch
        End Get
        Set(ByVal value As BookSearch)
            _BookSearch = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' The hand cursor and the Click handler are attached in the constructor, so the control is
        ' clickable before any ad arrives. A click before Tag is set throws on Tag.ToString, and
        ' the handler's catch reports it.
        Me.Cursor = Cursors.Hand
        AddHandler Me.Click, AddressOf PictureBox_Click
    End Sub
    Public Sub getAD()
        Dim mBack As New DatabaseBackDo
        mBack.mType = "getADPicture"
        mBack.mObject = Me
        If Not G_ADOK Then
            mBack.mUrl = "http://sdkexa.ads.example/ntr?p=YOUR_PICTURE_AD_ID*2*o*f*u"
        Else
            mBack.mUrl = "http://sdk.ads.example/ntr?p=YOUR_PICTURE_AD_ID*2*o*f*u"
        End If
        mBack.startRunBGSearch()
    End Sub

    Public Sub getADDs(ByVal XML As String)
        Try

            adXml = XML
            ' Parsing is deferred to the timer tick rather than done here; each call arms exactly
            ' one tick.
            Timer1.Enabled = True
        Catch ex As Exception
            ShowStandardError(ex, "getADDs")
            Timer1.Enabled = False
        End Try
    End Sub

    Private Sub PictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim linkArgument As String = getLinkArgument(Me.Tag.ToString)
            If linkArgument IsNot Nothing Then
                System.Diagnostics.Process.Start("IExplore.exe", linkArgument)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "PictureBox_Click")
        End Try
    End Sub

    Private Shared Function getLinkArgument(ByVal link As String) As String
        Dim linkUri As Uri = Nothing
        If Uri.TryCreate(link.Trim(), UriKind.Absolute, linkUri) AndAlso
            (linkUri.Scheme = Uri.UriSchemeHttp OrElse linkUri.Scheme = Uri.UriSchemeHttps) Then
            Return linkUri.AbsoluteUri
        End If
        Return Nothing
    End Function

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' The timer stops itself first, so it fires once per getADDs call and does not rotate
            ' ads by itself. The 30000 ms interval only applies the next time the timer is
            ' enabled.
            Timer1.Enabled = False
            If Timer1.Interval <> 30000 Then
                Timer1.Interval = 30000
            End If
            If adXml <> "" Then
                getXmdate(adXml)
            End If

        Catch ex As Exception
            ShowStandardError(ex, "picADText")
            Timer1.Enabled = False
        End Try
    End Sub

    Public Sub getXmdate(ByVal Xml As String)
        ' This method has no Try. An empty or malformed payload throws into Timer1_Tick, which
        ' reports the error and leaves the timer off.
        If Xml.Substring(0, 1) <> "<" Then
            Xml = Xml.Substring(1, Xml.Length - 1)
        End If
        Dim doc As New System.Xml.XmlDocument
        doc.XmlResolver = Nothing
        doc.LoadXml(Xml)
        Dim res As System.Xml.XmlNode = doc.SelectSingleNode("//presult/ads")
        Dim isADs As Boolean = False
        adCount = res.ChildNodes.Count
        If adCount > 0 Then


            Dim randomIndex As Integer = New Random().Next(0, adCount)
            Dim num As Integer = 0
            For Each node As System.Xml.XmlNode In res.ChildNodes
                If num = randomIndex Then
                    For Each node_item As System.Xml.XmlNode In node.ChildNodes
                        If node_item.Name.ToUpper = "content".ToUpper Then
                            ' The download runs synchronously on the calling thread. If it fails,
                            ' getUrlImage returns Nothing, so the image is cleared while isADs
                            ' still becomes true.
                            Me.Image = getUrlImage(node_item.InnerText)
                            isADs = True
                        ElseIf node_item.LocalName.ToUpper = "linkurl".ToUpper Then
                            Me.Tag = node_item.InnerText
                        ElseIf node_item.LocalName.ToUpper = "title".ToUpper Then
                            ToolTip1.SetToolTip(Me, node_item.InnerText)
                        End If
                    Next
                End If
                num += 1
            Next
            If isADs Then
                ' Throws if mBookSearch was never assigned.
                If Not _BookSearch.Panel1.Visible Then
                    _BookSearch.Panel1.Visible = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns Nothing instead of throwing when the request, the response or the image decoding
    ''' fails.
    ''' </summary>
    Private Function getUrlImage(ByVal ImageUrl As String) As Image
        Dim ImageMap As Image = Nothing
        Try
            Dim mystream As System.IO.Stream
            Dim swebrequest As System.Net.WebRequest = System.Net.WebRequest.Create(ImageUrl)
            Dim swebresponse As System.Net.WebResponse = swebrequest.GetResponse
            mystream = swebresponse.GetResponseStream
            ImageMap = System.Drawing.Image.FromStream(mystream)
            mystream.Close()
        Catch ex As Exception
        End Try
        Return ImageMap
    End Function

End Class
