' Runs the access-history viewer window. A setup routine chooses one of four history sources from
' the shared menu value, loads records into the shared dtHistory_Data arrays through module
' routines, shows them in the grid, writes a temporary CSV copy and logs each step. Sources that
' list several history files fill a combo box first, and its selection handler does the load when
' the user picks a file; it indexes dtHistory_Folder one below the combo index because item 0 is a
' prompt line. The sort button opens a shared left menu form through dtLeft_Form_Menu and
' dtLeft_Form_Select, then re-sorts the loaded records in place and redraws the grid. State passes
' through shared dt and dc fields, so each routine's inputs are assigned just before it is called,
' as the repeated message fields before History_Short_Msg show.
Partial Public Class History_View_Form
    Inherits Form

    ''' <summary>
    ''' Entry point for a view: the menu value selects the history source, and the mode refines the
    ''' Filter source. The log title and text are set just before each call to the log routine, and
    ''' every log entry below follows the same pattern.
    ''' </summary>
    Private Sub History_View_Menu_Setup()
        dcLog_Save_Title = "History_View Menu"
        dcLog_Save_Log = "Menu ： " & dtHistory_View_Form_Menu & " , Mode ： " & dtHistory_View_Form_Mode
        History_View_Process_Memory_Make()
        Call History_View_Module_Log_Data_Save()
        Select Case dtHistory_View_Form_Menu
            '   Master Menu
            Case "Master"
                History_View_HDR_Button.Text = "【マスタアクセス履歴】"
                History_View_Select_Panel.Width = 3
                History_View_ComboBox.Items.Clear()
                Call History_Module_Menu_Folder_List_Master()
                If dtHistory_Folder_Use_Entry > 0 Then
                    Me.Height = History_View_HDR_Panel.Height
                    dtHistory_Folder_Read = dtHistory_Folder(0)
                    ' Count and path are cleared first and set only after a successful read, so an
                    ' empty read leaves no earlier view's count or path behind.
                    dtHistory_View_Form_View_Entry = 0
                    dtHistory_View_Form_Path = ""
                    Call History_View_Module_History_Data_Read()
                    ' Only a non-empty read updates the grid, the temporary CSV, the log and the
                    ' header. An empty read only shows a warning.
                    If dtHistory_Data_View_Use_Entry > 0 Then
                        dtHistory_View_Form_View_Entry = dtHistory_Data_View_Use_Entry
                        dtHistory_View_Form_Path = dtHistory_Folder_Read.Path
                        Call History_View_DataGridView_History_Data()
                        Call History_Menu_Module_Data_Csv_Temp_Save()
                        History_DataGridView.ClearSelection()
                        dcLog_Save_Title = "History_View Master"
                        ' The #,##0 format groups thousands, so 12345 entries are logged as
                        ' 12,345.
                        dcLog_Save_Log = "Histoory_Path ： " & dtHistory_View_Form_Path & " , Entry ： " & Format(dtHistory_View_Form_View_Entry, "#,##0")
                        History_View_Process_Memory_Make()
                        Call History_View_Module_Log_Data_Save()
                        Call History_View_Hdr_Message_Make()
                    Else
                        ' History_Short_Msg takes its width, position and text from these shared
                        ' fields, so all four are set first. The position comes from
                        ' dtHistory_View_Form_Msg_Top/Left, which the sort button handler
                        ' recomputes.
                        dtShort_Msg_Width = 300
                        dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                        dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                        dtShort_Mag = "*W アクセス履歴View" & vbCrLf & "アクセス履歴が蓄積されてません。"
                        Call History_Short_Msg()
                    End If
                Else
                    dtShort_Msg_Width = 300
                    dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                    dtShort_Mag = "*W アクセス履歴View" & vbCrLf & "アクセス履歴が蓄積されてません。"
                    Call History_Short_Msg()
                End If
            ' Sum_Master lists past history files in the combo and loads nothing yet. Loading
            ' waits for History_View_ComboBox_SelectedIndexChanged_1.
            Case "Sum_Master"
                History_View_HDR_Button.Text = "【過去のアクセス履歴】"
                History_View_Select_Panel.Width = 700
                History_View_Fome_Button.Text = ""
                History_View_ComboBox.Items.Clear()
                History_View_ComboBox.Items.Add("＜表示するアクセス履歴を選択します。＞")
                History_View_ComboBox.Text = "＜表示するアクセス履歴を選択します。＞"
                Call History_Module_Menu_Folder_List_Sum_Master()
                ' Cleared so that no earlier view's count or path remains while no file has been
                ' chosen.
                dtHistory_View_Form_View_Entry = 0
                dtHistory_View_Form_Path = ""
                If dtHistory_Folder_Use_Entry > 0 Then
                    Me.Height = History_View_HDR_Panel.Height
                    Call History_View_History_Folder_ComboBox()
                    dtShort_Msg_Width = 300
                    dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                    dtShort_Mag = "*I アクセス履歴View" & vbCrLf & "表示するアクセス履歴を選択してください。"
                    Call History_Short_Msg()
                Else
                    dtShort_Msg_Width = 300
                    dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                    dtShort_Mag = "*W アクセス履歴View" & vbCrLf & "アクセス履歴が蓄積されてません。"
                    Call History_Short_Msg()
                End If
            ' Filter first gets search criteria from a picker dialog chosen by the mode, then
            ' reads the matching records.
            Case "Filter"
                History_View_HDR_Button.Text = "【アクセス履歴の検索】"
                History_View_Select_Panel.Width = 3
                History_View_ComboBox.Items.Clear()
                Select Case dtHistory_View_Form_Mode
                    Case "Menu"
                        Me.Height = History_View_HDR_Panel.Height
                        Me.Visible = True
                        Call History_Left_Menu_Filter()
                End Select
                ' The mode is examined again in a separate Select. Folder, File and Extension open
                ' a modal picker; any other mode goes straight to the search with no picker.
                Select Case dtHistory_View_Form_Mode
                    Case "Folder", "File"
                        ' The picker opens just below the header panel, level with the left menu
                        ' button, in screen coordinates.
                        dtFolder_Select_Form_Top = Me.Top + History_View_HDR_Panel.Height
                        dtFolder_Select_Form_Left = Me.Left + History_Left_Menu_Button.Left
                        dtFolder_Select_Form_Mode = "Init"
                        History_Select_Folder_Form.ShowDialog()
                        ' Only a return value of U continues. Any other value shows a warning and
                        ' leaves the sub without searching.
                        If dtFolder_Select_Form_Return <> "U" Then
                            dtShort_Msg_Width = 400
                            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                            dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "検索するフォルダ・ファイルが選択されませんでした。"
                            Call History_Short_Msg()
                            Exit Sub
                        End If
                    Case "Extension"
                        dtFolder_Select_Form_Top = Me.Top + History_View_HDR_Panel.Height
                        dtFolder_Select_Form_Left = Me.Left + History_Left_Menu_Button.Left
                        dtFolder_Select_Form_Mode = "Init"
                        History_Select_Extension_Form.ShowDialog()
                        If dtHistory_Extension_Return <> "U" Then
                            dtShort_Msg_Width = 400
                            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                            dtShort_Mag = "*W アクセス履歴Filter" & vbCrLf & "検索する拡張子が選択されませんでした。"
                            Call History_Short_Msg()
                            Exit Sub
                        End If
                End Select
                ' An in-progress text is shown while the search runs;
                ' History_View_Hdr_Message_Make replaces it when records are found.
                History_View_HDR_Button.Text = "≪ファイルの展開中≫"
                Call History_Module_Menu_Folder_List_Master()
                If dtHistory_Folder_Use_Entry > 0 Then
                    Me.Height = History_View_HDR_Panel.Height
                    dtHistory_Folder_Read = dtHistory_Folder(0)
                    ' Order matters: the record store is initialised, the folder scan runs, then
                    ' the master history is read, and the folder-level read only adds to that
                    ' result.
                    Call History_View_Module_History_Data_Initilaize()
                    Call History_View_Folder_Search_New_Old()
                    Call History_View_Module_History_Data_Select_Master_Read()
                    ' The folder-level read runs only while the view count is below
                    ' dtHistory_Data_Max_Entry, so a master read that already reached the limit
                    ' skips it.
                    If dtHistory_Data_View_Use_Entry < dtHistory_Data_Max_Entry Then
                        Call History_View_Module_History_Data_Select_Folder_Read()
                    End If
                    If dtHistory_Data_View_Use_Entry > 0 Then
                        dtHistory_View_Form_View_Entry = dtHistory_Data_View_Use_Entry
                        Call History_View_DataGridView_History_Data()
                        Call History_Menu_Module_Data_Csv_Temp_Save()
                        History_DataGridView.ClearSelection()
                        dcLog_Save_Title = "History_View " & dtHistory_View_Form_Mode
                        dcLog_Save_Log = "Histoory_Path ： " & dcProgram_Temp_Save_File_Path & " , Entry ： " & Format(dtHistory_View_Form_View_Entry, "#,##0")
                        Call History_View_Module_Log_Data_Save()
                        ' Filter results do not come from one history folder, so the view path is
                        ' taken from the temporary CSV written just before.
                        dtHistory_View_Form_Path = dcProgram_Temp_Save_File_Path
                        ' A second log entry records the criteria for each mode. The path line is
                        ' appended after this Select, so every mode gets it.
                        Select Case dtHistory_View_Form_Mode
                            Case "Folder"
                                dcLog_Save_Title = "アクセス履歴(Filter Folder) ： " & Format(dtHistory_View_Form_View_Entry, "#,##0")
                                dcLog_Save_Log = "Folder : " & dtFolder_View_File_Path
                            Case "File"
                                dcLog_Save_Title = "アクセス履歴(Filter File) ： " & Format(dtHistory_View_Form_View_Entry, "#,##0")
                                dcLog_Save_Log = "File : " & dtHistory_View_File_Name
                            Case "Extension"
                                dcLog_Save_Title = "アクセス履歴(Filter Extension) : " & Format(dtHistory_View_Form_View_Entry, "#,##0")
                                dcLog_Save_Log = "Extension ："
                                ' Extensions are stored from index 0, so entry i logs
                                ' dtHistory_Extension_Kaku(i - 1). Two entries give "Extension ：
                                ' Entry 1 : x Entry 2 : y", and a count of zero leaves only the
                                ' label.
                                For i As Int16 = 1 To dtHistory_Extension_Entry
                                    dcLog_Save_Log = dcLog_Save_Log & " Entry " & i & " : " & dtHistory_Extension_Kaku(i - 1)
                                Next
                        End Select
                        dcLog_Save_Log = dcLog_Save_Log & vbCrLf & "Path ： " & dtHistory_View_Form_Path
                        Call History_View_Process_Memory_Make()
                        Call History_View_Module_Log_Data_Save()
                        Call History_View_Hdr_Message_Make()
                    Else
                        dtShort_Msg_Width = 450
                        dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                        dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                        dtShort_Mag = "*W アクセス履歴View" & vbCrLf & "該当のアクセス履歴が蓄積されてません。"
                        Call History_Short_Msg()
                    End If
                Else
                    dtShort_Msg_Width = 300
                    dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                    dtShort_Mag = "*W アクセス履歴View" & vbCrLf & "アクセス履歴が蓄積されてません。"
                    Call History_Short_Msg()
                End If
            ' Works like Sum_Master, but lists saved history files and uses wider messages.
            Case "Save_Master"
                History_View_HDR_Button.Text = "【保存したのアクセス履歴】"
                History_View_ComboBox.Items.Clear()
                History_View_ComboBox.Items.Add("＜表示するアクセス履歴を選択します。＞")
                History_View_ComboBox.Text = "＜表示するアクセス履歴を選択します。＞"
                History_View_Select_Panel.Width = 700
                History_View_Fome_Button.Text = ""
                Call History_Module_Menu_Folder_List_Save_Master()
                If dtHistory_Folder_Use_Entry > 0 Then
                    Me.Height = History_View_HDR_Panel.Height
                    Call History_View_History_Folder_ComboBox()
                    dtShort_Msg_Width = 350
                    dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                    dtShort_Mag = "*I アクセス履歴View" & vbCrLf & "保存したアクセス履歴(Save)を選択してください。"
                    Call History_Short_Msg()
                Else
                    dtShort_Msg_Width = 350
                    dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                    dtShort_Mag = "*W アクセス履歴View" & vbCrLf & "保存したアクセス履歴(Save)が蓄積されてません。"
                    Call History_Short_Msg()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Finds which grid rows are on screen by scanning column 0 from the top. Start is the first
    ''' displayed row and Ended the last row of that unbroken run, both 1-based, and the scan stops
    ''' at the first hidden row after the run. Page_Line is Ended minus Start, so rows 5 to 24 on
    ''' screen give 19. When the visible flag is C, or no row is displayed, all three stay 0.
    ''' </summary>
    Private Sub History_View_History_Disply_Check()
        dtHistory_View_Page_Start = 0
        dtHistory_View_Page_Ended = 0
        dtHistory_View_Page_Line = 0
        If dtHistory_View_Form_Visible <> "C" Then
            For dtHistory_View_Page_Entry = 1 To dtHistory_View_Form_View_Entry
                If History_DataGridView.Item(0, (dtHistory_View_Page_Entry - 1)).Displayed = True Then
                    If dtHistory_View_Page_Start > 0 Then
                        dtHistory_View_Page_Ended = dtHistory_View_Page_Entry
                    Else
                        dtHistory_View_Page_Start = dtHistory_View_Page_Entry
                        dtHistory_View_Page_Ended = dtHistory_View_Page_Entry
                    End If
                Else
                    If dtHistory_View_Page_Start > 0 Then Exit For
                End If
            Next
            dtHistory_View_Page_Line = dtHistory_View_Page_Ended - dtHistory_View_Page_Start
        End If
    End Sub

    ''' <summary>
    ''' Fills the combo with a prompt item followed by one line per listed history file, showing
    ''' name and size. BeginUpdate and EndUpdate hold off redrawing while the items are added.
    ''' </summary>
    Private Sub History_View_History_Folder_ComboBox()
        History_View_ComboBox.Enabled = True
        History_View_ComboBox.BeginUpdate()
        ' The drop-down height follows the file count: above 50 shows 50 rows, 31 to 50 shows 30,
        ' 21 to 30 shows 20, and anything smaller shows 10.
        Select Case dtHistory_Folder_Use_Entry
            Case Is > 50
                History_View_ComboBox.MaxDropDownItems = 50
            Case Is > 30
                History_View_ComboBox.MaxDropDownItems = 30
            Case Is > 20
                History_View_ComboBox.MaxDropDownItems = 20
            Case Else
                History_View_ComboBox.MaxDropDownItems = 10
        End Select
        ' Clearing the items can reset the selection and raise SelectedIndexChanged. The handler
        ' returns at once when no item is selected.
        History_View_ComboBox.Items.Clear()
        History_View_ComboBox.Items.Add("＜表示するアクセス履歴を選択します。＞")
        If dtHistory_Folder_Use_Entry > 0 Then
            For dtHistory_Folder_Entry = 1 To dtHistory_Folder_Use_Entry
                Dim Save_File_Name As String = dtHistory_Folder(dtHistory_Folder_Entry - 1).File_Name
                Dim Save_File_Size As Long = dtHistory_Folder(dtHistory_Folder_Entry - 1).Size
                Dim Save_File_Mb As String
                ' Sizes use steps of 1024: 800 bytes shows "800 b", 1536 shows "1.5 Kb" and
                ' 5242880 shows "5.0 Mb".
                Select Case Save_File_Size
                    Case Is < 1024
                        Save_File_Mb = Format(Save_File_Size, "#0") & " b"
                    Case Is < 1048576
                        Save_File_Mb = Format((Save_File_Size / 1024), "#0.0") & " Kb"
                    Case Else
                        Save_File_Mb = Format((Save_File_Size / 1024 / 1024), "#0.0") & " Mb"
                End Select
                History_View_ComboBox.Items.Add(Save_File_Name & " " & Save_File_Mb)
            Next
        End If
        History_View_ComboBox.EndUpdate()
    End Sub

    ''' <summary>
    ''' Loads the history file chosen in the combo. An empty selection and index 0, the prompt, are
    ''' ignored; index k reads dtHistory_Folder(k - 1).
    ''' </summary>
    Private Sub History_View_ComboBox_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles History_View_ComboBox.SelectedIndexChanged
        If History_View_ComboBox.SelectedItem Is Nothing Then Exit Sub
        ' CShort raises an overflow for an index above 32767.
        Dim Combo_Snum As Int16 = CShort(History_View_ComboBox.SelectedIndex.ToString)
        If Combo_Snum = 0 Then Exit Sub
        History_View_HDR_Button.Text = "≪ファイルの展開中≫"
        History_View_Fome_Button.Text = "アクセス履歴の展開中　しばらくお待ちください。"
        dtHistory_Folder_Read = dtHistory_Folder(Combo_Snum - 1)
        Call History_View_Module_History_Data_Read()
        ' The grid, CSV and log are updated only when the chosen file yields records.
        If dtHistory_Data_View_Use_Entry > 0 Then
            dtHistory_View_Form_View_Entry = dtHistory_Data_View_Use_Entry
            dtHistory_View_Form_Path = dtHistory_Folder_Read.Path
            Call History_View_DataGridView_History_Data()
            Call History_Menu_Module_Data_Csv_Temp_Save()
            History_DataGridView.ClearSelection()
            dcLog_Save_Title = "History_View " & dtHistory_View_Form_Menu
            dcLog_Save_Log = "Histoory_Path ： " & dtHistory_View_Form_Path & " , Entry ： " & Format(dtHistory_View_Form_View_Entry, "#,##0")
            Call History_View_Process_Memory_Make()
            Call History_View_Module_Log_Data_Save()
        End If
        ' Whether or not records were found, the combo is disabled and the panel collapsed, so one
        ' file is chosen per listing. History_View_History_Folder_ComboBox enables the combo
        ' again.
        History_View_ComboBox.Enabled = False
        History_View_Select_Panel.Width = 3
        Call History_View_Hdr_Message_Make()
    End Sub


    ''' <summary>
    ''' Sorting needs loaded records; a dtHistory_Data_Use_Entry of zero or less only shows a
    ''' warning.
    ''' </summary>
    Private Sub History_View_Sort_Button_Click(sender As Object, e As EventArgs) Handles History_View_Sort_Button.Click
        If dtHistory_Data_Use_Entry <= 0 Then
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W アクセス履歴のソート" & vbCrLf & "アクセス履歴が展開されていません。"
            Call History_Short_Msg()
            Exit Sub
        End If
        ' The left menu form reads its request from these fields: five choices under the title in
        ' dtLeft_Form_Menu(0), process mode L, and a position below the icon button at the sort
        ' button's left edge. The same position is stored as the message position, so later short
        ' messages also appear there.
        dtLeft_Form_Req_Menu_Entry = 5
        dtLeft_Form_Proc_Mode = "L"
        dtHistory_View_Form_Msg_Top = Me.Top + History_Icon_Button.Height
        dtHistory_View_Form_Msg_Left = Me.Left + History_View_Fome_Panel.Left + History_View_Sort_Button.Left
        dtLeft_Form_Req_Top = dtHistory_View_Form_Msg_Top
        dtLeft_Form_Req_Left = dtHistory_View_Form_Msg_Left
        dtLeft_Form_Menu(0) = "アクセス履歴Viewのソートメニュー"
        dtLeft_Form_Menu(1) = "･[ソート] パス情報(昇順)＋アクセス日時の昇順⇔降順" & ChrW(12288)
        dtLeft_Form_Menu(2) = "･[ソート] パス情報(降順)＋アクセス日時の昇順⇔降順" & ChrW(12288)
        dtLeft_Form_Menu(3) = "･[ソート] アクセス日時の昇順⇔降順" & ChrW(12288)
        dtLeft_Form_Menu(4) = "･[ソート] ステータス情報の昇順⇔降順" & ChrW(12288)
        dtLeft_Form_Menu(5) = "･[ソート] アクセス履歴のソート解除" & ChrW(12288)

        ' The dialog leaves the chosen line number in dtLeft_Form_Select; 0 runs no sort. The form
        ' is disposed once the dialog closes.
        History_Aggregate_Left_Menu_Form.ShowDialog()
        History_Aggregate_Left_Menu_Form.Dispose()
        Select Case dtLeft_Form_Select
            Case 1
                Call History_Menu_Index_Entry_Sort_Path_Down_History()
            Case 2
                Call History_Menu_Index_Entry_Sort_Path_Up_History()
            Case 3
                Call History_Menu_Index_Entry_Sort_History()
            Case 4
                Call History_Menu_Index_Entry_Sort_Status()
            Case 5
                Call History_Menu_Index_Entry_Sort_Reset()
            Case 0
        End Select
        ' Turning TopMost on and off again brings this window to the front after the menu closes,
        ' without keeping it above other windows.
        Me.TopMost = True                                       'FormをTopMostする
        Me.TopMost = False
    End Sub

    ''' <summary>
    ''' Sorts the loaded records in place by lower-cased path ascending, with access date as the
    ''' second key, and each call flips the date direction. With the flag at N, the first call gives
    ''' newest dates first (B); later calls alternate between B and F.
    ''' </summary>
    Private Sub History_Menu_Index_Entry_Sort_Path_Down_History()
        If dtHistory_Data_Use_Entry <= 0 Then Exit Sub
        dtHistory_Data_Index_Sort = "Yes"
        History_View_HDR_Button.Text = "≪履歴のソート中≫"
        ' The other sort flags are set to N, leaving only this sort's flag in a non-N state.
        dtHistory_Data_View_Sort_Mode_Status = "N"
        dtHistory_Data_View_Sort_Mode_History = "N"
        dtHistory_Data_View_Sort_Mode_Path_Up = "N"
        ' N goes to B and also sets the overall mode to S. B and F alternate, and any other value
        ' becomes F.
        Select Case dtHistory_Data_View_Sort_Mode_Path_Down
            Case "N"
                dtHistory_Data_View_Sort_Mode = "S"
                dtHistory_Data_View_Sort_Mode_Path_Down = "B"
            Case "B"
                dtHistory_Data_View_Sort_Mode_Path_Down = "F"
            Case "F"
                dtHistory_Data_View_Sort_Mode_Path_Down = "B"
            Case Else
                dtHistory_Data_View_Sort_Mode_Path_Down = "F"
        End Select
        ' An exchange sort: each position is compared with every later one and swapped when out of
        ' order. After each inner loop the position holds the first remaining record in sort
        ' order; n records cost n(n-1)/2 comparisons, and equal records may change their relative
        ' order.
        Select Case dtHistory_Data_View_Sort_Mode_Path_Down
            Case "B" ' 降順
                For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                    For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry
                        ' Paths are lower-cased before comparing, so letter case does not change
                        ' the order.
                        Dim Path_Entry1 As String = LCase(dtHistory_Data(dtHistory_Data_Entry - 1).Path)
                        Dim Path_Entry2 As String = LCase(dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Path)
                        If Path_Entry1 >= Path_Entry2 Then
                            ' Swaps when the earlier path is greater, or when the paths match and
                            ' the earlier date is older; the empty Then leaves equal paths that
                            ' are already newest first. Example: same path, 10:00 before 12:00, so
                            ' they are swapped and 12:00 comes first.
                            If Path_Entry1 = Path_Entry2 And dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date >= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date Then
                            Else
                                dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                            End If
                        End If
                    Next
                Next
            Case "F" ' 昇順
                For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                    For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry
                        Dim Path_Entry1 As String = LCase(dtHistory_Data(dtHistory_Data_Entry - 1).Path)
                        Dim Path_Entry2 As String = LCase(dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Path)
                        If Path_Entry1 >= Path_Entry2 Then
                            ' Same path test, but equal paths are swapped when the earlier date is
                            ' newer, which puts the oldest dates first.
                            If Path_Entry1 = Path_Entry2 And dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date <= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date Then
                            Else
                                dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                            End If
                        End If
                    Next
                Next
        End Select
        ' The completion message is shown before the grid is rebuilt from the reordered array and
        ' the header is refreshed.
        dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
        dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
        dtShort_Msg_Width = 350
        dtShort_Mag = "*I アクセス履歴のソート" & vbCrLf & "アクセス履歴のソートが終了しました。"
        Call History_Short_Msg()
        Call History_View_DataGridView_History_Data()
        Call History_View_Hdr_Message_Make()
    End Sub


End Class
