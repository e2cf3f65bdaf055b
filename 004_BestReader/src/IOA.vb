' Keeps screenshot-capture settings in module-level variables, stores them in config.ini next to
' the executable, and builds numbered capture file names. get_Startup_path must run first, because
' load_default_if_needed and the config file path both append to Startup_path.
' load_default_if_needed writes defaults only when the file is missing, so a later get_Config
' always has a file to read. set_Config writes "Name = value" lines, which Break_line splits back
' apart for get_Config.
Imports System.IO

Module IOA
    Public Sub load_default_if_needed()
        ' The defaults are saved to disk at once, so the file exists on every later start and
        ' these values are not reapplied.
        If Not System.IO.File.Exists(Startup_path + "config.ini") Then
            Dir_Path = System.Windows.Forms.Application.StartupPath + "\Capture\"
            Prefix_fn = "lexer"
            Subfix_fn = "jpg"
            hotfsModifiers = 2
            hotVkey = System.Windows.Forms.Keys.G
            Area = 2
            set_Config(Startup_path + "config.ini")
        End If
    End Sub
    Public Sub get_Startup_path()
        Dim a As String = System.Windows.Forms.Application.StartupPath
        a = Standardize_path(a)
        Startup_path = a
    End Sub
    Public Sub get_Config(ByVal Config_fn As String)
        Dim s As String
        Dim sr As System.IO.StreamReader = New StreamReader(Config_fn)
        Dim Vars, Values As String
        Vars = ""
        Values = ""
        Dim Break_Result As Boolean
        ' Lines without "=", or with an empty name or value, are skipped, and unrecognised names
        ' fall through the Select Case, so those variables keep their current values.
        While sr.Peek <> -1
            s = Trim(sr.ReadLine)
            Break_Result = Break_line(s, Vars, Values)
            If Break_Result Then
                Select Case Vars
                    Case "Dir_Path"
                        Dir_Path = Values
                        Dir_Path = Standardize_path(Dir_Path)
                    Case "Prefix_fn"
                            Prefix_fn = Values
                    Case "Subfix_fn"
                            Subfix_fn = Values
                    Case "hotfsModifiers"
                            ' Val reads the leading number and returns 0 for text that does not
                            ' start with one, such as "abc".
                            hotfsModifiers = Val(Values)
                    Case "hotVkey"
                            hotVkey = Val(Values)
                    Case "Area"
                        Area = Val(Values)
                End Select
            End If
        End While
        sr.Close()
    End Sub
    Public Sub set_Config(ByVal Config_fn As String)
        Dim sw As System.IO.StreamWriter = New StreamWriter(Config_fn)

        sw.WriteLine("Dir_Path = " & Dir_Path)
        sw.WriteLine("Prefix_fn = " & Prefix_fn)
        sw.WriteLine("Subfix_fn = " & Subfix_fn)
        sw.WriteLine("hotfsModifiers = " & hotfsModifiers)
        sw.WriteLine("hotVkey = " & hotVkey)
        sw.WriteLine("Area = " & Area)

        sw.Close()
        sw.Dispose()
    End Sub
    ''' <summary>
    ''' Splits at the first "=". For "Area = 2", the "=" is at position 6, giving Vars "Area" and
    ''' Values "2". A value that contains "=" keeps everything after the first one.
    ''' </summary>
    Public Function Break_line(ByVal Line As String, ByRef Vars As String, ByRef Values As String) As Boolean
        Dim Flag As Integer
        Flag = InStr(Line, "=")
        If Flag = 0 Then
            Return False
        End If
        Vars = Trim(Microsoft.VisualBasic.Left(Line, Flag - 1))
        Values = Trim(Microsoft.VisualBasic.Right(Line, Microsoft.VisualBasic.Len(Line) - Flag))
        If Line = "" Or Vars = "" Or Values = "" Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' An empty path has no trailing backslash, so it becomes "\".
    ''' </summary>
    Public Function Standardize_path(ByVal aPath As String) As String
        'Standardize_path("c:\dir") -> "c:\dir\"
        'Standardize_path("c:\dir\") -> "c:\dir\"
        If Right(aPath, 1) <> "\" Then
            Return aPath & "\"
        Else
            Return aPath
        End If
    End Function
    ''' <summary>
    ''' Scr_num is incremented before each try, and the search stops at the first free name. The new
    ''' value stays in the caller's variable, so the next call continues from there. With "c:\dir",
    ''' "pref", "jpg" and Scr_num 0, it tries c:\dir\pref001.jpg, then pref002.jpg if that exists.
    ''' Numbers above 999 simply use more digits.
    ''' </summary>
    Public Function makeup_Filename(ByRef Scr_num As Integer, ByVal Dir_Path As String, ByVal Prefix_fn As String, ByVal Subfix_fn As String) As String
        'makeup_filename(Scr_num,"c:\dir","pref","Subfix_fn")-> "c:\dir\pref1.Subfix_fn"
        'makeup_filename(Scr_num,"c:\dir\","pref","Subfix_fn")-> "c:\dir\pref4.Subfix_fn"
        'Scr_num는 0부터 시작하여 증가됨

        Dir_Path = Standardize_path(Dir_Path)

        If Directory.Exists(Dir_Path) = False Then
            Directory.CreateDirectory(Dir_Path)
            ' A newly created directory is empty, so numbering restarts and the first name ends in
            ' 001.
            Scr_num = 0
        End If

        Do
            If (Scr_num < 0) Then Stop
            Scr_num = Scr_num + 1
            Makeup_Filename = Dir_Path + Prefix_fn
            Makeup_Filename = Makeup_Filename & Format(Scr_num, "000")
            Makeup_Filename = Makeup_Filename + "." & Subfix_fn

            Debug.Print("screen shot:" & Makeup_Filename)
        Loop While File.Exists(Makeup_Filename)

    End Function
    ''' <summary>
    ''' Returns False as soon as a reserved character is found. An empty or all-space name also
    ''' returns False, because the loop never runs and t keeps its default value.
    ''' </summary>
    Public Function isFilename(ByVal Filename As String) As Boolean
        Dim i As Integer
        Dim t As Boolean
        Filename = Trim(Filename)
        For i = 0 To Len(Filename) - 1
            Select Case Filename.Chars(i)
                Case "\"c, "/"c, ":"c, "*"c, "?"c, """"c, "<"c, ">"c, "|"c
                    'reserved characters in file names http://msdn2.microsoft.com/en-us/library/aa365247.aspx
                    t = False
                    Exit For
                Case Else
                    t = True
            End Select
        Next
        Return t
    End Function
End Module
