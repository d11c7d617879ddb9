' Loads and saves the folder-watch master and the skip-time settings as text files whose lines are
' a 21-character key (name padded with spaces, then a comma) followed by a value, and writes the
' filtered access list to a dated .history file. Readers fill one shared edit record field by
' field and commit it to the module arrays when its last key arrives; writers first rename the
' current file to a _bk name and then emit keys in the order the readers need. Output runs
' Data_Save_Copy_Output, then Data_Output, then Csv_Output. Each reader and writer reports
' failures through shared error fields and a dialog, and restarts at its retry label when the
' return value is "Retry".
Imports System.IO
Imports System.Text

Module History_Module_Watcher_Process
    ''' <summary>
    ''' Rebuilds dtWatcher_Folder from the .watch file, then clears the daily counters when the
    ''' stored make date is not today.
    ''' </summary>
    Public Sub History_Module_Watcher_Master_Read()

        Dim wsPath As String
        Dim wsField_Name As String
        Dim wsField_Data As String
        Dim wsRecord As String
        Dim wsWork_Value As String
        Dim wsRec_Len As Integer

        'ディレクトリファイルの存在チェック(監視フォルダマスターファイル）
        wsPath = dcProgram_Watcher_File_Dir & "\" & "History_Watcher_Master.watch"
        ' With no master file the folder table is simply left empty.
        If IO.File.Exists(wsPath) = False Then

            dtWatcher_Folder_Use_Entry = 0
            Exit Sub

        End If

' The entry count is reset under the label so a retried read discards any entries loaded before
' the failure.
retry:
        dcProgram_File_Error_Return = "Normal"
        dtWatcher_Folder_Use_Entry = 0

        Try

            Using sr As New System.IO.StreamReader(wsPath, System.Text.Encoding.Default)

                While sr.Peek <> -1

                    wsRecord = sr.ReadLine

                    ' Once the table holds dtWatcher_Folder_Max_Entry entries, every later line is
                    ' read but ignored.
                    If dtWatcher_Folder_Use_Entry < dtWatcher_Folder_Max_Entry Then

                        ' Example: "dtWatcher_Check     ,Y" is 22 characters long, giving 1, so
                        ' the value is the single character at column 22.
                        wsRec_Len = Len(wsRecord) - 21 'レコード長 - 項目名（キー）の長さ

                        '-----------------------------------------------------------
                        '項目名とデータを分ける
                        '-----------------------------------------------------------
                        If wsRec_Len > 0 Then '右側に項目名の長さより大きい場合のみ処理する

                            wsField_Data = Mid(wsRecord, 22, wsRec_Len)

                        Else

                            wsField_Data = ""

                        End If

                        ' The key includes the trailing comma, so the Case strings below must
                        ' match the padded 21-character form the writer produces.
                        wsField_Name = Left(wsRecord, 21)

                        '項目名チェック
                        Select Case wsField_Name

                            ' Kept only for the date comparison after the loop; if no such line is
                            ' read it stays unset, which never equals today, so the counters are
                            ' cleared.
                            Case "dtWatcher_Make_Date ,"
                                wsWork_Value = wsField_Data

                            Case "dtWatcher_Check     ,"
                                ' Fields are stored into the shared edit record, so a field
                                ' missing for one entry keeps the value left by the previous
                                ' entry.
                                dtWatcher_Folder_Edit.Check = CChar(wsField_Data)

                            Case "dtWatcher_Status    ,"
                                dtWatcher_Folder_Edit.Status = CChar(wsField_Data)

                            Case "dtWatcher_Sub_Folder,"
                                dtWatcher_Folder_Edit.Sub_Folder = CChar(wsField_Data)

                            Case "dtWatcher_File_Mode ,"
                                dtWatcher_Folder_Edit.File_Mode = CChar(wsField_Data)

                            Case "dtWatcher_Access_Cnt,"
                                dtWatcher_Folder_Edit.Access_Count = CLng(wsField_Data)

                            Case "dtWatcher_Output_Cnt,"
                                dtWatcher_Folder_Edit.Output_Count = CLng(wsField_Data)

                            Case "dtWatcher_Changed   ,"
                                dtWatcher_Folder_Edit.Changed_Count = CLng(wsField_Data)

                            Case "dtWatcher_Created   ,"
                                dtWatcher_Folder_Edit.Created_Count = CLng(wsField_Data)

                            Case "dtWatcher_Renamed   ,"
                                dtWatcher_Folder_Edit.Renamed_Count = CLng(wsField_Data)

                            Case "dtWatcher_Deleted   ,"
                                dtWatcher_Folder_Edit.Deleted_Count = CLng(wsField_Data)

                            Case "dtWatcher_Error_Cnt ,"
                                dtWatcher_Folder_Edit.Error_Count = CLng(wsField_Data)

                            Case "dtWatcher_Buffrt    ,"
                                dtWatcher_Folder_Edit.Buffer = CInt(wsField_Data)

                            ' The path line closes an entry, so it must come after all other
                            ' fields of that folder, as the writer emits it; keys such as the end
                            ' record are matched by no Case and skipped.
                            Case "dtWatcher_Path      ,"
                                dtWatcher_Folder_Edit.Path = wsField_Data
                                If Directory.Exists(dtWatcher_Folder_Edit.Path) = False Then
                                    ' A folder that no longer exists is loaded with status "H"
                                    ' rather than dropped.
                                    dtWatcher_Folder_Edit.Status = "H"c
                                End If
                                ' A zero or negative buffer size falls back to 4096.
                                If dtWatcher_Folder_Edit.Buffer <= 0 Then
                                    dtWatcher_Folder_Edit.Buffer = 4096
                                End If
                                ' Any file mode other than "A" is normalised to "N".
                                If dtWatcher_Folder_Edit.File_Mode <> "A" Then
                                    dtWatcher_Folder_Edit.File_Mode = "N"c
                                End If
                                dtWatcher_Folder_Edit.Access_Count = 0
                                dtWatcher_Folder_Use_Entry += 1S
                                ' The whole edit record is copied into the next free slot,
                                ' zero-based, so the first path fills index 0.
                                dtWatcher_Folder(dtWatcher_Folder_Use_Entry - 1) = dtWatcher_Folder_Edit

                        End Select
                    End If
                End While
            End Using

        Catch ex As Exception
            dcProgram_File_Error = ex.Message
            dcProgram_File_Error_Name = "監視フォルダ情報ファイル"
            dcProgram_File_Error_Mode = "StreamReader"
            dcProgram_File_Error_Path = wsPath

            History_File_Error_Form.ShowDialog()
            History_File_Error_Form.Dispose()

        End Try

        ' A "Retry" result repeats the read from the retry label; any other result keeps what was
        ' loaded before the failure.
        If dcProgram_File_Error_Return = "Retry" Then
            GoTo retry
        End If

        ' Compares the stored make date with today as yyyyMMdd; on a new day every loaded entry's
        ' access, output, change, create, rename, delete and error counts restart at zero.
        If wsWork_Value = Format(Now, "yyyyMMdd") Then
        Else
            For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Access_Count = 0
                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Output_Count = 0
                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Changed_Count = 0
                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Created_Count = 0
                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Renamed_Count = 0
                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Deleted_Count = 0
                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Error_Count = 0
            Next
        End If

    End Sub
    ''' <summary>
    ''' Writes dtWatcher_Folder back to the .watch file in the exact key layout
    ''' History_Module_Watcher_Master_Read parses.
    ''' </summary>
    Public Sub History_Module_Watcher_Master_Write()

        Dim wsRecord As String
        Dim wsDate As String

        '監視フォルダマスターファイルのバックアップ
        wsDate = dcProgram_Watcher_File_Dir & "\" & "History_Watcher_Master.watch_bk"
        ' Only one generation of backup is kept: the old _bk is deleted before the current file is
        ' renamed to _bk.
        If IO.File.Exists(wsDate) = True Then
            My.Computer.FileSystem.DeleteFile(wsDate)
        End If

        wsDate = dcProgram_Watcher_File_Dir & "\" & "History_Watcher_Master.watch"
        If IO.File.Exists(wsDate) = True Then
            System.IO.File.Move(wsDate, wsDate & "_bk")
        End If

        ' With zero entries no new file is written, so only the backup remains and the next read
        ' finds no master and loads nothing.
        If dtWatcher_Folder_Use_Entry > 0 Then

retry:
            dcProgram_File_Error_Return = "Normal"

            Try

                ' Opened in append mode, but the previous file has just been moved away, so a
                ' first pass starts from an empty file.
                Using sw As New System.IO.StreamWriter(wsDate, True, System.Text.Encoding.Default)
                    Try
                        ' The make date comes first; the reader compares this value with today to
                        ' decide whether counters are reset.
                        wsRecord = "dtWatcher_Make_Date ," & dcProgram_Proc_Date & vbCrLf '作成日
                        sw.Write(wsRecord)

                        For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                            ' Each entry is staged through the shared edit record before its
                            ' fields are written.
                            dtWatcher_Folder_Edit = dtWatcher_Folder(dtWatcher_Folder_Entry - 1)
                            wsRecord = "dtWatcher_Check     ," & CStr(dtWatcher_Folder_Edit.Check) & vbCrLf 'チェックフラグ
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_Status    ," & CStr(dtWatcher_Folder_Edit.Status) & vbCrLf '状態
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_Sub_Folder," & CStr(dtWatcher_Folder_Edit.Sub_Folder) & vbCrLf 'Subdirectory
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_File_Mode ," & CStr(dtWatcher_Folder_Edit.File_Mode) & vbCrLf 'ファイル更新状態格納モード
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_Access_Cnt," & CStr(dtWatcher_Folder_Edit.Access_Count) & vbCrLf 'アクセス数
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_Output_Cnt," & CStr(dtWatcher_Folder_Edit.Output_Count) & vbCrLf '出力数
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_Changed   ," & CStr(dtWatcher_Folder_Edit.Changed_Count) & vbCrLf '変更数
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_Created   ," & CStr(dtWatcher_Folder_Edit.Created_Count) & vbCrLf '新規作成数
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_Renamed   ," & CStr(dtWatcher_Folder_Edit.Renamed_Count) & vbCrLf '名称変更数
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_Deleted   ," & CStr(dtWatcher_Folder_Edit.Deleted_Count) & vbCrLf '削除数
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_Error_Cnt ," & CStr(dtWatcher_Folder_Edit.Error_Count) & vbCrLf 'エラー数
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_Buffrt    ," & CStr(dtWatcher_Folder_Edit.Buffer) & vbCrLf 'バッファーサイズ
                            sw.Write(wsRecord)
                            ' Path is written last for each folder because the reader commits an
                            ' entry when it sees this key.
                            wsRecord = "dtWatcher_Path      ," & dtWatcher_Folder_Edit.Path & vbCrLf 'パス
                            sw.Write(wsRecord)
                        Next

                        ' End record carrying the entry count, for example
                        ' "dtWatcher_Data_Ended,3" for three folders.
                        wsRecord = "dtWatcher_Data_Ended," & CStr(dtWatcher_Folder_Use_Entry) & vbCrLf '終了レコード
                        sw.Write(wsRecord)

                    Catch ex As Exception
                        ' Failures during writing are only recorded in the folder error fields
                        ' with status "E"; no dialog is shown and no retry occurs.
                        dtWatcher_Folder_Error = ex.Message
                        dtWatcher_Folder_Status = "E"c
                    End Try
                End Using

            Catch ex As Exception
                dcProgram_File_Error = ex.Message
                dcProgram_File_Error_Name = "監視フォルダ情報ファイル"
                dcProgram_File_Error_Mode = "StreamWriter"
                dcProgram_File_Error_Path = wsDate

                History_File_Error_Form.ShowDialog()
                History_File_Error_Form.Dispose()

            End Try

            If dcProgram_File_Error_Return = "Retry" Then
                GoTo retry
            End If

        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the dtWatcher_Skip table from the .skip file using the same 21-character key layout
    ''' as the master reader.
    ''' </summary>
    Public Sub History_Module_Watcher_Skip_Read()

        Dim wsPath As String
        Dim wsField_Name As String
        Dim wsField_Data As String
        Dim wsRecord As String
        Dim wsRec_Len As Integer

        'ディレクトリファイルの存在チェック（スキップファイル）
        wsPath = dcProgram_Watcher_File_Dir & "\" & "History_Watcher_Master.skip"
        If IO.File.Exists(wsPath) = False Then
            dtWatcher_Skip_Use_Entry = 0
            Exit Sub
        End If

retry:
        dcProgram_File_Error_Return = "Normal"
        ' Resetting the count under the label makes a retry reload the table from empty.
        dtWatcher_Skip_Use_Entry = 0

        Try

            Using sr As New System.IO.StreamReader(wsPath, System.Text.Encoding.Default)

                While sr.Peek <> -1

                    wsRecord = sr.ReadLine

                    ' Lines after the table reaches dtWatcher_Skip_Max_Entry are ignored.
                    If dtWatcher_Skip_Use_Entry < dtWatcher_Skip_Max_Entry Then

                        wsRec_Len = Len(wsRecord) - 21 'レコード長 - 項目名（キー）の長さ

                        '-----------------------------------------------------------
                        '項目名とデータを分ける
                        '-----------------------------------------------------------
                        If wsRec_Len > 0 Then   '右側に項目名の長さより大きい場合のみ処理する

                            wsField_Data = Mid(wsRecord, 22, wsRec_Len)

                        Else

                            wsField_Data = ""

                        End If

                        wsField_Name = Left(wsRecord, 21)

                        '項目名チェック
                        Select Case wsField_Name

                            Case "dtWatcher_S_Type    ,"
                                dtWatcher_Skip_Edit.Type = CChar(wsField_Data)

                            Case "dtWatcher_S_Status  ,"
                                dtWatcher_Skip_Edit.Status = CChar(wsField_Data)

                            Case "dtWatcher_S_Day_Date,"
                                ' Converted to Short; text that cannot be converted raises an
                                ' exception handled by the Catch below.
                                dtWatcher_Skip_Edit.Day_Date = CShort(wsField_Data)

                            Case "dtWatcher_S_Time_Fr ,"
                                dtWatcher_Skip_Edit.Time_From = CDate(wsField_Data)

                            Case "dtWatcher_S_Time_To ,"
                                ' The end time closes an entry, so it must follow the other four
                                ' skip fields.
                                dtWatcher_Skip_Edit.Time_To = CDate(wsField_Data)
                                ' Mode records the order of the two times: for example 09:00 to
                                ' 17:00 gives "F", while 22:00 to 06:00 gives "B" because the
                                ' start is later than the end; equal times give "F".
                                If dtWatcher_Skip_Edit.Time_From <= dtWatcher_Skip_Edit.Time_To Then
                                    dtWatcher_Skip_Edit.Mode = "F"c
                                Else
                                    dtWatcher_Skip_Edit.Mode = "B"c
                                End If

                                dtWatcher_Skip_Use_Entry += 1S
                                dtWatcher_Skip(dtWatcher_Skip_Use_Entry - 1) = dtWatcher_Skip_Edit

                        End Select

                    End If

                End While

            End Using

        Catch ex As Exception
            dcProgram_File_Error = ex.Message
            dcProgram_File_Error_Name = "アクセス監視スキップ情報ファイル"
            dcProgram_File_Error_Mode = "StreamReader"
            dcProgram_File_Error_Path = wsPath

            History_File_Error_Form.ShowDialog()
            History_File_Error_Form.Dispose()

        End Try

        If dcProgram_File_Error_Return = "Retry" Then
            GoTo retry
        End If

    End Sub
    ''' <summary>
    ''' Writes dtWatcher_Skip back to the .skip file, keeping one _bk backup, in the key order
    ''' History_Module_Watcher_Skip_Read expects.
    ''' </summary>
    Public Sub History_Module_Watcher_Skip_Write()

        Dim wsRecord As String
        Dim wsDate As String

        'スキップファイルのバックアップ
        wsDate = dcProgram_Watcher_File_Dir & "\" & "History_Watcher_Master.skip_bk"
        If IO.File.Exists(wsDate) = True Then
            My.Computer.FileSystem.DeleteFile(wsDate)
        End If

        wsDate = dcProgram_Watcher_File_Dir & "\" & "History_Watcher_Master.skip"
        If IO.File.Exists(wsDate) = True Then
            System.IO.File.Move(wsDate, wsDate & "_bk")
        End If

        ' With no skip entries no file is written, so the next read starts with an empty table.
        If dtWatcher_Skip_Use_Entry > 0 Then

retry:
            dcProgram_File_Error_Return = "Normal"

            Try

                Using sw As New System.IO.StreamWriter(wsDate, True, System.Text.Encoding.Default)
                    Try

                        For dtWatcher_Skip_Entry = 1 To dtWatcher_Skip_Use_Entry
                            dtWatcher_Skip_Edit = dtWatcher_Skip(dtWatcher_Skip_Entry - 1)
                            wsRecord = "dtWatcher_S_Type    ," & CStr(dtWatcher_Skip_Edit.Type) & vbCrLf 'スキップデータ種別
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_S_Status  ," & CStr(dtWatcher_Skip_Edit.Status) & vbCrLf 'スキップ状態
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_S_Day_Date," & CStr(dtWatcher_Skip_Edit.Day_Date) & vbCrLf '曜日・日付
                            sw.Write(wsRecord)
                            wsRecord = "dtWatcher_S_Time_Fr ," & CStr(dtWatcher_Skip_Edit.Time_From) & vbCrLf '開始時刻
                            sw.Write(wsRecord)
                            ' End time goes last for each entry since the reader commits the entry
                            ' on this key.
                            wsRecord = "dtWatcher_S_Time_To ," & CStr(dtWatcher_Skip_Edit.Time_To) & vbCrLf '終了時刻
                            sw.Write(wsRecord)
                        Next
                        ' The closing record carries no count and no line break, and matches no
                        ' key in the reader.
                        wsRecord = "dtWatcher_Data_Ended,"
                        sw.Write(wsRecord)

                    Catch ex As Exception
                        dtWatcher_Skip_Error = ex.Message
                        dtWatcher_Skip_Status = "E"c
                    End Try
                End Using

            Catch ex As Exception
                dcProgram_File_Error = ex.Message
                dcProgram_File_Error_Name = "アクセス監視スキップ情報ファイル"
                dcProgram_File_Error_Mode = "StreamReader"
                dcProgram_File_Error_Path = wsDate

                History_File_Error_Form.ShowDialog()
                History_File_Error_Form.Dispose()

            End Try

            If dcProgram_File_Error_Return = "Retry" Then
                GoTo retry
            End If

        End If

    End Sub
    ''' <summary>
    ''' Moves the live list into dtWatcher_List_Save in reverse order and empties the live list
    ''' before writing the output.
    ''' </summary>
    Public Sub History_Module_Watcher_Data_Save_Copy_Output()

        If dtWatcher_List_Use_Entry > 0 Then
            dtWatcher_List_Save_Use_Entry = 0
            ' Example: with three live entries, save slot 0 gets live slot 2, slot 1 gets slot 1,
            ' and slot 2 gets slot 0, so the newest entry comes first.
            For dtWatcher_List_Entry = dtWatcher_List_Use_Entry To 1 Step -1
                dtWatcher_List_Save_Use_Entry += 1S
                dtWatcher_List_Save(dtWatcher_List_Save_Use_Entry - 1) = dtWatcher_List(dtWatcher_List_Entry - 1)
            Next
            ' Only the count is reset; the old slots stay filled and are overwritten as new
            ' entries arrive.
            dtWatcher_List_Use_Entry = 0

            History_Module_Watcher_Data_Output()
        End If

    End Sub
    ''' <summary>
    ''' Filters the save array into dtWatcher_List_Copy according to dtOption_Select_50, then writes
    ''' a new .history file when anything survives.
    ''' </summary>
    Public Sub History_Module_Watcher_Data_Output()

        Dim wsIndex As Short
        Dim wsKaku As String
        Dim wsToday As String
        Dim wsNow As String
        Dim wsOut_Count As String

        If dtWatcher_List_Save_Use_Entry > 0 Then

            dtWatcher_List_Copy_Use_Entry = 0
            dtWatcher_List_Data_Check = "N"c

            ' Value 0 copies every saved entry; value 1 applies the extension filter and clears
            ' each save slot; any other value copies nothing.
            Select Case dtOption_Select_50
                Case 0
                    For dtWatcher_List_Copy_Entry = 1 To dtWatcher_List_Save_Use_Entry
                        dtWatcher_List_Copy_Use_Entry += 1S
                        dtWatcher_List_Copy(dtWatcher_List_Copy_Use_Entry - 1) = dtWatcher_List_Save(dtWatcher_List_Copy_Entry - 1)
                    Next
                Case 1
                    For dtWatcher_List_Copy_Entry = 1 To dtWatcher_List_Save_Use_Entry
                        Select Case dtWatcher_List_Save(dtWatcher_List_Copy_Entry - 1).Type
                            Case "F"c
                                ' File entries in mode "A" are always kept; other modes must pass
                                ' the extension lookup.
                                Select Case dtWatcher_List_Save(dtWatcher_List_Copy_Entry - 1).File_Mode
                                    Case "A"c
                                        dtWatcher_List_Copy_Use_Entry += 1S
                                        dtWatcher_List_Copy(dtWatcher_List_Copy_Use_Entry - 1) = dtWatcher_List_Save(dtWatcher_List_Copy_Entry - 1)
                                    Case Else
                                        dtWatcher_List_Data_Check = "N"c
                                        ' The extension is lower-cased with a leading "*", for
                                        ' example "TXT" becomes "*txt".
                                        wsKaku = LCase("*" & dtWatcher_List_Save(dtWatcher_List_Copy_Entry - 1).File_Kaku)
                                        ' An empty extension yields "*", which sets "S", so the
                                        ' entry is not copied.
                                        If wsKaku = "*" Then '全数一致
                                            dtWatcher_List_Data_Check = "S"c
                                        Else
                                            For dtExtension_Index_Entry = 1 To dtExtension_Index_Use_Entry
                                                ' Index groups whose key sorts before the extension
                                                ' are passed over; inside a group the data entries
                                                ' are scanned from Start_Entry to Ended_Entry.
                                                If dtExtension_Index(dtExtension_Index_Entry - 1).Kaku >= wsKaku Then
                                                    For wsIndex = dtExtension_Index(dtExtension_Index_Entry - 1).Start_Entry To dtExtension_Index(dtExtension_Index_Entry - 1).Ended_Entry
                                                        ' An exact match decides the entry: status "A"
                                                        ' copies it and sets "F", any other status sets "S"
                                                        ' and drops it.
                                                        If dtExtension_Data(wsIndex - 1).Kaku = wsKaku Then
                                                            Select Case dtExtension_Data(wsIndex - 1).Status
                                                                Case "A"c
                                                                    dtWatcher_List_Data_Check = "F"c
                                                                    dtWatcher_List_Copy_Use_Entry += 1S
                                                                    dtWatcher_List_Copy(dtWatcher_List_Copy_Use_Entry - 1) = dtWatcher_List_Save(dtWatcher_List_Copy_Entry - 1)
                                                                Case Else
                                                                    dtWatcher_List_Data_Check = "S"c
                                                            End Select
                                                            Exit For
                                                        End If
                                                        ' Stopping at the first larger key relies on the
                                                        ' extension data being in ascending order; the entry
                                                        ' is then dropped as "S".
                                                        If dtExtension_Data(wsIndex - 1).Kaku > wsKaku Then
                                                            dtWatcher_List_Data_Check = "S"c
                                                            Exit For
                                                        End If
                                                    Next
                                                End If
                                                ' The group loop stops once a decision is made; if
                                                ' every group is scanned while still "N", the entry
                                                ' is not copied.
                                                If dtWatcher_List_Data_Check <> "N" Then
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                End Select
                            Case Else
                                dtWatcher_List_Copy_Use_Entry += 1S
                                dtWatcher_List_Copy(dtWatcher_List_Copy_Use_Entry - 1) = dtWatcher_List_Save(dtWatcher_List_Copy_Entry - 1)
                        End Select
                        ' After filtering, the save slot is cleared so it carries nothing into the
                        ' next batch.
                        dtWatcher_List_Save(dtWatcher_List_Copy_Entry - 1) = dtWatcher_List_Init
                    Next
            End Select

            If dtWatcher_List_Copy_Use_Entry > 0 Then

                wsToday = Format(Now, "yyyyMMdd")   '読込んだ日付
                wsNow = Format(Now, "HHmmss")       '読込んだ時刻

                ' The per-file counter keeps growing across calls, so files written within the
                ' same second still get distinct names.
                dtWatcher_List_File_Out_Count += 1
                ' Example: process count 3 and file counter 12 give "03_012", so the name ends
                ' "_03_012.history".
                wsOut_Count = Format(dtOption_Proc_Count, "#00") & "_" & Format(dtWatcher_List_File_Out_Count, "#000")

                dcProgram_History_Write_Path = dcProgram_History_File_Dir & "\" & "History_Master_" & wsToday & "_" & wsNow & "_" & wsOut_Count & ".history"

                History_Module_Watcher_Data_Csv_Output()

                ' Option 1 also passes the number of written lines to the process log routine.
                Select Case dtOption_Select_112
                    Case 1 '全データログ追加
                        dcProgram_Count.File_Out = dtWatcher_List_Copy_Use_Entry
                        History_Module_Processes_Data.History_Form_Get_Processes_Count_History_Log()
                End Select

            End If

        End If

    End Sub
    ''' <summary>
    ''' Writes every copy entry as one five-field line, tallies the access modes into
    ''' dcProgram_Count, appends a trailer and clears the copy array.
    ''' </summary>
    Private Sub History_Module_Watcher_Data_Csv_Output()

        Dim wsData As String
        ' Declared before the retry label, so a retried write does not count the same entries
        ' twice.
        Dim wsCounted As Integer = 0

retry:
        dcProgram_File_Error_Return = "Normal"

        Try
            ' Append is off, so a retry overwrites the partial file instead of adding to it.
            Using sw As New System.IO.StreamWriter(dcProgram_History_Write_Path, False, System.Text.Encoding.Default)

                For dtWatcher_List_Copy_Entry = 1 To dtWatcher_List_Copy_Use_Entry
                    dtWatcher_List_Edit = dtWatcher_List_Copy(dtWatcher_List_Copy_Entry - 1)
                    wsData = CStr(dtWatcher_List_Edit.Access_Date) 'アクセス年月日

                    wsData = EncloseDoubleQuotes(wsData)
                    sw.Write(wsData & ",")

                    wsData = CStr(dtWatcher_List_Edit.Type) 'アクセス対象
                    wsData = EncloseDoubleQuotes(wsData)
                    sw.Write(wsData & ",")

                    ' The third field is always the literal "A", whatever the entry holds.
                    wsData = "A" 'アクセス数
                    wsData = EncloseDoubleQuotes(wsData)
                    sw.Write(wsData & ",")

                    wsData = dtWatcher_List_Edit.Access_Mode 'アクセス状態
                    wsData = EncloseDoubleQuotes(wsData)
                    sw.Write(wsData & ",")

                    wsData = dtWatcher_List_Edit.Path 'パス
                    wsData = EncloseDoubleQuotes(wsData)
                    sw.Write(wsData & vbCrLf)

                    ' Counts an entry only the first time its index is reached; on a retry
                    ' wsCounted already holds the highest counted index.
                    If dtWatcher_List_Copy_Entry > wsCounted Then
                        wsCounted = dtWatcher_List_Copy_Entry
                        Select Case dtWatcher_List_Edit.Access_Mode
                            Case "<Changed>"
                                dcProgram_Count.History_Changed += 1
                            ' Combined modes add to both matching tallies, so one
                            ' "<Created+Changed>" line raises both the changed and created counts
                            ' by one.
                            Case "<Created+Changed>"
                                dcProgram_Count.History_Changed += 1
                                dcProgram_Count.History_Created += 1
                            Case "<Renamed+Changed>"
                                dcProgram_Count.History_Changed += 1
                                dcProgram_Count.History_Renamed += 1
                            Case "<Created>"
                                dcProgram_Count.History_Created += 1
                            Case "<Deleted>"
                                dcProgram_Count.History_Deleted += 1
                            Case "<Renamed>"
                                dcProgram_Count.History_Renamed += 1
                        End Select
                    End If

                Next
                ' Trailer example: 5 lines with a wait count of 2 gives "dtHistory_Ended : 5,2";
                ' the wait count then restarts at zero.
                wsData = "dtHistory_Ended : " & CStr(dtWatcher_List_Copy_Use_Entry) & "," & CStr(dtWatcher_Proc_Wait_Count)
                dtWatcher_Proc_Wait_Count = 0
                wsData = EncloseDoubleQuotes(wsData)
                sw.Write(wsData & vbCrLf)
            End Using
            ' The copy slots are cleared only after the writer has closed without an exception.
            For dtWatcher_List_Copy_Entry = 1 To dtWatcher_List_Copy_Use_Entry
                dtWatcher_List_Copy(dtWatcher_List_Copy_Entry - 1) = dtWatcher_List_Init
            Next

        Catch ex As Exception
            dcProgram_File_Error = ex.Message
            dcProgram_File_Error_Name = "アクセス監視抽出ファイル"
            dcProgram_File_Error_Mode = "StreamWriter"
            dcProgram_File_Error_Path = dcProgram_History_Write_Path

            History_File_Error_Form.ShowDialog()
            History_File_Error_Form.Dispose()

        End Try

        If dcProgram_File_Error_Return = "Retry" Then
            GoTo retry
        End If

    End Sub
    ''' <summary>
    ''' Replaces Nothing with an empty string and returns the field otherwise unchanged, so every
    ''' value is written exactly as held.
    ''' </summary>
    Private Function EncloseDoubleQuotes(ByVal wsField As String) As String

        wsField = If(wsField, "")
        EncloseDoubleQuotes = wsField

    End Function
End Module
