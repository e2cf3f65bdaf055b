''' <summary>
''' Fetches a Flash advertisement and opens it in a new ADFlash window. getADFlash hands
''' DatabaseBackDo a request tagged "getADFlash", choosing one of two ad-server addresses by G_ADOK.
''' getADDsFlash takes the returned ad XML, keeps it in the module-level adXml and parses it at
''' once. getXmdateFlash picks one ad at random from the children of presult/ads. Only if that ad
''' has a content element does it open an ADFlash form titled with the ad's title and play the
''' content there.
''' </summary>
Module ADGetFlash
    Private adXml As String = ""
    Private adCount As Integer = 0

    Public Sub getADFlash()
        Dim mBack As New DatabaseBackDo
        mBack.mType = "getADFlash"
        If Not G_ADOK Then
            mBack.mUrl = "http://sdkexa.ads.example/ntr?p=YOUR_FLASH_AD_ID*3*o*f*u"
        Else
            mBack.mUrl = "http://sdk.ads.example/ntr?p=YOUR_FLASH_AD_ID*3*o*f*u"
        End If
        mBack.startRunBGSearch()
    End Sub

    Public Sub getADDsFlash(ByVal XML As String)
        Try
            adXml = XML
            getXmdateFlash(adXml)
        Catch ex As Exception
            ShowStandardError(ex, "getADDs")
        End Try
    End Sub

    Private Sub getXmdateFlash(ByVal Xml As String)

        ' Drops one leading character when the text does not start with "<"; an empty string makes
        ' Substring throw, which getADDsFlash catches and reports.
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


            ' The upper bound is exclusive: with three ads the index is 0, 1 or 2.
            Dim randomIndex As Integer = New Random().Next(0, adCount)
            Dim num As Integer = 0
            Dim adcontent_Flash As String = ""
            Dim adtitle As String = ""
            Dim adUrl As String = ""

            For Each node As System.Xml.XmlNode In res.ChildNodes
                If num = randomIndex Then
                    For Each node_item As System.Xml.XmlNode In node.ChildNodes
                        ' content is matched on the qualified Name, while linkurl and title are
                        ' matched on LocalName, ignoring case in both.
                        If node_item.Name.ToUpper = "content".ToUpper Then
                            adcontent_Flash = node_item.InnerText
                            isADs = True
                        ElseIf node_item.LocalName.ToUpper = "linkurl".ToUpper Then
                            adUrl = node_item.InnerText
                        ElseIf node_item.LocalName.ToUpper = "title".ToUpper Then
                            adtitle = node_item.InnerText
                        End If
                    Next
                End If
                num += 1
            Next
            If isADs Then
                Dim frm As New ADFlash
                frm.Text = adtitle
                ' Show runs before iniSwf, so the form already exists when the Flash control is
                ' added to it and configured.
                frm.Show()
                frm.iniSwf(adcontent_Flash)
            End If
        End If

    End Sub
End Module
