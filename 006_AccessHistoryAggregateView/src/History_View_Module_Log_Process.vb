''' <summary>
''' Keeps a program run log: records are buffered in a shared array, then appended as text to a
''' dated log file in the temporary folder, and old log files there are deleted. Save fills the next
''' buffer slot from the pending title and log strings, and Output writes every buffered slot and
''' then empties the buffer. The option and table dump routines fill the pending strings, call Save
''' once per record and then Output. The backup routine sets the log file path, so it must run
''' before the first Output.
''' </summary>
Module History_View_Module_Log_Process

    Public Sub History_Aggregate_Module_Log_BackUp()

        ' The dated file name is folder, log name and processing date, followed by ".txt".
        dcProgram_Temp_Log_File = dcProgram_Temp_File_Dir & "\" & dcProgram_Temp_Log_Name
        dcProgram_Temp_Log_Path = dcProgram_Temp_Log_File & dcProgram_Proc_Date & ".txt"

        If System.IO.Directory.Exists(dcProgram_Temp_File_Dir) Then

            dfDir_Info = New System.IO.DirectoryInfo(dcProgram_Temp_File_Dir)
            Dim file_ext, file_path As String
            Dim span_days As TimeSpan
            Dim day_count As Integer

            ' Only files directly in the temporary folder are checked, not those in subfolders.
            For Each dfFile_Info In dfDir_Info.GetFiles
                file_ext = dfFile_Info.Extension
                If file_ext = ".txt_bk" Or file_ext = ".txt" Then
                    file_path = dfFile_Info.FullName
                    ' Today() is midnight, so the age counts whole days from creation down to
                    ' midnight. A file created three days ago at 10:00 gives 2 days 14 hours,
                    ' which counts as 2; one created yesterday at 10:00 counts as 0.
                    span_days = Today() - dfFile_Info.CreationTime
                    day_count = span_days.Days

                    '指定日数より古いバックアップファイルを削除
                    If dtOption_Select_09 <= day_count Then
                        My.Computer.FileSystem.DeleteFile(file_path)
                    End If

                End If
            Next

        End If

    End Sub

    Public Sub History_View_Module_Log_Data_Save()

        ' Only the time of day is kept, because the file name already carries the date.
        Dim dcDate_Time As String = Date.Now.ToString("HH:mm:ss")

        ' Entry is the number of filled buffer slots and also points to the next one. Count
        ' numbers the records in the file, and both are reset to 0 after each write.
        dcLog_Save_Entry += 1
        dcLog_Save_Count += 1

        ' The buffer is zero-based, so the record goes into slot Entry - 1, and the array needs at
        ' least the maximum entry count of slots.
        dcLog_Save_Data(dcLog_Save_Entry - 1).Entry = dcLog_Save_Count
        dcLog_Save_Data(dcLog_Save_Entry - 1).Time = dcDate_Time & " "
        dcLog_Save_Data(dcLog_Save_Entry - 1).Title = dcLog_Save_Title
        dcLog_Save_Data(dcLog_Save_Entry - 1).Log = dcLog_Save_Log
        ' The pending strings are cleared so that a later Save without new text writes an empty
        ' record, not the previous one.
        dcLog_Save_Title = ""
        dcLog_Save_Log = ""

        ' When the buffer is full it is written out at once and emptied, so the next Save starts
        ' again at slot 0 and record number 1.
        If dcLog_Save_Entry >= dcLog_Save_Max_Entry Then
            History_View_Module_Log_Data_Output()
        End If

    End Sub

    Public Sub History_View_Module_Log_Data_Output()

        Dim dcLog_Save_Work As String
        Dim dcLog_Save_Point As Integer
        Dim dcLog_Save_End As Integer

        ' An empty buffer returns without opening the file, so no empty file is created.
        If dcLog_Save_Entry <= 0 Then Exit Sub

        Do

            ' The error form is expected to set this value; only "Retry" repeats the write, and
            ' any other value ends the loop.
            dcProgram_File_Error_Return = "Normal"

            Try

                ' The file is opened in append mode with the system default encoding, so each
                ' write adds after earlier records in the same dated file.
                Using dcLog_Save_File As New System.IO.StreamWriter(dcProgram_Temp_Log_Path, True, System.Text.Encoding.Default)
                    dcLog_Save_End = dcLog_Save_Entry
                    dcLog_Save_Point = 1
                    While dcLog_Save_Point <= dcLog_Save_End
                        ' Each record becomes two lines: the number, the time (which already ends
                        ' in a space) and the title on the first, and the log text on the second.
                        dcLog_Save_Work = dcLog_Save_Data(dcLog_Save_Point - 1).Entry & " " & dcLog_Save_Data(dcLog_Save_Point - 1).Time & dcLog_Save_Data(dcLog_Save_Point - 1).Title
                        dcLog_Save_Work = dcLog_Save_Work & vbCrLf
                        dcLog_Save_File.Write(dcLog_Save_Work)
                        dcLog_Save_Work = dcLog_Save_Data(dcLog_Save_Point - 1).Log & vbCrLf
                        dcLog_Save_File.Write(dcLog_Save_Work)
                        dcLog_Save_Point += 1
                    End While
                End Using

            Catch e As Exception

                ' The error details are placed in shared fields so the modal error form can show
                ' them before the user picks retry or not.
                dcProgram_File_Error = e.Message
                dcProgram_File_Error_Name = "プログラム実行ログファイル"
                dcProgram_File_Error_Mode = "StreamWriter_007"
                dcProgram_File_Error_Path = dcProgram_Temp_Log_Path
                History_Aggregate_Error_Form.ShowDialog()

            End Try

        Loop While dcProgram_File_Error_Return = "Retry"

        ' The reset runs even after a failed write that is not retried, so those buffered records
        ' are dropped.
        dcLog_Output_Mode = "N"c
        dcLog_Save_Entry = 0
        dcLog_Save_Count = 0

    End Sub

    Public Sub History_Module_Log_Data_Option()

        ' Options 00 to 99 are logged as five records of twenty values, which stays well inside
        ' one buffer before the write at the end.
        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 00 ： " & dtOption_Select_00 & "," & dtOption_Select_01 & "," & dtOption_Select_02 & "," & dtOption_Select_03 & dtOption_Select_04 & "," & dtOption_Select_05 & "," & dtOption_Select_06 & "," & dtOption_Select_07 & dtOption_Select_08 & "," & dtOption_Select_09 & "," & dtOption_Select_10 & "," & dtOption_Select_11 & dtOption_Select_12 & "," & dtOption_Select_13 & "," & dtOption_Select_14 & "," & dtOption_Select_15 & dtOption_Select_16 & "," & dtOption_Select_17 & "," & dtOption_Select_18 & "," & dtOption_Select_19
        History_View_Module_Log_Data_Save()

        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 20 ： " & dtOption_Select_20 & "," & dtOption_Select_21 & "," & dtOption_Select_22 & "," & dtOption_Select_23 & dtOption_Select_24 & "," & dtOption_Select_25 & "," & dtOption_Select_26 & "," & dtOption_Select_27 & dtOption_Select_28 & "," & dtOption_Select_29 & "," & dtOption_Select_30 & "," & dtOption_Select_31 & dtOption_Select_32 & "," & dtOption_Select_33 & "," & dtOption_Select_34 & "," & dtOption_Select_35 & dtOption_Select_36 & "," & dtOption_Select_37 & "," & dtOption_Select_38 & "," & dtOption_Select_39
        History_View_Module_Log_Data_Save()

        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 40 ： " & dtOption_Select_40 & "," & dtOption_Select_41 & "," & dtOption_Select_42 & "," & dtOption_Select_43 & dtOption_Select_44 & "," & dtOption_Select_45 & "," & dtOption_Select_46 & "," & dtOption_Select_47 & dtOption_Select_48 & "," & dtOption_Select_49 & "," & dtOption_Select_50 & "," & dtOption_Select_51 & dtOption_Select_52 & "," & dtOption_Select_53 & "," & dtOption_Select_54 & "," & dtOption_Select_55 & dtOption_Select_56 & "," & dtOption_Select_57 & "," & dtOption_Select_58 & "," & dtOption_Select_59
        History_View_Module_Log_Data_Save()

        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 60 ： " & dtOption_Select_60 & "," & dtOption_Select_61 & "," & dtOption_Select_62 & "," & dtOption_Select_63 & dtOption_Select_64 & "," & dtOption_Select_65 & "," & dtOption_Select_66 & "," & dtOption_Select_67 & dtOption_Select_68 & "," & dtOption_Select_69 & "," & dtOption_Select_70 & "," & dtOption_Select_71 & dtOption_Select_72 & "," & dtOption_Select_73 & "," & dtOption_Select_74 & "," & dtOption_Select_75 & dtOption_Select_76 & "," & dtOption_Select_77 & "," & dtOption_Select_78 & "," & dtOption_Select_79
        History_View_Module_Log_Data_Save()

        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 80 ： " & dtOption_Select_80 & "," & dtOption_Select_81 & "," & dtOption_Select_82 & "," & dtOption_Select_83 & dtOption_Select_84 & "," & dtOption_Select_85 & "," & dtOption_Select_86 & "," & dtOption_Select_87 & dtOption_Select_88 & "," & dtOption_Select_89 & "," & dtOption_Select_90 & "," & dtOption_Select_91 & dtOption_Select_92 & "," & dtOption_Select_93 & "," & dtOption_Select_94 & "," & dtOption_Select_95 & dtOption_Select_96 & "," & dtOption_Select_97 & "," & dtOption_Select_98 & "," & dtOption_Select_99
        History_View_Module_Log_Data_Save()

        History_View_Module_Log_Data_Output()

    End Sub

    Public Sub History_Module_Log_Data_dtExtension_List()

        ' Each table is dumped up to its used-entry count, one record per element, with the
        ' 1-based element number in the title.
        dtExt_Index_Dump_Entry = 1
        Do While dtExt_Index_Dump_Entry <= dtExt_Index_Use_Entry
            dtExt_Index_Dump = dtExt_Index(dtExt_Index_Dump_Entry - 1)
            dcLog_Save_Title = "Access History dtExt_Index : " & dtExt_Index_Dump_Entry
            dcLog_Save_Log = dtExt_Index_Dump.Entry & "," & dtExt_Index_Dump.Program & "," & dtExt_Index_Dump.Start_Entry & "," & dtExt_Index_Dump.Ended_Entry
            History_View_Module_Log_Data_Save()
            dtExt_Index_Dump_Entry += 1
        Loop

        ' The buffer is written after each table, so record numbers restart at 1 for each table. A
        ' table larger than the buffer is also written part by part through Save.
        History_View_Module_Log_Data_Output()

        dtExe_Program_Dump_Entry = 1
        Do While dtExe_Program_Dump_Entry <= dtExe_Program_Use_Entry
            dtExe_Program_Dump = dtExe_Program(dtExe_Program_Dump_Entry - 1)
            dcLog_Save_Title = "Access History dtExt_Program : " & dtExe_Program_Dump_Entry
            dcLog_Save_Log = dtExe_Program_Dump.Entry & "," & dtExe_Program_Dump.Image_Entry & "," & dtExe_Program_Dump.Status & "," & dtExe_Program_Dump.Prog_Mode & "," & dtExe_Program_Dump.Program & "," & dtExe_Program_Dump.Path
            History_View_Module_Log_Data_Save()
            dtExe_Program_Dump_Entry += 1
        Loop

        History_View_Module_Log_Data_Output()

        dtExtension_Index_Entry = 1
        Do While dtExtension_Index_Entry <= dtExtension_Index_Use_Entry
            dtExtension_Index_Edit = dtExtension_Index(dtExtension_Index_Entry - 1)
            dcLog_Save_Title = "Access History dtExtension_Index : " & dtExtension_Index_Entry
            dcLog_Save_Log = dtExtension_Index_Edit.Entry & "," & dtExtension_Index_Edit.Kaku & "," & dtExtension_Index_Edit.Start_Entry & "," & dtExtension_Index_Edit.Ended_Entry
            History_View_Module_Log_Data_Save()
            dtExtension_Index_Entry += 1
        Loop

        History_View_Module_Log_Data_Output()

        dtExtension_Data_Entry = 1
        Do While dtExtension_Data_Entry <= dtExtension_Data_Use_Entry
            dtExtension_Data_Edit = dtExtension_Data(dtExtension_Data_Entry - 1)
            dcLog_Save_Title = "Access History dtExtension_Data : " & dtExtension_Data_Entry
            ' The fields are joined with commas and no quoting, so a comma inside a path or
            ' comment cannot be told apart from a separator when reading the line.
            dcLog_Save_Log = dtExtension_Data_Edit.Entry & "," & dtExtension_Data_Edit.Status & "," & dtExtension_Data_Edit.Mode & "," & dtExtension_Data_Edit.Operand_Mode & "," & dtExtension_Data_Edit.Kaku & "," & dtExtension_Data_Edit.Program & "," & dtExtension_Data_Edit.Path & "," & dtExtension_Data_Edit.Operand & "," & dtExtension_Data_Edit.Image_ID & "," & dtExtension_Data_Edit.Image_Entry & "," & dtExtension_Data_Edit.Comment
            History_View_Module_Log_Data_Save()
            dtExtension_Data_Entry += 1
        Loop

        History_View_Module_Log_Data_Output()

    End Sub

End Module
