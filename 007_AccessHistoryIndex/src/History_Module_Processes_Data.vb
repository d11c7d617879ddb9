' Samples process statistics through System.Diagnostics.Process and records them in three ways.
' Every running process gets one comma-separated line, appended to a per-day .Process_Master file.
' This program's own process gets one line in a per-day .Proc_Master file and also a labelled text
' report, which is passed to the log routines. The routines pass data through module-wide dt and
' dc variables, filling records such as dtProcess_Data_Read and dtProcess_Data_Edit before
' writing. The two file writers report their result by setting the dtShort_ fields and then
' calling History_Short_Msg_Form.History_Short_Msg_Control.
Imports System
Imports System.IO.StreamWriter
Imports System.IO.File
Imports System.Diagnostics

Module History_Module_Processes_Data

    '---------------------------------------------------------------------
    '   プロセス情報をとって記録する。　　　　　　　　　　　２０１９／１０／２７
    '------------------------------------------Process Data 更新２０２０／９／１６
    Public Sub History_Form_Get_Processes_Proc()
        Dim proc As Process
        Dim Start_Time As Date
        Dim Wk_Date As String
        Dim Wk_Time As String
        Dim Wk_Files As String
        ' The process list is captured once at the start, so processes that start during the write
        ' are not in this batch.
        Dim procs As Process() = Process.GetProcesses()
        Dim Proc_Time As TimeSpan
        '１日に１つののプロセス情報を作成する
        If dcProgram_History_Process_Path = "" Then
            ' The path is only built while the variable is empty. After the first call the same
            ' file keeps being appended to for as long as the variable stays set, even once the
            ' date has changed.
            Wk_Date = Format(Now, "yyyyMMdd")
            Wk_Time = Format(Now, "HHmmss")
            dcProgram_History_Process_Path = dcProgram_History_File_Dir & "\" &
                                      dcProgram_History_Process_File & Wk_Date & ".Process_Master"
        End If
        Start_Time = Now
        ' Batch number for this snapshot, written as the first column so that lines from different
        ' calls in one file can be told apart. The entry counter restarts at 0 on each call; batch
        ' 5 with entry 12 starts its line with 005,012.
        dcProgram_History_Process_File_NO = dcProgram_History_Process_File_NO + 1
        dtProcess_Data_Entry = 0
        Try
            ' Opens in append mode with the system default encoding, so earlier batches stay in
            ' the file.
            Using objWriter As New System.IO.StreamWriter(dcProgram_History_Process_Path, True, System.Text.Encoding.Default)
                For Each proc In procs
                    ' Reading StartTime or the processor times can throw for a process that has
                    ' exited or cannot be inspected, and the empty Catch then skips that process.
                    ' The entry counter is only incremented after all reads succeed, so skipped
                    ' processes leave no gap in the numbering.
                    Try
                        dtProcess_Data_Read.Time = CStr(Start_Time)
                        dtProcess_Data_Read.Process_Name = proc.ProcessName
                        dtProcess_Data_Read.Process_Id = proc.Id
                        dtProcess_Data_Read.Start_Time = CStr(proc.StartTime)
                        Proc_Time = proc.PrivilegedProcessorTime
                        dtProcess_Data_Read.Cpu_Time = CStr(Proc_Time.TotalSeconds)
                        Proc_Time = proc.UserProcessorTime
                        dtProcess_Data_Read.User_Time = CStr(Proc_Time.TotalSeconds)
                        Proc_Time = proc.TotalProcessorTime
                        dtProcess_Data_Read.Total_Time = CStr(Proc_Time.TotalSeconds)
                        dtProcess_Data_Read.Working_Set = CStr(proc.WorkingSet64)
                        dtProcess_Data_Read.Virtual_Memory_Size = CStr(proc.VirtualMemorySize64)
                        'Data_Editの記録
                        dtProcess_Data_Entry = dtProcess_Data_Entry + 1
                        ' Column order is batch, entry, sample time, start time, privileged
                        ' seconds, user seconds, total seconds, working set bytes, virtual size
                        ' bytes, id, name. Times are in seconds and memory in bytes.
                        Wk_Files = Format(dcProgram_History_Process_File_NO, "000") & "," &
                                             Format(dtProcess_Data_Entry, "000") & "," &
                                             dtProcess_Data_Read.Time & "," &
                                             dtProcess_Data_Read.Start_Time & "," &
                                             dtProcess_Data_Read.Cpu_Time & "," &
                                             dtProcess_Data_Read.User_Time & "," &
                                             dtProcess_Data_Read.Total_Time & "," &
                                             dtProcess_Data_Read.Working_Set & "," &
                                             dtProcess_Data_Read.Virtual_Memory_Size & "," &
                                             CStr(dtProcess_Data_Read.Process_Id) & "," &
                                             dtProcess_Data_Read.Process_Name & vbCrLf
                        objWriter.Write(Wk_Files)
                    Catch ex As Exception
                    End Try
                Next proc
            End Using
        Catch ex As Exception
            ' Reached only if opening or writing the file fails; the Exit Sub keeps the success
            ' message from also appearing.
            dtShort_Msg_Width = 400
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Mag = "*I 全プロセス情報の取得" & vbCrLf &
                      "プロセス情報の出力で障害が発生しました。"
            History_Short_Msg_Form.History_Short_Msg_Control()
            Exit Sub
        End Try
        dtShort_Msg_Width = 400
        dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
        dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
        ' Reports the batch number and how many processes were written.
        dtShort_Mag = "*I 実行プロセス情報の取得" & vbCrLf &
                      "実行中のプロセス情報を出力しました。  " & CStr(dcProgram_History_Process_File_NO) &
                       " ( " & CStr(dtProcess_Data_Entry) &
                       " entry)"
        History_Short_Msg_Form.History_Short_Msg_Control()
    End Sub
    '---------------------------------------------------------------------
    '   [Access_History]プロセスの情報をとって記録する。　２０２１／３／２１
    '------------------------------------------Process Data 更新２０２１／３／２１
    Public Sub History_Form_Get_Processes_Access_History()
        ' Only this program's own process is sampled here, not the full process list.
        Dim proc As Process = Process.GetCurrentProcess()
        Dim Wk_Date As String
        Dim Wk_Time As String
        Dim Wk_Data As String
        Dim Proc_Time As TimeSpan
        dtProcess_Data_Edit.Title = dtProcess_Data_Title

        dtProcess_Data_Edit.Time = CStr(TimeOfDay)
        '1
        dtProcess_Data_Edit.Base_Priority = proc.BasePriority
        dtProcess_Data_Edit.Class_Priority = proc.PriorityClass
        dtProcess_Data_Edit.Handle_Count = CShort(proc.HandleCount)
        dtProcess_Data_Edit.Process_Name = proc.ProcessName
        dtProcess_Data_Edit.Process_Id = proc.Id
        dtProcess_Data_Edit.Start_Time = CStr(proc.StartTime)
        '2
        Proc_Time = proc.PrivilegedProcessorTime
        ' Seconds padded to three integer digits and seven decimals, so 1.5 s becomes 001.5000000.
        dtProcess_Data_Edit.Cpu_Time = Format(Proc_Time.TotalSeconds, "000.0000000")
        Proc_Time = proc.UserProcessorTime
        dtProcess_Data_Edit.User_Time = Format(Proc_Time.TotalSeconds, "000.0000000")
        Proc_Time = proc.TotalProcessorTime
        dtProcess_Data_Edit.Total_Time = Format(Proc_Time.TotalSeconds, "000.0000000")
        '3
        dtProcess_Data_Edit.System_Memory_Size = Format(proc.NonpagedSystemMemorySize64 / 1024, "00.000")
        dtProcess_Data_Edit.Page_Memory_Size = Format(proc.PagedMemorySize64 / 1024 / 1024, "00.000")
        dtProcess_Data_Edit.Page_System_Memory_Size = Format(proc.PagedSystemMemorySize64 / 1024, "000.000")
        dtProcess_Data_Edit.Peak_Paged_Memory_Size = Format(proc.PeakPagedMemorySize64 / 1024 / 1024, "00.000")
        dtProcess_Data_Edit.Peak_Virtual_Memory_Size = Format(proc.PeakVirtualMemorySize64 / 1024 / 1024, "000.000")
        dtProcess_Data_Edit.Peak_Working_Set = Format(proc.PeakWorkingSet64 / 1024 / 1024, "00.000")
        dtProcess_Data_Edit.Private_Memory_Size = Format(proc.PrivateMemorySize64 / 1024 / 1024, "00.000")
        dtProcess_Data_Edit.Working_Set = Format(proc.WorkingSet64 / 1024 / 1024, "00.000")
        dtProcess_Data_Edit.Virtual_Memory_Size = Format(proc.VirtualMemorySize64 / 1024 / 1024, "000.000")

        Wk_Date = Format(Now, "yyyyMMdd")
        Wk_Time = Format(Now, "HHmmss")
        ' Rebuilt on every call from today's date, so each day's samples go to a separate file,
        ' unlike the process-list path above.
        dcProgram_History_Proc_Path = dcProgram_History_File_Dir & "\" & dcProgram_History_Accesss_Process_File & Wk_Date & ".Proc_Master"
        Try
            Using objWriter As New System.IO.StreamWriter(dcProgram_History_Proc_Path, True, System.Text.Encoding.Default)
                ' Fields are joined with commas in record order, with the title last and a CRLF
                ' after it. No header is written, so a reader must rely on field position.
                Wk_Data = dtProcess_Data_Edit.Time & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Base_Priority & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Class_Priority & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Handle_Count & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Process_Name & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Process_Id & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Start_Time & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Cpu_Time & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.User_Time & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Total_Time & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.System_Memory_Size & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Page_Memory_Size & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Page_System_Memory_Size & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Peak_Paged_Memory_Size & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Peak_Virtual_Memory_Size & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Peak_Working_Set & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Private_Memory_Size & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Working_Set & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Virtual_Memory_Size & ","
                Wk_Data = Wk_Data & dtProcess_Data_Edit.Title & vbCrLf
                objWriter.Write(Wk_Data)
            End Using
        Catch ex As Exception
            ' A failure only shows a message; the record built above stays in dtProcess_Data_Edit.
            dtShort_Msg_Width = 400
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Mag = "*I [Access_History]プロセス情報の取得" & vbCrLf &
                          "プロセス情報の出力で障害が発生しました。"
            History_Short_Msg_Form.History_Short_Msg_Control()
        End Try
    End Sub
    '---------------------------------------------------------------------
    '   [Access_History]のプロセス情報を LOGの記録する。　２０２１／３／２１
    '------------------------------------------Process Data 更新２０２０／９／１６
    Public Sub History_Form_Get_Processes_Access_History_Log()
        ' Builds a human-readable report instead of a CSV line. Every memory figure here is in
        ' kilobytes, unlike the mixed units of the file record.
        Dim proc As Process = Process.GetCurrentProcess()
        Dim i As Integer
        Dim Wk_Text As String
        Dim Wk_Date As String
        Dim Wk_Time As String
        Dim Proc_Time As TimeSpan
        Wk_Text = ""
        'プロセス時刻
        Wk_Text = Wk_Text & "プロセス情報取得時刻   ：  " & CStr(TimeOfDay()) & vbCrLf
        ' 優先順位(Process.PriorityBoostEnabled プロパティ)　(Process.PriorityClass プロパティ)
        Wk_Text = Wk_Text & "プロセスの優先順位     ：  " & CStr(proc.BasePriority) & vbCrLf
        Wk_Text = Wk_Text & "プロセスの優先順位カテゴリ   ：  " & CStr(proc.PriorityClass) & vbCrLf
        Wk_Text = Wk_Text & "プロセスが利用したハンドル数 ：  " & CStr(proc.HandleCount) & vbCrLf
        Wk_Text = Wk_Text & "プロセス名             ：  " & proc.ProcessName & vbCrLf
        Wk_Text = Wk_Text & "プロセスの識別子       ：  " & CStr(proc.Id) & vbCrLf
        Wk_Text = Wk_Text & "プロセスの開始日時     ：  " & CStr(proc.StartTime) & vbCrLf
        'タイムスパン文字列計算
        Proc_Time = proc.PrivilegedProcessorTime
        ' The trailing 0 in the fraction forces six decimals, so 1.5 s prints as 1.500000 s.
        Wk_Text = Wk_Text & "ＣＰＵプロセスタイム   ：  " & Format(Proc_Time.TotalSeconds, "##0.#####0") & " s" & vbCrLf
        'タイムスパン文字列計算
        Proc_Time = proc.UserProcessorTime
        Wk_Text = Wk_Text & "ユーザプロセスタイム   ：  " & Format(Proc_Time.TotalSeconds, "##0.#####0") & " s" & vbCrLf
        'タイムスパン文字列計算
        Proc_Time = proc.TotalProcessorTime
        Wk_Text = Wk_Text & "トータルプロセスタイム ：  " & Format(Proc_Time.TotalSeconds, "##0.#####0") & " s" & vbCrLf
        'OS のメモリに常駐されるページ可メモリ
        Wk_Text = Wk_Text & "システム常駐メモリサイズ     ：   " & Format(proc.NonpagedSystemMemorySize64 / 1024, "###,###.#0") & " kb" & vbCrLf
        ' Kilobytes with thousands separators and at most two decimals: 123456 bytes is 120.5625
        ' KB, printed as 120.56 kb.
        Wk_Text = Wk_Text & "システムページ可メモリサイズ ：  " & Format(proc.PagedSystemMemorySize64 / 1024, "###,###.#0") & " kb" & vbCrLf
        '「実際の」メモリ使用量で，スワップアウトした分も含む
        Wk_Text = Wk_Text & "物理メモリ最大サイズ         ：   " & Format(proc.PeakWorkingSet64 / 1024, "###,###.#0") & " kb" & vbCrLf
        Wk_Text = Wk_Text & "共有不可メモリサイズ         ：   " & Format(proc.PrivateMemorySize64 / 1024, "###,###.#0") & " kb" & vbCrLf
        Wk_Text = Wk_Text & "物理メモリサイズ             ：   " & Format(proc.WorkingSet64 / 1024, "###,###.#0") & " kb" & vbCrLf
        Wk_Text = Wk_Text & "仮想メモリサイズ             ：  " & Format(proc.VirtualMemorySize64 / 1024, "###,###.#0") & " kb" & vbCrLf
        Wk_Text = Wk_Text & "仮想メモリ最大サイズ         ：  " & Format(proc.PeakVirtualMemorySize64 / 1024, "###,###.#0") & " kb" & vbCrLf
        'スワップアウトした分が含まれる
        Wk_Text = Wk_Text & "仮想メモリページサイズ       ：   " & Format(proc.PagedMemorySize64 / 1024, "###,###.#0") & " kb" & vbCrLf
        ' This last line has no CRLF, so the report does not end with an empty line.
        Wk_Text = Wk_Text & "仮想メモリページ最大サイズ   ：   " & Format(proc.PeakPagedMemorySize64 / 1024, "###,###.#0") & " kb"

        ' The title and text are handed over through dcLog_Save_Title and dcLog_Save_Log, so both
        ' must be set before the save and output routines are called.
        dcLog_Save_Title = "【アクセス履歴】状況の表示"
        dcLog_Save_Log = Wk_Text
        History_Module_Log_Data_Save()
        History_Module_Log_Data_Output()
    End Sub

End Module
