''' <summary>
''' Keeps the program's text log: it deletes old log files, buffers log entries in shared arrays,
''' appends them to a per-day file, and dumps several shared tables as log entries. The dump methods
''' follow one path: a caller puts text into dcLog_Save_Title and dcLog_Save_Log,
''' History_Module_Log_Data_Save copies them into dcLog_Save_Data with a serial number and time
''' stamp, and History_Module_Log_Data_Output appends the buffered entries to
''' dcProgram_Temp_Log_Path and resets the count. Save flushes by itself when the buffer reaches
''' dcLog_Save_Max_Entry, and most dump methods call Output at the end to write the rest. The output
''' path is assigned in History_Module_Log_BackUp, so within this module that method has to run
''' before the first flush.
''' </summary>
Module History_Module_Log_Process

    '****************************************************************************************
    '   Public Sub   History_Module_Log_BackUp
    '       機能     : ログの整理とデータの出力・整理
    '       返り値   : 無し
    '****************************************************************************************
    Public Sub History_Module_Log_BackUp()
        Dim Dir_Path As String
        Dim File_Path As String

        '   Flag
        Dim Program_Date As TimeSpan
        Dim Program_Days As Integer
        Dim Program_File_Extension As String

        '   ログフォルダの存在確認
        dcProgram_Temp_Log_File = dcProgram_Temp_File_Dir & "\" & dcProgram_Temp_Log_Name
        ' The date goes into the file name while each line carries only a time of day, so a file
        ' holds one processing date; Data_Output appends to this path.
        dcProgram_Temp_Log_Path = dcProgram_Temp_Log_File & dcProgram_Proc_Date & ".txt"

        '   _tempログフォルダが存在するときの処理
        If (System.IO.Directory.Exists(dcProgram_Temp_File_Dir) = True) Then
            '**************************************************************************
            '   ログフォルダ配下のファイルをCHECK
            '       _tempフォルダ配下のファイルで「*.txt_bk」「*.txt」をCheck
            '       ファイルの作成日より「選択LOG保存日数」以上の場合は該当ファイルを
            '       削除する
            '**************************************************************************
            dfDir_Info = New System.IO.DirectoryInfo(dcProgram_Temp_File_Dir)

            '***************************************************************************
            '   ログフォルダ配下のファイルをCHECK
            '       作成日を取得
            '***************************************************************************
            For Each dfFile_Info In dfDir_Info.GetFiles()
                ' Extension includes the leading dot, and a file with no extension gives an empty
                ' string, which matches neither test below and is kept.
                Program_File_Extension = dfFile_Info.Extension

                '***************************************************************************
                '   ログフォルダ配下の「*.txt_bk」「*.txt」で作成日が保存日数以上を削除
                '***************************************************************************
                If ((Program_File_Extension = ".txt_bk") _
                Or (Program_File_Extension = ".txt")) Then

                    File_Path = dfFile_Info.FullName
                    ' Today is midnight of the current date, so the span counts from the creation
                    ' moment up to that midnight rather than to now; the creation time, not the
                    ' last write time, decides the age.
                    Program_Date = Today - dfFile_Info.CreationTime
                    ' Days truncates toward zero: a file created two days ago at 10:00 gives 1 day
                    ' 14 hours, so 1; one created yesterday at 15:00 gives 9 hours, so 0; one
                    ' created today gives a small negative span, also 0.
                    Program_Days = Program_Date.Days

                    ' dtOption_Select_09 is the number of days to keep. With 3, a file is removed
                    ' once the truncated age reaches 3; with 0, every matching file is removed,
                    ' including files created today, because their age is also 0.
                    If (dtOption_Select_09 <= Program_Days) Then
                        My.Computer.FileSystem.DeleteFile(File_Path)
                    End If
                End If
            Next
        End If
    End Sub

    '****************************************************************************************
    '   Sub Data_Save        020_通時処理「LOG_SAVE」
    '       機能     : ProgramLogを出力する
    '       返り値   : 無し
    '****************************************************************************************
    Public Sub History_Module_Log_Data_Save()
        Dim Program_Date As String

        ' Custom .NET format with seven fraction digits, e.g. "14:03:27.1234567"; the date is not
        ' included here because it is already in the file name.
        Program_Date = Format$(System.DateTime.Now, "HH:mm:ss.fffffff")
        ' dcLog_Save_Entry is the 1-based count of buffered entries, so the new entry goes into
        ' slot Entry-1; on an empty buffer it becomes 1 and fills slot 0.
        dcLog_Save_Entry += 1S
        ' dcLog_Save_Count is a running serial that Data_Output does not reset, so numbering
        ' continues across flushes while dcLog_Save_Entry starts again from 0.
        dcLog_Save_Count += 1
        dcLog_Save_Data(dcLog_Save_Entry - 1).Entry = dcLog_Save_Count
        dcLog_Save_Data(dcLog_Save_Entry - 1).Time = Program_Date
        dcLog_Save_Data(dcLog_Save_Entry - 1).Title = dcLog_Save_Title
        dcLog_Save_Data(dcLog_Save_Entry - 1).Log = dcLog_Save_Log
        ' Both staging fields are cleared after copying, which is why every caller sets the title
        ' again before each Save, even when it has not changed.
        dcLog_Save_Title = ""
        dcLog_Save_Log = ""

        '   書き込みMax.に達した場合にtxtファイルへ書き込む
        If (dcLog_Save_Entry >= dcLog_Save_Max_Entry) Then
            Call History_Module_Log_Data_Output()          '   ProgramLog書込（System.IO.StreamWriter）
        End If
    End Sub

    '****************************************************************************************
    '   Sub Data_Output        020_通時処理「LOG_OUT」
    '       機能     : ログ配列の件数分だけ「logファイル」に書き込みを行し配列を初期化する
    '       備考     : アプリケーションを終了させる前にログテキストが書き込まれているか確認
    '                   ファイルの書き込み処理は、同期処理で実行
    '       返り値   : 無し
    '****************************************************************************************
    Public Sub History_Module_Log_Data_Output()
        Dim Dsp_Log_Data As String
        Dim Loop_Entry As Integer
        Dim Start_Entry As Integer = 1

        '   出力処理
        If (dcLog_Save_Entry > 0) Then

            ' On Retry the For loop starts again at the first entry not yet written, so entries
            ' written before the error are not appended a second time.
            Do
                '***************************************************************************
                '   戻り時は復帰として、そのまま出力処理を実施
                '***************************************************************************
                dcProgram_File_Error_Return = "Normal"
                ' dcProgram_File_Error_Return is reset to Normal just above each attempt, so a
                ' successful write ends the Do loop; only the error dialog in the handler can set
                ' Retry. The writer opens the file in append mode with the system default encoding
                ' and creates it when it is missing.
                Try
                    '***************************************************************************
                    '   「ログファイル」に書き込み（追記）
                    '***************************************************************************
                    Using Log_StreamWriter As New System.IO.StreamWriter(dcProgram_Temp_Log_Path, True, System.Text.Encoding.Default)

                        '   出力処理
                        For Loop_Entry = Start_Entry To dcLog_Save_Entry
                            '   行頭出力
                            Dsp_Log_Data = "#" _
                                        & Format(dcLog_Save_Data(Loop_Entry - 1).Entry, "00000") & " " _
                                        & dcLog_Save_Data(Loop_Entry - 1).Time & "," _
                                        & dcLog_Save_Data(Loop_Entry - 1).Title
                            '   改行
                            Dsp_Log_Data &= vbNewLine
                            '   書込
                            Log_StreamWriter.Write(Dsp_Log_Data)

                            '   行備考
                            Dsp_Log_Data = dcLog_Save_Data(Loop_Entry - 1).Log & vbNewLine
                            ' Each entry becomes two lines: a header such as "#00042
                            ' 14:03:27.1234567,Title" (serial padded to five digits) and then the
                            ' Log text. Log text that already ends in vbNewLine, as in
                            ' Data_Program, leaves an empty line after it.
                            Log_StreamWriter.Write(Dsp_Log_Data)
                            ' The flush for each entry puts the text into the file before
                            ' Start_Entry moves past it, so a retry after an error does not write
                            ' again entries that were already completed.
                            Log_StreamWriter.Flush()

                            '   ログ配列を初期化
                            dcLog_Save_Data(Loop_Entry - 1).Title = Nothing
                            ' Only Title and Log are cleared; Entry and Time stay in the slot
                            ' until the next Save overwrites them.
                            dcLog_Save_Data(Loop_Entry - 1).Log = Nothing
                            ' Start_Entry moves only after the entry is written and flushed; if
                            ' writing throws midway, it still points at that entry and Retry
                            ' starts again from there.
                            Start_Entry = Loop_Entry + 1
                        Next

                    End Using

                Catch exp As Exception
                    '***************************************************************************
                    '   エラーが発生した場合の処理
                    '***************************************************************************
                    dcProgram_File_Error = exp.Message                      '   「エラーメッセージ」代入
                    ' These shared fields are what the error dialog reads to describe the failed
                    ' write.
                    dcProgram_File_Error_Name = "プログラム実行ファイル情報"    '   「エラーファイル名」
                    dcProgram_File_Error_Mode = "StreamWriter"              '   「エラーモード」
                    dcProgram_File_Error_Path = dcProgram_Temp_Log_Path     '   「エラーディレクトリ」
                    ' The dialog is modal, and the loop condition reads
                    ' dcProgram_File_Error_Return only after it closes. Retry reopens the file and
                    ' continues from Start_Entry; any other value ends the loop, and the count is
                    ' then set to 0, so entries not yet written are dropped.
                    Call History_File_Error_Form.ShowDialog()

                End Try

            Loop While dcProgram_File_Error_Return = "Retry"

            '   書き込みが終わったのでEntryをクリア
            dcLog_Save_Entry = 0

        End If
    End Sub

    '****************************************************************************************
    '   Sub     Option_Data_LOG        020_通時処理「LOG_WritOptionr」
    '       機能     : Optionセットされた内容を出力する
    '       返り値   : 無し
    '****************************************************************************************
    Public Sub History_Module_Log_Data_Option()

        '   OptionのLOG出力
        dcLog_Save_Title = "Access History Optionr "

        ' The 100 option values are logged in five blocks of twenty, joined by commas and labelled
        ' with the first index of the block; each block becomes one buffered entry.
        dcLog_Save_Log = "Option 00 ： " _
                  & dtOption_Select_00 & "," _
                  & dtOption_Select_01 & "," _
                  & dtOption_Select_02 & "," _
                  & dtOption_Select_03 & "," _
                  & dtOption_Select_04 & "," _
                  & dtOption_Select_05 & "," _
                  & dtOption_Select_06 & "," _
                  & dtOption_Select_07 & "," _
                  & dtOption_Select_08 & "," _
                  & dtOption_Select_09 & "," _
                  & dtOption_Select_10 & "," _
                  & dtOption_Select_11 & "," _
                  & dtOption_Select_12 & "," _
                  & dtOption_Select_13 & "," _
                  & dtOption_Select_14 & "," _
                  & dtOption_Select_15 & "," _
                  & dtOption_Select_16 & "," _
                  & dtOption_Select_17 & "," _
                  & dtOption_Select_18 & "," _
                  & dtOption_Select_19
        ' Save copies this block into the buffer and clears both staging fields, and it can
        ' trigger a flush if the buffer is full.
        Call History_Module_Log_Data_Save()

        ' The title is set again because the previous Save cleared it.
        dcLog_Save_Title = "Access History Optionr "

        dcLog_Save_Log = "Option 20 ： " _
                  & dtOption_Select_20 & "," _
                  & dtOption_Select_21 & "," _
                  & dtOption_Select_22 & "," _
                  & dtOption_Select_23 & "," _
                  & dtOption_Select_24 & "," _
                  & dtOption_Select_25 & "," _
                  & dtOption_Select_26 & "," _
                  & dtOption_Select_27 & "," _
                  & dtOption_Select_28 & "," _
                  & dtOption_Select_29 & "," _
                  & dtOption_Select_30 & "," _
                  & dtOption_Select_31 & "," _
                  & dtOption_Select_32 & "," _
                  & dtOption_Select_33 & "," _
                  & dtOption_Select_34 & "," _
                  & dtOption_Select_35 & "," _
                  & dtOption_Select_36 & "," _
                  & dtOption_Select_37 & "," _
                  & dtOption_Select_38 & "," _
                  & dtOption_Select_39
        Call History_Module_Log_Data_Save()

        ' Same pattern for the third block, values 40 to 59.
        dcLog_Save_Title = "Access History Optionr "

        dcLog_Save_Log = "Option 40 ： " _
                  & dtOption_Select_40 & "," _
                  & dtOption_Select_41 & "," _
                  & dtOption_Select_42 & "," _
                  & dtOption_Select_43 & "," _
                  & dtOption_Select_44 & "," _
                  & dtOption_Select_45 & "," _
                  & dtOption_Select_46 & "," _
                  & dtOption_Select_47 & "," _
                  & dtOption_Select_48 & "," _
                  & dtOption_Select_49 & "," _
                  & dtOption_Select_50 & "," _
                  & dtOption_Select_51 & "," _
                  & dtOption_Select_52 & "," _
                  & dtOption_Select_53 & "," _
                  & dtOption_Select_54 & "," _
                  & dtOption_Select_55 & "," _
                  & dtOption_Select_56 & "," _
                  & dtOption_Select_57 & "," _
                  & dtOption_Select_58 & "," _
                  & dtOption_Select_59
        Call History_Module_Log_Data_Save()

        ' Same pattern for the fourth block, values 60 to 79.
        dcLog_Save_Title = "Access History Optionr "

        dcLog_Save_Log = "Option 60 ： " _
                  & dtOption_Select_60 & "," _
                  & dtOption_Select_61 & "," _
                  & dtOption_Select_62 & "," _
                  & dtOption_Select_63 & "," _
                  & dtOption_Select_64 & "," _
                  & dtOption_Select_65 & "," _
                  & dtOption_Select_66 & "," _
                  & dtOption_Select_67 & "," _
                  & dtOption_Select_68 & "," _
                  & dtOption_Select_69 & "," _
                  & dtOption_Select_70 & "," _
                  & dtOption_Select_71 & "," _
                  & dtOption_Select_72 & "," _
                  & dtOption_Select_73 & "," _
                  & dtOption_Select_74 & "," _
                  & dtOption_Select_75 & "," _
                  & dtOption_Select_76 & "," _
                  & dtOption_Select_77 & "," _
                  & dtOption_Select_78 & "," _
                  & dtOption_Select_79
        Call History_Module_Log_Data_Save()

        dcLog_Save_Title = "Access History Optionr "
        ' Last block, values 80 to 99.
        dcLog_Save_Log = "Option 80 ： " _
                  & dtOption_Select_80 & "," _
                  & dtOption_Select_81 & "," _
                  & dtOption_Select_82 & "," _
                  & dtOption_Select_83 & "," _
                  & dtOption_Select_84 & "," _
                  & dtOption_Select_85 & "," _
                  & dtOption_Select_86 & "," _
                  & dtOption_Select_87 & "," _
                  & dtOption_Select_88 & "," _
                  & dtOption_Select_89 & "," _
                  & dtOption_Select_90 & "," _
                  & dtOption_Select_91 & "," _
                  & dtOption_Select_92 & "," _
                  & dtOption_Select_93 & "," _
                  & dtOption_Select_94 & "," _
                  & dtOption_Select_95 & "," _
                  & dtOption_Select_96 & "," _
                  & dtOption_Select_97 & "," _
                  & dtOption_Select_98 & "," _
                  & dtOption_Select_99
        Call History_Module_Log_Data_Save()

        ' Writes out the five option entries and anything buffered before them, even when the
        ' buffer has not reached its maximum.
        Call History_Module_Log_Data_Output()
        Exit Sub
    End Sub

    '****************************************************************************************
    '   Sub     Program_Data_LOG                        020_通時処理「LOG_WritProgram」
    '       機能     : プログラムオブジェクトの数値をログ出力する
    '       備考     :
    '       返り値   :
    '****************************************************************************************
    Public Sub History_Module_Log_Data_Program()

        '   プログラム情報のログ出力準備
        dcLog_Save_Title = "Access History_Program Home Dir : " & dcProgram_History_Home_Dir
        ' This method fills only the staging fields; they are buffered by whichever
        ' History_Module_Log_Data_Save call comes next, and that call also clears them.
        dcLog_Save_Log = ""
        ' Each value goes on its own line, so the Log text of this entry spans several lines in
        ' the file.
        dcLog_Save_Log &= "Maximized_Height : " & dcWindows_Maximized_Height & vbNewLine
        dcLog_Save_Log &= "Maximized_Width  : " & dcWindows_Maximized_Width & vbNewLine
        dcLog_Save_Log &= "Max_Height       : " & dcWindows_Max_Height & vbNewLine
        dcLog_Save_Log &= "Max_Width        : " & dcWindows_Max_Width & vbNewLine

    End Sub

    '*************************************************************************************
    '   「SUB   History_Module_Log_Data_Folder」
    '       機能     : FolderList表示配列の設定
    '*************************************************************************************
    Public Sub History_Module_Log_Data_Folder()
        '   FolderList表示配列の設定した内容
        For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
            ' The loop counter is the shared dtWatcher_Folder_Entry, 1-based, so the array is read
            ' at Entry-1; with a use count of 0 the body never runs.
            dtWatcher_Folder_Dump = dtWatcher_Folder(dtWatcher_Folder_Entry - 1)

            ' The title carries the 1-based position so that each line in the file can be traced
            ' to its array slot.
            dcLog_Save_Title = "Access Watcher Folder : " & dtWatcher_Folder_Entry
            ' Thirteen fields are joined in a fixed order with commas; Path comes last, so a comma
            ' inside the path does not shift the earlier fields.
            dcLog_Save_Log = dtWatcher_Folder_Dump.Check & "," _
                    & dtWatcher_Folder_Dump.Status & "," _
                    & dtWatcher_Folder_Dump.Sub_Folder & "," _
                    & dtWatcher_Folder_Dump.File_Mode & "," _
                    & dtWatcher_Folder_Dump.Access_Count & "," _
                    & dtWatcher_Folder_Dump.Output_Count & "," _
                    & dtWatcher_Folder_Dump.Changed_Count & "," _
                    & dtWatcher_Folder_Dump.Created_Count & "," _
                    & dtWatcher_Folder_Dump.Renamed_Count & "," _
                    & dtWatcher_Folder_Dump.Deleted_Count & "," _
                    & dtWatcher_Folder_Dump.Error_Count & "," _
                    & dtWatcher_Folder_Dump.Buffer & "," _
                    & dtWatcher_Folder_Dump.Path
            ' If the buffer reaches its maximum during the loop, Save writes it out at this point,
            ' and the remaining folders start a new batch.
            Call History_Module_Log_Data_Save()

        Next

        ' Writes whatever the loop left buffered; with nothing buffered, Data_Output does nothing
        ' because of its Entry > 0 check.
        Call History_Module_Log_Data_Output()

    End Sub

    '*************************************************************************************
    '   「Sub   Skip_Data_LOG」
    '       機能     : Skipを表示
    '*************************************************************************************
    Public Sub History_Module_Log_Data_Skip()

        '   dtWatcher_Skipにあわせてログ出力準備
        For dtWatcher_Skip_Entry = 1 To dtWatcher_Skip_Use_Entry
            dtWatcher_Skip_Dump = dtWatcher_Skip(dtWatcher_Skip_Entry - 1)

            ' Skip entries use the same "Access History Time" title as the time entries below; in
            ' the file the two lists differ by field count, seven here and two there.
            dcLog_Save_Title = "Access History Time : " & dtWatcher_Skip_Entry
            dcLog_Save_Log = dtWatcher_Skip_Dump.Check & "," _
                & dtWatcher_Skip_Dump.Type & "," _
                & dtWatcher_Skip_Dump.Status & "," _
                & dtWatcher_Skip_Dump.Mode & "," _
                & dtWatcher_Skip_Dump.Day_Date & "," _
                & dtWatcher_Skip_Dump.Time_From & "," _
                & dtWatcher_Skip_Dump.Time_To
            Call History_Module_Log_Data_Save()

        Next

        '   dtWatcher_Timeにあわせてログ出力準備
        For dtWatcher_Time_Entry = 1 To dtWatcher_Time_Use_Entry
            ' The shared loop counter is 1-based, so the array is read at Entry-1.
            dtWatcher_Time_Dump = dtWatcher_Time(dtWatcher_Time_Entry - 1)

            dcLog_Save_Title = "Access History Time : " & dtWatcher_Time_Entry
            ' Only the From and To times are logged for each time entry.
            dcLog_Save_Log = dtWatcher_Time_Dump.Time_From & "," _
                & dtWatcher_Time_Dump.Time_To
            Call History_Module_Log_Data_Save()

        Next

        ' Both the skip and time lists are flushed together here, so they can end up in the same
        ' batch.
        Call History_Module_Log_Data_Output()

    End Sub

    '****************************************************************************************
    '   Sub     History_Module_Log_Data_dtWatcher_List        020_通時処理「LOG_WritdtWatcher」
    '       機能     : dtWatcher_Saveのログ出力
    '       備考     :
    '       返り値   :
    '****************************************************************************************
    Public Sub History_Module_Log_Data_dtWatcher_List()

        '   dtWatcher_Saveにあわせてログ出力準備
        For dtWatcher_List_Save_Entry = 1 To dtWatcher_List_Save_Use_Entry
            ' dtWatcher_List_Dump is reused for both lists in this method; each pass overwrites it
            ' before any field is read.
            dtWatcher_List_Dump = dtWatcher_List_Save(dtWatcher_List_Save_Entry - 1)

            dcLog_Save_Title = "Access History dtWatcher_Save : " & dtWatcher_List_Save_Entry
            ' Six fields in a fixed order, with Old_Path last.
            dcLog_Save_Log = dtWatcher_List_Dump.Type & "," _
                & dtWatcher_List_Dump.Access_Mode & "," _
                & dtWatcher_List_Dump.Access_Date & "," _
                & dtWatcher_List_Dump.File_Kaku & "," _
                & dtWatcher_List_Dump.Path & "," _
                & dtWatcher_List_Dump.Old_Path
            Call History_Module_Log_Data_Save()

        Next

        ' Flushes the saved list before the copy list starts, so the two appear as separate
        ' batches in the file.
        Call History_Module_Log_Data_Output()

        '   dtWatcher_List_Copyにあわせてログ出力準備
        For dtWatcher_List_Copy_Entry = 1 To dtWatcher_List_Copy_Use_Entry
            ' Same layout as the saved list, read from dtWatcher_List_Copy instead.
            dtWatcher_List_Dump = dtWatcher_List_Copy(dtWatcher_List_Copy_Entry - 1)

            dcLog_Save_Title = "Access History dtWatcher_Copy : " & dtWatcher_List_Copy_Entry
            dcLog_Save_Log = dtWatcher_List_Dump.Type & "," _
                & dtWatcher_List_Dump.Access_Mode & "," _
                & dtWatcher_List_Dump.Access_Date & "," _
                & dtWatcher_List_Dump.File_Kaku & "," _
                & dtWatcher_List_Dump.Path & "," _
                & dtWatcher_List_Dump.Old_Path
            Call History_Module_Log_Data_Save()

        Next

        ' Writes the copy entries that remain buffered.
        Call History_Module_Log_Data_Output()
        Exit Sub
    End Sub

    '****************************************************************************************
    '   Sub     History_Module_Log_Data_dtExtension_List        020_通時処理「LOG_dtExtension」
    '       機能     : dtWatcher_Extensionのログ出力
    '       備考     :
    '       返り値   :
    '****************************************************************************************
    Public Sub History_Module_Log_Data_dtExtension_List()

        '   dtExtension_Indexにあわせてログ出力準備
        For dtExtension_Index_Entry = 1 To dtExtension_Index_Use_Entry
            ' The shared counter is 1-based and reads slot Entry-1; the index list is dumped and
            ' flushed before the data list.
            dtExtension_Index_Edit = dtExtension_Index(dtExtension_Index_Entry - 1)

            dcLog_Save_Title = "Access History dtExtension_Index : " & dtExtension_Index_Entry
            ' Four fields: Entry, Kaku, Start_Entry and Ended_Entry, written as stored.
            dcLog_Save_Log = dtExtension_Index_Edit.Entry & "," _
                & dtExtension_Index_Edit.Kaku & "," _
                & dtExtension_Index_Edit.Start_Entry & "," _
                & dtExtension_Index_Edit.Ended_Entry
            Call History_Module_Log_Data_Save()

        Next

        ' Writes the index entries before the data entries are buffered.
        Call History_Module_Log_Data_Output()


        '   dtExtension_Dataにあわせてログ出力準備
        For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry
            dtExtension_Data_Edit = dtExtension_Data(dtExtension_Data_Entry - 1)

            dcLog_Save_Title = "Access History dtExtension_Data : " & dtExtension_Data_Entry
            ' Nine fields in a fixed order; Comment comes last.
            dcLog_Save_Log = dtExtension_Data_Edit.Entry & "," _
                & dtExtension_Data_Edit.Status & "," _
                & dtExtension_Data_Edit.Mode & "," _
                & dtExtension_Data_Edit.Operand_Mode & "," _
                & dtExtension_Data_Edit.Kaku & "," _
                & dtExtension_Data_Edit.Program & "," _
                & dtExtension_Data_Edit.Path & "," _
                & dtExtension_Data_Edit.Operand & "," _
                & dtExtension_Data_Edit.Comment
            Call History_Module_Log_Data_Save()

        Next

        ' Writes the data entries that remain buffered.
        Call History_Module_Log_Data_Output()

    End Sub

    '****************************************************************************************
    '   Sub     History_Module_Log_Data_dtHistory_Folder_Dump 
    '       機能     : History_Save_Folderのログ出力
    '       備考     :
    '       返り値   :
    '****************************************************************************************
    Public Sub History_Module_Log_Data_dtHistory_Folder_Dump()

        '   dtHistory_Folderにあわせてログ出力準備
        For dtHistory_Folder_Entry = 1 To dtHistory_Folder_Use_Entry
            ' The shared counter is 1-based, so the array is read at Entry-1.
            dtHistory_Folder_Dump = dtHistory_Folder(dtHistory_Folder_Entry - 1)

            dcLog_Save_Title = "Access History dtHistory_Folder : " & dtHistory_Folder_Entry
            ' Four fields; Access_Date is first and Path last.
            dcLog_Save_Log = dtHistory_Folder_Dump.Access_Date & "," _
                & dtHistory_Folder_Dump.Type & "," _
                & dtHistory_Folder_Dump.Status & "," _
                & dtHistory_Folder_Dump.Path
            Call History_Module_Log_Data_Save()

        Next

        ' Writes the folder entries that remain in the buffer.
        Call History_Module_Log_Data_Output()
    End Sub

End Module
