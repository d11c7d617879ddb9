' Collects process information through System.Diagnostics.Process and either appends it as
' comma-separated lines to dated files in dcProgram_History_File_Dir or passes it to the program's
' log routines. History_Form_Get_Processes_Proc writes one line per running process, and
' History_Form_Get_Processes_Access_History first has History_Form_Get_Processes_Data fill the
' shared dtProcess_Data_Edit record for this program's own process, then writes that record.
' Counter lines are buffered in dcProgram_Count_Data and written to a .Count_Master file once the
' buffer fills. All state is held in module-level globals shared with the rest of the program.
' Where a file cannot be opened or written, the exception is caught and a short message is shown
' through History_Short_Msg_Form.
Imports System.IO

Module History_Module_Processes_Data

    ''' <summary>
    ''' Writes a snapshot of every running process to the .Process_Master file, one line per
    ''' process, with the snapshot number and the entry number as the first two fields. It ends by
    ''' showing a short message with those two counts.
    ''' </summary>
    Public Sub History_Form_Get_Processes_Proc()
        '*******************************************************************************
        '*                   History_Form_Get_Processes_Proc -- プロセス情報の取得     **
        '*******************************************************************************
        '***************************************************************************
        '***************************************************************************
        '**                履歴による処理 Processes_Data の更新               
        '**   プロセス情報のための時刻経過後 グローバル変数に情報設定して抜ける  
        '***************************************************************************
        '***************************************************************************
        '**                   履歴によるプロセス情報の出力                       
        '**   プロセス情報のための時刻経過後 グローバル変数に情報設定して抜ける  
        '***************************************************************************

        Dim dtData As String

        ' The process list is taken before the Try so that the Finally below can dispose every
        ' Process object, even if the log file cannot be opened.
        Dim processlist As Process() = Process.GetProcesses()

        Dim dtsTime As TimeSpan
        Dim dttCurrent As DateTime
        Dim dtsYmd As String
        Dim dtsHms As String
        Dim dtsDate As String
        Dim dtsTime_Data As String


        ' The path is built only while the global is still empty, so later calls in the same run
        ' keep appending to the file stamped with the day of the first call.
        If dcProgram_History_Process_Path = "" Then
            dtsYmd = Format(Now, "yyyyMMdd")
            dtsHms = Format(Now, "HHmmss")
            dcProgram_History_Process_Path = dcProgram_History_File_Dir & "\" & dcProgram_History_Process_File & dtsYmd & ".Process_Master"
        End If

        ' One timestamp is taken for the whole snapshot, so every line written by this call
        ' carries the same Time field.
        dttCurrent = Now

        ' File_NO counts snapshots for the run and fills the first field. The entry counter
        ' restarts at 0 so the second field numbers processes within this snapshot. With the "000"
        ' format, the 1000th snapshot simply widens to four digits.
        dcProgram_History_Process_File_NO = dcProgram_History_Process_File_NO + 1
        dtProcess_Data_Entry = 0

        Try
            'プロセス情報用システムログのオープン
            Using Processes_System_Log As New StreamWriter(dcProgram_History_Process_Path, True, System.Text.Encoding.Default)
                ' プロセスレジストリ情報ファイル
                'すべてのプロセスのループ
                For Each p As Process In processlist
                    ' Reading StartTime or the processor times can throw for a process this
                    ' program may not inspect, or for one that has already exited. The empty Catch
                    ' skips that process and the loop carries on with the next.
                    Try
                        dtProcess_Data_Read.Time = dttCurrent
                        dtProcess_Data_Read.Process_Name = p.ProcessName
                        dtProcess_Data_Read.Process_Id = p.Id


                        ' The start time is stored as "yyyy/MM/dd HH:mm:ss", built from separate
                        ' date and time parts joined by a space.
                        dtsDate = Format(p.StartTime, "yyyy/MM/dd")
                        dtsTime_Data = Format(p.StartTime, "HH:mm:ss")

                        dtProcess_Data_Read.Start_Time = dtsDate & " " & dtsTime_Data

                        dtsTime = p.PrivilegedProcessorTime                         ' ＣＰＵプロセスタイム 
                        ' "000.0000000" gives at least three integer digits and seven decimals.
                        ' For example, 12.5 seconds becomes "012.5000000", and a value over 999
                        ' seconds just widens the integer part.
                        dtProcess_Data_Read.Cpu_Time = Format(dtsTime.TotalSeconds, "000.0000000")

                        dtsTime = p.UserProcessorTime                               ' ユーザプロセスタイム 
                        dtProcess_Data_Read.User_Time = Format(dtsTime.TotalSeconds, "000.0000000")

                        dtsTime = p.TotalProcessorTime                              ' トータルプロセスタイム 
                        dtProcess_Data_Read.Total_Time = Format(dtsTime.TotalSeconds, "000.0000000")

                        ' The byte counts are divided by 1024 twice to give MiB with three
                        ' decimals. For example, 52,428,800 bytes gives 50, written as "50.000",
                        ' and 5 MiB is written as "05.000".
                        dtProcess_Data_Read.Working_Set = Format((p.WorkingSet64 / 1024 / 1024), "00.000")          '物理メモリサイズ
                        dtProcess_Data_Read.Virtual_Memory_Size = Format((p.VirtualMemorySize64 / 1024 / 1024), "00.000")       '仮想メモリサイズ

                        ' The entry count is raised only after every field above has been read, so
                        ' a process that threw is neither counted nor written and the numbering
                        ' has no gaps.
                        dtProcess_Data_Entry = dtProcess_Data_Entry + 1

                        ' プロセス情報用システムログファイルの出力（固定長）
                        dtData = Format(dcProgram_History_Process_File_NO, "000") & "," &
                                 Format(dtProcess_Data_Entry, "000") & "," &
                                dtProcess_Data_Read.Time & "," &
                                dtProcess_Data_Read.Start_Time & "," &
                                dtProcess_Data_Read.Cpu_Time & "," &
                                dtProcess_Data_Read.User_Time & "," &
                                dtProcess_Data_Read.Total_Time & "," &
                                dtProcess_Data_Read.Working_Set & "," &
                                dtProcess_Data_Read.Virtual_Memory_Size & "," &
                                dtProcess_Data_Read.Process_Id & "," &
                                dtProcess_Data_Read.Process_Name & vbCrLf
                        ' System_ログファイルの出力（固定長）
                        Processes_System_Log.Write(dtData)

                    Catch ex As Exception
                    End Try
                Next
            End Using
        Catch ex As Exception
            ' This is reached when the file cannot be opened or written. Exit Sub skips the
            ' success message below, but the Finally still disposes the processes.
            dtShort_Msg_Width = 400
            ' The message's top position depends on whether History_Form is visible. Its left
            ' position is always dtHistory_Form_Etc_Left.
            Select Case History_Form.Visible
                Case (True)
                    dtShort_Mag_Top = dtHistory_Form_Etc_Top
                Case Else
                    dtShort_Mag_Top = dtHistory_Form_Top
            End Select
            dtShort_Msg_Left = dtHistory_Form_Etc_Left
            dtShort_Mag = "*I 全プロセス情報の取得" & vbCrLf & "プロセス情報の出力で障害が発生しました。"
            ' 短期間表示 0.5秒表示  message
            History_Short_Msg_Form.History_Short_Msg_Control()
            Exit Sub
        Finally
            ' The Finally runs on success, on the error path and on the Exit Sub, so the Process
            ' objects from GetProcesses are always disposed.
            For Each p As Process In processlist
                p.Dispose()
            Next
        End Try

        ' Success message: it reports the snapshot number and how many process lines this call
        ' wrote.
        dtShort_Msg_Width = 400
        Select Case History_Form.Visible
            Case (True)
                dtShort_Mag_Top = dtHistory_Form_Etc_Top
            Case Else
                dtShort_Mag_Top = dtHistory_Form_Top
        End Select
        dtShort_Msg_Left = dtHistory_Form_Etc_Left
        dtShort_Mag = "*I 実行プロセス情報の取得" & vbCrLf & "実行中のプロセス情報を出力しました。  " & dcProgram_History_Process_File_NO & " ( " & dtProcess_Data_Entry & " entry)"
        ' 短期間表示 0.5秒表示  message
        History_Short_Msg_Form.History_Short_Msg_Control()
    End Sub


    ''' <summary>
    ''' Refreshes the metrics of this program's own process and appends them as one comma-separated
    ''' line to a daily .Proc_Master file.
    ''' </summary>
    Public Sub History_Form_Get_Processes_Access_History()
        '*******************************************************************************
        '*        History_Form_Get_Processes_Access_History -- プロセス情報の出力     **
        '*******************************************************************************

        Dim dtData As String

        Dim dtsYmd As String
        Dim dtsHms As String

        ' This call must come first, because it refills dtProcess_Data_Edit, which every field
        ' written below is read from.
        Call History_Form_Get_Processes_Data()

        dtsYmd = Format(Now, "yyyyMMdd")
        dtsHms = Format(Now, "HHmmss")
        ' Unlike the .Process_Master path, this path is rebuilt on every call, so each calendar
        ' day gets its own file.
        dcProgram_History_Proc_Path = dcProgram_History_File_Dir & "\" & dcProgram_History_Accesss_Process_File & dtsYmd & ".Proc_Master"

        Try
            'プロセス情報用アクセス履歴のオープン
            Using Processes_Access_History As New StreamWriter(dcProgram_History_Proc_Path, True, System.Text.Encoding.Default)
                ' プロセスレジストリ情報ファイル

                dtData = dtProcess_Data_Edit.Time & ","
                ' The field order is fixed: time, priorities, handle count, name, id, start time,
                ' the three processor times, then the memory sizes, with the title last on the
                ' line.
                dtData = dtData & dtProcess_Data_Edit.Base_Priority & ","
                dtData = dtData & dtProcess_Data_Edit.Class_Priority & ","
                dtData = dtData & dtProcess_Data_Edit.Handle_Count & ","
                dtData = dtData & dtProcess_Data_Edit.Process_Name & ","
                dtData = dtData & dtProcess_Data_Edit.Process_Id & ","
                dtData = dtData & dtProcess_Data_Edit.Start_Time & ","

                dtData = dtData & dtProcess_Data_Edit.Cpu_Time & ","
                dtData = dtData & dtProcess_Data_Edit.User_Time & ","
                dtData = dtData & dtProcess_Data_Edit.Total_Time & ","
                dtData = dtData & dtProcess_Data_Edit.System_Memory_Size & ","
                dtData = dtData & dtProcess_Data_Edit.Page_Memory_Size & ","
                dtData = dtData & dtProcess_Data_Edit.Page_System_Memory_Size & ","
                dtData = dtData & dtProcess_Data_Edit.Peak_Paged_Memory_Size & ","
                dtData = dtData & dtProcess_Data_Edit.Peak_Virtual_Memory_Size & ","
                dtData = dtData & dtProcess_Data_Edit.Peak_Working_Set & ","
                dtData = dtData & dtProcess_Data_Edit.Private_Memory_Size & ","
                dtData = dtData & dtProcess_Data_Edit.Working_Set & ","
                dtData = dtData & dtProcess_Data_Edit.Virtual_Memory_Size & ","
                dtData = dtData & dtProcess_Data_Edit.Title & vbCrLf

                ' プロセス情報用アクセス履歴の出力（固定長）
                Processes_Access_History.Write(dtData)

            End Using
        Catch ex As Exception
            ' Write failures only show a message. Nothing follows the Try, so no Exit Sub is
            ' needed.
            dtShort_Msg_Width = 400
            Select Case History_Form.Visible
                Case (True)
                    dtShort_Mag_Top = dtHistory_Form_Etc_Top
                Case Else
                    dtShort_Mag_Top = dtHistory_Form_Top
            End Select
            dtShort_Msg_Left = dtHistory_Form_Etc_Left
            dtShort_Mag = "*I [Access_History]プロセス情報の取得" & vbCrLf & "プロセス情報の出力で障害が発生しました。"
            ' 短期間表示 0.5秒表示  message
            History_Short_Msg_Form.History_Short_Msg_Control()
        End Try

    End Sub


    ''' <summary>
    ''' Fills the global dtProcess_Data_Edit with metrics of the current process, formatted as
    ''' strings ready for output. It writes no file itself.
    ''' </summary>
    Public Sub History_Form_Get_Processes_Data()
        '*******************************************************************************
        '*                   History_Form_Get_Processes_Data  -- プロセス情報の編集    **
        '*******************************************************************************
        '   編集にてファイルに出力しない構造 
        Dim Process As Process
        Dim dtsTime As TimeSpan

        '   現在のプロセス情報
        Process = Process.GetCurrentProcess()


        ' プロセス情報用アクセス履歴情報編集
        ' プロセス情報用アクセス履歴項目設定
        dtProcess_Data_Edit.Title = dtProcess_Data_Title
        ' TimeOfDay holds only the time of day, so this record has no date part, unlike the
        ' snapshot lines written by History_Form_Get_Processes_Proc.
        dtProcess_Data_Edit.Time = TimeOfDay
        dtProcess_Data_Edit.Base_Priority = Process.BasePriority                                   ' プロセスの優先順位        ：  #####
        dtProcess_Data_Edit.Class_Priority = Process.PriorityClass                                 ' プロセスの優先順位カテゴリ   ：  #####
        dtProcess_Data_Edit.Handle_Count = Process.HandleCount                                     ' プロセスが利用したハンドル数 ：  #####
        dtProcess_Data_Edit.Process_Name = Process.ProcessName                                     ' プロセス名             ：  #####
        dtProcess_Data_Edit.Process_Id = Process.Id                                                ' プロセスの識別子       ：  ##################
        dtProcess_Data_Edit.Start_Time = Process.StartTime                                         ' プロセスの開始日時     ：  2009/4/8 9:27:19 

        dtsTime = Process.PrivilegedProcessorTime                                  ' ＣＰＵプロセスタイム ：  ###.0000000 s
        dtProcess_Data_Edit.Cpu_Time = Format(dtsTime.TotalSeconds, "000.0000000")

        dtsTime = Process.UserProcessorTime                                        ' ユーザプロセスタイム ：  ###.0000000 s
        dtProcess_Data_Edit.User_Time = Format(dtsTime.TotalSeconds, "000.0000000")

        dtsTime = Process.TotalProcessorTime                                       ' トータルプロセスタイム ：  ###.0000000 s
        dtProcess_Data_Edit.Total_Time = Format(dtsTime.TotalSeconds, "000.0000000")

        ' Units are mixed. The nonpaged and paged system sizes are in KiB with one decimal
        ' ("000.0"): for example, 20,480 bytes becomes "020.0". The other sizes are in MiB with
        ' three decimals, and the virtual and peak virtual sizes are padded to three integer
        ' digits.
        dtProcess_Data_Edit.System_Memory_Size = Format((Process.NonpagedSystemMemorySize64 / 1024), "000.0")            ' システム常駐メモリサイズ     ：   ####.# kb
        dtProcess_Data_Edit.Page_Memory_Size = Format((Process.PagedMemorySize64 / 1024 / 1024), "00.000")              ' 仮想メモリページサイズ
        dtProcess_Data_Edit.Page_System_Memory_Size = Format((Process.PagedSystemMemorySize64 / 1024), "000.0")          ' システムページ可メモリサイズ ：  ############ kb
        dtProcess_Data_Edit.Peak_Paged_Memory_Size = Format((Process.PeakPagedMemorySize64 / 1024 / 1024), "00.000")    ' 仮想メモリページ最大サイズ
        dtProcess_Data_Edit.Peak_Virtual_Memory_Size = Format((Process.PeakVirtualMemorySize64 / 1024 / 1024), "000.000")  '仮想メモリ最大サイズ
        dtProcess_Data_Edit.Peak_Working_Set = Format((Process.PeakWorkingSet64 / 1024 / 1024), "00.000")                '物理メモリ最大サイズ
        dtProcess_Data_Edit.Private_Memory_Size = Format((Process.PrivateMemorySize64 / 1024 / 1024), "00.000")         '共有不可メモリサイズ
        dtProcess_Data_Edit.Working_Set = Format((Process.WorkingSet64 / 1024 / 1024), "00.000")  '物理メモリサイズ
        dtProcess_Data_Edit.Virtual_Memory_Size = Format((Process.VirtualMemorySize64 / 1024 / 1024), "000.000")         '仮想メモリサイズ

    End Sub


    ''' <summary>
    ''' Builds a readable, multi-line report of this program's own process and hands it to the
    ''' program's log routines.
    ''' </summary>
    Public Sub History_Form_Get_Processes_Access_History_Log()
        '*******************************************************************************
        '*        History_Form_Get_Processes_Access_History_Log -- プロセス情報の出力     **
        '*******************************************************************************
        '   このプログラムの自分プロセス情報
        Dim Process As Process
        Dim dtsData As String

        Dim dtsTime As TimeSpan                                  ' ＣＰＵプロセスタイム ：  ###.0000000 s

        '   現在のプロセス情報

        Process = Process.GetCurrentProcess()

        ' アクセス履歴監視ログ用（ログ保存）
        dtsData = ""
        ' Each line is a fixed Japanese label, a full-width colon and a value. The lines are
        ' joined with vbCrLf.
        dtsData = dtsData & "プロセス情報取得時刻   ：  " & TimeOfDay & vbCrLf
        dtsData = dtsData & "プロセスの優先順位     ：  " & Process.BasePriority & vbCrLf                                      ' プロセスの優先順位        ：  #####
        dtsData = dtsData & "プロセスの優先順位カテゴリ   ：  " & Process.PriorityClass & vbCrLf                                 ' プロセスの優先順位カテゴリ   ：  #####
        dtsData = dtsData & "プロセスが利用したハンドル数 ：  " & Process.HandleCount & vbCrLf                               ' プロセスが利用したハンドル数 ：  #####
        dtsData = dtsData & "プロセス名             ：  " & Process.ProcessName & vbCrLf                              ' プロセス名             ：  #####
        dtsData = dtsData & "プロセスの識別子       ：  " & Process.Id & vbCrLf                                  ' プロセスの識別子       ：  ##################
        dtsData = dtsData & "プロセスの開始日時     ：  " & Process.StartTime & vbCrLf                      ' プロセスの開始日時     ：  2009/4/8 9:27:19 
        dtsTime = Process.PrivilegedProcessorTime                                  ' ＣＰＵプロセスタイム ：  ###.0000000 s
        ' The leading "##0" keeps at least one integer digit, so a time under one second prints as
        ' 0.x rather than .x. The text " s" is appended.
        dtsData = dtsData & "ＣＰＵプロセスタイム   ：  " & Format(dtsTime.TotalSeconds, "##0.#####0") & " s" & vbCrLf
        dtsTime = Process.UserProcessorTime                                        ' ユーザプロセスタイム ：  ###.0000000 s
        dtsData = dtsData & "ユーザプロセスタイム   ：  " & Format(dtsTime.TotalSeconds, "##0.#####0") & " s" & vbCrLf
        dtsTime = Process.TotalProcessorTime                                       ' トータルプロセスタイム ：  ###.0000000 s
        dtsData = dtsData & "トータルプロセスタイム ：  " & Format(dtsTime.TotalSeconds, "##0.#####0") & " s" & vbCrLf

        ' All memory sizes here are in KiB with thousands grouping, unlike the MiB values in
        ' History_Form_Get_Processes_Data. For example, 1,536,000 bytes gives 1500 KiB, whose
        ' integer part prints as 1,500.
        dtsData = dtsData & "システム常駐メモリサイズ     ：   " & Format((Process.NonpagedSystemMemorySize64 / 1024), "###,###.#0") & " kb" & vbCrLf
        dtsData = dtsData & "システムページ可メモリサイズ ：  " & Format((Process.PagedSystemMemorySize64 / 1024), "###,###.#0") & " kb" & vbCrLf
        dtsData = dtsData & "物理メモリ最大サイズ         ：   " & Format((Process.PeakWorkingSet64 / 1024), "###,###.#0") & " kb" & vbCrLf
        dtsData = dtsData & "共有不可メモリサイズ         ：   " & Format((Process.PrivateMemorySize64 / 1024), "###,###.#0") & " kb" & vbCrLf
        dtsData = dtsData & "物理メモリサイズ             ：   " & Format((Process.WorkingSet64 / 1024), "###,###.#0") & " kb" & vbCrLf
        dtsData = dtsData & "仮想メモリサイズ             ：  " & Format((Process.VirtualMemorySize64 / 1024), "###,###.#0") & " kb" & vbCrLf
        dtsData = dtsData & "仮想メモリ最大サイズ         ：  " & Format((Process.PeakVirtualMemorySize64 / 1024), "###,###.#0") & " kb" & vbCrLf
        dtsData = dtsData & "仮想メモリページサイズ       ：   " & Format((Process.PagedMemorySize64 / 1024), "###,###.#0") & " kb" & vbCrLf
        ' The last line has no trailing vbCrLf.
        dtsData = dtsData & "仮想メモリページ最大サイズ   ：   " & Format((Process.PeakPagedMemorySize64 / 1024), "###,###.#0") & " kb"

        '   ログ保存
        dcLog_Save_Title = "【アクセス履歴】状況の表示"
        ' The title and text are passed through the dcLog_Save_Title and dcLog_Save_Log globals.
        ' They must therefore be set before History_Module_Log_Data_Save runs, and
        ' History_Module_Log_Data_Output is called after it.
        dcLog_Save_Log = dtsData
        Call History_Module_Log_Data_Save()
        '   ログ出力
        Call History_Module_Log_Data_Output()

    End Sub


    ''' <summary>
    ''' Formats the program's counters as one tagged line, stores it in the dcProgram_Count_Data
    ''' buffer, and writes the buffer out once it is full.
    ''' </summary>
    Public Sub History_Form_Get_Processes_Count_History_Log()
        '*******************************************************************************
        '*        History_Form_Get_Processes_Count_History_Log -- プロセス数の出力    **
        '*******************************************************************************
        Dim dtData As String
        Dim dtCnt As Long

        ' The W_ groups below read dcProgram_Count_Save, which is assigned from dcProgram_Count
        ' here. The H_ groups read dcProgram_Count directly.
        dcProgram_Count_Save = dcProgram_Count

        ' アクセス履歴監視ログ用（ログ保存）
        dtData = Format(Now, "HH:mm:ss.fffffff") & ",FO(,"
        dtData = dtData & Format(dcProgram_Count_Save.File_Out, "000") & ","

        ' dtCnt is the input count since dcProgram_Count_Sum, and its size picks the tag, testing
        ' from the top down. For example, Save 12500 and Sum 10200 give 2300, which is under 3000
        ' and at least 2000, so the tag is "W#In". Any value under 1000, including a negative one,
        ' gives "W_In".
        dtCnt = dcProgram_Count_Save.Data_Input - dcProgram_Count_Sum.Data_Input
        Select Case dtCnt
            Case Is >= 3000
                dtData = dtData & ") W@In(,"
            Case Is >= 2000
                dtData = dtData & ") W#In(,"
            Case Is >= 1000
                dtData = dtData & ") W*In(,"
            Case Else
                dtData = dtData & ") W_In(,"
        End Select

        dtData = dtData & Format(dcProgram_Count_Save.Data_Input, "#000000") & ","
        ' "#0000" pads the difference to four digits: 2300 stays "2300" and 45 becomes "0045".
        dtData = dtData & Format(dtCnt, "#0000") & ","

        dtData = dtData & ") W_Out(,"
        dtData = dtData & Format(dcProgram_Count_Save.Data_Output, "#000000") & ","
        dtCnt = dcProgram_Count_Save.Data_Output - dcProgram_Count_Sum.Data_Output
        dtData = dtData & Format(dtCnt, "#0000") & ","

        dtData = dtData & ") W_Er(,"
        dtData = dtData & Format(dcProgram_Count_Save.Data_Error, "000") & ","
        dtData = dtData & Format(dcProgram_Count_Save.Buff_Skip, "000") & ","

        dtData = dtData & ") W_Ch(,"
        dtData = dtData & Format(dcProgram_Count_Save.Changed, "#00000") & ","
        dtData = dtData & Format(dcProgram_Count_Save.Changed_Out, "#0000") & ","

        dtData = dtData & ") W_Cr(,"
        dtData = dtData & Format(dcProgram_Count_Save.Created, "#00000") & ","
        dtData = dtData & Format(dcProgram_Count_Save.Created_Out, "#0000") & ","

        dtData = dtData & ") W_De(,"
        dtData = dtData & Format(dcProgram_Count_Save.Deleted, "#00000") & ","
        dtData = dtData & Format(dcProgram_Count_Save.Deleted_Out, "#0000") & ","

        dtData = dtData & ") W_Re(,"
        dtData = dtData & Format(dcProgram_Count_Save.Renamed, "#00000") & ","
        dtData = dtData & Format(dcProgram_Count_Save.Renamed_Out, "#0000") & ","

        dtData = dtData & ") H_Ch(,"
        dtData = dtData & Format(dcProgram_Count.History_Changed, "#00000") & ","

        dtData = dtData & ") H_Cr(,"
        dtData = dtData & Format(dcProgram_Count.History_Created, "#00000") & ","

        dtData = dtData & ") H_De(,"
        dtData = dtData & Format(dcProgram_Count.History_Deleted, "#00000") & ","

        dtData = dtData & ") H_Re(,"
        dtData = dtData & Format(dcProgram_Count.History_Renamed, "#00000") & ","

        dtData = dtData & ") W_Cn(,"
        ' The wait count is written last and then reset, so each line reports only the waits
        ' counted since the previous line.
        dtData = dtData & Format(dtWatcher_Proc_Wait_Count, "#0000000000") & ")" & vbCrLf

        dtWatcher_Proc_Wait_Count = 0

        ' Entries are 1-based and the array is 0-based, so the new line goes into slot count-1.
        ' When the count reaches dcProgram_Count_Use_Max_Entry, the buffer is written out, which
        ' resets the count to 0, and History_Module_Registry_Sub_Registry_Count_Save is called.
        ' For example, with a maximum of 10, the tenth call fills slot 9 and triggers both.
        dcProgram_Count_Use_Entry = dcProgram_Count_Use_Entry + 1
        dcProgram_Count_Data(dcProgram_Count_Use_Entry - 1) = dtData
        If dcProgram_Count_Use_Entry >= dcProgram_Count_Use_Max_Entry Then
            Call History_Form_Get_Processes_Count_History_Log_Output()
            Call History_Module_Registry_Sub_Registry_Count_Save()
        End If
    End Sub


    ''' <summary>
    ''' Appends every buffered counter line to the day's .Count_Master file, then empties the
    ''' buffer.
    ''' </summary>
    Public Sub History_Form_Get_Processes_Count_History_Log_Output()
        '*******************************************************************************
        '*        History_Form_Get_Processes_Count_History_Log_Output -- プロセス数の出力 **
        '*******************************************************************************
        Dim dtsYmd As String
        Dim dtData As String
        Dim dtEntry As Short

        dtsYmd = Format(Now, "yyyyMMdd")

        ' With an empty buffer, no path is built and no file is opened.
        If dcProgram_Count_Use_Entry > 0 Then
            ' アクセス履歴監視ログ用（ログ保存）
            dcProgram_History_Count_Path = dcProgram_History_File_Dir & "\" & dcProgram_History_Accesss_Count_File & dtsYmd & ".Count_Master"
            Try
                'Count情報用システムログのオープン
                Using History_Count_Log As New StreamWriter(dcProgram_History_Count_Path, True, System.Text.Encoding.Default)
                    ' The lines are written in the order they were buffered, and each slot is
                    ' cleared once its line has been written.
                    For dtEntry = 1 To dcProgram_Count_Use_Entry
                        dtData = dcProgram_Count_Data(dtEntry - 1)
                        History_Count_Log.Write(dtData)
                        dcProgram_Count_Data(dtEntry - 1) = ""
                    Next
                End Using
            Catch ex As Exception
                dtShort_Msg_Width = 400

                Select Case History_Form.Visible
                    Case (True)
                        dtShort_Mag_Top = dtHistory_Form_Etc_Top
                    Case Else
                        dtShort_Mag_Top = dtHistory_Form_Top
                End Select

                dtShort_Msg_Left = dtHistory_Form_Etc_Left
                dtShort_Mag = "*I [Access_History]履歴カウントの取得" & vbCrLf & "履歴カウントの出力で障害が発生しました。"

                ' 短期間表示 0.5秒表示  message
                History_Short_Msg_Form.History_Short_Msg_Control()
            End Try
            ' The count is reset even when the write failed, so any lines not yet written are
            ' dropped and the next line goes into slot 0.
            dcProgram_Count_Use_Entry = 0
        End If

    End Sub

    ''' <summary>
    ''' Passes one log entry per watched folder to History_Module_Log_Data_Save. The entry title
    ''' holds the folder number and its path, and the text holds its counters.
    ''' </summary>
    Public Sub History_Log_Folder_Count_History_Log_Output()
        Dim dtCount_Max As Short

        ' The folder count is read once at the start. The loop runs the global
        ' dtWatcher_Folder_Entry from 1 over the 0-based dtWatcher_Folder array, and that global
        ' holds count+1 when the loop ends.
        dtCount_Max = dtWatcher_Folder_Use_Entry
        dtWatcher_Folder_Entry = 1
        While (dtWatcher_Folder_Entry <= dtCount_Max)
            dtWatcher_Folder_Dump = dtWatcher_Folder(dtWatcher_Folder_Entry - 1)

            dcLog_Save_Title = "Watcher FNO(" & Format(dtWatcher_Folder_Entry, "00") & ") Path : " & dtWatcher_Folder_Dump.Path
            ' Each entry lists the status, the sub-folder setting and the file mode, then the
            ' counters. Most counters are padded to six digits, errors to three and the buffer
            ' value to five.
            dcLog_Save_Log = "St(" & dtWatcher_Folder_Dump.Status & ") "
            dcLog_Save_Log &= "S_F(" & dtWatcher_Folder_Dump.Sub_Folder & ") "
            dcLog_Save_Log &= "F_M(" & dtWatcher_Folder_Dump.File_Mode & ") "
            dcLog_Save_Log &= "Get " & Format(dtWatcher_Folder_Dump.Access_Count, "000000") & ","
            dcLog_Save_Log &= "Put " & Format(dtWatcher_Folder_Dump.Output_Count, "000000") & ","
            dcLog_Save_Log &= "Ch " & Format(dtWatcher_Folder_Dump.Changed_Count, "000000") & ","
            dcLog_Save_Log &= "Cr " & Format(dtWatcher_Folder_Dump.Created_Count, "000000") & ","
            dcLog_Save_Log &= "Rn " & Format(dtWatcher_Folder_Dump.Renamed_Count, "000000") & ","
            dcLog_Save_Log &= "De " & Format(dtWatcher_Folder_Dump.Deleted_Count, "000000") & ","
            dcLog_Save_Log &= "Er " & Format(dtWatcher_Folder_Dump.Error_Count, "000") & ","
            dcLog_Save_Log &= "Buf " & Format(dtWatcher_Folder_Dump.Buffer, "00000")

            ' Unlike History_Form_Get_Processes_Access_History_Log, this routine calls only
            ' History_Module_Log_Data_Save for each folder and never calls
            ' History_Module_Log_Data_Output.
            Call History_Module_Log_Data_Save()

            dtWatcher_Folder_Entry = dtWatcher_Folder_Entry + 1
        End While

    End Sub

End Module
