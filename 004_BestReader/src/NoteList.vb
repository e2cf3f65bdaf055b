''' <summary>
''' Builds one DataList row inside innerPanel for each record in a delimited text block and returns
''' the number of rows added.
''' </summary>
Public Class NoteList
    Public Function addNew(ByVal Value As String, ByVal FromWeb As String, ByVal FromWebLink As String) As Integer

        Dim DefAddNew As Integer = 0
        Try
            ' Records are separated by "▓", and empty pieces (such as one after a trailing
            ' separator) are skipped.
            Dim A1() As String = Value.Split("▓")
            For i As Integer = 0 To A1.Length - 1
                Dim Rows As String = A1(i)
                If Rows <> "" Then
                    Dim DataList As New DataList
                    DataList.Dock = DockStyle.Top
                    ' G_DataList is shared across calls and only rises after a row is added, so
                    ' names stay unique across repeated loads.
                    DataList.Name = "DataList" & G_DataList.ToString
                    DataList.Height = 90
                    DataList.TabIndex = 0
                    DataList.PanelName = "DataList" & G_DataList.ToString
                    DataList.PanelForm = Me

                    Dim A3() As String = Rows.Split("◆")
                    ' For "a|b|c|d◆x◆y", LinkLabel1 shows "ab]", Label1 shows "[cd", the tag
                    ' becomes FromWebLink & "x", and Label3 shows "y". Fewer fields throw an
                    ' exception and stop the remaining records.
                    Dim A2() As String = A3(0).Split("|")
                    DataList.LinkLabel1.Text = A2(0) & A2(1) & "]"
                    DataList.LinkLabel1.Tag = FromWebLink & A3(1)
                    DataList.Label3.Text = A3(2)
                    DataList.Label1.Text = "[" & A2(2) & A2(3)

                    DataList.LinkLabel2.Tag = FromWebLink
                    If FromWebLink.IndexOf("pashu") > -1 Or FromWebLink.IndexOf("bingdi") > -1 Then
                        DataList.Label1.ForeColor = Color.Red
                    End If
                    innerPanel.Controls.Add(DataList)
                    G_DataList += 1
                    DefAddNew += 1
                End If
            Next
        Catch ex As System.Exception
            ' Rows added before the failure stay in the panel, and the returned count includes
            ' them.
            ShowStandardError(ex, "addNew")
        End Try
        Return DefAddNew
    End Function

End Class
