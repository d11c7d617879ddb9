' Merges access-history files into a master file, driven by a timer, and then shuts itself down.
' On load the form stays hidden while it waits out any other running copy, loads registry settings
' and rolls the daily counters, then places itself and sets its colors. The timer then steps
' through the states "Start", "History", "Old" and "Term", doing one unit of work per tick. The
' final step can launch the aggregate program before exiting. All steps share module-level fields:
' the folder-scan counts, the buffered entry counts and the counters saved to the registry.
Partial Public Class History_Merge_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once. Every check that fails ends the application before the timer is enabled, so no
    ''' merge step can start without valid settings.
    ''' </summary>
    Private Sub History_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim cWork As Date = DateTime.Now

        ' The form stays hidden until settings and colors are applied; it is made visible only
        ' near the end of this method.
        Me.Visible = False
        dtHistory_Form_Init_Mode = "Init"
        ' The date is an eight-digit "yyyyMMdd" string. The daily roll-over checks below compare
        ' it with stored dates by plain string equality, so both must use this format.
        dcProgram_Proc_Date = Format(Now(), "yyyyMMdd")
        dcProgram_Proc_Time = Format(Now(), "HHmmss")

        History_Module_Table_Sub_First_Initilaize()

        Dim strProc_Name As String
        Dim rcMax_Work_Area As Rectangle

        strProc_Name = Process.GetCurrentProcess.ProcessName
        dtProgram_Process_ID = Process.GetCurrentProcess.Id  '   プロセスIDを取得

        ' Waits while other processes with the same name exist, sleeping and counting down each
        ' pass. With a count of 3, this copy waits at most three sleep intervals. If two or more
        ' copies still run when the count reaches zero, this copy exits. The loop is skipped if
        ' the count starts at zero or below.
        While dtProgram_Process_Check > 0
            dtProgram_Process = Process.GetProcessesByName(strProc_Name).Length

            ' Fewer than two matches means only this process is running, so loading continues.
            If dtProgram_Process < 2 Then
                Exit While
            End If
            Threading.Thread.Sleep(dtProgram_Process_Sleep_Time)
            dtProgram_Process_Check = dtProgram_Process_Check - 1
            If dtProgram_Process_Check <= 0 AndAlso Process.GetProcessesByName(strProc_Name).Length >= 2 Then
                Application.Exit()
                Exit Sub
            End If
        End While

        ' Uses whatever colors are already loaded; they are applied again after the theme is
        ' chosen below.
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        Me.Text = "Access_History_Merge(" & dtProgram_Process_ID & ")"

        ' The working area leaves out the taskbar. Its width is used below to align the form to
        ' the right edge.
        rcMax_Work_Area = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea      '***'[レフトタスク バー] など、Windows Vista タスクバーで使用される領域を除く作業領域

        dcWindows_Maximized_Height = rcMax_Work_Area.Height
        dcWindows_Max_Height = dcWindows_Maximized_Height
        dcWindows_Maximized_Width = rcMax_Work_Area.Width
        dcWindows_Max_Width = dcWindows_Maximized_Width  '***

        ' Must run before the status check that follows, because that check reads the status this
        ' call sets.
        History_Module_Registry_Initilaize()

        ' Only "SETUP END" lets loading continue. Any other status exits before any registry
        ' counter is written.
        Select Case dcProgram_key_Status
            Case "SETUP END"
                dtHistory_Form_Init_Mode = "Registry"
            Case Else
                '   システム設定の初期処理（レジスト）失敗  （安全にシステムを停止する）
                Application.Exit()
                Exit Sub
        End Select

        '   アクセス履歴のマージ件数
        If dtOption_Merge_Date = dcProgram_Proc_Date Then
            dtOption_Merge_Proc_Count = dtOption_Merge_Proc_Count + 1
        Else
            dtOption_Merge_Date = dcProgram_Proc_Date
            dtOption_Merge_Proc_Count = 1
            '   アクセス履歴の集計ファイルクリア
            dtOption_Aggregate_Date = dcProgram_Proc_Date
            dtOption_Aggregate_File_No = 0
            '   アクセス履歴（溢れ）ファイルのクリア
            dtOption_Old_Master_Date = dcProgram_Proc_Date
            dtOption_Old_Master_File_No = 0
        End If
        '   アクセス履歴のマスターファイルの更新
        If dtOption_Sum_Master_Date <> dcProgram_Proc_Date Then
            dtOption_Sum_Master_Path = ""
            dtOption_Sum_Master_Date = dcProgram_Proc_Date
            dtOption_Sum_Master_Date_No = dtOption_Sum_Master_Date_No + 1
            dtOption_Sum_Master_File_No = 0
            dtOption_Sum_Master_Use_Entry = 0
        End If

        ' Saves the counters changed above so the next run sees them.
        History_Module_Registry_Sub_Count_Registry_Save()

        dcProgram_Msg_Version = "［Access History Merge］Process Version " & dcProgram_Version & " - " & dcProgram_Revision &
            " ( " & dcProgram_key_Version & " - " & dcProgram_key_Number &
            " " & dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & " ) "
        '   集計件数
        dcProgram_Msg_Version = dcProgram_Msg_Version & " [ " & Format(dtOption_Merge_Proc_Count, "000") & " ]"

        dcProgram_Home_Dir = Application.StartupPath   '   Application.StartupPath ホーム パスを取得

        ' A nonzero value forces the home directory to the startup folder.
        If dtOption_Select_119 <> 0 Then
            dtOption_Home_Dir = dcProgram_Home_Dir
        End If

        '   ホームディレクトリーの設定
        If dtOption_Home_Dir = "Nothing" Then
            '   システムの設定（レジストリー）未設定
            Application.Exit()
            Exit Sub
        Else
            If dtOption_Home_Dir <> dcProgram_Home_Dir Then
                dtOption_Home_Dir = dcProgram_Home_Dir
            End If
        End If

        dtWindows_File_UserProfile = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)   '   ユーザー設定の取得
        ' Takes the parent folder of the user profile and, next, that folder's drive root.
        dtWindows_File_User_Path = IO.Path.GetDirectoryName(dtWindows_File_UserProfile)   '   ユーザーフォルダーのパスを取得 
        dtWindows_File_Root_Path = System.IO.Path.GetPathRoot(dtWindows_File_User_Path)   '   ドライブのルートパスを取得

        ' Runs only after the home directory has been settled above.
        History_Module_Dir_Program_Dir_Proc()   '   プログラムの基本フォルダー設定処理
        History_Module_Dir_Test_Option_Set()

        History_Module_Log_BackUp()   '   ログバックアップ

        History_Short_Msg_Form.Show()
        '   History_Short_Msg_Form_Load（省略）
        '   本体フォームの作業領域
        dtHistory_Form_Top = 0                      '   開始点
        dtHistory_Form_Width = Me.Width             '   開始点
        ' The form is pinned to the top edge with a fixed height of 34, while its width keeps the
        ' designed value.
        Me.Height = 34
        dtHistory_Form_Height = Me.Height           '   開始点
        '   本体フォームの作業領域
        Select Case dtOption_Select_23              '   開始位置
            Case 1      '   右上
                dtHistory_Form_Left = dcWindows_Max_Width - dtHistory_Form_Width           '   開始点
                '   右下付加情報領域
                dtHistory_Form_Etc_Top = dtHistory_Form_Top + dtHistory_Form_Height
                dtHistory_Form_Etc_Left = dtHistory_Form_Left + History_Icon_Button.Width
            Case Else   '0:左上
                dtHistory_Form_Left = dtOption_Select_22 + dtOption_Select_21       '   開始点
                '   右下付加情報領域
                dtHistory_Form_Etc_Top = dtHistory_Form_Top + dtHistory_Form_Height
                dtHistory_Form_Etc_Left = dtHistory_Form_Left + History_Icon_Button.Width
        End Select

        Me.Top = dtHistory_Form_Top
        Me.Left = dtHistory_Form_Left

        ' Values from 0 to 5 pick the background color; any other value keeps the color loaded
        ' earlier.
        Select Case dtOption_Select_60
            Case 0  '   黒を基調
                dtOption_Color_Form_Color = Color.Black
            Case 1  '   暗い灰色を基調
                dtOption_Color_Form_Color = Color.DimGray
            Case 2  '   藍色がかった紫
                dtOption_Color_Form_Color = Color.Indigo
            Case 3  '   紺色
                dtOption_Color_Form_Color = Color.Navy
            Case 4  '   ペルーブラウン
                dtOption_Color_Form_Color = Color.Peru
            Case 5  '   鈍い青色がかった灰色
                dtOption_Color_Form_Color = Color.SlateGray
        End Select

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        History_Merge_Menu_Button.ForeColor = dtOption_Color_Menu_Button_Font
        History_Merge_Menu_Button.BackColor = dtOption_Color_Menu_Button

        ' Extension data must be read before the index is built from it.
        History_Module_Extension_Data_Read()   '   拡張子データー読み込み
        History_Module_Extension_Data_Index_Make()     '   拡張子インデックス作成

        '   フォームコントロール項目初期化
        Me.Visible = True
        Me.TopMost = True

        '   通知アイコン
        History_Merge_NotifyIcon.Visible = True

        '   フォーム表示項目初期化
        History_Merge_Menu_Button.Text = "【" & "アクセス履歴のマージ" & "】"

        ' "Start" is the first state handled by the timer tick.
        dtHistory_Form_Proc_Mode = "Start"  '   アクセス履歴のマージへ移行

        dtHistory_Folder_Proc_Entry = 0

        ' The first tick fires 200 ms after loading ends.
        History_Merge_Timer.Interval = 200
        History_Merge_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Clamps stored options to their allowed ranges, replacing out-of-range values with defaults.
    ''' For example, option 10 set to 50 is below 100 and becomes 100, and option 11 set to 0
    ''' becomes 60. For options 09, 20, 38 and 39, zero also counts as out of range.
    ''' </summary>
    Private Sub History_Form_Option_First_Setup()

        '*************   テスト値　暫定　　***********
        dtOption_Select_04 = 1  '   テスト値

        '   メイン メニュー自動隠し - 自動隠しまでの時間を記憶（秒数)
        If dtOption_Select_09 >= 5 And dtOption_Select_09 <= 50 Then
        Else
            dtOption_Select_09 = 10
        End If

        '   アクセス履歴抽出禁止ファイル最大桁数（100～300)
        If dtOption_Select_10 = 0 Then
            dtOption_Select_10 = 100
        Else
            If dtOption_Select_10 >= 100 And dtOption_Select_10 <= 300 Then
            Else
                dtOption_Select_10 = 100
            End If
        End If
        '   アクセス履歴抽出禁止ファイル時間 10～120（秒数)
        If dtOption_Select_11 = 0 Then
            dtOption_Select_11 = 60
        Else
            If dtOption_Select_11 >= 10 And dtOption_Select_11 <= 120 Then
            Else
                dtOption_Select_11 = 60
            End If
        End If

        '   アクセス履歴の抽出禁止ドライブ数 5～20
        If dtOption_Select_12 = 0 Then
            dtOption_Select_12 = 5
        Else
            If dtOption_Select_12 >= 5 And dtOption_Select_12 <= 20 Then
            Else
                dtOption_Select_12 = 5
            End If
        End If

        '   Access_History_Mnu_Viewの表示禁止時間 2～30（秒数)
        If dtOption_Select_20 >= 2 And dtOption_Select_20 <= 30 Then
        Else
            dtOption_Select_20 = 5
        End If

        ' Also sets the right-side start point 949, 1049 or 1149 pixels back from the work-area
        ' width. An unknown value resets the option to 0 and uses 949.
        Select Case dtOption_Select_26  '   短縮メッセージの表示時間（秒数)
            Case 0
                dtHistory_Form_Right_Point = dcWindows_Maximized_Width - 949   '   表示開始点（右上）
            Case 1
                dtHistory_Form_Right_Point = dcWindows_Maximized_Width - 1049   '   表示開始点（右上）
            Case 2
                dtHistory_Form_Right_Point = dcWindows_Maximized_Width - 1149   '   表示開始点（右上）
            Case Else
                dtOption_Select_26 = 0
                dtHistory_Form_Right_Point = dcWindows_Maximized_Width - 949   '   表示開始点（右上）
        End Select

        '   アクセス履歴の抽出処理時間 30～300 (秒数)
        If dtOption_Select_38 >= 30 And dtOption_Select_38 <= 300 Then
        Else
            dtOption_Select_38 = 60
        End If

        '   アクセス履歴の集計処理時間 5～60 (秒数)
        If dtOption_Select_39 >= 5 And dtOption_Select_39 <= 60 Then
        Else
            dtOption_Select_39 = 10
        End If

    End Sub

    Private Sub History_Form_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Hides the tray icon so it does not stay behind after the form closes.
        History_Merge_NotifyIcon.Visible = False

    End Sub

    ''' <summary>
    ''' Each tick turns the timer off first, so a long merge step cannot overlap the next tick.
    ''' Every branch except "Term" turns it back on after choosing the next state and interval.
    ''' "Term" leaves it off and ends the program.
    ''' </summary>
    Private Sub History_Proc_Timer_Tick(sender As Object, e As EventArgs) Handles History_Merge_Timer.Tick

        History_Merge_Timer.Enabled = False

        Select Case dtHistory_Form_Proc_Mode

            Case "Start"    '   アクセス履歴のマージ開始

                dcLog_Save_Title = "Access_History_Merge Start"
                dcLog_Save_Log = "Home_Path ： " & dcProgram_Home_Dir
                History_Module_Log_Data_Save()
                '   アクセス履歴ファイルの確認
                History_Module_History_Folder_Old_New_Select()
                If dtHistory_Folder_Use_Entry > 0 Then
                    dtHistory_Folder_Select_Entry = dtHistory_Folder_Use_Entry
                    dtHistory_Folder_Proc_Entry = 0
                    dtHistory_Folder_Select_Entry = dtHistory_Folder_Use_Entry

                    History_Merge_Menu_Button.Text = "【" & "アクセス履歴のマージ" & "】アクセス履歴抽出ファイル ： " & dtHistory_Folder_Select_Entry
                    dtHistory_Form_Proc_Mode = "History"   '   アクセス履歴のマージへ移行
                    ' Save initialization runs only when moving from "Start" into "History".
                    History_Module_History_Data_Save_Initilaize()
                    History_Merge_Timer.Interval = 500
                Else
                    '   アクセス履歴（溢れ）ファイルの確認
                    History_Module_History_Old_Folder_Old_New_Select()
                    If dtHistory_Folder_Use_Entry > 0 Then
                        dtHistory_Folder_Select_Entry = dtHistory_Folder_Use_Entry
                        dtHistory_Folder_Proc_Entry = 0

                        History_Merge_Menu_Button.Text = "【" & "アクセス履歴のマージ" & "】アクセス履歴(溢れ) ファイル ： " & dtHistory_Folder_Select_Entry

                        dcLog_Save_Title = "Access_History_Merge ： Old_Master"
                        dcLog_Save_Log = "Old_Master Entry ： " & dtHistory_Folder_Use_Entry
                        History_Module_Log_Data_Save()

                        dtHistory_Form_Proc_Mode = "Old"   '   アクセス履歴（溢れ）のマージへ移行
                        History_Merge_Timer.Interval = 500
                    Else
                        '   アクセス履歴のマージの終了処理
                        History_Merge_Menu_Button.Text = "【" & "アクセス履歴のマージ終了" & "】"

                        dtHistory_Form_Proc_Mode = "Term"   '   アクセス履歴のマージ終了へ移行
                        History_Merge_Timer.Interval = 500
                    End If
                End If

                '   タイマーの起動
                History_Merge_Timer.Enabled = True

            Case "History"  '   アクセス履歴のマージの処理

                '   アクセス履歴のファイルのフォルダー選択
                History_Module_History_Folder_Old_New_Select()
                ' Each tick rescans the folder and merges only the first listed file, so this
                ' state repeats while the scan still reports files.
                If dtHistory_Folder_Use_Entry > 0 Then
                    dtHistory_Folder_Select_Entry = dtHistory_Folder_Use_Entry
                    dtHistory_Folder_Read = dtHistory_Folder(0)      '   読み込みファイル

                    '   アクセス履歴のマージ処理
                    History_Module_History_File_Marge_Proc()

                    '   マスターファイルへのマージ
                    If dtHistory_Data_Use_Entry >= dtHistory_Data_Use_Max_Entry Then

                        History_Module_Master_File_Marge_Proc()

                    End If

                    dtHistory_Folder_Proc_Entry = dtHistory_Folder_Proc_Entry + 1
                    History_Merge_Menu_Button.Text = "【" & "アクセス履歴のマージ" & "】アクセス履歴抽出ファイル ： " & dtHistory_Folder_Proc_Entry & " / " & dtHistory_Folder_Select_Entry

                    dtHistory_Form_Proc_Mode = "History"   '   アクセス履歴のマージへ移行
                    History_Merge_Timer.Interval = 500
                    Me.TopMost = True

                Else
                    '   マスターファイルへのマージ
                    If dtHistory_Data_Use_Entry > 0 Then

                        History_Module_Master_File_Marge_Proc()

                    End If
                    '   アクセス履歴（溢れ）ファイルの確認
                    History_Module_History_Old_Folder_Old_New_Select()
                    If dtHistory_Folder_Use_Entry > 0 Then
                        dtHistory_Folder_Select_Entry = dtHistory_Folder_Use_Entry
                        dtHistory_Folder_Proc_Entry = 0

                        History_Merge_Menu_Button.Text = "【" & "アクセス履歴のマージ" & "】アクセス履歴(溢れ) ファイル ： " & dtHistory_Folder_Select_Entry

                        dtHistory_Form_Proc_Mode = "Old"   '   アクセス履歴（溢れ）のマージへ移行
                        History_Merge_Timer.Interval = 500
                    Else
                        '   アクセス履歴のマージの終了処理
                        dtHistory_Form_Proc_Mode = "Term"   '   アクセス履歴のマージ終了へ移行
                        History_Merge_Timer.Interval = 500
                    End If
                End If
                '   タイマーの起動
                History_Merge_Timer.Enabled = True
                Me.TopMost = True

            Case "Old"      '   アクセス履歴（溢れ）のマージ処理

                '   アクセス履歴（溢れ）のフォルダー選択
                History_Module_History_Old_Folder_Old_New_Select()
                ' Overflow files are processed one per tick at 300 ms intervals until the scan
                ' finds none.
                If dtHistory_Folder_Use_Entry > 0 Then
                    '   アクセス履歴のマージ処理
                    Call History_Module_Master_Data_Summarize_Control()

                    dtHistory_Folder_Proc_Entry = dtHistory_Folder_Proc_Entry + 1

                    dtHistory_Form_Proc_Mode = "Old"   '   アクセス履歴（溢れ）のマージへ移行
                    History_Merge_Timer.Interval = 300

                Else
                    '   アクセス履歴のマージの終了処理
                    History_Merge_Menu_Button.Text = "【" & "アクセス履歴のマージ終了" & "】"

                    dtHistory_Form_Proc_Mode = "Term"   '   アクセス履歴のマージ終了へ移行
                    History_Merge_Timer.Interval = 300
                End If
                '   タイマーの起動
                History_Merge_Timer.Enabled = True
                Me.TopMost = True

            Case "Term"     '   アクセス履歴のマージ終了処理

                ' Only the value 1 launches the aggregate program before shutdown.
                Select Case dtOption_Select_16
                    Case 1  '   アクセス履歴の集計処理の起動
                        Call History_Proc_History_Data_Aggregate_Proc()
                End Select

                dcLog_Save_Title = "Access_History_Merge Ended"
                dcLog_Save_Log = "Home_Path ： " & dcProgram_Home_Dir
                History_Module_Log_Data_Save()

                ' Ends the program; the timer is not turned back on in this state.
                Call History_Aggregate_Menu_Term()

        End Select

    End Sub

    ''' <summary>
    ''' Scans for files waiting to be aggregated. If any exist, it starts the aggregate executable
    ''' from the home directory with the quoted argument "Aggregate".
    ''' </summary>
    Private Sub History_Proc_History_Data_Aggregate_Proc()    '   アクセス履歴の集計処理の起動

        Dim proc As New System.Diagnostics.Process

        History_Module_History_Folder_Aggregate_Select()

        '   Access_History_Aggregate の起動
        If dtHistory_Folder_Use_Entry > 0 Then
            Try
                System.Diagnostics.Process.Start(IO.Path.Combine(dcProgram_Home_Dir, dcProgram_Histry_Aggregate), """" & "Aggregate" & """")
                History_Merge_Menu_Button.Text = "*I " & "アクセス履歴集計を起動"

            Catch ex As Exception
                '   短縮起動メッセージ
                dtShort_Mag_Top = dtHistory_Form_Etc_Top
                dtShort_Msg_Left = dtHistory_Form_Etc_Left
                dtShort_Msg_Width = 350
                ' Chr(13) & Chr(10) splits the warning into two lines.
                dtShort_Mag = "*W " & "アクセス履歴の集計" & Chr(13) & Chr(10)
                dtShort_Mag = dtShort_Mag & "登録されたアクセス履歴の集計にアクセスできません。"
                History_Short_Msg()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Writes the log and closes the short message form. It then saves the counters, waits one
    ''' second, hides the tray icon and exits. Both the "Term" state and a tray double-click end
    ''' here.
    ''' </summary>
    Private Sub History_Aggregate_Menu_Term()

        '   ログの出力
        History_Module_Log_Data_Output()

        '   短縮起動メッセージ終了
        History_Short_Msg_Form.History_Short_Msg_Form_Close()

        History_Module_Registry_Sub_Count_Registry_Save()

        Threading.Thread.Sleep(1000)

        'NotifyIcon終了
        History_Merge_NotifyIcon.Visible = False
        Application.Exit()    '   プログラムの終了
    End Sub

    Private Sub History_Short_Msg() '   短縮起動メッセージ画面起動

        History_Short_Msg_Form.History_Short_Msg_Control()

    End Sub

    Private Sub History_NotifyIcon_Click(sender As Object, e As EventArgs) Handles History_Merge_NotifyIcon.Click
        '   フォーム表示
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' Restores the form as a borderless bar at its saved size and position and brings it to
        ' the front. The extra-info top is recomputed from the same values.
        Me.Height = dtHistory_Form_Height
        Me.Width = dtHistory_Form_Width
        Me.Top = dtHistory_Form_Top
        Me.Left = dtHistory_Form_Left

        '   右下付加情報領域
        dtHistory_Form_Etc_Top = dtHistory_Form_Top + dtHistory_Form_Height

        Me.Visible = True
        Me.TopMost = True

    End Sub

    Private Sub History_NotifyIcon_DoubleClick(sender As Object, e As EventArgs) Handles History_Merge_NotifyIcon.DoubleClick

        '終了処理
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' Restores the form the same way as a single click, then shuts the program down at once
        ' through the common exit routine.
        Me.Height = dtHistory_Form_Height
        Me.Width = dtHistory_Form_Width
        Me.Top = dtHistory_Form_Top
        Me.Left = dtHistory_Form_Left
        '   右下付加情報領域
        dtHistory_Form_Etc_Top = dtHistory_Form_Top + dtHistory_Form_Height

        '   フォーム表示
        Me.Visible = True

        Call History_Aggregate_Menu_Term()

    End Sub

    Private Sub History_Process_Kill_Proc()

        ' Kills every running process with either name; an empty result array means nothing is
        ' done.
        Dim procsView() As Process = Process.GetProcessesByName("Access_History_View")
        Dim procsMenu() As Process = Process.GetProcessesByName("Access_History_Menu")

        Dim p As Process

        For Each p In procsView
            p.Kill()
        Next
        For Each p In procsMenu
            p.Kill()
        Next

    End Sub

    ''' <summary>
    ''' Sets the check flag to "Index" when at least one process named Access_History_Aggregate is
    ''' running, and to an empty string otherwise.
    ''' </summary>
    Private Sub History_Form_Index_Process_Check()  '   インデックスの起動状態

        Dim procsTemn() As Process = Process.GetProcessesByName("Access_History_Aggregate")
        dcProgram_Histry_Index_Check = ""
        Dim p As Process
        Dim wRec As Short = 0
        For Each p In procsTemn
            wRec = wRec + 1
        Next
        If wRec > 0 Then
            dcProgram_Histry_Index_Check = "Index"
        Else
            dcProgram_Histry_Index_Check = ""
        End If

    End Sub

    Private Sub History_Procexx_History_Exited(sender As Object, e As EventArgs)

        ' Clears the index process flag when the handler runs.
        dtHistory_Form_Index_Proc = ""

    End Sub

End Class
