' Handles the keyboard, mouse and menu input of the monthly access-history aggregate window, and
' shuts the program down. Alt and Shift shortcuts, the menu button and the left-hand menu dialog
' all lead to the same small menu procedures. The Select_File and search procedures only record a
' mode, menu and type string and start History_Aggregate_Menu_Timer, so the real work runs later,
' when that timer fires. Short status messages are placed at the anchor in
' dtHistory_Aggregate_Form_Msg_Top/Left, which is recomputed whenever the form is moved, collapsed
' or its menu opens. Dragging by the image button moves the form, and releasing the button
' restores the normal size, clipped to the screen.
Partial Public Class History_Aggregate_View_Form
    Inherits System.Windows.Forms.Form

    Private Sub History_Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Only Alt or Shift combinations are handled here; plain keys fall through untouched.
        If e.Alt Or e.Shift Then
            ' Case values are tested in order and the first match wins. With Option Strict off,
            ' e.Alt and e.Shift become -1 when True and 0 when False. So Keys.D1 And e.Alt equals
            ' Keys.D1 only while Alt is held, and otherwise collapses to 0, which a pressed key
            ' code does not match. Alt+E therefore reaches the Alt case below. Shift+E, where the
            ' Alt case collapses to 0, reaches the Shift case. Alt+Shift+E takes the Alt case
            ' because it comes first.
            Select Case e.KeyCode
                ' Alt+0 is matched and deliberately does nothing.
                Case Keys.D0 And e.Alt
                Case Keys.D1 And e.Alt
                    History_Aggregate_Menu_Button.PerformClick()
                ' The menu button is disabled while the right-hand menu procedure runs, so it
                ' cannot raise Click until that call returns.
                Case Keys.D2 And e.Alt
                    History_Aggregate_Menu_Button.Enabled = False
                    Call History_Right_Menu_Button_Proc()
                    History_Aggregate_Menu_Button.Enabled = True
                Case Keys.L And e.Alt
                    History_Aggregate_Message_Button.PerformClick()
                Case Keys.U And e.Alt
                    History_Aggregate_Save_Button.PerformClick()
                Case Keys.Q And e.Alt
                    History_Aggregate_Task_Ber_Button.PerformClick()
                Case Keys.M And e.Alt
                    History_Aggregate_Windows_Button.PerformClick()
                Case Keys.T And e.Alt
                    History_Aggregate_Term_Button.PerformClick()
                Case Keys.D3 And e.Alt
                    Call History_Aggregate_Manu_Aggregate_File_Select()
                Case Keys.D4 And e.Alt
                    Call History_Aggregate_Manu_Aggregate_Folder_Search()
                Case Keys.D5 And e.Alt
                    Call History_Aggregate_Manu_Aggregate_File_Search()
                Case Keys.D6 And e.Alt
                    Call History_Aggregate_Manu_Aggregate_Extension_Search()
                Case Keys.E And e.Alt
                    Call History_Aggregate_Manu_Aggregate_Delete()
                Case Keys.Z And e.Alt
                    Call History_View_Message_Process_Data()
                'History ,At History_aggregate
                Case Keys.D And e.Shift
                    Call History_Aggregate_Select_Data_Delete()
                Case Keys.R And e.Shift
                    Call History_Aggregate_Select_Data_Delete_Reset()
                Case Keys.H And e.Shift
                    Call History_Aggregate_Hold_Data_Delete()
                Case Keys.J And e.Shift
                    Call History_Aggregate_Hold_Data_Delete_Reset()
                Case Keys.E And e.Shift
                    Call History_Aggregate_Delete_Data_Erase()
                Case Keys.F And e.Shift
                    Call History_Aggregate_All_Delete_Data_Reset()
                'Common
                Case Keys.C And e.Shift
                    ' Shift+C and Shift+B select or clear every grid row.
                    Call History_Aggregate_DataGridView.SelectAll()
                Case Keys.B And e.Shift
                    Call History_Aggregate_DataGridView.ClearSelection()
                Case Keys.N And e.Shift
                    Call History_View_History_Data_ReRead()
                Case Keys.V And e.Shift
                    Call History_View_Log_Output()
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Shows a warning through the shared short-message fields. The message is placed at the form's
    ''' current message anchor with a fixed width of 350.
    ''' </summary>
    Private Sub History_View_Menu_Not_Support_Key()

        dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
        dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
        dtShort_Msg_Width = 350
        dtShort_Mag = "*W アクセス履歴月次集計View(履歴)" & vbCrLf &
            "未サポートのショートカットです。"
        Call History_Short_Msg()

    End Sub

    ''' <summary>
    ''' Toggles the form between collapsed ('C') and open ('O'), using dtHistory_Aggregate_Form_Open
    ''' as the stored state.
    ''' </summary>
    Private Sub History_Aggregate_Message_Button_Click(sender As Object, e As EventArgs) Handles History_Aggregate_Message_Button.Click

        Select Case dtHistory_Aggregate_Form_Open
            Case "O"c
                dtHistory_Aggregate_Form_Open = "C"c
                ' When collapsing, the form is placed just below the history form and shrunk to
                ' the height of the image button, so only its header row stays visible.
                Top = dtHistory_Form_Top + dtHistory_Form_Height
                Left = dtHistory_Form_Width
                Width = dtHistory_Aggregate_Form_Nomal_Width
                Height = History_Aggregate_Image_Button.Height
                ' The message anchor sits one image-button height below and one image-button width
                ' to the right of the form's top-left corner. For example, with Top 100, Left 200
                ' and a 32x32 button, the anchor is (132, 232).
                dtHistory_Aggregate_Form_Msg_Top = Top + History_Aggregate_Image_Button.Height
                dtHistory_Aggregate_Form_Msg_Left = Left + History_Aggregate_Image_Button.Width

            Case "C"c
                dtHistory_Aggregate_Form_Open = "O"c
                ' When reopening, the saved visible mode picks the size: 'N' restores the normal
                ' size and 'O' restores the maximized one. Any other value leaves the size as it
                ' is and only shows the form.
                Select Case dtHistory_Aggregate_Form_Visible
                    Case "N"c
                        Call History_Aggregate_Windows_Nomal()
                    Case "O"c
                        Call History_Aggregate_Windows_Max()
                End Select
                Visible = True
        End Select

    End Sub

    Private Sub History_Aggregate_Term_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles History_Aggregate_Term_Button.Click

        Call History_Aggregate_Menu_Term()

    End Sub

    ''' <summary>
    ''' Runs the shutdown sequence and ends the application with Application.Exit.
    ''' </summary>
    Private Sub History_Aggregate_Menu_Term()

        ' The tray icon is hidden before the exit so that it does not stay in the notification
        ' area after the process ends.
        History_Aggregate_NotifyIcon.Visible = False

        Call History_Module_Etc_History_Temp_Master_Delete()

        ' When option 113 is 1, the running processes are captured with status 'C' under a
        ' termination title before the log is written.
        Select Case dtOption_Select_113
            Case 1
                '　終了時のプロセス取得
                dtProcess_Data_Status = "C"c
                dtProcess_Data_Title = "History_Aggregate_Term"
                Call History_Form_Get_Processes_Access_History()
        End Select

        ' The title and base text must be set before History_Aggregate_Message_Process_Data_Get,
        ' because that call appends memory figures to dcLog_Save_Log rather than replacing it.
        dcLog_Save_Title = "Access_History_Aggregate_View Ended"
        dcLog_Save_Log = "Home_Path ： " & dcProgram_Home_Dir & " , Menu ： " & dtHistory_Aggregate_Form_Menu

        Call History_Aggregate_Message_Process_Data_Get()

        ' The log entry is saved first and then output, so the termination record is part of what
        ' is written out.
        Call History_View_Module_Log_Data_Save()
        Call History_View_Module_Log_Data_Output()

        History_Short_Msg_Form.History_Short_Msg_Form_Close()

        Application.Exit()

    End Sub

    ''' <summary>
    ''' Writes out the accumulated log only when dcLog_Save_Entry is above zero. Otherwise it shows
    ''' a warning that there is nothing to output.
    ''' </summary>
    Private Sub History_View_Log_Output()

        If dcLog_Save_Entry > 0 Then
            Call History_View_Module_Log_Data_Output()
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*I アクセス履歴月次集計View(ログ)" & vbCrLf & _
                    "ログ情報を出力しました。"
            Call History_Short_Msg()

        Else
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W アクセス履歴月次集計View(ログ)" & vbCrLf & _
                    "出力するログ情報が蓄積されてません。"
            Call History_Short_Msg()

        End If

    End Sub

    ''' <summary>
    ''' Appends the current process's physical and virtual memory use to dcLog_Save_Log.
    ''' </summary>
    Private Sub History_Aggregate_Message_Process_Data_Get()

        Dim myProcess As System.Diagnostics.Process

        ' 現在のプロセスを取得
        myProcess = System.Diagnostics.Process.GetCurrentProcess
        ' Dividing by 1024 twice turns bytes into megabytes. For example, a working set of
        ' 52,428,800 bytes gives 50.
        dcLog_Save_Log = dcLog_Save_Log & vbCrLf & _
                "   物理メモリ使用量  ： " & Format(myProcess.WorkingSet64 / 1024 / 1024, "#.#0") & " mb" & _
                "   仮想メモリ使用量  ： " & Format(myProcess.VirtualMemorySize64 / 1024 / 1024, "#.#0") & " mb"

    End Sub

    ''' <summary>
    ''' Builds the resource-status text: the process ID, the host and user names, the grid row
    ''' count, how many extension entries are used out of the maximum, memory use and the font
    ''' setting. It saves that text as a log entry and then shows it in the timed message dialog.
    ''' </summary>
    Private Sub History_View_Message_Process_Data()

        Dim myProcess As System.Diagnostics.Process

        ' 現在のプロセスを取得
        myProcess = System.Diagnostics.Process.GetCurrentProcess
        ' The window title is refreshed so it carries the process ID as well.
        Text = "Access_History_Aggregate_View(" & dtProgram_Process_ID & ")"

        dsMsgDialog_Msg = "【ソフト名称】アクセス履歴月次集計   Access History_Aggregate_View" & vbCrLf & _
                "【　用　途　】フォルダやファイルのアクセス履歴を取得、アクセス履歴月次集計のリスト表示" & vbCrLf & _
                "              アクセス履歴リストからフォルダやファイルにアクセス" & vbCrLf & _
                "              アクセス履歴月次集計と集計リストの表示            " & vbCrLf & _
                vbCrLf & _
                "    「Access History」をご利用頂きありがとうございます。" & vbCrLf & _
                vbCrLf & _
                "    起動プロセス      :   Access_History_Aggregate_View( " & dtProgram_Process_ID & " )" & vbCrLf & _
                vbCrLf & _
                "    コンピュータ      :   " & dcProgram_Host_Name & vbCrLf & _
                "    ご利用ユーザ      :   " & dcProgram_User_Name & " " & vbCrLf & _
                vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & _
                "           ＜ リソース状況 ＞" & vbCrLf & _
                vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & _
                "        アクセツ履歴月次集計  ：     " & Format(History_Aggregate_DataGridView.Rows.Count, "###,##0") & " エントリ" & vbCrLf & _
                vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & _
                "        拡張子情報数          ：     " & dtExtension_Data_Use_Entry & " / " & dtExtension_Data_Max_Entry & " エントリ" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & _
                "        物理メモリ使用量      ：     " & Format(myProcess.WorkingSet64 / 1024 / 1024, "#.#0") & " mb" & vbCrLf
        dsMsgDialog_Msg = dsMsgDialog_Msg & _
                "        仮想メモリ使用量      ：  　 " & Format(myProcess.VirtualMemorySize64 / 1024 / 1024, "#.#0") & " mb" & vbCrLf

        ' Option 25 picks the font line: 0, 1 and 2 map to sizes 9, 9.5 and 10. Any other value
        ' adds no font line.
        Select Case dtOption_Select_25
            Case 0
                dsMsgDialog_Msg = dsMsgDialog_Msg &
                        "        フォント              ：     ＭＳゴシック　９" & vbCrLf
            Case 1
                dsMsgDialog_Msg = dsMsgDialog_Msg &
                        "        フォント              ：     ＭＳゴシック　９.５" & vbCrLf
            Case 2
                dsMsgDialog_Msg = dsMsgDialog_Msg &
                        "        フォント              ：     ＭＳゴシック　１０" & vbCrLf
        End Select
        dcLog_Save_Title = "Access_History_Aggregate_View_Process_Disply"
        ' The dialog text itself becomes the log body, so the log records exactly what was
        ' displayed.
        dcLog_Save_Log = dsMsgDialog_Msg
        Call History_View_Module_Log_Data_Save()

        ' The message text is left in the shared dsMsgDialog_Msg before the modal form is shown.
        ' The form is disposed once it closes.
        History_Message_Time_Form.ShowDialog()
        History_Message_Time_Form.Dispose()

    End Sub

    ''' <summary>
    ''' Reports that the maximum number of running processes has been reached. The message includes
    ''' the process count, host, user, version, and the key and option codes, and is shown in the OK
    ''' dialog.
    ''' </summary>
    Private Sub History_Message_Folder_Error()

        dsMsgDialog_Msg = "【ソフト名称】アクセス履歴月次集計   Access History_Aggregate_View" & vbCrLf & _
                "【　用　途　】フォルダやファイルのアクセス履歴を取得、アクセス履歴のリスト表示" & vbCrLf & _
                "              アクセス履歴リストからフォルダやファイルにアクセス" & vbCrLf & _
                "              アクセス履歴月次集計と集計リストの表示            " & vbCrLf & _
                vbCrLf & _
                "  「Access History_Aggregate_View」をご利用頂きありがとうございます。" & vbCrLf & _
                vbCrLf & _
                "　  起動プロセスが最大プロセス制限です。　" & vbCrLf & _
                vbCrLf & _
                "    起動プロセス ：  " & dtProgram_Process & vbCrLf & _
                vbCrLf & _
                vbCrLf & _
                "　  コンピュータ　    :   " & dcProgram_Host_Name & vbCrLf & _
                "  　ご利用ユーザ　    :   " & dcProgram_User_Name & " " & vbCrLf & _
                vbCrLf & _
                "　  Access History View  Version " & dcProgram_Version & "-" & dcProgram_Revision & _
                " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & _
                        dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "
        History_Message_OK_Form.ShowDialog()
        History_Message_OK_Form.Dispose()

    End Sub

    ''' <summary>
    ''' Tells the user that setup has not been run and asks them to run setup from the extracted
    ''' folder. The message is shown in the OK dialog with the same host, user and version footer.
    ''' </summary>
    Private Sub History_Message_Non_Setup()

        dsMsgDialog_Msg = "【ソフト名称】アクセス履歴月次集計   Access History_Aggregate_View" & vbCrLf & _
                "【　用　途　】フォルダやファイルのアクセス履歴を取得、アクセス履歴のリスト表示" & vbCrLf & _
                "              アクセス履歴リストからフォルダやファイルにアクセス" & vbCrLf & _
                "              アクセス履歴月次集計と集計リストの表示            " & vbCrLf & _
                vbCrLf & _
                "  「Access History_Aggregate_View」をご利用頂きありがとうございます。" & vbCrLf & _
                vbCrLf & _
                "　  セットアップが未実施です。" & vbCrLf & _
                vbCrLf & _
                "    解凍されましたフォルダ内「setup」の実行をお願いします。!!    " & vbCrLf & _
                vbCrLf & _
                "　  コンピュータ　    :   " & dcProgram_Host_Name & vbCrLf & _
                "  　ご利用ユーザ　    :   " & dcProgram_User_Name & " " & vbCrLf & _
                vbCrLf & _
                "　  Access History View  Version " & dcProgram_Version & "-" & dcProgram_Revision & _
                " (" & dcProgram_key_Version & "." & dcProgram_key_Number & "_" & _
                        dtOption_Select_00 & dtOption_Select_01 & dtOption_Select_02 & dtOption_Select_03 & ") "
        History_Message_OK_Form.ShowDialog()
        History_Message_OK_Form.Dispose()

    End Sub

    Private Sub History_View_Form_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles History_Aggregate_Image_Button.MouseDown
        ' a Pointer at The position at Which a mouse button was pressed down
        'ボタンが押された位置のポインタ
        ' if the left mouse button was pressed down,
        '左マウスボタンを押していたら
        '    Sets the position at which the mouse button was pressed down
        ' ボタンが押された位置を記録しておく
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' The press point is kept in the image button's client coordinates. Later moves are
            ' measured against this point.
            dtMousePoint = New Point(e.X, e.Y)
        End If

    End Sub

    Private Sub History_View_Form_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles History_Aggregate_Image_Button.MouseMove

        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            'If left mouse button was pressed down,
            '左マウスボタンを押していたら

            'moves form along with the mouse pointer that accords with the gained position 
            '押された位置を基にしてフォームをマウスポインタについて動かす

            Left += (e.X - dtMousePoint.X)
            ' The button moves with the form, so the pointer's offset from the press point is how
            ' far the form should move. For example, pressed at (10,5) and now at (14,5), the form
            ' moves 4 pixels right.
            Top += (e.Y - dtMousePoint.Y)

        End If

    End Sub

    Private Sub History_View_Form_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles History_Aggregate_Image_Button.MouseUp

        ' Releasing after a drag restores the normal size and then trims it so the form does not
        ' run past the screen's right or bottom edge.
        Height = dtHistory_Aggregate_Form_Nomal_Height
        Width = dtHistory_Aggregate_Form_Nomal_Width

        If Left + Width > dcWindows_Max_Width Then
            Width = dcWindows_Max_Width - Left
        End If
        If Top + Height > dcWindows_Max_Height Then
            ' The height is cut back to the space left below Top. For example, with a maximum
            ' height of 1080, Top at 900 and a normal height of 300, the height becomes 180.
            If dcWindows_Max_Height - Top < dtHistory_Aggregate_Form_Nomal_Height Then
                Height = dcWindows_Max_Height - Top
            End If
        End If

        ' The final position and size are stored, and the message anchor is recomputed from them,
        ' so later short messages appear next to the moved form.
        dtHistory_Aggregate_Form_Top = Top
        dtHistory_Aggregate_Form_Width = Width
        dtHistory_Aggregate_Form_Height = Height
        dtHistory_Aggregate_Form_Left = Left

        dtHistory_Aggregate_Form_Msg_Top = dtHistory_Aggregate_Form_Top + History_Aggregate_Image_Button.Height
        dtHistory_Aggregate_Form_Msg_Left = dtHistory_Aggregate_Form_Left + History_Aggregate_Image_Button.Width

    End Sub

    Private Sub History_Aggregate_Menu_Button_Click(sender As Object, e As EventArgs) Handles History_Aggregate_Menu_Button.Click

        ' The left-hand menu shows item 0 as its title and items 1 through 6 as choices, which
        ' matches the entry count of 6.
        dtLeft_Form_Req_Menu_Entry = 6

        dtHistory_Aggregate_Form_Msg_Top = Top + History_Aggregate_Image_Button.Height
        dtHistory_Aggregate_Form_Msg_Left = Left + History_Aggregate_Image_Button.Width
        dtLeft_Form_Req_Top = dtHistory_Aggregate_Form_Msg_Top
        dtLeft_Form_Req_Left = dtHistory_Aggregate_Form_Msg_Left

        dtLeft_Form_Menu(0) = "アクセス履歴月次集計の選択メニュー"
        dtLeft_Form_Menu(1) = "[集計]アクセス履歴月次集計の選択　"
        dtLeft_Form_Menu(2) = "[集計]アクセス履歴月次集計のフォルダ検索　"
        dtLeft_Form_Menu(3) = "[集計]アクセス履歴月次集計のファイル検索　"
        dtLeft_Form_Menu(4) = "[集計]アクセス履歴月次集計の拡張子検索　"
        dtLeft_Form_Menu(5) = "[集計]表示中アクセス履歴月次集計の抹消　"
        dtLeft_Form_Menu(6) = "[集計]リソース状況の表示　"
        ' The dialog returns the chosen item in dtLeft_Form_Select. A value of 0 means nothing was
        ' chosen, and the menu button's caption is set back to its prompt.
        History_Aggregate_Left_Menu_Form.ShowDialog()
        History_Aggregate_Left_Menu_Form.Dispose()

        Select Case dtLeft_Form_Select
            Case 0                                   '0=<Null></Null>
                History_Aggregate_Message_Button.Text = "≪メニューの選択≫"
            Case 1                                   '1=<Select_File>①アクセス履歴月次集計の選択　</Select_File>
                Call History_Aggregate_Manu_Aggregate_File_Select()
            Case 2                                   '2=<Select_Folder>②アクセス履歴月次集計のフォルダ検索　検索</Select_Folder>
                Call History_Aggregate_Manu_Aggregate_Folder_Search()
            Case 3                                   '3=<Select_File>③アクセス履歴月次集計のファイル検索</Select_File>
                Call History_Aggregate_Manu_Aggregate_File_Search()
            Case 4                                   '4=<Select_Ext>④アクセス履歴月次集計の拡張子検索</Select_Ext>
                Call History_Aggregate_Manu_Aggregate_Extension_Search()
            Case 5
                Call History_Aggregate_Manu_Aggregate_Delete()
            Case 6
                Call History_View_Message_Process_Data()
        End Select
        ' Setting TopMost on and then off brings the form to the front without leaving it
        ' permanently on top.
        TopMost = True
        TopMost = False

    End Sub

    ''' <summary>
    ''' Records the mode, menu and type strings and starts the menu timer. The file choice itself
    ''' happens once the timer fires about 200 ms later.
    ''' </summary>
    Private Sub History_Aggregate_Manu_Aggregate_File_Select()

        dtHistory_Aggregate_Form_Mode = "Select_File"
        dtHistory_Aggregate_Form_Menu = "Aggregate"
        dtHistory_Aggregate_Form_Type = "Menu"
        History_Aggregate_Menu_Timer.Interval = 200
        History_Aggregate_Menu_Timer.Enabled = True

    End Sub

    Private Sub History_Aggregate_Manu_Aggregate_Folder_Search()

        ' A folder search needs a loaded aggregate. With no grid rows, a warning is shown instead
        ' of starting the timer.
        If History_Aggregate_DataGridView.Rows.Count > 0 Then
            dtHistory_Aggregate_Form_Mode = "Select"
            dtHistory_Aggregate_Form_Menu = "Aggregate"
            dtHistory_Aggregate_Form_Type = "Folder"
            History_Aggregate_Menu_Timer.Interval = 200
            History_Aggregate_Menu_Timer.Enabled = True
        Else
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*WI アクセス履歴月次集計View(検索)" & vbCrLf & _
                    "アクセス履歴集計が選択されてません。"
            Call History_Short_Msg()
        End If

    End Sub

    Private Sub History_Aggregate_Manu_Aggregate_File_Search()

        ' Same guard as the folder search, with type "File".
        If History_Aggregate_DataGridView.Rows.Count > 0 Then
            dtHistory_Aggregate_Form_Mode = "Select"
            dtHistory_Aggregate_Form_Menu = "Aggregate"
            dtHistory_Aggregate_Form_Type = "File"
            History_Aggregate_Menu_Timer.Interval = 200
            History_Aggregate_Menu_Timer.Enabled = True
        Else
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*WI アクセス履歴月次集計View(検索)" & vbCrLf & _
                    "アクセス履歴集計が選択されてません。"
            Call History_Short_Msg()
        End If

    End Sub

    Private Sub History_Aggregate_Manu_Aggregate_Extension_Search()

        ' Same guard as the folder search, with type "Ext".
        If History_Aggregate_DataGridView.Rows.Count > 0 Then
            dtHistory_Aggregate_Form_Mode = "Select"
            dtHistory_Aggregate_Form_Menu = "Aggregate"
            dtHistory_Aggregate_Form_Type = "Ext"
            History_Aggregate_Menu_Timer.Interval = 200
            History_Aggregate_Menu_Timer.Enabled = True
        Else
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*WI アクセス履歴月次集計View(検索)" & vbCrLf & _
                    "アクセス履歴集計が選択されてません。"
            Call History_Short_Msg()
        End If

    End Sub

    ''' <summary>
    ''' Deletes the aggregate file now on display, unless no file is chosen or the file belongs to
    ''' the current month.
    ''' </summary>
    Private Sub History_Aggregate_Manu_Aggregate_Delete()

        History_Aggregate_DataGridView.ClearSelection()

        ' An empty path means no aggregate has been chosen. The method warns and stops without
        ' reloading.
        If dtHistory_Aggregate_Master_Path = "" Then
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W アクセス履歴月次集計View(抹消)" & vbCrLf &
                    "アクセス履歴月次集計が選択されてません。"
            Call History_Short_Msg()
            Exit Sub

        Else
            '月次集計が今月だと抹消は不可でエラー。
            Call History_Aggregate_Module_Folder_Aggregate_Master()
            ' Status 'F' means the current month's master was found, so its path can be compared.
            ' Status 'N' skips the check.
            Select Case dtHistory_Folder_Master_Status
                Case "N"c
                Case "F"c
                    ' Both paths have backslashes mapped to the platform separator before
                    ' comparing, so the same file written with different separators still counts
                    ' as a match.
                    If dtHistory_Aggregate_Master_Path.Replace("\"c, IO.Path.DirectorySeparatorChar) = dtHistory_Folder_Master.Path.Replace("\"c, IO.Path.DirectorySeparatorChar) Then
                        dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
                        dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
                        dtShort_Msg_Width = 350
                        dtShort_Mag = "*W アクセス履歴月次集計View(抹消)" & vbCrLf & _
                                "今月のアクセス履歴集計は抹消できません。"
                        Call History_Short_Msg()
                        Exit Sub
                    End If
            End Select

            ' A missing file is reported as not chosen, but the reload below still runs.
            If System.IO.File.Exists(dtHistory_Aggregate_Master_Path) Then
Open_Retry_T03:
                ' The return flag is reset before each attempt. Only the error dialog sets it to
                ' "Retry", and any other answer leaves the method without reloading.
                dcProgram_File_Error_Return = "Normal"
                Try
                    Call System.IO.File.Delete(dtHistory_Aggregate_Master_Path)
                    ' After a successful delete, the path is cleared, the grid is emptied and the
                    ' form shrinks to its header panel.
                    dtHistory_Aggregate_Master_Path = ""
                    History_Aggregate_DataGridView.Rows.Clear()
                    Height = History_Aggregate_HDR_Panel.Height
                Catch ex As Exception
                    dcProgram_File_Error_Name = "アクセス履歴月次集計一時ファイル"
                    dcProgram_File_Error = ex.Message
                    dcProgram_File_Error_Mode = "StreamDelete_T03"
                    dcProgram_File_Error_Path = dtHistory_Aggregate_Master_Path
                    History_Aggregate_Error_Form.ShowDialog()
                    History_Aggregate_Error_Form.Dispose()
                    If dcProgram_File_Error_Return <> "Retry" Then Exit Sub
                End Try
                ' The retry loops back to the label and tries the delete again for as long as the
                ' error dialog answers "Retry".
                If dcProgram_File_Error_Return = "Retry" Then
                    GoTo Open_Retry_T03
                End If
                dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
                dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
                dtShort_Msg_Width = 400
                dtShort_Mag = "*I アクセス履歴月次集計View(抹消)" & vbCrLf & _
                        "表示中アクセス履歴月次集計を削除しました。"
                Call History_Short_Msg()
            Else
                dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
                dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
                dtShort_Msg_Width = 400
                dtShort_Mag = "*WI アクセス履歴月次集計View(抹消)" & vbCrLf & _
                        "アクセス履歴月次集計が選択されてません。"
                Call History_Short_Msg()

            End If

        End If

        ' Reached only after a successful delete or when the file was already gone. It rebuilds
        ' and shows the aggregate from the current state.
        Call History_Aggregate_Menu_File_Aggregate_And_View()

    End Sub

    Private Sub History_Aggregate_Menu_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Aggregate_Menu_Button.MouseDown

        ' A right-click on the menu button opens the right-hand menu directly. A left-click goes
        ' through the Click handler instead.
        If e.Button = MouseButtons.Right Then
            Call History_Right_Menu_Button_Proc()
        End If

    End Sub

End Class
