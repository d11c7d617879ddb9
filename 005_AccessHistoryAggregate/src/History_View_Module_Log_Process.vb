' Buffers processing-log entries in shared module-level state, appends them to a dated text file,
' and deletes old log files from the temp directory. Save puts the pending title and log text into
' the next slot of dcLog_Save_Data, and it calls Output once the buffer reaches
' dcLog_Save_Max_Entry. Output appends every buffered entry to dcProgram_Temp_Log_Path, offers a
' retry through the error dialog, and then empties the buffer. BackUp sets that path, which Output
' writes to. The option routine logs the hundred option values as five lines of twenty and then
' flushes.
Imports System.IO


Module History_View_Module_Log_Process
    '=====================================================================
    '   History Log File Back Up                       Ver 1.0.00  330.25.12
    '=====================================================================
    Public Sub History_Aggregate_Module_Log_BackUp()
        '-------------------------------------------------------------------
        'History 処理ログ ファイルバックアップ
        '-------------------------------------------------------------------
        dcProgram_Temp_Log_File = dcProgram_Temp_File_Dir & "\" & dcProgram_Temp_Log_Name
        ' The path is the temp directory, the log name prefix, the processing date text and
        ' ".txt", so each processing date gets its own file that later writes append to.
        dcProgram_Temp_Log_Path = dcProgram_Temp_Log_File & dcProgram_Proc_Date & ".txt"
        ' If the temp directory is missing, the old-file cleanup is skipped without any error.
        If Directory.Exists(dcProgram_Temp_File_Dir) Then
            dfDir_Info = New System.IO.DirectoryInfo(dcProgram_Temp_File_Dir)
            Dim strExtension As String
            Dim strFileName As String
            Dim Diff As TimeSpan     '日付計算用
            Dim intAgeDay As Integer '経過日数

            ' Only files directly in the directory are checked, and the name is not compared, so
            ' every .txt or .txt_bk file there can be deleted.
            For Each dfFile_Info In dfDir_Info.GetFiles()
                strExtension = dfFile_Info.Extension
                If strExtension = ".txt_bk" Or strExtension = ".txt" Then
                    strFileName = dfFile_Info.FullName
                    ' Today is midnight, so the age counts whole days back to the creation time,
                    ' truncated. A file created 1 day 15 hours before midnight gives 1, and a file
                    ' created earlier today gives 0.
                    Diff = Today - dfFile_Info.CreationTime
                    intAgeDay = Diff.Days
                    ' The deletion threshold is in days and the check is inclusive. With a value
                    ' of 7, files aged 0 to 6 are kept. With a value of 0, every matching file is
                    ' deleted, including today's log.
                    If dtOption_Select_09 <= intAgeDay Then
                        My.Computer.FileSystem.DeleteFile(strFileName)
                    End If
                End If
            Next
        End If

    End Sub
    '=====================================================================
    '   History Aggregate Start Process Log Save       Ver 1.0.00  330.05.12
    '=====================================================================
    Public Sub History_View_Module_Log_Data_Save()
        'Access History View Process Log Save Module
        Dim strSystem_Time As String
        strSystem_Time = System.DateTime.Now.ToString("HH:mm:ss")
        ' dcLog_Save_Entry counts how many slots of the buffer are filled. dcLog_Save_Count is the
        ' number printed at the start of each output line. Output resets both.
        dcLog_Save_Entry = dcLog_Save_Entry + 1
        dcLog_Save_Count = dcLog_Save_Count + 1
        ' The buffer is zero-based, so the first entry after a flush goes into index 0.
        dcLog_Save_Data(dcLog_Save_Entry - 1).Entry = dcLog_Save_Count
        ' The trailing space separates the time from the title when Output joins them.
        dcLog_Save_Data(dcLog_Save_Entry - 1).Time = strSystem_Time & " "
        dcLog_Save_Data(dcLog_Save_Entry - 1).Title = dcLog_Save_Title
        dcLog_Save_Data(dcLog_Save_Entry - 1).Log = dcLog_Save_Log
        ' The pending fields are cleared so that a caller who sets only one of them does not log
        ' stale text from the previous entry.
        dcLog_Save_Title = ""
        dcLog_Save_Log = ""
        '
        If dcLog_Save_Entry >= dcLog_Save_Max_Entry Then
            History_View_Module_Log_Data_Output()
        End If

    End Sub
    '=====================================================================
    '   History Aggregate Start Process Log Output     Ver 1.0.00  330.05.12
    '=====================================================================
    Public Sub History_View_Module_Log_Data_Output()
        'Access History View Process Log Output Module
        If dcLog_Save_Entry > 0 Then
            Do
                ' The status is reset before every attempt. The loop runs again only if the value
                ' is "Retry" after the error dialog closes.
                dcProgram_File_Error_Return = "Normal"
                Try

                    Dim Log_Msg As String
                    ' The True argument opens the file in append mode and creates it if it is
                    ' missing. The text is written in the system default encoding.
                    Using writer As StreamWriter = New StreamWriter(dcProgram_Temp_Log_Path, True, System.Text.Encoding.Default)
                        For log_Ent As Integer = 1 To dcLog_Save_Entry
                            ' Each entry becomes two lines: the header is the number, the time and
                            ' the title, and the log text follows. Entry 3 logged at 10:15:02 with
                            ' title "X" gives the header "3 10:15:02 X".
                            Log_Msg = dcLog_Save_Data(log_Ent - 1).Entry & " " & dcLog_Save_Data(log_Ent - 1).Time & dcLog_Save_Data(log_Ent - 1).Title
                            Log_Msg = Log_Msg & vbCrLf
                            writer.Write(Log_Msg)
                            Log_Msg = dcLog_Save_Data(log_Ent - 1).Log & vbCrLf
                            writer.Write(Log_Msg)
                        Next
                    End Using

                Catch ex As Exception
                    ' These values hold the message, a label, the operation code and the path for
                    ' the error form to show.
                    dcProgram_File_Error = ex.Message
                    dcProgram_File_Error_Name = "プログラム実行ファイル情報"
                    dcProgram_File_Error_Mode = "StreamWriter_007"
                    dcProgram_File_Error_Path = dcProgram_Temp_Log_Path
                    History_Aggregate_Error_Form.ShowDialog()
                End Try
            Loop While dcProgram_File_Error_Return = "Retry"
            dcLog_Output_Mode = "N"c
            ' The counters are reset whether or not the write succeeded, so entries are dropped
            ' once the user ends the loop without retrying.
            dcLog_Save_Entry = 0
            dcLog_Save_Count = 0
        End If
    End Sub
    '=====================================================================
    '   History Aggregate Option Data Save Process     Ver 1.0.00  330.25.12
    '=====================================================================
    Public Sub History_Module_Log_Data_Option()
        '
        dcLog_Save_Title = "Access History Optionr "
        ' Each line holds twenty option values joined by commas. The label gives the index of the
        ' first value, so this line covers options 00 to 19.
        dcLog_Save_Log = "Option 00 ： " & CStr(dtOption_Select_00) & "," & CStr(dtOption_Select_01) & "," & CStr(dtOption_Select_02) & "," & CStr(dtOption_Select_03) & "," & CStr(dtOption_Select_04) & "," & CStr(dtOption_Select_05) & "," & CStr(dtOption_Select_06) & "," & CStr(dtOption_Select_07) & "," & CStr(dtOption_Select_08) & "," & CStr(dtOption_Select_09) & "," & CStr(dtOption_Select_10) & "," & CStr(dtOption_Select_11) & "," & CStr(dtOption_Select_12) & "," & CStr(dtOption_Select_13) & "," & CStr(dtOption_Select_14) & "," & CStr(dtOption_Select_15) & "," & CStr(dtOption_Select_16) & "," & CStr(dtOption_Select_17) & "," & CStr(dtOption_Select_18) & "," & CStr(dtOption_Select_19)
        ' Each call buffers one entry and may flush the buffer if it fills.
        History_View_Module_Log_Data_Save()
        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 20 ： " & CStr(dtOption_Select_20) & "," & CStr(dtOption_Select_21) & "," & CStr(dtOption_Select_22) & "," & CStr(dtOption_Select_23) & "," & CStr(dtOption_Select_24) & "," & CStr(dtOption_Select_25) & "," & CStr(dtOption_Select_26) & "," & CStr(dtOption_Select_27) & "," & CStr(dtOption_Select_28) & "," & CStr(dtOption_Select_29) & "," & CStr(dtOption_Select_30) & "," & CStr(dtOption_Select_31) & "," & CStr(dtOption_Select_32) & "," & CStr(dtOption_Select_33) & "," & CStr(dtOption_Select_34) & "," & CStr(dtOption_Select_35) & "," & CStr(dtOption_Select_36) & "," & CStr(dtOption_Select_37) & "," & CStr(dtOption_Select_38) & "," & CStr(dtOption_Select_39)
        History_View_Module_Log_Data_Save()
        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 40 ： " & CStr(dtOption_Select_40) & "," & CStr(dtOption_Select_41) & "," & CStr(dtOption_Select_42) & "," & CStr(dtOption_Select_43) & "," & CStr(dtOption_Select_44) & "," & CStr(dtOption_Select_45) & "," & CStr(dtOption_Select_46) & "," & CStr(dtOption_Select_47) & "," & CStr(dtOption_Select_48) & "," & CStr(dtOption_Select_49) & "," & CStr(dtOption_Select_50) & "," & CStr(dtOption_Select_51) & "," & CStr(dtOption_Select_52) & "," & CStr(dtOption_Select_53) & "," & CStr(dtOption_Select_54) & "," & CStr(dtOption_Select_55) & "," & CStr(dtOption_Select_56) & "," & CStr(dtOption_Select_57) & "," & CStr(dtOption_Select_58) & "," & CStr(dtOption_Select_59)
        History_View_Module_Log_Data_Save()
        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 60 ： " & CStr(dtOption_Select_60) & "," & CStr(dtOption_Select_61) & "," & CStr(dtOption_Select_62) & "," & CStr(dtOption_Select_63) & "," & CStr(dtOption_Select_64) & "," & CStr(dtOption_Select_65) & "," & CStr(dtOption_Select_66) & "," & CStr(dtOption_Select_67) & "," & CStr(dtOption_Select_68) & "," & CStr(dtOption_Select_69) & "," & CStr(dtOption_Select_70) & "," & CStr(dtOption_Select_71) & "," & CStr(dtOption_Select_72) & "," & CStr(dtOption_Select_73) & "," & CStr(dtOption_Select_74) & "," & CStr(dtOption_Select_75) & "," & CStr(dtOption_Select_76) & "," & CStr(dtOption_Select_77) & "," & CStr(dtOption_Select_78) & "," & CStr(dtOption_Select_79)
        History_View_Module_Log_Data_Save()
        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 80 ： " & CStr(dtOption_Select_80) & "," & CStr(dtOption_Select_81) & "," & CStr(dtOption_Select_82) & "," & CStr(dtOption_Select_83) & "," & CStr(dtOption_Select_84) & "," & CStr(dtOption_Select_85) & "," & CStr(dtOption_Select_86) & "," & CStr(dtOption_Select_87) & "," & CStr(dtOption_Select_88) & "," & CStr(dtOption_Select_89) & "," & CStr(dtOption_Select_90) & "," & CStr(dtOption_Select_91) & "," & CStr(dtOption_Select_92) & "," & CStr(dtOption_Select_93) & "," & CStr(dtOption_Select_94) & "," & CStr(dtOption_Select_95) & "," & CStr(dtOption_Select_96) & "," & CStr(dtOption_Select_97) & "," & CStr(dtOption_Select_98) & "," & CStr(dtOption_Select_99)
        History_View_Module_Log_Data_Save()
        ' The final flush writes the option lines to the file at once instead of waiting for the
        ' buffer to fill.
        History_View_Module_Log_Data_Output()
    End Sub

End Module
