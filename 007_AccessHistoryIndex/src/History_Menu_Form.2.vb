' The load handler gets the menu strip ready: it stops when another copy of the process is running
' or setup is incomplete, loads registry and extension settings, then sizes and places a narrow
' window from option values and the screen working area. It then builds the icon tables, reads the
' command line to choose the menu mode, and shows the form. A one-shot 200 ms timer then switches
' the mode to "Index" and either opens the filter view or posts a page summary through the short
' message form. Module-level variables carry all state between these steps, so the call order
' matters.
Imports System.IO

Partial Public Class History_Menu_Form
    Inherits System.Windows.Forms.Form

    Private Sub History_Menu_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim dcToDay As Date
        dcToDay = DateTime.Now
        ' Marks the form as not yet configured until the registry has been read and the setup
        ' status confirmed.
        dtHistory_Menu_Form_Init_Mode = "Init"

        Call History_Module_Table_Sub_First_Initilaize()

        dcProgram_Msg_Title = "［Access History Filer］Process Version " &
         dcProgram_Version & " - " & dcProgram_Revision & " ( " &
         dcProgram_key_Version & " - " & dcProgram_key_Number & " ) "

        dcProgram_Msg_Version = dcProgram_Msg_Title

        'Program 多重起動確認　Process==1
        Dim dcProgram_Module_Name As String = Process.GetCurrentProcess.ProcessName
        dtProgram_Process_ID = Process.GetCurrentProcess.Id
        ' The count includes the current process, so exactly 1 means no other copy is running; any
        ' value of 2 or more ends startup.
        dtProgram_Process = Process.GetProcessesByName(dcProgram_Module_Name).Length
        If dtProgram_Process >= 1 And dtProgram_Process < 2 Then
        Else
            ' Application.Exit only asks the message loop to close and then returns, so Exit Sub
            ' is what stops the rest of Load from running.
            Call History_Message_Folder_Error()
            Application.Exit()
            Exit Sub
        End If

        '初期データ設定
        Me.Visible = False
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.Text = "Access_History_Index_Menu(" & dtProgram_Process_ID & ")"

        ' WorkingArea leaves out the taskbar, so the right-aligned position computed below is
        ' measured inside the usable screen width.
        Dim Data As Rectangle = Screen.PrimaryScreen.WorkingArea
        dcWindows_Maximized_Height = Data.Height
        dcWindows_Max_Height = dcWindows_Maximized_Height
        dcWindows_Maximized_Width = Data.Width
        dcWindows_Max_Width = dcWindows_Maximized_Width

        ' The status test below depends on values this registry call loads, so it has to come
        ' first.
        Call History_Module_Registry_Initilaize()

        ' Only the exact status "SETUP END" lets startup continue; any other value, including an
        ' empty one, shows the setup message and exits.
        Select Case dcProgram_key_Status
            Case = "SETUP END"
                dtHistory_Menu_Form_Init_Mode = "Registry"
            Case Else
                Call History_Message_Non_Setup()
                Application.Exit()
                Exit Sub
        End Select

        ' Dates are stored as eight-digit year-month-day text and the time as six-digit
        ' hour-minute-second text, which sort and compare correctly as strings.
        dcProgram_Proc_Date = Format(Now, "yyyyMMdd")
        dcProgram_Now_Date = Format(Now, "yyyyMMdd")
        dcProgram_Now_Time = Format(Now, "HHmmss")

        dtHistory_Menu_Form_Init_Mode = "Registry"

        dcProgram_Home_Dir = System.Windows.Forms.Application.StartupPath
        '初期データ設定
        If dtOption_Home_Dir = "Nothing" Then
            Call History_Message_Non_Setup()
            Application.Exit()
            Exit Sub
        End If

        ' A stored home folder that differs from the startup path is replaced, so the folder steps
        ' that follow work from where the program actually runs.
        If dtOption_Home_Dir = dcProgram_Home_Dir Then

        Else
            dtOption_Home_Dir = dcProgram_Home_Dir
        End If

        ' The extension list is read, sorted and indexed in that order, and the parameter sort
        ' follows, because each step uses the previous step's output.
        Call History_Module_Dir_Program_Dir_Proc()

        Call History_Module_Dir_Test_Option_Set()

        Call History_Module_Extension_Data_Read()

        Call History_Module_Extension_Data_Sort()

        Call History_Module_Extension_Data_Index_Make()

        Call History_Module_Program_Ext_Param_Sort()

        Call History_Module_Log_BackUp()

        '基本Directory設定
        dtWindows_File_UserProfile = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
        ' This takes the parent of the user profile folder, the folder that holds all user
        ' profiles.
        dtWindows_File_User_Path = Path.GetDirectoryName(dtWindows_File_UserProfile)

        dtHistory_Form_Left = 180
        dtHistory_Form_Top = 0

        dtHistory_Menu_Form_Top = dtHistory_Form_Top
        ' The left-side position starts at 180 plus the width of the other history form, which
        ' puts the menu just to the right of it.
        dtHistory_Menu_Form_Left_Point = dtHistory_Form_Left + dtHistory_Form_Width

        'dtOption_Select_26 =  Form IndexSize
        Select Case dtOption_Select_26
            ' Option 26 picks the index column width (500, 600 or 700), and the header width is
            ' added to it. For example, with a 1920-wide working area, option 1 puts the
            ' right-aligned left edge at 1920 − (600 + header width).
            Case 0
                dtHistory_Index_File_Width = 500
                dtHistory_Menu_Form_Width = dtHistory_Index_File_Width +
                    dtHistory_Index_Hdr_Width
                dtHistory_Menu_Form_Right_Point = dcWindows_Maximized_Width -
                    (dtHistory_Index_File_Width + dtHistory_Index_Hdr_Width)
            Case 1
                dtHistory_Index_File_Width = 600
                dtHistory_Menu_Form_Width = dtHistory_Index_File_Width +
                    dtHistory_Index_Hdr_Width
                dtHistory_Menu_Form_Right_Point = dcWindows_Maximized_Width -
                    (dtHistory_Index_File_Width + dtHistory_Index_Hdr_Width)
            Case 2
                dtHistory_Index_File_Width = 700
                dtHistory_Menu_Form_Width = dtHistory_Index_File_Width +
                    dtHistory_Index_Hdr_Width
                dtHistory_Menu_Form_Right_Point = dcWindows_Maximized_Width -
                    (dtHistory_Index_File_Width + dtHistory_Index_Hdr_Width)
            ' An out-of-range option is written back as 0, so later code sees a valid value.
            Case Else
                dtOption_Select_26 = 0
                dtHistory_Index_File_Width = 500
                dtHistory_Menu_Form_Width = dtHistory_Index_File_Width +
                    dtHistory_Index_Hdr_Width
                dtHistory_Menu_Form_Right_Point = dcWindows_Maximized_Width -
                    (dtHistory_Index_File_Width + dtHistory_Index_Hdr_Width)
        End Select
        Me.Width = dtHistory_Menu_Form_Width

        dtHistory_Menu_Form_Height = 30
        Me.Height = dtHistory_Menu_Form_Height

        Select Case dtOption_Select_23
            'dtOption_Select_23 =  Form MenuSize
            Case 0
                ' Option 23 value 0 docks the menu on the left next to the other form, and 1
                ' right-aligns it. The message position sits just below the 30-pixel strip, to the
                ' right of the image button. Any other value leaves the left position and message
                ' position unchanged.
                Me.Height = dtHistory_Menu_Form_Height
                dtHistory_Menu_Form_Left = dtHistory_Menu_Form_Left_Point
                dtHistory_Menu_Form_Msg_Top = dtHistory_Menu_Form_Top + dtHistory_Menu_Form_Height
                dtHistory_Menu_Form_Msg_Left = dtHistory_Menu_Form_Left + History_Image_Button.Width

            Case 1
                Me.Height = dtHistory_Menu_Form_Height
                dtHistory_Menu_Form_Left = dtHistory_Menu_Form_Right_Point
                dtHistory_Menu_Form_Msg_Top = dtHistory_Menu_Form_Top + dtHistory_Menu_Form_Height
                dtHistory_Menu_Form_Msg_Left = dtHistory_Menu_Form_Left + History_Image_Button.Width

        End Select

        History_Image_Button.ForeColor = dtOption_Color_Menu_Button_Font
        History_Image_Button.BackColor = dtOption_Color_Menu_Button
        History_Menu_Page_Button.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Page_Button.BackColor = dtOption_Color_Menu_Button
        History_Menu_UP_Button.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_UP_Button.BackColor = dtOption_Color_Menu_Button
        History_Menu_DOWN_Button.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_DOWN_Button.BackColor = dtOption_Color_Menu_Button

        '初期データ設定
        Me.Top = dtHistory_Menu_Form_Top
        ' Position and width are set here and again after the index is initialized below, because
        ' that step runs between the two assignments.
        Me.Left = dtHistory_Menu_Form_Left
        Me.Width = dtHistory_Menu_Form_Width

        '空Index作業
        History_Short_Msg_Form.Show()

        Call History_Icon_List_Make()

        'コマンド実行
        Dim dcCommand_Args As String() = Environment.GetCommandLineArgs()
        dcCommand_Entry = 0
        ' The first element from GetCommandLineArgs is the program path, so the first user
        ' argument lands in dcCommand_Cmmand_002; arguments after the fourth are ignored.
        For Each dcCommand_Data As String In dcCommand_Args
            dcCommand_Entry = dcCommand_Entry + 1
            Select Case dcCommand_Entry
                Case 1
                    dcCommand_Cmmand_001 = dcCommand_Data
                Case 2
                    dcCommand_Cmmand_002 = dcCommand_Data
                Case 3
                    dcCommand_Cmmand_003 = dcCommand_Data
                Case 4
                    dcCommand_Cmmand_004 = dcCommand_Data
            End Select
        Next

        ' With no argument or an unknown one, the Master layout is used. Widths of 1 or 2 collapse
        ' a control so that only the panel for the chosen mode shows.
        Select Case dcCommand_Cmmand_002
            Case = "Master"
                dtHistory_Menu_Form_Menu = "Master"
                History_Menu_Page_Panel.Width = 294
                History_Menu_Msg_Button.Width = 140
                History_Menu_File_Panel.Width = 1
            Case = "Sum_Master"
                dtHistory_Menu_Form_Menu = "Sum_Master"
                History_Menu_File_Panel.Width = 410
                History_Menu_Page_Panel.Width = 2
                History_Menu_Msg_Button.Width = 1
            Case = "Filter"
                dtHistory_Menu_Form_Menu = "Filter"
                History_Menu_Page_Panel.Width = 294
                History_Menu_Msg_Button.Width = 140
                History_Menu_File_Panel.Width = 1
            Case Else
                dtHistory_Menu_Form_Menu = "Master"
                History_Menu_Page_Panel.Width = 294
                History_Menu_Msg_Button.Width = 140
                History_Menu_File_Panel.Width = 1
        End Select

        dtHistory_Index_Width = dtHistory_Menu_Form_Width
        dtETC_Text_Width = dtHistory_Index_File_Width
        ' The number of characters that fit in the index column is computed from the file width
        ' through shared variables and stored for index drawing.
        Call History_Module_Etc_Font_Text_Count()
        dtHistory_Index_Text_Count = dtETC_Text_Count

        Call Histrey_Module_Master_Index_Initilaize()

        ' While the mode is "Start", the page message routine does nothing; the timer changes the
        ' mode later.
        dtHistory_Menu_Form_Mode = "Start"

        '初期データ設定
        Me.Top = dtHistory_Menu_Form_Top
        Me.Left = dtHistory_Menu_Form_Left
        Me.Width = dtHistory_Menu_Form_Width

        History_Manu_Title_Button.Text = "【メニュー】"

        ' Filter mode skips the index data setup here; the timer opens the filter selection
        ' instead.
        Select Case dtHistory_Menu_Form_Menu
            Case = "Filter"
            Case Else
                Call History_Menu_Index_Data_Setup()
        End Select

        Me.Visible = True
        ' Setting TopMost on and then off brings the window to the front without leaving it always
        ' on top.
        TopMost = True
        TopMost = False

        '初期データ設定
        History_Menu_Timer.Interval = 200
        ' The deferred work runs after Load returns and the form has painted.
        History_Menu_Timer.Enabled = True

    End Sub
    '初期Open Menu Image
    Private Sub History_Menu_Timer_Tick(sender As Object, e As EventArgs) Handles History_Menu_Timer.Tick

        ' The timer is switched off first, so the tick handler runs only once.
        History_Menu_Timer.Enabled = False

        ' Switching the mode to "Index" lets the page message below actually display.
        dtHistory_Menu_Form_Mode = "Index"

        Select Case dtHistory_Menu_Form_Menu
            Case = "Filter"
                Call History_Menu_Index_Select_Filter()

            Case Else
                Call History_Menu_Page_Data_Messsage()

        End Select

    End Sub
    ''' <summary>
    ''' Fills the letter and folder icon tables from the image lists and resolves the control icons
    ''' chosen in the options.
    ''' </summary>
    Private Sub History_Icon_List_Make()

        Dim dcWork_File_Name As String

        '初期データ設定

        For dtIcon_ABC_Entry = 1 To dtIcon_ABC_Last_Entry
            ' Table slots are zero-based while the loop counter starts at 1, hence the −1 on every
            ' index.
            dtIcon_ABC(dtIcon_ABC_Entry - 1).Name =
                dtIcon_ABC_Name_Char(dtIcon_ABC_Entry - 1)
            dtIcon_ABC(dtIcon_ABC_Entry - 1).Image =
                History_ABC_ImageList.Images(dtIcon_ABC_Entry - 1)
        Next

        ' Slot 26 is filled separately with image 26 and the name "0", outside the loop above.
        dtIcon_ABC(26).Image = History_ABC_ImageList.Images(26)
        dtIcon_ABC(26).Name = "0"

        '初期データ設定
        For dtFolder_Icon_Entry = 1 To dtFolder_Icon_Last_Entry
            ' Pads the entry number to three digits, for example 7 becomes "007" and the name
            ' "Folde_007"; numbers above 999 keep only their last three digits.
            dcWork_File_Name = Strings.Right("000" & dtFolder_Icon_Entry, 3)
            dtFolder_Icon(dtFolder_Icon_Entry - 1).Name = "Folde_" & dcWork_File_Name
            dtFolder_Icon(dtFolder_Icon_Entry - 1).Image = History_Folder_ImageList.Images(dtFolder_Icon_Entry - 1)
        Next

        ' A value of 0 counts as unset and gets a default image index of 5, 25 or 15; option 64
        ' keeps 0 either way.
        If dtOption_Select_61 = 0 Then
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

    Private Sub History_Menu_Short_Msg()

        ' The short message form shows the prepared text, then the menu is raised to the top.
        Call History_Short_Msg_Form.History_Short_Msg_Control()
        TopMost = True

    End Sub
    Private Sub History_Menu_Page_Data_Messsage()

        Dim dcMsg_Data As String

        ' During startup no message is shown.
        If dtHistory_Menu_Form_Mode = "Start" Then
        Else
            ' Any unknown menu name is normalized to "Master". A Filter type other than the three
            ' listed leaves dcMsg_Data as Nothing, which joins as empty text.
            Select Case dtHistory_Menu_Form_Menu

                Case = "Master"
                    dtHistory_Menu_Form_Menu = "Master"
                    dcMsg_Data = "アクセス履歴(Master)"

                Case = "Sum_Master"
                    dtHistory_Menu_Form_Menu = "Sum_Master"
                    dcMsg_Data = "アクセス履歴(過去)"

                Case = "Filter"
                    dtHistory_Menu_Form_Menu = "Filter"
                    Select Case dtHistory_Menu_Form_Type
                        Case = "Folder"
                            dcMsg_Data = "アクセス履歴のフォルダ"
                        Case = "File"
                            dcMsg_Data = "アクセス履歴のファイル"
                        Case = "Extension"
                            dcMsg_Data = "アクセス履歴の拡張子"
                    End Select

                Case = "Save_Master"
                    dtHistory_Menu_Form_Menu = "Save_Master"
                    dcMsg_Data = "保存したアクセス履歴"

                Case Else
                    dtHistory_Menu_Form_Menu = "Master"
                    dcMsg_Data = "アクセス履歴(Master)"

            End Select

            History_Menu_Msg_Button.Text = dcMsg_Data

            ' The message box appears 300 wide, just below the menu strip at the message position
            ' worked out in Load.
            dtShort_Msg_Width = 300
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Wait_Type = "S"

            ' Builds a two-line summary such as the title followed by "Page  2 / 5   History
            ' 1,001 ～ 2,000 / 4,321", with thousands separators from the "#,##0" format.
            dtShort_Mag = dcMsg_Data &
            vbCrLf & "Page  " & dtPage_Proc_Entry & " / " & dtPage_Proc_Use_Entry &
            "   History  " & Format(dtHistory_Data_Start_Entry, "#,##0") & " ～ " & Format(dtHistory_Data_Ended_Entry, "#,##0") &
            " / " & Format(dtHistory_Data_Use_Entry, "#,##0")
            Call History_Menu_Short_Msg()

        End If

    End Sub

End Class
