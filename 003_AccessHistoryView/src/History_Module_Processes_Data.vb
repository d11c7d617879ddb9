' Two routines append process statistics to daily text files in dcProgram_History_File_Dir. The
' first snapshots every running process and writes one comma-separated line per process for each
' call, tagged with a run number. Once the run number reaches the limit in dtOption_Select_13, a
' call resets its state instead of capturing. The second records one line of statistics for the
' program's own process in a separate file. Both report through History_Short_Msg_Form, using
' module-level fields for the message text and its position.
Imports System.IO
Imports System.Text

Module History_Module_Processes_Data

    Public Sub History_Form_Get_Processes_Proc()
        Dim d_file_local_date As String
        Dim dtProcess_Data_Print As String
        Dim startTime As Date
        Dim ts As TimeSpan

        ' Reaching the limit resets the mode, path and counter, so the next call starts a new
        ' capture session. dtProcess_Data_Entry is left untouched and still holds the last run's
        ' count for the message. With a limit of 3, calls one to three write runs 1, 2 and 3, and
        ' the fourth call only stops.
        If dcProgram_History_Process_File_NO >= dtOption_Select_13 Then
            dtProcess_Data_Mode = "None"
            dcProgram_History_Process_Path = ""
            dcProgram_History_Process_File_NO = 0
            dtShort_Msg_Width = 350
            ' The message is placed beside the view form when it is visible and at the form's top
            ' position otherwise. The later messages use the same rule.
            Select Case My.Forms.History_View_Form.Visible
                Case True
                    dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                Case False
                    dtShort_Mag_Top = dtHistory_View_Form_Top
            End Select
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Mag = "*I 実行プロセス情報の取得" & vbCrLf &
                            "実行ロセス情報の取得を終了しました。 " & dtProcess_Data_Entry
            My.Forms.History_Short_Msg_Form.History_Short_Msg_Control()
            Exit Sub
        End If

        ' The process list is captured after the limit check, so a call that only stops the run
        ' enumerates no process.
        Dim oAfterProcesses As Process() = Process.GetProcesses

        ' The path is built only on the first run after a reset. Its date is fixed at that moment,
        ' so every run of a session goes to the same file even past midnight.
        If dcProgram_History_Process_Path = "" Then
            d_file_local_date = Format(Now, "yyyyMMdd")
            dtProcess_Data_Print = Format(Now, "HHmmss")
            dcProgram_History_Process_Path = dcProgram_History_File_Dir & "\" & dcProgram_History_Process_File & d_file_local_date & ".Process_Master"
        End If
        ' The time is taken once, so every line of a run shares the same Time field.
        startTime = Now

        ' The run number goes up before writing. Entry numbering restarts at 1 for each run.
        dcProgram_History_Process_File_NO = dcProgram_History_Process_File_NO + 1
        dtProcess_Data_Entry = 0
        ' The file is opened in append mode, which creates it if it does not exist, and is written
        ' in the system's default ANSI code page.
        Using sw As New StreamWriter(dcProgram_History_Process_Path, True, System.Text.Encoding.Default)
            For Each oProcess In oAfterProcesses
                ' Reading StartTime or processor times can throw for processes that have exited or
                ' cannot be opened. The exception is swallowed and that process is skipped.
                ' Because the entry count is only raised after all reads succeed, entry numbers
                ' stay contiguous.
                Try
                    dtProcess_Data_Read.Time = CStr(startTime)
                    dtProcess_Data_Read.Process_Name = oProcess.ProcessName
                    dtProcess_Data_Read.Process_Id = oProcess.Id
                    dtProcess_Data_Read.Start_Time = oProcess.StartTime
                    ts = oProcess.PrivilegedProcessorTime()
                    ' Cpu_Time holds privileged (kernel) time only. Total_Time is the sum of
                    ' kernel and user time.
                    dtProcess_Data_Read.Cpu_Time = ts.TotalSeconds
                    ts = oProcess.UserProcessorTime()
                    dtProcess_Data_Read.User_Time = ts.TotalSeconds
                    ts = oProcess.TotalProcessorTime()
                    dtProcess_Data_Read.Total_Time = ts.TotalSeconds
                    dtProcess_Data_Read.Working_Set = oProcess.WorkingSet64
                    dtProcess_Data_Read.Virtual_Memory_Size = oProcess.VirtualMemorySize64
                    dtProcess_Data_Entry += 1
                    ' The fields are: run number, entry number, capture time, name, id, start
                    ' time, kernel, user and total seconds, then working set and virtual size in
                    ' raw bytes.
                    dtProcess_Data_Print = dcProgram_History_Process_File_NO & _
                                           "," & dtProcess_Data_Entry & _
                                           "," & dtProcess_Data_Read.Time & _
                                           "," & dtProcess_Data_Read.Process_Name & _
                                           "," & dtProcess_Data_Read.Process_Id & _
                                           "," & dtProcess_Data_Read.Start_Time & _
                                           "," & dtProcess_Data_Read.Cpu_Time & _
                                           "," & dtProcess_Data_Read.User_Time & _
                                           "," & dtProcess_Data_Read.Total_Time & _
                                           "," & dtProcess_Data_Read.Working_Set & _
                                           "," & dtProcess_Data_Read.Virtual_Memory_Size
                    sw.Write(dtProcess_Data_Print)
                    sw.Write(vbCrLf)
                Catch ex As Exception
                Finally
                    ' The Finally block releases each Process object's handle whether or not its
                    ' line was written.
                    oProcess.Dispose()
                End Try
            Next
        End Using
        ' The completion message shows the run number and how many process lines were written.
        dtShort_Msg_Width = 400
        Select Case My.Forms.History_View_Form.Visible
            Case True
                dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            Case False
                dtShort_Mag_Top = dtHistory_View_Form_Top
        End Select
        dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
        dtShort_Mag = "*I 実行プロセス情報の取得" & vbCrLf & _
                      "実行中のプロセス情報を出力しました。  " & dcProgram_History_Process_File_NO & " ( " & dtProcess_Data_Entry & " entry)"
        My.Forms.History_Short_Msg_Form.History_Short_Msg_Control()
        Exit Sub
    End Sub

    Public Sub History_Form_Get_Processes_Access_History()
        Dim ts As TimeSpan
        Dim d_edit_line As String
        ' Take the current running process
        Dim oProcess As Process = Process.GetCurrentProcess()
        ' a) Take the info: 
        dtProcess_Data_Edit.Title = dtProcess_Data_Title
        ' TimeOfDay gives the time without a date, unlike the first routine's full timestamp.
        dtProcess_Data_Edit.Time = TimeOfDay
        ' These reads are outside the Try below, so an exception from them propagates to the
        ' caller instead of showing the error message.
        dtProcess_Data_Edit.Base_Priority = oProcess.BasePriority
        dtProcess_Data_Edit.Class_Priority = oProcess.PriorityClass
        dtProcess_Data_Edit.Handle_Count = oProcess.HandleCount
        dtProcess_Data_Edit.Process_Name = oProcess.ProcessName
        dtProcess_Data_Edit.Process_Id = oProcess.Id
        dtProcess_Data_Edit.Start_Time = oProcess.StartTime
        ts = oProcess.PrivilegedProcessorTime()
        ' The seconds are padded to three integer digits and seven decimals. For example, 1.5
        ' seconds becomes "001.5000000".
        dtProcess_Data_Edit.Cpu_Time = Format(ts.TotalSeconds, "000.0000000")
        ts = oProcess.UserProcessorTime()
        dtProcess_Data_Edit.User_Time = Format(ts.TotalSeconds, "000.0000000")
        ts = oProcess.TotalProcessorTime()
        dtProcess_Data_Edit.Total_Time = Format(ts.TotalSeconds, "000.0000000")
        ' Nonpaged and paged system memory are divided by 1024 once, giving kilobytes. The other
        ' sizes are divided twice, giving megabytes. For example, 52,428,800 bytes / 1024 / 1024 =
        ' 50, which formats as "50.000". Larger values keep all their integer digits.
        dtProcess_Data_Edit.System_Memory_Size = Format(oProcess.NonpagedSystemMemorySize64 / 1024, "00.000")
        dtProcess_Data_Edit.Page_Memory_Size = Format(oProcess.PagedMemorySize64 / 1024 / 1024, "00.000")
        dtProcess_Data_Edit.Page_System_Memory_Size = Format(oProcess.PagedSystemMemorySize64 / 1024, "000.000")
        dtProcess_Data_Edit.Peak_Paged_Memory_Size = Format(oProcess.PeakPagedMemorySize64 / 1024 / 1024, "00.000")
        dtProcess_Data_Edit.Peak_Virtual_Memory_Size = Format(oProcess.PeakVirtualMemorySize64 / 1024 / 1024, "000.000")
        dtProcess_Data_Edit.Peak_Working_Set = Format(oProcess.PeakWorkingSet64 / 1024 / 1024, "00.000")
        dtProcess_Data_Edit.Private_Memory_Size = Format(oProcess.PrivateMemorySize64 / 1024 / 1024, "00.000")
        dtProcess_Data_Edit.Working_Set = Format(oProcess.WorkingSet64 / 1024 / 1024, "00.000")
        dtProcess_Data_Edit.Virtual_Memory_Size = Format(oProcess.VirtualMemorySize64 / 1024 / 1024, "000.000")
        '============================
        Dim d_file_local_date As String
        Dim dtProcess_Data_Print As String
        d_file_local_date = Format(Now, "yyyyMMdd")
        dtProcess_Data_Print = Format(Now, "HHmmss")
        ' The file name uses its own prefix and extension and takes the date on every call, so
        ' this log rolls over daily.
        Dim dcAccess_Process_Path As String = dcProgram_History_File_Dir & "\" & dcProgram_History_Accesss_Process_File & d_file_local_date & ".Proc_Master"
        Try
            'Create a new file
            Dim AB As Boolean = True
            ' AB set to True means append, so each call adds one line.
            Using sw As New StreamWriter(dcAccess_Process_Path, AB, System.Text.Encoding.Default)
                ' Add some text To the file.
                d_edit_line = dtProcess_Data_Edit.Time & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Base_Priority & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Class_Priority & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Handle_Count & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Process_Name & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Process_Id & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Start_Time & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Cpu_Time & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.User_Time & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Total_Time & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.System_Memory_Size & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Page_Memory_Size & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Page_System_Memory_Size & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Peak_Paged_Memory_Size & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Peak_Virtual_Memory_Size & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Peak_Working_Set & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Private_Memory_Size & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Working_Set & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Virtual_Memory_Size & ","
                d_edit_line = d_edit_line & dtProcess_Data_Edit.Title & vbCrLf

                ' Write To the file.
                sw.Write(d_edit_line)
            End Using
        Catch ex As Exception
            ' The catch covers only opening and writing the file. It reports the failure without
            ' retrying, and the line is lost.
            dtShort_Msg_Width = 400
            Select Case My.Forms.History_View_Form.Visible
                Case True
                    dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                Case False
                    dtShort_Mag_Top = dtHistory_View_Form_Top
            End Select
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Mag = "*I [Access_History_View]プロセス情報の取得" & vbCrLf & _
                          "プロセス情報の出力で障害が発生しました。"
            My.Forms.History_Short_Msg_Form.History_Short_Msg_Control()
        End Try

    End Sub

End Module
