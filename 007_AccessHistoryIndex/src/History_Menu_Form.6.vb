' Drives the history index window's menu actions: restoring the original record order, reloading
' from the temporary CSV, writing out the log, overwriting or snapshotting the displayed history
' to files, and moving between pages and highlighted rows. Its state is held in shared variables:
' dtHistory_Data holds the records, dtPage_Proc maps each 1-based page number to that page's start
' entry, end entry and entry count, and dtIndex_Select_Entry, Mode and Request track the
' highlighted row. Whenever the visible page changes, the index form is closed first, the page's
' three bounds are copied out of dtPage_Proc, and only then is the form reopened. Status messages
' go through History_Menu_Short_Msg after its position, width and text variables have been set.
Partial Public Class History_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the records back into ascending Entry order, undoing any sort, then rebuilds the pages
    ''' and shows page 1; nothing happens when no records are loaded.
    ''' </summary>
    Private Sub History_Menu_Index_Entry_Sort_Reset()
        If dtHistory_Data_Use_Entry > 0 Then
            dtHistory_Data_Index_Sort = "Yes"
            History_Menu_Msg_Button.Text = "≪履歴のソートリセット中≫"
            ' The index form stays closed while the array is reordered and is reopened only at the
            ' end, after the page table has been rebuilt.
            History_Menu_Index_Form_Term()
            ' Both mode fields end up as "N" so later code sees no active sort; the test only
            ' skips a write that would change nothing.
            If dtHistory_Data_Sort_Mode <> "N"c Then
                dtHistory_Data_Sort_Mode = "N"c
                dtHistory_Data_Sort_Mode_Status = "N"c
            End If

            ' Exchange sort over 1-based counters, each turned into a 0-based slot by subtracting
            ' 1: any later record whose Entry is less than or equal to slot i's is swapped in, so
            ' slot i ends with the smallest remaining Entry. For Entries 3,1,2, pass 1 gives 1,3,2
            ' and pass 2 gives 1,2,3. Work grows with the square of the record count.
            For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry +
                                                1 To dtHistory_Data_Use_Entry
                    ' Because the test is >= rather than >, records with equal Entry values are
                    ' swapped too, so their relative order can change.
                    If dtHistory_Data(dtHistory_Data_Entry - 1).Entry >=
                       dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Entry Then
                        ' dtHistory_Data_Edit is a shared scratch record used as the temporary in
                        ' the three-step swap.
                        dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                        dtHistory_Data(dtHistory_Data_Entry - 1) =
                            dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                        dtHistory_Data(dtHistory_Data_Proc_Entry - 1) =
                            dtHistory_Data_Edit
                    End If
                Next dtHistory_Data_Proc_Entry
            Next dtHistory_Data_Entry

            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*I アクセス履歴Filer" & vbCrLf &
                "アクセス履歴のソート解除が終了しました。"
            History_Menu_Short_Msg()
            ' The page table is rebuilt from the reordered data before page 1's bounds are read
            ' from it.
            History_Index_Page_Makr()
            dtPage_Proc_Entry = 1
            ' Page numbers are 1-based, so dtPage_Proc is indexed with the page number minus 1;
            ' all three bounds are set before the form is reopened.
            dtHistory_Data_Start_Entry =
                dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry
            dtHistory_Data_Ended_Entry =
                dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry
            dtHistory_Data_Use_Count =
                dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry
            History_Menu_Index_Form_Open()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the records from the temporary CSV with the sort flag set to "No", then rebuilds the
    ''' index image and the pages and opens page 1; unlike the sort reset, it runs even when no
    ''' records are loaded.
    ''' </summary>
    Private Sub History_Manu_Index_Initilaize()
        dtHistory_Data_Index_Sort = "No"
        History_Menu_Index_Form_Term()
        ' The data must be read first because the index image and the page table are both built
        ' from it.
        History_Module_Menu_File_Process.History_Menu_Module_Data_Csv_Temp_Read()
        History_Menu_Index_Image_Make()
        History_Index_Page_Makr()
        dtPage_Proc_Entry = 1
        dtHistory_Data_Start_Entry =
            dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry
        dtHistory_Data_Ended_Entry =
            dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry
        dtHistory_Data_Use_Count =
            dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry
        History_Menu_Index_Form_Open()
        dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
        dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
        dtShort_Msg_Width = 350
        dtShort_Mag = "*I アクセス履歴Filer" & vbCrLf &
            "アクセス履歴の初期化が終了しました。"
        History_Menu_Short_Msg()
    End Sub

    Private Sub History_Manu_Index_Log_Output()
        ' The log is written only when entries have accumulated; otherwise the user just gets a
        ' warning and no output call is made.
        If dcLog_Save_Entry > 0 Then
            History_Module_Log_Process.History_Module_Log_Data_Output()
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Msg_Width = 250
            dtShort_Mag = "*I アクセス履歴Filer" & vbCrLf &
            "ログ情報を出力しました。"
            History_Menu_Short_Msg()
        Else
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Msg_Width = 250
            dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf &
            "出力するログ情報が蓄積されてません。"
            History_Menu_Short_Msg()
        End If
    End Sub

    Private Sub History_Menu_Save_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_Save_Button.Click
        ' The first Select only picks which file a later overwrite targets: the folder read path
        ' for the master, summary and saved views, the temporary save file for a filtered view.
        Select Case dtHistory_Menu_Form_Menu
            Case "Master"
                dtHistory_Menu_Form_Menu = "Master"
                dcProgram_History_Master_Path = dtHistory_Folder_Read.Path
            Case "Sum_Master"
                dtHistory_Menu_Form_Menu = "Sum_Master"
                dcProgram_History_Master_Path = dtHistory_Folder_Read.Path
            Case "Filter"
                dtHistory_Menu_Form_Menu = "Filter"
                dcProgram_History_Master_Path = dcProgram_Temp_Save_File_Name
            Case "Save_Master"
                dtHistory_Menu_Form_Menu = "Save_Master"
                dcProgram_History_Master_Path = dtHistory_Folder_Read.Path
            ' Any unrecognized menu value is rewritten to "Master", so the second Select and
            ' History_Menu_Save_Sub_Save_File_Mode only ever see one of the four known values.
            Case Else
                dtHistory_Menu_Form_Menu = "Master"
                dcProgram_History_Master_Path = dtHistory_Folder_Read.Path
        End Select

        ' The drop-down opens at the form's bottom edge, under the Save button; the button's Left
        ' is relative to the page panel, so both offsets are added to the form's Left.
        dtLeft_Form_Req_Top = Me.Top + Me.Height
        dtLeft_Form_Req_Left = Me.Left + History_Menu_Page_Panel.Left +
                               History_Menu_Save_Button.Left
        dtLeft_Form_Menu(0) = "アクセス履歴Filer 保存メニュー"
        Select Case dtHistory_Menu_Form_Menu
            ' Only the summary and saved views offer an overwrite; the other views can only
            ' snapshot. dtLeft_Form_Select gives the position of the chosen line, and 0 does
            ' nothing.
            Case "Sum_Master", "Save_Master"
                dtLeft_Form_Proc_Mode = "L"c
                dtLeft_Form_Req_Menu_Entry = 2
                dtLeft_Form_Menu(1) = "･[履歴] " & "表示中アクセス履歴の上書き保存　"
                dtLeft_Form_Menu(2) = "･[履歴] " & "表示中アクセス履歴をSaveファイルに保存　"
                ' The dialog is disposed as soon as ShowDialog returns, so the choice is read from
                ' the shared dtLeft_Form_Select afterwards.
                History_Menu_Left_Form.ShowDialog()
                History_Menu_Left_Form.Dispose()
                Select Case dtLeft_Form_Select
                    Case 0
                    Case 1
                        History_Menu_Save_Sub_Updata_File_Mode()
                    Case 2
                        History_Menu_Save_Sub_Save_File_Mode()
                End Select
            Case Else
                dtLeft_Form_Proc_Mode = "L"c
                dtLeft_Form_Req_Menu_Entry = 1
                dtLeft_Form_Menu(1) = "･[履歴] " & "表示中アクセス履歴をSaveファイルに保存　"
                History_Menu_Left_Form.ShowDialog()
                History_Menu_Left_Form.Dispose()
                Select Case dtLeft_Form_Select
                    Case 0
                    ' Item 1 here is the snapshot, while in the two-item menu above it is the
                    ' overwrite.
                    Case 1
                        History_Menu_Save_Sub_Save_File_Mode()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Overwrites the master file with the displayed records, keeping the previous file as the
    ''' master path plus "_Back". With no records, the master is moved to that backup name instead,
    ''' so no master file remains.
    ''' </summary>
    Private Sub History_Menu_Save_Sub_Updata_File_Mode()
        Dim Save_File As String

        If dtHistory_Data_Use_Entry > 0 Then
            If System.IO.File.Exists(dcProgram_History_Master_Path) Then
                Save_File = dcProgram_History_Master_Path & "_Back"
                ' An existing backup is deleted first because CopyFile and MoveFile without an
                ' overwrite flag throw when the destination exists; only one backup generation is
                ' kept.
                If System.IO.File.Exists(Save_File) Then
                    My.Computer.FileSystem.DeleteFile(Save_File)
                End If
                My.Computer.FileSystem.CopyFile(dcProgram_History_Master_Path, Save_File)
            End If
            ' The CSV is written even when no master file existed, in which case no backup is
            ' made.
            History_Module_Menu_File_Process.History_Menu_Module_dtHistory_Data_Csv_Write()
            dtShort_Msg_Width = 350
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Mag = "*I アクセス履歴Filer" & vbCrLf &
                      "表示中のアクセス履歴を上書き保存しました。"
            History_Menu_Short_Msg()
        Else
            If System.IO.File.Exists(dcProgram_History_Master_Path) Then
                Save_File = dcProgram_History_Master_Path & "_Back"
                If System.IO.File.Exists(Save_File) Then
                    My.Computer.FileSystem.DeleteFile(Save_File)
                End If
                ' Moving rather than copying leaves nothing at the master path, which the message
                ' reports as the file being erased.
                My.Computer.FileSystem.MoveFile(dcProgram_History_Master_Path, Save_File)
            End If
            dtShort_Msg_Width = 400
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Mag = "*I アクセス履歴Filer" & vbCrLf &
                      "全てのアクセス履歴が抹消されたためファイルを抹消しました。"
            History_Menu_Short_Msg()

        End If

    End Sub

    ''' <summary>
    ''' Writes the displayed records to a new timestamped file in dcProgram_Save_File_Dir and logs
    ''' it; the name prefix depends on the view and, for filtered views, on the filter type.
    ''' </summary>
    Private Sub History_Menu_Save_Sub_Save_File_Mode()
        If dtHistory_Data_Use_Entry <= 0 Then
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf &
                      "Save保存するアクセス履歴が展開されていません。"
            History_Menu_Short_Msg()
        Else

            Dim Save_File_Name As String
            Dim Save_File_Kaku As String
            Dim Save_Date As String
            Dim Save_Time As String
            ' Now is read once so the date and time parts come from the same instant, even across
            ' midnight.
            Dim Save_Now As Date = Now()
            Save_Date = Format(Save_Now, "yyyyMMdd") & "_"
            ' Together the two parts form the suffix "yyyyMMdd_HHmmss.Save_Master", so every
            ' snapshot gets the ".Save_Master" extension whatever the view.
            Save_Time = Format(Save_Now, "HHmmss") & ".Save_Master"
            Select Case dtHistory_Menu_Form_Menu
                Case "Master"
                    ' dcProgram_History_Master_Path is replaced by the new snapshot path and keeps
                    ' that value after this method returns.
                    dcProgram_History_Master_Path = dcProgram_Save_File_Dir & "\" & dcProgram_History_Master_Save_Master & Save_Date &
                                                    Save_Time
                    ' The title carries the record count with thousands separators, so 12345
                    ' becomes "12,345"; the log text is the new file path.
                    dcLog_Save_Title = "アクセス履歴Filer(Master Save) : " &
                     Format(dtHistory_Data_Use_Entry, "#,##0")
                    dcLog_Save_Log = dcProgram_History_Master_Path
                    Hustory_Index_Status_Log_Memory()
                    History_Module_Log_Process.History_Module_Log_Data_Save()
                Case "Sum_Master", "Save_Master"
                    dcProgram_History_Master_Path = dcProgram_Save_File_Dir & "\" & dcProgram_History_Master_Save_Sum_Master & Save_Date & Save_Time
                    dcLog_Save_Title = "アクセス履歴Filer(Sum_Master Save) : " &
                     Format(dtHistory_Data_Use_Entry, "#,##0")
                    dcLog_Save_Log = dcProgram_History_Master_Path
                    Hustory_Index_Status_Log_Memory()
                    History_Module_Log_Process.History_Module_Log_Data_Save()

                ' If dtHistory_Menu_Form_Type matches none of the three cases, no path or log is
                ' set, and the CSV write below runs with the temporary file name set by the Save
                ' button.
                Case "Filter"
                    Select Case dtHistory_Menu_Form_Type
                        Case "Folder"
                            Dim WK_Path As String
                            WK_Path = dtHistory_Select_Form_Path
                            ' The last path segment, minus any extension, names the folder:
                            ' "D:\Data\Reports\Q1" gives "Q1".
                            Save_File_Name = IO.Path.GetFileNameWithoutExtension(dtHistory_Select_Form_Path)
                            ' For an empty selection the name is built from "Root)" with colons
                            ' and backslashes replaced; it has no trailing underscore, so the date
                            ' follows ")" directly.
                            If WK_Path = "" Then
                                Save_File_Name =
                                    Replace(
                                        Replace(
                                        dtHistory_Select_Form_Path &
                                        "Root)", ":", "#"), "\", "_")

                            Else
                                ' Takes the first seven characters of the path, or all of it if
                                ' shorter, turns ":" into "#" and "\" into "_", then adds "@", the
                                ' last segment and ")_". "D:\Data\Reports\Q1" gives
                                ' "D#_Data@Q1)_".
                                Save_File_Name =
                                    Replace(
                                        Replace(
                                        Strings.Left(dtHistory_Select_Form_Path, 7), ":", "#"), "\", "_") & "@" &
                                        Save_File_Name & ")_"
                            End If
                            dcProgram_History_Master_Path = dcProgram_Save_File_Dir & "\" & dcProgram_History_Master_Save_Folder & Save_File_Name & Save_Date & Save_Time
                            dcLog_Save_Title = "アクセス履歴Filer(Folder_Master Save) : " &
                                           Format(dtHistory_Data_Use_Entry, "#,##0")
                            dcLog_Save_Log = dcProgram_History_Master_Path
                            Hustory_Index_Status_Log_Memory()
                            History_Module_Log_Process.History_Module_Log_Data_Save()

                        Case "File"
                            ' Dots become underscores, so "report.txt" gives "report_txt)_".
                            Save_File_Name = Replace(dtHistory_Select_Form_File, ".", "_") & ")_"
                            dcProgram_History_Master_Path = dcProgram_Save_File_Dir & "\" & dcProgram_History_Master_Save_File & Save_File_Name & Save_Date & Save_Time
                            dcLog_Save_Title = "アクセス履歴Filer(File_Master Save) : " &
                                           Format(dtHistory_Data_Use_Entry, "#,##0")
                            dcLog_Save_Log = dcProgram_History_Master_Path
                            Hustory_Index_Status_Log_Memory()
                            History_Module_Log_Process.History_Module_Log_Data_Save()

                        Case "Extension"
                            ' Only the first element of dtHistory_Extension_Data is used, and the
                            ' "@" form is also kept in dtHistory_Menu_Form_Kaku; ".csv" gives
                            ' "@_csv)_".
                            dtHistory_Menu_Form_Kaku = "@" & dtHistory_Extension_Data(0)
                            Save_File_Kaku = Replace(dtHistory_Menu_Form_Kaku, ".", "_") & ")_"
                            dcProgram_History_Master_Path = dcProgram_Save_File_Dir & "\" & dcProgram_History_Master_Save_Extension & Save_File_Kaku & Save_Date & Save_Time
                            dcLog_Save_Title = "アクセス履歴Filer(Extension Save) : " &
                                           Format(dtHistory_Data_Use_Entry, "#,##0")
                            dcLog_Save_Log = dcProgram_History_Master_Path
                            Hustory_Index_Status_Log_Memory()
                            History_Module_Log_Process.History_Module_Log_Data_Save()
                    End Select

            End Select
            History_Module_Menu_File_Process.History_Menu_Module_dtHistory_Data_Csv_Write()
            dtShort_Msg_Width = 350
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Mag = "*I アクセス履歴Filer" & vbCrLf &
                      "表示中のアクセス履歴をSave保存しました。"
            History_Menu_Short_Msg()
        End If

    End Sub

    ''' <summary>
    ''' Opens the page picker below this form and moves to the page it returns; a later page sets
    ''' direction "D", the same or an earlier page sets "U", and the highlight is cleared either
    ''' way.
    ''' </summary>
    Private Sub History_Menu_Page_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_Page_Button.Click
        dtPage_Form_Call_Top = Me.Top + dtHistory_Menu_Form_Height
        dtPage_Form_Call_Left = Me.Left + History_Menu_Page_Button.Left
        dtPage_Form_Call_Page_Entry = dtPage_Proc_Entry
        ' On first use the call mode is empty, so it defaults to "D" with nothing highlighted;
        ' after that it keeps the direction of the previous move.
        If dtPage_Form_Call_Mode = "" Then
            dtPage_Form_Call_Mode = "D"c
            dtIndex_Select_Mode = "D"c
            dtIndex_Select_Entry = 0
        End If
        ' The index form is closed before the modal picker opens and is reopened for whichever
        ' page comes back.
        History_Menu_Index_Form_Term()
        History_Index_Page_Form.ShowDialog()
        History_Index_Page_Form.Dispose()
        If dtPage_Return_Page_Entry > dtPage_Form_Call_Page_Entry Then
            dtPage_Form_Call_Mode = "D"c
            dtIndex_Select_Mode = "D"c
            dtIndex_Select_Entry = 0
        Else
            dtPage_Form_Call_Mode = "U"c
            dtIndex_Select_Mode = "U"c
            dtIndex_Select_Entry = 0
        End If
        dtPage_Proc_Entry = dtPage_Return_Page_Entry
        dtHistory_Data_Start_Entry =
            dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry
        dtHistory_Data_Ended_Entry =
            dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry
        dtHistory_Data_Use_Count =
            dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry
        History_Menu_Index_Form_Open()
        History_Menu_Page_Data_Messsage()
        TopMost = True
    End Sub

    Private Sub History_Menu_UP_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_UP_Button.Click
        If History_Menu_UP_Button.Enabled = True Then
            History_Menu_Index_Form_Term()
            ' The page number is decremented without a lower-bound check, so the Enabled test is
            ' the only guard before dtPage_Proc is indexed.
            dtPage_Proc_Entry -= 1
            dtHistory_Data_Start_Entry =
            dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry
            dtHistory_Data_Ended_Entry =
                dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry
            dtHistory_Data_Use_Count =
                dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry
            ' "U" with no highlight means the next Up shortcut starts from this page's last entry.
            dtIndex_Select_Mode = "U"c
            dtIndex_Select_Entry = 0
            History_Menu_Index_Form_Open()
            History_Menu_Page_Data_Messsage()
            TopMost = True
        End If
    End Sub

    Private Sub History_Menu_DOWN_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_DOWN_Button.Click
        If History_Menu_DOWN_Button.Enabled = True Then
            History_Menu_Index_Form_Term()
            dtPage_Proc_Entry += 1
            dtHistory_Data_Start_Entry =
            dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry
            dtHistory_Data_Ended_Entry =
                dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry
            dtHistory_Data_Use_Count =
                dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry
            ' "D" with no highlight means the next Down shortcut starts from this page's first
            ' entry.
            dtIndex_Select_Mode = "D"c
            dtIndex_Select_Entry = 0
            History_Menu_Index_Form_Open()
            History_Menu_Page_Data_Messsage()

            TopMost = True
        End If
    End Sub

    ''' <summary>
    ''' Up key: with nothing highlighted it selects the page's last entry; at the first entry it
    ''' moves to the previous page, where the highlight resets to 0; otherwise it moves one row up.
    ''' With rows 21 to 40, the first Up selects 40, the next releases 40 and selects 39, and Up on
    ''' 21 changes page.
    ''' </summary>
    Private Sub History_Shortcut_Index_Proc_Up()
        dtIndex_Select_Mode = "U"c
        If dtIndex_Select_Entry = 0 Then
            dtIndex_Select_Entry = dtHistory_Data_Ended_Entry
            dtIndex_Select_Request = "S"c
            History_Shortcut_Index_Select_Request()
        Else
            If dtIndex_Select_Entry <= dtHistory_Data_Start_Entry Then
                History_Menu_UP_Button.PerformClick()
                ' Exit Sub skips setting TopMost here; the button handler sets it itself when it
                ' runs.
                Exit Sub
            Else
                ' "R" must be sent while dtIndex_Select_Entry still holds the old row, before it
                ' is changed and "S" is sent.
                dtIndex_Select_Request = "R"c
                History_Shortcut_Index_Select_Request()
                dtIndex_Select_Request = "S"c
                dtIndex_Select_Entry -= 1
                History_Shortcut_Index_Select_Request()
            End If
        End If
        TopMost = True
    End Sub

    Private Sub History_Shortcut_Index_Proc_Down()
        dtIndex_Select_Mode = "D"c
        If dtIndex_Select_Entry = 0 Then
            ' Bounds come straight from dtPage_Proc rather than the copies in
            ' dtHistory_Data_Start_Entry and Ended_Entry; they match because every page change
            ' copies them from that table.
            dtIndex_Select_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry
            dtIndex_Select_Request = "S"c
            History_Shortcut_Index_Select_Request()
        Else
            If dtIndex_Select_Entry >= dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry Then
                History_Menu_DOWN_Button.PerformClick()
                Exit Sub
            Else
                dtIndex_Select_Request = "R"c
                History_Shortcut_Index_Select_Request()
                dtIndex_Select_Request = "S"c
                dtIndex_Select_Entry += 1
                History_Shortcut_Index_Select_Request()
            End If
        End If
        TopMost = True
    End Sub

    ''' <summary>
    ''' Right and Left send the same "P" request, and only when a row is highlighted.
    ''' </summary>
    Private Sub History_Shortcut_Index_Proc_Right()
        If dtIndex_Select_Entry > 0 Then
            dtIndex_Select_Request = "P"c
            History_Shortcut_Index_Select_Request()
        End If
        TopMost = True
    End Sub

    Private Sub History_Shortcut_Index_Proc_Left()
        If dtIndex_Select_Entry > 0 Then
            dtIndex_Select_Request = "P"c
            History_Shortcut_Index_Select_Request()
        End If
        TopMost = True
    End Sub

    ''' <summary>
    ''' "E" is sent only when a row is highlighted.
    ''' </summary>
    Private Sub History_Shortcut_Index_Proc_Enter()
        If dtIndex_Select_Entry > 0 Then
            dtIndex_Select_Request = "E"c
            History_Shortcut_Index_Select_Request()
        End If
        TopMost = True
    End Sub
End Class
