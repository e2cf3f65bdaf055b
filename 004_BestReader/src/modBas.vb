Module modBas
    ''' <summary>
    ''' Parameters DBBase takes: site, user, connection, path, language, code, mode ("0" = direct) and
    ''' the web-service URL. The local database is BestReader.db beside the exe.
    ''' </summary>
    Public sysParams() As String = {"S0001", My.Settings.Bak2, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & IO.Path.DirectorySeparatorChar & "BestReader.db", Application.StartupPath, "GB", "HS0002", "0", "http://localhost:65360/WebServices/WebService.asmx"}
    Public G_Main As frmMain
    Public G_Music As frmMusic
    Public G_SORT_COUNT As Integer = 0
    Public G_VIP As Boolean = False
    Public G_Version As String = ""
    Public G_DataList As Integer = 0
    Public G_ADOK As Boolean = False
    Public G_AutoTXT As Boolean = False
    Public G_AD_Open As Boolean = True
End Module
