' Stand-in for the DockPanel Suite's old WeifenLuo.WinFormsUI namespace (DockPanel, DockContent,
' DockAreas, DockState), which is not served here. DockPanel hosts DockContent forms as tabs: the
' documents in a tab strip that fills the panel, side panels in a tab strip docked at its edge.
' Nothing floats; a content closes through its own Close, a document also by a double click on its tab.

Namespace WeifenLuo.WinFormsUI

    <Flags()> _
    Public Enum DockAreas
        Float = 1
        DockLeft = 2
        DockRight = 4
        DockTop = 8
        DockBottom = 16
        Document = 32
    End Enum

    Public Enum DockState
        Unknown = 0
        Float = 1
        Document = 5
        DockTop = 6
        DockLeft = 7
        DockBottom = 8
        DockRight = 9
        Hidden = 10
    End Enum

    Public Class DockPanel
        Inherits System.Windows.Forms.Panel

        Private ReadOnly mDocuments As New TabControl()
        Private ReadOnly mPanes As New Dictionary(Of DockState, TabControl)
        Private ReadOnly mContents As New List(Of DockContent)

        Public Sub New()
            mDocuments.Dock = DockStyle.Fill
            AddTabEvents(mDocuments)
            Controls.Add(mDocuments)
        End Sub

        ''' <summary>Every content shown in the panel, documents and side panels, in the order shown.</summary>
        Public ReadOnly Property Contents() As DockContent()
            Get
                Return mContents.ToArray()
            End Get
        End Property

        ''' <summary>The contents shown as tabbed documents.</summary>
        Public ReadOnly Property Documents() As DockContent()
            Get
                Return mContents.FindAll(Function(c) c.DockState = DockState.Document).ToArray()
            End Get
        End Property

        ''' <summary>The document whose tab is selected, or Nothing.</summary>
        Public ReadOnly Property ActiveDocument() As DockContent
            Get
                If mDocuments.SelectedTab Is Nothing Then Return Nothing
                Return mContents.Find(Function(c) c.TabPage Is mDocuments.SelectedTab)
            End Get
        End Property

        Friend Function AddContent(ByVal content As DockContent, ByVal state As DockState) As TabPage
            Dim tabs As TabControl = GetTabs(state)
            Dim page As New TabPage(content.TabText)
            content.TopLevel = False
            content.FormBorderStyle = FormBorderStyle.None
            content.Dock = DockStyle.Fill
            page.Controls.Add(content)
            tabs.TabPages.Add(page)
            ShowPane(tabs, True)
            mContents.Add(content)
            Return page
        End Function

        Friend Sub RemoveContent(ByVal content As DockContent, ByVal page As TabPage)
            mContents.Remove(content)
            Dim tabs As TabControl = TryCast(page.Parent, TabControl)
            If tabs Is Nothing Then Return
            tabs.TabPages.Remove(page)
            If tabs.TabPages.Count = 0 Then ShowPane(tabs, False)
        End Sub

        ' A side pane and its splitter show only while the pane holds a content.
        Private Sub ShowPane(ByVal tabs As TabControl, ByVal visible As Boolean)
            If tabs Is mDocuments Then Return
            tabs.Parent.Visible = visible
            CType(tabs.Parent.Tag, Control).Visible = visible
        End Sub

        Friend Sub SelectPage(ByVal page As TabPage)
            Dim tabs As TabControl = TryCast(page.Parent, TabControl)
            If tabs IsNot Nothing Then tabs.SelectedTab = page
        End Sub

        ' Documents fill the panel; each side gets its own tab strip beside a splitter.
        Private Function GetTabs(ByVal state As DockState) As TabControl
            Dim side As DockStyle
            Select Case state
                Case DockState.DockLeft : side = DockStyle.Left
                Case DockState.DockRight : side = DockStyle.Right
                Case DockState.DockTop : side = DockStyle.Top
                Case DockState.DockBottom : side = DockStyle.Bottom
                Case Else : Return mDocuments
            End Select
            If Not mPanes.ContainsKey(state) Then
                Dim pane As New System.Windows.Forms.Panel()
                pane.Dock = side
                pane.Size = New Size(260, 200)
                Dim tabs As New TabControl()
                tabs.Dock = DockStyle.Fill
                AddTabEvents(tabs)
                pane.Controls.Add(tabs)
                Dim split As New System.Windows.Forms.Splitter()
                split.Dock = side
                Controls.Add(split)
                Controls.Add(pane)
                pane.Tag = split
                mDocuments.BringToFront()
                mPanes(state) = tabs
            End If
            Return mPanes(state)
        End Function

        Private Sub AddTabEvents(ByVal tabs As TabControl)
            AddHandler tabs.MouseUp, AddressOf Tabs_MouseUp
            AddHandler tabs.MouseDoubleClick, AddressOf Tabs_MouseDoubleClick
        End Sub

        Private Function ContentAt(ByVal tabs As TabControl, ByVal pt As Point) As DockContent
            For i As Integer = 0 To tabs.TabCount - 1
                If tabs.GetTabRect(i).Contains(pt) Then
                    Dim page As TabPage = tabs.TabPages(i)
                    Return mContents.Find(Function(c) c.TabPage Is page)
                End If
            Next
            Return Nothing
        End Function

        ' A right click on a tab selects it and opens the content's TabPageContextMenuStrip.
        Private Sub Tabs_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            If e.Button <> MouseButtons.Right Then Return
            Dim tabs As TabControl = CType(sender, TabControl)
            Dim content As DockContent = ContentAt(tabs, e.Location)
            If content Is Nothing Then Return
            tabs.SelectedTab = content.TabPage
            If content.TabPageContextMenuStrip IsNot Nothing Then content.TabPageContextMenuStrip.Show(tabs, e.Location)
        End Sub

        Private Sub Tabs_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs)
            Dim content As DockContent = ContentAt(CType(sender, TabControl), e.Location)
            If content IsNot Nothing AndAlso content.DockState = DockState.Document Then content.Close()
        End Sub
    End Class

    ''' <summary>A form that shows as a tab of a DockPanel.</summary>
    Public Class DockContent
        Inherits Form

        Private mTabText As String
        Private mDockPanel As DockPanel
        Private mDockState As DockState = DockState.Unknown
        Private mPage As TabPage

        Public Event DockStateChanged(ByVal sender As Object, ByVal e As EventArgs)

        Public Property DockableAreas() As DockAreas = DockAreas.Float Or DockAreas.DockLeft Or DockAreas.DockRight Or DockAreas.DockTop Or DockAreas.DockBottom Or DockAreas.Document

        Public Property TabPageContextMenuStrip() As ContextMenuStrip

        ''' <summary>The tab caption; the form's Text while none is set.</summary>
        Public Property TabText() As String
            Get
                If mTabText Is Nothing Then Return Text
                Return mTabText
            End Get
            Set(ByVal value As String)
                mTabText = value
                If mPage IsNot Nothing Then mPage.Text = TabText
            End Set
        End Property

        Public ReadOnly Property DockPanel() As DockPanel
            Get
                Return mDockPanel
            End Get
        End Property

        Public ReadOnly Property DockState() As DockState
            Get
                Return mDockState
            End Get
        End Property

        Public ReadOnly Property IsFloat() As Boolean
            Get
                Return mDockState = DockState.Float
            End Get
        End Property

        Friend ReadOnly Property TabPage() As TabPage
            Get
                Return mPage
            End Get
        End Property

        ''' <summary>Shows the form as a tabbed document, or selects its tab when it is already shown.</summary>
        Public Overloads Sub Show(ByVal dockPanel As DockPanel)
            If mPage IsNot Nothing AndAlso mDockPanel Is dockPanel Then
                Activate()
            Else
                Show(dockPanel, DockState.Document)
            End If
        End Sub

        ''' <summary>Shows the form in the given place of the panel (Document or a side), moving it there if it is elsewhere.</summary>
        Public Overloads Sub Show(ByVal dockPanel As DockPanel, ByVal dockState As DockState)
            If mPage IsNot Nothing AndAlso mDockPanel Is dockPanel AndAlso mDockState = dockState Then
                Activate()
                Return
            End If
            Detach()
            mDockPanel = dockPanel
            mPage = dockPanel.AddContent(Me, dockState)
            MyBase.Show()
            Activate()
            If mDockState <> dockState Then
                mDockState = dockState
                RaiseEvent DockStateChanged(Me, EventArgs.Empty)
            End If
        End Sub

        ''' <summary>Selects the form's tab and gives it the focus.</summary>
        Public Shadows Sub Activate()
            If mPage Is Nothing Then
                MyBase.Activate()
                Return
            End If
            mDockPanel.SelectPage(mPage)
            Focus()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If mPage IsNot Nothing AndAlso mTabText Is Nothing Then mPage.Text = Text
        End Sub

        Protected Overrides Sub OnFormClosed(ByVal e As FormClosedEventArgs)
            MyBase.OnFormClosed(e)
            Detach()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Detach()
            MyBase.Dispose(disposing)
        End Sub

        ' Takes the form off its tab and drops the tab.
        Private Sub Detach()
            Dim page As TabPage = mPage
            If page Is Nothing Then Return
            mPage = Nothing
            If Parent Is page Then Parent = Nothing
            mDockPanel.RemoveContent(Me, page)
            If Not page.IsDisposed AndAlso Not page.Disposing Then page.Dispose()
        End Sub
    End Class

End Namespace
