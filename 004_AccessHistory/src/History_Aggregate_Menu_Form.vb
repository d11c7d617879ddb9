''' <summary>
''' Lets the user pick one monthly access-history aggregate file and launches a separate viewer
''' process for it. On load the form takes its position from the shared history-form coordinates and
''' asks History_Module_History_Folder_Aggregate_Master to fill dtAggregate_Folder and
''' dtAggregate_Folder_Use_Entry. The combo box then lists those files behind a title row. Choosing
''' a file records its path in dtHistory_Aggregate_Form_Path and locks the combo. The process button
''' needs that path: it writes the parameter file, logs the launch, starts the viewer and closes the
''' form, while dtHistory_Aggregate_Ksy_Mode records how the form ended.
''' </summary>
Public Class History_Aggregate_Menu_Form
    Private Sub History_Aggregate_Menu_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtHistory_Aggregate_Form_Top = dtHistory_Form_Etc_Top
        dtHistory_Aggregate_Form_Width = Me.Width
        dtHistory_Aggregate_Form_Height = Me.Height
        dtHistory_Aggregate_Form_Left = dtHistory_Form_Etc_Left
        ' If the left edge plus dtWatcher_Folder_Form_Width reaches the screen limit, the form is
        ' pulled back so that width ends exactly at dcWindows_Max_Width.
        If dtHistory_Aggregate_Form_Left + dtWatcher_Folder_Form_Width >= dcWindows_Max_Width Then
            dtHistory_Aggregate_Form_Left = dcWindows_Max_Width - dtWatcher_Folder_Form_Width
        End If

        'Form Color
        '
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        dtHistory_Aggregate_TextBox.BackColor = dtOption_Color_Form_Color

        'ComboBox Format
        '
        dtHistory_Aggregate_ComboBox.ForeColor = Color.White
        dtHistory_Aggregate_ComboBox.BackColor = Color.DarkGray

        ' This stays "Aggregate" unless the form ends through the terminate button ("Skip") or a
        ' failed launch ("Error").
        dtHistory_Aggregate_Ksy_Mode = "Aggregate"

        'フォームメッセージの初期表示
        '
        dtHistory_Aggregate_TextBox.Text = "＊アクセス履歴の月次集計情報を選択してください。"

        'フォルダバーの幅
        '
        dtHistory_Aggregate_Path_Button.Width = 2

        'フォルダの登録数
        '
        Call History_Module_History_Folder_Aggregate_Master()

        'Combobox登録
        '
        If dtAggregate_Folder_Use_Entry > 0 Then
            'ComboBoxList
            '
            Call History_Aggregate_Menu_Aggregate_ComboBox_List()
            ' The list is only built when the master call found at least one file; otherwise the
            ' combo shows a not-yet-created message and has no items.
            dtHistory_Aggregate_ComboBox.Text = "*表示するアクセス履歴の月次集計情報を選択してください。"
        Else
            dtHistory_Aggregate_ComboBox.Text = "*アクセス履歴の月次集計情報が未作成です。"
        End If

        ' An empty path means nothing is selected yet, and the process button refuses to run until
        ' a selection fills it.
        dtHistory_Aggregate_Form_Path = ""

        '初期表示位置
        '
        Me.Top = dtHistory_Aggregate_Form_Top
        Me.Left = dtHistory_Aggregate_Form_Left

        'フォームの重ね合わせ
        '
        Me.TopMost = True

        Exit Sub
    End Sub

    Private Sub History_Aggregate_Menu_Aggregate_ComboBox_List()
        dtHistory_Aggregate_ComboBox.Enabled = True
        dtHistory_Aggregate_ComboBox.BeginUpdate()

        Dim sFileSize As Long
        Dim Byte32s As String
        Dim FileName As String

        '[集計]:ComboBoxの空きボックスの表示指定
        '
        Select Case dtAggregate_Folder_Use_Entry
            Case Is > 50
                dtHistory_Aggregate_ComboBox.MaxDropDownItems = 50
            Case Is > 30
                dtHistory_Aggregate_ComboBox.MaxDropDownItems = 30
            Case Is > 20
                dtHistory_Aggregate_ComboBox.MaxDropDownItems = 20
            Case Else
                dtHistory_Aggregate_ComboBox.MaxDropDownItems = 10
        End Select

        '[集計]:ComboBoxListのClear
        '
        dtHistory_Aggregate_ComboBox.Items.Clear()
        dtHistory_Aggregate_ComboBox.Text = "＜表示するアクセス履歴の月次集計ファイルを選択します。＞"
        ' The title row takes index 0, so the file at dtAggregate_Folder(n - 1) appears at combo
        ' index n, and the selection handler relies on this offset.
        dtHistory_Aggregate_ComboBox.Items.Add("＜表示するアクセス履歴の月次集計ファイルを選択します。＞")

        '検索ファイル→ComboBox
        For dtAggregate_Folder_Entry = 1 To dtAggregate_Folder_Use_Entry
            FileName = System.IO.Path.GetFileName(dtAggregate_Folder(dtAggregate_Folder_Entry - 1).Path)

            sFileSize = FileLen(dtAggregate_Folder(dtAggregate_Folder_Entry - 1).Path)
            ' Format "#0" rounds to a whole number, so 5000 bytes becomes 5000 / 1024 = 4.88,
            ' shown as "5k", and 1536 bytes shows as "2k".
            If sFileSize < 1024 Then                ''１キロバイト以下
                Byte32s = Format(sFileSize, "#0") & "b"
            ElseIf sFileSize < 1024 * 1024 Then     ''１メガバイト以下
                Byte32s = Format(sFileSize / 1024, "#0") & "k"
            Else                                    ''１メガバイト以上
                Byte32s = Format(sFileSize / 1024 / 1024, "#0") & "m"
            End If

            '月次集計ファイルのComboBox登録
            '
            dtHistory_Aggregate_ComboBox.Items.Add(FileName & " " & Byte32s)

        Next dtAggregate_Folder_Entry
        dtHistory_Aggregate_ComboBox.EndUpdate()

    End Sub

    Private Sub dtHistory_Aggregate_ComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dtHistory_Aggregate_ComboBox.SelectedIndexChanged
        Dim dtListIndex As Short
        If dtHistory_Aggregate_ComboBox.SelectedItem IsNot Nothing Then
            dtListIndex = dtHistory_Aggregate_ComboBox.SelectedIndex.ToString

            ' 月次集計ファイルがタイトルの場合
            '
            If dtListIndex = 0 Then
                dtHistory_Aggregate_TextBox.Text = "＊表示するアクセス履歴月次集計を選択します。"
                Exit Sub
            End If

            ' アクセス履歴月次集計ファイル名を変数にコピー
            '
            dcProgram_Histry_Aggregate_File = dtHistory_Aggregate_ComboBox.SelectedItem.ToString

            ' フォルダバーボタンのサイズを設定
            '
            dtHistory_Aggregate_Path_Button.Width = 558

            ' ComboBoxを禁止する
            '
            dtHistory_Aggregate_ComboBox.Enabled = False

            ' アクセス履歴月次集計フォルダの選択データーをコピー
            dtAggregate_Folder_Read = dtAggregate_Folder(dtListIndex - 1)

            ' アクセス履歴月次集計ファイルのPATHを、フォームPATHにコピー
            '
            dtHistory_Aggregate_Form_Path = dtAggregate_Folder_Read.Path

            ' フォルダバーボタンに表示するデーターをコピー
            '
            dtHistory_Aggregate_Path_Button.Text = dcProgram_Histry_Aggregate_File

            ' フォームメッセージの初期表示
            '
            dtHistory_Aggregate_TextBox.Text = "＊[表示]ボタンをクリックすると選択されたアクセス履歴月次集計を表示します。"

        End If
        Exit Sub
    End Sub

    Private Sub dtHistory_Aggregate_Term_Button_Click(sender As Object, e As EventArgs) Handles dtHistory_Aggregate_Term_Button.Click
        'フォームを閉じる
        '

        dtHistory_Aggregate_Ksy_Mode = "Skip"

        Me.Close()
        Dispose()
    End Sub

    Private Sub dtHistory_Aggregate_Proc_Button_Click(sender As Object, e As EventArgs) Handles dtHistory_Aggregate_Proc_Button.Click
        ' 月次集計が表示されていない場合
        '
        If dtHistory_Aggregate_Form_Path = "" Then
            ' フォームメッセージの初期表示
            '
            dtHistory_Aggregate_TextBox.Text = "＊アクセス履歴月次集計ファイルが未選択です。"
            Exit Sub

        End If

        '月次集計Viewの起動
        '
Retry:
        ' Clearing the flag before each attempt means only a new "Retry" answer from the failed
        ' attempt can cause another pass, not a value left from an earlier one.
        dcProgram_File_Error_Return = ""
        Try
            ' パラメータのセット
            '
            dcProgram_Histry_Aggregate_Mode = "Aggregate"
            dcProgram_Histry_Aggregate_Menu = "Aggregate"
            dcProgram_Histry_Aggregate_Type = "Menu"
            dcProgram_Histry_Aggregate_Path = dtHistory_Aggregate_Form_Path

            ' パラメータファイルの書き込み
            '
            Call History_Module_Aggregate_Param_Write()

            ' ログファイルの書き込み
            '
            dcLog_Save_Title = "History_Aggregate_Visw Proc"
            dcLog_Save_Log = "Mode ： " & dcProgram_Histry_Aggregate_Mode & vbCrLf
            dcLog_Save_Log = dcLog_Save_Log & "Menu ： " & dcProgram_Histry_Aggregate_Menu & vbCrLf
            dcLog_Save_Log = dcLog_Save_Log & "Type ： " & dcProgram_Histry_Aggregate_Type & vbCrLf
            dcLog_Save_Log = dcLog_Save_Log & "Path ： " & dcProgram_Histry_Aggregate_Path & vbCrLf
            Call History_Module_Log_Data_Save()

            '　ＶＢプロセスの起動
            Process.Start(IO.Path.Combine(dcProgram_Home_Dir, dcProgram_Histry_Aggregate_View))

            dtHistory_Aggregate_Ksy_Mode = "Aggregate"

        Catch ex As Exception
            dcProgram_File_Error = ex.Message
            dcProgram_File_Error_Name = "アクセス履歴月次集計Viewの起動"
            dcProgram_File_Error_Mode = "Process.Start"
            dcProgram_File_Error_Path = dcProgram_Home_Dir & "\" & dcProgram_Histry_Aggregate_View
            ' The error details are passed to the modal error form through shared variables, and
            ' its answer is read from dcProgram_File_Error_Return below.
            History_File_Error_Form.ShowDialog()

            dtHistory_Aggregate_Ksy_Mode = "Error"

        End Try
        ' A "Retry" answer repeats the whole parameter write, log and launch sequence from the
        ' label.
        If dcProgram_File_Error_Return = "Retry" Then
            GoTo Retry
        End If

        'フォームを閉じる
        '
        Me.Close()
        Dispose()

        Exit Sub

    End Sub

End Class
