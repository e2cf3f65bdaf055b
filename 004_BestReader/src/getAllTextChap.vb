' Fetches and stores the text of one chapter by trying each candidate source in turn until one
' succeeds. _URL holds the source URLs separated by ChrW(&H2593), and intR selects the current
' one. getChapList starts a background fetch of a source's chapter list. getNewChap parses that
' list, and getList picks the entry whose title contains the book name and starts a background
' fetch of that chapter. getTextContent then either writes the chapter into grid row _Row and the
' TBOOK_CONTENT table, or moves on to the next source and starts again. URL, mName, Row and
' mfrmNovelConetnt must be set before getChapList.
Imports VIPSearch
Imports DBBase
Imports DBBase.DBConfig
Public Class getAllTextChap


    ''' <summary>
    ''' Index into the split _URL. It only ever increases, so each source is tried at most once per
    ''' instance.
    ''' </summary>
    Private intR As Integer = 0
    ''' <summary>
    ''' Title of the matched chapter entry, set by getList and written into the grid by
    ''' getTextContent.
    ''' </summary>
    Private newName As String = ""

    Private _Row As Integer = 0
    Private _frmNC As frmNovelConetnt
    Private _URL As String = ""
    Private _Name As String = ""

    Public Property Row() As Integer
        Get
            Return _Row

        End Get
        Set(ByVal Value As Integer)
            _Row = Value

        End Set
    End Property

    Public Property mfrmNovelConetnt() As frmNovelConetnt
        Get
            Return _frmNC

        End Get
        Set(ByVal Value As frmNovelConetnt)
            _frmNC = Value
        End Set
    End Property

    Public Property URL() As String
        Get
            Return Me._URL
        End Get
        Set(ByVal Value As String)
            Me._URL = Value
        End Set
    End Property

    Public Property mName() As String

        Get
            Return Me._Name
        End Get
        Set(ByVal Value As String)
            Me._Name = Value
        End Set

    End Property

    Public Sub getChapList()
        Dim aDataDo As New DatabaseBackDo
        ' intR must be within the split list; getList and getTextContent check the length before
        ' calling here again.
        aDataDo.mUrl = _URL.Split(ChrW(&H2593))(intR)
        aDataDo.mObject = Me
        aDataDo.mType = "frmNovelConetnt_getChapText"
        aDataDo.startRunBGSearch()
    End Sub

    Public Sub getNewChap(ByVal Result As String)
        Dim myTextString As String = ""
        Dim pageGet As New VIPSearch.BookGet
        ' Uses the same source URL that was fetched, with mode "list". getList reads the result as
        ' records split by ChrW(&H2593), each with field 0 as the title and field 1 as the chapter
        ' URL.
        myTextString = pageGet.getBookChap(_URL.Split(ChrW(&H2593))(intR), Result, "list")
        getList(myTextString)
    End Sub

    Private Sub getList(ByVal Result As String)
        Dim index As Integer = 0
        Try
            For Each str As String In Result.Split(ChrW(&H2593))
                If str.Trim <> "" Then
                    Dim tmp() As String = str.Split(ChrW(&H25C6))
                    If tmp(0).Trim <> "" Then
                        Dim strName As String = ""
                        ' This cuts _Name itself at its first space, so "Name 12" becomes "Name"
                        ' and stays that way for later sources.
                        If _Name.IndexOf(" ") > -1 Then
                            _Name = Microsoft.VisualBasic.Left(_Name, _Name.IndexOf(" "))
                        End If
                        ' Only the first matching entry is used; Return ends the loop so that only
                        ' one chapter fetch starts.
                        If tmp(0).IndexOf(_Name) > -1 Then
                            newName = tmp(0)

                            Dim adt As DatabaseBackDo = New DatabaseBackDo
                            adt.mUrl = tmp(1)
                            adt.mObject = Me
                            adt.mType = "frmNovelConetnt_getChapTextValue"
                            adt.startRunBGSearch()
                            Return
                        End If
                    End If
                End If
            Next
            ' No entry matched in this source, so the next one is tried. Once every source is
            ' used, nothing further happens.
            intR += 1
            If intR < _URL.Split(ChrW(&H2593)).Length Then
                getChapList()
            End If
        Catch ex As System.Exception
            ShowStandardError(ex, "getList")
        End Try


    End Sub

    Public Function getTextContent(ByVal Result As String) As String
        Dim content As String = ""
        Dim pageGet As New VIPSearch.BookGet
        content = pageGet.getBookChap(_URL.Split(ChrW(&H2593))(intR), Result, "content")
        ' Content that contains ▓ counts as a failure for this source and moves on to the next
        ' one.
        If content.IndexOf("▓") > -1 Then
            intR += 1
            If intR < _URL.Split(ChrW(&H2593)).Length Then
                getChapList()
            End If
        Else
            _frmNC.DVList.Rows(_Row).Cells("标题").Value = newName
            _frmNC.DVList.Rows(_Row).Cells("content").Value = content
            _frmNC.DVList.Rows(_Row).Cells("字数").Value = content.Length.ToString
            ' Rows(_Row) must exist. Cell 0 gets the first flag image, and "download" set to "1"
            ' marks the row as fetched.
            _frmNC.DVList.Rows(_Row).Cells(0).Value = _frmNC.ImageListFlag.Images(0)
            _frmNC.DVList.Rows(_Row).Cells("download").Value = "1"
            _frmNC.DVList.Rows(_Row).DefaultCellStyle.ForeColor = Color.Blue
            ' The text is shown in the editor only when this row is the selected one.
            If _Row = _frmNC.DVList.CurrentCell.RowIndex Then
                _frmNC.WebBrowser1.Tag = "0"
                _frmNC.texteditorDetail.BringToFront()
                _frmNC.texteditorDetail.Text = content
            End If
            ' Cell 11 of the row supplies the BC_ID key for the update.
            update_BookTable("TBOOK_CONTENT", "BC_ID", _frmNC.DVList.Rows(_Row).Cells(11).Value.ToString(), "BC_CONTENT", content, newName)
        End If
        Return content
    End Function

End Class
