' Shows rotating text advertisements in this link control and in the main window's status bar.
' getADText requests text ads through DatabaseBackDo. getADDs stores the returned XML and enables
' Timer1. A successful tick never turns the timer off, so getXmdate keeps re-parsing the same XML
' and makes fresh random picks. A click records one entry per link per day in My.Settings.ADClick
' and raises a counter in the main window's status label, up to 10. It then opens the link when
' that link is an absolute http or https address. mBookSearch must be set before ads are parsed.
Partial Public Class ADText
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

        AddHandler Me.LinkClicked, AddressOf LinkLabel_Click
    End Sub
    Public Sub getADText()
        Dim mBack As New DatabaseBackDo
        mBack.mType = "getADText"
        mBack.mObject = Me
        If Not G_ADOK Then
            mBack.mUrl = "http://sdkexa.ads.example/ntr?p=YOUR_TEXT_AD_ID*1*o*f*u"
        Else
            mBack.mUrl = "http://sdk.ads.example/ntr?p=YOUR_TEXT_AD_ID*1*o*f*u"
        End If
        mBack.startRunBGSearch()
    End Sub

    Public Sub getADDs(ByVal XML As String)
        Try
            adXml = XML
            Timer1.Enabled = True
        Catch ex As Exception
            ShowStandardError(ex, "getADDs")
        End Try
    End Sub

    Private Sub LinkLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The key is the link followed by the day as yyyyMMdd and is stored with a trailing
            ' "|". If the same link was already clicked today, the counter is left alone, but the
            ' link still opens.
            If My.Settings.ADClick.IndexOf(Me.Tag.ToString & Format(Now(), "yyyyMMdd")) = -1 Then
                My.Settings.ADClick &= (Me.Tag.ToString & Format(Now(), "yyyyMMdd") & "|")
                ' The counter lives in the label's Tag as a numeric string and stops at 10: a Tag
                ' of 9 becomes 10 and shows "+10", while a Tag of 10 stays unchanged.
                If CInt(G_Main.ToolStripStatusLabel6.Tag.ToString) < 10 Then
                    G_Main.ToolStripStatusLabel6.Tag = CInt(G_Main.ToolStripStatusLabel6.Tag.ToString) + 1
                    G_Main.ToolStripStatusLabel6.Text = "+" & G_Main.ToolStripStatusLabel6.Tag.ToString
                End If
            End If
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
            Return linkUri.AbsoluteUri
        End If
        Return Nothing
    End Function

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try

            ' Unlike ADPicture, this tick does not disable the timer, so ticks repeat. The first
            ' tick uses the designer interval and later ones use 16000 ms.
            If Timer1.Interval <> 16000 Then
                Timer1.Interval = 16000
            End If
            If adXml <> "" Then
                getXmdate(adXml)
            End If
        Catch ex As Exception
            ShowStandardError(ex, "ADText")
            Timer1.Enabled = False
        End Try
    End Sub

    Public Sub getXmdate(ByVal Xml As String)
        ' Every failure, including an empty or malformed payload, is swallowed by the empty catch.
        ' The timer keeps firing, and whatever was already set stays shown.
        Try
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
                ' A second, independent pick feeds the main window's status bar. Its text and
                ' tooltip come from the chosen ad's content and title, while its link goes into
                ' ToolStripStatusLabel5's Tag.
                Dim random_Status As Integer = New Random().Next(0, adCount)
                Dim num As Integer = 0
                Dim num_Status As Integer = 0
                For Each node As System.Xml.XmlNode In res.ChildNodes
                    If num = randomIndex Then
                        For Each node_item As System.Xml.XmlNode In node.ChildNodes
                            If node_item.Name.ToUpper = "content".ToUpper Then
                                Me.Text = node_item.InnerText
                                isADs = True
                            ElseIf node_item.LocalName.ToUpper = "linkurl".ToUpper Then
                                Me.Tag = node_item.InnerText
                            ElseIf node_item.LocalName.ToUpper = "title".ToUpper Then
                                ToolTip1.SetToolTip(Me, node_item.InnerText)
                            End If
                        Next
                    End If
                    ' num and num_Status both count node positions, and each is compared with its
                    ' own random index. So the label and the status bar may show the same ad or
                    ' different ones.
                    num += 1
                    If num_Status = random_Status Then
                        For Each node_item As System.Xml.XmlNode In node.ChildNodes
                            If node_item.Name.ToUpper = "content".ToUpper Then
                                G_Main.ToolStripStatusLabel.Text = node_item.InnerText
                                isADs = True
                            ElseIf node_item.LocalName.ToUpper = "linkurl".ToUpper Then
                                G_Main.ToolStripStatusLabel5.Tag = node_item.InnerText
                            ElseIf node_item.LocalName.ToUpper = "title".ToUpper Then
                                G_Main.ToolStripStatusLabel.ToolTipText = node_item.InnerText
                            End If
                        Next
                    End If
                    num_Status += 1
                Next
                ' isADs is true if either pick had content. Label2 is made visible together with
                ' AdText1 only when AdText1 goes from hidden to visible.
                If isADs Then
                    If Not _BookSearch.AdText1.Visible Then
                        _BookSearch.AdText1.Visible = True
                        _BookSearch.Label2.Visible = True
                    End If
                End If

            End If
        Catch ex As Exception
        End Try

    End Sub

End Class
