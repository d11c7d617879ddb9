''' <summary>
''' Drives a small always-on-top bar that starts, times and stops folder access watching, and
''' launches the history viewer, the merge program and the help files. Load runs a fixed startup
''' chain: it waits for other copies to exit, checks the registry, clamps option values to their
''' defaults, chooses the home folder, reads the data tables, then shows the bar and arms the
''' timers. History_Proc_Timer then cycles through the string states Menu, Buff and File. It flushes
''' the watcher buffer and starts a merge when enough history files are waiting. It switches to Stop
''' when the date changes or a menu asks to end. Nearly all state lives in shared module fields, and
''' the two menus, the key shortcuts and the tray icon all call the same handler methods.
''' </summary>
Public Class History_Form
    ''' <summary>
    ''' Startup order matters. The working-area width is read before History_Form_Option_First_Setup
    ''' derives the right-edge point from it. The option setup runs before the version text reads
    ''' dtOption_Proc_Count. Extension data is read from the Windows defaults and the saved entries
    ''' before its index is built. Skip periods are read before their time table is made. Each fatal
    ''' check (the instance wait, VERSION, the non-setup refusal, a missing home folder) calls
    ''' Application.Exit and leaves Load at once.
    ''' </summary>
    Private Sub History_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim taskStart As Date = Date.Now

        ' Kept hidden and tiny while setup runs; the real size of 180 by 30 and the visibility are
        ' set near the end of Load.
        Me.Visible = False
        Me.Height = 2
        Me.Width = 20

        ' Marks the load as still initializing; it becomes "Registry" once the registry state is
        ' accepted, and at the latest right after the option setup.
        dtHistory_Form_Init_Mode = "Init"

        '----- Init Date

        dcProgram_Proc_Date = Format(Now(), "yyyyMMdd")
        ' Date and time of this launch as yyyyMMdd and HHmmss text; History_Proc_Timer_Tick
        ' compares this date with today and restarts the program when they differ.
        dcProgram_Proc_Time = Format(Now(), "HHmmss")

        '----- Table Initilaize

        History_Module_Table_Sub_First_Initilaize()

        '----- Message ［Access History］

        Hustory_Watcher_Messge_Form_Title()

        '-------- プロセス起動数チェック

        Dim dcProgram_Process_Name As String = Process.GetCurrentProcess.ProcessName

        ' The process id is kept for the window title. The wait below counts processes with the
        ' same name as this one, so a second copy waits until the first has gone.
        dtProgram_Process_ID = Process.GetCurrentProcess.Id
        ' Each pass counts same-named processes; fewer than 2 means only this copy runs and
        ' startup goes on. Otherwise it sleeps dtProgram_Process_Sleep_Time and uses up one try.
        ' With 3 tries and another copy that never ends, it checks 3 times and sleeps 3 times,
        ' then shows the process-limit notice and exits. If the try count is already 0 or less,
        ' the loop is skipped and no check is made.
        While dtProgram_Process_Check > 0
            dtProgram_Process = Process.GetProcessesByName(dcProgram_Process_Name).Length
            If dtProgram_Process < 2 Then
                Exit While
            End If
            Threading.Thread.Sleep(dtProgram_Process_Sleep_Time)
            dtProgram_Process_Check -= 1
            If dtProgram_Process_Check <= 0 Then
                History_Message_Folder_Error()
                Application.Exit()
                Exit Sub
            End If
        End While

        ' Applies the stored colors early; they are applied again after option 60 has been mapped
        ' to a color further down.
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' The title carries the process id, for example Access_History(4312), which tells running
        ' copies apart.
        Me.Text = "Access_History(" & dtProgram_Process_ID & ")"

        '**** 最大の方形サイズに設定

        Dim taskRect As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' Working area of the primary screen, without the taskbar. Both the maximized and max
        ' widths come from it, and they feed the right-edge point and the drag limit.
        dcWindows_Maximized_Height = taskRect.Height
        dcWindows_Max_Height = dcWindows_Maximized_Height

        dcWindows_Maximized_Width = taskRect.Width
        dcWindows_Max_Width = dcWindows_Maximized_Width

        '----- Init レジストリ

        History_Module_Registry_Process.History_Module_Registry_Initilaize()

        ' Read right after History_Module_Registry_Initilaize. "SETUP END" means the registry is
        ' already in order, so nothing more is written in this block.
        Select Case dcProgram_key_Status

            '----- セットアップ END

            Case "SETUP END"

                dtHistory_Form_Init_Mode = "Registry"

            Case Else

                '*** INIT レジストリ

                Select Case dcProgram_Reg_Mode
                    ' LICENSE shows a notice that also cuts dtWatcher_Folder_Max_Entry to 1, then
                    ' jumps past the save steps; startup carries on.
                    Case "LICENSE"
                        History_Message_License_Error()
                        GoTo Reg_Set_End
                    ' A version or revision mismatch ends the program without writing to the
                    ' registry.
                    Case "VERSION"
                        History_Message_Version_Error()
                        Application.Exit()
                        Exit Sub
                    ' Any other mode shows the setup-missing notice, and the program exits unless
                    ' option 130 is nonzero. With it set, the running program's version, revision
                    ' and key values become the registry values, then the version, settings and
                    ' colors are saved.
                    Case Else
                        History_Message_Non_Setup()
                        If dtOption_Select_130 = 0 Then
                            Application.Exit()
                            Exit Sub
                        End If
                        dcProgram_Reg_Version = dcProgram_Version
                        dcProgram_Reg_Revision = dcProgram_Revision
                        dcProgram_Reg_Key_Version = dcProgram_key_Version
                        dcProgram_Reg_Key_Number = dcProgram_key_Number
                        History_Module_Registry_Process.History_Module_Registry_Sub_Version_Save()
                        History_Module_Registry_Process.History_Module_Registry_Sub_Registry_Save()
                        History_Module_Registry_Process.History_Module_Registry_Sub_Registry_Color_Save()

                        dtHistory_Form_Init_Mode = "Registry"

                End Select
        End Select

' Reached by falling through from the branches above, or by the jump from the LICENSE case.
Reg_Set_End:

        '----- First Option Set Up

        History_Form_Option_First_Setup()

        ' Set on every path, the LICENSE path included, so the save just below runs in Registry
        ' mode.
        dtHistory_Form_Init_Mode = "Registry"

        '------ Set Up Registry Save

        History_Module_Registry_Process.History_Module_Registry_Sub_Registry_Save()

        '---------- ［履歴］エントリデータの作成

        dcProgram_Msg_Version = "［Access History］" & "Process Version " & dcProgram_Version & " - " & dcProgram_Revision & " ( " & dcProgram_key_Version & " - " & dcProgram_key_Number & " " & dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & " ) "

        ' Appends the day's launch count padded to three digits, so a count of 7 gives " [ 007 ]".
        ' History_Form_Option_First_Setup has already advanced the count, so it includes this
        ' launch.
        dcProgram_Msg_Version = dcProgram_Msg_Version & " [ " & Format$(dtOption_Proc_Count, "000") & " ]"

        '----- Home Dir & History Dir

        dcProgram_Home_Dir = Application.StartupPath
        ' With option 129 nonzero, a stored home folder wins, and a stored "Nothing" is replaced
        ' by the startup folder. With 129 zero, the startup folder wins and is written back to the
        ' option below. Only 129 = 0 together with a stored "Nothing" reaches the non-setup exit.
        If dtOption_Select_129 <> 0 Then
            If dtOption_Home_Dir = "Nothing" Then
                dtOption_Home_Dir = dcProgram_Home_Dir
            Else
                dcProgram_Home_Dir = dtOption_Home_Dir
            End If
        End If
        If dtOption_Home_Dir = "Nothing" Then
            History_Message_Non_Setup()
            Application.Exit()
            Exit Sub
        Else
            If dtOption_Home_Dir <> dcProgram_Home_Dir Then
                dtOption_Home_Dir = dcProgram_Home_Dir
            End If
        End If

        '----- Windows Path

        dtWindows_File_UserProfile = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        dtWindows_File_User_Path = System.IO.Path.GetDirectoryName(dtWindows_File_UserProfile)
        dtWindows_File_Root_Path = System.IO.Path.GetPathRoot(dtWindows_File_User_Path)

        '----- Dir History & Log & Data OK

        History_Module_Dir_Process.History_Module_Dir_Program_Dir_Proc()

        '----- Dir OK

        History_Module_Dir_Process.History_Module_Dir_Test_Option_Set()

        '----- Log Back UP

        History_Module_Log_Process.History_Module_Log_BackUp()

        '----- Short Message

        History_Short_Msg_Form.Show()

        '----- History ICON Make

        History_Icon_List_Make()

        '---- Option 変数の初期処理
        '----------- ［履歴］メニュー格納時のフォーム幅

        Me.Width = 180

        '----------- ［履歴］メニュー格納時のフォームの座標

        dtHistory_Form_Top = 0
        ' The collapsed bar is 180 by 30 at the top of the screen. History_Form_Open and the tray
        ' icon handlers restore these stored sizes.
        dtHistory_Form_Width = Me.Width
        Me.Height = 30
        dtHistory_Form_Height = Me.Height

        '----- 格納時の右・左位置

        Select Case dtOption_Select_23

            '----- BGバーの右端にする

            Case 1
                ' Option 23 = 1 docks the bar at the right-edge point worked out from option 26.
                ' The Etc position is the spot just below the bar and right of the icon button
                ' (Etc_Top is 0 + 30 = 30); short messages and menus open there.
                dtHistory_Form_Left = dtHistory_Form_Right_Point
                dtHistory_Form_Etc_Top = dtHistory_Form_Top + dtHistory_Form_Height
                dtHistory_Form_Etc_Left = dtHistory_Form_Left + Me.History_Icon_Button.Width

            Case Else

                ' Any other option 23 value docks the bar at the left point, with the same Etc
                ' anchor rule.
                dtHistory_Form_Left = dtHistory_Form_Left_Point
                dtHistory_Form_Etc_Top = dtHistory_Form_Top + dtHistory_Form_Height
                dtHistory_Form_Etc_Left = dtHistory_Form_Left + Me.History_Icon_Button.Width

        End Select

        Me.Top = dtHistory_Form_Top
        Me.Left = dtHistory_Form_Left

        ' Maps option 60 values 0 to 5 onto six background colors; any other value keeps the color
        ' already loaded.
        Select Case dtOption_Select_60
            Case 0
                dtOption_Color_Form_Color = Color.Black
            Case 1
                dtOption_Color_Form_Color = Color.DimGray
            Case 2
                dtOption_Color_Form_Color = Color.Indigo
            Case 3
                dtOption_Color_Form_Color = Color.Navy
            Case 4
                dtOption_Color_Form_Color = Color.Peru
            Case 5
                dtOption_Color_Form_Color = Color.SlateGray
        End Select

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        History_Left_Menu_Button.ForeColor = dtOption_Color_Menu_Button_Font
        History_Left_Menu_Button.BackColor = dtOption_Color_Menu_Button

        '----- 拡張子情報の登録_Windows Default

        History_Module_Extension_Process.History_Module_Extension_Windows_Data_Read()

        '----- 拡張子情報の読込

        History_Module_Extension_Process.History_Module_Extension_Data_Read()

        '----- 拡張子情報のINDEX

        History_Module_Extension_Process.History_Module_Extension_Data_Index_Make()

        '-----  ［履歴］洗い替えされたファイルは削除

        History_Module_Dir_Process.History_Module_Dir_History_Master_Delete()

        '----- 監視情報の読込

        History_Module_Watcher_Process.History_Module_Watcher_Master_Read()

        '----- 監視抑止時間帯の読込

        History_Module_Watcher_Process.History_Module_Watcher_Skip_Read()

        '----- 監視抑止時間帯表テーブルの作成

        History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Make()

        '----- History Watcher Start Message

        If dtOption_Select_05 = 0 Then
            ' The start notice appears only when option 05 is 0; with it nonzero, startup goes
            ' straight on.
            History_Message_Start_Access_Check()
        End If

        '===== DirList Start

        Me.Visible = True

        ' Shown and kept on top from here on; many later handlers set TopMost again after their
        ' dialogs close.
        Me.TopMost = True

        ' The watcher form is shown before watching starts; History_Watcher_Start and
        ' History_Watcher_Stop hand their work to it.
        History_Watcher_Form.Show()
        Me.History_NotifyIcon.Visible = True
        ' Starts the buffer countdown at the flush interval from option 11, which the option setup
        ' has already held between 10 and 120.
        dtWatcher_Proc_Buffer_Count = dtOption_Select_11

        dtHistory_Form_Mode = "O"

        '----- 監視スタック開始

        Select Case dtOption_Select_120
            ' Option 120 picks the snapshot interval: 0 gives 100000 ms (100 s) and 1 gives 50000
            ' ms (50 s). Other values keep the timer's current interval. The timer runs only when
            ' option 111 is nonzero.
            Case 0
                History_Watcher_Timer.Interval = 100000
            Case 1
                History_Watcher_Timer.Interval = 50000
        End Select
        If dtOption_Select_111 <> 0 Then
            History_Watcher_Timer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Forces auto-start on and returns each numeric option to its default when it lies outside its
    ''' allowed range, so later code can rely on those ranges. It also derives the docking points
    ''' from the working-area width and counts launches per day.
    ''' </summary>
    Private Sub History_Form_Option_First_Setup()
        '---------- ［履歴］自動起動

        dtOption_Select_04 = 1

        '---------- ［履歴］履歴保存日数

        If Not (dtOption_Select_09 >= 5 And dtOption_Select_09 <= 50) Then
            ' Days kept: 5 to 50, else 10; a value of 0 is outside the range and also becomes 10.
            dtOption_Select_09 = 10
        End If

        '---------- ［履歴］スタック保存エントリー数の格納

        If dtOption_Select_10 = 0 Then
            ' Stack entries: both 0 and any value outside 100 to 300 become 100. The result also
            ' sets dtWatcher_List_Use_Max_Entry.
            dtOption_Select_10 = 100
        Else
            If Not (dtOption_Select_10 >= 100 And dtOption_Select_10 <= 300) Then
                dtOption_Select_10 = 100
            End If
        End If
        dtWatcher_List_Use_Max_Entry = dtOption_Select_10

        '----------  ［履歴］スタック監視間隔（分）

        If dtOption_Select_11 = 0 Then
            ' Flush interval in timer cycles: 10 to 120, else 60. The value is copied to the live
            ' countdown, so a change takes effect at once.
            dtOption_Select_11 = 60
        Else
            If Not (dtOption_Select_11 >= 10 And dtOption_Select_11 <= 120) Then
                dtOption_Select_11 = 60
            End If
        End If
        dtWatcher_Proc_Buffer_Count = dtOption_Select_11

        '----------  ［履歴］履歴ファイル数

        If dtOption_Select_12 = 0 Then
            ' History files needed before a merge: 5 to 20, else 5. History_Proc_Timer_Tick starts
            ' a merge when that many files are waiting.
            dtOption_Select_12 = 5
        Else
            If Not (dtOption_Select_12 >= 5 And dtOption_Select_12 <= 20) Then
                dtOption_Select_12 = 5
            End If
        End If

        '----------  ［表示］履歴明細項目表示

        If Not (dtOption_Select_20 >= 2 And dtOption_Select_20 <= 30) Then
            ' Detail item count: 2 to 30, else 5.
            dtOption_Select_20 = 5
        End If


        '----------  ［表示］右位置の調整

        Select Case dtOption_Select_26
            Case 0
                ' The right-edge point is the working-area width minus 949, 1049 or 1149 for
                ' option 26 values 0, 1 or 2; a width of 1920 with option 0 gives 971. Other
                ' values reset the option to 0.
                dtHistory_Form_Right_Point = dcWindows_Maximized_Width - 949
            Case 1
                dtHistory_Form_Right_Point = dcWindows_Maximized_Width - 1049
            Case 2
                dtHistory_Form_Right_Point = dcWindows_Maximized_Width - 1149
            Case Else
                dtOption_Select_26 = 0
                dtHistory_Form_Right_Point = dcWindows_Maximized_Width - 949
        End Select

        ' Option 21 mirrors the fixed bar width of 180, and option 22 the docked left position
        ' chosen by option 23. An invalid option 23 is reset to 0, the left side.
        dtOption_Select_21 = 180
        Select Case dtOption_Select_23
            Case 0
                dtOption_Select_22 = dtHistory_Form_Left_Point
            Case 1
                dtOption_Select_22 = dtHistory_Form_Right_Point
            Case Else
                dtOption_Select_23 = 0
                dtOption_Select_22 = dtHistory_Form_Left_Point
        End Select

        '----- 拡張子監視抑止

        If Not (dtOption_Select_38 >= 30 And dtOption_Select_38 <= 300) Then
            ' Extension suppression time: 30 to 300, else 60.
            dtOption_Select_38 = 60
        End If

        '----- 監視抑止時間帯

        If Not (dtOption_Select_39 >= 5 And dtOption_Select_39 <= 60) Then
            ' Skip period length: 5 to 60, else 10.
            dtOption_Select_39 = 10
        End If

        '----- オプション処理起動日の処理

        If dtOption_Proc_Date = Format(Now(), "yyyyMMdd") Then
            ' Launches are counted per day. A third launch on the same date gives 3; the first
            ' launch on a new date resets the date and sets the count to 1.
            dtOption_Proc_Count += 1

        Else
            dtOption_Proc_Date = Format(Now(), "yyyyMMdd")
            dtOption_Proc_Count = 1
        End If

        '----------  ［履歴］オプション処理起動時刻

        dtOption_Proc_Time = Format(Now(), "HHmmss")

    End Sub

    ''' <summary>
    ''' Hides the tray icon as the form closes, so no icon is left behind in the notification area.
    ''' </summary>
    Private Sub History_Form_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.History_NotifyIcon.Visible = False
    End Sub

    ''' <summary>
    ''' Public entry point that starts the work cycle. Watching starts only when at least one folder
    ''' is registered and the skip-time check does not report "Skip". In every case
    ''' History_Proc_Timer is armed for 59 seconds, with the mode chosen by option 04.
    ''' </summary>
    Public Sub History_Proc_Start_Control()
        '----- 監視登録_0

        If dtWatcher_Folder_Use_Entry < 1 Then

            '----- 監視フォルダが登録されてない場合
            History_Message_Non_Folder_Error()
        Else
            '----- 監視抑止時間帯のチェック

            History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Date_Check()
            ' The date check runs first, then the time check, whose verdict is read from
            ' dtWatcher_Time_Check right after.
            History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Check()
            Select Case dtWatcher_Time_Check

                '----- 監視抑止時間帯

                Case "Skip"
                    ' In a skip period watching is not started; only a 350-pixel notice appears.
                    ' It sits below the bar when the bar is visible and at the bar's top when
                    ' hidden. The timer below is armed anyway, so the cycle keeps running.
                    dtShort_Msg_Width = 350
                    Select Case Me.Visible
                        Case True
                            dtShort_Mag_Top = dtHistory_Form_Etc_Top
                        Case False
                            dtShort_Mag_Top = dtHistory_Form_Top
                    End Select
                    dtShort_Msg_Left = dtHistory_Form_Etc_Left
                    dtShort_Mag = "*W " & "アクセス履歴実行抑止時間帯" & vbCrLf & "実行抑止時間帯のためアクセス監視は未実施です。"
                    History_Short_Msg()
                Case Else

                    '----- StartStackProc()

                    History_Watcher_Start()
            End Select
        End If

        ' Only 0 and 1 set a mode. The option setup forces 04 to 1 at load, so the first tick
        ' normally goes to Menu.
        Select Case dtOption_Select_04

            '----- ［履歴］自動起動_0 : 外部起動待ち

            Case 0
                dtHistory_Form_Proc_Mode = "Buff"

            Case 1

                '----- ［履歴］自動起動_1 : 起動
                dtHistory_Form_Proc_Mode = "Menu"

        End Select
        ' 59000 ms, just under a minute, between main cycles.
        History_Proc_Timer.Interval = 59000
        History_Proc_Timer.Enabled = True
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' Main work cycle, a small state machine on dtHistory_Form_Proc_Mode. Menu hides the bar and
    ''' moves to Buff. Buff counts down, flushes the watcher buffer when due and moves to File. File
    ''' starts a merge when enough history files are waiting, then returns to Menu or Buff according
    ''' to option 04. Short 300 ms steps chain the states, and the long 59 s wait follows File.
    ''' </summary>
    Private Sub History_Proc_Timer_Tick(sender As Object, e As EventArgs) Handles History_Proc_Timer.Tick
        ' The timer is switched off on entry and each branch re-arms it, so no tick can start
        ' while this one shows a dialog or starts a process. The Else branch leaves it off.
        History_Proc_Timer.Enabled = False
        Me.TopMost = True

        '----- 日付比較

        If Not (dcProgram_Proc_Date = Format(Now(), "yyyyMMdd")) Then

            '----- 日付が変わった場合条件を無視して終了
            '----- 監視終了
            dtHistory_Form_Proc_Mode = "Stop"
            ' A new calendar date overrides every state: watching stops and the restart path runs
            ' at once, saving data and calling Application.Restart, so each run covers a single
            ' day.
            dtHistory_Form_Ended_Mode = "RESTART"
            History_Watcher_Stop()
            History_Left_Menu_Button.Enabled = False
            History_Left_Menu_Button_ReStart()
            Exit Sub
        End If

        Select Case dtHistory_Form_Proc_Mode

            '----- History Stop------

            Case "Stop"
                ' Stop is reached after a menu end or restart has set the mode and re-armed the
                ' timer at 300 ms. TERM ends the program and RESTART restarts it.
                Select Case dtHistory_Form_Ended_Mode
                    Case "TERM"
                        History_Left_Menu_Button_Term()
                    Case "RESTART"
                        History_Left_Menu_Button_ReStart()
                End Select

            '----- 外部起動待ち

            Case "Menu"

                '----- Watcher Form_Invisible
                Select Case Me.Visible
                    ' Both branches mark the bar as closed; only a visible bar needs hiding. Buff
                    ' follows after 300 ms.
                    Case True
                        dtMain_Form_Close = "C"
                        Me.Visible = False
                    Case False
                        dtMain_Form_Close = "C"
                End Select

                dtHistory_Form_Proc_Mode = "Buff"

                History_Proc_Timer.Interval = 300
                History_Proc_Timer.Enabled = True
                Me.TopMost = True

                Exit Sub

            '----- Buffer Check

            Case "Buff"

                '----- インターバルタイマーカウント_Down

                If dtWatcher_Proc_Buffer_Count > 0 Then
                    ' Counts Buff visits down to 0; the visit that finds 0 flushes the buffer and
                    ' resets the count. With option 11 = 60 the flush runs on every 61st visit,
                    ' which is roughly once an hour at about one visit per minute-long cycle.
                    dtWatcher_Proc_Buffer_Count -= 1
                Else

                    '----- 内部ファイルのチェック処理
                    '-----　時間間隔がプラスされた場合に、最終時刻から時間差
                    '       分でスタックデータを監視ファイルに出力

                    History_Watcher_Form.History_Watcher_Buffer_Check()

                    '----- 間隔時間（分）のリセット

                    dtWatcher_Proc_Buffer_Count = dtOption_Select_11
                End If
                dtHistory_Form_Proc_Mode = "File"

                History_Proc_Timer.Interval = 300
                History_Proc_Timer.Enabled = True

                Exit Sub

            '----- 履歴ファイルマージ開始

            Case "File"
                '----- 古い履歴ファイルを作成日時で大きい末尾から保存してる履歴ファイルを調査し古い履歴ファイルの場所指示

                History_Module_Folder_Check.History_Module_History_Folder_Old_New_Select()

                '----- 古い履歴ファイルマージエントリーチェック
                If dtHistory_Folder_Use_Entry >= dtOption_Select_12 Then

                    '----- History File Marge Proc()
                    History_Proc_History_Data_Merge_Proc()
                End If
                ' By now a merge has started if the waiting file count reached option 12 (default
                ' 5). If the mode is now Stop, the Stop branch is scheduled 300 ms later instead
                ' of after the long wait.
                If dtHistory_Form_Proc_Mode = "Stop" Then
                    dtHistory_Form_Proc_Mode = "Stop"
                    History_Proc_Timer.Interval = 300
                    History_Proc_Timer.Enabled = True
                    Exit Sub
                End If

                Select Case dtOption_Select_04

                    '----- ［履歴］自動起動_0 : 外部起動待ち

                    Case 0
                        dtHistory_Form_Proc_Mode = "Buff"

                    Case 1

                        '----- ［履歴］自動起動_1 : 起動
                        dtHistory_Form_Proc_Mode = "Menu"

                End Select

                ' Back to the long wait before the next cycle.
                History_Proc_Timer.Interval = 59000
                History_Proc_Timer.Enabled = True

                Exit Sub

            ' Any unknown mode returns without re-arming, which leaves the cycle halted until the
            ' timer is enabled from elsewhere.
            Case Else

                Exit Sub

        End Select

    End Sub

    ''' <summary>
    ''' Launches the merge program from the home folder with Merge as its quoted argument, and does
    ''' not wait for it to finish. A failed start, such as a missing program file, gives a 350-pixel
    ''' warning instead of an exception.
    ''' </summary>
    Private Sub History_Proc_History_Data_Merge_Proc()
        '----- 履歴ファイルマージ処理
        Try
            Process.Start(IO.Path.Combine(dcProgram_Home_Dir, dcProgram_Histry_Merge), """Merge""")

        Catch ex As Exception
            Select Case Me.Visible
                Case True
                    dtShort_Mag_Top = dtHistory_Form_Etc_Top
                Case False
                    dtShort_Mag_Top = dtHistory_Form_Top
            End Select
            dtShort_Msg_Left = dtHistory_Form_Etc_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W " & "アクセス履歴のマージ" & vbCrLf & "登録されたアクセス履歴のマージにアクセスできません。"
            History_Short_Msg()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the shared icon tables from the form's image lists, matching entry n to image n - 1,
    ''' then picks the log control icons. Log options 61 to 63 get their defaults here when they are
    ''' 0.
    ''' </summary>
    Private Sub History_Icon_List_Make()
        Dim ii As Int16
        Dim strEntry As String

        ii = dtIcon_ABC_Last_Entry
        dtIcon_ABC_Entry = 1
        Do
            If dtIcon_ABC_Entry > ii Then
                Exit Do
            End If
            ' Letter icon names come from dtIcon_ABC_Name_Char at the same index. The counter runs
            ' from 1 to the last entry and stores at counter - 1.
            dtIcon_ABC(dtIcon_ABC_Entry - 1).Name = dtIcon_ABC_Name_Char(dtIcon_ABC_Entry - 1)
            dtIcon_ABC(dtIcon_ABC_Entry - 1).Image = History_ABC_ImageList.Images(dtIcon_ABC_Entry - 1)

            dtIcon_ABC_Entry += 1
        Loop
        ' Slot 26 is filled separately with image 26 and the name "0", whatever the letter loop
        ' covered.
        dtIcon_ABC(26).Image = History_ABC_ImageList.Images(26)
        dtIcon_ABC(26).Name = "0"

        ii = dtFolder_Icon_Last_Entry
        dtFolder_Icon_Entry = 1
        Do
            If dtFolder_Icon_Entry > ii Then
                Exit Do
            End If
            ' Folder icon names get a three-digit counter, so entry 7 becomes Folde_007. Right
            ' keeps only the last three digits, so 1234 would give 234.
            strEntry = Microsoft.VisualBasic.Right("000" & dtFolder_Icon_Entry, 3)
            dtFolder_Icon(dtFolder_Icon_Entry - 1).Name = "Folde_" & strEntry
            dtFolder_Icon(dtFolder_Icon_Entry - 1).Image = History_Folder_ImageList.Images(dtFolder_Icon_Entry - 1)
            dtFolder_Icon_Entry += 1
        Loop

        '-------- ログオプション設定

        If dtOption_Select_61 = 0 Then
            ' Zero means unset: the check, delete and hold icons default to control images 5, 25
            ' and 15. The four option values then index the image lists directly.
            dtOption_Select_61 = 5
        End If
        If dtOption_Select_62 = 0 Then
            dtOption_Select_62 = 25
        End If
        If dtOption_Select_63 = 0 Then
            dtOption_Select_63 = 15
        End If
        If dtOption_Select_64 = 0 Then
            dtOption_Select_64 = 0
        End If

        dtControl_Icon_Check = Me.History_Control_ImageList.Images(dtOption_Select_61)
        dtControl_Icon_Delete = Me.History_Control_ImageList.Images(dtOption_Select_62)
        dtControl_Icon_Hold = Me.History_Control_ImageList.Images(dtOption_Select_63)
        dtControl_Icon_Folder = Me.History_Folder_ImageList.Images(dtOption_Select_64)
    End Sub

    ''' <summary>
    ''' Hands off to History_Short_Msg_Form; every caller here first sets dtShort_Mag and the top,
    ''' left and width fields that go with it.
    ''' </summary>
    Private Sub History_Short_Msg()
        History_Short_Msg_Form.History_Short_Msg_Control()
    End Sub

    ''' <summary>
    ''' Public, so code outside this form can put the bar back on top.
    ''' </summary>
    Public Sub History_Short_TopMost()
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' A left press on the icon button records the pointer position inside the button as the drag
    ''' origin.
    ''' </summary>
    Private Sub History_Icon_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Icon_Button.MouseDown
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then '左ボタンが押された場合
            'マウスポインタの座標を記憶する
            dtMousePoint = New Point(e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Drags the bar sideways only: each move adds the pointer's offset from the recorded origin to
    ''' the left edge. The button moves with the form, so the offset is measured afresh on each
    ''' event.
    ''' </summary>
    Private Sub History_Icon_Button_MouseMove(sender As Object, e As MouseEventArgs) Handles History_Icon_Button.MouseMove
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then '左ボタンが押されている場合
            'コントロールを移動する
            dtHistory_Form_Left = dtHistory_Form_Left + (e.X - dtMousePoint.X)

            '   並びのサイズ幅を超える時には、最大幅をセットする
            If dtHistory_Form_Left >= dcWindows_Max_Width - dtHistory_Form_Width Then
                ' Keeps the right edge on screen: with a working width of 1920 and a bar of 180,
                ' the left edge stops at 1740. The Etc position follows, so messages open under
                ' the moved bar.
                dtHistory_Form_Left = dcWindows_Max_Width - dtHistory_Form_Width
            End If
            Me.Left = dtHistory_Form_Left
            dtHistory_Form_Etc_Left = dtHistory_Form_Left + History_Icon_Button.Width
        End If
    End Sub

    ''' <summary>
    ''' A double click collapses the bar to the tray icon; the icon's click handlers bring it back.
    ''' </summary>
    Private Sub History_Icon_Button_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles History_Icon_Button.MouseDoubleClick
        '--- 格納処理

        Me.History_NotifyIcon.Visible = True

        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Public restore: borderless, at the stored size and position, with the message anchor
    ''' recomputed as top plus height.
    ''' </summary>
    Public Sub History_Form_Open()
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.Height = dtHistory_Form_Height
        Me.Width = dtHistory_Form_Width
        Me.Top = dtHistory_Form_Top
        Me.Left = dtHistory_Form_Left
        dtHistory_Form_Etc_Top = dtHistory_Form_Top + dtHistory_Form_Height
        Me.Visible = True
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' A single click on the tray icon restores the bar the same way.
    ''' </summary>
    Private Sub History_NotifyIcon_Click(sender As Object, e As EventArgs) Handles History_NotifyIcon.Click
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.Height = dtHistory_Form_Height
        Me.Width = dtHistory_Form_Width
        Me.Top = dtHistory_Form_Top
        Me.Left = dtHistory_Form_Left
        dtHistory_Form_Etc_Top = dtHistory_Form_Top + dtHistory_Form_Height
        Me.Visible = True
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' A double click restores the bar and then runs the full shutdown, so the program ends.
    ''' </summary>
    Private Sub History_NotifyIcon_DoubleClick(sender As Object, e As EventArgs) Handles History_NotifyIcon.DoubleClick
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.Height = dtHistory_Form_Height
        Me.Width = dtHistory_Form_Width
        Me.Top = dtHistory_Form_Top
        Me.Left = dtHistory_Form_Left
        dtHistory_Form_Etc_Top = dtHistory_Form_Top + dtHistory_Form_Height
        Me.Visible = True
        History_Left_Menu_Button_Term()
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts mirror the menu items. Each handled key stores its KeyData text, calls
    ''' History_Form_KeyDown_Message, then runs the same routine as the matching left or right menu
    ''' entry.
    ''' </summary>
    Private Sub History_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        dtKey_form_Entry = 0
        Select Case e.KeyCode

            '----- 共通ヘルプ

            Case &H70 And (Not e.Control And Not e.Shift And Not e.Alt)
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Form_KeyDown_Key_F1_Proc()

            Case Not e.Shift And Not e.Alt
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()


            Case &H70 And (Not (e.Control Or e.Shift) And e.Alt)

                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Form_KeyDown_Key_F1_Proc()

            Case &H31 And (Not (e.Control Or e.Shift) And e.Alt)
                '----- ［Alt]+［1]
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Left_Menu_Button.PerformClick()

            Case &H32 And (Not (e.Control Or e.Shift) And e.Alt)
                '----- ［Alt]+［2]
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Left_Menu_Button_MouseDown_Proc()

            Case &H54 And (Not (e.Control Or e.Shift) And e.Alt)
                '----- ［Alt]+［T]

                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Left_Menu_Button_Term()

            Case &H52 And (Not (e.Control Or e.Shift) And e.Alt)
                '----- ［Alt]+［R]
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Left_Menu_Button_ReStart()

            Case &H33 And (Not (e.Control Or e.Shift) And e.Alt)
                dtHistory_Form_Index_Proc = "Index"
                dtHistory_Form_Index_Mode = "Master"
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Shortcut_Index_History()

            Case &H34 And (Not (e.Control Or e.Shift) And e.Alt)
                dtHistory_Form_Index_Proc = "Index"
                dtHistory_Form_Index_Mode = "Sum_Master"
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Shortcut_Index_History()

            Case &H35 And (Not (e.Control Or e.Shift) And e.Alt)
                dtHistory_Form_Index_Proc = "Index"
                dtHistory_Form_Index_Mode = "Filter"
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Shortcut_Index_History()

            Case &H51 And (Not (e.Control Or e.Shift) And e.Alt)
                '----- ［Alt]+［q]  監視の開始・停止

                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Watcher_Start_Stop()

            Case &H4D And (Not (e.Control Or e.Shift) And e.Alt)
                '----- ［Alt]+［m]
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Proc_History_Data_Merge_Proc()

            Case &H58 And (Not (e.Control Or e.Shift) And e.Alt)
                '----- ［Alt]+［x]
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Proc_History_Data_Aggregate_View_Proc()

            Case &H59 And (Not (e.Control Or e.Shift) And e.Alt)
                '----- ［Alt]+［y]
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Process_Count_Messaes()

            Case &H5A And (Not (e.Control Or e.Shift) And e.Alt)
                '----- ［Alt]+［z]
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                Hustory_Watcher_Status_Disply()

            Case &H4F And (Not e.Control And e.Shift And Not e.Alt)
                '----- [Shift]+［O]Optionとオプションの保存

                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Menu_Option_SetUp()

            Case &H45 And (Not e.Control And e.Shift And Not e.Alt)
                '----- [Shift]+［e]拡張子情報の変更

                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Menu_Extension_Add_And_Delete()

            Case &H46 And (Not e.Control And e.Shift And Not e.Alt)
                '----- [Shift]+［f]監視対象フォルダの変更

                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Menu_Folder_Add_And_Delete()

            Case &H54 And (Not e.Control And e.Shift And Not e.Alt)
                '----- [Shift]+［t]実行抑止時間帯保存

                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Menu_Deterrence_Setup()

            Case &H48 And (Not e.Control And e.Shift And Not e.Alt)
                '----- [Shift]+［h]ヘルプメニューの表示
                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Menu_Help_Menu_Select()

            Case &H56
                '----- ［V]履歴処理のログ出力

                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString
                History_Form_KeyDown_Message()
                History_Manu_History_Log_Output()

            ' Keys that match no case still record the key and raise the counter, without showing
            ' the monitor.
            Case Else

                dtKey_form_Entry += 1
                dtKey_form_Key = e.KeyData.ToString

        End Select
    End Sub

    ''' <summary>
    ''' Opens the key monitor form when option 125 is 1; other values do nothing. The entry counter
    ''' is then cleared, so each handled key starts from 0.
    ''' </summary>
    Private Sub History_Form_KeyDown_Message()

        Select Case dtOption_Select_125
            Case 0

            Case 1

                '----- 試験用（キーモニター）処理

                History_Key_Form.Show()

            Case Else


        End Select
        dtKey_form_Entry = 0
    End Sub

    ''' <summary>
    ''' Toggles on dtMain_Form_Close: "C" shows the bar and sets "O"; any other value hides it and
    ''' sets "C". The tray icon stays visible in both cases, so the bar can always be restored.
    ''' </summary>
    Private Sub History_Form_KeyDown_Key_F1_Proc()
        Select Case dtMain_Form_Close
            Case "C"

                dtMain_Form_Close = "O"
                Me.History_NotifyIcon.Visible = True
                Me.Visible = True
                Me.TopMost = True

            Case Else

                dtMain_Form_Close = "C"
                Me.History_NotifyIcon.Visible = True
                Me.Visible = False
                Me.TopMost = True

        End Select
    End Sub

    ''' <summary>
    ''' Left menu: fills dtLeft_Form_Menu with the title at 0 and items from 1, and sets the item
    ''' count in dtLeft_Form_Req_Menu_Entry. It opens History_Left_Menu_Form modally below the bar,
    ''' then acts on dtLeft_Form_Select, where 0 means nothing was chosen.
    ''' </summary>
    Private Sub History_Left_Menu_Button_Click(sender As Object, e As EventArgs) Handles History_Left_Menu_Button.Click
        ' Option 16 = 1 adds the monthly summary as item 11; with 0 the list stops at item 10.
        Select Case dtOption_Select_16

            Case 0
                dtLeft_Form_Req_Menu_Entry = 10

            Case 1
                dtLeft_Form_Req_Menu_Entry = 11
                dtLeft_Form_Menu(11) = "･[履歴] アクセス履歴月次集計の表示　"

        End Select

        dtLeft_Form_Req_Top = dtHistory_Form_Etc_Top
        dtLeft_Form_Req_Left = dtHistory_Form_Etc_Left

        dtLeft_Form_Menu(0) = "アクセス履歴　左メニュー"
        dtLeft_Form_Menu(1) = "･[履歴] 終了　"
        dtLeft_Form_Menu(2) = "･[履歴] 再起動　"
        dtLeft_Form_Menu(3) = "･[履歴] アクセス履歴の表示　"
        dtLeft_Form_Menu(4) = "･[履歴] アクセス履歴の表示(過去)　"
        dtLeft_Form_Menu(5) = "･[履歴] アクセス履歴の検索　"

        ' Item 6 follows the watcher state: "Start" offers a pause, "Ended" a resume, and anything
        ' else a first start.
        Select Case dtWatcher_Proc_Request
            Case "Start"
                dtLeft_Form_Menu(6) = "･[履歴] 監視の一時停止　"
            Case "Ended"
                dtLeft_Form_Menu(6) = "･[履歴] 監視の再開始　"
            Case Else
                dtLeft_Form_Menu(6) = "･[履歴] 監視の開始　"
        End Select

        dtLeft_Form_Menu(7) = "･[履歴] メニューの格納　"
        dtLeft_Form_Menu(8) = "･[履歴] 抽出した履歴のマージ　"
        dtLeft_Form_Menu(9) = "･[履歴] リソース状況の表示　"
        dtLeft_Form_Menu(10) = "･[履歴] アクセス履歴状況の表示　"

        ' Disposed after use, so the next menu opens as a fresh form.
        History_Left_Menu_Form.ShowDialog()
        History_Left_Menu_Form.Dispose()

        Select Case dtLeft_Form_Select

            ' End: watching stops, the captured data is saved, and the timer is re-armed at 300 ms
            ' so that History_Proc_Timer_Tick runs the TERM shutdown from its Stop branch. If the
            ' timer is not running, only the mode is set. The early Exit Sub skips re-enabling the
            ' button.
            Case 1

                '----- 終了
                '----- History Stop------
                dtHistory_Form_Proc_Mode = "Stop"
                dtHistory_Form_Ended_Mode = "TERM"
                History_Watcher_Stop()

                '----- Processes Data Save

                History_Module_Watcher_Process.History_Module_Watcher_Data_Save_Copy_Output()

                If History_Proc_Timer.Enabled = True Then
                    History_Proc_Timer.Enabled = False
                    History_Proc_Timer.Interval = 300
                    History_Proc_Timer.Enabled = True
                End If
                Exit Sub

            ' Restart follows the same path with RESTART, which ends in Application.Restart.
            Case 2
                '----- 再起動
                '----- History Stop------
                dtHistory_Form_Proc_Mode = "Stop"
                dtHistory_Form_Ended_Mode = "RESTART"
                History_Watcher_Stop()

                '----- Processes Data Save

                History_Module_Watcher_Process.History_Module_Watcher_Data_Save_Copy_Output()
                If History_Proc_Timer.Enabled = True Then
                    History_Proc_Timer.Enabled = False
                    History_Proc_Timer.Interval = 300
                    History_Proc_Timer.Enabled = True
                End If
                Exit Sub

            ' Items 3 to 5 start the history viewer in Master, Sum_Master or Filter mode.
            Case 3

                '----- 表示
                dtHistory_Form_Index_Proc = "Index"
                dtHistory_Form_Index_Mode = "Master"
                History_Shortcut_Index_History()

            Case 4

                '----- 表示（過去）
                dtHistory_Form_Index_Proc = "Index"
                dtHistory_Form_Index_Mode = "Sum_Master"
                History_Shortcut_Index_History()

            Case 5

                '----- 検索
                dtHistory_Form_Index_Proc = "Index"
                dtHistory_Form_Index_Mode = "Filter"
                History_Shortcut_Index_History()

            Case 6

                '----- Start Stop

                History_Watcher_Start_Stop()

            ' Collapse: shows the watcher form, marks the bar as closed and hides it behind the
            ' tray icon.
            Case 7

                '----- メニューの格納

                History_Watcher_Form.Show()
                Me.History_NotifyIcon.Visible = True
                dtMain_Form_Close = "C"
                Me.Visible = False

            ' Flushes the watcher buffer first, then starts the merge program.
            Case 8

                '----- バッファー監視を起動して抽出した履歴のマージ
                History_Watcher_Form.History_Watcher_Buffer_Check()
                History_Proc_History_Data_Merge_Proc()

            Case 9

                '----- リソース状況の表示

                Hustory_Watcher_Status_Disply()

            Case 10

                '----- プロセス数とカウントデータの出力

                History_Process_Count_Messaes()

            Case 11

                '----- [履歴]のマージ結果表示

                History_Proc_History_Data_Aggregate_View_Proc()

            Case 0

        End Select
        ' Re-enabled for every choice except End and Restart, which have already returned.
        History_Left_Menu_Button.Enabled = True

    End Sub

    ''' <summary>
    ''' Full shutdown in a fixed order. The timers stop and are disposed first, so no tick can run
    ''' during it. After a 2-second pause, the process counts, watched folders and skip periods are
    ''' written and the merge starts. The end notice appears if option 06 is 0, then the logs and
    ''' the registry count are saved. The message form closes before a last 2-second pause and
    ''' Application.Exit.
    ''' </summary>
    Private Sub History_Left_Menu_Button_Term()
        '----- １．アクセス監視の停止

        '----- 自動起動停止

        History_Proc_Timer.Enabled = False
        History_Proc_Timer.Dispose()

        History_Watcher_Timer.Enabled = False
        History_Watcher_Timer.Dispose()

        '----- アイコン停止

        History_NotifyIcon.Visible = False

        '----- ファイル書き込み待ち時間

        Threading.Thread.Sleep(2000)

        '----- History Processes Data Save

        History_Module_Processes_Data.History_Form_Get_Processes_Count_History_Log_Output()

        '----- History Watcher Data Save

        History_Module_Watcher_Process.History_Module_Watcher_Master_Write()
        History_Module_Watcher_Process.History_Module_Watcher_Skip_Write()

        ' Per-folder counts are logged only when option 112 is 1.
        If dtOption_Select_112 = 1 Then
            History_Module_Processes_Data.History_Log_Folder_Count_History_Log_Output()
        End If

        '----- ［履歴］抽出した履歴のマージ

        History_Proc_History_Data_Merge_Proc()

        '----- Last Message

        If dtOption_Select_06 = 0 Then
            History_Message_Ended_Access_Check()
        End If

        '----- Data Save & Output

        History_Module_Log_Process.History_Module_Log_Data_Output()

        '----- レジストリログカウントの保存

        History_Module_Registry_Process.History_Module_Registry_Sub_Registry_Count_Save()

        '----- 短縮メッセージ停止
        History_Short_Msg_Form.History_Short_Msg_Form_Close()

        '----- 待ち時間

        Threading.Thread.Sleep(2000)

        Application.Exit()

    End Sub

    ''' <summary>
    ''' Kills every running process named Access_History_View or Access_History_Filer.
    ''' </summary>
    Private Sub History_Process_Kill_Proc()
        Dim bb1 As Process() = Process.GetProcessesByName("Access_History_View")
        Dim bb2 As Process() = Process.GetProcessesByName("Access_History_Filer")

        Dim p1 As Process
        For Each p1 In bb1
            p1.Kill()
        Next

        Dim p2 As Process
        For Each p2 In bb2
            p2.Kill()
        Next

    End Sub

    ''' <summary>
    ''' Same save steps as History_Left_Menu_Button_Term, with two differences. The restart notice
    ''' is always shown, after the short message form has closed. The run ends with
    ''' Application.Restart, and a new copy that starts while this one is still closing waits in the
    ''' instance check at the top of Load.
    ''' </summary>
    Private Sub History_Left_Menu_Button_ReStart()

        '----- 自動起動停止
        History_NotifyIcon.Visible = False

        History_Proc_Timer.Enabled = False
        History_Proc_Timer.Dispose()

        History_Watcher_Timer.Enabled = False
        History_Watcher_Timer.Dispose()

        '----- ファイル書き込み待ち時間

        Threading.Thread.Sleep(2000)

        '----- History Processes Data Save

        History_Module_Processes_Data.History_Form_Get_Processes_Count_History_Log_Output()

        '----- History Watcher Data Save

        History_Module_Watcher_Process.History_Module_Watcher_Master_Write()
        History_Module_Watcher_Process.History_Module_Watcher_Skip_Write()
        If dtOption_Select_112 = 1 Then
            History_Module_Processes_Data.History_Log_Folder_Count_History_Log_Output()
        End If
        ' The merge starts before the logs are written, as in the end path.
        History_Proc_History_Data_Merge_Proc()

        '----- Data Save & Output

        History_Module_Log_Process.History_Module_Log_Data_Output()

        '----- レジストリログカウントの保存

        History_Module_Registry_Process.History_Module_Registry_Sub_Registry_Count_Save()

        '----- 短縮メッセージ停止
        History_Short_Msg_Form.History_Short_Msg_Form_Close()

        '----- Last Message

        History_Message_Ended_Access_ReStart()

        '----- ファイル書き込み待ち時間

        Threading.Thread.Sleep(2000)

        '----- Application ReStart
        Application.Restart()

    End Sub

    ''' <summary>
    ''' Sets dcProgram_Histry_Index_Check to "Index" when at least one Access_History_View or
    ''' Access_History_Filer process is running, and to empty otherwise. The two loops only count
    ''' the returned arrays.
    ''' </summary>
    Private Sub History_Form_Index_Process_Check()
        Dim router1 As Process() = Process.GetProcessesByName("Access_History_View")
        Dim router2 As Process() = Process.GetProcessesByName("Access_History_Filer")
        Dim ii As Int16 = 0
        Dim jj As Int16 = 0

        dcProgram_Histry_Index_Check = ""

        For Each p In router1
            ii += 1
        Next
        For Each p In router2
            jj += 1
        Next
        If ii + jj > 0 Then
            dcProgram_Histry_Index_Check = "Index"
        Else
            dcProgram_Histry_Index_Check = ""
        End If
    End Sub

    ''' <summary>
    ''' Starts the history viewer with dtHistory_Form_Index_Mode as its argument, unless a viewer is
    ''' already running.
    ''' </summary>
    Private Sub History_Shortcut_Index_History()

        Dim MyProsses = New Process

        '----- Processの存在Check

        History_Form_Index_Process_Check()

        ' Only one viewer or menu process may run. A running Access_History_View or
        ' Access_History_Filer blocks the start and shows a warning.
        If dcProgram_Histry_Index_Check = "Index" Then
            dtShort_Msg_Width = 350
            Select Case Me.Visible
                Case True
                    dtShort_Mag_Top = dtHistory_Form_Etc_Top

                Case False
                    dtShort_Mag_Top = dtHistory_Form_Top

            End Select
            dtShort_Msg_Left = dtHistory_Form_Etc_Left
            dtShort_Mag = "*W " & "アクセス履歴の表示" & vbCrLf & "アクセス履歴の表示中のため起動できません。"
            History_Short_Msg()

            Exit Sub
        End If

        ' Working folder text for the viewer: the home folder with a trailing backslash.
        dcProgram_History_Proc_Dir = dcProgram_Home_Dir & "\"

        ' Option 27 picks the program to start: 0 the menu program, 1 the view program.
        Select Case dtOption_Select_27

            Case 0
                MyProsses.StartInfo.FileName = IO.Path.Combine(dcProgram_Home_Dir, dcProgram_Histry_Menu)

            Case 1
                MyProsses.StartInfo.FileName = IO.Path.Combine(dcProgram_Home_Dir, dcProgram_Histry_View)

        End Select

        ' Passed as the single argument, for example Sum_Master.
        MyProsses.StartInfo.Arguments = dtHistory_Form_Index_Mode

        ' Exited is raised only with EnableRaisingEvents set, and SynchronizingObject makes its
        ' handler run on this form's thread, like any other UI handler.
        MyProsses.SynchronizingObject = Me
        AddHandler MyProsses.Exited, New EventHandler(AddressOf Me.History_Procexx_History_Exited)
        MyProsses.EnableRaisingEvents = True
        ' Retry loop. The field is cleared first, so a successful start leaves it empty and the
        ' loop ends after one pass. Nothing here sets it to "Retry"; any repeat depends on what
        ' History_File_Error_Form leaves in it.
        dcProgram_File_Error_Return = ""
        Do
            Try
                MyProsses.Start()
                dtShort_Msg_Width = 350
                Select Case Me.Visible
                    Case True
                        dtShort_Mag_Top = dtHistory_Form_Etc_Top

                    Case False
                        dtShort_Mag_Top = dtHistory_Form_Top

                End Select
                dtShort_Msg_Left = dtHistory_Form_Etc_Left
                dtShort_Mag = "*I " & "アクセス履歴の展開" & vbCrLf & "しばらくお待ちください。"
                History_Short_Msg()
            Catch ex As Exception
                ' The error text, a mode tag, and the program path with its mode in brackets are
                ' left in shared fields for the error dialog.
                dcProgram_File_Error = ex.Message
                dcProgram_File_Error_Mode = "History.Start"
                dcProgram_File_Error_Path = MyProsses.StartInfo.FileName & " (" & dtHistory_Form_Index_Mode & ")"
                History_File_Error_Form.ShowDialog()
                History_File_Error_Form.Dispose()
            End Try
        Loop Until dcProgram_File_Error_Return <> "Retry"

    End Sub

    Private Sub History_Shortcut_History_Data_Marge()
    End Sub

    ''' <summary>
    ''' Runs when a started viewer ends; it clears only the Index marker and leaves the mode in
    ''' place.
    ''' </summary>
    Private Sub History_Procexx_History_Exited(sender As Object, e As EventArgs)
        '----- Form_Index_Proc & Mode クリア

        dtHistory_Form_Index_Proc = ""

    End Sub

    ''' <summary>
    ''' Opens the monthly summary form modally. After it closes, dtHistory_Aggregate_Ksy_Mode picks
    ''' the notice: Skip and Error give 350-pixel warnings, and anything else a 500-pixel wait
    ''' message.
    ''' </summary>
    Private Sub History_Proc_History_Data_Aggregate_View_Proc()
        '----- マージしたアクセス履歴を集計して表示する

        '-------- History_Aggregate_Menu_Form Load() ---- マージしたアクセス履歴を集計する

        History_Aggregate_Menu_Form.ShowDialog()

        '----- History_Aggregate_Menu_Form の戻り

        '-------- History_Aggregate_Menu_Form を CLOSE 後ここに来る

        Select Case dtHistory_Aggregate_Ksy_Mode

            Case "Skip"
                Select Case Me.Visible

                    Case True
                        dtShort_Mag_Top = dtHistory_Form_Etc_Top

                    Case False
                        dtShort_Mag_Top = dtHistory_Form_Top

                End Select
                dtShort_Msg_Left = dtHistory_Form_Etc_Left
                dtShort_Msg_Width = 350
                dtShort_Mag = "*W " & "アクセス履歴]月次集計表示をスキップしました。"
                History_Short_Msg()

            Case "Error"

                Select Case Me.Visible
                    Case True
                        dtShort_Mag_Top = dtHistory_Form_Etc_Top
                    Case False
                        dtShort_Mag_Top = dtHistory_Form_Top
                End Select
                dtShort_Msg_Left = dtHistory_Form_Etc_Left
                dtShort_Msg_Width = 350
                dtShort_Mag = "*W " & "アクセス履歴月次集計表示の起動に失敗しました。"

                History_Short_Msg()

            Case Else
                dtShort_Msg_Width = 500
                Select Case Me.Visible
                    Case True
                        dtShort_Mag_Top = dtHistory_Form_Etc_Top
                    Case False
                        dtShort_Mag_Top = dtHistory_Form_Top
                End Select
                dtShort_Msg_Left = dtHistory_Form_Etc_Left
                dtShort_Mag = "*I " & "アクセス履歴月次集計" & vbCrLf &
        "アクセス履歴月次集計を表示しますので、しばらくお待ちください。"
                History_Short_Msg()
        End Select
    End Sub

    ''' <summary>
    ''' Toggles watching on dtWatcher_Proc_Request. "Start" stops watching and saves a copy of the
    ''' captured data. "Ended" and any other state run the skip checks, then start watching or show
    ''' a 300-pixel notice; those two branches do the same thing.
    ''' </summary>
    Private Sub History_Watcher_Start_Stop()

        Select Case dtWatcher_Proc_Request

            Case "Start"
                History_Watcher_Stop()

                '----- Processes Data Save

                History_Module_Watcher_Process.History_Module_Watcher_Data_Save_Copy_Output()

            Case "Ended"

                '----- 監視抑止時間帯のチェック

                History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Date_Check()
                History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Check()

                '--------  監視抑止時間帯

                Select Case dtWatcher_Time_Check

                    Case "Skip"
                        dtShort_Msg_Width = 300
                        Select Case Me.Visible
                            Case True
                                dtShort_Mag_Top = dtHistory_Form_Etc_Top
                            Case False
                                dtShort_Mag_Top = dtHistory_Form_Top
                        End Select
                        dtShort_Msg_Left = dtHistory_Form_Etc_Left
                        dtShort_Mag = "*W " & "アクセス履歴実行抑止時間帯" & vbCrLf & "実行抑止時間帯のためアクセス監視は未実施です。"
                        History_Short_Msg()
                    Case Else

                        History_Watcher_Start()
                End Select

            Case Else

                '----- 監視抑止時間帯のチェック

                History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Date_Check()
                History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Check()

                '--------  監視抑止時間帯

                Select Case dtWatcher_Time_Check

                    Case "Skip"
                        dtShort_Msg_Width = 300
                        Select Case Me.Visible
                            Case True
                                dtShort_Mag_Top = dtHistory_Form_Etc_Top
                            Case False
                                dtShort_Mag_Top = dtHistory_Form_Top
                        End Select
                        dtShort_Msg_Left = dtHistory_Form_Etc_Left
                        dtShort_Mag = "*W " & "アクセス履歴実行抑止時間帯" & vbCrLf & "実行抑止時間帯のためアクセス監視は未実施です。"
                        History_Short_Msg()
                    Case Else

                        History_Watcher_Start()
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Only a right press opens the settings menu; the left button's Click opens the other menu.
    ''' </summary>
    Private Sub History_Left_Menu_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Left_Menu_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                Call History_Left_Menu_Button_MouseDown_Proc()
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Right menu, built the same way as the left one: six settings items, plus a debug item 7 when
    ''' option 111 is 1.
    ''' </summary>
    Private Sub History_Left_Menu_Button_MouseDown_Proc()


        ' Option 111 is the same flag that enables History_Watcher_Timer at load.
        Select Case dtOption_Select_111

            Case 0
                dtLeft_Form_Req_Menu_Entry = 6

            Case 1
                dtLeft_Form_Req_Menu_Entry = 7
                dtLeft_Form_Menu(7) = "･【Debug】デバック機能　"

        End Select

        dtLeft_Form_Req_Top = dtHistory_Form_Etc_Top
        dtLeft_Form_Req_Left = dtHistory_Form_Etc_Left

        dtLeft_Form_Menu(0) = "アクセス監視　右メニュー"
        dtLeft_Form_Menu(1) = "･[履歴] オプション設定　"
        dtLeft_Form_Menu(2) = "･[履歴] 監視フォルダの追加・削除　"
        dtLeft_Form_Menu(3) = "･[履歴] 拡張子と起動アプリ設定　"
        dtLeft_Form_Menu(4) = "･[履歴] アクセス監視の抑止時間設定　"
        dtLeft_Form_Menu(5) = "･[履歴] ヘルプメニューの表示　"
        dtLeft_Form_Menu(6) = "･[履歴] ログの出力　"

        Call History_Left_Menu_Form.ShowDialog()


        Call History_Left_Menu_Form.Dispose()

        Select Case dtLeft_Form_Select

            Case 1
                '----- オプション設定
                History_Menu_Option_SetUp()

            Case 2
                '----- 監視フォルダの追加・削除
                History_Menu_Folder_Add_And_Delete()

            Case 3
                History_Menu_Extension_Add_And_Delete()

            Case 4
                '----- アクセス監視の抑止時間設定

                History_Menu_Deterrence_Setup()

            Case 5

                '----- Help 処理

                History_Menu_Help_Menu_Select()


            Case 6

                '----- ログの出力

                History_Manu_History_Log_Output()

            ' The debug form opens modally and is not disposed here.
            Case 7

                '----- Debug_Form --------

                Call History_Debug_Form.ShowDialog()

            Case 0

        End Select

    End Sub

    ''' <summary>
    ''' Settings change. Watching stops before the options form opens. Afterwards the colors,
    ''' docking points and position are recalculated from the new values, and watching restarts
    ''' unless a skip period applies. dtHistory_Form_Menu_Mode is "Option" during the change and
    ''' "None" after it.
    ''' </summary>
    Private Sub History_Menu_Option_SetUp()
        ' ----- 監視中止

        dtHistory_Form_Menu_Mode = "Option"

        History_Watcher_Stop()

        '----- オプション設定
        '-------- ［オプション］ －－－－－－

        History_Option_Watcher_Form.ShowDialog()

        History_Option_Watcher_Form.Dispose()

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        History_Left_Menu_Button.BackColor = dtOption_Color_Menu_Button

        ' Repeats the docking math from load, so new values for options 23 and 26 take effect
        ' without a restart. Width and height are taken from the form as it currently stands.
        dtHistory_Form_Top = 0
        dtHistory_Form_Width = Me.Width
        dtHistory_Form_Height = Me.Height

        Select Case dtOption_Select_26

            Case 0
                dtHistory_Form_Right_Point = dcWindows_Maximized_Width - 949

            Case 1
                dtHistory_Form_Right_Point = dcWindows_Maximized_Width - 1049

            Case 2
                dtHistory_Form_Right_Point = dcWindows_Maximized_Width - 1149

            Case Else
                dtOption_Select_26 = 0
                dtHistory_Form_Right_Point = dcWindows_Maximized_Width - 949

        End Select

        '----- 格納時の右・左位置

        Select Case dtOption_Select_23

            '----- BGバーの右端にする

            Case 1
                dtHistory_Form_Left = dtHistory_Form_Right_Point
                dtHistory_Form_Etc_Top = dtHistory_Form_Top + dtHistory_Form_Height
                dtHistory_Form_Etc_Left = dtHistory_Form_Left + History_Icon_Button.Width
            Case Else

                dtHistory_Form_Left = dtHistory_Form_Left_Point
                dtHistory_Form_Etc_Top = dtHistory_Form_Top + dtHistory_Form_Height
                dtHistory_Form_Etc_Left = dtHistory_Form_Left + History_Icon_Button.Width
        End Select

        Me.Top = dtHistory_Form_Top
        Me.Left = dtHistory_Form_Left

        '----------- 監視動作再スタート

        '----- 監視抑止時間帯のチェック

        History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Date_Check()
        History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Check()

        '--------  監視抑止時間帯

        Select Case dtWatcher_Time_Check

            Case "Skip"
                dtShort_Msg_Width = 350
                Select Case Me.Visible
                    Case True
                        dtShort_Mag_Top = dtHistory_Form_Etc_Top
                    Case False
                        dtShort_Mag_Top = dtHistory_Form_Top
                End Select
                dtShort_Msg_Left = dtHistory_Form_Etc_Left
                dtShort_Mag = "*W " & "アクセス履歴実行抑止時間帯" & vbCrLf & "実行抑止時間帯のためアクセス監視は未実施です。"
                History_Short_Msg()
            Case Else

                '-------- 監視動作再スタート

                History_Watcher_Start()
        End Select

        dtHistory_Form_Menu_Mode = "None"

    End Sub

    ''' <summary>
    ''' Skip-period settings. The time table is rebuilt from the new entries before the check, so
    ''' the decision uses them. In a skip period watching is stopped and a notice shown; otherwise
    ''' watching is started. Watching is not stopped while the dialog is open.
    ''' </summary>
    Private Sub History_Menu_Deterrence_Setup()
        dtHistory_Form_Menu_Mode = "Option"

        History_Option_Deterrence_Form.ShowDialog()

        History_Option_Deterrence_Form.Dispose()

        History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Make()

        '----- 監視抑止時間帯のチェック

        History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Check()

        Select Case dtWatcher_Time_Check

            Case "Skip"
                '----- 監視中止
                History_Watcher_Stop()
                dtShort_Msg_Width = 350
                Select Case Me.Visible
                    Case True
                        dtShort_Mag_Top = dtHistory_Form_Etc_Top

                    Case False
                        dtShort_Mag_Top = dtHistory_Form_Top

                End Select
                dtShort_Msg_Left = dtHistory_Form_Etc_Left
                dtShort_Mag = "*W " & "アクセス履歴実行抑止時間帯" & vbCrLf & "実行抑止時間帯のためアクセス監視は未実施です。"
                History_Short_Msg()
            Case Else

                History_Watcher_Start()

        End Select

        dtHistory_Form_Menu_Mode = "None"

    End Sub

    ''' <summary>
    ''' Folder settings. The mode is "Folder" while the dialog is open and "None" after it.
    ''' Afterwards the usual skip checks choose between restarting watching and showing a notice.
    ''' </summary>
    Private Sub History_Menu_Folder_Add_And_Delete()
        dtHistory_Form_Menu_Mode = "Folder"

        ' Watching stops before the folder dialog can reorder or delete entries, since each
        ' watcher is found by its entry's position; it restarts after the dialog closes.
        History_Watcher_Stop()
        History_Watcher_Folder_Form.ShowDialog()

        History_Watcher_Folder_Form.Dispose()

        '----- 監視抑止時間帯のチェック


        History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Date_Check()
        History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Check()
        Select Case dtWatcher_Time_Check

            '----- 監視抑止時間帯

            Case "Skip"
                dtShort_Msg_Width = 350
                Select Case Me.Visible
                    Case True
                        dtShort_Mag_Top = dtHistory_Form_Etc_Top

                    Case False
                        dtShort_Mag_Top = dtHistory_Form_Top

                End Select
                dtShort_Msg_Left = dtHistory_Form_Etc_Left
                dtShort_Mag = "*W " & "アクセス履歴実行抑止時間帯" & vbCrLf & "実行抑止時間帯のためアクセス監視は未実施です。"
                History_Short_Msg()
            Case Else

                History_Watcher_Start()

        End Select

        dtHistory_Form_Menu_Mode = "None"

    End Sub

    ''' <summary>
    ''' Extension settings follow the same stop, dialog, check and restart pattern, with the mode
    ''' set to "Extension".
    ''' </summary>
    Private Sub History_Menu_Extension_Add_And_Delete()
        dtHistory_Form_Menu_Mode = "Extension"

        '----- 監視中止

        History_Watcher_Stop()

        History_Option_Extension_Form.ShowDialog()

        History_Option_Extension_Form.Dispose()

        '----- 監視抑止時間帯のチェック

        History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Date_Check()
        History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Check()
        Select Case dtWatcher_Time_Check

            Case "Skip"
                dtShort_Msg_Width = 350
                Select Case Me.Visible
                    Case True
                        dtShort_Mag_Top = dtHistory_Form_Etc_Top

                    Case False
                        dtShort_Mag_Top = dtHistory_Form_Top

                End Select
                dtShort_Msg_Left = dtHistory_Form_Etc_Left
                dtShort_Mag = "*W " & "アクセス履歴実行抑止時間帯" & vbCrLf & "実行抑止時間帯のためアクセス監視は未実施です。"
                History_Short_Msg()
            Case Else
                History_Watcher_Start()
        End Select

        dtHistory_Form_Menu_Mode = "None"

    End Sub

    ''' <summary>
    ''' Help menu of five items in the shared left menu form. The choice sets
    ''' dtHistory_Form_Help_Mode, which picks the help file to open; choosing nothing returns at
    ''' once.
    ''' </summary>
    Private Sub History_Menu_Help_Menu_Select()

        dtLeft_Form_Proc_Mode = "L"

        dtLeft_Form_Req_Menu_Entry = 5

        dtLeft_Form_Req_Top = dtHistory_Form_Etc_Top
        dtLeft_Form_Req_Left = dtHistory_Form_Etc_Left

        dtLeft_Form_Menu(0) = "アクセス履歴　ヘルプメニュー"
        dtLeft_Form_Menu(1) = "･[履歴] アクセス履歴ヘルプの表示　"
        dtLeft_Form_Menu(2) = "･[履歴] アクセス履歴表示_簡易ファイラのヘルプ　"
        dtLeft_Form_Menu(3) = "･[履歴] アクセス履歴表示_DataGridViewのヘルプ　"
        dtLeft_Form_Menu(4) = "･[履歴] アクセス履歴ショートカットヘルプの表示　"
        dtLeft_Form_Menu(5) = "･[履歴] アクセス履歴月次集計ヘルプの表示　"

        History_Left_Menu_Form.ShowDialog()

        History_Left_Menu_Form.Dispose()

        Select Case dtLeft_Form_Select

            Case 1

                dtHistory_Form_Help_Mode = "App"

            Case 2

                dtHistory_Form_Help_Mode = "Filer"

            Case 3

                dtHistory_Form_Help_Mode = "View"

            Case 4

                dtHistory_Form_Help_Mode = "Key"

            Case 5

                dtHistory_Form_Help_Mode = "Aggregate"

            Case 0
                Exit Sub

        End Select

        ' Each dcProgram_Help_* value begins with "\": that is dropped and the name joined to the home
        ' folder with the platform's separator. A missing file or failed start gives a short warning.
        Try

            Select Case dtHistory_Form_Help_Mode

                Case "App"

                    Process.Start(IO.Path.Combine(dcProgram_Home_Dir, dcProgram_Help_Program.TrimStart("\"c)))

                Case "Filer"

                    Process.Start(IO.Path.Combine(dcProgram_Home_Dir, dcProgram_Help_Index.TrimStart("\"c)))

                Case "View"

                    Process.Start(IO.Path.Combine(dcProgram_Home_Dir, dcProgram_Help_View.TrimStart("\"c)))

                Case "Key"

                    Process.Start(IO.Path.Combine(dcProgram_Home_Dir, dcProgram_Help_Key.TrimStart("\"c)))

                Case "Aggregate"

            End Select

        Catch ex As Exception
            Select Case Me.Visible
                Case True
                    dtShort_Mag_Top = dtHistory_Form_Etc_Top
                Case False
                    dtShort_Mag_Top = dtHistory_Form_Top
            End Select
            dtShort_Msg_Left = dtHistory_Form_Etc_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W " & "アクセス履歴ヘルプの起動" & vbCrLf & "登録された操作ヘルプにアクセスできません。"
            History_Short_Msg()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the log only when dcLog_Save_Entry shows saved entries; otherwise a 250-pixel warning
    ''' says there is nothing to write.
    ''' </summary>
    Private Sub History_Manu_History_Log_Output()
        If dcLog_Save_Entry > 0 Then
            History_Module_Log_Process.History_Module_Log_Data_Output()
            Select Case Me.Visible
                Case True
                    dtShort_Mag_Top = dtHistory_Form_Etc_Top
                Case False
                    dtShort_Mag_Top = dtHistory_Form_Top
            End Select
            dtShort_Msg_Left = dtHistory_Form_Etc_Left
            dtShort_Msg_Width = 250
            dtShort_Mag = "*I " & "アクセス履歴ログ情報の出力" & vbCrLf & "ログ情報を出力しました。"
            History_Short_Msg()
        Else
            Select Case Me.Visible
                Case True
                    dtShort_Mag_Top = dtHistory_Form_Etc_Top
                Case False
                    dtShort_Mag_Top = dtHistory_Form_Top
            End Select
            dtShort_Msg_Left = dtHistory_Form_Etc_Left
            dtShort_Msg_Width = 250
            dtShort_Mag = "*W " & "アクセス履歴ログ情報の出力" & vbCrLf & "出力するログ情報が蓄積されてません。"
            History_Short_Msg()
        End If

    End Sub

    ''' <summary>
    ''' Builds the shared title, user and version texts used by every notice. The version text is
    ''' built twice, and the second version, with options 00 to 03 appended, is the one kept; Load
    ''' rebuilds it again with the launch count.
    ''' </summary>
    Private Sub Hustory_Watcher_Messge_Form_Title()


        dcProgram_Msg_Title = "【ソフト名称】アクセス履歴 " & "  Access History" & vbCrLf &
    "【　用　途　】フォルダやファイルのアクセス履歴を取得、アクセス履歴のリスト表示" & vbCrLf &
    "              アクセス履歴リストからフォルダやファイルにアクセス" & vbCrLf & vbCrLf &
    "  「Access History」をご利用頂きありがとうございます。" & vbCrLf & vbCrLf

        dcProgram_Msg_Version = "［Access History］" & "Process Version " & dcProgram_Version & " - " & dcProgram_Revision & " ( " & dcProgram_key_Version & " - " & dcProgram_key_Number & " )"

        dcProgram_Msg_User = "    コンピュータ      :   " & dcProgram_Host_Name & vbCrLf &
    "    ご利用ユーザ      :   " & dcProgram_User_Name & " " & vbCrLf & vbCrLf

        ' Options 00 to 03 are joined with no separator, so the values 1, 0, 1, 0 read 1010 before
        ' the closing bracket.
        dcProgram_Msg_Version = "［Access History］" & "Process Version " & dcProgram_Version & " - " & dcProgram_Revision & " ( " & dcProgram_key_Version & " - " & dcProgram_key_Number & " " & dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & " ) "
    End Sub

    ''' <summary>
    ''' Resource status dialog. It counts the registered folders whose Status is "A" as active. It
    ''' builds the text from the watcher state, skip verdict, table counts, key options and memory
    ''' use, and shows it modally. It then saves the text and writes it to the log, and clears the
    ''' buffer.
    ''' </summary>
    Private Sub Hustory_Watcher_Status_Disply()
        '-----------------------------------------
        Dim ii As Int16
        Dim currProcess As Process = Process.GetCurrentProcess()
        Dim iSum As Int32

        ' Reset on each call, so the count reflects the folder table as it is now.
        dtWatcher_Folder_Check_Entry = 0
        ii = dtWatcher_Folder_Use_Entry
        dtWatcher_Folder_Entry = 1
        Do
            If dtWatcher_Folder_Entry > ii Then
                Exit Do
            Else
                Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Status
                    Case "A"
                        dtWatcher_Folder_Check_Entry += 1
                    Case Else

                End Select

            End If
            dtWatcher_Folder_Entry += 1
        Loop

        iSum = dcProgram_Count.History_Changed + dcProgram_Count.History_Created + dcProgram_Count.History_Deleted + dcProgram_Count.History_Renamed
        dsMsgDialog_Msg = "【ソフト名称】アクセス履歴 " & "  Access History" & vbCrLf &
            "【  用  途  】フォルダやファイルのアクセス履歴を取得、アクセス履歴のリスト表示" & vbCrLf &
            "              アクセス履歴リストからフォルダやファイルにアクセス" & vbCrLf & vbCrLf

        dsMsgDialog_Msg = dsMsgDialog_Msg & "              ＜ アクセス履歴リソース状況 ＞" & vbCrLf & vbCrLf

        ' Any state other than "Start" or "Ended" adds no watcher line, so the skip verdict
        ' follows the heading directly.
        Select Case dtWatcher_Proc_Request
            Case "Start"
                dsMsgDialog_Msg = dsMsgDialog_Msg & "      アクセス監視                ：    監視中     "
            Case "Ended"
                dsMsgDialog_Msg = dsMsgDialog_Msg & "      アクセス監視                ：    一時停止中 "
            Case Else
        End Select

        '----- 監視抑止時間帯のチェック

        History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Check()
        Select Case dtWatcher_Time_Check

            '----- 監視抑止時間帯


            Case "Skip"
                dsMsgDialog_Msg = dsMsgDialog_Msg & "( 監視抑止時間帯 )" & vbCrLf

            Case Else
                dsMsgDialog_Msg = dsMsgDialog_Msg & "( 監視実行時間帯 )" & vbCrLf
        End Select

        ' Each count is shown as used / max, for example 3 / 10 folders.
        dsMsgDialog_Msg = dsMsgDialog_Msg & "      履歴監視フォルダ数          ：    " & dtWatcher_Folder_Use_Entry & " / " & dtWatcher_Folder_Max_Entry &
                " フォルダ" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "      監視中フォルダ数            ：    " & dtWatcher_Folder_Check_Entry & " / " & dtWatcher_Folder_Use_Entry &
                " フォルダ" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "      監視抑止時間帯数            ：    " & dtWatcher_Skip_Use_Entry & " / " & dtWatcher_Skip_Max_Entry & " エントリ" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "      拡張子情報数                ：    " & dtExtension_Data_Use_Entry & " / " & dtExtension_Data_Max_Entry &
                " エントリ" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "      履歴保存日数                ：    " & dtOption_Select_09 & " 日" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "      履歴スタックバッファ数      ：    " & dtOption_Select_10 & " エントリ" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "      スタックバッファ監視間隔    ：    " & dtOption_Select_11 & " 分" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "      アクセス履歴の監視ファイル  ：    " & dtOption_Select_12 & " ファイル" & vbCrLf

        ' Option 27 names the viewer type; other values add no line.
        Select Case dtOption_Select_27
            Case 0
                dsMsgDialog_Msg = dsMsgDialog_Msg & "      アクセス履歴の表示          ：    簡易ファイラによる履歴表示" & vbCrLf & vbCrLf
            Case 1
                dsMsgDialog_Msg = dsMsgDialog_Msg & "      アクセス履歴の表示          ：    DataGridViewによる履歴表示" & vbCrLf & vbCrLf
        End Select

        ' Bytes to megabytes with two decimals: 52428800 bytes gives 50.00. The # before the point
        ' drops a leading zero, so half a megabyte shows as .50.
        dsMsgDialog_Msg = dsMsgDialog_Msg &
            "      物理メモリ使用量            ：    " & Format(currProcess.WorkingSet64 / 1024 / 1024, "#.#0") & " mb" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg &
                "      仮想メモリ使用量            ：    " & Format(currProcess.VirtualMemorySize64 / 1024 / 1024, "#.#0") &
            " mb" & vbCrLf

        '最後にダイアログを表示する

        History_Message_Time_Form.ShowDialog()

        History_Message_Time_Form.Dispose()

        ' The dialog text becomes the log entry, which is saved and written at once; the shared
        ' buffer is then cleared.
        dcLog_Save_Title = "･[履歴]リソース状況の表示"
        dcLog_Save_Log = dsMsgDialog_Msg

        History_Module_Log_Process.History_Module_Log_Data_Save()
        History_Module_Log_Process.History_Module_Log_Data_Output()

        dsMsgDialog_Msg = Nothing

        '-----------------------------------------
    End Sub

    ''' <summary>
    ''' Watch status dialog. It refreshes the process data first, then builds counts of recorded
    ''' versus seen events, errors, extracted files and waiting history files. It shows the text
    ''' modally, then logs it.
    ''' </summary>
    Private Sub History_Process_Count_Messaes()

        '----- アクセス履歴実行中の最新情報の取得
        History_Module_Processes_Data.History_Form_Get_Processes_Data()
        dsMsgDialog_Msg = "【ソフト名称】アクセス履歴 " & "  Access History" & vbCrLf & vbCrLf

        dsMsgDialog_Msg = dsMsgDialog_Msg & "              ＜ アクセス履歴監視状況 ＞" & vbCrLf & vbCrLf
        Select Case dtWatcher_Proc_Request
            Case "Start"
                dsMsgDialog_Msg = dsMsgDialog_Msg & "        アクセス監視   ：  監視中" & vbCrLf
            Case "Ended"
                dsMsgDialog_Msg = dsMsgDialog_Msg & "        アクセス監視   ：  一時停止中" & vbCrLf
            Case Else
        End Select

        '----- 監視抑止時間帯のチェック

        History_Module_Timer_Process.History_Module_Watcher_Skip_Time_Check()
        Select Case dtWatcher_Time_Check

            '----- 監視抑止時間帯

            Case "Skip"
                dsMsgDialog_Msg = dsMsgDialog_Msg & "        監視時間帯     ：  監視抑止時間帯" & vbCrLf

            Case Else
                dsMsgDialog_Msg = dsMsgDialog_Msg & "        監視時間帯     ：  監視実行時間帯" & vbCrLf
        End Select

        dsMsgDialog_Msg = dsMsgDialog_Msg & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "        プロセス       ： " & dtProcess_Data_Edit.Process_Name & " ( " & dtProcess_Data_Edit.Process_Id & " )" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "        実行タイム     ： " & dtProcess_Data_Edit.Total_Time & " ( cpu : " & dtProcess_Data_Edit.Cpu_Time & "  User : " & dtProcess_Data_Edit.User_Time & " )" & vbCrLf
        ' #,###,##0 groups thousands and keeps one digit for zero: 1234567 gives 1,234,567 and 0
        ' gives 0.
        dsMsgDialog_Msg = dsMsgDialog_Msg & "        履歴件数       ： " & Format(dcProgram_Count.Data_Output,
                   "#,###,##0") & " / " & Format(dcProgram_Count.Data_Input, "#,###,##0") & " 件 (差分は取得抑止した件数)" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "        更新履歴       ： " & Format(dcProgram_Count.History_Changed,
                   "#,###,##0") & " / " & Format(dcProgram_Count.Changed, "#,###,##0") & " 件" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "        追加履歴       ： " & Format(dcProgram_Count.History_Created,
                   "#,###,##0") & " / " & Format(dcProgram_Count.Created, "#,###,##0") & " 件" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "        削除履歴       ： " & Format(dcProgram_Count.History_Deleted,
                   "#,###,##0") & " / " & Format(dcProgram_Count.Deleted, "#,###,##0") & " 件" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "        リネーム履歴   ： " & Format(dcProgram_Count.History_Renamed,
                   "#,###,##0") & " / " & Format(dcProgram_Count.Renamed, "#,###,##0") & " 件" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "        監視エラー回数 ： " & Format(dtWatcher_Proc_Buffer_Error, "#,###,##0") & " 件" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "        抽出ファイル数 ： " & Format(dtWatcher_List_File_Out_Count, "#,###,##0") & " Entry"

        '----- 古い履歴ファイルを作成日時で大きい末尾から保存してる履歴ファイルを調査し古い履歴ファイルの場所指示

        History_Module_Folder_Check.History_Module_History_Folder_Old_New_Select()

        '----- 古い履歴ファイルマージエントリーチェック

        If dtHistory_Folder_Use_Entry >= 0 Then
            ' The waiting-file count comes from History_Module_History_Folder_Old_New_Select,
            ' called just before.
            dsMsgDialog_Msg = dsMsgDialog_Msg & " (マージ待ち ： " & Format(dtHistory_Folder_Use_Entry, "##0") & " Entry)" & vbCrLf

        Else
            dsMsgDialog_Msg = dsMsgDialog_Msg & vbCrLf

        End If

        dsMsgDialog_Msg = dsMsgDialog_Msg & "        物理メモリ     ： " & dtProcess_Data_Edit.Working_Set & " mb" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "        仮想メモリ     ： " & dtProcess_Data_Edit.Virtual_Memory_Size & " mb" & vbCrLf & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "        *履歴件数と明細履歴の差分はアクセス履歴に追加＋更新やリネーム＋更新が" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & "         報告されたため、明細履歴が多くなります。"
        '最後にダイアログを表示する

        History_Message_Time_Form.ShowDialog()

        History_Message_Time_Form.Dispose()

        dcLog_Save_Title = "･[履歴]アクセス履歴監視状況の表示"
        dcLog_Save_Log = dsMsgDialog_Msg

        '----- Flder Count Output

        History_Module_Log_Process.History_Module_Log_Data_Save()
        ' With option 112 = 1, the folder and process count logs are also written before the log
        ' output.
        If dtOption_Select_112 = 1 Then

            History_Module_Processes_Data.History_Log_Folder_Count_History_Log_Output()
            History_Module_Processes_Data.History_Form_Get_Processes_Count_History_Log_Output()
        End If
        History_Module_Log_Process.History_Module_Log_Data_Output()

        dsMsgDialog_Msg = Nothing

    End Sub

    ''' <summary>
    ''' Both wrappers hand the work to History_Watcher_Form.
    ''' </summary>
    Private Sub History_Watcher_Start()

        History_Watcher_Form.History_Watcher_Start()

    End Sub

    Private Sub History_Watcher_Stop()
        History_Watcher_Form.History_Watcher_Stop()
    End Sub

    ''' <summary>
    ''' Start notice: shows the folder and skip-period counts with the title, user and version,
    ''' modally. The text is saved to the log but not written out here; the end notice does both.
    ''' </summary>
    Private Sub History_Message_Start_Access_Check()

        Dim ol_Down_Message2 As String

        ' #0 prints the plain count with at least one digit, for example 3.
        ol_Down_Message2 = "    監視フォルダ数        ：  " & Format(dtWatcher_Folder_Use_Entry, "#0") & " / " & dtWatcher_Folder_Max_Entry & " エントリ" & vbCrLf &
            "    監視抑止時間帯数      ：  " & Format(dtWatcher_Skip_Use_Entry, "#0") & " / " & dtWatcher_Skip_Max_Entry & " エントリ" & vbCrLf

        dsMsgDialog_Msg = dcProgram_Msg_Title & "    登録されたフォルダのアクセス監視を起動します。" & vbCrLf & vbCrLf & ol_Down_Message2 & vbCrLf & vbCrLf & dcProgram_Msg_User & dcProgram_Msg_Version

        History_Message_Time_Form.ShowDialog()

        History_Message_Time_Form.Dispose()

        dcLog_Save_Title = "･[履歴]アクセス履歴の起動"
        dcLog_Save_Log = dsMsgDialog_Msg

        '----- Log Data Save

        History_Module_Log_Process.History_Module_Log_Data_Save()

    End Sub


    ''' <summary>
    ''' End notice: adds recorded versus seen counts and the sum of changed, created, deleted and
    ''' renamed history entries; for example 10 + 4 + 2 + 1 gives 17.
    ''' </summary>
    Private Sub History_Message_Ended_Access_Check()

        Dim ol_Down_Message2 As String
        Dim iSum As Integer
        iSum = dcProgram_Count.History_Changed + dcProgram_Count.History_Created + dcProgram_Count.History_Deleted + dcProgram_Count.History_Renamed

        ol_Down_Message2 = "    監視フォルダ数        ：  " & Format(dtWatcher_Folder_Use_Entry, "#0") & " / " & dtWatcher_Folder_Max_Entry & " エントリ" & vbCrLf &
            "    監視抑止時間帯数      ：  " & Format(dtWatcher_Skip_Use_Entry, "#0") & " / " & dtWatcher_Skip_Max_Entry & " エントリ" & vbCrLf &
            "    対象件数/発生件数     ：    " & Format(dcProgram_Count.Data_Output, "##,##0") & " / " & Format(dcProgram_Count.Data_Input, "##,##0") & " エントリ" & vbCrLf &
            "    履歴抽出件数      　　：    " & Format(iSum, "##,##0") & " エントリ" & vbCrLf

        dsMsgDialog_Msg = dcProgram_Msg_Title & "    登録されたフォルダのアクセス監視を終了します。" & vbCrLf & vbCrLf & ol_Down_Message2 & vbCrLf & vbCrLf & dcProgram_Msg_User & dcProgram_Msg_Version

        History_Message_Time_Form.ShowDialog()

        History_Message_Time_Form.Dispose()

        dcLog_Save_Title = "･[履歴]アクセス履歴の終了"
        dcLog_Save_Log = dsMsgDialog_Msg

        '----- Log Data Save

        History_Module_Log_Process.History_Module_Log_Data_Save()

        History_Module_Log_Process.History_Module_Log_Data_Output()
    End Sub

    Private Sub History_Message_Ended_Access_ReStart()

        Dim ol_Down_Message2 As String
        Dim ol_Down_Message1 As String
        Dim iSum As Int32
        iSum = dcProgram_Count.History_Changed + dcProgram_Count.History_Created +
        dcProgram_Count.History_Deleted + dcProgram_Count.History_Renamed

        ' dtHistory_Form_Start_Mode "Date" selects the date-change wording; any other value
        ' selects the plain restart wording.
        Select Case dtHistory_Form_Start_Mode
            Case "Date"
                ol_Down_Message1 = "  日付変更に伴い再起動いたします。" & vbCrLf & vbCrLf
            Case Else
                ol_Down_Message1 = "  「Access History」を再起動いたします。" & vbCrLf & vbCrLf
        End Select

        ol_Down_Message2 = "    監視フォルダ数        ：  " & Format(dtWatcher_Folder_Use_Entry, "#0") & " / " & dtWatcher_Folder_Max_Entry & " エントリ" & vbCrLf &
            "    監視抑止時間帯数      ：  " & Format(dtWatcher_Skip_Use_Entry, "#0") & " / " & dtWatcher_Skip_Max_Entry & " エントリ" & vbCrLf &
            "    対象件数/発生件数     ：  " & Format(dcProgram_Count.Data_Output, "##,##0") & " / " & Format(dcProgram_Count.Data_Input, "##,##0") & " エントリ" & vbCrLf &
            "    履歴抽出件数          ：    " & Format(iSum, "##,##0") & " エントリ" & vbCrLf

        dsMsgDialog_Msg = dcProgram_Msg_Title & ol_Down_Message1 & ol_Down_Message2 & vbCrLf & vbCrLf & dcProgram_Msg_User & dcProgram_Msg_Version

        History_Message_Time_Form.ShowDialog()

        History_Message_Time_Form.Dispose()

        dcLog_Save_Title = "･[履歴]アクセス履歴の再起動（日付変更）"
        dcLog_Save_Log = dsMsgDialog_Msg

        '----- Log Data Save

        History_Module_Log_Process.History_Module_Log_Data_Save()

        History_Module_Log_Process.History_Module_Log_Data_Output()
    End Sub

    ''' <summary>
    ''' Warning shown when no folder is registered; it waits until it is confirmed.
    ''' </summary>
    Private Sub History_Message_Non_Folder_Error()

        Dim ol_Down_Message2 As String


        ol_Down_Message2 = "    監視フォルダ数        ：  " & Format(dtWatcher_Folder_Use_Entry, "#0") & " / " & dtWatcher_Folder_Max_Entry & " エントリ" & vbCrLf &
            "    監視抑止時間帯数      ：  " & Format(dtWatcher_Skip_Use_Entry, "#0") & " / " & dtWatcher_Skip_Max_Entry & " エントリ" & vbCrLf


        dsMsgDialog_Msg = dcProgram_Msg_Title & "　  アクセスを監視するフォルダが登録されてません。" & vbCrLf &
            "    監視するフォルダの登録をお願いします。!!" & vbCrLf & vbCrLf & ol_Down_Message2 & vbCrLf & vbCrLf & dcProgram_Msg_User & dcProgram_Msg_Version

        History_Message_OK_Form.ShowDialog()

        History_Message_OK_Form.Dispose()
    End Sub

    ''' <summary>
    ''' License notice; after it closes, dtWatcher_Folder_Max_Entry drops to 1.
    ''' </summary>
    Private Sub History_Message_License_Error()

        dsMsgDialog_Msg = dcProgram_Msg_Title & "　  ライセンスが登録されてないため利用制限されます。" & vbCrLf & vbCrLf &
            "    気にいって頂けたら、ライセンスのご購入をお願いします。!!" & vbCrLf & vbCrLf & dcProgram_Msg_User & dcProgram_Msg_Version

        History_Message_OK_Form.ShowDialog()

        History_Message_OK_Form.Dispose()
        dtWatcher_Folder_Max_Entry = 1

    End Sub

    ''' <summary>
    ''' Shown when other copies are still running after all tries; dtProgram_Process holds the count
    ''' from the last check.
    ''' </summary>
    Private Sub History_Message_Folder_Error()

        dsMsgDialog_Msg = dcProgram_Msg_Title & "    起動プロセスが最大プロセス制限です。 " & vbCrLf & vbCrLf &
            "    起動プロセス ：  " & dtProgram_Process & vbCrLf & vbCrLf & vbCrLf & dcProgram_Msg_User & dcProgram_Msg_Version

        History_Message_OK_Form.ShowDialog()

        History_Message_OK_Form.Dispose()

    End Sub

    ''' <summary>
    ''' Setup-missing notice, used both when the registry is not set up and when no home folder is
    ''' known.
    ''' </summary>
    Private Sub History_Message_Non_Setup()

        dsMsgDialog_Msg = dcProgram_Msg_Title & "    セットアップが未実施です。" & vbCrLf & vbCrLf &
            "     解凍されましたフォルダ内「setup」の実行をお願いします。!!    " & vbCrLf & vbCrLf & dcProgram_Msg_User & dcProgram_Msg_Version

        History_Message_OK_Form.ShowDialog()

        History_Message_OK_Form.Dispose()

    End Sub

    ''' <summary>
    ''' Version or revision mismatch notice; Load exits after it.
    ''' </summary>
    Private Sub History_Message_Version_Error()

        dsMsgDialog_Msg = dcProgram_Msg_Title & "    バージョン or リビジョンが不一致です。" & vbCrLf & vbCrLf &
            "    新たに配布されましたフォルダ内「setup」の実行をお願いします。!!    " & vbCrLf & vbCrLf & dcProgram_Msg_User & dcProgram_Msg_Version

        History_Message_OK_Form.ShowDialog()

        History_Message_OK_Form.Dispose()

    End Sub

    ''' <summary>
    ''' Periodic snapshot, armed at load when option 111 is nonzero. It stamps the time to seven
    ''' decimal places, copies each used folder entry into dtWatcher_Folder_Save and carries the
    ''' counter totals over. It can also write count and access logs.
    ''' </summary>
    Private Sub History_Watcher_Timer_Tick(sender As Object, e As EventArgs) Handles History_Watcher_Timer.Tick
        dtWatcher_Folder_Save_Time = Format(Now(), "HH:mm:ss.fffffff")

        Dim ii As Int16 = dtWatcher_Folder_Use_Entry
        dtWatcher_Folder_Entry = 1
        Do
            If dtWatcher_Folder_Entry > ii Then
                Exit Do
            Else
                ' Entries are copied for counts 1 to dtWatcher_Folder_Use_Entry and stored at
                ' count - 1; save-table entries beyond that are left as they were.
                dtWatcher_Folder_Save(dtWatcher_Folder_Entry - 1) = dtWatcher_Folder(dtWatcher_Folder_Entry - 1)
            End If
            dtWatcher_Folder_Entry += 1
        Loop

        ' dcProgram_Count_Save is assigned to dcProgram_Count_Sum on every tick.
        History_Module_Table.dcProgram_Count_Sum = History_Module_Table.dcProgram_Count_Save

        Select Case dtOption_Select_112

            Case 0

            ' Option 112 = 1 clears the File_Out counter and then logs the process counts; other
            ' values skip this step.
            Case 1
                dcProgram_Count.File_Out = 0
                History_Module_Processes_Data.History_Form_Get_Processes_Count_History_Log()

            Case Else

        End Select

        Select Case dtOption_Select_113

            Case 0

            ' Option 113 = 1 also logs the access history; other values do nothing.
            Case 1
                History_Module_Processes_Data.History_Form_Get_Processes_Access_History()

            Case Else

        End Select

    End Sub
End Class
