''' <summary>
''' Buffers log records in shared arrays and appends them in batches to a text log in a temp
''' directory; it also deletes old log files there. History_Module_Log_BackUp must run first: it
''' sets the log path and prunes aged .txt and .txt_bk files. Callers put text in the shared title
''' and log globals and call History_Module_Log_Data_Save. Save stores them in the next buffer slot
''' and flushes through History_Module_Log_Data_Output once the buffer is full. The dump routines
''' turn each row of several shared tables into one comma-joined record and flush after each table.
''' </summary>
Module History_Module_Log_Process

    Public Sub History_Module_Log_BackUp()
        ' The log path is the temp directory, a backslash, the log name, then the processing-date
        ' text and ".txt". Output appends to this path, so it is set even when the directory check
        ' below fails.
        dcProgram_Temp_Log_File = dcProgram_Temp_File_Dir & "\" & dcProgram_Temp_Log_Name
        dcProgram_Temp_Log_Path = dcProgram_Temp_Log_File & dcProgram_Proc_Date & ".txt"

        ' If the directory is missing, nothing is deleted and no directory is created here.
        If System.IO.Directory.Exists(dcProgram_Temp_File_Dir) = True Then
            dfDir_Info = New System.IO.DirectoryInfo(dcProgram_Temp_File_Dir)

            For Each dfFile_Info In dfDir_Info.GetFiles()
                Dim dtExt As String = dfFile_Info.Extension
                ' Only files ending in .txt or .txt_bk are candidates; every other file in the
                ' directory is kept.
                If dtExt = ".txt_bk" Or dtExt = ".txt" Then
                    Dim dtPath As String = dfFile_Info.FullName
                    ' Today is midnight of the current date, so age counts whole days from
                    ' creation to that midnight. A file created yesterday at 10:00 is 0 days old;
                    ' one created three days earlier at 23:00 is 2 days old.
                    Dim dtDiff As TimeSpan = Today - dfFile_Info.CreationTime
                    Dim dtCou As Integer = dtDiff.Days
                    ' A file is deleted once its age reaches option 09. With 7, files aged 7 days
                    ' or more go; with 0, every matching file is deleted.
                    If dtOption_Select_09 <= dtCou Then
                        My.Computer.FileSystem.DeleteFile(dtPath)
                    End If
                End If
            Next
        End If
    End Sub

    Public Sub History_Module_Log_Data_Save()
        ' Only the time of day is stamped, with seven fractional-second digits; the date comes
        ' from the file name.
        Dim dtDate As String = Format(Date.Now, "HH:mm:ss.fffffff")
        ' Entry is the fill level of the buffer and Count the record number written to the file.
        ' Output resets both to zero, so numbering restarts at 1 after every flush.
        dcLog_Save_Entry = dcLog_Save_Entry + 1
        dcLog_Save_Count = dcLog_Save_Count + 1
        ' Entry is 1-based, so the slot index is Entry minus 1; the array must hold at least the
        ' maximum entry count.
        dcLog_Save_Data(dcLog_Save_Entry - 1).Entry = dcLog_Save_Count
        dcLog_Save_Data(dcLog_Save_Entry - 1).Time = dtDate
        dcLog_Save_Data(dcLog_Save_Entry - 1).Title = dcLog_Save_Title
        dcLog_Save_Data(dcLog_Save_Entry - 1).Log = dcLog_Save_Log
        ' The pending title and log are cleared so that text from one caller cannot leak into the
        ' next record.
        dcLog_Save_Title = ""
        dcLog_Save_Log = ""

        ' A full buffer is flushed at once, so a record is never written past the configured
        ' maximum.
        If dcLog_Save_Entry >= dcLog_Save_Max_Entry Then
            History_Module_Log_Data_Output()
        End If
    End Sub

    Public Sub History_Module_Log_Data_Output()

        ' With an empty buffer, no file is opened and the counters and output mode stay unchanged.
        If 0 < dcLog_Save_Entry Then

            Do
                Try
                    ' True opens the file in append mode and creates it if it does not exist; text
                    ' is written in the system default encoding.
                    Using wfbWriter = New System.IO.StreamWriter(dcProgram_Temp_Log_Path, True, System.Text.Encoding.Default)
                        Dim dtLine As String
                        For dtEntry As Integer = 1 To dcLog_Save_Entry
                            ' Each record takes two lines: "number,time,title", then the log text
                            ' alone. For example: "5,12:34:56.1234567,Access History dtExt_Index :
                            ' 3".
                            dtLine = dcLog_Save_Data(dtEntry - 1).Entry & "," & dcLog_Save_Data(dtEntry - 1).Time & "," & dcLog_Save_Data(dtEntry - 1).Title
                            dtLine += vbCrLf
                            wfbWriter.Write(dtLine)
                            dtLine = dcLog_Save_Data(dtEntry - 1).Log & vbCrLf
                            wfbWriter.Write(dtLine)
                        Next
                    End Using
                    ' Clearing the return value on success ends the loop; otherwise a leftover
                    ' "Retry" would write the batch again.
                    dcProgram_File_Error_Return = ""
                Catch ex As Exception
                    ' On failure, the error details go into shared globals for the modal error
                    ' dialog. The whole batch is written again from its first entry only while the
                    ' return value is "Retry".
                    dcProgram_File_Error = ex.Message
                    dcProgram_File_Error_Name = "プログラム実行ファイル情報"
                    dcProgram_File_Error_Mode = "StreamWriter"
                    dcProgram_File_Error_Path = dcProgram_Temp_Log_Path
                    History_File_Error_Form.ShowDialog()
                End Try
            Loop While dcProgram_File_Error_Return = "Retry"
            ' This runs whether the write succeeded or was abandoned, so an abandoned batch is
            ' discarded.
            dcLog_Output_Mode = "N"c
            dcLog_Save_Entry = 0
            dcLog_Save_Count = 0
        End If
    End Sub

    ' //== Option List log ==// '
    Public Sub History_Module_Log_Data_Option()
        ' The 100 option values are logged in five records of twenty. Each record is labelled with
        ' the index of its first option, and the final Output call writes all five at once.
        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 00 ： " & dtOption_Select_00 & "," & dtOption_Select_01 & "," & dtOption_Select_02 & "," & dtOption_Select_03 & "," &
                         dtOption_Select_04 & "," & dtOption_Select_05 & "," & dtOption_Select_06 & "," & dtOption_Select_07 & "," &
                         dtOption_Select_08 & "," & dtOption_Select_09 & "," & dtOption_Select_10 & "," & dtOption_Select_11 & "," &
                         dtOption_Select_12 & "," & dtOption_Select_13 & "," & dtOption_Select_14 & "," & dtOption_Select_15 & "," &
                         dtOption_Select_16 & "," & dtOption_Select_17 & "," & dtOption_Select_18 & "," & dtOption_Select_19
        History_Module_Log_Data_Save()
        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 20 ： " & dtOption_Select_20 & "," & dtOption_Select_21 & "," & dtOption_Select_22 & "," & dtOption_Select_23 & "," &
                         dtOption_Select_24 & "," & dtOption_Select_25 & "," & dtOption_Select_26 & "," & dtOption_Select_27 & "," &
                         dtOption_Select_28 & "," & dtOption_Select_29 & "," & dtOption_Select_30 & "," & dtOption_Select_31 & "," &
                         dtOption_Select_32 & "," & dtOption_Select_33 & "," & dtOption_Select_34 & "," & dtOption_Select_35 & "," &
                         dtOption_Select_36 & "," & dtOption_Select_37 & "," & dtOption_Select_38 & "," & dtOption_Select_39
        History_Module_Log_Data_Save()
        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 40 ： " & dtOption_Select_40 & "," & dtOption_Select_41 & "," & dtOption_Select_42 & "," & dtOption_Select_43 & "," &
                         dtOption_Select_44 & "," & dtOption_Select_45 & "," & dtOption_Select_46 & "," & dtOption_Select_47 & "," &
                         dtOption_Select_48 & "," & dtOption_Select_49 & "," & dtOption_Select_50 & "," & dtOption_Select_51 & "," &
                         dtOption_Select_52 & "," & dtOption_Select_53 & "," & dtOption_Select_54 & "," & dtOption_Select_55 & "," &
                         dtOption_Select_56 & "," & dtOption_Select_57 & "," & dtOption_Select_58 & "," & dtOption_Select_59
        History_Module_Log_Data_Save()
        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 60 ： " & dtOption_Select_60 & "," & dtOption_Select_61 & "," & dtOption_Select_62 & "," & dtOption_Select_63 & "," &
                         dtOption_Select_64 & "," & dtOption_Select_65 & "," & dtOption_Select_66 & "," & dtOption_Select_67 & "," &
                         dtOption_Select_68 & "," & dtOption_Select_69 & "," & dtOption_Select_70 & "," & dtOption_Select_71 & "," &
                         dtOption_Select_72 & "," & dtOption_Select_73 & "," & dtOption_Select_74 & "," & dtOption_Select_75 & "," &
                         dtOption_Select_76 & "," & dtOption_Select_77 & "," & dtOption_Select_78 & "," & dtOption_Select_79
        History_Module_Log_Data_Save()
        dcLog_Save_Title = "Access History Optionr "
        dcLog_Save_Log = "Option 80 ： " & dtOption_Select_80 & "," & dtOption_Select_81 & "," & dtOption_Select_82 & "," & dtOption_Select_83 & "," &
                         dtOption_Select_84 & "," & dtOption_Select_85 & "," & dtOption_Select_86 & "," & dtOption_Select_87 & "," &
                         dtOption_Select_88 & "," & dtOption_Select_89 & "," & dtOption_Select_90 & "," & dtOption_Select_91 & "," &
                         dtOption_Select_92 & "," & dtOption_Select_93 & "," & dtOption_Select_94 & "," & dtOption_Select_95 & "," &
                         dtOption_Select_96 & "," & dtOption_Select_97 & "," & dtOption_Select_98 & "," & dtOption_Select_99
        History_Module_Log_Data_Save()
        History_Module_Log_Data_Output()
    End Sub

    ' //== Extension List log ==// '
    Public Sub History_Module_Log_Data_dtExtension_List()
        Dim dcUse_Number As Short

#Region "Extension Program & Entry File Dumping "
        ' The row count is copied into a local Short before the loop. The shared dump cursor is
        ' left at count plus one when the loop ends.
        dcUse_Number = dtExt_Index_Use_Entry
        dtExt_Index_Dump_Entry = 1
        While dtExt_Index_Dump_Entry <= dcUse_Number

            ' Rows are read 1-based through the cursor, so table slot 0 belongs to row 1; a count
            ' of zero logs nothing for this table.
            dtExt_Index_Dump = dtExt_Index(dtExt_Index_Dump_Entry - 1)
            dcLog_Save_Title = "Access History dtExt_Index : " & dtExt_Index_Dump_Entry
            dcLog_Save_Log = dtExt_Index_Dump.Entry & "," & dtExt_Index_Dump.Program & "," &
                             dtExt_Index_Dump.Start_Entry & "," & dtExt_Index_Dump.Ended_Entry
            History_Module_Log_Data_Save()
            dtExt_Index_Dump_Entry = dtExt_Index_Dump_Entry + 1
        End While
        ' The table is flushed before the next one starts, so its rows sit together in the file
        ' and the record numbering restarts.
        History_Module_Log_Data_Output()

        dcUse_Number = dtExe_Program_Use_Entry
        dtExe_Program_Dump_Entry = 1
        While dtExe_Program_Dump_Entry <= dcUse_Number

            dtExe_Program_Dump = dtExe_Program(dtExe_Program_Dump_Entry - 1)
            dcLog_Save_Title = "Access History dtExt_Program : " & dtExe_Program_Dump_Entry
            ' Six fields are joined with commas and not escaped, so a comma inside a program name
            ' or path adds fields to the line.
            dcLog_Save_Log = dtExe_Program_Dump.Entry & "," & dtExe_Program_Dump.Image_Entry & "," & dtExe_Program_Dump.Status &
                             "," & dtExe_Program_Dump.Prog_Mode & "," & dtExe_Program_Dump.Program & "," & dtExe_Program_Dump.Path
            History_Module_Log_Data_Save()
            dtExe_Program_Dump_Entry = dtExe_Program_Dump_Entry + 1
        End While
        History_Module_Log_Data_Output()
#End Region

#Region "Extension Index File Dumping "

        ' The extension index table is dumped the same way, with four fields per row.
        dcUse_Number = dtExtension_Index_Use_Entry
        dtExtension_Index_Entry = 1
        While dtExtension_Index_Entry <= dcUse_Number

            dtExtension_Index_Edit = dtExtension_Index(dtExtension_Index_Entry - 1)
            dcLog_Save_Title = "Access History dtExtension_Index : " & dtExtension_Index_Entry
            dcLog_Save_Log = dtExtension_Index_Edit.Entry & "," & dtExtension_Index_Edit.Kaku & "," & dtExtension_Index_Edit.Start_Entry & "," & dtExtension_Index_Edit.Ended_Entry
            History_Module_Log_Data_Save()
            dtExtension_Index_Entry = dtExtension_Index_Entry + 1
        End While
        History_Module_Log_Data_Output()

#End Region

#Region "Extension Data File Dumping "

        dcUse_Number = dtExtension_Data_Use_Entry
        dtExtension_Data_Entry = 1
        While dtExtension_Data_Entry <= dcUse_Number

            dtExtension_Data_Edit = dtExtension_Data(dtExtension_Data_Entry - 1)
            dcLog_Save_Title = "Access History dtExtension_Data : " & dtExtension_Data_Entry
            ' Eleven fields per extension data row, joined in this fixed order.
            dcLog_Save_Log = dtExtension_Data_Edit.Entry & "," & dtExtension_Data_Edit.Status & "," & dtExtension_Data_Edit.Mode & "," &
                dtExtension_Data_Edit.Operand_Mode & "," & dtExtension_Data_Edit.Kaku & "," & dtExtension_Data_Edit.Program & "," & dtExtension_Data_Edit.Path & "," & dtExtension_Data_Edit.Operand & "," & dtExtension_Data_Edit.Image_ID & "," &
                dtExtension_Data_Edit.Image_Entry & "," & dtExtension_Data_Edit.Comment
            History_Module_Log_Data_Save()
            dtExtension_Data_Entry = dtExtension_Data_Entry + 1
        End While
        ' Flushing here writes the last table even when the buffer never filled.
        History_Module_Log_Data_Output()

#End Region

    End Sub

    ' //== Access History Folder log ==// '
    Public Sub History_Module_Log_Data_dtHistory_Folder_Dump()
        Dim dcUse_Number As Short

#Region "History Folder File Dumping "
        ' History folder rows are dumped with access date, type, status and path, again using a
        ' shared cursor left at count plus one.
        dcUse_Number = dtHistory_Folder_Use_Entry
        dtHistory_Folder_Entry = 1
        While dtHistory_Folder_Entry <= dcUse_Number

            dtHistory_Folder_Dump = dtHistory_Folder(dtHistory_Folder_Entry - 1)
            dcLog_Save_Title = "Access History dtHistory_Folder : " & dtHistory_Folder_Entry
            dcLog_Save_Log = dtHistory_Folder_Dump.Access_Date & "," & dtHistory_Folder_Dump.Type & "," & dtHistory_Folder_Dump.Status & "," & dtHistory_Folder_Dump.Path
            History_Module_Log_Data_Save()
            dtHistory_Folder_Entry = dtHistory_Folder_Entry + 1
        End While
        ' Flushing at the end makes the folder dump reach the file before the caller continues.
        History_Module_Log_Data_Output()
#End Region

    End Sub
End Module
