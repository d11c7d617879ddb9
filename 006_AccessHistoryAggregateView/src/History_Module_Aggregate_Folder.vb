' Finds the access-history aggregate files on disk and records each file's creation time, name,
' size and path in shared module-level records for the rest of the program. One routine checks
' whether the current month's master file exists. Two others fill the shared dtHistory_Folder
' table and its use count: one lists *.Master_Aggregate and *.Save_Aggregate files in directory
' order, the other lists *.Sum_Master files sorted by path in descending order. The last routine
' removes aged .Save_Master files from the view directory. Each listing loop fills the private
' pdSearch_Folder_Edit record and then stores it in the table.
Imports System.IO

Module History_Module_Aggregate_Folder
    '
    Private pdSearch_Folder_Edit As Dummy_History_Folder
    '
    '******************************************************************
    '*　アクセス履歴マスターフォルダセットプロシージャー
    '******************************************************************
    '
    Public Sub History_Aggregate_Module_Folder_Aggregate_Master()
        '
        dcProgram_Aggregate_Master_SUB = Format(Now, "yyyyMM")
        ' The name is the master file prefix, then a six-digit suffix (four-digit year, two-digit
        ' month), then the extension, so each calendar month has its own master file name.
        dcProgram_Aggregate_Master_Path = dcProgram_History_File_Dir & "\" & dcProgram_Aggregate_Master_File &
                                          dcProgram_Aggregate_Master_SUB & dcProgram_Aggregate_Master_Ext
        dtHistory_Folder_Master.Path = dcProgram_Aggregate_Master_Path
        ' Status starts at N and becomes F only when the file exists. When the file is missing,
        ' only Path is refreshed and the other fields of the master record keep their earlier
        ' values.
        dtHistory_Folder_Master_Status = "N"
        '
        If System.IO.File.Exists(dcProgram_Aggregate_Master_Path) Then
            '
            dtHistory_Folder_Master.Access_Date = System.IO.File.GetCreationTime(dcProgram_Aggregate_Master_Path)
            dtHistory_Folder_Master.Type = "F"
            dtHistory_Folder_Master.Status = "A"
            dtHistory_Folder_Master.File_Name = System.IO.Path.GetFileName(dcProgram_Aggregate_Master_Path)
            ' FileLen returns a Long, and CInt raises an OverflowException when the size is above
            ' Integer.MaxValue bytes.
            dtHistory_Folder_Master.Size = CInt(FileLen(dcProgram_Aggregate_Master_Path))
            dtHistory_Folder_Master.Path = dcProgram_Aggregate_Master_Path
            '
            dtHistory_Folder_Master_Status = "F"
            '
        End If

    End Sub
    '
    '******************************************************************
    '*　新旧アクセス履歴マスター集約処理ルーチン
    '******************************************************************
    '
    Public Sub History_Aggregate_Module_Folder_List_Master_Aggregate()
        '
        dtHistory_Folder_Path = dcProgram_History_File_Dir
        '
        History_Aggregate_Module_Folder_Search_Old_New()
        '
    End Sub
    '
    '新旧アクセス履歴マスター検索プロシジャー
    '
    Public Sub History_Aggregate_Module_Folder_Search_Old_New()
        '
        dtHistory_Folder_Use_Entry = 0
        '
        dtHistory_Folder_Extension = "*.Master_Aggregate"
        ' The table is filled from slot 0 with no upper-bound check, so dtHistory_Folder has to
        ' hold both kinds of file together.
        Dim pdFolder As String
        '
        For Each pdFolder In System.IO.Directory.GetFiles(dtHistory_Folder_Path, dtHistory_Folder_Extension)
            pdSearch_Folder_Edit.Access_Date = System.IO.File.GetCreationTime(pdFolder)
            pdSearch_Folder_Edit.Type = "F"
            pdSearch_Folder_Edit.Status = "A"
            pdSearch_Folder_Edit.File_Name = System.IO.Path.GetFileName(pdFolder)
            pdSearch_Folder_Edit.Size = CInt(FileLen(pdFolder))
            pdSearch_Folder_Edit.Path = pdFolder
            '
            dtHistory_Folder_Use_Entry = dtHistory_Folder_Use_Entry + 1
            ' Slots are filled in the order GetFiles returns, which is not sorted here, and the
            ' master files go in first with Type F.
            dtHistory_Folder(dtHistory_Folder_Use_Entry - 1) = pdSearch_Folder_Edit
        Next
        '
        dtHistory_Folder_Extension = "*.Save_Aggregate"
        ' Save files are appended after the master files with Type S, so one table holds both
        ' kinds and Type tells them apart.
        For Each pdFolder In System.IO.Directory.GetFiles(dtHistory_Folder_Path, dtHistory_Folder_Extension)
            pdSearch_Folder_Edit.Access_Date = System.IO.File.GetCreationTime(pdFolder)
            pdSearch_Folder_Edit.Type = "S"
            pdSearch_Folder_Edit.Status = "A"
            pdSearch_Folder_Edit.File_Name = System.IO.Path.GetFileName(pdFolder)
            pdSearch_Folder_Edit.Size = CInt(FileLen(pdFolder))
            pdSearch_Folder_Edit.Path = pdFolder
            '
            dtHistory_Folder_Use_Entry = dtHistory_Folder_Use_Entry + 1
            dtHistory_Folder(dtHistory_Folder_Use_Entry - 1) = pdSearch_Folder_Edit
            '
        Next
        '
    End Sub
    '
    '****************************
    '　履歴集約フォルダ検索処理
    '****************************
    '
    Public Sub History_View_Folder_Search_New_Old()
        '
        Dim pdFolder_Folder As String()
        ' ReDim to 999 gives 1000 slots, indexes 0 to 999, for the paths found.
        ReDim pdFolder_Folder(999)
        '
        dtHistory_Folder_Extension = "*.Sum_Master"
        dtHistory_Folder_Path = dcProgram_History_File_Dir
        Dim pdFolder As String
        Dim pdFolder_Count As Short
        Dim pdSearch_Entry1 As Short
        Dim pdSearch_Entry2 As Short
        Dim pdSearch_Ended As Short
        '
        pdFolder_Count = 0
        '
        For Each pdFolder In System.IO.Directory.GetFiles(dtHistory_Folder_Path, dtHistory_Folder_Extension)
            pdFolder_Count = pdFolder_Count + 1
            pdFolder_Folder(pdFolder_Count - 1) = pdFolder
        Next
        '
        pdSearch_Ended = pdFolder_Count - 1
        ' Exchange sort into descending order by full path text: for each slot, any later path
        ' that compares greater is swapped in. For example, paths ending a, c, b become c, a, b
        ' after the first slot's pass and c, b, a after the second. With no files the end value is
        ' -1, so neither loop runs.
        For pdSearch_Entry1 = 1 To pdSearch_Ended
            For pdSearch_Entry2 = pdSearch_Entry1 + 1 To pdFolder_Count
                If pdFolder_Folder(pdSearch_Entry1 - 1) < pdFolder_Folder(pdSearch_Entry2 - 1) Then
                    pdFolder = pdFolder_Folder(pdSearch_Entry2 - 1)
                    pdFolder_Folder(pdSearch_Entry2 - 1) = pdFolder_Folder(pdSearch_Entry1 - 1)
                    pdFolder_Folder(pdSearch_Entry1 - 1) = pdFolder
                End If
            Next
        Next
        '
        dtHistory_Folder_Use_Entry = 0
        ' The sorted paths are copied in as Type F records, stopping once
        ' dtHistory_Folder_Max_Entry records are stored. With more files than that, only the first
        ' ones in descending order are kept.
        For pdSearch_Entry1 = 1 To pdFolder_Count
            pdFolder = pdFolder_Folder(pdSearch_Entry1 - 1)
            '
            pdSearch_Folder_Edit.Access_Date = System.IO.File.GetCreationTime(pdFolder)
            pdSearch_Folder_Edit.Type = "F"
            pdSearch_Folder_Edit.Status = "A"
            pdSearch_Folder_Edit.File_Name = System.IO.Path.GetFileName(pdFolder)
            pdSearch_Folder_Edit.Size = CInt(FileLen(pdFolder))
            pdSearch_Folder_Edit.Path = pdFolder
            '
            dtHistory_Folder_Use_Entry = dtHistory_Folder_Use_Entry + 1
            dtHistory_Folder(dtHistory_Folder_Use_Entry - 1) = pdSearch_Folder_Edit
            '
            If dtHistory_Folder_Use_Entry >= dtHistory_Folder_Max_Entry Then
                Exit For
            End If
            '
        Next
        '
    End Sub
    '
    '***********************************
    '　アクセス履歴集約フォルダ削除処理
    '***********************************
    '
    Public Sub History_View_Module_History_View_Master_Delete()
        '
        If System.IO.Directory.Exists(dcProgram_View_File_Dir) Then
            '
            dfDir_Info = New DirectoryInfo(dcProgram_View_File_Dir)
            ' Only files whose extension text equals .Save_Master are considered. The directory
            ' check keeps GetFiles from running on a missing folder.
            Dim pdPath As String
            Dim pdAuto As TimeSpan
            Dim pdOfs As Integer
            '
            For Each dfFile_Info In dfDir_Info.GetFiles()
                '
                If dfFile_Info.Extension = ".Save_Master" Then
                    '
                    pdPath = dfFile_Info.FullName
                    ' Today() is midnight and TimeSpan.Days truncates toward zero. A file created
                    ' yesterday at 15:00 gives 9 hours, which is 0 days, and one created at 15:00
                    ' two days before gives 1 day. A file created earlier today gives a small
                    ' negative span that also counts as 0 days.
                    pdAuto = Today() - dfFile_Info.CreationTime
                    pdOfs = pdAuto.Days
                    '
                    If dtOption_Select_09 <= pdOfs Then
                        ' A file is deleted once its day count reaches dtOption_Select_09. With
                        ' that option at 0, every .Save_Master file is deleted, including ones
                        ' created today.
                        My.Computer.FileSystem.DeleteFile(pdPath)
                    End If
                    '
                End If
                '
            Next
            '
        End If
        '
    End Sub
    '
End Module
