' Wraps SharpZipLib to pack a directory or a single file into a zip archive, and to extract an
' archive into a directory. oFile splits a full path into folder, base name and extension, and
' ZipFile uses it to name its entry. Each CZip method checks that its source exists, throws with a
' message if not, and returns the string "Success" when it finishes. Any exception is rethrown as
' a plain Exception carrying only the original message, so callers get neither the original type
' nor its stack trace.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports ICSharpCode.SharpZipLib.Checksums
Imports ICSharpCode.SharpZipLib.Zip
Public Class CZip
    Public Function ZipDir(ByVal SourceDir As String, ByVal TargetFile As String) As String
        Dim zip As New FastZip
        Try
            If Not My.Computer.FileSystem.DirectoryExists(SourceDir) Then
                Throw New Exception("資料夾不存在!!")
            End If
            ' The True argument makes the archive take in the subdirectories of SourceDir as well.
            zip.CreateZip(TargetFile, SourceDir, True, "")
            Return "Success"
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Function
    Public Function ZipFile(ByVal SourceFile As String, ByVal TargetFile As String) As String
        Dim Fs As FileStream = Nothing
        Dim zipStream As ZipOutputStream = Nothing
        Try
            If Not My.Computer.FileSystem.FileExists(SourceFile) Then
                Throw New Exception("要壓縮的檔案【" & SourceFile & "】不存在")
            End If
            Dim SaveSource() As Byte
            Dim TmpZ As ZipEntry
            Dim FName As String
            Dim FileSo As oFile
            ' File.Create overwrites an existing TargetFile, and level 9 is SharpZipLib's highest
            ' compression.
            zipStream = New ZipOutputStream(File.Create(TargetFile))
            zipStream.SetLevel(9)
            FName = SourceFile
            FileSo = New oFile(SourceFile)
            Fs = File.OpenRead(FName)
            ' The whole file is read into memory; for an empty file Fs.Length - 1 is -1, which
            ' gives a zero-length array.
            ReDim SaveSource(CInt(Fs.Length - 1))
            Fs.Read(SaveSource, 0, SaveSource.Length)
            ' The entry is named from the file's name and extension only, so the archive holds no
            ' folder path.
            TmpZ = New ZipEntry(FileSo.FileName & "." & FileSo.Exten)
            TmpZ.DateTime = DateTime.Now
            TmpZ.Size = Fs.Length
            Fs.Close()
            zipStream.PutNextEntry(TmpZ)
            zipStream.Write(SaveSource, 0, SaveSource.Length)

            zipStream.Finish()
            zipStream.Close()
            Return "Success"
        Catch ex As Exception
            Throw New Exception(ex.Message)
        Finally
            If Fs IsNot Nothing Then Fs.Close()
            If zipStream IsNot Nothing Then zipStream.Close()
        End Try
    End Function
    Public Function UnZipFile(ByVal SourceFile As String, ByVal TargetDir As String) As String
        Dim zip As New FastZip
        Try
            If Not My.Computer.FileSystem.FileExists(SourceFile) Then
                Throw New Exception("要解壓縮的檔案【" & SourceFile & "】不存在，無法執行")
            End If
            zip.ExtractZip(SourceFile, TargetDir, "")
            Return "Success"
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function
End Class
Public Class oFile
    Private m_FileName As String
    Private m_Path As String
    Private m_Exten As String

    Public Property FileName As String
        Get
            Return m_FileName
        End Get
        Set(value As String)
            m_FileName = value
        End Set
    End Property
    Public Property Path As String
        Get
            Return m_Path
        End Get
        Set(value As String)
            m_Path = value
        End Set
    End Property
    Public Property Exten As String
        Get
            Return m_Exten
        End Get
        Set(value As String)
            m_Exten = value
        End Set
    End Property
    ''' <summary>
    ''' Equals the constructor's input only when the name contains a dot.
    ''' </summary>
    Public ReadOnly Property FullFileName As String
        Get
            Return m_Path & "\" & m_FileName & "." & m_Exten
        End Get
    End Property

    ''' <summary>
    ''' Leaves all three parts Nothing until they are set through the properties.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Sub New(thisFullFileName As String)
        Dim sTmp As String
        ' Takes the text after the last backslash; for C:\a\b.tar.gz this is b.tar.gz, which gives
        ' Exten gz, FileName b.tar and Path C:\a.
        sTmp = Split(thisFullFileName, "\")(Split(thisFullFileName, "\").Length - 1)
        ' A name without a dot gives a negative length to Left, so this throws.
        m_Exten = Split(sTmp, ".")(Split(sTmp, ".").Length - 1)
        m_FileName = Left(sTmp, Len(sTmp) - Len(m_Exten) - 1)
        m_Path = Replace(thisFullFileName, "\" & sTmp, "")
    End Sub

End Class
