' Startup logic for the access-history aggregate window, run from its Load handler. It waits for
' other copies of the process to exit, checks that registry setup has finished, and resolves the
' home folder, file paths and log backup. It then sizes and colours the form, records the
' command-line arguments and reads the aggregate parameters. Those parameters decide whether a
' master file is opened or the user must pick one. Finally it clears the monthly temp file, builds
' the grid, shows the form and starts the menu timer.
Imports System.IO

Partial Public Class History_Aggregate_View_Form
    Inherits System.Windows.Forms.Form

    Private Sub History_Aggregate_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim wkProgram_DateTime As Date = Date.Now
        ' The init mode begins as "Init" and becomes "Registry" only after the setup status read
        ' from the registry equals "SETUP END".
        dtHistory_Aggregate_Form_Init_Mode = "Init"
        '--------------------------------------------------------------------------------------------------------------------
        '　Start_Up Table　Init
        '--------------------------------------------------------------------------------------------------------------------
        History_Module_Table_Sub_First_Initilaize()
        ' The message title joins the program version, revision, key version and key number into
        ' one bracketed string, for example "［Access History Aggregate］Process Version V - R ( K -
        ' N ) ".
        dcProgram_Msg_Title = "［Access History Aggregate］" &
                                 "Process Version " & dcProgram_Version &
                                 " - " & dcProgram_Revision &
                                 " ( " & dcProgram_key_Version &
                                 " - " & dcProgram_key_Number &
                                 " ) "
        '------------------------------------------------------------------------------------------------------------------
        '   Main　Program　Start_up　Process　二重起動チエック
        '------------------------------------------------------------------------------------------------------------------
        Dim My_Process_Name As String = Diagnostics.Process.GetCurrentProcess().ProcessName
        ' The process ID is kept so the window caption set below can tell concurrent copies apart.
        dtProgram_Process_ID = Diagnostics.Process.GetCurrentProcess().Id
        ' Waits for other copies to end. Each pass counts processes with this executable's name,
        ' leaves once fewer than two exist (only this one), and otherwise sleeps and uses up one
        ' retry. For example, with a retry count of 3 and another copy still running, it sleeps
        ' three times, then shows the folder error and exits. If the retry count starts at zero or
        ' below, the loop is skipped and no check happens.
        While dtProgram_Process_Check > 0
            dtProgram_Process = Diagnostics.Process.GetProcessesByName(My_Process_Name).Length
            If dtProgram_Process < 2 Then
                Exit While
            End If
            System.Threading.Thread.Sleep(dtProgram_Process_Sleep_Time)
            dtProgram_Process_Check -= 1
            If dtProgram_Process_Check <= 0 Then
                History_Message_Folder_Error()
                Application.Exit()
                Exit Sub
            End If
        End While
        ' The colours are applied here from the option values as loaded, then applied again after
        ' the palette choice below.
        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color
        Text = "Access_History_Aggregate_View(" & dtProgram_Process_ID & ")"
        ' The screen's working area excludes the taskbar, so the maximum height and width describe
        ' the usable desktop and are copied into both the maximized and max fields.
        Dim fmr As Rectangle = Screen.PrimaryScreen.WorkingArea
        dcWindows_Maximized_Height = fmr.Height
        dcWindows_Max_Height = dcWindows_Maximized_Height
        dcWindows_Maximized_Width = fmr.Width
        dcWindows_Max_Width = dcWindows_Maximized_Width
        '------------------------------------------------------------------------------------------------------------------
        '   Registory　Setup　Check
        '------------------------------------------------------------------------------------------------------------------
        History_Module_Registry_Initilaize()
        '------------------------------------------------------------------------------------------------------------
        '   Program　Registry　Setup　Mode　Check
        '------------------------------------------------------------------------------------------------------------
        Select Case dcProgram_key_Status
            ' Only a completed setup lets startup continue. Any other status shows the non-setup
            ' message and ends the application before any form is shown.
            Case "SETUP END"
                '   Registry_Read
                dtHistory_Aggregate_Form_Init_Mode = "Registry"
            Case Else
                History_Message_Non_Setup()
                Application.Exit()
                Exit Sub
        End Select
        ' The form stays hidden during layout and parameter reading and is made visible only at
        ' the end of this handler.
        Visible = False
        ' Proc and now dates use the yyyyMMdd format, giving eight digits, and the time uses
        ' HHmmss, giving six digits. All are taken from the clock at this moment.
        dcProgram_Proc_Date = Format(Now(), "yyyyMMdd")
        dcProgram_Now_Date = Format(Now(), "yyyyMMdd")
        dcProgram_Now_Time = Format(Now(), "HHmmss")
        dtHistory_Aggregate_Form_Init_Mode = "Registry"
        dcProgram_Home_Dir = System.Windows.Forms.Application.StartupPath
        ' The literal text "Nothing" marks a home folder that was never configured. Any other
        ' value is replaced by the current startup folder when it differs, so the program follows
        ' the executable if it is moved.
        If dtOption_Home_Dir = "Nothing" Then
            History_Message_Non_Setup()
            Application.Exit()
            Exit Sub
        Else
            If dtOption_Home_Dir = dcProgram_Home_Dir Then
            Else
                dtOption_Home_Dir = dcProgram_Home_Dir
            End If
        End If
        ' Paths are built only after the home folder has been settled above, and the log backup
        ' runs after they exist.
        History_Aggregate_Initilaize_File_Path()
        History_Aggregate_Module_Log_BackUp()
        '------------------------------------------------------------------------------------------------------------
        '   Message WorkArea Assign
        '------------------------------------------------------------------------------------------------------------
        History_Short_Msg_Form.Show()

        '------------------------------------------------------------------------------------------------------------
        '   Form WorkArea Assign
        '------------------------------------------------------------------------------------------------------------
        dtHistory_Aggregate_Form_Top = dtHistory_Form_Top + dtHistory_Form_Height
        ' The aggregate form is placed directly below the history form and starts at that form's
        ' width, so the two do not overlap.
        dtHistory_Aggregate_Form_Left = dtHistory_Form_Width
        dtHistory_Aggregate_Form_Height = dcWindows_Max_Height
        dtHistory_Aggregate_Form_Nomal_Top = dtHistory_Aggregate_Form_Top
        dtHistory_Aggregate_Form_Nomal_Left = dtHistory_Aggregate_Form_Left
        ' The normal size leaves margins around the history form. For example, with a 1040 by 1920
        ' work area and a history form of 200 by 300, the normal height is 1040 − 300 = 740 and
        ' the normal width is 1920 − 500 = 1420.
        dtHistory_Aggregate_Form_Nomal_Height = dcWindows_Max_Height - (dtHistory_Form_Height + 100)
        dtHistory_Aggregate_Form_Nomal_Width = dcWindows_Max_Width - (dtHistory_Form_Width + 200)
        dtHistory_Aggregate_Form_Msg_Top = dtHistory_Aggregate_Form_Top + History_Aggregate_Image_Button.Height
        dtHistory_Aggregate_Form_Msg_Left = dtHistory_Aggregate_Form_Left + History_Aggregate_Image_Button.Width
        dtHistory_Aggregate_Form_Visible = "S"c
        History_Aggregate_Windows_Button.Text = "最大"
        ' Estimates how many 21-pixel rows fit below the header. For example, a normal height of
        ' 740 and a header of 100 give (740 − 128) / 21 ≈ 29.1.
        dtHistory_View_Fome_Shrink_Line = (dtHistory_Aggregate_Form_Nomal_Height - (History_Aggregate_HDR_Panel.Height + 28)) / 21
        dtHistory_View_Path_Max_Width = dcWindows_Max_Width - dtHistory_Aggregate_Form_Nomal_Width + dtHistory_View_Path_Shrink_Width
        '-----------------------------------------------------------------------------------------------------------------
        ' 　Program　Parameter　Read
        '------------------------------------------------------------------------------------------------------------------
        Select Case dtOption_Select_60
            ' The palette option chooses the form background. Values outside 0 to 5 match no case
            ' and keep the colour already set.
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
        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color
        '----------------------------------------------------------------
        ' MENU BAR Button　Color　Initilaize
        '----------------------------------------------------------------
        History_Aggregate_Task_Ber_Button.ForeColor = dtOption_Color_Menu_Button_Font
        History_Aggregate_Task_Ber_Button.BackColor = dtOption_Color_Menu_Button
        History_Aggregate_Windows_Button.ForeColor = dtOption_Color_Menu_Button_Font
        History_Aggregate_Windows_Button.BackColor = dtOption_Color_Menu_Button
        History_Aggregate_Term_Button.ForeColor = dtOption_Color_Menu_Button_Font
        History_Aggregate_Term_Button.BackColor = dtOption_Color_Menu_Button
        ' The form first opens collapsed to just the header panel's height, at the position
        ' computed from the history form.
        Top = CInt(dtHistory_Form_Top + dtHistory_Form_Height)
        Left = CInt(dtHistory_Form_Width)
        Height = History_Aggregate_HDR_Panel.Height
        Width = dtHistory_Aggregate_Form_Nomal_Width

        ' Fixed widths for the combo box panel, its group box and its button. These same values
        ' are set again in both layout branches further down.
        History_Aggregate_ComboBox_Panel.Width = 903                   '<------------------------------------------変更有
        History_Aggregate_ComboBox_GroupBox.Width = 3                  '<------------------------------------------変更有
        History_Aggregate_ComboBox_Button.Width = 900                  '<------------------------------------------変更有

        ' The message anchor follows the form's actual top-left corner, offset by the header
        ' height and the image button width.
        dtHistory_Aggregate_Form_Msg_Top = Top + History_Aggregate_HDR_Panel.Height
        dtHistory_Aggregate_Form_Msg_Left = Left + History_Aggregate_Image_Button.Width

        '------------------------------------------------------------------------------------------------------------------
        '   Extension　Program　Module　Read
        '------------------------------------------------------------------------------------------------------------------
        History_Module_Extension_Data_Read()
        '------------------------------------------------------------------------------------------------------------------
        '   Command　読込
        '------------------------------------------------------------------------------------------------------------------
        Dim Comandstr() As String = System.Environment.GetCommandLineArgs()
        dcCommand_Entry = 0
        For Each wkCommand_Arg As String In Comandstr
            dcCommand_Entry = dcCommand_Entry + 1
            Select Case dcCommand_Entry
                Case 1
                    dcCommand_Cmmand_001 = wkCommand_Arg
                Case 2
                    dcCommand_Cmmand_002 = wkCommand_Arg
                Case 3
                    dcCommand_Cmmand_003 = wkCommand_Arg
                Case 4
                    dcCommand_Cmmand_004 = wkCommand_Arg
                Case 5
                    dcCommand_Cmmand_005 = wkCommand_Arg
                Case 6
                    dcCommand_Cmmand_006 = wkCommand_Arg
            End Select
        Next
        ' When option 117 is 1, all six stored arguments are written to the log, one per line.
        Select Case dtOption_Select_117
            Case 1
                dcLog_Save_Title = "Access_History_Aggregate_View Command"
                dcLog_Save_Log = dcCommand_Cmmand_001 & "," & vbCrLf &
                    "Menu  :  " & dcCommand_Cmmand_002 & "," & vbCrLf &
                    "Cmmand1 :  " & dcCommand_Cmmand_003 & "," & vbCrLf &
                    "Cmmand2 :  " & dcCommand_Cmmand_004 & "," & vbCrLf &
                    "Cmmand3 :  " & dcCommand_Cmmand_005 & "," & vbCrLf &
                    "Cmmand4 :  " & dcCommand_Cmmand_006
                History_View_Module_Log_Data_Save()
        End Select
        '----------------------------------------------------------------
        '    Aggregate　Option　Parameter　Read
        '----------------------------------------------------------------
        History_Module_Aggregate_Param_Read()
        '------------------------------------------------------------------------------------------------------
        '   Command処理分岐
        '------------------------------------------------------------------------------------------------------
        If dtHistory_Aggregate_Form_Mode = "Aggregate" And dtHistory_Aggregate_Form_Menu = "Aggregate" And dtHistory_Aggregate_Form_Type = "Menu" Then
            dcLog_Save_Title = "Access_History_Aggregate_View Start"
            If File.Exists(dtHistory_Aggregate_Form_Path) Then
                dtHistory_Aggregate_Master_Mode = "Master"
                dtHistory_Aggregate_Master_Path = dtHistory_Aggregate_Form_Path
                dtHistory_Aggregate_Master_File_Name = Path.GetFileName(dtHistory_Aggregate_Master_Path)
                ' The extension decides the master type. A match with the master extension gives
                ' "F" and takes six characters starting at position 26 of the file name as yyyymm.
                ' A match with the save extension gives "S" and starts at position 24. Anything
                ' else gives "E". If both extensions were equal, the first case would win.
                dcProgram_Aggregate_Master_Data_Ext = System.IO.Path.GetExtension(dtHistory_Aggregate_Form_Path)
                ' The file's creation time, not its last access time, is stored as the access
                ' date.
                dtHistory_Folder_Master.Access_Date = IO.File.GetCreationTime(dtHistory_Aggregate_Form_Path)
                Select Case dcProgram_Aggregate_Master_Data_Ext
                    Case dcProgram_Aggregate_Master_Ext
                        dtHistory_Folder_Master.Type = "F"c
                        dcProgram_Aggregate_Master_Date_yyyymm = Mid(dtHistory_Aggregate_Master_File_Name, 26, 6)
                    Case dcProgram_Aggregate_Save_Ext
                        dtHistory_Folder_Master.Type = "S"c
                        dcProgram_Aggregate_Master_Date_yyyymm = Mid(dtHistory_Aggregate_Master_File_Name, 24, 6)
                    Case Else
                        dtHistory_Folder_Master.Type = "E"c
                End Select
                dtHistory_Folder_Master.Status = "A"c
                dtHistory_Folder_Master.File_Name = dtHistory_Aggregate_Master_File_Name
                ' FileLen returns the size in bytes, taken from the path that was just found to
                ' exist.
                dtHistory_Folder_Master.Size = FileLen(dtHistory_Aggregate_Form_Path)
                dtHistory_Folder_Master.Path = dtHistory_Aggregate_Master_Path
                ' Types "F" and "S" keep master mode. An "E" file switches back to file-selection
                ' mode, but its path and file fields stay filled and appear in the log.
                Select Case dtHistory_Folder_Master.Type
                    Case "F"c
                    Case "S"c
                    Case Else
                        dtHistory_Aggregate_Master_Mode = "Non"
                        dtHistory_Aggregate_Form_Mode = "Select_File"
                        dtHistory_Aggregate_Form_Menu = "Aggregate"
                        dtHistory_Aggregate_Form_Type = "Menu"
                End Select
                dcLog_Save_Log = "Home_Path ： " & dcProgram_Home_Dir & "," & vbCrLf &
                     "Mode ： " & dtHistory_Aggregate_Form_Mode & vbNewLine &
                     "Menu ： " & dtHistory_Aggregate_Form_Menu & vbNewLine &
                     "Type ： " & dtHistory_Aggregate_Form_Type & vbNewLine &
                     "Path ： " & dtHistory_Aggregate_Form_Path
                History_Aggregate_Message_Process_Data_Get()
                History_View_Module_Log_Data_Save()
            Else
                dtHistory_Aggregate_Master_Mode = "Non"
                dtHistory_Aggregate_Form_Mode = "Select_File"
                dtHistory_Aggregate_Form_Menu = "Aggregate"
                dtHistory_Aggregate_Form_Type = "Menu"
                dcLog_Save_Log = "Home_Path ： " & dcProgram_Home_Dir & "," & vbCrLf &
                     "Error： Path Error" & vbCrLf &
                     "Mode ： " & dtHistory_Aggregate_Form_Mode & vbNewLine &
                     "Menu ： " & dtHistory_Aggregate_Form_Menu & vbNewLine &
                     "Type ： " & dtHistory_Aggregate_Form_Type & vbNewLine &
                     "Path ： " & dtHistory_Aggregate_Form_Path
                dtHistory_Aggregate_Form_Path = ""
                History_Aggregate_Message_Process_Data_Get()
                History_View_Module_Log_Data_Save()
            End If
        Else
            ' In this branch the path is cleared before the log text is built, so the logged path
            ' is empty.
            dtHistory_Aggregate_Master_Mode = "Non"
            dtHistory_Aggregate_Form_Mode = "Select_File"
            dtHistory_Aggregate_Form_Menu = "Aggregate"
            dtHistory_Aggregate_Form_Type = "Menu"
            dtHistory_Aggregate_Form_Path = ""
            dcLog_Save_Log = "Home_Path ： " & dcProgram_Home_Dir & "," & vbCrLf &
                     "Error： Command Param Error" & vbCrLf &
                     "Mode ： " & dtHistory_Aggregate_Form_Mode & vbNewLine &
                     "Menu ： " & dtHistory_Aggregate_Form_Menu & vbNewLine &
                     "Type ： " & dtHistory_Aggregate_Form_Type & vbNewLine &
                     "Path ： " & dtHistory_Aggregate_Form_Path
            dtHistory_Aggregate_Form_Path = ""
            History_Aggregate_Message_Process_Data_Get()
            History_View_Module_Log_Data_Save()
        End If
        '------------------------------------------------------------------------------------------------------
        '   History_View_Start用　Process　Read
        '------------------------------------------------------------------------------------------------------
        Select Case dtOption_Select_113
            ' When option 113 is 1, the process list is captured under a title that includes the
            ' current menu value.
            Case 1
                dtProcess_Data_Title = "History_Aggregate_View_Start " & dtHistory_Aggregate_Form_Menu
                History_Form_Get_Processes_Access_History()
        End Select

        ' Aggregate mode opens the form at full normal height and marks it open with "O". Every
        ' other mode keeps only the header visible and marks it closed with "C". Both branches
        ' reset the same control widths and recompute the message anchor.
        Select Case dtHistory_Aggregate_Form_Mode
            Case "Aggregate"
                History_Aggregate_ComboBox_Panel.Width = 903                                                    '<----------------変更有
                History_Aggregate_ComboBox.Enabled = False                      '<----------------変更有
                History_Aggregate_ComboBox_GroupBox.Width = 3                                                   '<----------------変更有
                History_Aggregate_ComboBox_Button.Width = 900                                                   '<----------------変更有
                History_Aggregate_Right_Panel.Width = 300                                                       '<----------------変更有
                History_Aggregate_Left_Panel.Width = dtHistory_Aggregate_Form_Left_Nomal_Panal
                Top = dtHistory_Aggregate_Form_Top
                Left = dtHistory_Aggregate_Form_Left
                Height = dtHistory_Aggregate_Form_Nomal_Height
                Width = dtHistory_Aggregate_Form_Nomal_Width
                dtHistory_Aggregate_Form_Msg_Top = Top + History_Aggregate_HDR_Panel.Height
                dtHistory_Aggregate_Form_Msg_Left = Left + History_Aggregate_Image_Button.Width
                dtHistory_Aggregate_Form_Open = "O"c
            Case Else
                History_Aggregate_ComboBox_Panel.Width = 903                                      '<----------------変更有
                History_Aggregate_ComboBox.Enabled = False       '<----------------変更有
                History_Aggregate_ComboBox_GroupBox.Width = 3                                        '<----------------変更有
                History_Aggregate_ComboBox_Button.Width = 900                                     '<----------------変更有
                History_Aggregate_Right_Panel.Width = 300                                                           '<----------------変更有
                History_Aggregate_Left_Panel.Width = dtHistory_Aggregate_Form_Left_Nomal_Panal
                Top = dtHistory_Aggregate_Form_Top
                Left = dtHistory_Aggregate_Form_Left
                Height = History_Aggregate_HDR_Panel.Height                                      '<----------------変更有
                Width = dtHistory_Aggregate_Form_Nomal_Width
                dtHistory_Aggregate_Form_Msg_Top = Top + History_Aggregate_HDR_Panel.Height
                dtHistory_Aggregate_Form_Msg_Left = Left + History_Aggregate_Image_Button.Width
                dtHistory_Aggregate_Form_Open = "C"c
        End Select
        ' The temp file name is the prefix, then the current yyyyMM, then the temp extension. So
        ' one temp file exists per calendar month, in the history file folder.
        dcProgram_Aggregate_Temp_Sub = Format(Now(), "yyyyMM")
        dcProgram_Aggregate_Temp_File_Name = dcProgram_Aggregate_Temp_File & dcProgram_Aggregate_Temp_Sub & dcProgram_Aggregate_Temp_Ext
        dtHistory_Aggregate_Master_Temp_Path = dcProgram_History_File_Dir & "\" & dcProgram_Aggregate_Temp_File_Name
        ' The temp file is removed before the grid is initialised.
        History_Module_Aggregate_History_Temp_Delete()
        History_Aggregate_DataGridView_Initilaize()
        ' Visibility state "N" replaces the "S" set during layout, and the tray icon and the form
        ' are shown together.
        dtHistory_Aggregate_Form_Visible = "N"c
        History_Aggregate_NotifyIcon.Visible = True
        Visible = True
        ' Turning TopMost on and then off brings the window to the front once without keeping it
        ' above other windows.
        TopMost = True
        TopMost = False

        ' The menu timer fires every 200 milliseconds and starts only after the whole setup above
        ' has finished.
        History_Aggregate_Menu_Timer.Interval = 200
        History_Aggregate_Menu_Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Passes the request to the short message form that was shown earlier during load.
    ''' </summary>
    Private Sub History_Short_Msg()
        History_Short_Msg_Form.History_Short_Msg_Control()
    End Sub

End Class
