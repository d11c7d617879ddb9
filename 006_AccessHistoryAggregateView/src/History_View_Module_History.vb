' Prepares the in-memory access-history tables and clears temporary aggregate files. The first
' routine fills two template records with empty strings, zero counts, DateTime.MinValue dates and
' N flags. The second copies the aggregate template into every slot of dtHistory_Aggregate_Master
' and resets its use count, so it depends on the first routine having run. The last routine
' deletes every .Temp_Aggregate file in the history directory.
Imports System.IO

Module History_View_Module_History
    '
    '*****************
    '　アクセス履歴集約処理
    '　マスターの初期化
    '*****************
    '
    Public Sub History_Aggregate_Module_Table_Initilaize()
        '
        dtHistory_Data_Init.Entry = 0
        dtHistory_Data_Init.Ext_Entry = 0
        ' Dates start at DateTime.MinValue, and Type, ID and both status flags start at N, the
        ' same defaults the aggregate template gets below.
        dtHistory_Data_Init.Access_Date = CDate(System.DateTime.MinValue)
        dtHistory_Data_Init.Type = "N"
        dtHistory_Data_Init.ID = "N"
        dtHistory_Data_Init.Status = "N"
        dtHistory_Data_Init.Status_Old = "N"
        dtHistory_Data_Init.Access_Mode = vbNullString
        dtHistory_Data_Init.Path = vbNullString
        dtHistory_Data_Init.File_Name = vbNullString
        dtHistory_Data_Init.File_Kaku = vbNullString
        '
        dtHistory_Aggregate_Data_Init.Entry = 0
        dtHistory_Aggregate_Data_Init.Access_Date = CDate(System.DateTime.MinValue)
        dtHistory_Aggregate_Data_Init.Data_Entry = 0
        dtHistory_Aggregate_Data_Init.Changed = 0
        dtHistory_Aggregate_Data_Init.Created = 0
        dtHistory_Aggregate_Data_Init.Deleted = 0
        dtHistory_Aggregate_Data_Init.Renamed = 0
        dtHistory_Aggregate_Data_Init.Type = "N"
        dtHistory_Aggregate_Data_Init.ID = "N"
        dtHistory_Aggregate_Data_Init.Status = "N"
        dtHistory_Aggregate_Data_Init.Status_Old = "N"
        dtHistory_Aggregate_Data_Init.Access_Mode = vbNullString
        dtHistory_Aggregate_Data_Init.Path = vbNullString
        dtHistory_Aggregate_Data_Init.File_Name = vbNullString
        dtHistory_Aggregate_Data_Init.File_Kaku = vbNullString
        '
    End Sub
    '
    '****************************************
    '　アクセス履歴集約処理ルーチン
    '　集約マスターの初期化
    '****************************************
    '
    Public Sub History_Aggregate_Module_Aggregat_Master_Initilaize()
        '
        For dtHistory_Aggregate_Master_Entry = 1 To dtHistory_Aggregate_Master_Max_Entry
            '
            dtHistory_Aggregate_Master(dtHistory_Aggregate_Master_Entry - 1) = dtHistory_Aggregate_Data_Init
            '
        Next
        '
        dtHistory_Aggregate_Master_Use_Entry = 0
        '
    End Sub
    '
    '**********************
    '　仮マスター削除プロシジャー
    '**********************
    '
    Public Sub History_Module_Etc_History_Temp_Master_Delete()
        '
        If System.IO.Directory.Exists(dcProgram_History_File_Dir) Then
            ' Files are removed with no age check. The existence test keeps DirectoryInfo.GetFiles
            ' from throwing on a missing folder.
            dfDir_Info = New DirectoryInfo(dcProgram_History_File_Dir)
            Dim dfPath As String
            For Each dfFile_Info In dfDir_Info.GetFiles()
                If dfFile_Info.Extension = ".Temp_Aggregate" Then
                    dfPath = dfFile_Info.FullName
                    My.Computer.FileSystem.DeleteFile(dfPath)
                End If
            Next
        End If
        '
    End Sub
    '
End Module
