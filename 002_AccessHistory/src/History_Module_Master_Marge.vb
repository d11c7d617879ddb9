''' <summary>
''' Merges comma-separated access-history files into a master file and moves overflow rows into
''' numbered side files. It works through two shared record tables, dtHistory_Data and
''' dtHistory_Data_Save, each with its own used-entry count. History_Module_History_File_Marge asks
''' for one history file per pass and reads its P and F rows into dtHistory_Data.
''' History_Module_Master_File_Marge_Proc then adds the old master rows up to
''' dtHistory_Data_Max_Entry, rewrites the master and writes the rows that did not fit to an
''' Old_Master file. History_Module_Master_Data_Summarize_Control separately gathers the files
''' listed in dtHistory_Folder into the save table and writes Sum_Master files when the rows would
''' not fit; it can reload the last Sum_Master through History_Module_Master_Data_Summarize_Read and
''' keep adding to it. Every file read, write and move runs in a retry loop driven by
''' History_File_Error_Form through dcProgram_File_Error_Return.
''' </summary>
Module History_Module_Master_Marge

    ''' <summary>
    ''' Clears the working table by copying a blank template into slots 0 to
    ''' dtHistory_Data_Max_Entry - 1, then zeroing the used count. The template dtHistory_Data_Init
    ''' and the counter dtHistory_Data_Entry are shared module state. Calling this from inside a
    ''' loop that uses dtHistory_Data_Entry would reset that loop's counter.
    ''' </summary>
    Sub History_Module_History_Data_Initilaize()

        '----	History Data Table Initilaize

'v33.18↓修正
        dtHistory_Data_Init.Entry = 0
'v33.18↑

        dtHistory_Data_Init.Ext_Entry = 0
        ' Setting Nothing on the template fields leaves every copied slot with no date, type,
        ' status, mode or path; Entry and Ext_Entry are set to 0 above.
        dtHistory_Data_Init.Index_Type = Nothing
        dtHistory_Data_Init.Access_Date = Nothing
        dtHistory_Data_Init.Type = Nothing
        dtHistory_Data_Init.ID = Nothing
        dtHistory_Data_Init.Status = Nothing
        dtHistory_Data_Init.Access_Mode = Nothing
        dtHistory_Data_Init.Path = Nothing

        ' Tables here are counted from 1 and indexed with Entry - 1. The same convention is used
        ' by every loop in this module.
        For dtHistory_Data_Entry = 1 To dtHistory_Data_Max_Entry
            dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data_Init
        Next dtHistory_Data_Entry

        ' The used count is what marks the table empty. Readers and writers only look at slots
        ' below this count, so stale slots above it are ignored.
        dtHistory_Data_Use_Entry = 0

    End Sub
    ''' <summary>
    ''' Same clearing as the working-table version, applied to dtHistory_Data_Save. It uses the
    ''' shared counter dtHistory_Data_Save_Entry, so it must not be called from inside a loop over
    ''' that counter.
    ''' </summary>
    Sub History_Module_History_Data_Save_Initilaize()

        '----	History Data Save Table Initilaize

'v33.18↓修正
        dtHistory_Data_Init.Entry = 0
'v33.18↑

        dtHistory_Data_Init.Ext_Entry = 0
        dtHistory_Data_Init.Index_Type = Nothing
        dtHistory_Data_Init.Access_Date = Nothing
        dtHistory_Data_Init.Type = Nothing
        dtHistory_Data_Init.ID = Nothing
        dtHistory_Data_Init.Status = Nothing
        dtHistory_Data_Init.Access_Mode = Nothing
        dtHistory_Data_Init.Path = Nothing

        For dtHistory_Data_Save_Entry = 1 To dtHistory_Data_Max_Entry
            dtHistory_Data_Save(dtHistory_Data_Save_Entry - 1) = dtHistory_Data_Init
        Next dtHistory_Data_Save_Entry

        dtHistory_Data_Save_Use_Entry = 0

    End Sub
    ''' <summary>
    ''' Drives the merge one history file at a time. The loop ends only when the selector leaves
    ''' dtHistory_Folder_Use_Entry at zero or below.
    ''' </summary>
    Sub History_Module_History_File_Marge()

        ' History_Module_History_File_Marge_Proc takes its input path from dtHistory_Folder_Read,
        ' so a selection has to run before each pass.
        History_Module_History_Folder_Old_New_Select()

        Do While dtHistory_Folder_Use_Entry > 0

            'v1.1.0 add
            History_Module_History_File_Marge_Proc()

            ' The count tested here includes the newly read rows plus any rows appended from the
            ' save table. When it is zero, the master file and its _Back copy are left as they
            ' are.
            If (dtHistory_Data_Use_Entry) > 0 Then

                History_Module_Master_File_Marge_Proc()

            End If

            ' The next pass depends on this selection. With option 0 the file just read has been
            ' deleted, and with option 1 it has been moved to an aggregate name.
            History_Module_History_Folder_Old_New_Select()

        Loop

    End Sub
    ''' <summary>
    ''' Loads one history file into dtHistory_Data and disposes of the source file according to
    ''' dtOption_Select_16. It then appends any rows held in the save table and, while under
    ''' dtHistory_Data_Use_Max_Entry, mirrors the result into the save table.
    ''' </summary>
    Sub History_Module_History_File_Marge_Proc()

'v1.31 start
        Dim dt() As String
        Dim dtopt As String
        Dim dtpath As String
'v1.31 end

        dtHistory_Data_Use_Entry = 0

        ' dcProgram_History_Master_Path holds the history file's path here. The later delete, move
        ' and log lines use it, and History_Module_Master_File_Marge_Proc overwrites it with the
        ' real master path.
        dcProgram_History_Master_Path = dtHistory_Folder_Read.Path

        dcProgram_File_Error_Name = "アクセス履歴抽出ファイル"

        Call History_Module_History_Data_Initilaize()

        ' Retry pattern used throughout the module: the return code is reset to Normal before each
        ' attempt. The loop repeats only if dcProgram_File_Error_Return is Retry after the error
        ' dialog closes, and nothing in this module sets Retry itself.
        Do
            dcProgram_File_Error_Return = "Normal"
            Try
'v1.31↓修正
                dtHistory_Data_Use_Entry = 0
                Using dr As New System.IO.StreamReader(dcProgram_History_Master_Path,
                                                       System.Text.Encoding.Default)
                    ' Peek returns -1 at end of stream, so an empty file yields zero rows and no
                    ' error.
                    Do While dr.Peek <> -1

                        ' 読み込みと同時に各項目に分割
                        dt = Split(dr.ReadLine, ",")

                        dtopt = dt(0).Trim(""""c)
                        ' Writers in this module finish each file with a line "dtHistory_Ended :
                        ' N", whose prefix is 18 characters long. That trailer is skipped here, so
                        ' it is never passed to CDate.
                        If Left(dtopt, 18) <> "dtHistory_Ended : " Then
                            ' CDate on an unparsable first field, or a line with fewer than four
                            ' fields, throws and opens the error dialog. Unless the user retries,
                            ' rows read before the bad line stay in the table.
                            dtHistory_Data_Read.Access_Date = CDate(dt(0).Trim(""""c))
                            dtHistory_Data_Read.Ext_Entry = 0
                            ' CChar keeps only the first character of the trimmed field.
                            dtHistory_Data_Read.Type = CChar((dt(1).Trim(""""c)))
                            dtHistory_Data_Read.Status = CChar((dt(2).Trim(""""c)))
                            dtHistory_Data_Read.Access_Mode = dt(3).Trim(""""c)
                            ' Paths may contain commas, so fields 4 onward are joined back
                            ' together before the outer quotes are trimmed. For example, a path
                            ' written as "C:\a,b.txt" splits into fields 4 and 5, and the join
                            ' restores C:\a,b.txt.
                            dtHistory_Data_Read.Path = String.Join(",", dt, 4, dt.Length - 4).Trim(""""c)
                            ' Only type P (directory) and type F (file) rows are kept. Rows of any
                            ' other type are dropped and not counted.
                            Select Case dtHistory_Data_Read.Type
                                Case "P"c

                                    'v1.31 add
                                    dtpath = dtHistory_Data_Read.Path
                                    ' A directory that no longer exists does not drop the row; the
                                    ' row is kept with status H.
                                    If System.IO.Directory.Exists(dtpath) = False Then
                                        dtHistory_Data_Read.Status = "H"c            '   Path Status OFF
                                    End If

                                    dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                Case "F"c

                                    'v1.31 add
                                    dtpath = dtHistory_Data_Read.Path
                                    ' Same rule for files: a missing file is kept with status H.
                                    If System.IO.File.Exists(dtpath) = False Then
                                        dtHistory_Data_Read.Status = "H"c            '   Path Status OFF
                                    End If

                                    dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read

                                Case Else

                            End Select
                        End If
                    Loop
                End Using
'v1.31↑修正
            Catch ex As Exception
                ' The error fields are filled in before the modal dialog opens so the form can
                ' show which file and which operation failed.
                dcProgram_File_Error = ex.Message
                dcProgram_File_Error_Mode = "StreamReader"
                dcProgram_File_Error_Path = dcProgram_History_Master_Path
                History_File_Error_Form.ShowDialog()
                History_File_Error_Form.Dispose()

            End Try
        Loop Until dcProgram_File_Error_Return <> "Retry"

        ' The logged count is taken after the retry loop, so it is the result of the last attempt.
        dcLog_Save_Title = "Access_History_Merge ： History File Read"
        dcLog_Save_Log = "History Entry ： " & Format(dtHistory_Data_Use_Entry, "##0") & "  Path : " & dcProgram_History_Master_Path
        Call History_Module_Log_Data_Save()

        ' Option 0 deletes the history file after reading, option 1 renames it into an aggregate
        ' archive, and any other value leaves it where it is.
        Select Case dtOption_Select_16
            Case 0
                ' The folder record is marked D before the delete routine is called, which reads
                ' dcProgram_File_Delete_Path.
                dtHistory_Folder_Read.Status = "D"c
                dcProgram_File_Delete_Path = dcProgram_History_Master_Path

                Call History_Module_Dir_History_File_Delete()
            Case 1

'v1.5 start
                '------------------------------------------------------------------
                dcProgram_File_Delete_Name = "アクセス履歴抽出ファイル"
                dcProgram_File_Delete_Path = dcProgram_History_Master_Path
                Dim dtdate As String = Format(Now, "yyyyMMdd")
                Dim dttime As String = Format(Now, "HHmmss")
                ' The aggregate sequence number restarts at 1 on the first move of each new day,
                ' because the stored day is compared with today's yyyyMMdd.
                If dtOption_Aggregate_Date <> dtdate Then
                    dtOption_Aggregate_Date = dtdate
                    dtOption_Aggregate_File_No = 0
                End If
                dtOption_Aggregate_File_No = dtOption_Aggregate_File_No + 1
                ' Name layout is directory\prefix + day + "_" + HHmmss + "_" + merge count + "_" +
                ' sequence + extension. For example, merge count 3 and sequence 7 format as "03"
                ' and "007".
                dcProgram_Aggregate_Path = dcProgram_History_File_Dir & "\" & dcProgram_Aggregate_File & dtOption_Aggregate_Date & "_" & dttime & "_" & Format(dtOption_Merge_Proc_Count, "#00") & "_" & Format(dtOption_Aggregate_File_No, "#000") & dcProgram_Aggregate_File_Ext
                Do
                    dcProgram_File_Error_Return = "Normal"
                    Try
                        ' Passing True overwrites an existing file of the same name instead of
                        ' failing.
                        My.Computer.FileSystem.MoveFile(dcProgram_History_Master_Path, dcProgram_Aggregate_Path, True)
                    Catch ex As Exception
                        dcProgram_File_Error = ex.Message
                        dcProgram_File_Error_Name = "アクセス履歴集計ファイル"
                        dcProgram_File_Error_Mode = "MoveFile"
                        dcProgram_File_Error_Path = dcProgram_History_Master_Path
                        History_File_Error_Form.ShowDialog()
                        History_File_Error_Form.Dispose()

                    End Try
                Loop Until dcProgram_File_Error_Return <> "Retry"
'v1.5 end
            Case Else
        End Select

        ' Rows already held in the save table are appended after the newly read rows. This loop
        ' does not check the table's capacity.
        If dtHistory_Data_Save_Use_Entry > 0 Then      '   書込み件数がある

            For dtHistory_Data_Save_Entry = 1 To dtHistory_Data_Save_Use_Entry
                dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Save(dtHistory_Data_Save_Entry - 1)
            Next dtHistory_Data_Save_Entry
        End If
        ' The save table is cleared first, so the copy replaces its contents rather than adding to
        ' them. The copy is made only while the total is below dtHistory_Data_Use_Max_Entry.
        If dtHistory_Data_Use_Entry < dtHistory_Data_Use_Max_Entry Then

            Call History_Module_History_Data_Save_Initilaize()

            For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry
                dtHistory_Data_Save_Use_Entry = dtHistory_Data_Save_Use_Entry + 1
                dtHistory_Data_Save(dtHistory_Data_Save_Use_Entry - 1) = dtHistory_Data(dtHistory_Data_Entry - 1)
            Next dtHistory_Data_Entry
        End If

    End Sub
    ''' <summary>
    ''' Combines the working table with the existing master and rewrites the master. The old master
    ''' is read into the save table, appended to the working table until dtHistory_Data_Max_Entry is
    ''' reached, and renamed to _Back before the new master is written. Master rows that did not fit
    ''' go to a new Old_Master file. Both tables are cleared at the end.
    ''' </summary>
    Public Sub History_Module_Master_File_Marge_Proc()

        ' The save table becomes the holding area for the old master's rows, so it is emptied
        ' first.
        Call History_Module_History_Data_Save_Initilaize()

        ' Rebuilt because the caller left the history file's path in this shared field.
        dcProgram_History_Master_Path = dcProgram_History_File_Dir & "\" & dcProgram_History_Master_File

'v1.31 start
        Dim dt() As String
        Dim dcProgram_History_Write_Data As String
        Dim dtHistory_Data_Work_Entry As Integer
        Dim dtopt As String
        Dim dtpath As String
'v1.31 end
        If IO.File.Exists(dcProgram_History_Master_Path) Then

            dcProgram_File_Error_Name = "アクセス履歴マスターファイル"
            Do
                dcProgram_File_Error_Return = "Normal"
                Try
                    'v1.1.0 add
                    dtHistory_Data_Save_Use_Entry = 0
                    Using dr As New System.IO.StreamReader(dcProgram_History_Master_Path,
                                                           System.Text.Encoding.Default)
                        Do While dr.Peek <> -1

                            ' 読み込みと同時に各項目に分割
                            dt = Split(dr.ReadLine, ",")

                            dtopt = dt(0).Trim(""""c)
                            ' Same record layout, trailer skip and P/F handling as the history
                            ' read, but rows go into the save table.
                            If Left(dtopt, 18) <> "dtHistory_Ended : " Then
                                dtHistory_Data_Read.Access_Date = CDate(dt(0).Trim(""""c))
                                dtHistory_Data_Read.Ext_Entry = 0
                                dtHistory_Data_Read.Type = CChar((dt(1).Trim(""""c)))
                                dtHistory_Data_Read.Status = CChar((dt(2).Trim(""""c)))
                                dtHistory_Data_Read.Access_Mode = dt(3).Trim(""""c)
                                dtHistory_Data_Read.Path = String.Join(",", dt, 4, dt.Length - 4).Trim(""""c)
                                Select Case dtHistory_Data_Read.Type
                                    Case "P"c

                                        'v1.31 add
                                        dtpath = dtHistory_Data_Read.Path
                                        If System.IO.Directory.Exists(dtpath) = False Then
                                            dtHistory_Data_Read.Status = "H"c            '   Path Status OFF
                                        End If

                                        dtHistory_Data_Save_Use_Entry = dtHistory_Data_Save_Use_Entry + 1
                                        dtHistory_Data_Save(dtHistory_Data_Save_Use_Entry - 1) = dtHistory_Data_Read
                                    Case "F"c

                                        'v1.31 add
                                        dtpath = dtHistory_Data_Read.Path
                                        If System.IO.File.Exists(dtpath) = False Then
                                            dtHistory_Data_Read.Status = "H"c            '   Path Status OFF
                                        End If

                                    dtHistory_Data_Save_Use_Entry = dtHistory_Data_Save_Use_Entry + 1
                                        dtHistory_Data_Save(dtHistory_Data_Save_Use_Entry - 1) = dtHistory_Data_Read

                                    Case Else

                                End Select
                            End If
                        Loop
                    End Using
'v1.31↑

                Catch ex As Exception
                    dcProgram_File_Error = ex.Message
                    dcProgram_File_Error_Mode = "StreamReader"
                    dcProgram_File_Error_Path = dcProgram_History_Master_Path
                    History_File_Error_Form.ShowDialog()
                    History_File_Error_Form.Dispose()

                End Try
            Loop Until dcProgram_File_Error_Return <> "Retry"

            dcLog_Save_Title = "Access_History_Merge ： Master File Read"
            ' This count is the number of master rows read, before any are moved into the working
            ' table.
            dcLog_Save_Log = "History Entry ： " & Format(dtHistory_Data_Save_Use_Entry, "#,##0") & "  Path : " & dcProgram_History_Master_Path
            Call History_Module_Log_Data_Save()

            ' Master rows fill the free slots in order. For example, with Max 5, working count 3
            ' and 4 master rows, rows 1 and 2 are copied and the loop stops at row 3, so
            ' BackUp_Start_Entry is 3 and rows 3 and 4 overflow.
            If dtHistory_Data_Use_Entry < dtHistory_Data_Max_Entry Then
                For dtHistory_Data_Save_Entry = 1 To dtHistory_Data_Save_Use_Entry
                    ' Set before the capacity test so that Exit For leaves it pointing at the
                    ' first master row not copied.
                    dtHistory_Data_BackUp_Start_Entry = dtHistory_Data_Save_Entry
                    If dtHistory_Data_Use_Entry >= dtHistory_Data_Max_Entry Then
                        Exit For
                    End If
                    dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Save(dtHistory_Data_Save_Entry - 1)
                'v1.5 add
                dtHistory_Data(dtHistory_Data_Use_Entry - 1).Entry = dtHistory_Data_Use_Entry
                ' After the last row fits, this ends at Save_Use_Entry + 1, which the overflow
                ' test below treats as "nothing left over".
                dtHistory_Data_BackUp_Start_Entry = dtHistory_Data_Save_Entry + 1
                Next dtHistory_Data_Save_Entry

            Else
                ' The working table is already full, so every master row counts as overflow.
                dtHistory_Data_BackUp_Start_Entry = 1

            End If

            '----	Master Old Backup
            dcProgram_History_Master_Path = dcProgram_History_File_Dir & "\" & dcProgram_History_Master_File
            ' Renaming the current master to _Back with overwrite keeps one previous generation.
            ' The StreamWriter below then creates a fresh file.
            If IO.File.Exists(dcProgram_History_Master_Path) Then

                Do
                    dcProgram_File_Error_Return = "Normal"
                    Try
                        My.Computer.FileSystem.MoveFile(dcProgram_History_Master_Path, dcProgram_History_Master_Path & "_Back", True)
                    Catch ex As Exception
                        dcProgram_File_Error = ex.Message
                        dcProgram_File_Error_Name = "アクセス履歴マスターファイル"
                        dcProgram_File_Error_Mode = "MoveFile"
                        dcProgram_File_Error_Path = dcProgram_History_Master_Path
                        History_File_Error_Form.ShowDialog()
                        History_File_Error_Form.Dispose()

                    End Try
                Loop Until dcProgram_File_Error_Return <> "Retry"

            End If
        End If
        ' The master write runs whether or not a master existed before.
        dcProgram_File_Error_Name = "アクセス履歴マスターファイル"
        Do
            dcProgram_File_Error_Return = "Normal"
            Try
                ' False opens the file for overwrite, so each retry rewrites the whole master from
                ' the start.
                Using dw As New System.IO.StreamWriter(dcProgram_History_Master_Path,
                                                        False,
                                                        System.Text.Encoding.Default)

                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry
                        dtHistory_Data_Read = dtHistory_Data(dtHistory_Data_Entry - 1)
                        ' Access_Date is converted to text with the current culture's format.
                        ' Reading it back depends on CDate accepting that same format.
                        dcProgram_History_Write_Data = dtHistory_Data_Read.Access_Date
                        ' EncloseDoubleQuotes adds no quote characters, so fields are written
                        ' bare. The readers' quote trimming then has nothing to remove.
                        dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                        dw.Write(dcProgram_History_Write_Data)
                        dw.Write(","c)
                        dcProgram_History_Write_Data = dtHistory_Data_Read.Type
                        dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                        dw.Write(dcProgram_History_Write_Data)
                        dw.Write(","c)
                        dcProgram_History_Write_Data = dtHistory_Data_Read.Status
                        dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                        dw.Write(dcProgram_History_Write_Data)
                        dw.Write(","c)
                        dcProgram_History_Write_Data = dtHistory_Data_Read.Access_Mode
                        dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                        dw.Write(dcProgram_History_Write_Data)
                        dw.Write(","c)
                        dcProgram_History_Write_Data = dtHistory_Data_Read.Path
                        dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                        dw.Write(dcProgram_History_Write_Data)
                        dw.Write(vbCrLf)
                    Next dtHistory_Data_Entry
                    ' The trailer carries the row count and is written after the last record; the
                    ' readers skip it by its prefix.
                    dcProgram_History_Write_Data = "dtHistory_Ended : " & dtHistory_Data_Use_Entry
                    dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                    dw.Write(dcProgram_History_Write_Data)
                    dw.Write(vbCrLf)

                End Using
            Catch ex As Exception
                dcProgram_File_Error = ex.Message
                dcProgram_File_Error_Mode = "StreamWriter"
                dcProgram_File_Error_Path = dcProgram_History_Master_Path
                History_File_Error_Form.ShowDialog()
                History_File_Error_Form.Dispose()

            End Try
        Loop Until dcProgram_File_Error_Return <> "Retry"

        dcLog_Save_Title = "Access_History_Merge ： Master File Write"
        ' Logged after the retry loop, this is the number of rows in the working table, which
        ' matches the file only if the last write attempt succeeded.
        dcLog_Save_Log = "Master Entry ： " & Format(dtHistory_Data_Use_Entry, "#,##0") & "  Path : " & dcProgram_History_Master_Path
        Call History_Module_Log_Data_Save()


        '----	Recovery New File Name Create

        Dim dtdate As String = Format(Now, "yyyyMMdd")
        Dim dttime As String = Format(Now, "HHmmss")
        If dtOption_Old_Master_Date <> dtdate Then
            dtOption_Old_Master_Date = dtdate
            dtOption_Old_Master_File_No = 0
        End If

        ' The overflow file is written only when there are master rows and
        ' dtHistory_Data_BackUp_Start_Entry is at most their count. When every master row fits, the
        ' start entry ends one past the last row, so no file is made. The file sequence number is
        ' taken only when a file is written.
        If dtHistory_Data_Save_Use_Entry > 0 AndAlso dtHistory_Data_BackUp_Start_Entry <= dtHistory_Data_Save_Use_Entry Then
            dtOption_Old_Master_File_No = dtOption_Old_Master_File_No + 1

            ' Merge count and sequence are formatted to at least two and three digits, so merge
            ' count 12 and sequence 4 become "12_004".
            Dim dtdata As String = Format(dtOption_Merge_Proc_Count, "#00") & "_" & Format(dtOption_Old_Master_File_No, "000")
            ' The time part was captured once above, so retries reuse the same name and overwrite
            ' the partial file.
            dcProgram_History_Old_Master_Path = dcProgram_History_File_Dir & "\" & dcProgram_History_Old_Master_File & dtOption_Old_Master_Date & "_" & dttime & "_" & dtdata & ".Old_Master"

            dcProgram_File_Error_Name = "アクセス履歴溢れ情報ファイル"
            ' Stays 0 unless a write attempt gets as far as the trailer.
            dcProgram_History_Old_Master_Entry = 0
            Do
                dcProgram_File_Error_Return = "Normal"
                ' Reset for each attempt, so the trailer and the log reflect only the attempt that
                ' produced the file.
                dtHistory_Data_Work_Entry = 0
                Try
                    Using dw As New System.IO.StreamWriter(dcProgram_History_Old_Master_Path,
                                                            False,
                                                            System.Text.Encoding.Default)


                        ' Writes the master rows that did not fit, from the first uncopied row to
                        ' the end, in their original order.
                        For dtHistory_Data_Save_Entry = dtHistory_Data_BackUp_Start_Entry To dtHistory_Data_Save_Use_Entry
                            dtHistory_Data_Read = dtHistory_Data_Save(dtHistory_Data_Save_Entry - 1)
                            dcProgram_History_Write_Data = dtHistory_Data_Read.Access_Date
                            dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                            dw.Write(dcProgram_History_Write_Data)
                            dw.Write(","c)
                            dcProgram_History_Write_Data = dtHistory_Data_Read.Type
                            dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                            dw.Write(dcProgram_History_Write_Data)
                            dw.Write(","c)
                            dcProgram_History_Write_Data = dtHistory_Data_Read.Status
                            dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                            dw.Write(dcProgram_History_Write_Data)
                            dw.Write(","c)
                            dcProgram_History_Write_Data = dtHistory_Data_Read.Access_Mode
                            dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                            dw.Write(dcProgram_History_Write_Data)
                            dw.Write(","c)
                            dcProgram_History_Write_Data = dtHistory_Data_Read.Path
                            dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                            dw.Write(dcProgram_History_Write_Data)
                            dw.Write(vbCrLf)
                            dtHistory_Data_Work_Entry = dtHistory_Data_Work_Entry + 1
                        Next dtHistory_Data_Save_Entry
                        dcProgram_History_Write_Data = "dtHistory_Ended : " & dtHistory_Data_Work_Entry
                        dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                        dw.Write(dcProgram_History_Write_Data)
                        dw.Write(vbCrLf)
                        'v1.32 add
                        dcProgram_History_Old_Master_Entry = dtHistory_Data_Work_Entry
                        'v1.32 end
                    End Using
                Catch ex As Exception
                    dcProgram_File_Error = ex.Message
                    dcProgram_File_Error_Mode = "StreamWriter"
                    dcProgram_File_Error_Path = dcProgram_History_Old_Master_Path
                    History_File_Error_Form.ShowDialog()
                    History_File_Error_Form.Dispose()

                End Try
                'v1.65↓追加
            Loop Until dcProgram_File_Error_Return <> "Retry"

            dcLog_Save_Title = "Access_History_Merge ： Old History File Write"
            dcLog_Save_Log = "History Entry ： " & Format(dtHistory_Data_Work_Entry, "##0") & "  Path : " & dcProgram_History_Old_Master_Path
            Call History_Module_Log_Data_Save()
            'v1.65↑

        End If

        ' Both tables are emptied here, so callers cannot read the merged rows from them after
        ' this returns.
        Call History_Module_History_Data_Initilaize()

        Call History_Module_History_Data_Save_Initilaize()

    End Sub
    ''' <summary>
    ''' Returns the field unchanged, except that Nothing becomes an empty string through the
    ''' concatenation. Callers pass Char and Date values, which are converted to String first.
    ''' </summary>
    Private Function EncloseDoubleQuotes(ByVal wsfield As String) As String
        '-------------------------------------------------------------------
        '   機能    : CSV項目がNothingの場合は空文字列にして返す
        '-------------------------------------------------------------------
        Dim wsout As String

        wsout = wsfield & ""
        If wsout Is Nothing Then
            wsout = ""
        End If

        Return wsout
    End Function

    ''' <summary>
    ''' Gathers the files listed in dtHistory_Folder into the save table and writes Sum_Master
    ''' files. If the last Sum_Master is still small enough, it is first reloaded into the save
    ''' table. Each file's rows are put in front of the accumulated rows while the total stays below
    ''' dtHistory_Data_Max_Entry. Otherwise the accumulation is written to a new Sum_Master and
    ''' restarted with the current file's rows. Whatever remains after the last folder is written
    ''' out, and its path and count are kept for the next call.
    ''' </summary>
    Public Sub History_Module_Master_Data_Summarize_Control()

        '----	Recovery New File Name Create

        Dim dtdate As String = Format(Now, "yyyyMMdd")
        Dim dttime As String = Format(Now, "HHmmss")

        '----	Old Summarize Master File Proc

        If dtOption_Sum_Master_File_No > 0 Then
            '----	Rewrite Check

            If dtOption_Sum_Master_Use_Entry > dtHistory_Data_Use_Max_Entry Then
                ' A previous Sum_Master is kept for reuse only when a file number has been
                ' assigned and its row count does not exceed dtHistory_Data_Use_Max_Entry.
                ' Otherwise its path and count are dropped, the file stays on disk, and the next
                ' write starts a new file.
                dtOption_Sum_Master_Path = ""
                dtOption_Sum_Master_Use_Entry = 0
            End If
        Else
            dtOption_Sum_Master_Path = ""
            dtOption_Sum_Master_Use_Entry = 0
        End If

        ' The save table's count is zeroed before the optional reload, so without a reload the
        ' accumulation starts empty.
        dtHistory_Data_Save_Use_Entry = 0

        ' The reload happens only when there are folders to process. Summarize_Read deletes the
        ' file and lowers the file number, so the next write takes the same number again. For
        ' example, file 3 is reloaded, the number drops to 2, and the next write is numbered 3.
        If dtOption_Sum_Master_Use_Entry > 0 AndAlso dtHistory_Folder_Use_Entry > 0 Then
            Call History_Module_Master_Data_Summarize_Read()

            dtOption_Sum_Master_Use_Entry = 0
            'v1.5 Add
            dtOption_Sum_Master_Path = ""
        End If
        ' The working table is cleared so each folder's rows start at slot 0.
        Call History_Module_History_Data_Initilaize()


        If dtHistory_Folder_Use_Entry > 0 Then  '   処理対象のフォルダがある？

            Dim dt() As String
            Dim dcProgram_History_Write_Data As String
            Dim dtopt As String

            ' Each listed file is read, deleted, and then merged into the save table or causes it
            ' to be written out, in list order.
            For dtHistory_Folder_Entry = 1 To dtHistory_Folder_Use_Entry    '   処理フォルダ数Loop

                dtHistory_Folder_Read = dtHistory_Folder(dtHistory_Folder_Entry - 1)
                dcProgram_History_Master_Path = dtHistory_Folder_Read.Path
                'v1.32 start
                dcProgram_File_Error_Name = "アクセス履歴溢れ情報ファイル"

                Do
                    dcProgram_File_Error_Return = "Normal"
                    Try
                        ' Reset inside the Try so a retried read starts from an empty table.
                        dtHistory_Data_Use_Entry = 0
                        Using dr As New System.IO.StreamReader(dcProgram_History_Master_Path,
                                                               System.Text.Encoding.Default)
                            Do While dr.Peek <> -1

                                ' 読み込みと同時に各項目に分割
                                dt = Split(dr.ReadLine, ",")

                                dtopt = dt(0).Trim(""""c)
                                ' Unlike the other readers, this one keeps every non-trailer row
                                ' whatever its type. It does no existence check and numbers Entry
                                ' from 1 in file order.
                                If Left(dtopt, 18) <> "dtHistory_Ended : " Then
                                    dtHistory_Data_Read.Access_Date = CDate(dt(0).Trim(""""c))
                                    dtHistory_Data_Read.Ext_Entry = 0
                                    dtHistory_Data_Read.Type = CChar((dt(1).Trim(""""c)))
                                    dtHistory_Data_Read.Status = CChar((dt(2).Trim(""""c)))
                                    dtHistory_Data_Read.Access_Mode = dt(3).Trim(""""c)
                                    dtHistory_Data_Read.Path = String.Join(",", dt, 4, dt.Length - 4).Trim(""""c)
                                    'v33.18↓追加

                                        dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1

                                        dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                End If
                            Loop
                        End Using

'v1.31↑
                    Catch ex As Exception
                        dcProgram_File_Error = ex.Message
                        dcProgram_File_Error_Mode = "StreamReader"
                        dcProgram_File_Error_Path = dcProgram_History_Master_Path
                        History_File_Error_Form.ShowDialog()
                        History_File_Error_Form.Dispose()
                    End Try
                Loop Until dcProgram_File_Error_Return <> "Retry"

                dcLog_Save_Title = "Access_History_Merge ： Old History File Read"
                dcLog_Save_Log = "History Entry ： " & Format(dtHistory_Data_Use_Entry, "#,##0") & "  Path : " & dcProgram_History_Master_Path
                Call History_Module_Log_Data_Save()

                dcProgram_File_Delete_Name = "アクセス履歴溢れ情報ファイル"
                dcProgram_File_Delete_Path = dcProgram_History_Master_Path

                ' The delete runs once the retry loop ends, including when the read failed and the
                ' user chose not to retry.
                Call History_Module_Dir_History_File_Delete()

                ' Strict less-than means the total has to stay below the limit. For example, with
                ' Max 100, 30 new rows and 60 saved rows are combined, but 30 new and 70 saved
                ' rows cause the saved rows to be written out first.
                If dtHistory_Data_Use_Entry + dtHistory_Data_Save_Use_Entry < dtHistory_Data_Max_Entry Then

                    If dtHistory_Data_Save_Use_Entry > 0 Then
                        ' Saved rows go after the current file's rows, so the most recently read
                        ' file comes first in the accumulation.
                        For dtHistory_Data_Save_Entry = 1 To dtHistory_Data_Save_Use_Entry
                            dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                            dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Save(dtHistory_Data_Save_Entry - 1)
                        Next dtHistory_Data_Save_Entry
                    End If
                    ' The save table is cleared and refilled from the working table, making it the
                    ' running accumulation. The working table is then cleared for the next folder.
                    Call History_Module_History_Data_Save_Initilaize()


                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry
                        dtHistory_Data_Save(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Entry - 1)
                    Next dtHistory_Data_Entry
                'v1.5 add
                dtHistory_Data_Save_Use_Entry = dtHistory_Data_Use_Entry

                Call History_Module_History_Data_Initilaize()
                Else
                    If dtHistory_Data_Save_Use_Entry > 0 Then

                        ' File name uses the date and time of the first row in the save table.
                        ' That row comes from the most recently combined file.
                        Dim dttohubi As DateTime = dtHistory_Data_Save(0).Access_Date
                        dtdate = Format(dttohubi, "yyyyMMdd")
                        dttime = Format(dttohubi, "HHmmss")
                        dtOption_Sum_Master_File_No = dtOption_Sum_Master_File_No + 1

                        ' The date number and file number are formatted to at least four and three
                        ' digits. For example, 12 and 3 give "0012_003".
                        Dim dtdata As String = Format(dtOption_Sum_Master_Date_No, "#0000") & "_" & Format(dtOption_Sum_Master_File_No, "000")
                        dtOption_Sum_Master_Path = dcProgram_History_File_Dir & "\" & dcProgram_History_Sum_Master_File & dtdate & "_" & dttime & "_" & dtdata & ".Sum_Master"

                        dcProgram_File_Error_Name = "アクセス履歴過去ファイル"

                        Do
                            dcProgram_File_Error_Return = "Normal"
                            Try
                                Using dw As New System.IO.StreamWriter(dtOption_Sum_Master_Path,
                                                                    False,
                                                                    System.Text.Encoding.Default)


                                    For dtHistory_Data_Save_Entry = 1 To dtHistory_Data_Save_Use_Entry
                                        dtHistory_Data_Read = dtHistory_Data_Save(dtHistory_Data_Save_Entry - 1)
                                        dcProgram_History_Write_Data = dtHistory_Data_Read.Access_Date
                                        dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                                        dw.Write(dcProgram_History_Write_Data)
                                        dw.Write(","c)
                                        dcProgram_History_Write_Data = dtHistory_Data_Read.Type
                                        dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                                        dw.Write(dcProgram_History_Write_Data)
                                        dw.Write(","c)
                                        dcProgram_History_Write_Data = dtHistory_Data_Read.Status
                                    dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                                    dw.Write(dcProgram_History_Write_Data)
                                    dw.Write(","c)
                                        dcProgram_History_Write_Data = dtHistory_Data_Read.Access_Mode
                                    dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                                    dw.Write(dcProgram_History_Write_Data)
                                    dw.Write(","c)
                                        dcProgram_History_Write_Data = dtHistory_Data_Read.Path
                                    dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                                    dw.Write(dcProgram_History_Write_Data)
                                    dw.Write(vbCrLf)
                                    Next dtHistory_Data_Save_Entry
                                    dcProgram_History_Write_Data = "dtHistory_Ended : " & dtHistory_Data_Save_Use_Entry
                                    ' Recorded inside the Using block, so it is set only by an
                                    ' attempt that wrote all the rows.
                                    dtOption_Sum_Master_Use_Entry = dtHistory_Data_Save_Use_Entry
                                dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                                dw.Write(dcProgram_History_Write_Data)
                                    dw.Write(vbCrLf)

                                End Using
                            Catch ex As Exception
                                dcProgram_File_Error = ex.Message
                                dcProgram_File_Error_Mode = "StreamWriter"
                                dcProgram_File_Error_Path = dtOption_Sum_Master_Path
                                History_File_Error_Form.ShowDialog()
                                History_File_Error_Form.Dispose()

                            End Try
                        Loop Until dcProgram_File_Error_Return <> "Retry"

                        dcLog_Save_Title = "Access_History_Merge ： Sum History File Write"
                        dcLog_Save_Log = "History Entry ： " & Format(dtHistory_Data_Save_Use_Entry, "#,##0") & "  Path : " & dtOption_Sum_Master_Path
                        Call History_Module_Log_Data_Save()
                    End If

                    ' After a flush, the save table restarts with only the current file's rows,
                    ' which begin the next accumulation.
                    Call History_Module_History_Data_Save_Initilaize()


                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry
                        dtHistory_Data_Save(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Entry - 1)
                    Next dtHistory_Data_Entry
                    dtHistory_Data_Save_Use_Entry = dtHistory_Data_Use_Entry
                    dtOption_Sum_Master_Use_Entry = dtHistory_Data_Use_Entry
                    dtOption_Sum_Master_Path = dtOption_Sum_Master_Path

                    Call History_Module_History_Data_Initilaize()
                End If

            Next dtHistory_Folder_Entry
'v1.5 add
            If dtHistory_Data_Save_Use_Entry > 0 Then

                ' After the last folder, whatever the save table holds goes to one more Sum_Master
                ' file, named the same way from its first row.
                Dim dttohubi As DateTime = dtHistory_Data_Save(0).Access_Date
                dtdate = Format(dttohubi, "yyyyMMdd")
                dttime = Format(dttohubi, "HHmmss")
                dtOption_Sum_Master_File_No = dtOption_Sum_Master_File_No + 1

                Dim dtdata As String = Format(dtOption_Sum_Master_Date_No, "#0000") & "_" & Format(dtOption_Sum_Master_File_No, "000")
                dtOption_Sum_Master_Path = dcProgram_History_File_Dir & "\" & dcProgram_History_Sum_Master_File & dtdate & "_" & dttime & "_" & dtdata & ".Sum_Master"

            dcProgram_File_Error_Name = "アクセス履歴過去ファイル"

            Do
                dcProgram_File_Error_Return = "Normal"
                Try
                    Using dw As New System.IO.StreamWriter(dtOption_Sum_Master_Path,
                                                           False,
                                                           System.Text.Encoding.Default)


                        For dtHistory_Data_Save_Entry = 1 To dtHistory_Data_Save_Use_Entry
                            dtHistory_Data_Read = dtHistory_Data_Save(dtHistory_Data_Save_Entry - 1)
                            dcProgram_History_Write_Data = dtHistory_Data_Read.Access_Date
                            dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                            dw.Write(dcProgram_History_Write_Data)
                            dw.Write(","c)
                            dcProgram_History_Write_Data = dtHistory_Data_Read.Type
                            dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                            dw.Write(dcProgram_History_Write_Data)
                            dw.Write(","c)
                            dcProgram_History_Write_Data = dtHistory_Data_Read.Status
                            dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                            dw.Write(dcProgram_History_Write_Data)
                            dw.Write(","c)
                            dcProgram_History_Write_Data = dtHistory_Data_Read.Access_Mode
                            dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                            dw.Write(dcProgram_History_Write_Data)
                            dw.Write(","c)
                            dcProgram_History_Write_Data = dtHistory_Data_Read.Path
                            dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                            dw.Write(dcProgram_History_Write_Data)
                            dw.Write(vbCrLf)
                        Next dtHistory_Data_Save_Entry
                        dcProgram_History_Write_Data = "dtHistory_Ended : " & dtHistory_Data_Save_Use_Entry
                        'v1.32 add
                        dcProgram_History_Write_Data = EncloseDoubleQuotes(dcProgram_History_Write_Data)
                        dw.Write(dcProgram_History_Write_Data)
                        dw.Write(vbCrLf)
                        ' Set just before the writer closes, so it reflects a completed attempt.
                        dcProgram_History_Sum_Master_Entry = dtHistory_Data_Save_Use_Entry

                    End Using
                Catch ex As Exception
                    dcProgram_File_Error = ex.Message
                    dcProgram_File_Error_Mode = "StreamWriter"
                    dcProgram_File_Error_Path = dtOption_Sum_Master_Path
                    History_File_Error_Form.ShowDialog()
                    History_File_Error_Form.Dispose()

                End Try
            Loop Until dcProgram_File_Error_Return <> "Retry"

            dcLog_Save_Title = "Access_History_Merge ： Sum History File Write"
            dcLog_Save_Log = "History Entry ： " & Format(dtHistory_Data_Save_Use_Entry, "#,##0") & "  Path : " & dtOption_Sum_Master_Path
            Call History_Module_Log_Data_Save()
            ' The count and path are left pointing at this file. The check at the top of the next
            ' call can then reload it and keep filling it.
            dtOption_Sum_Master_Use_Entry = dtHistory_Data_Save_Use_Entry
            dtOption_Sum_Master_Path = dtOption_Sum_Master_Path


        End If
            ' The save table is cleared once all folders are handled. When there were no folders
            ' it was left empty at the top.
            Call History_Module_History_Data_Save_Initilaize()
        End If
    End Sub

    ''' <summary>
    ''' Loads the Sum_Master file named in dtOption_Sum_Master_Path into the save table, keeping
    ''' only P and F rows and numbering Entry. It then deletes the file and lowers the file number
    ''' so a rewrite can reuse it. The path is cleared on both exits.
    ''' </summary>
    Sub History_Module_Master_Data_Summarize_Read()

        '----	Initilaize

        Call History_Module_History_Data_Save_Initilaize()

        dtHistory_Data_Save_Use_Entry = 0
        ' If the file is missing, nothing is read, the file number stays unchanged, and only the
        ' path is cleared.
        If System.IO.File.Exists(dtOption_Sum_Master_Path) Then

            Do
                dcProgram_File_Error_Return = "Normal"
                Try
                    ' Reset inside the Try so a retried read starts over.
                    dtHistory_Data_Save_Use_Entry = 0
                    'v1.1.0 add
                    'teigi CSVの項目を取り出すための変数の型を定義
                    Dim dt() As String

                    Using dr As New System.IO.StreamReader(dtOption_Sum_Master_Path,
                                                           System.Text.Encoding.Default)
                        Do While dr.Peek <> -1

                            ' 読み込みと同時に各項目に分割
                            dt = Split(dr.ReadLine, ",")

                            Dim dtopt As String = dt(0).Trim(""""c)
                            If Left(dtopt, 18) <> "dtHistory_Ended : " Then
                                dtHistory_Data_Read.Access_Date = CDate(dt(0).Trim(""""c))
                                dtHistory_Data_Read.Ext_Entry = 0
                                dtHistory_Data_Read.Type = CChar((dt(1).Trim(""""c)))
                                dtHistory_Data_Read.Status = CChar((dt(2).Trim(""""c)))
                                dtHistory_Data_Read.Access_Mode = dt(3).Trim(""""c)
                                dtHistory_Data_Read.Path = String.Join(",", dt, 4, dt.Length - 4).Trim(""""c)
                                Dim dtpath As String
                                ' Rows of types other than P and F are dropped here, while the
                                ' folder read in Summarize_Control keeps them.
                                Select Case dtHistory_Data_Read.Type
                                    Case "P"c

                                        'v1.31 add
                                        dtpath = dtHistory_Data_Read.Path
                                        If System.IO.Directory.Exists(dtpath) = False Then
                                            dtHistory_Data_Read.Status = "H"c            '   Path Status OFF
                                        End If

                                        ' Entry is numbered only for kept rows, so the numbers
                                        ' stay consecutive even when other rows are skipped.
                                        dtHistory_Data_Save_Use_Entry = dtHistory_Data_Save_Use_Entry + 1
                                        'v33.18↓追加
                                        dtHistory_Data_Read.Entry = dtHistory_Data_Save_Use_Entry
                                        'v33.18↑
                                        dtHistory_Data_Save(dtHistory_Data_Save_Use_Entry - 1) = dtHistory_Data_Read
                                    Case "F"c

                                        'v1.31 add
                                        dtpath = dtHistory_Data_Read.Path
                                        If System.IO.File.Exists(dtpath) = False Then
                                            dtHistory_Data_Read.Status = "H"c            '   Path Status OFF
                                        End If

                                        dtHistory_Data_Save_Use_Entry = dtHistory_Data_Save_Use_Entry + 1
                                        'v33.18↓追加
                                        dtHistory_Data_Read.Entry = dtHistory_Data_Save_Use_Entry
                                        'v33.18↑
                                        dtHistory_Data_Save(dtHistory_Data_Save_Use_Entry - 1) = dtHistory_Data_Read

                                    Case Else

                                End Select
                            End If
                        Loop
                    End Using
                Catch ex As Exception
                    dcProgram_File_Error = ex.Message
                    dcProgram_File_Error_Mode = "StreamReader"
                    dcProgram_File_Error_Path = dtOption_Sum_Master_Path
                    History_File_Error_Form.ShowDialog()
                    History_File_Error_Form.Dispose()

                End Try
            Loop Until dcProgram_File_Error_Return <> "Retry"

            dcLog_Save_Title = "Access_History_Merge ： Sum History File Read"
            dcLog_Save_Log = "History Entry ： " & Format(dtHistory_Data_Save_Use_Entry, "#,##0") & "  Path : " & dtOption_Sum_Master_Path
            Call History_Module_Log_Data_Save()

            ' The file number is lowered only when the file actually existed to be deleted, which
            ' pairs with the increment made before the next Sum_Master write.
            If IO.File.Exists(dtOption_Sum_Master_Path) Then
                dcProgram_File_Delete_Name = "過去のアクセス履歴ファイル"
                dcProgram_File_Delete_Path = dtOption_Sum_Master_Path
                Call History_Module_Dir_History_File_Delete()
                dtOption_Sum_Master_File_No = dtOption_Sum_Master_File_No - 1

            End If
            'v1.5 add
            dtOption_Sum_Master_Path = ""

            Exit Sub
        End If
        dtOption_Sum_Master_Path = ""

    End Sub
End Module
