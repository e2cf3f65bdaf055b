' Dockable form for reading a book's chapters. On load it applies the saved reading settings and
' fills the chapter list in one of three ways. A stored book id calls getListDo, the id "opentxt"
' skips that call, and a URL with no id starts a background job. getNewChap turns a fetched result
' into the list or closes the form. On closing it stops both timers and saves the reading position
' through saveRead.
Imports VIPSearch
Partial Public Class frmNovelConetnt
    Inherits WeifenLuo.WinFormsUI.DockContent

    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripTextBox2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Public WithEvents ToolStripProgressBar1 As BSE.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AllTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllTextToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel

    ''' <summary>
    ''' Load branches on this value: empty means the URL is used, and "opentxt" shows the panel
    ''' without calling getListDo.
    ''' </summary>
    Public Property BOOKID As String
        Get
            Return _BOOK_ID
        End Get
        Set(ByVal Value As String)
            _BOOK_ID = Value
        End Set
    End Property
    Public Property SameLink As String
        Get
            Return _SameLink
        End Get
        Set(ByVal Value As String)
            _SameLink = Value
        End Set
    End Property
    Public Property Title As String
        Get
            Return _Title
        End Get
        Set(ByVal Value As String)
            _Title = Value
        End Set
    End Property
    Public Property Author As String
        Get
            Return _Author
        End Get
        Set(ByVal Value As String)
            _Author = Value
        End Set
    End Property
    Public Property NewChap As String
        Get
            Return _NewChap
        End Get
        Set(ByVal Value As String)
            _NewChap = Value
        End Set
    End Property
    Public Property NewTime As String
        Get
            Return _NewTime
        End Get
        Set(ByVal Value As String)
            _NewTime = Value
        End Set
    End Property
    Public Property BigType As String
        Get
            Return _BigType
        End Get
        Set(ByVal Value As String)
            _BigType = Value
        End Set
    End Property

    Public Property Type As String
        Get
            Return _Type
        End Get
        Set(ByVal Value As String)
            _Type = Value
        End Set
    End Property
    Public Property URL As String
        Get
            Return _URL
        End Get
        Set(ByVal Value As String)
            _URL = Value
        End Set
    End Property
    Public Property DoWith As String
        Get
            Return _DoWith
        End Get
        Set(ByVal Value As String)
            _DoWith = Value
        End Set
    End Property
    ''' <summary>
    ''' Both timers are switched off before the position is saved, so neither can tick while the
    ''' form is closing.
    ''' </summary>
    Private Sub frmNovelConetnt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Timer2.Enabled = False
        Timer1.Enabled = False
        Call saveRead()
    End Sub
    ''' <summary>
    ''' Queues a background update of table TBOOK, keyed by B_ID, that writes the position to field
    ''' B_DOWITH, and passes the same value to G_Main.updateDowith. Any exception is shown with the
    ''' tag "saveRead 99212" and not rethrown, so closing still goes ahead.
    ''' </summary>
    Private Sub saveRead()
        Try
            Dim mDatabaseBackDo As New DatabaseBackDo
            mDatabaseBackDo.mType = "ChapDownload_update"
            mDatabaseBackDo.mTable = "TBOOK"
            mDatabaseBackDo.mKey = "B_ID"
            mDatabaseBackDo.mKeyValue = _BOOK_ID
            mDatabaseBackDo.mUpdatefield = "B_DOWITH"
            ' The format is "row|caret": for example, current row 12 with selection start 340
            ' gives "12|340". If DVList has no current cell, this line throws and the catch below
            ' reports it.
            mDatabaseBackDo.mUpdateValue = Me.DVList.CurrentCell.RowIndex.ToString & "|" & texteditorDetail.SelectionStart.ToString
            mDatabaseBackDo.startRunBGSearch()
            ' This reuses mUpdateValue, so the main form gets exactly the string that was queued.
            G_Main.updateDowith(_BOOK_ID, mDatabaseBackDo.mUpdateValue)
        Catch ex As Exception
            ShowStandardError(ex, "saveRead 99212")
        End Try
    End Sub
    Private Sub frmNovelConetnt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A zero setting counts as unset and becomes 60 seconds. Timer2 then gets 60 * 1000 =
        ' 60000 ms.
        If My.Settings.AD = 0 Then
            My.Settings.AD = 60
        End If
        ToolStripTextBox1.Text = My.Settings.AD
        Me.Timer2.Interval = My.Settings.AD * 1000
        texteditorDetail.ZoomFactor = My.Settings.TextSize
        texteditorDetail.Font = My.Settings.DefaultFont
        texteditorDetail.BackColor = My.Settings.TextBack
        texteditorDetail.ForeColor = My.Settings.TextColor
        ' The header shows the tab text followed by "章节列表" ("chapter list").
        Me.DVList.Columns.Item(1).HeaderText = TabText & " - 章节列表"
        setDVWidth()
        ' A book id takes priority over a URL, and Panel2 is shown only on this branch.
        If _BOOK_ID <> "" Then
            If _BOOK_ID = "opentxt" Then
                PictureBox2.Visible = False
            Else
                getListDo()
                PictureBox2.Visible = False
            End If
            Panel2.Visible = True
        Else
            ' The URL job gets a reference to this form and the type "frmNovelConetnt_getChap". If
            ' both the id and the URL are empty, nothing is loaded.
            If _URL <> "" Then
                Dim mDatabaseBackDo As New DatabaseBackDo
                mDatabaseBackDo.mUrl = _URL
                mDatabaseBackDo.mForm = Me
                mDatabaseBackDo.mType = "frmNovelConetnt_getChap"
                mDatabaseBackDo.startRunBGSearch()
            Else
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses BookGet.getBookChap with the stored _URL, the given result and the mode "list" to build
    ''' the chapter text. A blank or whitespace-only result counts as nothing found.
    ''' </summary>
    Public Sub getNewChap(ByVal Result As String)
        Dim mStr = ""
        Dim mGet As New VIPSearch.BookGet
        mStr = mGet.getBookChap(_URL, Result, "list")
        If mStr.Trim = "" Then
            ' The message reads "Sorry, nothing was found; please check the other search results".
            MsgBox("抱歉，没有找到任何内容，请查看其他搜索结果！", MsgBoxStyle.Information, "系统提示")
            ' Close raises FormClosing, so saveRead still runs here; any error it hits is caught
            ' and shown there.
            Me.Close()
        Else
            ' PictureBox2 is hidden only after getList has run on the non-empty text.
            getList(mStr)
            PictureBox2.Visible = False
        End If
    End Sub
End Class
