''' <summary>
''' Lists online desk entries in the grid DVList and lets the user open, save, delete or create them
''' through a MyDesk instance held in mMyDesk. getOnlineDeskDS builds a query and starts it in the
''' background through DatabaseBackDo, passing itself as mObject; getOnlineDesk fills the grid from
''' a DataSet. Grid columns are icon, name, content, OD_ID and a public marker. DVList.Tag holds the
''' OD_ID of the entry loaded into mMyDesk.vectorControl1, and that control's Tag holds the content
''' as it was loaded, so the two handlers that switch or save can tell whether edits exist. nMyDesk
''' must be assigned before any cell click or save.
''' </summary>
Public Class OnlineDesk
    ''' <summary>
    ''' "1" shows the current user's own entries; any other value shows the shared public list.
    ''' </summary>
    Private mType As String = "0"
    Private mMyDesk As MyDesk

    Public Property Type() As String
        Get
            Return mType
        End Get
        Set(ByVal value As String)
            mType = value
        End Set
    End Property

    Public Property nMyDesk() As MyDesk
        Get
            Return mMyDesk
        End Get
        Set(ByVal value As MyDesk)
            mMyDesk = value
        End Set
    End Property

    '获取在线书桌目录
    Public Sub getOnlineDeskDS()
        ' Only index 2 is replaced below; the other elements go to DatabaseBackDo.sysParamsRe
        ' unchanged.
        Dim mSysPara() As String = {"S0001", "admin", "server=LocalHost;Enlist=False;uid=sa;pwd=;database=vipbook", "\\192.168.1.160\", "GB", "HS0002", "0", "http://ws.service.example/"}
        ' The connection string is assembled from decrypted Tag values of G_Main's status labels,
        ' so those Tags must be set before this runs.
        mSysPara(2) = "server=" + DecryptContent(G_Main.ToolStripStatusLabel.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";Enlist=False;uid=" + DecryptContent(G_Main.ToolStripStatusLabel2.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";pwd=" + DecryptContent(G_Main.ToolStripStatusLabel1.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";database=" + DecryptContent(G_Main.ToolStripStatusLabel2.Tag.ToString, "YOUR_DECRYPTION_KEY")
        Dim mDBBackDo As New DatabaseBackDo
        mDBBackDo.mType = "OnlineDesk"
        mDBBackDo.sysParamsRe = mSysPara
        mDBBackDo.mObject = Me
        ' Own mode filters on My.Settings.Bak2 with single quotes doubled for the SQL literal; the
        ' other mode takes the 50 most recently updated entries with OD_TYPE '1'.
        If mType = "1" Then
            mDBBackDo.mSql = "SELECT OD_ID,OD_USER_ID, OD_NAME, OD_CONTENT,OD_TYPE, OD_COUNT FROM T_OnLine_Desk WHERE (OD_USER_ID = '" + Replace(My.Settings.Bak2, "'", "''") + "') ORDER BY OD_UPDATE_DATE DESC"
        Else
            mDBBackDo.mSql = "SELECT top 50 OD_ID,OD_USER_ID, OD_NAME, OD_CONTENT,OD_TYPE, OD_COUNT FROM T_OnLine_Desk WHERE (OD_TYPE='1') ORDER BY OD_UPDATE_DATE DESC"
            ' Public rows never carry a public marker, so that column is hidden.
            DVList.Columns(4).Visible = False
        End If

        ' The query runs in the background, so this returns before any rows arrive.
        mDBBackDo.startRunBGSearch()
    End Sub

    ''' <summary>
    ''' The grid is cleared first, so a Nothing DataSet or an empty table leaves it empty.
    ''' </summary>
    Public Sub getOnlineDesk(ByVal ds As DataSet)
        PictureBox2.Visible = False
        DVList.Rows.Clear()
        If Not ds Is Nothing Then
            If ds.Tables(0).Rows.Count > 0 Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    If mType = "1" Then
                        ' OD_TYPE "1" marks a public entry, shown as "公开" in column 4.
                        If dr("OD_TYPE").ToString = "1" Then
                            DVList.Rows.Add(New Object() {ImageList1.Images(0), dr("OD_NAME").ToString, dr("OD_CONTENT").ToString, dr("OD_ID").ToString, "公开"})
                        Else
                            DVList.Rows.Add(New Object() {ImageList1.Images(0), dr("OD_NAME").ToString, dr("OD_CONTENT").ToString, dr("OD_ID").ToString, ""})
                        End If

                    Else
                        ' In public mode the owner is appended to the name, e.g. "Notes - ( u1 )",
                        ' and only four values are given, leaving column 4 empty.
                        DVList.Rows.Add(New Object() {ImageList1.Images(0), dr("OD_NAME").ToString + " - ( " + dr("OD_USER_ID").ToString + " )", dr("OD_CONTENT").ToString, dr("OD_ID").ToString})
                    End If
                Next
            End If
        End If

    End Sub

    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        Call getOnlineDeskDS()
    End Sub

    Private Sub DVList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DVList.CellContentClick
        Try
            ' Only clicks on the name column act; every icon is reset to image 0 and the clicked
            ' row gets image 1 as the selection marker.
            If e.ColumnIndex = 1 Then
                Dim i As Integer
                For i = 0 To DVList.RowCount - 1
                    DVList.Rows(i).Cells(0).Value = ImageList1.Images(0)
                Next
                DVList.Rows(e.RowIndex).Cells(0).Value = ImageList1.Images(1)

                ' Clicking the entry whose name equals My.Settings.MyDesk changes only the icons.
                If My.Settings.MyDesk <> DVList.Rows(e.RowIndex).Cells(1).Value.ToString Then
                    ' Differing content means the loaded entry has unsaved edits. The database
                    ' write happens only in own mode, but the grid's cached content for the loaded
                    ' row is updated in both modes so reopening it shows the edits.
                    If mMyDesk.vectorControl1.XmlCode <> mMyDesk.vectorControl1.Tag.ToString Then
                        Dim ii As Integer = 0
                        If Not DVList.Tag Is Nothing Then
                            If mType = "1" Then
                                updateOnLineDesk(mMyDesk.vectorControl1.XmlCode, DVList.Tag.ToString)
                            End If

                            ' Linear search by OD_ID; when no row matches, ii ends at Rows.Count
                            ' and the guard below skips the update.
                            For ii = 0 To DVList.Rows.Count - 1
                                If DVList.Rows(ii).Cells(3).Value.ToString = DVList.Tag.ToString Then
                                    Exit For
                                End If
                            Next
                            If ii < DVList.Rows.Count Then DVList.Rows(ii).Cells(2).Value = mMyDesk.vectorControl1.XmlCode
                        End If

                    End If
                    ' The new selection is recorded before loading so the next switch knows which
                    ' entry to save.
                    DVList.Tag = DVList.Rows(e.RowIndex).Cells(3).Value.ToString
                    ' Disabling the grid and pumping messages lets the window repaint during the
                    ' load while blocking further clicks; the Catch re-enables the grid if the
                    ' load throws.
                    DVList.Enabled = False
                    Application.DoEvents()
                    mMyDesk.vectorControl1.LoadSVG(DVList.Rows(e.RowIndex).Cells(2).Value.ToString)
                    ' The loaded content becomes the baseline for later change detection.
                    mMyDesk.vectorControl1.Tag = DVList.Rows(e.RowIndex).Cells(2).Value.ToString
                    mMyDesk.mfrmStartNew.XPanderPanel3.Text = mMyDesk.XPanderPanel3.Text + " - " + DVList.Rows(e.RowIndex).Cells(1).Value.ToString

                    DVList.Enabled = True
                End If

            End If


        Catch ex As Exception
            DVList.Enabled = True
            ShowStandardError(ex, Me.Name + "DVList_CellContentClick")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the content and stamps OD_UPDATE_DATE with server time for one OD_ID, in the
    ''' background; errors are shown rather than rethrown.
    ''' </summary>
    Private Sub updateOnLineDesk(ByVal Content As String, ByVal OD_ID As String)
        Try
            Dim mSysPara() As String = {"S0001", "admin", "server=LocalHost;Enlist=False;uid=sa;pwd=;database=vipbook", "\\192.168.1.160\", "GB", "HS0002", "0", "http://ws.service.example/"}
            mSysPara(2) = "server=" + DecryptContent(G_Main.ToolStripStatusLabel.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";Enlist=False;uid=" + DecryptContent(G_Main.ToolStripStatusLabel2.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";pwd=" + DecryptContent(G_Main.ToolStripStatusLabel1.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";database=" + DecryptContent(G_Main.ToolStripStatusLabel2.Tag.ToString, "YOUR_DECRYPTION_KEY")
            Dim mDBBackDo As New DatabaseBackDo
            mDBBackDo.mType = "updateOnLineDesk"
            mDBBackDo.sysParamsRe = mSysPara
            mDBBackDo.mObject = Me
            mDBBackDo.mSql = "update T_OnLine_Desk set OD_CONTENT='" + Replace(Content, "'", "''") + "',OD_UPDATE_DATE = GETDATE()  WHERE (OD_ID = '" + Replace(OD_ID, "'", "''") + "')"
            mDBBackDo.startRunBGSearch()
        Catch ex As Exception
            ShowStandardError(ex, "updateOnLineDesk")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the entry under the current cell; the grid row is removed right after the background
    ''' delete starts, without waiting for its result, and a missing current cell raises an
    ''' exception that is only shown.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Try
            Dim mSysPara() As String = {"S0001", "admin", "server=LocalHost;Enlist=False;uid=sa;pwd=;database=vipbook", "\\192.168.1.160\", "GB", "HS0002", "0", "http://ws.service.example/"}
            mSysPara(2) = "server=" + DecryptContent(G_Main.ToolStripStatusLabel.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";Enlist=False;uid=" + DecryptContent(G_Main.ToolStripStatusLabel2.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";pwd=" + DecryptContent(G_Main.ToolStripStatusLabel1.Tag.ToString, "YOUR_DECRYPTION_KEY") + ";database=" + DecryptContent(G_Main.ToolStripStatusLabel2.Tag.ToString, "YOUR_DECRYPTION_KEY")
            Dim mDBBackDo As New DatabaseBackDo
            mDBBackDo.mType = "updateOnLineDesk"
            mDBBackDo.sysParamsRe = mSysPara
            mDBBackDo.mObject = Me
            mDBBackDo.mSql = "delete T_OnLine_Desk WHERE (OD_ID = '" + Replace(DVList.Rows(DVList.CurrentCell.RowIndex).Cells(3).Value.ToString, "'", "''") + "')"
            mDBBackDo.startRunBGSearch()
            DVList.Rows.RemoveAt(DVList.CurrentCell.RowIndex)
        Catch ex As Exception
            ShowStandardError(ex, "DeleteToolStripMenuItem_Click")
        End Try

    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        ' Passes Nothing for sender and event args, so MyDesk's handler must not rely on them.
        mMyDesk.NewToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Try
            ' With nothing loaded yet, the current row's OD_ID is taken as the loaded entry.
            If DVList.Tag Is Nothing Then DVList.Tag = DVList.Rows(DVList.CurrentCell.RowIndex).Cells(3).Value.ToString
            ' Same change check as the click handler, but the name compared is the current row's,
            ' and the write happens in either mode.
            If My.Settings.MyDesk <> DVList.Rows(DVList.CurrentCell.RowIndex).Cells(1).Value.ToString Then
                If mMyDesk.vectorControl1.XmlCode <> mMyDesk.vectorControl1.Tag.ToString Then
                    Dim ii As Integer = 0
                    If Not DVList.Tag Is Nothing Then
                        updateOnLineDesk(mMyDesk.vectorControl1.XmlCode, DVList.Tag.ToString)
                        For ii = 0 To DVList.Rows.Count - 1
                            If DVList.Rows(ii).Cells(3).Value.ToString = DVList.Tag.ToString Then
                                Exit For
                            End If
                        Next
                        If ii < DVList.Rows.Count Then DVList.Rows(ii).Cells(2).Value = mMyDesk.vectorControl1.XmlCode
                    End If

                End If

            End If
        Catch ex As Exception
            ShowStandardError(ex, "SaveToolStripMenuItem_Click")
        End Try
    End Sub
End Class
