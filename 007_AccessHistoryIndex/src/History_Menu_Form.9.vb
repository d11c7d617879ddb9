' Forwards index-list requests from the history menu to fifty numbered index forms, and fills
' message text for the info, status and hover dialogs. The check-all and reset loops walk the
' history range from the start entry to the end entry. They mark each index slot's Check field and
' route each slot by its position through the dispatcher with mode "R". The single-select path
' turns an absolute entry into a 1-based position and passes the selected request mode instead.
' The dispatcher reaches each form only through shared fields: the request entry and mode are set
' first, copied into that form's own mode field, and then the form's control routine runs. The
' other routines build the shared dialog message or log string from program, host, user, resource
' and memory details, or show a short hover message for the menu button.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.Win32
Imports System.IO
Imports System.IO.Compression
Imports System.String

Imports Microsoft.VisualBasic.Devices

Partial Public Class History_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks every index slot in the current history range as checked ("C") and asks the matching
    ''' index form to refresh in mode "R". dtIndex_Entry counts positions from 1 while dtIndex is
    ''' addressed from 0, so slot 0 pairs with position 1 and the start entry. For example, start 5
    ''' and end 7 give positions 1, 2 and 3, write dtIndex(0) to dtIndex(2), and dispatch to forms 1
    ''' to 3. If end is below start, the loop body never runs.
    ''' </summary>
    Private Sub History_Shortcut_Index_All_Check_Request()
        dtIndex_Entry = 0
        ' The loop counter is a shared field, not a local, so after a full pass it is left one
        ' past the end entry.
        For dtHistory_Data_Proc_Entry = dtHistory_Data_Start_Entry To dtHistory_Data_Ended_Entry
            dtIndex_Entry = dtIndex_Entry + 1                       '   index entry 
            dtIndex(dtIndex_Entry - 1).Check = "C"
            ' Entry and mode go into shared fields because the dispatcher takes no parameters and
            ' reads only these two values.
            dtIndex_Request_Entry = dtIndex_Entry
            dtIndex_Request_Mode = "R"
            ' A position above 50 still gets its Check mark set, but the dispatcher has no case
            ' for it, so no form is called.
            Call History_Shortcut_Index_Proc_Request()
            '
        Next
    End Sub

    ''' <summary>
    ''' Same walk as the check-all loop, but each slot's Check is set to a single space, which
    ''' clears the mark before each form refreshes in mode "R".
    ''' </summary>
    Private Sub History_Shortcut_Index_All_ReSet_Request()
        dtIndex_Entry = 0
        For dtHistory_Data_Proc_Entry = dtHistory_Data_Start_Entry To dtHistory_Data_Ended_Entry
            dtIndex_Entry = dtIndex_Entry + 1                       '   index entry 
            dtIndex(dtIndex_Entry - 1).Check = " "
            dtIndex_Request_Entry = dtIndex_Entry
            dtIndex_Request_Mode = "R"
            ' Called once per position, so each index form in the range refreshes separately, in
            ' ascending order.
            Call History_Shortcut_Index_Proc_Request()
            '
        Next
    End Sub
    '
    Private Sub History_Shortcut_Index_Select_Request()
        '
        If dtIndex_Select_Entry >= dtHistory_Data_Start_Entry And dtIndex_Select_Entry <= dtHistory_Data_Ended_Entry Then
        Else
            ' A selection outside the start-to-end range returns here without touching the request
            ' fields, so they keep whatever the last request left in them. An accepted entry is
            ' turned into a 1-based position: entry 12 with start 10 becomes position 3.
            Exit Sub
        End If
        '   Index_List  Call
        dtIndex_Request_Entry = dtIndex_Select_Entry - dtHistory_Data_Start_Entry + 1
        ' Unlike the bulk loops, the mode is not fixed to "R" but taken from the selection
        ' request, so one form can be driven in another mode.
        dtIndex_Request_Mode = dtIndex_Select_Request
        '
        Call History_Shortcut_Index_Proc_Request()
        '
    End Sub
    '
    Private Sub History_Shortcut_Index_Proc_Request()
        '
        Select Case dtIndex_Request_Entry
            ' Each case copies the shared request mode into that form's own mode field before
            ' calling the form's control routine, so the form sees the new mode when it runs. Exit
            ' Sub ends the routine once one form is handled, and a position outside 1 to 50
            ' matches no case and does nothing.
            Case 1
                dtIndex_Form_001_Mode = dtIndex_Request_Mode
                ' The call goes through the form's default instance, so no form object is created
                ' or passed here.
                History_Index_001_Form.History_Index_001_Control()
                Exit Sub
            Case 2
                dtIndex_Form_002_Mode = dtIndex_Request_Mode
                History_Index_002_Form.History_Index_002_Control()
                Exit Sub
            Case 3
                dtIndex_Form_003_Mode = dtIndex_Request_Mode
                History_Index_003_Form.History_Index_003_Control()
                Exit Sub
            Case 4
                dtIndex_Form_004_Mode = dtIndex_Request_Mode
                History_Index_004_Form.History_Index_004_Control()
                Exit Sub
            Case 5
                dtIndex_Form_005_Mode = dtIndex_Request_Mode
                History_Index_005_Form.History_Index_005_Control()
                Exit Sub
            Case 6
                dtIndex_Form_006_Mode = dtIndex_Request_Mode
                History_Index_006_Form.History_Index_006_Control()
                Exit Sub
            Case 7
                dtIndex_Form_007_Mode = dtIndex_Request_Mode
                History_Index_007_Form.History_Index_007_Control()
                Exit Sub
            Case 8
                dtIndex_Form_008_Mode = dtIndex_Request_Mode
                History_Index_008_Form.History_Index_008_Control()
                Exit Sub
            Case 9
                dtIndex_Form_009_Mode = dtIndex_Request_Mode
                History_Index_009_Form.History_Index_009_Control()
                Exit Sub
            Case 10
                dtIndex_Form_010_Mode = dtIndex_Request_Mode
                History_Index_010_Form.History_Index_010_Control()
                Exit Sub
            Case 11
                dtIndex_Form_011_Mode = dtIndex_Request_Mode
                History_Index_011_Form.History_Index_011_Control()
                Exit Sub
            Case 12
                dtIndex_Form_012_Mode = dtIndex_Request_Mode
                History_Index_012_Form.History_Index_012_Control()
                Exit Sub
            Case 13
                dtIndex_Form_013_Mode = dtIndex_Request_Mode
                History_Index_013_Form.History_Index_013_Control()
                Exit Sub
            Case 14
                dtIndex_Form_014_Mode = dtIndex_Request_Mode
                History_Index_014_Form.History_Index_014_Control()
                Exit Sub
            Case 15
                dtIndex_Form_015_Mode = dtIndex_Request_Mode
                History_Index_015_Form.History_Index_015_Control()
                Exit Sub
            Case 16
                dtIndex_Form_016_Mode = dtIndex_Request_Mode
                History_Index_016_Form.History_Index_016_Control()
                Exit Sub
            Case 17
                dtIndex_Form_017_Mode = dtIndex_Request_Mode
                History_Index_017_Form.History_Index_017_Control()
                Exit Sub
            Case 18
                dtIndex_Form_018_Mode = dtIndex_Request_Mode
                History_Index_018_Form.History_Index_018_Control()
                Exit Sub
            Case 19
                dtIndex_Form_019_Mode = dtIndex_Request_Mode
                History_Index_019_Form.History_Index_019_Control()
                Exit Sub
            Case 20
                dtIndex_Form_020_Mode = dtIndex_Request_Mode
                History_Index_020_Form.History_Index_020_Control()
                Exit Sub
            Case 21
                dtIndex_Form_021_Mode = dtIndex_Request_Mode
                History_Index_021_Form.History_Index_021_Control()
                Exit Sub
            Case 22
                dtIndex_Form_022_Mode = dtIndex_Request_Mode
                History_Index_022_Form.History_Index_022_Control()
                Exit Sub
            Case 23
                dtIndex_Form_023_Mode = dtIndex_Request_Mode
                History_Index_023_Form.History_Index_023_Control()
                Exit Sub
            Case 24
                dtIndex_Form_024_Mode = dtIndex_Request_Mode
                History_Index_024_Form.History_Index_024_Control()
                Exit Sub
            Case 25
                dtIndex_Form_025_Mode = dtIndex_Request_Mode
                History_Index_025_Form.History_Index_025_Control()
                Exit Sub
            Case 26
                dtIndex_Form_026_Mode = dtIndex_Request_Mode
                History_Index_026_Form.History_Index_026_Control()
                Exit Sub
            Case 27
                dtIndex_Form_027_Mode = dtIndex_Request_Mode
                History_Index_027_Form.History_Index_027_Control()
                Exit Sub
            Case 28
                dtIndex_Form_028_Mode = dtIndex_Request_Mode
                History_Index_028_Form.History_Index_028_Control()
                Exit Sub
            Case 29
                dtIndex_Form_029_Mode = dtIndex_Request_Mode
                History_Index_029_Form.History_Index_029_Control()
                Exit Sub
            Case 30
                dtIndex_Form_030_Mode = dtIndex_Request_Mode
                History_Index_030_Form.History_Index_030_Control()
                Exit Sub
            Case 31
                dtIndex_Form_031_Mode = dtIndex_Request_Mode
                History_Index_031_Form.History_Index_031_Control()
                Exit Sub
            Case 32
                dtIndex_Form_032_Mode = dtIndex_Request_Mode
                History_Index_032_Form.History_Index_032_Control()
                Exit Sub
            Case 33
                dtIndex_Form_033_Mode = dtIndex_Request_Mode
                History_Index_033_Form.History_Index_033_Control()
                Exit Sub
            Case 34
                dtIndex_Form_034_Mode = dtIndex_Request_Mode
                History_Index_034_Form.History_Index_034_Control()
                Exit Sub
            Case 35
                dtIndex_Form_035_Mode = dtIndex_Request_Mode
                History_Index_035_Form.History_Index_035_Control()
                Exit Sub
            Case 36
                dtIndex_Form_036_Mode = dtIndex_Request_Mode
                History_Index_036_Form.History_Index_036_Control()
                Exit Sub
            Case 37
                dtIndex_Form_037_Mode = dtIndex_Request_Mode
                History_Index_037_Form.History_Index_037_Control()
                Exit Sub
            Case 38
                dtIndex_Form_038_Mode = dtIndex_Request_Mode
                History_Index_038_Form.History_Index_038_Control()
                Exit Sub
            Case 39
                dtIndex_Form_039_Mode = dtIndex_Request_Mode
                History_Index_039_Form.History_Index_039_Control()
                Exit Sub
            Case 40
                dtIndex_Form_040_Mode = dtIndex_Request_Mode
                History_Index_040_Form.History_Index_040_Control()
                Exit Sub
            Case 41
                dtIndex_Form_041_Mode = dtIndex_Request_Mode
                History_Index_041_Form.History_Index_041_Control()
                Exit Sub
            Case 42
                dtIndex_Form_042_Mode = dtIndex_Request_Mode
                History_Index_042_Form.History_Index_042_Control()
                Exit Sub
            Case 43
                dtIndex_Form_043_Mode = dtIndex_Request_Mode
                History_Index_043_Form.History_Index_043_Control()
                Exit Sub
            Case 44
                dtIndex_Form_044_Mode = dtIndex_Request_Mode
                History_Index_044_Form.History_Index_044_Control()
                Exit Sub
            Case 45
                dtIndex_Form_045_Mode = dtIndex_Request_Mode
                History_Index_045_Form.History_Index_045_Control()
                Exit Sub
            Case 46
                dtIndex_Form_046_Mode = dtIndex_Request_Mode
                History_Index_046_Form.History_Index_046_Control()
                Exit Sub
            Case 47
                dtIndex_Form_047_Mode = dtIndex_Request_Mode
                History_Index_047_Form.History_Index_047_Control()
                Exit Sub
            Case 48
                dtIndex_Form_048_Mode = dtIndex_Request_Mode
                History_Index_048_Form.History_Index_048_Control()
                Exit Sub
            Case 49
                dtIndex_Form_049_Mode = dtIndex_Request_Mode
                History_Index_049_Form.History_Index_049_Control()
                Exit Sub
            Case 50
                dtIndex_Form_050_Mode = dtIndex_Request_Mode
                History_Index_050_Form.History_Index_050_Control()
                Exit Sub
        End Select
        '
    End Sub
    '
    Private Sub History_Message_Folder_Error()
        ' Builds a notice that the running processes have reached the process limit, showing the
        ' dtProgram_Process value, host and user. It ends with a version tag made of version,
        ' revision, key version and number, and the four option selections concatenated.
        dsMsgDialog_Msg = "【ソフト名称】アクセス履歴   Access History Filer" & vbCrLf _
                 & "【　用　途　】フォルダやファイルのアクセス履歴を取得、アクセス履歴のリスト表示" & vbCrLf _
                 & "              アクセス履歴リストからフォルダやファイルにアクセス" & vbCrLf _
                 & vbCrLf _
                 & "  「Access History」をご利用頂きありがとうございます。" & vbCrLf _
                 & vbCrLf _
                 & "　  起動プロセスが最大プロセス制限です。　" & vbCrLf _
                 & vbCrLf _
                 & "    起動プロセス ：  " & dtProgram_Process & vbCrLf _
                 & vbCrLf _
                 & vbCrLf _
                 & "　  コンピュータ　    :   " & dcProgram_Host_Name & vbCrLf _
                 & "  　ご利用ユーザ　    :   " & dcProgram_User_Name & " " & vbCrLf _
                 & vbCrLf _
                 & "　  Access_History_Filer  Version " & dcProgram_Version & "-" & dcProgram_Revision _
                 & " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" _
                 & dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "
        '
        Call History_Message_OK_Form.ShowDialog()
        ' Disposing after the modal dialog closes means the next use of the default instance
        ' starts from a new form.
        History_Message_OK_Form.Dispose()
        '
    End Sub
    '
    Private Sub History_Message_Non_Setup()
        ' Builds a notice that setup has not been run, asking the user to run "setup" in the
        ' extracted folder. Host, user and the same version tag as the process-limit notice
        ' follow.
        dsMsgDialog_Msg = "【ソフト名称】アクセス履歴   Access History Filer" & vbCrLf _
                 & "【　用　途　】フォルダやファイルのアクセス履歴を取得、アクセス履歴のリスト表示" & vbCrLf _
                 & "              アクセス履歴リストからフォルダやファイルにアクセス" & vbCrLf _
                 & vbCrLf _
                 & "  「Access History」をご利用頂きありがとうございます。" & vbCrLf _
                 & vbCrLf _
                 & "　  セットアップが未実施です。" & vbCrLf _
                 & vbCrLf _
                 & "    解凍されましたフォルダ内「setup」の実行をお願いします。!!    " & vbCrLf _
                 & vbCrLf _
                 & "　  コンピュータ　    :   " & dcProgram_Host_Name & vbCrLf _
                 & "  　ご利用ユーザ　    :   " & dcProgram_User_Name & " " & vbCrLf _
                 & vbCrLf _
                 & "　  Access_History_Filer  Version " & dcProgram_Version & "-" & dcProgram_Revision _
                 & " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" _
                 & dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "
        '
        Call History_Message_OK_Form.ShowDialog()
        ' Disposed right after the modal dialog returns, as in the process-limit notice, so each
        ' message opens on a fresh default instance.
        History_Message_OK_Form.Dispose()
        '
    End Sub
    '
    Private Sub Hustory_Index_Status_Disply()
        ' The current process object supplies the memory figures appended near the end of the
        ' status text.
        Dim dtCurrent_Process As Process = Process.GetCurrentProcess()
        '
        dsMsgDialog_Msg = "【ソフト名称】アクセス履歴   Access_History_Filer" & vbCrLf _
                 & "【　用　途　】フォルダやファイルのアクセス履歴を取得、アクセス履歴のリスト表示" & vbCrLf _
                 & "              アクセス履歴リストからフォルダやファイルにアクセス" & vbCrLf _
                 & vbCrLf _
                 & "    「Access History」をご利用頂きありがとうございます。" & vbCrLf _
                 & vbCrLf _
                 & "    起動プロセス     ：   Access_History_Filer( " _
                 & dtProgram_Process_ID & " )" & vbCrLf _
                 & vbCrLf _
                 & "　  コンピュータ　   ：   " & dcProgram_Host_Name & vbCrLf _
                 & "  　ご利用ユーザ　   ：   " & dcProgram_User_Name & " " & vbCrLf _
                 & vbCrLf
        '
        dsMsgDialog_Msg = dsMsgDialog_Msg _
                & "     　　　　 ＜ リソース状況 ＞" & vbCrLf _
                & vbCrLf

        ' Each resource line shows used entries over maximum entries, for example "12 / 100 エントリ"
        ' for the extension table.
        dsMsgDialog_Msg = dsMsgDialog_Msg _
                        & "        拡張子情報数　　　　　： 　 " & dtExtension_Data_Use_Entry & " / " _
                        & dtExtension_Data_Max_Entry & " エントリ" & vbCrLf
        '
        dsMsgDialog_Msg = dsMsgDialog_Msg _
                        & "        Image情報数　 　　　　： 　 " & dtExe_Program_Use_Entry & " / " _
                        & dtExe_Program_Max_Entry & " エントリ" & vbCrLf
        '
        dsMsgDialog_Msg = dsMsgDialog_Msg _
                        & "        物理メモリ使用量      ： 　  " & Format(dtCurrent_Process.WorkingSet64 / 1024 / 1024, "#.#0") & " mb" & vbCrLf

        ' Memory sizes arrive in bytes and are divided by 1024 twice to give megabytes; 52,428,800
        ' bytes becomes 50. The virtual size gets the same conversion as the physical working set
        ' above.
        dsMsgDialog_Msg = dsMsgDialog_Msg _
                        & "        仮想メモリ使用量      ：  　 " & Format(dtCurrent_Process.VirtualMemorySize64 / 1024 / 1024, "#.#0") & " mb" & vbCrLf
        ' The status text is shown in the timed message form rather than the OK form used by the
        ' two notices.
        Call History_Menu_Message_Time_Form.ShowDialog()
        History_Menu_Message_Time_Form.Dispose()
        '
    End Sub
    '
    Private Sub Hustory_Index_Status_Log_Memory()
        '   log へメモリ状況を付加
        Dim dtCurrent_Process As Process = Process.GetCurrentProcess()
        '
        dcLog_Save_Log = dcLog_Save_Log _
                       & "  物理メモリ使用量 ： " & Format(dtCurrent_Process.WorkingSet64 / 1024 / 1024, "#.#0") & " mb"
        ' Both figures are appended to the end of whatever dcLog_Save_Log already holds, each
        ' after a two-space prefix. Nothing here writes or clears the log.
        dcLog_Save_Log = dcLog_Save_Log _
                       & "  仮想メモリ使用量 ： " & Format(dtCurrent_Process.VirtualMemorySize64 / 1024 / 1024, "#.#0") & " mb"
        '
    End Sub

    ''' <summary>
    ''' On hover, shows which history list the menu is currently set to and its source location,
    ''' both on the button and in a short message.
    ''' </summary>
    Private Sub History_Menu_Msg_Button_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Menu_Msg_Button.MouseEnter
        '
        Dim dtHistory_Menu_Form_Button_Name As String
        Dim dtHistory_Menu_Form_Button_Folder As String
        '           
        '   History_Menu_Form_Mode = Start は処理をしない
        If dtHistory_Menu_Form_Mode = "Start" Then
            ' While the menu form is still in "Start" mode, hovering changes nothing.
            Exit Sub
        End If
        '
        Select Case dtHistory_Menu_Form_Menu
            Case "Master"
                dtHistory_Menu_Form_Menu = "Master"
                dtHistory_Menu_Form_Button_Name = "アクセス履歴(Master)"
                dtHistory_Menu_Form_Button_Folder = dtHistory_Folder_Read.Path
                '
            Case "Sum_Master"
                dtHistory_Menu_Form_Menu = "Sum_Master"
                dtHistory_Menu_Form_Button_Name = "アクセス履歴(過去)"
                dtHistory_Menu_Form_Button_Folder = dtHistory_Folder_Read.Path
                '
            Case "Filter"
                dtHistory_Menu_Form_Menu = "Filter"
                ' Filtered lists are labelled by their type. If the type is none of Folder, File
                ' or Extension, the label stays Nothing, and the button text and the first message
                ' line come out empty.
                Select Case dtHistory_Menu_Form_Type
                    Case "Folder"
                        dtHistory_Menu_Form_Button_Name = "アクセス履歴のフォルダ"
                    Case "File"
                        dtHistory_Menu_Form_Button_Name = "アクセス履歴のファイル"
                    Case "Extension"
                        dtHistory_Menu_Form_Button_Name = "アクセス履歴の拡張子"
                End Select

                ' Filtered lists show the temporary save file name as their source, where the
                ' other menus show the read folder path.
                dtHistory_Menu_Form_Button_Folder = dcProgram_Temp_Save_File_Name
                '
            Case "Save_Master"
                dtHistory_Menu_Form_Menu = "Save_Master"
                dtHistory_Menu_Form_Button_Name = "保存したアクセス履歴"
                dtHistory_Menu_Form_Button_Folder = dtHistory_Folder_Read.Path
                '
            Case Else
                ' An unrecognised menu value is written back as "Master" in the shared field, so
                ' code that reads the menu afterwards sees "Master". The label is the generic
                ' history name without a suffix.
                dtHistory_Menu_Form_Menu = "Master"
                dtHistory_Menu_Form_Button_Name = "アクセス履歴"
                dtHistory_Menu_Form_Button_Folder = dtHistory_Folder_Read.Path
                '
        End Select
        '
        History_Menu_Msg_Button.Text = dtHistory_Menu_Form_Button_Name
        ' The short message is 800 wide and placed at the position stored for the menu form's
        ' messages, with wait type "S".
        dtShort_Msg_Width = 800
        dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
        dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
        dtShort_Wait_Type = "S"

        ' Two-line message: the list label first, then its folder path or temporary file name.
        dtShort_Mag = dtHistory_Menu_Form_Button_Name & vbCrLf _
                    & dtHistory_Menu_Form_Button_Folder

        ' Called only after all the dtShort_ fields above have been filled.
        Call History_Menu_Short_Msg()
        '
    End Sub

End Class
