''' <summary>
''' 按文件类型（扩展名）缓存图标：同一类型的文件只取一次图标，小图标和大图标在两个 ImageList 中的索引相同。
''' </summary>
Public Class IconListManager
    ''' <summary>
    ''' Maps a lower-cased extension to its index, which is the same in both image lists.
    ''' </summary>
    Private _extensionList As New Hashtable()
    Private _smallImageList As ImageList
    Private _largeImageList As ImageList

    Public Sub New(ByVal smallImageList As ImageList, ByVal largeImageList As ImageList)
        _smallImageList = smallImageList
        _largeImageList = largeImageList
    End Sub

    ''' <summary>
    ''' 返回文件图标在 ImageList 中的索引，该类型第一次出现时才加入图标。
    ''' </summary>
    Public Function AddFileIcon(ByVal filePath As String) As Integer
        ' Lower-casing makes ".TXT" and ".txt" share one cached icon.
        Dim extension As String = System.IO.Path.GetExtension(filePath).ToLower()
        If _extensionList.ContainsKey(extension) Then
            Return CInt(_extensionList(extension))
        End If

        ' The new index is the small list's count before adding, and the large list is filled in
        ' the same step. Both lists must therefore start equal in length for the indices to agree.
        ' For example, with 3 icons cached, a new extension gets index 3.
        Dim pos As Integer = _smallImageList.Images.Count
        _extensionList.Add(extension, pos)
        _smallImageList.Images.Add(getIcon(filePath, IconReader.IconSize.Small))
        _largeImageList.Images.Add(getIcon(filePath, IconReader.IconSize.Large))
        Return pos
    End Function

    ''' <summary>
    ''' 系统没有 shell32 的 SHGetFileInfo 时（如 Mono），改用与文件关联的图标，再不行就用程序的默认图标。
    ''' </summary>
    Private Function getIcon(ByVal filePath As String, ByVal size As IconReader.IconSize) As Icon
        ' Each fallback swallows its exception, so the method always returns some icon.
        Try
            Return IconReader.GetFileIcon(filePath, size, False)
        Catch ex As Exception
        End Try
        Try
            Return Icon.ExtractAssociatedIcon(filePath)
        Catch ex As Exception
        End Try
        Return SystemIcons.Application
    End Function
End Class
