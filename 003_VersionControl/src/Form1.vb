' Offers a window for rolling the main program back to a package chosen from the update folder. On
' load it records the start folder and lists the .txt packages. Once the user confirms, it
' extracts the package into update\tmp, ends every running BestReader process, copies the
' extracted tree over the start folder, writes updatelog.txt and starts BestReader again. The
' application exits after each attempt, whether it succeeded or not.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Public Class Form1
    Private Sub FillList()
        Dim strPath As String = G_STARTPATH & "update"
        If Directory.Exists(strPath) Then
            Dim strFiles As String() = Directory.GetFiles(strPath)
            For ii As Integer = 0 To strFiles.Length - 1
                Dim strFileName As String = strFiles(ii)
                ' Strips the folder and its separator, leaving just the file name.
                Dim strName As String = strFileName.Substring(strPath.Length + 1, strFileName.Length - strPath.Length - 1)
                ' Names are matched case-insensitively: 1.0.txt is listed, 1.0v.txt is not.
                If (strName.ToLower.IndexOf(".txt") > -1 And strName.ToLower.IndexOf("v.txt") = -1) Then
                    ListBox1.Items.Add(strName)
                End If
            Next
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        G_STARTPATH = AppDomain.CurrentDomain.BaseDirectory
        FillList()
    End Sub
    Private Sub updateMainFile()
        '单击执行按钮，开始更新文件
        On Error GoTo UpdateFailed
        Dim tmpDir As String = G_STARTPATH & "update\tmp"
        ' Deleting and recreating the folder makes extraction start from an empty tmp.
        If Not Directory.Exists(tmpDir) Then
            Directory.CreateDirectory(tmpDir)
        Else
            Directory.Delete(tmpDir, True)
            Directory.CreateDirectory(tmpDir)
        End If
        If UnZip(G_STARTPATH & "update\" & ListBox1.Text, tmpDir) Then
            ' Running processes are ended first so that their files can be overwritten by the
            ' copy.
            killMainProgram()
            CopyDirectory(tmpDir, G_STARTPATH)
            Directory.Delete(tmpDir, True)
            Threading.Thread.Sleep(200)
            My.Computer.FileSystem.WriteAllText(G_STARTPATH & "updatelog.txt", "2|", False, System.Text.Encoding.Default)
            Shell(G_STARTPATH & "BestReader.exe", AppWinStyle.MinimizedFocus)
        End If
        Application.Exit()
        Exit Sub
UpdateFailed:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "系统提示")
        Application.Exit()
    End Sub

    Private Sub killMainProgram()
        Dim pro() As Process = Process.GetProcessesByName("BestReader")
        For i As Integer = 0 To pro.Length - 1
            pro(i).Kill()
            pro(i).WaitForExit()
        Next
    End Sub

    ''' <summary>
    ''' Reports True only when UnZipFile did not throw; on failure the tmp folder is removed, and if
    ''' that deletion throws, the error reaches updateMainFile's error handler.
    ''' </summary>
    Private Function UnZip(ByVal Source As String, ByVal ObjectFold As String) As Boolean
        UnZip = False
        Dim _zip As CZip
        Try
            _zip = New CZip
            _zip.UnZipFile(Source, ObjectFold)
            UnZip = True
        Catch ex As Exception
            Directory.Delete(ObjectFold, True)
        End Try
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MsgBox("在更新程序之前将自动关闭主程序，确定要恢复到　" & ListBox1.Text & " 版本吗？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information, "系统提示") = MsgBoxResult.Ok Then
            updateMainFile()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class
