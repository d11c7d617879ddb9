' Sets up the access-history viewer window at startup and arranges its layout, icons, working
' folders and header text. The Load handler runs a fixed sequence: single-instance check, registry
' read and setup-status check, folder creation, log backup, icon tables, sizing from the primary
' screen, colors, command-line menu choice and start logging. Only then does it show the form.
' State passes through shared dt and dc prefixed variables that the called routines read and
' write. Paths must be set before the log backup and log saves, and the menu must be chosen before
' the header text is built.
Imports System.IO

Partial Public Class History_View_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup stops early in three cases: a second instance, a setup status other than "SETUP
    ''' END", or a home folder left as "Nothing". Each case shows a message, calls Application.Exit
    ''' and leaves with Exit Sub, so nothing after it runs.
    ''' </summary>
    Private Sub History_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' ***** Form Load Date Time ( Start Time ) *****
        Dim StartTime As DateTime = DateTime.Now
        dtHistory_View_Form_Init_Mode = "Init"

        ' ***** Data Module Initilaize *****
        History_Module_Table_Sub_First_Initilaize()

        ' ***** Title Message Make *****
        dcProgram_Msg_Title = "［Access History View］" &
                            "Process Version " & dcProgram_Version & " - " &
                            dcProgram_Revision & " ( " & dcProgram_key_Version & " - " &
                            dcProgram_key_Number & " ) "

        ' ***** Don't Start Multi Startup *****
        Dim strProcessName As String = System.Diagnostics.Process.GetCurrentProcess().ProcessName
        ' GetProcessesByName counts every process with this executable name, including this one,
        ' so only a count of exactly 1 lets startup go on; with two copies running the count is 2
        ' and the Else branch exits.
        dtProgram_Process_ID = Process.GetCurrentProcess.Id
        dtProgram_Process = Process.GetProcessesByName(strProcessName).Length
        If dtProgram_Process >= 1 And dtProgram_Process < 2 Then
            ' ***** Stay Process *****
        Else
            ' ***** Close Process *****
            History_Message_Folder_Error()
            Application.Exit()
            Exit Sub
        End If

        ' ***** Form Color Chnge *****
        ForeColor = dtOption_Color_Form_Font
        ' These colors are applied from the values loaded so far and applied again after option 60
        ' picks the background.
        BackColor = dtOption_Color_Form_Color

        ' ***** Form Title Message Set *****
        Me.Text = "Access_History_View" & "(" & dtProgram_Process_ID & ")"

        ' ***** Screen Size Get ( Max Width  - Max Height ) *****
        Dim rect As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        ' WorkingArea leaves out the taskbar, so these maxima are the usable screen area, not the
        ' full resolution.
        dcWindows_Maximized_Height = CInt(rect.Height())
        dcWindows_Max_Height = dcWindows_Maximized_Height
        dcWindows_Maximized_Width = CInt(rect.Width())
        dcWindows_Max_Width = dcWindows_Maximized_Width

        ' ***** Registry Initilaize *****
        History_Module_Registry_Initilaize()

        ' ***** My Setting = Status Complite *****
        Select Case dcProgram_key_Status
            ' Only this exact status string continues; any other value, including an empty one, is
            ' treated as an unfinished setup.
            Case "SETUP END"
                ' ***** Master Read *****
                dtHistory_View_Form_Init_Mode = "Registry"
            Case Else
                ' ***** Close Process *****
                History_Message_Non_Setup()
                Application.Exit()
                Exit Sub
        End Select

        ' ***** Form Visuable = False *****
        Me.Visible = False

        ' ***** Set Date Time  *****
        dcProgram_Proc_Date = Format(Now, "yyyyMMdd")
        ' Eight-digit year-month-day and six-digit hour-minute-second strings, with no separators.
        dcProgram_Now_Date = Format(Now, "yyyyMMdd")
        dcProgram_Now_Time = Format(Now, "HHmmss")

        ' ***** Master Read *****
        dtHistory_View_Form_Init_Mode = "Registry"

        ' ***** Home Folder Setting *****
        dcProgram_Home_Dir = Application.StartupPath

        ' "Nothing" here is a literal sentinel string stored as the option, not the VB Nothing
        ' value.
        If dtOption_Home_Dir = "Nothing" Then
            ' ***** Close Process *****
            History_Message_Non_Setup()
            Application.Exit()
            Exit Sub
        Else
            ' A stored home folder that differs from the startup path is replaced, so the program
            ' always works from its own folder.
            If dtOption_Home_Dir = dcProgram_Home_Dir Then
            Else
                dtOption_Home_Dir = dcProgram_Home_Dir
            End If
        End If

        ' ***** Set File Path *****
        History_View_Initilaize_File_Path()

        ' ***** Log File BackUp *****
        History_Aggregate_Module_Log_BackUp()

        ' ***** Init Short Message Form Show *****
        History_Short_Msg_Form.Show()

        ' ***** Master Delete Process *****
        History_View_Module_History_View_Master_Delete()

        ' ***** Icon Data Make *****
        History_Icon_List_Make()

        ' ***** History View Form Position *****
        dtHistory_View_Form_Top = dtHistory_Form_Top + dtHistory_Form_Height
        ' The view form sits just below the other history form and starts at that form's width.
        ' Its normal size is the working area minus that form's height plus 100 and its width plus
        ' 200; for example, a 1040-high area and a 200-high form give 740.
        dtHistory_View_Form_Left = dtHistory_Form_Width
        dtHistory_View_Form_Height = dcWindows_Max_Height
        dtHistory_View_Form_Nomal_Height = dcWindows_Max_Height - (dtHistory_Form_Height + 100)
        dtHistory_View_Form_Nomal_Width = dcWindows_Max_Width - (dtHistory_Form_Width + 200)
        dtHistory_View_Form_Msg_Top = dtHistory_View_Form_Top + History_Icon_Button.Height
        dtHistory_View_Form_Msg_Left = dtHistory_View_Form_Left + History_Icon_Button.Width

        dtHistory_View_Form_Visible = "N"c
        History_View_Shrink_Button.Text = "最大"
        ' Counts the grid lines that fit at 21 pixels per line after the header panel plus 28
        ' pixels; for example (740 - (40 + 28)) / 21 = 32. CInt rounds the result rather than
        ' truncating it.
        dtHistory_View_Fome_Shrink_Line = CInt((dtHistory_View_Form_Nomal_Height - (History_View_HDR_Panel.Height + 28)) / 21)

        Me.Top = dtHistory_View_Form_Top
        Me.Left = dtHistory_View_Form_Left
        Me.Height = dtHistory_View_Form_Nomal_Height
        Me.Width = dtHistory_View_Form_Nomal_Width

        ' ***** Path Control Max Position *****
        dtHistory_View_Path_Max_Width = dcWindows_Max_Width - dtHistory_View_Form_Nomal_Width + dtHistory_View_Path_Shrink_Width

        ' ***** Left Menu Background Color *****
        Select Case dtOption_Select_60
            ' Values 0 to 5 choose a background; any other value leaves the current background
            ' color as it is.
            Case 0
                ' ***** "Black" *****
                dtOption_Color_Form_Color = Color.Black
            Case 1
                ' ***** "DimGray" *****
                dtOption_Color_Form_Color = Color.DimGray
            Case 2
                ' ***** "Indigo" *****
                dtOption_Color_Form_Color = Color.Indigo
            Case 3
                ' ***** "Navy" *****
                dtOption_Color_Form_Color = Color.Navy
            Case 4
                ' ***** "Peru" *****
                dtOption_Color_Form_Color = Color.Peru
            Case 5
                ' ***** "SlateGray" *****
                dtOption_Color_Form_Color = Color.SlateGray
        End Select

        ' ***** Form Color Chnge *****
        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color

        ' ***** Left Menu Color Set ( Front - Background ) *****
        Me.History_Left_Menu_Button.ForeColor = dtOption_Color_Menu_Button_Font
        Me.History_Left_Menu_Button.BackColor = dtOption_Color_Menu_Button

        ' ***** Selecr Panel Width = 3 *****
        History_View_Select_Panel.Width = 3

        ' ***** DataGridView Richtextbox Initilaize *****
        History_View_DataGridView_Initilaize()

        ' ***** Master Read *****
        History_View_Module_Extension_Process.History_Module_Extension_Data_Read()

        ' ***** Command Paramator Get *****
        Dim cmds As String() = System.Environment.GetCommandLineArgs()
        ' GetCommandLineArgs puts the executable path first, so slot 001 holds the program path,
        ' 002 the menu name and 003 the command. Arguments beyond the fourth are counted but not
        ' stored.
        dcCommand_Entry = 0

        For Each prms In cmds
            dcCommand_Entry = dcCommand_Entry + 1
            Select Case dcCommand_Entry
                Case 1
                    dcCommand_Cmmand_001 = prms
                Case 2
                    dcCommand_Cmmand_002 = prms
                Case 3
                    dcCommand_Cmmand_003 = prms
                Case 4
                    dcCommand_Cmmand_004 = prms
            End Select
        Next prms

        ' The command-line values are written to the log only when option 117 is 1.
        Select Case dtOption_Select_117
            Case 1
                ' ***** Start Comlete Sub Window Start *****
                dcLog_Save_Title = "History_View dcCommand"
                dcLog_Save_Log = dcCommand_Cmmand_001 & ",Menu  :  " & dcCommand_Cmmand_002 & ",Cmmand  :  " & dcCommand_Cmmand_003
                History_View_Module_Log_Data_Save()
        End Select

        ' "Filter" opens in mode "Menu", while the other menus use mode "-". An unknown menu name
        ' falls back to Master.
        Select Case dcCommand_Cmmand_002

            Case "Master"
                ' ***** Start Comlete Sub Window Start *****
                dtHistory_View_Form_Menu = "Master"
                dtHistory_View_Form_Mode = "-"

            Case "Sum_Master"
                ' ***** Start Comlete Sub Window Start *****
                dtHistory_View_Form_Menu = "Sum_Master"
                dtHistory_View_Form_Mode = "-"

            Case "Filter"
                ' ***** Start Comlete Sub Window Start *****
                dtHistory_View_Form_Menu = "Filter"
                dtHistory_View_Form_Mode = "Menu"

            Case Else
                ' ***** Start Comlete Sub Window Start *****
                dtHistory_View_Form_Menu = "Master"
                dtHistory_View_Form_Mode = "-"
        End Select

        ' ***** Message Save ( & Set Log File Path and Delete ) *****
        dcLog_Save_Title = "History_View Start"
        ' The title and text set here are written by the log save call after the memory-limit
        ' step.
        dcLog_Save_Log = "Home_Path ： " & dcProgram_Home_Dir & " Menu ： " & dtHistory_View_Form_Menu

        ' ***** Back Group Proces Memory Usage Limit *****
        History_View_Process_Memory_Make()

        ' ***** Message Open - Write - Save - Set *****
        History_View_Module_Log_Data_Save()

        ' ***** User Setting " No.61 - 64 " Check *****
        History_View_Menu_Setup()

        ' ***** Start Complete Message Wirte *****
        Select Case dtOption_Select_113
            ' With option 113 set to 1, a process-data record tagged with the chosen menu is taken
            ' at startup.
            Case 1
                ' ***** Start Comlete Sub Window Start *****
                dtProcess_Data_Title = "History_View_Start " & dtHistory_View_Form_Menu
                History_Module_Processes_Data.History_Form_Get_Processes_Access_History()
        End Select

        ' ***** Notify Icon Visuable ON *****
        History_NotifyIcon.Visible = True

        ' ***** Form SizeChange Start *****
        Me.Height = dtHistory_View_Form_Nomal_Height
        ' The normal size is applied again just before the form becomes visible.
        Me.Width = dtHistory_View_Form_Nomal_Width
        Me.Visible = True

        ' ***** Top Most *****
        Me.TopMost = True
        ' Setting TopMost and clearing it at once brings the window to the front without keeping
        ' it above other windows.
        Me.TopMost = False

    End Sub

    ''' <summary>
    ''' Passes straight on to the short-message form's control routine.
    ''' </summary>
    Private Sub History_Short_Msg()
        History_Short_Msg_Form.History_Short_Msg_Control()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Fills the shared icon tables from the image lists, pairing each entry at index n-1 with
    ''' image n-1.
    ''' </summary>
    Private Sub History_Icon_List_Make()

        Dim View_Folder_Name As String

        ' ***** History ABC Icon List Make *****
        For dtIcon_ABC_Entry = 1 To dtIcon_ABC_Last_Entry
            dtIcon_ABC(dtIcon_ABC_Entry - 1).Name = dtIcon_ABC_Name_Char(dtIcon_ABC_Entry - 1)
            dtIcon_ABC(dtIcon_ABC_Entry - 1).Image = History_ABC_ImageList.Images(dtIcon_ABC_Entry - 1)
        Next dtIcon_ABC_Entry

        ' Index 26 is set after the loop, with image 26 and the name "0", whatever the last ABC
        ' entry count is.
        dtIcon_ABC(26).Image = History_ABC_ImageList.Images(26)
        dtIcon_ABC(26).Name = "0"c

        ' ***** History Folder Icon List Make *****
        For dtFolder_Icon_Entry = 1 To dtFolder_Icon_Last_Entry
            ' Zero-pads the number to three digits; for example, 7 gives "0007", whose right three
            ' characters are "007", so the name is "Folde_007".
            View_Folder_Name = Strings.Right("000" & dtFolder_Icon_Entry, 3)
            dtFolder_Icon(dtFolder_Icon_Entry - 1).Name = "Folde_" & View_Folder_Name
            dtFolder_Icon(dtFolder_Icon_Entry - 1).Image = History_Folder_ImageList.Images(dtFolder_Icon_Entry - 1)
        Next dtFolder_Icon_Entry

        ' ***** Control Button Icon Set *****
        If dtOption_Select_61 = 0 Then
            ' An option of zero falls back to the default image indices 5, 25 and 15. Option 64
            ' stays at 0, so the folder icon defaults to the first folder image. Each index must
            ' exist in its image list, or the lookup fails.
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

        ' ***** History Control Icon List Make *****
        dtControl_Icon_Check = Me.History_Control_ImageList.Images(dtOption_Select_61)
        ' The check, delete and hold icons come from the control image list, but the folder icon
        ' comes from the folder image list.
        dtControl_Icon_Delete = Me.History_Control_ImageList.Images(dtOption_Select_62)
        dtControl_Icon_Hold = Me.History_Control_ImageList.Images(dtOption_Select_63)
        dtControl_Icon_Folder = Me.History_Folder_ImageList.Images(dtOption_Select_64)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Works out the Windows user paths, then builds each program folder as the home folder
    ''' followed by its relative part and creates any that are missing.
    ''' </summary>
    Private Sub History_View_Initilaize_File_Path()

        ' ***** Windows Log Environment Varible *****
        dtWindows_File_UserProfile = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        ' GetDirectoryName of the profile gives its parent, for example C:\Users from
        ' C:\Users\someone, and GetPathRoot of that gives C:\.
        dtWindows_File_User_Path = Path.GetDirectoryName(dtWindows_File_UserProfile)
        dtWindows_File_Root_Path = Path.GetPathRoot(dtWindows_File_User_Path)

        ' ***** View File Path  *****
        dcProgram_Proc_File_Dir = dcProgram_Home_Dir & dcProgram_Proc_Dir
        ' The test-option step runs only after this folder is known to exist. Plain string
        ' concatenation adds no separator between the home folder and the relative part.
        If Directory.Exists(dcProgram_Proc_File_Dir) Then
        Else
            ' ***** Not Exits Make Folder  *****
            Directory.CreateDirectory(dcProgram_Proc_File_Dir)
        End If

        ' ***** Test Option File Make *****
        History_Form_Test_Option_Set()

        ' ***** View File Path *****
        dcProgram_View_File_Dir = dcProgram_Home_Dir & dcProgram_View_Dir
        ' Saved data goes to the same folder as the view data.
        dcProgram_Save_File_Dir = dcProgram_View_File_Dir
        ' Directory.CreateDirectory also creates any missing parent folders along the path.
        If Directory.Exists(dcProgram_View_File_Dir) Then
        Else
            ' ***** Not Exits Make Folder  *****
            Directory.CreateDirectory(dcProgram_View_File_Dir)
        End If

        ' ***** Temp File Path *****
        dcProgram_Temp_File_Dir = dcProgram_Home_Dir & dcProgram_Temp_Dir
        If Directory.Exists(dcProgram_Temp_File_Dir) Then
        Else
            ' ***** Not Exits Make Folder  *****
            Directory.CreateDirectory(dcProgram_Temp_File_Dir)
        End If

        ' ***** Watcher File Path  *****
        dcProgram_Watcher_File_Dir = dcProgram_Home_Dir & dcProgram_Watcher_Dir
        If Directory.Exists(dcProgram_Watcher_File_Dir) Then
        Else
            ' ***** Not Exits Make Folder  *****
            Directory.CreateDirectory(dcProgram_Watcher_File_Dir)
        End If

        ' ***** History File Path  *****
        dcProgram_History_File_Dir = dcProgram_Home_Dir & dcProgram_History_Dir
        If Directory.Exists(dcProgram_History_File_Dir) Then
        Else
            ' ***** Not Exits Make Folder  *****
            Directory.CreateDirectory(dcProgram_History_File_Dir)
        End If

    End Sub

    ''' <summary>
    ''' The menu chooses the header button text and the title. For "Filter", the title comes from
    ''' the sub-mode instead.
    ''' </summary>
    Private Sub History_View_Hdr_Message_Make()
        Dim dtHister_View_Form_Title_Display As String

        ' ***** History View Form Start Mode Menu ***** 
        Select Case dtHistory_View_Form_Menu
            'Select Menu Name Change
            Case "Master"
                History_View_HDR_Button.Text = "【マスタアクセス履歴】"
                dtHister_View_Form_Title_Display = "【マスタアクセス履歴 Master】  "
            Case "Sum_Master"
                History_View_HDR_Button.Text = "【過去のアクセス履歴】"
                dtHister_View_Form_Title_Display = "【過去のアクセス履歴 Sum_Master】  "
            Case "Filter"
                History_View_HDR_Button.Text = "【アクセス履歴の検索】"

                ' For a mode other than Folder, File or Extension, the title stays unassigned, and
                ' the concatenation below treats it as empty text.
                Select Case dtHistory_View_Form_Mode
                    Case "Folder"
                        dtHister_View_Form_Title_Display = "アクセス履歴(Filter Folder)   "
                    Case "File"
                        dtHister_View_Form_Title_Display = "アクセス履歴(Filter File)   "
                    Case "Extension"
                        dtHister_View_Form_Title_Display = "アクセス履歴(Filter Extension)   "
                End Select

            Case "Save_Master"
                History_View_HDR_Button.Text = "【保存したのアクセス履歴】"
                dtHister_View_Form_Title_Display = "【保存したアクセス履歴 Save_Master】  "
            Case Else
                History_View_HDR_Button.Text = "【マスタアクセス履歴】"
                dtHister_View_Form_Title_Display = "【マスタアクセス履歴 Master】  "

        End Select

        ' ***** Float Button Name Set *****
        History_View_Fome_Button.Text = dtHister_View_Form_Title_Display & " アクセス履歴件数  ：  " & Format(dtHistory_View_Form_View_Entry, "#,##0")
        Exit Sub

    End Sub

End Class
