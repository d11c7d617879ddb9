''' <summary>
''' Takes a snapshot of the current process's priority, handle, CPU-time and memory figures and
''' appends it as one comma-separated line to a per-day history file. The sub first fills the shared
''' dtProcess_Data_Edit record, then builds the file path, then writes the line. If writing fails,
''' it sets the shared short-message position and text and shows History_Short_Msg_Form instead of
''' passing the exception on.
''' </summary>
Module History_Module_Processes_Data

    '   プロセス情報の読み込み
    Public Sub History_Form_Get_Processes_Access_History()

        ' プロセス情報を取得する
        Dim objProcess As System.Diagnostics.Process = System.Diagnostics.Process.GetCurrentProcess()

        ' タイトル
        dtProcess_Data_Edit.Title = dtProcess_Data_Title
        ' TimeOfDay gives the current time of day only, so the row's date is carried by the file
        ' name.
        dtProcess_Data_Edit.Time = TimeOfDay
        dtProcess_Data_Edit.Base_Priority = objProcess.BasePriority
        dtProcess_Data_Edit.Class_Priority = objProcess.PriorityClass
        dtProcess_Data_Edit.Handle_Count = objProcess.HandleCount
        dtProcess_Data_Edit.Process_Name = objProcess.ProcessName
        dtProcess_Data_Edit.Process_Id = objProcess.Id
        dtProcess_Data_Edit.Start_Time = objProcess.StartTime
        ' Privileged (kernel-mode) seconds are stored as Cpu_Time, padded to three integer digits
        ' and seven decimals, so 2.5 seconds becomes "002.5000000".
        dtProcess_Data_Edit.Cpu_Time = Format(objProcess.PrivilegedProcessorTime.TotalSeconds, "000.0000000")
        dtProcess_Data_Edit.User_Time = Format(objProcess.UserProcessorTime.TotalSeconds, "000.0000000")
        dtProcess_Data_Edit.Total_Time = Format(objProcess.TotalProcessorTime.TotalSeconds, "000.0000000")
        ' Nonpaged system memory is converted to kilobytes with floating division, so 20480 bytes
        ' gives "20.000"; wider values simply gain digits.
        dtProcess_Data_Edit.System_Memory_Size = Format(objProcess.NonpagedSystemMemorySize64 / 1024, "00.000") ' Kbytes単位
        ' Dividing twice by 1024 gives megabytes, so 52428800 bytes is written as "50.000".
        dtProcess_Data_Edit.Page_Memory_Size = Format(objProcess.PagedMemorySize64 / 1024 / 1024, "00.000") 'Mbytes単位
        dtProcess_Data_Edit.Page_System_Memory_Size = Format(objProcess.PagedSystemMemorySize64 / 1024, "000.000") 'Kbytes単位
        dtProcess_Data_Edit.Peak_Paged_Memory_Size = Format(objProcess.PeakPagedMemorySize64 / 1024 / 1024, "00.000") 'Mbtyes単位
        dtProcess_Data_Edit.Peak_Virtual_Memory_Size = Format(objProcess.PeakVirtualMemorySize64 / 1024 / 1024, "000.000") 'Mbytes単位
        dtProcess_Data_Edit.Peak_Working_Set = Format(objProcess.PeakWorkingSet64 / 1024 / 1024, "00.000") 'Mbtyes単位
        dtProcess_Data_Edit.Private_Memory_Size = Format(objProcess.PrivateMemorySize64 / 1024 / 1024, "00.000") 'Mbtyes単位
        dtProcess_Data_Edit.Working_Set = Format(objProcess.WorkingSet64 / 1024 / 1024, "00.000") 'Mbtyes単位
        dtProcess_Data_Edit.Virtual_Memory_Size = Format(objProcess.VirtualMemorySize64 / 1024 / 1024, "000.000") 'Mbytes単位

        ' プロセス出力パスの組み立て
        Dim dcToday As String
        Dim dcNowTime As String

        ' The eight-digit yyyyMMdd stamp goes into the file name, so every call on the same day
        ' appends to the same file and a new file starts each day.
        dcToday = Format(Now, "yyyyMMdd")

        dcNowTime = Format(Now, "HHmmss")

        ' The path is the history directory, then the process-file prefix, then the date stamp,
        ' then ".Proc_Master".
        dcProgram_Aggregate_Process_Path = dcProgram_History_File_Dir & "\" & dcProgram_Aggregate_Accesss_Process_File & dcToday & ".Proc_Master"

        ' ファイル書込み
        Try

            ' Passing True opens the file for appending and creates it if it is absent; the text
            ' is written in the system default encoding.
            Using objStreamWriter As New System.IO.StreamWriter(dcProgram_Aggregate_Process_Path, True, System.Text.Encoding.Default)

                Dim dcData_Line As String

                With dtProcess_Data_Edit
                    ' プロセス情報の出力
                    dcData_Line = dtProcess_Data_Edit.Time & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Base_Priority & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Class_Priority & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Handle_Count & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Process_Name & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Process_Id & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Start_Time & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Cpu_Time & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.User_Time & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Total_Time & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.System_Memory_Size & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Page_Memory_Size & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Page_System_Memory_Size & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Peak_Paged_Memory_Size & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Peak_Virtual_Memory_Size & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Peak_Working_Set & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Private_Memory_Size & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Working_Set & ","
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Virtual_Memory_Size & ","
                    ' Only the last field is followed by vbNewLine, so each snapshot is exactly
                    ' one line.
                    dcData_Line = dcData_Line & dtProcess_Data_Edit.Title & vbNewLine

                End With

                ' The whole line goes out in a single Write, and Using closes the file even if an
                ' error occurs.
                objStreamWriter.Write(dcData_Line)

            End Using

        Catch ex As Exception

            ' プロセスナ情報出力エラーメッセージ
            dtShort_Msg_Width = 400

            ' The message's top position depends on whether the aggregate view form is showing.
            Select Case History_Aggregate_View_Form.Visible

                Case True

                    dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top

                Case False

                    dtShort_Mag_Top = dtHistory_Aggregate_Form_Top

            End Select

            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left

            dtShort_Mag = "*I [Access_History_View]プロセス情報の取得" & vbNewLine &
                                  "プロセス情報の出力で障害が発生しました。"

            ' Showing the message ends the error handling; the exception is not rethrown, so the
            ' caller carries on.
            History_Short_Msg_Form.History_Short_Msg_Control()

        End Try

    End Sub

End Module
