' Drives a form that shows monthly access-history aggregates: it prepares the working folders and
' option flags, switches the window between tray, normal, maximized and compact layouts, and sends
' each menu mode to the routine that fills the data grid. The layout state is the one-character
' field dtHistory_Aggregate_Form_Visible, and the window button reads it to choose the next
' layout. A one-shot menu timer reads dtHistory_Aggregate_Form_Mode and runs one of three paths:
' the full aggregate view, a file-picker combo box, or a filtered search. The combo box is filled
' from the dtHistory_Folder array with a prompt item at index 0, and picking an entry stores the
' master path and year-month before the grid is reloaded.
Imports System.IO
Partial Public Class History_Aggregate_View_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds every working folder path from dcProgram_Home_Dir and creates any folder that is
    ''' missing. The option flags are read right after the load_mode folder path is set, because
    ''' their flag files live there.
    ''' </summary>
    Private Sub History_Aggregate_Initilaize_File_Path()    'ファイルパスの初期設定

        ' Derives the drive root in two steps: a profile like C:\Users\<user> gives C:\Users as
        ' its parent, and the root of that is C:\.
        dtWindows_File_UserProfile = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) 'Windowusフォールダパスの生成ユーザープロフィール
        dtWindows_File_User_Path = System.IO.Path.GetDirectoryName(dtWindows_File_UserProfile)  'Windows機器内Usrフォルダーパス：dtWindows_File_User_Path
        dtWindows_File_Root_Path = System.IO.Path.GetPathRoot(dtWindows_File_User_Path)        'ドライブパス              ：dtWindows_File_Root_Path

        ' The parts are joined by plain string concatenation, so any separator has to be part of
        ' the stored home or subfolder value.
        dcProgram_Proc_File_Dir = dcProgram_Home_Dir + dcProgram_Proc_Dir                               'load_modeファイル格納フォルダー
        ' Directory.CreateDirectory also builds any missing parent folders, so a missing home
        ' folder is created here too.
        If Not System.IO.Directory.Exists(dcProgram_Proc_File_Dir) Then     'フォルダーがあるかのチェック
            System.IO.Directory.CreateDirectory(dcProgram_Proc_File_Dir)    'load_modeフォルダーの作成            
        End If

        History_Form_Test_Option_Set()

        dcProgram_View_File_Dir = dcProgram_Home_Dir + dcProgram_View_Dir                               'history_viewフォルダー(APサーバー内) 
        If Not System.IO.Directory.Exists(dcProgram_View_File_Dir) Then     'フォルダーがあるかのチェック
            System.IO.Directory.CreateDirectory(dcProgram_View_File_Dir)    'フォルダーの作成            
        End If

        dcProgram_Temp_File_Dir = dcProgram_Home_Dir + dcProgram_Temp_Dir                               'tempフォルダ     
        If Not System.IO.Directory.Exists(dcProgram_Temp_File_Dir) Then     'フォルダーがあるかのチェック
            System.IO.Directory.CreateDirectory(dcProgram_Temp_File_Dir)    'フォルダーの作成            
        End If

        dcProgram_Watcher_File_Dir = dcProgram_Home_Dir + dcProgram_Watcher_Dir                         'raw_dataフォルダー(サーバー固有のディレクトリ)   
        If Not System.IO.Directory.Exists(dcProgram_Watcher_File_Dir) Then  'フォルダーがあるかのチェック
            System.IO.Directory.CreateDirectory(dcProgram_Watcher_File_Dir) 'フォルダーの作成            
        End If

        dcProgram_History_File_Dir = dcProgram_Home_Dir + dcProgram_History_Dir                         'watch_history_dataフォルダー(サーバー固有のディレクトリ) 
        If Not System.IO.Directory.Exists(dcProgram_History_File_Dir) Then  'フォルダーがあるかのチェック
            System.IO.Directory.CreateDirectory(dcProgram_History_File_Dir) 'フォルダーの作成            
        End If

    End Sub
    '********************************
    '**　　　履歴集計view初期値設定
    '********************************
    Private Sub History_View_Hdr_Message_Make()  'HDR_Messageの設定

    End Sub
    ''' <summary>
    ''' Turns each option flag on when a matching empty-named marker file dtOption_Select_1nn.txt
    ''' exists in the load_mode folder. Flags 100 to 118 are checked one by one.
    ''' </summary>
    Private Sub History_Form_Test_Option_Set()

        ' Reused to hold each marker file path in turn.
        Dim test_data As String

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_100.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            ' Only sets the flag to 1. A missing file leaves the flag at whatever value it already
            ' had, so deleting a marker has no effect until that value is reset somewhere else.
            dtOption_Select_100 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_101.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_101 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_102.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_102 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_103.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_103 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_104.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_104 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_105.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_105 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_106.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_106 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_107.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_107 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_108.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_108 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_109.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_109 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_110.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_110 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_111.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_111 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_112.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_112 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_113.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_113 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_114.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_114 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_115.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_115 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_116.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_116 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_117.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_117 = 1
        Else
        End If

        test_data = dcProgram_Proc_File_Dir + "\" + "dtOption_Select_118.txt"
        If My.Computer.FileSystem.FileExists(test_data) = True Then
            dtOption_Select_118 = 1
        Else
        End If

    End Sub
    ''' <summary>
    ''' Hides the tray icon when the form closes. Setting Visible to False only takes the icon off
    ''' the notification area and does not dispose it.
    ''' </summary>
    Private Sub History_Form_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs)

        'メニューバーからアイコンを削除しておきます。（非表示にするだけ）
        History_Aggregate_NotifyIcon.Visible = False

    End Sub
    '********************************
    '**　　　履歴集計view画面最小化
    '********************************

    Private Sub History_Aggregate_NotifyIcon_Click(sender As Object, e As EventArgs) Handles History_Aggregate_NotifyIcon.Click      'タクスバー クリック
        ' A single click on the tray icon restores the normal layout.
        ' History_Aggregate_Windows_Nomal sets the state to "N" as well.
        dtHistory_Aggregate_Form_Visible = "N"c  '表示状態（表示）
        History_Aggregate_Windows_Nomal()
        Me.Visible = True   '表示する
    End Sub

    ''' <summary>
    ''' A double click restores the normal size and position as a borderless window. It then hands
    ''' off to History_Aggregate_Menu_Term.
    ''' </summary>
    Private Sub History_Aggregate_NotifyIcon_DoubleClick(sender As Object, e As EventArgs) Handles History_Aggregate_NotifyIcon.DoubleClick     'タクスバー ダブルクリック

        Me.FormBorderStyle = FormBorderStyle.None
        Me.Height = dtHistory_Aggregate_Form_Nomal_Height
        Me.Width = dtHistory_Aggregate_Form_Nomal_Width
        Me.Top = dtHistory_Aggregate_Form_Nomal_Top
        Me.Left = dtHistory_Aggregate_Form_Nomal_Left
        ' The message anchor is taken from the stored form Top/Left fields, not from
        ' Me.Top/Me.Left, and is offset by the image button size so pop-up messages appear beside
        ' it.
        dtHistory_Aggregate_Form_Msg_Top = dtHistory_Aggregate_Form_Top + History_Aggregate_Image_Button.Height
        dtHistory_Aggregate_Form_Msg_Left = dtHistory_Aggregate_Form_Left + History_Aggregate_Image_Button.Width
        Me.Visible = True   '表示する

        History_Aggregate_Menu_Term()

    End Sub

    ''' <summary>
    ''' Collapses the form to the tray. Both branches set state "C", and only a visible form needs
    ''' hiding. The later click on the window button then restores the normal layout.
    ''' </summary>
    Private Sub History_Aggregate_Task_Ber_Button_Click(sender As Object, e As EventArgs) Handles History_Aggregate_Task_Ber_Button.Click
        Select Case Me.Visible
            Case False
                dtHistory_Aggregate_Form_Visible = "C"c
            Case True
                dtHistory_Aggregate_Form_Visible = "C"c
                Me.Visible = False  '表示ではない
        End Select
        ' The tray icon is shown so the user can bring the form back with a click or double click.
        History_Aggregate_NotifyIcon.Visible = True     'タクスバー表示
        Me.Top = dtHistory_Aggregate_Form_Nomal_Top
        Me.Left = dtHistory_Aggregate_Form_Nomal_Left
        ' The form is shrunk to 28 by 28 pixels at the normal position rather than closed.
        Me.Height = 28
        Me.Width = 28
        dtHistory_Aggregate_Form_Msg_Top = dtHistory_Aggregate_Form_Top + History_Aggregate_Image_Button.Height
        dtHistory_Aggregate_Form_Msg_Left = dtHistory_Aggregate_Form_Left + History_Aggregate_Image_Button.Width
    End Sub

    ''' <summary>
    ''' Moves to the next layout according to the current state: C and S go to normal, N goes to
    ''' maximized, and O goes to compact. Starting from normal, repeated clicks cycle normal,
    ''' maximized, compact, normal. An unknown state changes nothing but still makes the form
    ''' visible.
    ''' </summary>
    Private Sub History_Aggregate_Windows_Button_Click(sender As Object, e As EventArgs) Handles History_Aggregate_Windows_Button.Click
        ' 対象のフォームを通常のウィンドウ表示に戻す
        Select Case dtHistory_Aggregate_Form_Visible
            Case "C"c
                History_Aggregate_Windows_Nomal()   '標準化
            Case "N"c
                History_Aggregate_Windows_Max()     '最大化
            Case "O"c
                History_Aggregate_Windows_Mini()    '縮小化
            Case "S"c
                History_Aggregate_Windows_Nomal()   '標準化
            Case Else
        End Select
        Me.Visible = True   '表示する
    End Sub

    ''' <summary>
    ''' Normal layout: sets state "N", uses the normal panel width and geometry, and sets the button
    ''' caption to the next step (maximize). It also shows grid columns 4 to 7, which the compact
    ''' layout hides.
    ''' </summary>
    Private Sub History_Aggregate_Windows_Nomal()
        dtHistory_Aggregate_Form_Visible = "N"c  '表示状態
        History_Aggregate_Left_Panel.Width = dtHistory_Aggregate_Form_Left_Nomal_Panal
        Me.Top = dtHistory_Aggregate_Form_Nomal_Top
        Me.Left = dtHistory_Aggregate_Form_Nomal_Left
        Me.Height = dtHistory_Aggregate_Form_Nomal_Height
        Me.Width = dtHistory_Aggregate_Form_Nomal_Width
        History_Aggregate_Windows_Button.Text = "最大"
        History_Aggregate_Message_Button.ForeColor = Color.White
        ' Visible grid rows equal the normal height minus the header panel and 28 pixels, divided
        ' by a 21-pixel row. For example, height 500 and header 59 give (500-87)/21 = 19.67, and
        ' CInt rounds that to 20.
        dtHistory_View_Fome_Shrink_Line = CInt(((dtHistory_Aggregate_Form_Nomal_Height - (History_Aggregate_HDR_Panel.Height + 28)) / 21))       '一覧の表示行　最小化       
        dtHistory_Aggregate_Form_Msg_Top = Me.Top + History_Aggregate_Image_Button.Height
        dtHistory_Aggregate_Form_Msg_Left = Me.Left + History_Aggregate_Image_Button.Width
        ' The path column is looked up by name and the others by index, so reordering the designer
        ' columns changes which columns 4 to 7 refer to.
        History_Aggregate_DataGridView.Columns("viColumn_Path").Width = dtHistory_View_Path_Shrink_Width
        History_Aggregate_DataGridView.Columns(4).Visible = True
        History_Aggregate_DataGridView.Columns(5).Visible = True
        History_Aggregate_DataGridView.Columns(6).Visible = True
        History_Aggregate_DataGridView.Columns(7).Visible = True

    End Sub
    ''' <summary>
    ''' Compact layout: sets state "S", narrows the left panel, uses the mini size at the normal
    ''' position, turns the message text black, and hides grid columns 4 to 7. The button caption
    ''' now reads "標準", the next step.
    ''' </summary>
    Private Sub History_Aggregate_Windows_Mini()
        dtHistory_Aggregate_Form_Visible = "S"c  '表示状態
        History_Aggregate_Left_Panel.Width = dtHistory_Aggregate_Form_Left_Mini_Panal
        Me.Top = dtHistory_Aggregate_Form_Nomal_Top
        Me.Left = dtHistory_Aggregate_Form_Nomal_Left
        Me.Height = dtHistory_Aggregate_Form_Mini_Height
        Me.Width = dtHistory_Aggregate_Form_Mini_Width
        History_Aggregate_Windows_Button.Text = "標準"
        History_Aggregate_Message_Button.ForeColor = Color.Black
        ' The row count is still worked out from the normal height, not the mini height, so it
        ' matches the normal layout's value.
        dtHistory_View_Fome_Shrink_Line = CInt(((dtHistory_Aggregate_Form_Nomal_Height - (History_Aggregate_HDR_Panel.Height + 28)) / 21))       '一覧の表示行　最小化
        dtHistory_Aggregate_Form_Msg_Top = Me.Top + History_Aggregate_Image_Button.Height
        dtHistory_Aggregate_Form_Msg_Left = Me.Left + History_Aggregate_Image_Button.Width
        History_Aggregate_DataGridView.Columns("viColumn_Path").Width = dtHistory_View_Path_Shrink_Width
        History_Aggregate_DataGridView.Columns(4).Visible = False
        History_Aggregate_DataGridView.Columns(5).Visible = False
        History_Aggregate_DataGridView.Columns(6).Visible = False
        History_Aggregate_DataGridView.Columns(7).Visible = False
    End Sub
    ''' <summary>
    ''' Maximized layout: sets state "O", places the form at 0,0 with the dcWindows_Max size,
    ''' restores the normal left panel width, and shows all columns with the wider path column.
    ''' </summary>
    Private Sub History_Aggregate_Windows_Max()
        dtHistory_Aggregate_Form_Visible = "O"c  '表示状態
        History_Aggregate_Left_Panel.Width = dtHistory_Aggregate_Form_Left_Nomal_Panal
        Me.Top = 0
        Me.Left = 0
        Me.Height = dcWindows_Max_Height
        Me.Width = dcWindows_Max_Width
        History_Aggregate_Windows_Button.Text = "最小"
        History_Aggregate_Message_Button.ForeColor = Color.White
        ' Here 5 more pixels are taken off than in the normal layout. For example, a max height of
        ' 1040 and a header of 59 give (1040-92)/21 = 45.14, which CInt rounds to 45.
        dtHistory_View_Fome_Max_Line = CInt(((dcWindows_Max_Height - (History_Aggregate_HDR_Panel.Height + 28 + 5)) / 21))
        dtHistory_Aggregate_Form_Msg_Top = Me.Top + History_Aggregate_Image_Button.Height
        dtHistory_Aggregate_Form_Msg_Left = Me.Left + History_Aggregate_Image_Button.Width
        History_Aggregate_DataGridView.Columns("viColumn_Path").Width = dtHistory_View_Path_Max_Width
        History_Aggregate_DataGridView.Columns(4).Visible = True
        History_Aggregate_DataGridView.Columns(5).Visible = True
        History_Aggregate_DataGridView.Columns(6).Visible = True
        History_Aggregate_DataGridView.Columns(7).Visible = True
    End Sub
    '********************************
    '**　　　履歴集計view終了管理
    '********************************
    Private Sub History_Aggregate_Menu_Timer_Tick(sender As Object, e As EventArgs) Handles History_Aggregate_Menu_Timer.Tick

        ' The timer is disabled before anything else so each start produces a single tick. The
        ' work below can show modal dialogs, and the timer stays off while they are open.
        History_Aggregate_Menu_Timer.Enabled = False

        Select Case dtHistory_Aggregate_Form_Mode

            Case "Aggregate"       '集計
                Call History_Aggregate_Menu_Aggregate_And_View()
            Case "Select_File"       ' 選択ファイル照会
                Call History_Aggregate_Menu_File_Aggregate_And_View()
            Case "Select"      ' 選択照会
                Call History_Aggregate_Menu_Select_Aggregate_And_View()
            Case Else
                ' An unknown mode leaves only the header panel visible.
                Me.Height = History_Aggregate_HDR_Panel.Height
        End Select
        Exit Sub

    End Sub
    '********************************
    '**　　　履歴集計全体集計view設定
    '********************************
    Private Sub History_Aggregate_Menu_Aggregate_And_View()

        ' Full aggregate view: it sets the header texts and writes a log entry, then collapses the
        ' form and loads the grid. The open state is marked "O" at the end.
        History_Aggregate_Message_Button.Text = "【アクセス履歴月次集計View】"
        History_Aggregate_ComboBox_Button.Text = "アクセス履歴月次集計の展開中、しばらくお待ち下さい。"
        ' PerformClick raises the button's Click event so its handler runs with the "please wait"
        ' text just set.
        History_Aggregate_ComboBox_Button.PerformClick()
        '集計view表示時のログデータ格納
        dcLog_Save_Title = "Access_History_Aggregate_View Menu ： " + dtHistory_Aggregate_Form_Menu + "Type ： " + _
                               dtHistory_Aggregate_Form_Type
        ' The log title and body must be set before the next two calls, which build the message
        ' and save the log from these shared fields.
        dcLog_Save_Log = "Histoory_Aggregate_Path ： " + dtHistory_Aggregate_Form_Path
        Call History_Aggregate_Message_Process_Data_Get()
        Call History_View_Module_Log_Data_Save()
        ' Collapses the form to the header height before the grid is loaded.
        Me.Height = History_Aggregate_HDR_Panel.Height     '集約の折りたたみ
        Call History_View_DataGridView_History_Data()       'データーの表示               
        dtHistory_Aggregate_Form_Open = "O"c

    End Sub
    '********************************
    '**　　　履歴集計フォルダ集計view設定
    '********************************
    Private Sub History_Aggregate_Menu_File_Aggregate_And_View()            '集計folder/file表示

        ' Collapses the form first, then builds the list of aggregate files. With at least one
        ' file it fills the combo box for a choice; otherwise it shows a 350-pixel warning at the
        ' message anchor.
        Me.Height = History_Aggregate_HDR_Panel.Height     '集約の折りたたみ
        Call History_Aggregate_Module_Folder_List_Master_Aggregate()        '集計依頼があったフォルダー集計の表示
        If dtHistory_Folder_Use_Entry > 0 Then
            History_Aggregate_Message_Button.Text = "【アクセス履歴月次集計の選択】"
            Call History_View_History_Folder_ComboBox()
        Else
            ' The dtShort_* fields are the inputs History_Short_Msg reads, so width, position and
            ' text must all be set before the call.
            dtShort_Msg_Width = 350
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*W アクセス履歴月次集計View(選択)" + vbNewLine + _
                "表示するアクセス履歴月次集計が選択されてません。"
            Call History_Short_Msg()
        End If


    End Sub
    '********************************
    '**　選択集計・表示view設定
    '********************************
    Private Sub History_Aggregate_Menu_Select_Aggregate_And_View()

        ' Search works only on a grid that is already filled. With no rows it asks the user to
        ' load the monthly aggregate first and stops.
        If History_Aggregate_DataGridView.Rows.Count <= 0 Then
            History_Aggregate_Message_Button.Text = "【メニューの選択】"
            History_Aggregate_ComboBox_Button.Text = "アクセス履歴月次集計の展開後に検索して下さい。"
            dtShort_Msg_Width = 350
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*W アクセス履歴月次集計View(検索)" + vbNewLine + _
                "アクセス履歴月次集計が展開されてません。"
            Call History_Short_Msg()
            Exit Sub
        End If

        ' Folder/File and Ext each open a modal selection dialog and go on only when it returns
        ' "U". Any other type skips the dialog and searches at once.
        Select Case dtHistory_Aggregate_Form_Type      '検索区分
            Case "Folder", "File"     '(0) "フォルダー・ファイル"検索対象   
                dtFolder_Select_Form_Top = dtHistory_Aggregate_Form_Msg_Top
                dtFolder_Select_Form_Left = dtHistory_Aggregate_Form_Msg_Left
                ' ShowDialog blocks until the selection form closes. That form reports its result
                ' through dtFolder_Select_Form_Return, which is checked next.
                History_Select_Folder_Form.ShowDialog()       '  検索対象フォルダーの選択処理                            
                If dtFolder_Select_Form_Return <> "U" Then
                    dtShort_Msg_Width = 400
                    dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
                    dtShort_Mag = "*W アクセス履歴集計View(検索)" + vbNewLine + _
                    "検索するフォルダ・ファイルが選択されませんでした。"
                    Call History_Short_Msg()
                    Exit Sub
                End If
            Case "Ext"     '(1) Extension検索対象
                dtFolder_Select_Form_Top = dtHistory_Aggregate_Form_Msg_Top
                dtFolder_Select_Form_Left = dtHistory_Aggregate_Form_Msg_Top
                History_Select_Extension_Form.ShowDialog()              '検索対象拡張子の選択処理                            
                If dtHistory_Extension_Return <> "U" Then
                    dtShort_Msg_Width = 400
                    dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
                    dtShort_Mag = "*W アクセス履歴集計View(検索)" + vbNewLine + _
                    "検索する拡張子が選択されませんでした。"
                    Call History_Short_Msg()
                    Exit Sub
                End If
            Case Else
        End Select
        'アクセス履歴集計フォルダー(Master)の選択処理
        Call History_View_DataGridView_Select_Aggregate_Data_Read()
        '集計データーの存在チェック
        If dtHistory_Aggregate_Master_File_Entry > 0 Then
            dtHistory_Aggregate_Master_Mode = "Temp"
            Call History_View_DataGridView_History_Data()           'データーの表示          
        Else
            dtShort_Msg_Width = 300
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*W アクセス履歴集計View(検索)" + vbNewLine + _
                "検索したアクセス履歴集計が存在しません。"
            Call History_Short_Msg()
        End If

    End Sub
    '***************************************
    '**　アクセス履歴集計フォルダー(Master)登録
    '***************************************
    Private Sub History_View_History_Folder_ComboBox()

        ' Despite its name, this holds the file size in bytes, taken from the Size field.
        Dim display_date As Int64
        Dim display_size As String
        Dim display_data As String

        History_Aggregate_ComboBox.Enabled = True
        History_Aggregate_ComboBox.BeginUpdate()

        '表示行数の設定
        Select Case dtHistory_Folder_Use_Entry
            Case Is > 50
                History_Aggregate_ComboBox.MaxDropDownItems = 50   '(0)表示フォルダー数
            Case Is > 30
                History_Aggregate_ComboBox.MaxDropDownItems = 30
            Case Is > 20
                History_Aggregate_ComboBox.MaxDropDownItems = 20
            Case Else
                History_Aggregate_ComboBox.MaxDropDownItems = 10
        End Select
        ' Item 0 is always the prompt text. Every real file is shifted by one, and the selection
        ' handler maps index n back to dtHistory_Folder(n - 1).
        History_Aggregate_ComboBox.Items.Clear()
        History_Aggregate_ComboBox.Text = "＜表示するアクセス履歴の月次集計ファイルを選択します。＞"
        History_Aggregate_ComboBox.Items.Add("＜表示するアクセス履歴の月次集計ファイルを選択します。＞")
        If dtHistory_Folder_Use_Entry > 0 Then
            ' The groupbox and button widths are swapped here, and the selection handler swaps
            ' them back (3 and 900) after a choice.
            History_Aggregate_ComboBox_Button.Width = 3
            History_Aggregate_ComboBox_GroupBox.Width = 760
            ' The shared field dtHistory_Folder_Entry is used as the loop counter, so after the
            ' loop it holds dtHistory_Folder_Use_Entry + 1.
            For dtHistory_Folder_Entry = 1 To dtHistory_Folder_Use_Entry
                display_data = dtHistory_Folder(dtHistory_Folder_Entry - 1).File_Name
                display_date = dtHistory_Folder(dtHistory_Folder_Entry - 1).Size      'バイト数）

                'ファイルサイズ単位変換（b/k/m）
                If display_date < 1024 Then                                   '1,024 = 1k																	                                 
                    display_size = Format(display_date, "#0") & "b"
                ElseIf display_date < 1024 * 1024 Then                        '1,024 × 1,024 = 1m																				                                  
                    display_size = Format(display_date / 1024, "#0") & "k"
                Else                                                             '1,024 × 1,024 = 1m																				                                  
                    display_size = Format(display_date / 1024 / 1024, "#0") & "m"
                End If
                '書き込みフォルダー(Slave)名のComboBoxへの書き込み
                History_Aggregate_ComboBox.Items.Add(display_data + " " + display_size)
            Next
        End If
        History_Aggregate_ComboBox.EndUpdate()
    End Sub
    '***************************************
    '** Qコンボボックスの処理
    '***************************************
    Private Sub History_View_ComboBox_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles History_Aggregate_ComboBox.SelectedIndexChanged

        ' Index 0 (the prompt) and an empty selection are ignored. Any other index selects a
        ' master file, logs it, and reloads the grid in "Master" mode.
        Dim combo_Inx As Int16

        If History_Aggregate_ComboBox.SelectedItem Is Nothing = False Then
            combo_Inx = CShort(History_Aggregate_ComboBox.SelectedIndex.ToString())
            If combo_Inx <> 0 Then
                ' The combo index is one past the array index because of the prompt item. For
                ' example, index 3 gives dtHistory_Folder(2).
                dtHistory_Folder_Master = dtHistory_Folder(combo_Inx - 1)
                dtHistory_Aggregate_Master_Mode = "Master"                                         'mode:集計供給区分
                dtHistory_Aggregate_Master_Path = dtHistory_Folder_Master.Path                     'path:全体フォルダーパス                
                dtHistory_Aggregate_Master_File_Name = dtHistory_Folder_Master.File_Name
                ' The year-month is six characters cut from the file name at a fixed 1-based
                ' position that depends on the type. For "F" it is characters 26 to 31; for "S" it
                ' is 24 to 29. Any other type falls back to the current year and month in yyyyMM
                ' form.
                Select Case dtHistory_Folder_Master.Type
                    Case "F"c
                        dcProgram_Aggregate_Master_Date_yyyymm = Mid(dtHistory_Aggregate_Master_File_Name, 26, 6)
                    Case "S"c
                        dcProgram_Aggregate_Master_Date_yyyymm = Mid(dtHistory_Aggregate_Master_File_Name, 24, 6)
                    Case Else
                        dcProgram_Aggregate_Master_Date_yyyymm = Format(Now, "yyyyMM")
                End Select
                History_Aggregate_DataGridView.ClearSelection()
                dcLog_Save_Title = "History_Aggregate_View " + dtHistory_Aggregate_Form_Menu
                dcLog_Save_Log = "Histoory_Aggregate_Path ： " + dtHistory_Aggregate_Master_Path
                Call History_Aggregate_Message_Process_Data_Get()  'log出力メッセージの生成
                Call History_View_Module_Log_Data_Save()          'view処理ログ書き込み
                ' Disables the combo box and swaps the widths back, so the wide button shows the
                ' loading message in place of the list.
                History_Aggregate_ComboBox.Enabled = False
                History_Aggregate_ComboBox_GroupBox.Width = 3
                History_Aggregate_ComboBox_Button.Width = 900
                History_Aggregate_Message_Button.Text = "【アクセス履歴月次集計View】"
                History_Aggregate_ComboBox_Button.Text = "アクセス履歴月次集計の展開中、しばらくお待ち下さい。"
                History_Aggregate_ComboBox_Button.PerformClick()
                Call History_View_Hdr_Message_Make()
                ' The form goes back to normal height here, unlike the other two view paths, which
                ' collapse it to the header height.
                Me.Height = dtHistory_Aggregate_Form_Nomal_Height       '集約の折りたたみ
                dtHistory_Aggregate_Master_Mode = "Master"
                Call History_View_DataGridView_History_Data()       'データーの表示

            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets the header caption to match the current menu mode. An unknown mode gets the same
    ''' caption as Aggregate.
    ''' </summary>
    Private Sub History_Aggregate_DataGridView_Title()

        Select Case dtHistory_Aggregate_Form_Mode
            Case "Aggregate"    '集計
                History_Aggregate_Message_Button.Text = "【アクセス履歴月次集計View】"
            Case "Select_File"    '選択ファイル
                History_Aggregate_Message_Button.Text = "【選択アクセス履歴月次集計View】"
            Case "Select"   '選択
                History_Aggregate_Message_Button.Text = "【検索アクセス履歴月次集計View】"
            Case Else
                History_Aggregate_Message_Button.Text = "【アクセス履歴月次集計View】"
        End Select

    End Sub

End Class
