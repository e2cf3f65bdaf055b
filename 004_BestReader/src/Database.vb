' Writes rows of the book, music and download tables through AppDB. Each function packs column
' values into a string array of "COLUMN〓value" entries. It then inserts a row when the ID is
' empty, or updates the row whose key column equals the ID, with single quotes in the ID doubled
' inside the filter. The three DataDowith functions take the connection parameters as an argument
' and log failures with ApplicationLog. The update_ helpers use the shared modBas.sysParams and
' report failures through ShowStandardError. Every function returns the DataSet from AppDB, or
' Nothing when an exception is caught.
Imports DBBase

Module Database
    Public Function DataDowith_TBOOK(ByVal sysParams() As String, _
                                    ByVal ID As String, _
                                    ByVal B_NAME As String, _
                                    ByVal B_AUTHOR As String, _
                                    ByVal B_BIGTYPE As String, _
                                    ByVal B_TYPE As String, _
                                    ByVal B_UPDATE_DATE As String, _
                                    ByVal B_SIZE As String, _
                                    ByVal B_NEW_CHAP As String, _
                                    ByVal B_REMARK As String, _
                                    ByVal B_WEB As String, _
                                    ByVal B_LINK As String, _
                                    ByVal B_FLAG As String, _
                                    ByVal B_BOLD As String, _
                                    ByVal B_STATUS As String, _
                                    ByVal B_USER As String, _
                                    ByVal B_CREATE_DATE As String, _
                                    ByVal B_DOWITH As String _
                                    ) As System.Data.DataSet
        'Purpose:保存数据
        'Input: ID作为 判断是add 还是update的唯一的判断标志
        'Input: Others 各个字段的参数
        Dim DataResult As System.Data.DataSet = Nothing
        Dim strExtraFilter As String = ""

        Try
            ' NewFields(15) declares an upper bound of 15, so there are sixteen entries, indices 0
            ' to 15, one per column below; adding a column means raising this bound as well.
            Dim NewFields(15) As String
            NewFields(0) = "B_NAME〓" & B_NAME
            NewFields(1) = "B_AUTHOR〓" & B_AUTHOR
            NewFields(2) = "B_BIGTYPE〓" & B_BIGTYPE
            NewFields(3) = "B_TYPE〓" & B_TYPE
            NewFields(4) = "B_UPDATE_DATE〓" & B_UPDATE_DATE
            NewFields(5) = "B_SIZE〓" & B_SIZE
            NewFields(6) = "B_NEW_CHAP〓" & B_NEW_CHAP
            NewFields(7) = "B_REMARK〓" & B_REMARK
            NewFields(8) = "B_WEB〓" & B_WEB
            NewFields(9) = "B_LINK〓" & B_LINK
            NewFields(10) = "B_FLAG〓" & B_FLAG
            NewFields(11) = "B_BOLD〓" & B_BOLD
            NewFields(12) = "B_STATUS〓" & B_STATUS
            NewFields(13) = "B_USER〓" & B_USER
            ' Any text IsDate rejects, including an empty string, is replaced with the current
            ' time as "yyyy-MM-dd HH:mm:ss".
            If IsDate(B_CREATE_DATE) = False Then
                B_CREATE_DATE = Format(Now, "yyyy-MM-dd HH:mm:ss")
            End If
            NewFields(14) = "B_CREATE_DATE〓" & B_CREATE_DATE
            NewFields(15) = "B_DOWITH〓" & B_DOWITH
            ' An empty ID means a new row, so AddNew gets the key column name B_ID and True. Any
            ' other ID becomes a filter: ID "a'b" gives B_ID='a''b', where the doubled quote keeps
            ' the value a single SQL literal.
            If (ID = "") Then
                DataResult = AppDB.AddNew(sysParams, "TBOOK", "B_ID", NewFields, True) 'cause_new_ID=true
            Else
                DataResult = AppDB.UpdateData(sysParams, "TBOOK", "B_ID='" & Replace(ID, "'", "''") & "'", NewFields)
            End If

        Catch ex As Exception
            'NOTE: use this line to log error messages to the event viewer.
            ApplicationLog.WriteToFile(sysParams, ex, " DataDowith_TBOOK", Nothing)
        End Try

        ' If AddNew or UpdateData threw, DataResult still holds its initial Nothing, so callers
        ' must check for Nothing before using the result.
        Return DataResult
    End Function
    Public Function DataDowith_TMUSIC(ByVal sysParams() As String, _
                                    ByVal ID As String, _
                                    ByVal M_Name As String, _
                                    ByVal M_Singer As String, _
                                    ByVal M_Format As String, _
                                    ByVal M_Lrc As String, _
                                    ByVal M_Url As String, _
                                    ByVal M_Album As String, _
                                    ByVal M_Size As String, _
                                    ByVal M_Category As String, _
                                    ByVal M_Type As String, _
                                    ByVal M_Local As String, _
                                    ByVal M_Remote As String, _
                                    ByVal M_Status As String, _
                                    ByVal M_Flag As String, _
                                    ByVal M_Date As String _
                                    ) As System.Data.DataSet
        Dim DataResult As System.Data.DataSet = Nothing
        Dim strExtraFilter As String = ""

        Try
            ' The upper bound 13 gives fourteen entries, indices 0 to 13.
            Dim NewFields(13) As String
            ' Only the name, singer, format, album and size are trimmed; the other fields are
            ' stored as passed. If any trimmed argument is Nothing, Trim throws, the Catch logs
            ' the error and the function returns Nothing.
            NewFields(0) = "M_Name〓" & M_Name.Trim
            NewFields(1) = "M_Singer〓" & M_Singer.Trim
            NewFields(2) = "M_Format〓" & M_Format.Trim
            NewFields(3) = "M_Lrc〓" & M_Lrc
            NewFields(4) = "M_Url〓" & M_Url
            NewFields(5) = "M_Album〓" & M_Album.Trim
            NewFields(6) = "M_Size〓" & M_Size.Trim
            NewFields(7) = "M_Category〓" & M_Category
            NewFields(8) = "M_Type〓" & M_Type
            NewFields(9) = "M_Local〓" & M_Local
            NewFields(10) = "M_Remote〓" & M_Remote
            NewFields(11) = "M_Status〓" & M_Status
            NewFields(12) = "M_Flag〓" & M_Flag
            ' M_Date is stored exactly as given, with no IsDate check like the one applied to
            ' B_CREATE_DATE in DataDowith_TBOOK.
            NewFields(13) = "M_Date〓" & M_Date
            If (ID = "") Then
                'insert
                DataResult = AppDB.AddNew(sysParams, "TMUSIC", "M_ID", NewFields, True) 'cause_new_ID=true
            Else
                'update
                DataResult = AppDB.UpdateData(sysParams, "TMUSIC", "M_ID='" & Replace(ID, "'", "''") & "'", NewFields)
            End If
        Catch ex As Exception
            'NOTE: use this line to log error messages to the event viewer.
            ApplicationLog.WriteToFile(sysParams, ex, " DataDowith_TMUSIC", Nothing)
        End Try
        Return DataResult
    End Function
    Public Function DataDowith_TDOWNLOAD(ByVal sysParams() As String, _
                                    ByVal ID As String, _
                                    ByVal D_NAME As String, _
                                    ByVal D_TYPE As String, _
                                    ByVal D_FORMAT As String, _
                                    ByVal D_LINK As String, _
                                    ByVal D_SIZE As String, _
                                    ByVal D_STATUS As String, _
                                    ByVal D_FILE As String, _
                                    ByVal D_USER As String, _
                                    ByVal D_DATE As String _
                                    ) As System.Data.DataSet
        Dim DataResult As System.Data.DataSet = Nothing
        Dim strExtraFilter As String = ""

        Try
            ' The upper bound 8 gives nine entries, one for each D_ column.
            Dim NewFields(8) As String
            NewFields(0) = "D_NAME〓" & D_NAME
            NewFields(1) = "D_TYPE〓" & D_TYPE
            NewFields(2) = "D_FORMAT〓" & D_FORMAT
            NewFields(3) = "D_LINK〓" & D_LINK
            NewFields(4) = "D_SIZE〓" & D_SIZE
            NewFields(5) = "D_STATUS〓" & D_STATUS
            NewFields(6) = "D_FILE〓" & D_FILE
            NewFields(7) = "D_USER〓" & D_USER
            NewFields(8) = "D_DATE〓" & D_DATE

            ' This uses the same rule as the other two functions: an empty ID inserts a row with
            ' D_ID as the key column, and any other ID updates the matching row.
            If (ID = "") Then
                'insert
                DataResult = AppDB.AddNew(sysParams, "TDOWNLOAD", "D_ID", NewFields, True) 'cause_new_ID=true
            Else
                'update
                DataResult = AppDB.UpdateData(sysParams, "TDOWNLOAD", "D_ID='" & Replace(ID, "'", "''") & "'", NewFields)
            End If
        Catch ex As Exception
            'NOTE: use this line to log error messages to the event viewer.
            ApplicationLog.WriteToFile(sysParams, ex, " DataDowith_TDOWNLOAD", Nothing)
        End Try
        Return DataResult
    End Function
    ''' <summary>
    ''' Updates one named column of the row in Table where KeyID equals KeyValue. It also stamps
    ''' BC_UPDATE_DATE and BC_USER, and BC_TITLE when a title is given. Table and KeyID go into the
    ''' filter exactly as passed; only KeyValue has its quotes doubled.
    ''' </summary>
    Public Function update_BookTable(ByVal Table As String, ByVal KeyID As String, ByVal KeyValue As String, ByVal Field As String, ByVal Value As String, Optional ByVal TITLE As String = "") As System.Data.DataSet
        '更新BookTable，同时更新Mark和修改日期
        Dim DataResult As System.Data.DataSet = Nothing

        Try
            Dim NewFields(3) As String
            NewFields(0) = Field & "〓" & Value
            ' Now.ToString follows the current culture's date format, not the fixed yyyy-MM-dd
            ' HH:mm:ss used for B_CREATE_DATE.
            NewFields(1) = "BC_UPDATE_DATE〓" & Now.ToString
            NewFields(2) = "BC_USER〓" & modBas.sysParams(1)
            ' When TITLE is empty, NewFields(3) stays Nothing, so the array always has four slots.
            If (TITLE <> "") Then
                NewFields(3) = "BC_TITLE〓" & TITLE
            End If
            DataResult = AppDB.UpdateData(modBas.sysParams, Table, KeyID & "='" & Replace(KeyValue, "'", "''") & "'", NewFields)
        Catch ex As Exception
            ' All three update helpers pass the same label "update_Table", so the message does not
            ' show which helper failed.
            ShowStandardError(ex, "update_Table")
        End Try
        Return DataResult
    End Function
    ''' <summary>
    ''' Works like update_BookTable but stamps D_DATE with the current time and D_USER with
    ''' modBas.sysParams(1) beside the chosen column.
    ''' </summary>
    Public Function update_DownloadTable(ByVal Table As String, ByVal KeyID As String, ByVal KeyValue As String, ByVal Field As String, ByVal Value As String) As System.Data.DataSet
        '更新Download select StartTime
        Dim DataResult As System.Data.DataSet = Nothing

        Try
            Dim NewFields(3) As String
            NewFields(0) = Field & "〓" & Value
            NewFields(1) = "D_DATE〓" & Now.ToString
            NewFields(2) = "D_USER〓" & modBas.sysParams(1)
            DataResult = AppDB.UpdateData(modBas.sysParams, Table, KeyID & "='" & Replace(KeyValue, "'", "''") & "'", NewFields)
        Catch ex As Exception
            ShowStandardError(ex, "update_Table")
        End Try
        Return DataResult
    End Function
    ''' <summary>
    ''' Updates a single column with no date or user stamp; NewFields(0) gives a one-entry array.
    ''' </summary>
    Public Function update_Table(ByVal Table As String, ByVal KeyID As String, ByVal KeyValue As String, ByVal Field As String, ByVal Value As String) As System.Data.DataSet
        Dim DataResult As System.Data.DataSet = Nothing

        Try
            Dim NewFields(0) As String
            NewFields(0) = Field & "〓" & Value
            DataResult = AppDB.UpdateData(modBas.sysParams, Table, KeyID & "='" & Replace(KeyValue, "'", "''") & "'", NewFields)
        Catch ex As Exception
            ShowStandardError(ex, "update_Table")
        End Try
        Return DataResult
    End Function

End Module
