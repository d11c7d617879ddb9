''' <summary>
''' Runs a single-instance window that reads registry settings, prepares its working folders and
''' then performs a monthly aggregation of access-history data, exiting by itself when done. The
''' Load handler does all setup in a fixed order and ends by setting the mode to "Start" and
''' enabling a 200 ms timer. Each tick runs one stage chosen by dtHistory_Aggregate_Form_Mode, going
''' Start, Proc, Ended, Term, or Start then Non_Data when no folders are found. All state is held in
''' shared variables such as the dc and dt fields set here and by the called modules. The Term and
''' Non_Data stages write a closing log, wait, hide the tray icon and exit, and clicking the tray
''' icon exits at any stage.
''' </summary>
Public Class History_Aggregate_Form
    ' History_Aggregate_Form　Process Routine

    <STAThread()>
    Public Shared Sub Main()
        ' The default form instance from My.Forms is run, so its Load handler is where all startup
        ' work begins, and the message loop lasts until Application.Exit is called.
        System.Windows.Forms.Application.Run(My.Forms.History_Aggregate_Form)
    End Sub

    Private Sub History_Aggregate_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '  History_Form_Initilaize
        Dim dtDate_Time As Date = Date.Now
        dtHistory_Aggregate_Form_Init_Mode = "Init"
        Call History_Module_Table_Sub_First_Initilaize()
        dcProgram_Msg_Title = "［Access History Aggregate］Process Version " & dcProgram_Version & " - " & dcProgram_Revision & _
            " ( " & dcProgram_key_Version & " - " & dcProgram_key_Number & " ) "

        '　Programが起動されている数を取得
        Dim dcProgram_Name As String = System.Diagnostics.Process.GetCurrentProcess.ProcessName
        ' GetProcessesByName counts every running process with this executable name, this one
        ' included, so a second launch sees 2 and leaves at once; only a count of exactly 1 goes
        ' on.
        dtProgram_Process_ID = System.Diagnostics.Process.GetCurrentProcess.Id
        dtProgram_Process = System.Diagnostics.Process.GetProcessesByName(dcProgram_Name).Length
        '   数が１で無ければ起動をしない。
        If dtProgram_Process >= 1 And dtProgram_Process < 2 Then
            ' 処理なし
        Else
            ' プログラムの終了
            System.Windows.Forms.Application.Exit()
            ' Application.Exit does not stop the method that calls it, so Exit Sub is needed to
            ' keep the rest of Load from running.
            Exit Sub
        End If

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.Text = "Access_History_Aggregate(" & dtProgram_Process_ID & ")"

        ' WorkingArea leaves out the taskbar, and its width is used later to put the form against
        ' the right edge.
        Dim screenSize As Rectangle = Screen.PrimaryScreen.WorkingArea
        dcWindows_Maximized_Height = screenSize.Height
        dcWindows_Max_Height = dcWindows_Maximized_Height
        dcWindows_Maximized_Width = screenSize.Width
        dcWindows_Max_Width = dcWindows_Maximized_Width

        Call History_Module_Registry_Process.History_Module_Registry_Initilaize()
        ' Startup goes on only when the registry step has left the status "SETUP END"; any other
        ' value ends the program.
        Select Case dcProgram_key_Status
            Case ("SETUP END")
                dtHistory_Aggregate_Form_Init_Mode = "Registry"
            Case Else
                ' アプリケーションの終了
                System.Windows.Forms.Application.Exit()
                Exit Sub
        End Select

        ' The form stays hidden while the remaining setup runs and is shown again just before the
        ' timer starts.
        Me.Visible = False

        ' Gives an eight-digit year-month-day string for each date and a six-digit 24-hour time
        ' string, each from its own call to Now.
        dcProgram_Proc_Date = Format(Now, "yyyyMMdd")
        dcProgram_Now_Date = Format(Now, "yyyyMMdd")
        dcProgram_Now_Time = Format(Now, "HHmmss")

        dtHistory_Aggregate_Form_Init_Mode = "Registry"
        dcProgram_Home_Dir = System.Windows.Forms.Application.StartupPath
        '
        If dtOption_Home_Dir = "Nothing" Then
            ' アプリケーションの終了
            System.Windows.Forms.Application.Exit()
            Exit Sub
        End If

        ' The option home directory is replaced by the startup path whenever the two differ, so
        ' later code always works under the executable's folder.
        If dtOption_Home_Dir = dcProgram_Home_Dir Then
        Else
            dtOption_Home_Dir = dcProgram_Home_Dir
        End If

        Call History_Aggregate_Initilaize_File_Path()
        ' The folders must exist before the log backup runs.
        Call History_View_Module_Log_Process.History_Aggregate_Module_Log_BackUp()

        History_Short_Msg_Form.Show()

        dtHistory_Aggregate_Form_Visible = "S"

        ' Values 0 to 5 pick a fixed background color; any other value keeps the color already
        ' set.
        Select Case dtOption_Select_60
            Case (0)
                dtOption_Color_Form_Color = Color.Black
            Case (1)
                dtOption_Color_Form_Color = Color.DimGray
            Case (2)
                dtOption_Color_Form_Color = Color.Indigo
            Case (3)
                dtOption_Color_Form_Color = Color.Navy
            Case (4)
                dtOption_Color_Form_Color = Color.Peru
            Case (5)
                dtOption_Color_Form_Color = Color.SlateGray
        End Select

        ' The colors are applied again because the Select above may have changed the background
        ' color.
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        History_Aggregate_Message_Button.ForeColor = dtOption_Color_Menu_Button_Font
        History_Aggregate_Message_Button.BackColor = dtOption_Color_Menu_Button

        Me.Top = 0
        Me.Left = dtHistory_Form_Width
        Me.Height = History_Aggregate_Left_Panel.Height
        Me.Width = History_Aggregate_Left_Panel.Width
        ' The message position is just below the left panel and to the right of the image button's
        ' width.
        dtHistory_Aggregate_Form_Msg_Top = Me.Top + History_Aggregate_Left_Panel.Height
        dtHistory_Aggregate_Form_Msg_Left = Me.Left + History_Aggregate_Image_Button.Width

        ' Command Line Start Argument
        Dim args As String() = System.Environment.GetCommandLineArgs
        ' GetCommandLineArgs puts the program path first, so entry 1 holds the path and entries 2
        ' to 4 hold the first three user arguments; any further arguments are ignored.
        dcCommand_Entry = (0)
        For Each dcCommand_Args As String In args
            dcCommand_Entry = dcCommand_Entry + 1
            Select Case dcCommand_Entry
                Case (1)
                    dcCommand_Cmmand_001 = dcCommand_Args
                Case (2)
                    dcCommand_Cmmand_002 = dcCommand_Args
                Case (3)
                    dcCommand_Cmmand_003 = dcCommand_Args
                Case (4)
                    dcCommand_Cmmand_004 = dcCommand_Args
            End Select
        Next

        ' Both branches give "Aggregate", so the menu is the same whatever the second argument
        ' holds.
        Select Case dcCommand_Cmmand_002
            Case ("Aggregate")
                dtHistory_Aggregate_Form_Menu = "Aggregate"
            Case Else
                dtHistory_Aggregate_Form_Menu = "Aggregate"
        End Select

        dcLog_Save_Title = "History_Aggregate Start"
        dcLog_Save_Log = "Home_Path ： " & dcProgram_Home_Dir &
                " , Menu ： " & dtHistory_Aggregate_Form_Menu
        Call History_View_Module_Log_Process.History_View_Module_Log_Data_Save()

        ' Command Start Argument Display
        Select Case dtOption_Select_117
            Case (1)
                dcLog_Save_Title = "History_Aggregate Command"
                dcLog_Save_Log = dcCommand_Cmmand_001 &
                    ",Menu  :  " & dcCommand_Cmmand_002 &
                    ",Cmmand  :  " & dcCommand_Cmmand_003
                Call History_View_Module_Log_Process.History_View_Module_Log_Data_Save()

        End Select

        Select Case dtHistory_Aggregate_Form_Menu
            Case ("Aggregate")
                Me.Width = History_Aggregate_Left_Panel.Width
                Me.Height = History_Aggregate_Left_Panel.Height
                Me.Top = (0)
                ' Puts the form against the right edge: for a working area 1920 wide and a panel
                ' 400 wide, Left is 1520.
                Me.Left = dcWindows_Max_Width - Me.Width
                dtHistory_Aggregate_Form_Msg_Top = Me.Top + History_Aggregate_Left_Panel.Height
                dtHistory_Aggregate_Form_Msg_Left = Me.Left + History_Aggregate_Image_Button.Width

        End Select

        History_Aggregate_NotifyIcon.Visible = True

        Me.Visible = True
        ' Setting TopMost on and then off brings the form to the front once without keeping it
        ' above other windows.
        Me.TopMost = True
        Me.TopMost = False

        dtHistory_Aggregate_Form_Mode = "Start"
        History_Aggregate_Menu_Timer.Interval = 200
        History_Aggregate_Menu_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' For a profile folder under C:\Users, the user path is C:\Users and the root path is C:\.
    ''' </summary>
    Private Sub History_Aggregate_Initilaize_File_Path()
        dtWindows_File_UserProfile = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        dtWindows_File_User_Path = System.IO.Path.GetDirectoryName(dtWindows_File_UserProfile)
        dtWindows_File_Root_Path = System.IO.Path.GetPathRoot(dtWindows_File_User_Path)

        ' Home directory and subfolder are joined with no separator added, so any separator must
        ' come from the subfolder value.
        dcProgram_Proc_File_Dir = dcProgram_Home_Dir & dcProgram_Proc_Dir
        If System.IO.Directory.Exists(dcProgram_Proc_File_Dir) Then
        Else
            System.IO.Directory.CreateDirectory(dcProgram_Proc_File_Dir)
        End If
        ' Runs after the Proc folder exists, because it looks for flag files in that folder.
        Call History_Form_Test_Option_Set()

        dcProgram_Temp_File_Dir = dcProgram_Home_Dir & dcProgram_Temp_Dir
        If System.IO.Directory.Exists(dcProgram_Temp_File_Dir) Then
        Else
            System.IO.Directory.CreateDirectory(dcProgram_Temp_File_Dir)
        End If

        dcProgram_History_File_Dir = dcProgram_Home_Dir & dcProgram_History_Dir
        If System.IO.Directory.Exists(dcProgram_History_File_Dir) Then
        Else
            System.IO.Directory.CreateDirectory(dcProgram_History_File_Dir)
        End If

    End Sub

    Private Sub History_View_Hdr_Message_Make()

    End Sub

    ''' <summary>
    ''' Each option from 100 to 118 is set to 1 when a file of the same name ending in .txt is in
    ''' the Proc folder; file contents are not read, and a missing file leaves the value as it was
    ''' rather than setting it to 0.
    ''' </summary>
    Private Sub History_Form_Test_Option_Set()

        Dim dtProc_File As String

        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_100.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_100 = (1)
        End If

        ' dtOption_Select_101
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_101.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_101 = (1)
        End If

        ' dtOption_Select_102
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_102.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_102 = (1)
        End If

        ' dtOption_Select_103
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_103.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_103 = (1)
        End If

        ' dtOption_Select_104
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_104.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_104 = (1)
        End If

        ' dtOption_Select_105
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_105.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_105 = (1)
        End If

        ' dtOption_Select_106
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_106.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_106 = (1)
        End If

        ' dtOption_Select_107
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_107.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_107 = (1)
        End If

        ' dtOption_Select_108
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_108.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_108 = (1)
        End If

        ' dtOption_Select_109
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_109.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_109 = (1)
        End If

        ' dtOption_Select_110
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_110.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_110 = (1)
        End If

        ' dtOption_Select_111
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_111.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_111 = (1)
        End If

        ' dtOption_Select_112
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_112.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_112 = (1)
        End If

        ' dtOption_Select_113
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_113.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_113 = (1)
        End If

        ' dtOption_Select_114
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_114.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_114 = (1)
        End If

        ' dtOption_Select_115
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_115.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_115 = (1)
        End If

        ' dtOption_Select_116
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_116.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_116 = (1)
        End If

        ' dtOption_Select_117
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_117.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_117 = (1)
        End If

        ' dtOption_Select_118
        dtProc_File = dcProgram_Proc_File_Dir & "\" & "dtOption_Select_118.txt"
        If My.Computer.FileSystem.FileExists(dtProc_File) Then
            dtOption_Select_118 = (1)
        End If

    End Sub

    ''' <summary>
    ''' A single click on the tray icon ends the program at whatever stage it is in, with no closing
    ''' log written.
    ''' </summary>
    Private Sub History_Aggregate_NotifyIcon_Click(sender As Object, e As EventArgs) Handles History_Aggregate_NotifyIcon.Click
        ' アイコンがクリックされた時の処理
        Me.Visible = True
        ' アプリケーションの終了
        System.Windows.Forms.Application.Exit()
    End Sub

    ''' <summary>
    ''' A double click behaves the same as a single click.
    ''' </summary>
    Private Sub History_Aggregate_NotifyIcon_DoubleClick(sender As Object, e As EventArgs) Handles History_Aggregate_NotifyIcon.DoubleClick
        ' アイコンがdoubleクリックされた時に処理
        ' アプリケーションの終了
        Me.Visible = True
        System.Windows.Forms.Application.Exit()
        Exit Sub
    End Sub

    Private Sub History_Aggregate_Menu_Timer_Tick(sender As Object, e As EventArgs) Handles History_Aggregate_Menu_Timer.Tick
        ' The timer is stopped first so a slow stage cannot start again before it finishes; it is
        ' restarted at the end unless a final stage left through Exit Sub.
        History_Aggregate_Menu_Timer.Enabled = False
        Select Case dtHistory_Aggregate_Form_Mode
            Case ("Start")
                ' The folder listing sets dtHistory_Folder_Use_Entry; a count of zero means there
                ' is nothing to aggregate and leads to the Non_Data stage.
                Call History_Aggregate_Module_Folder.History_Aggregate_Module_Folder_List_History_Aggregate()

                If dtHistory_Folder_Use_Entry > 0 Then
                    History_Aggregate_Message_Button.Text = "【アクセス履歴の月次集計中】"
                    dtHistory_Aggregate_Form_Mode = "Proc"
                Else
                    History_Aggregate_Message_Button.Text = "【アクセス履の歴集計データなし】"
                    ' Sleep blocks the UI thread for two seconds before the next stage.
                    Threading.Thread.Sleep(2000)
                    dtHistory_Aggregate_Form_Mode = "Non_Data"
                End If

            Case ("Proc")
                ' The master area is set to "Data" before the history build call.
                dcProgram_History_Master_Area = "Data"
                Call History_View_Module_History.History_Aggregate_Module_History_Data_Make()

                ' Ended runs on the next tick, where the totals message is set.
                dtHistory_Aggregate_Form_Mode = "Ended"
            Case ("Ended")
                dtHistory_Aggregate_Form_Mode = "Term"
                ' The format "###,##0" adds group separators and keeps at least one digit: 12345
                ' shows as "12,345" and 0 as "0".
                History_Aggregate_Message_Button.Text = "【アクセス履歴の月次集計終了】" & vbCrLf &
                    "Aggregate File ： " & Format((dtHistory_Folder_Use_Entry), "###,##0") &
                    "   Aggregate Entry ： " & Format((dtHistory_Aggregate_Master_Entry), "###,##0")
                System.Threading.Thread.Sleep(2000)

            ' Term writes the closing log with both counts and then shuts down; Exit Sub skips
            ' restarting the timer, so no further tick runs.
            Case ("Term")
                dcLog_Save_Title = "History_Aggregate Ended"
                dcLog_Save_Log = "Home_Path ： " & dcProgram_Home_Dir & " , Aggregate File ： " & Format((dtHistory_Folder_Use_Entry), "###,##0") &
                    "  History Entry ： " & Format((dtHistory_Aggregate_Master_Entry), "###,##0")
                Call History_View_Module_Log_Process.History_View_Module_Log_Data_Save()
                Call History_Aggregate_Menu_Term()
                Exit Sub

            ' Non_Data takes the same shutdown path as Term but logs that there was no data.
            Case "Non_Data"
                dcLog_Save_Title = "History_Aggregate Ended"
                dcLog_Save_Log = "Home_Path ： " & dcProgram_Home_Dir & " , アクセス履歴の集計データなし"
                Call History_View_Module_Log_Process.History_View_Module_Log_Data_Save()
                Call History_Aggregate_Menu_Term()
                Exit Sub
        End Select

        History_Aggregate_Menu_Timer.Interval = 200
        History_Aggregate_Menu_Timer.Enabled = True

    End Sub

    ''' <summary>
    ''' Shutdown outputs the log, waits five seconds on the UI thread, hides the tray icon and
    ''' exits.
    ''' </summary>
    Private Sub History_Aggregate_Menu_Term()

        Call History_View_Module_Log_Process.History_View_Module_Log_Data_Output()

        ' 　メッセージの表示
        System.Threading.Thread.Sleep(5000)

        ' The icon is hidden before exiting so it is removed from the notification area.
        History_Aggregate_NotifyIcon.Visible = False

        ' プログラムの終了
        System.Windows.Forms.Application.Exit()

    End Sub

End Class
