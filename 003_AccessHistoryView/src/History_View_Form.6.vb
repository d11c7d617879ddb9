' Runs the window behaviour of the history view form: tray-icon clicks, the hide, size-cycle and
' close buttons, keyboard shortcuts, dragging the borderless window, the left-hand menu, and the
' resource and log message dialogs. Most state lives in shared module fields rather than the form.
' The one-letter code in dtHistory_View_Form_Visible records the current size mode. The saved
' top/left and the derived message anchor (dtHistory_View_Form_Msg_Top/Left) place every pop-up
' next to the window. Handlers that move or resize the window recompute that anchor, so later
' short messages and menus open beside the icon button.
Imports System
Imports System.Windows.Forms
Imports System.IO
Imports System.ComponentModel

Partial Public Class History_View_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns on option flags 100 to 118 from marker files. Each flag is set to 1 when a file with
    ''' the same name plus ".txt" exists in dcProgram_Proc_File_Dir. A missing file leaves the flag
    ''' at whatever value it already had, so this routine can only switch options on, never off.
    ''' Flag 113 is read by History_View_Menu_Term to decide whether process data is recorded at
    ''' exit.
    ''' </summary>
    Private Sub History_Form_Test_Option_Set()
        Dim wkFileName As String

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_100.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_100 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_101.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_101 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_102.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_102 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_103.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_103 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_104.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_104 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_105.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_105 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_106.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_106 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_107.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_107 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_108.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_108 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_109.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_109 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_110.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_110 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_111.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_111 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_112.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_112 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_113.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_113 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_114.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_114 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_115.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_115 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_116.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_116 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_117.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_117 = 1
        End If

        wkFileName = dcProgram_Proc_File_Dir & "\dtOption_Select_118.txt"
        If My.Computer.FileSystem.FileExists(wkFileName) Then
            dtOption_Select_118 = 1
        End If
    End Sub
#Region "フォーム終了処理"

    ''' <summary>
    ''' Hides the tray icon as the form closes, so the icon is taken down together with the window.
    ''' </summary>
    Private Sub History_Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        History_NotifyIcon.Visible = False

    End Sub

#End Region

#Region "トレイアイコンのテスト"

    ''' <summary>
    ''' A single tray click brings the window back in normal mode ("N") at its saved position and
    ''' normal size. It also recomputes the message anchor: the saved top/left moved down and right
    ''' by the icon button's size.
    ''' </summary>
    Private Sub History_NotifyIcon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_NotifyIcon.Click

        dtHistory_View_Form_Visible = "N"

        Me.Height = dtHistory_View_Form_Nomal_Height
        Me.Width = dtHistory_View_Form_Nomal_Width

        Me.Top = dtHistory_View_Form_Top
        Me.Left = dtHistory_View_Form_Left

        dtHistory_View_Form_Msg_Top = dtHistory_View_Form_Top + History_Icon_Button.Height
        dtHistory_View_Form_Msg_Left = dtHistory_View_Form_Left + History_Icon_Button.Width

        Me.Visible = True

    End Sub

    ''' <summary>
    ''' Runs the same restore as a single click, but also removes the window border. It then calls
    ''' History_View_Menu_Term, which logs, closes the message form and ends the application, so a
    ''' double-click on the tray icon exits the program.
    ''' </summary>
    Private Sub History_NotifyIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_NotifyIcon.DoubleClick

        FormBorderStyle = FormBorderStyle.None

        dtHistory_View_Form_Visible = "N"

        Me.Height = dtHistory_View_Form_Nomal_Height
        Me.Width = dtHistory_View_Form_Nomal_Width

        Me.Top = dtHistory_View_Form_Top
        Me.Left = dtHistory_View_Form_Left

        dtHistory_View_Form_Msg_Top = dtHistory_View_Form_Top + History_Icon_Button.Height
        dtHistory_View_Form_Msg_Left = dtHistory_View_Form_Left + History_Icon_Button.Width

        Me.Visible = True

        History_View_Menu_Term()

    End Sub

#End Region

#Region "History_View_Minimum_Button イベント →[ 格    納 ]"
    ''' <summary>
    ''' The hide button always records state "C". It only hides the window if the window is
    ''' currently visible. Either way it then puts the window back at the saved position and
    ''' squeezes it to 28 by 28 pixels. The next Shrink button click (case "C") restores it to
    ''' normal size and shows it again.
    ''' </summary>
    Private Sub History_View_Minimum_Button_Click(sender As Object, e As EventArgs) Handles History_View_Minimum_Button.Click

        Select Case Me.Visible
            Case True
                dtHistory_View_Form_Visible = "C"
                Me.Visible = False

            Case False
                dtHistory_View_Form_Visible = "C"

        End Select

        ' Uses the saved coordinates rather than the current ones, so a hidden window reopens
        ' where it was last placed by a drag.
        Me.Top = dtHistory_View_Form_Top
        Me.Left = dtHistory_View_Form_Left

        Me.Height = 28
        Me.Width = 28

        dtHistory_View_Form_Msg_Top = dtHistory_View_Form_Top + History_Icon_Button.Height
        dtHistory_View_Form_Msg_Left = dtHistory_View_Form_Left + History_Icon_Button.Width

    End Sub
#End Region

#Region "History_View_Shrink_Button Event →[縮小/標準／最大]"

    ''' <summary>
    ''' Cycles the window through three sizes using the state code. "C" (hidden) or "S" (mini) go to
    ''' "N" (normal). "N" goes to "O" (full screen at 0,0). "O" goes to "S". Each time, the button
    ''' caption names the size the next click will give: 最大 in normal, 縮小 in full screen, 標準 in
    ''' mini. Each branch also sets the Path column width to match the window and recomputes the
    ''' message anchor from the new top/left.
    ''' </summary>
    Private Sub History_View_Shrink_Button_Click(sender As Object, e As EventArgs) Handles History_View_Shrink_Button.Click

        Select Case dtHistory_View_Form_Visible
            Case "C", "S"
                dtHistory_View_Form_Visible = "N"

                Me.Top = dtHistory_View_Form_Top
                Me.Left = dtHistory_View_Form_Left

                Me.Height = dtHistory_View_Form_Nomal_Height
                Me.Width = dtHistory_View_Form_Nomal_Width

                ' In normal mode the next click maximises, so the caption offers 最大.
                History_View_Shrink_Button.Text = "最大"

                dtHistory_View_Form_Msg_Top = Me.Top + History_Icon_Button.Height
                dtHistory_View_Form_Msg_Left = Me.Left + History_Icon_Button.Width

                History_DataGridView.Columns("viColumn_Path").Width = dtHistory_View_Path_Shrink_Width

                Me.Visible = True

            Case "N"
                ' Full screen ignores the saved position and covers the whole work area given by
                ' dcWindows_Max_Height/Width.
                dtHistory_View_Form_Visible = "O"

                Me.Top = 0
                Me.Left = 0

                Me.Height = dcWindows_Max_Height
                Me.Width = dcWindows_Max_Width

                History_View_Shrink_Button.Text = "縮小"

                ' Rows that fit in full screen: screen height minus the header panel, 28 and 5,
                ' divided by a 21-pixel row. With a 1080 screen and a 40 header, (1080 - 73) / 21
                ' = 47.95, which is truncated to 47.
                dtHistory_View_Fome_Max_Line = CShort(Math.Floor((dcWindows_Max_Height - (History_View_HDR_Panel.Height + 28 + 5)) / 21))

                dtHistory_View_Form_Msg_Top = Me.Top + History_Icon_Button.Height
                dtHistory_View_Form_Msg_Left = Me.Left + History_Icon_Button.Width

                History_DataGridView.Columns("viColumn_Path").Width = dtHistory_View_Path_Max_Width

                Me.Visible = True

            Case "O"
                ' Mini mode goes back to the saved position but uses the mini height and width.
                dtHistory_View_Form_Visible = "S"

                Me.Top = dtHistory_View_Form_Top
                Me.Left = dtHistory_View_Form_Left

                Me.Height = dtHistory_View_Form_Mini_Height
                Me.Width = dtHistory_View_Form_Mini_Width

                History_View_Shrink_Button.Text = "標準"

                ' Same row count for the mini size, without the extra 5. With a mini height of 400
                ' and a 40 header, (400 - 68) / 21 = 15.8, which is truncated to 15.
                dtHistory_View_Fome_Shrink_Line = CShort(Math.Floor((dtHistory_View_Form_Mini_Height - (History_View_HDR_Panel.Height + 28)) / 21))
                dtHistory_View_Form_Msg_Top = Me.Top + History_Icon_Button.Height
                dtHistory_View_Form_Msg_Left = Me.Left + History_Icon_Button.Width

                History_DataGridView.Columns("viColumn_Path").Width = dtHistory_View_Path_Shrink_Width

                Me.Visible = True

        End Select

    End Sub

    ''' <summary>
    ''' A right-click on the same button resizes only one dimension and leaves the state code and
    ''' caption unchanged. From hidden or mini it widens to the normal width. From normal it widens
    ''' to the full screen width. From full screen it drops to the normal height.
    ''' </summary>
    Private Sub History_View_Shrink_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_View_Shrink_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case dtHistory_View_Form_Visible
                Case "C", "S"
                    Me.Width = dtHistory_View_Form_Nomal_Width
                Case "N"
                    Me.Width = dcWindows_Max_Width
                Case "O"
                    Me.Height = dtHistory_View_Form_Nomal_Height
            End Select
        End If
    End Sub
#End Region

#Region "History_View_Form_KeyDown Event"

    ''' <summary>
    ''' Keyboard shortcuts for the form: Alt combinations open menus, switch views and press the
    ''' window buttons, and Shift combinations act on history entries and on the grid selection.
    ''' Alt+0 has a case of its own with an empty body, so it does nothing. Keys that match no case
    ''' are passed over silently.
    ''' </summary>
    Private Sub History_Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.Alt = True Or e.Shift = True Then
            Select Case e.KeyCode
                Case Keys.D0 And e.Alt = True

                Case Keys.D1 And e.Alt = True
                    History_Left_Menu_Button.PerformClick()
                Case Keys.D2 And e.Alt = True
                    ' The left menu button is disabled while the right menu routine runs and
                    ' re-enabled afterwards, so the left menu cannot be opened on top of it.
                    History_Left_Menu_Button.Enabled = False
                    History_Right_Menu_Button_Proc()
                    History_Left_Menu_Button.Enabled = True
                Case Keys.L And e.Alt = True
                    Call History_View_Manu_History_List_Open_Close()
                Case Keys.B And e.Alt = True
                    Call History_View_Save_Button.PerformClick()
                Case Keys.S And e.Alt = True
                    Call History_View_Sort_Button.PerformClick()
                Case Keys.Q And e.Alt = True
                    Call History_View_Minimum_Button.PerformClick()
                Case Keys.M And e.Alt = True
                    Call History_View_Shrink_Button.PerformClick()
                Case Keys.T And e.Alt = True
                    Call History_View_Term_Button.PerformClick()
                Case Keys.D3 And e.Alt = True
                    Call History_View_Menu_Setup()
                Case Keys.D4 And e.Alt = True
                    ' Alt+4, Alt+5 and Alt+6 set both the menu name and a mode before
                    ' History_View_Menu_Setup builds the view. Alt+3 calls the setup with whatever
                    ' menu and mode are already set.
                    dtHistory_View_Form_Menu = "Sum_Master"
                    dtHistory_View_Form_Mode = "-"
                    Call History_View_Menu_Setup()
                Case Keys.D5 And e.Alt = True
                    dtHistory_View_Form_Menu = "Filter"
                    dtHistory_View_Form_Mode = "Menu"
                    Call History_View_Menu_Setup()
                Case Keys.D6 And e.Alt = True
                    dtHistory_View_Form_Menu = "Save_Master"
                    dtHistory_View_Form_Mode = "-"
                    Call History_View_Menu_Setup()
                Case Keys.Z And e.Alt = True
                    Call History_View_Message_Process_Data()

                Case Keys.D And e.Shift = True
                    Call History_View_Right_Menu_Select_History_Delete()
                Case Keys.R And e.Shift = True
                    Call History_View_Right_Menu_Select_History_Delete_Reset()
                Case Keys.H And e.Shift = True
                    Call History_View_Right_Menu_History_Hold_Delete()
                Case Keys.J And e.Shift = True
                    Call History_View_Right_Menu_History_Hold_Delete_Reset()
                Case Keys.E And e.Shift = True
                    Call History_View_Right_Menu_History_Delete_Erase()

                Case Keys.C And e.Shift = True
                    Call History_DataGridView.SelectAll()
                Case Keys.F And e.Shift = True
                    Call History_DataGridView.ClearSelection()

                Case Keys.U And e.Shift = True
                    Call History_View_Manu_Index_Initilaize()

                Case Keys.V And e.Shift = True
                    Call History_View_Log_Output()
            End Select
        End If

    End Sub
#End Region

#Region "History_View_Menu_Not_Support_Key Sun"

    ''' <summary>
    ''' Shows a warning next to the window saying the shortcut is not supported. The position comes
    ''' from the message anchor, and the width is fixed at 350.
    ''' </summary>
    Private Sub History_View_Menu_Not_Support_Key()

        dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
        dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
        dtShort_Msg_Width = 350
        dtShort_Mag = "*W アクセス履歴(View)" & vbCrLf &
                             "未サポートのショートカットです。"
        Call History_Short_Msg()

    End Sub

#End Region

#Region " History_View_Manu_History_List_Open_Close Sun"

    ''' <summary>
    ''' Opens or closes the history list using dtHistory_View_Form_Open. Opening forces the size
    ''' state to "C" and presses the Shrink button, whose "C" branch restores normal size and shows
    ''' the window. Closing only cuts the height down to the icon button's height, leaving the top
    ''' strip on screen, and does not change the size state.
    ''' </summary>
    Private Sub History_View_Manu_History_List_Open_Close()

        Select Case dtHistory_View_Form_Open
            Case "C"
                dtHistory_View_Form_Open = "O"
                dtHistory_View_Form_Visible = "C"
                Call History_View_Shrink_Button.PerformClick()
            Case "O"
                dtHistory_View_Form_Open = "C"
                Me.Height = History_Icon_Button.Height
        End Select

    End Sub
#End Region

#Region "History_View_Term_Button 終了処理"
    Private Sub History_View_Term_Button_Click(sender As Object, e As EventArgs) Handles History_View_Term_Button.Click

        Call History_View_Menu_Term()

    End Sub

    ''' <summary>
    ''' Shuts the program down in a fixed order. First it hides the tray icon. It records process
    ''' data if option 113 is on. It writes the end-of-run log entry, then flushes the log and
    ''' closes the short message form. Application.Exit comes last so that each of these steps
    ''' finishes first.
    ''' </summary>
    Private Sub History_View_Menu_Term()

        History_NotifyIcon.Visible = False
        If dtOption_Select_113 = 1 Then
            ' Status "C" and this routine's name are passed through shared fields to the
            ' process-history routine called next.
            dtProcess_Data_Status = "C"
            dtProcess_Data_Title = "History_View_Menu_Term"
            Call History_Form_Get_Processes_Access_History()
        End If

        dcLog_Save_Title = "History_View Ended"
        dcLog_Save_Log = "Home_Path ： " & dcProgram_Home_Dir & " , Menu ： " & dtHistory_View_Form_Menu
        ' Must run after dcLog_Save_Log is set, because it appends the memory figures to that text
        ' rather than replacing it.
        Call History_View_Process_Memory_Make()

        Call History_View_Module_Log_Process.History_View_Module_Log_Data_Save()
        Call History_View_Module_Log_Process.History_View_Module_Log_Data_Output()

        Call My.Forms.History_Short_Msg_Form.History_Short_Msg_Form_Close()

        Application.Exit()

    End Sub
#End Region

#Region "ログ情報の出力"
    ''' <summary>
    ''' Shift+V handler. It writes out the stored log only when dcLog_Save_Entry is above zero and
    ''' confirms with an info message. With zero or fewer entries it shows a warning and writes
    ''' nothing. Both messages appear at the window's message anchor with a width of 250.
    ''' </summary>
    Private Sub History_View_Log_Output()

        If dcLog_Save_Entry > 0 Then
            Call History_View_Module_Log_Process.History_View_Module_Log_Data_Output()
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 250
            dtShort_Mag = "*I ログ情報の出力" & vbCrLf &
                "ログ情報を出力しました。"
            Call History_Short_Msg()
        Else
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 250
            dtShort_Mag = "*W ログ情報の出力" & vbCrLf &
                "出力するログ情報が蓄積されてません。"
            Call History_Short_Msg()
        End If

    End Sub

    ''' <summary>
    ''' Adds a line with the process's physical and virtual memory to the pending log text. Bytes
    ''' are divided by 1024 twice to give megabytes, so 157286400 bytes becomes 150 before
    ''' formatting.
    ''' </summary>
    Private Sub History_View_Process_Memory_Make()

        Dim p As System.Diagnostics.Process

        p = System.Diagnostics.Process.GetCurrentProcess()

        dcLog_Save_Log = dcLog_Save_Log & vbCrLf & "   物理メモリ使用量  ： " & Format(p.WorkingSet64 / 1024 / 1024, "#.#0") & " mb   仮想メモリ使用量  ： " & Format(p.VirtualMemorySize64 / 1024 / 1024, "#.#0") & " mb"

    End Sub


#End Region


#Region "Processメモリ状況"
    ''' <summary>
    ''' Builds the resource dialog text in the shared dsMsgDialog_Msg field. The text has a product
    ''' header, process ID, host and user, then extension table use against its maximum, then memory
    ''' in megabytes. A font line follows only when option 25 is 0, 1 or 2 (size 9, 9.5 or 10); any
    ''' other value leaves the font line out. The dialog reads the field, is shown modally and
    ''' disposed, and then the same text is saved to the log under "History_Process_Disply".
    ''' </summary>
    Private Sub History_View_Message_Process_Data()

        Dim p As System.Diagnostics.Process

        History_Module_Table.dsMsgDialog_Msg = "  【ソフト名称】アクセス履歴   Access History View" & vbCrLf &
                        "【　用　途　】フォルダやファイルのアクセス履歴を取得、アクセス履歴のリスト表示" & vbCrLf &
                        "              アクセス履歴リストからフォルダやファイルにアクセス" & vbCrLf &
                        vbCrLf &
                        "    「Access History」をご利用頂きありがとうございます。" & vbCrLf &
                        vbCrLf &
                        "    起動プロセス      :   Access_History_View ( " & dtProgram_Process_ID & " )" & vbCrLf &
                        vbCrLf &
                        "    コンピュータ      :   " & dcProgram_Host_Name & vbCrLf &
                        "    ご利用ユーザ      :   " & dcProgram_User_Name & " " & vbCrLf &
                        vbCrLf

        p = System.Diagnostics.Process.GetCurrentProcess()
        History_Module_Table.dsMsgDialog_Msg = History_Module_Table.dsMsgDialog_Msg &
         "           ＜ リソース状況 ＞" & vbCrLf &
         vbCrLf &
         "        拡張子情報数          ：     " & dtExtension_Data_Use_Entry & " / " & dtExtension_Data_Max_Entry & " エントリ" & vbCrLf &
         "        物理メモリ使用量      ：     " & Format(p.WorkingSet64 / 1024 / 1024, "#.#0") & " mb" & vbCrLf &
         "        仮想メモリ使用量      ：     " & Format(p.VirtualMemorySize64 / 1024 / 1024, "#.#0") & " mb" & vbCrLf

        Select Case dtOption_Select_25
            Case 0
                History_Module_Table.dsMsgDialog_Msg = History_Module_Table.dsMsgDialog_Msg & "        フォント              ：     ＭＳゴシック　９" & vbCrLf
            Case 1
                History_Module_Table.dsMsgDialog_Msg = History_Module_Table.dsMsgDialog_Msg & "        フォント              ：     ＭＳゴシック　９.５" & vbCrLf
            Case 2
                History_Module_Table.dsMsgDialog_Msg = History_Module_Table.dsMsgDialog_Msg & "        フォント              ：     ＭＳゴシック  １０" & vbCrLf
        End Select

        My.Forms.History_Message_Time_Form.ShowDialog()
        My.Forms.History_Message_Time_Form.Dispose()

        dcLog_Save_Title = "History_Process_Disply"
        dcLog_Save_Log = History_Module_Table.dsMsgDialog_Msg
        Call History_View_Module_Log_Process.History_View_Module_Log_Data_Save()

    End Sub

    ''' <summary>
    ''' Fills the shared dialog text with a notice that the number of started processes has hit its
    ''' limit. The notice includes the process count, host, user and a version string built from
    ''' version, revision, key version and number, and option flags 00 to 03. It then shows the OK
    ''' dialog modally.
    ''' </summary>
    Private Sub History_Message_Folder_Error()

        History_Module_Table.dsMsgDialog_Msg = "【ソフト名称】アクセス履歴   Access History View" & vbCrLf &
                        "【　用　途　】フォルダやファイルのアクセス履歴を取得、アクセス履歴のリスト表示" & vbCrLf &
                        "              アクセス履歴リストからフォルダやファイルにアクセス" & vbCrLf &
                        vbCrLf &
                        "  「Access History View」をご利用頂きありがとうございます。" & vbCrLf &
                        vbCrLf &
                        "　  起動プロセスが最大プロセス制限です。　" & vbCrLf &
                        vbCrLf &
                        "    起動プロセス      ：  " & dtProgram_Process & vbCrLf &
                        vbCrLf &
                        vbCrLf &
                        "　  コンピュータ　    :   " & dcProgram_Host_Name & vbCrLf &
                        "  　ご利用ユーザ　    :   " & dcProgram_User_Name & " " & vbCrLf &
                        vbCrLf &
                        "　  Access History View  Version " & dcProgram_Version & "-" & dcProgram_Revision & " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "

        My.Forms.History_Message_OK_Form.ShowDialog()
        My.Forms.History_Message_OK_Form.Dispose()

    End Sub

    ''' <summary>
    ''' Same layout as the process-limit notice, but tells the user that setup has not been run and
    ''' asks them to run "setup" in the extracted folder.
    ''' </summary>
    Private Sub History_Message_Non_Setup()

        History_Module_Table.dsMsgDialog_Msg = "【ソフト名称】アクセス履歴   Access History View" & vbCrLf &
                        "【　用　途　】フォルダやファイルのアクセス履歴を取得、アクセス履歴のリスト表示" & vbCrLf &
                        "              アクセス履歴リストからフォルダやファイルにアクセス" & vbCrLf &
                        vbCrLf &
                        "  「Access History View」をご利用頂きありがとうございます。" & vbCrLf &
                        vbCrLf &
                        "　  セットアップが未実施です。" & vbCrLf &
                        vbCrLf &
                        "    解凍されましたフォルダ内「setup」の実行をお願いします。!!    " & vbCrLf &
                        vbCrLf &
                        "　  コンピュータ　    :   " & dcProgram_Host_Name & vbCrLf &
                        "  　ご利用ユーザ　    :   " & dcProgram_User_Name & " " & vbCrLf &
                        vbCrLf &
                        "　  Access History View  Version " & dcProgram_Version & "-" & dcProgram_Revision & " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "

        My.Forms.History_Message_OK_Form.ShowDialog()
        My.Forms.History_Message_OK_Form.Dispose()

    End Sub
#End Region


#Region "Form MouseDown, MouseMove, MouseUp Set"

    ''' <summary>
    ''' Dragging works from the form itself, the icon button and the form button, because all three
    ''' share these handlers. The pressed point is in the coordinates of whichever control was
    ''' pressed.
    ''' </summary>
    Private Sub History_View_Form_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, History_Icon_Button.MouseDown, History_View_Fome_Button.MouseDown
        If 0 <> (e.Button And System.Windows.Forms.MouseButtons.Left) Then
            '左ボタンで動かしているとき、クリックされている位置を覚えておく
            dtMousePoint = New System.Drawing.Point(e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' While the left button is held, the window moves by how far the pointer has travelled from
    ''' the recorded point. For example, pressing at (10,5) and moving to (40,25) shifts the window
    ''' 30 right and 20 down.
    ''' </summary>
    Private Sub History_View_Form_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, History_Icon_Button.MouseMove, History_View_Fome_Button.MouseMove
        If 0 <> (e.Button And System.Windows.Forms.MouseButtons.Left) Then

            Left += e.X - dtMousePoint.X
            Top += e.Y - dtMousePoint.Y

        End If
    End Sub

    ''' <summary>
    ''' When the mouse is released, the window always returns to normal size, whatever the size
    ''' state code says. The width is clipped at the right screen edge; for example, Left 1700 with
    ''' width 400 on a 1920-wide screen gives width 220. The final position and size are stored as
    ''' Short values, and the message anchor is rebuilt from them.
    ''' </summary>
    Private Sub History_View_Form_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, History_Icon_Button.MouseUp, History_View_Fome_Button.MouseUp

        Me.Height = dtHistory_View_Form_Nomal_Height
        Me.Width = dtHistory_View_Form_Nomal_Width

        If Me.Left + Me.Width > dcWindows_Max_Width Then
            Me.Width = dcWindows_Max_Width - Me.Left
        End If

        If Me.Top + Me.Height > dcWindows_Max_Height Then
            If dcWindows_Max_Height - Me.Top > dtHistory_View_Form_Nomal_Width Then
                Me.Height = dcWindows_Max_Height - Me.Top
            End If
        End If

        dtHistory_View_Form_Top = CShort(Me.Top)
        dtHistory_View_Form_Width = CShort(Me.Width)
        dtHistory_View_Form_Height = CShort(Me.Height)
        dtHistory_View_Form_Left = CShort(Me.Left)

        dtHistory_View_Form_Msg_Top = dtHistory_View_Form_Top + History_Icon_Button.Height
        dtHistory_View_Form_Msg_Left = dtHistory_View_Form_Left + History_Icon_Button.Width

    End Sub
#End Region

#Region "・Left_Menu Button"

    ''' <summary>
    ''' Fills the shared menu array: entry 0 is the title and entries 1 to 5 are the choices. It
    ''' sets the entry count and position, then shows the left menu dialog modally and acts on the
    ''' index that dialog leaves in dtLeft_Form_Select. Choice 0 means nothing was picked and only
    ''' resets the header caption.
    ''' </summary>
    Private Sub History_Left_Menu_Button_Click(sender As Object, e As EventArgs) Handles History_Left_Menu_Button.Click

        dtLeft_Form_Req_Menu_Entry = 5
        dtHistory_View_Form_Msg_Top = Me.Top + History_Icon_Button.Height
        dtHistory_View_Form_Msg_Left = Me.Left + History_Icon_Button.Width

        dtLeft_Form_Req_Top = dtHistory_View_Form_Msg_Top
        dtLeft_Form_Req_Left = dtHistory_View_Form_Msg_Left

        dtLeft_Form_Menu(0) = "アクセス履歴View選択メニュー"
        dtLeft_Form_Menu(1) = "･[履歴] アクセス履歴の表示　"
        dtLeft_Form_Menu(2) = "･[履歴] アクセス履歴の表示(過去)　"
        dtLeft_Form_Menu(3) = "･[履歴] アクセス履歴の検索　"
        dtLeft_Form_Menu(4) = "･[履歴] 保存したアクセス履歴の表示　"
        dtLeft_Form_Menu(5) = "･[履歴] リソース状況の表示　"

        My.Forms.History_Aggregate_Left_Menu_Form.ShowDialog()
        My.Forms.History_Aggregate_Left_Menu_Form.Dispose()

        Select Case dtLeft_Form_Select
            Case 0
                History_View_HDR_Button.Text = "≪メニューの選択≫"
            Case 1
                dtHistory_View_Form_Menu = CType("Master", String)
                Call History_View_Menu_Setup()

            Case 2
                dtHistory_View_Form_Menu = CType("Sum_Master", String)
                Call History_View_Menu_Setup()

            Case 3

                ' The search choice rebuilds the view only if the filter dialog left a mode of
                ' Folder, File or Extension. Any other mode, such as a cancelled filter, leaves
                ' the current view as it is.
                Call History_Left_Menu_Filter()
                Select Case History_Module_Table.dtHistory_View_Form_Mode
                    Case "Folder", "File", "Extension"
                        Call History_View_Menu_Setup()
                End Select
            Case 4
                dtHistory_View_Form_Menu = CType("Save_Master", String)
                Call History_View_Menu_Setup()
            Case 5
                Call History_View_Message_Process_Data()
        End Select

        ' Turning TopMost on and then straight off brings the window to the front after the modal
        ' menu closes, without leaving it pinned above other windows.
        Me.TopMost = True
        Me.TopMost = False

    End Sub

#End Region

End Class
