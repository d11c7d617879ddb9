' Totals each watched folder's access log by path into a summary file, then deletes that log. For
' each folder entry, the log is read into dtHistory_Data and sorted by path and read order.
' Make_Sub then folds each run of equal paths into one dtHistory_Aggregate_Data record. When
' dtHistory_Folder_Master_Status is "F" after Folder_Aggregate_Master, the existing summary is
' renamed to _Old and merged path by path with the new totals; otherwise the totals are appended
' to the summary path. All state lives in shared module-level arrays, counters and loop indexes,
' so these subs must run one after another. The read, move, delete and write steps open
' History_Aggregate_Error_Form on an exception and run again while it sets
' dcProgram_File_Error_Return to "Retry".
Partial Module History_View_Module_History


    ''' <summary>
    ''' Resets every slot of dtHistory_Data to the template and sets the count to zero, so no rows
    ''' from the previous folder's log are left behind.
    ''' </summary>
    Public Sub History_Aggregate_Module_History_Data_Initilaize()
        Dim wshistory_data As Short


        For wshistory_data = 1 To dtHistory_Data_Max_Entry
            dtHistory_Data(wshistory_data - 1) = dtHistory_Data_Init
        Next
        dtHistory_Data_Use_Entry = 0

    End Sub
    ''' <summary>
    ''' Clears the per-path totals the same way. Its loop runs on the shared index
    ''' dtHistory_Aggregate_Data_Entry, so that index is left past the last slot when this returns.
    ''' </summary>
    Public Sub History_Aggregate_Module_Aggregat_Data_Initilaize()

        For dtHistory_Aggregate_Data_Entry = 1 To dtHistory_Aggregate_Data_Max_Entry
            dtHistory_Aggregate_Data(dtHistory_Aggregate_Data_Entry - 1) = dtHistory_Aggregate_Data_Init
        Next
        dtHistory_Aggregate_Data_Use_Entry = 0

    End Sub

    ''' <summary>
    ''' Main pass over every folder entry. For each one it reads the folder's log, sorts it, groups
    ''' rows by path into totals, then either merges the totals into the existing summary or appends
    ''' them, and finally deletes the log.
    ''' </summary>
    Public Sub History_Aggregate_Module_History_Data_Make()

        Dim wsfolder_use_entry As Short
        Dim wshistory_data_use_entry As Integer

        Call History_Aggregate_Module_Aggregat_Data_Initilaize()
        dtHistory_Data_Use_Entry = 0
        ' The folder count is copied once, so the loop bound stays fixed even if the shared
        ' counter changes during the pass.
        wsfolder_use_entry = dtHistory_Folder_Use_Entry
        For dtHistory_Folder_Entry = 1 To wsfolder_use_entry
            ' Each folder starts with an empty history table, so its totals come only from its own
            ' log.
            Call History_Aggregate_Module_History_Data_Initilaize()
            ' The folder's Path names the log file that is read here and deleted at the end of
            ' this pass. A log that could not be read to its end is left for the next run,
            ' untotalled.
            dcProgram_History_Master_Path = dtHistory_Folder(dtHistory_Folder_Entry - 1).Path

            Call History_View_Module_dtHistory_Data_Csv_Read()
            If dcProgram_File_Error_Return <> "Normal" Then Continue For
            If dtHistory_Data_Use_Entry > 0 Then
                ' Grouping below relies on equal paths being adjacent, which only the sort
                ' guarantees.
                Call History_Aggregate_Module_History_Data_Sort()
                dtHistory_Aggregate_Data_Use_Entry = 0
                wshistory_data_use_entry = dtHistory_Data_Use_Entry

                For dtHistory_Data_Entry = 1 To wshistory_data_use_entry
                    ' The first row always opens a record. With sorted paths A, A, B, rows one and
                    ' two build record 1 and row three opens record 2, so the count ends at 2.
                    If dtHistory_Data_Entry = 1 Then
                        dtHistory_Aggregate_Data_Edit = dtHistory_Aggregate_Data_Init
                        dtHistory_Data_Read = dtHistory_Data(dtHistory_Data_Entry - 1)
                        dtHistory_Aggregate_Data_Use_Entry += 1
                    Else
                        ' dtHistory_Data_Read still holds the previous row here. A matching path
                        ' only swaps in the new row, and the edit record keeps its running totals.
                        If dtHistory_Data_Read.Path = dtHistory_Data(dtHistory_Data_Entry - 1).Path Then
                            dtHistory_Data_Read = dtHistory_Data(dtHistory_Data_Entry - 1)
                        Else
                            ' A new path starts a fresh record from the template, which is how
                            ' Make_Sub knows to copy the row's fields in.
                            dtHistory_Aggregate_Data_Edit = dtHistory_Aggregate_Data_Init
                            dtHistory_Data_Read = dtHistory_Data(dtHistory_Data_Entry - 1)
                            dtHistory_Aggregate_Data_Use_Entry += 1
                        End If
                    End If

                    ' Make_Sub adds this row to the edit record and stores the result in the
                    ' current slot.
                    Call History_Aggregate_Module_History_Data_Make_Sub()
                Next
            Else
                ' An empty log gives no totals, so nothing is written, but the log is still
                ' deleted below.
                dtHistory_Aggregate_Data_Use_Entry = 0
            End If
            If dtHistory_Aggregate_Data_Use_Entry > 0 Then
                Call History_Aggregate_Module_Folder_Aggregate_Master()

                Select Case dtHistory_Folder_Master_Status
                    Case "F"c
                        ' The old summary must be moved aside first, because the merged result is
                        ' written to the summary path from scratch.
                        Call History_Aggregate_Module_Aggregate_Master_Move()
                        ' A summary that could not be renamed is left as it is, and so is the log.
                        If dcProgram_File_Error_Return <> "Normal" Then Continue For
                        Call History_Aggregate_Module_Aggregate_Master_Merge()
                    Case Else
                        ' Without a merge the new totals are copied into the master table as they
                        ' are and appended to the summary path.
                        For dtHistory_Aggregate_Data_Entry = 1 To dtHistory_Aggregate_Data_Use_Entry
                            dtHistory_Aggregate_Master(dtHistory_Aggregate_Data_Entry - 1) = dtHistory_Aggregate_Data(dtHistory_Aggregate_Data_Entry - 1)
                        Next
                        dtHistory_Aggregate_Master_Use_Entry = dtHistory_Aggregate_Data_Use_Entry
                        Call History_Aggregate_Module_Aggregate_Master_Csv_Write()
                End Select
            End If
            ' The path is taken again from the folder entry, so the delete acts on this folder's
            ' log.
            dcProgram_History_Master_Path = dtHistory_Folder(dtHistory_Folder_Entry - 1).Path
            My.Computer.FileSystem.DeleteFile(dcProgram_History_Master_Path)
            ' Cleared so the next folder's totals start empty.
            Call History_Aggregate_Module_Aggregat_Data_Initilaize()

        Next
        dcProgram_History_Master_Area = "Data"
        dtHistory_Data_Use_Entry = 0
    End Sub

    ''' <summary>
    ''' Reads the current log into dtHistory_Data, one row per line, stopping when the table is
    ''' full.
    ''' </summary>
    Private Sub History_View_Module_dtHistory_Data_Csv_Read()

        Do
            ' The error form sets the return value. Resetting it first means that a successful
            ' pass, or any choice other than retry, ends the loop. A retry reads the log again
            ' from its first row.
            dcProgram_File_Error_Return = "Normal"
            ' The count is reset inside the retry loop, so a retried read does not add rows after
            ' those of the failed attempt.
            dtHistory_Data_Use_Entry = 0
            Try
                Dim line() As String
                Using reader As New IO.StreamReader(dcProgram_History_Master_Path, System.Text.Encoding.Default)
                    Do While reader.Peek() <> -1
                        ' A plain comma split leaves the quote marks on each field; they are
                        ' trimmed one field at a time below.
                        line = Split(reader.ReadLine(), ",")
                        ' Lines whose first field starts with this 18-character marker are skipped
                        ' and never stored.
                        If Left(line(0).Trim(""""), 18) <> "dtHistory_Ended : " Then
                            ' Each row starts from the template, so a folder row keeps no ID or
                            ' extension from the file row before it.
                            dtHistory_Data_Read = dtHistory_Data_Init
                            ' CDate parses by the current culture; a field it cannot parse throws
                            ' and takes the read into the error form.
                            dtHistory_Data_Read.Access_Date = CDate(line(0).Trim(""""))
                            dtHistory_Data_Read.Ext_Entry = 0
                            dtHistory_Data_Read.Type = CChar(line(1).Trim(""""))
                            dtHistory_Data_Read.Status = CChar(line(2).Trim(""""))
                            dtHistory_Data_Read.Access_Mode = line(3).Trim("""")
                            ' A path that holds commas is split into several fields, so everything
                            ' from field four on is joined back. For example, "C:\a,b.txt" splits
                            ' into two pieces and is rejoined as C:\a,b.txt.
                            dtHistory_Data_Read.Path = String.Join(",", line, 4, line.Length - 4).Trim("""")

                            ' Rows whose Type is neither "P" nor "F" are parsed but never stored.
                            Select Case dtHistory_Data_Read.Type
                                Case "P"c
                                    ' A folder that no longer exists is marked with status "H".
                                    If IO.Directory.Exists(dtHistory_Data_Read.Path) = False Then
                                        dtHistory_Data_Read.Status = "H"
                                    End If
                                    dtHistory_Data_Use_Entry += 1
                                    ' Entry is the row's position in the log; the sort uses it to
                                    ' keep rows of one path in log order.
                                    dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                Case "F"c
                                    If IO.File.Exists(dtHistory_Data_Read.Path) = False Then
                                        dtHistory_Data_Read.Status = "H"
                                    End If
                                    ' The extension is lowercased so that ".EXE" and ".exe" both
                                    ' give ID "L"; any other extension, or none, gives "D".
                                    dtHistory_Data_Read.File_Kaku = CType(LCase(IO.Path.GetExtension(dtHistory_Data_Read.Path)), String)
                                    Select Case dtHistory_Data_Read.File_Kaku
                                        Case ".exe", ".lnk"
                                            dtHistory_Data_Read.ID = "L"
                                        Case Else
                                            dtHistory_Data_Read.ID = "D"
                                    End Select
                                    dtHistory_Data_Use_Entry += 1
                                    dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                            End Select

                            ' Exit Do leaves only the inner read loop. The reader is then closed,
                            ' and the outer loop ends because the return value is still "Normal".
                            ' Lines after this point are not read.
                            If dtHistory_Data_Use_Entry >= dtHistory_Data_Max_Entry Then
                                Exit Do
                            End If
                        End If
                    Loop
                End Using
            Catch ex As Exception
                ' These three values tell the error form what failed and where; its choice decides
                ' whether the do loop reads again.
                dcProgram_File_Error = ex.Message
                dcProgram_File_Error_Mode = "StreamReader_001"
                dcProgram_File_Error_Path = dcProgram_History_Master_Path

                History_Aggregate_Error_Form.ShowDialog()
                ' Dispose drops the default form instance, so the next error opens a fresh form.
                History_Aggregate_Error_Form.Dispose()
            End Try
        Loop While dcProgram_File_Error_Return = "Retry"

    End Sub

    ''' <summary>
    ''' Exchange sort over the used rows. It orders them by Path ascending, then by Entry, using the
    ''' module's string comparison. Example: B(1), A(2), B(3) becomes A(2), B(1), B(3).
    ''' </summary>
    Public Sub History_Aggregate_Module_History_Data_Sort()
        Dim wshistory_data_use_entry_1 As Short
        Dim wshistory_data_sort_entry As Short

        ' With one row the outer loop does not run; the caller sorts only when there is at least
        ' one row.
        wshistory_data_use_entry_1 = dtHistory_Data_Use_Entry - 1

        For dtHistory_Data_Entry = 1 To wshistory_data_use_entry_1
            wshistory_data_sort_entry = dtHistory_Data_Entry + 1
            For dtHistory_Data_Sort_Entry = wshistory_data_sort_entry To dtHistory_Data_Use_Entry
                ' A swap is considered when the earlier slot's path is not smaller. The rows are
                ' then swapped unless the paths are equal and the earlier row is already first in
                ' log order.
                If dtHistory_Data(dtHistory_Data_Entry - 1).Path >= dtHistory_Data(dtHistory_Data_Sort_Entry - 1).Path Then
                    If dtHistory_Data(dtHistory_Data_Entry - 1).Path = dtHistory_Data(dtHistory_Data_Sort_Entry - 1).Path And _
                       dtHistory_Data(dtHistory_Data_Entry - 1).Entry < dtHistory_Data(dtHistory_Data_Sort_Entry - 1).Entry Then
                    Else
                        ' dtHistory_Data_Read is used as the swap buffer. Make sets it again from
                        ' the table before using it.
                        dtHistory_Data_Read = dtHistory_Data(dtHistory_Data_Entry - 1)
                        dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Sort_Entry - 1)
                        dtHistory_Data(dtHistory_Data_Sort_Entry - 1) = dtHistory_Data_Read
                    End If
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Adds the row in dtHistory_Data_Read to the running record in dtHistory_Aggregate_Data_Edit
    ''' and stores that record in the current aggregate slot. Data_Entry counts rows, and each
    ''' combined mode counts as two. Example: &lt;Created+Changed&gt;, then &lt;Changed&gt;, then
    ''' &lt;Deleted&gt; gives Data_Entry 4, Changed 2, Created 1, Deleted 1.
    ''' </summary>
    Public Sub History_Aggregate_Module_History_Data_Make_Sub()

        ' A Data_Entry of zero means the record has taken no row yet, so the descriptive fields
        ' come from this row. Since rows are sorted, that is the path's earliest row in the log.
        If dtHistory_Aggregate_Data_Edit.Data_Entry = 0 Then
            dtHistory_Aggregate_Data_Edit.Ext_Entry = dtHistory_Data_Read.Ext_Entry
            dtHistory_Aggregate_Data_Edit.Access_Date = dtHistory_Data_Read.Access_Date
            dtHistory_Aggregate_Data_Edit.Data_Entry = 1
            dtHistory_Aggregate_Data_Edit.Type = dtHistory_Data_Read.Type
            dtHistory_Aggregate_Data_Edit.ID = dtHistory_Data_Read.ID
            dtHistory_Aggregate_Data_Edit.Status = dtHistory_Data_Read.Status
            dtHistory_Aggregate_Data_Edit.Status_Old = dtHistory_Data_Read.Status_Old
            dtHistory_Aggregate_Data_Edit.Access_Mode = dtHistory_Data_Read.Access_Mode
            dtHistory_Aggregate_Data_Edit.Path = dtHistory_Data_Read.Path
            dtHistory_Aggregate_Data_Edit.File_Name = dtHistory_Data_Read.File_Name
            dtHistory_Aggregate_Data_Edit.File_Kaku = dtHistory_Data_Read.File_Kaku
            Select Case dtHistory_Aggregate_Data_Edit.Access_Mode
                Case "<Changed>"
                    dtHistory_Aggregate_Data_Edit.Changed += 1
                Case "<Created>"
                    dtHistory_Aggregate_Data_Edit.Created += 1
                Case "<Deleted>"
                    dtHistory_Aggregate_Data_Edit.Deleted += 1
                Case "<Renamed>"
                    dtHistory_Aggregate_Data_Edit.Renamed += 1
                Case "<Created+Changed>"
                    ' A combined mode counts as two events in Data_Entry and in both counters. The
                    ' stored mode becomes "<Changed>".
                    dtHistory_Aggregate_Data_Edit.Data_Entry += 1
                    dtHistory_Aggregate_Data_Edit.Access_Mode = "<Changed>"
                    dtHistory_Aggregate_Data_Edit.Changed += 1
                    dtHistory_Aggregate_Data_Edit.Created += 1
                Case "<Renamed+Changed>"
                    dtHistory_Aggregate_Data_Edit.Data_Entry += 1
                    dtHistory_Aggregate_Data_Edit.Access_Mode = "<Changed>"
                    dtHistory_Aggregate_Data_Edit.Changed += 1
                    dtHistory_Aggregate_Data_Edit.Renamed += 1
            End Select
        Else
            ' Later rows only add to the counts. Path, date, status and mode stay as taken from
            ' the first row, and an unlisted mode still raises Data_Entry.
            dtHistory_Aggregate_Data_Edit.Data_Entry += 1
            Select Case dtHistory_Data_Read.Access_Mode
                Case "<Changed>"
                    dtHistory_Aggregate_Data_Edit.Changed += 1
                Case "<Created>"
                    dtHistory_Aggregate_Data_Edit.Created += 1
                Case "<Deleted>"
                    dtHistory_Aggregate_Data_Edit.Deleted += 1
                Case "<Renamed>"
                    dtHistory_Aggregate_Data_Edit.Renamed += 1
                Case "<Created+Changed>"
                    dtHistory_Aggregate_Data_Edit.Data_Entry += 1
                    dtHistory_Aggregate_Data_Edit.Changed += 1
                    dtHistory_Aggregate_Data_Edit.Created += 1
                Case "<Renamed+Changed>"
                    dtHistory_Aggregate_Data_Edit.Data_Entry += 1
                    dtHistory_Aggregate_Data_Edit.Changed += 1
                    dtHistory_Aggregate_Data_Edit.Renamed += 1
            End Select
        End If

        ' The slot is overwritten on every row of the same path, so it always holds the totals up
        ' to this row.
        dtHistory_Aggregate_Data(dtHistory_Aggregate_Data_Use_Entry - 1) = dtHistory_Aggregate_Data_Edit

    End Sub

    ''' <summary>
    ''' Moves the summary file to the same path with "_Old" appended, so Merge can read it while
    ''' writing a new summary.
    ''' </summary>
    Private Sub History_Aggregate_Module_Aggregate_Master_Move()

        Do
            Try
                dcProgram_File_Error_Return = "Normal"
                dcProgram_Aggregate_Master_Path = dcProgram_Aggregate_Master_Path
                dcProgram_Aggregate_Master_Old_Path = dcProgram_Aggregate_Master_Path & "_Old"

                ' An older _Old file is removed first, because File.Move throws when the target
                ' already exists.
                If IO.File.Exists(dcProgram_Aggregate_Master_Old_Path) Then
                    IO.File.Delete(dcProgram_Aggregate_Master_Old_Path)
                End If
                IO.File.Move(dcProgram_Aggregate_Master_Path, dcProgram_Aggregate_Master_Old_Path)
            Catch ex As Exception
                dcProgram_File_Error = ex.Message
                dcProgram_File_Error_Mode = "File_Move_003"
                dcProgram_File_Error_Path = dcProgram_Aggregate_Master_Path

                History_Aggregate_Error_Form.ShowDialog()
                History_Aggregate_Error_Form.Dispose()
            End Try
        Loop While dcProgram_File_Error_Return = "Retry"

    End Sub

    ''' <summary>
    ''' Removes the _Old copy once the merge has written the new summary. A missing file is simply
    ''' passed over.
    ''' </summary>
    Private Sub History_Aggregate_Module_Aggregate_Master_Delete()

        Do
            Try
                dcProgram_File_Error_Return = "Normal"
                If IO.File.Exists(dcProgram_Aggregate_Master_Old_Path) Then
                    IO.File.Delete(dcProgram_Aggregate_Master_Old_Path)
                End If
            Catch ex As Exception
                dcProgram_File_Error = ex.Message
                dcProgram_File_Error_Mode = "File_Delete_006"
                dcProgram_File_Error_Path = dcProgram_Aggregate_Master_Path

                History_Aggregate_Error_Form.ShowDialog()
                History_Aggregate_Error_Form.Dispose()
            End Try
        Loop While dcProgram_File_Error_Return = "Retry"

    End Sub

    ''' <summary>
    ''' Merges the old summary rows read from _Old with the new totals. Both must be in ascending
    ''' path order under the same string comparison. Example: old A, C and new B, C write A, B, then
    ''' C with old and new counts added, in that order.
    ''' </summary>
    Private Sub History_Aggregate_Module_Aggregate_Master_Merge()
        Dim lineo() As String

        Do
            ' The master table is refilled from empty and Master_Entry restarts, so the new
            ' summary is numbered from 1.
            Call History_Aggregate_Module_Aggregat_Master_Initilaize()
            dcProgram_File_Error_Return = "Normal"
            dtHistory_Aggregate_Master_Entry = 0
            dtHistory_Aggregate_Master_Use_Entry = 0
            ' dtHistory_Aggregate_Data_Entry is the cursor on the next new total not yet written.
            dtHistory_Aggregate_Data_Entry = 1
            Using reader As New System.IO.StreamReader(dcProgram_Aggregate_Master_Old_Path, System.Text.Encoding.Default)
                Do While reader.Peek() <> -1
                    lineo = SplitQuotedFields(reader.ReadLine())

                    lineo(0).Trim("""")
                    ' Field positions follow the order in which Csv_Write writes them: Entry,
                    ' Ext_Entry, date, the five counts, Type, ID, Status, Status_Old, mode, Path,
                    ' File_Name and File_Kaku.
                    dtHistory_Aggregate_Data_Read.Entry = CType(lineo(0).Trim(""""), Integer)
                    dtHistory_Aggregate_Data_Read.Ext_Entry = CType(lineo(1).Trim(""""), Short)
                    dtHistory_Aggregate_Data_Read.Access_Date = CType(lineo(2).Trim(""""), Date)
                    dtHistory_Aggregate_Data_Read.Data_Entry = CType(lineo(3).Trim(""""), Long)
                    dtHistory_Aggregate_Data_Read.Changed = CType(lineo(4).Trim(""""), Long)
                    dtHistory_Aggregate_Data_Read.Created = CType(lineo(5).Trim(""""), Long)
                    dtHistory_Aggregate_Data_Read.Deleted = CType(lineo(6).Trim(""""), Long)
                    dtHistory_Aggregate_Data_Read.Renamed = CType(lineo(7).Trim(""""), Long)
                    dtHistory_Aggregate_Data_Read.Type = CType(lineo(8).Trim(""""), Char)
                    dtHistory_Aggregate_Data_Read.ID = CType(lineo(9).Trim(""""), Char)
                    dtHistory_Aggregate_Data_Read.Status = CType(lineo(10).Trim(""""), Char)
                    dtHistory_Aggregate_Data_Read.Status_Old = CType(lineo(11).Trim(""""), Char)
                    dtHistory_Aggregate_Data_Read.Access_Mode = lineo(12).Trim("""")
                    dtHistory_Aggregate_Data_Read.Path = lineo(13).Trim("""")
                    dtHistory_Aggregate_Data_Read.File_Name = lineo(14).Trim("""")
                    dtHistory_Aggregate_Data_Read.File_Kaku = lineo(15).Trim("""")
                    ' While new totals remain, the old row is placed among them by path; once they
                    ' are used up, old rows are copied through.
                    If dtHistory_Aggregate_Data_Entry <= dtHistory_Aggregate_Data_Use_Entry Then
                        ' An old path below the next new path goes out first, and the cursor stays
                        ' put.
                        If dtHistory_Aggregate_Data_Read.Path < dtHistory_Aggregate_Data(dtHistory_Aggregate_Data_Entry - 1).Path Then
                            dtHistory_Aggregate_Data_Save = dtHistory_Aggregate_Data_Read
                            Call History_Aggregate_Module_Aggregate_Data_Master_Save()
                        Else
                            ' Writes every new total whose path sorts before the old row, then
                            ' either joins it with the old row or writes the old row and stops.
                            For dtHistory_Aggregate_Data_Proc_Entry = dtHistory_Aggregate_Data_Entry To dtHistory_Aggregate_Data_Use_Entry
                                ' Each write in this branch moves the cursor with the loop index,
                                ' so both point at the same total here.
                                If dtHistory_Aggregate_Data_Read.Path > dtHistory_Aggregate_Data(dtHistory_Aggregate_Data_Proc_Entry - 1).Path Then
                                    dtHistory_Aggregate_Data_Save = dtHistory_Aggregate_Data(dtHistory_Aggregate_Data_Entry - 1)
                                    dtHistory_Aggregate_Data_Entry += 1
                                    Call History_Aggregate_Module_Aggregate_Data_Master_Save()
                                ElseIf dtHistory_Aggregate_Data_Read.Path = dtHistory_Aggregate_Data(dtHistory_Aggregate_Data_Entry - 1).Path Then
                                    dtHistory_Aggregate_Data_Save = dtHistory_Aggregate_Data(dtHistory_Aggregate_Data_Proc_Entry - 1)
                                    ' On a match, the new total keeps its own date, status and
                                    ' names and takes the old counts added to its own.
                                    dtHistory_Aggregate_Data_Save.Data_Entry += dtHistory_Aggregate_Data_Read.Data_Entry
                                    dtHistory_Aggregate_Data_Save.Changed += dtHistory_Aggregate_Data_Read.Changed
                                    dtHistory_Aggregate_Data_Save.Created += dtHistory_Aggregate_Data_Read.Created
                                    dtHistory_Aggregate_Data_Save.Deleted += dtHistory_Aggregate_Data_Read.Deleted
                                    dtHistory_Aggregate_Data_Save.Renamed += dtHistory_Aggregate_Data_Read.Renamed
                                    dtHistory_Aggregate_Data_Entry += 1
                                    Call History_Aggregate_Module_Aggregate_Data_Master_Save()
                                    Exit For
                                Else
                                    ' The old path is below the next new path, so the old row is
                                    ' written and the new one waits for the next line.
                                    dtHistory_Aggregate_Data_Save = dtHistory_Aggregate_Data_Read
                                    Call History_Aggregate_Module_Aggregate_Data_Master_Save()
                                    Exit For
                                End If
                            Next
                            ' If the loop ran past the last total, every new path was below this
                            ' old row, so the old row still has to be written.
                            If dtHistory_Aggregate_Data_Proc_Entry > dtHistory_Aggregate_Data_Use_Entry Then
                                dtHistory_Aggregate_Data_Save = dtHistory_Aggregate_Data_Read
                                Call History_Aggregate_Module_Aggregate_Data_Master_Save()
                            End If
                        End If
                    Else
                        dtHistory_Aggregate_Data_Save = dtHistory_Aggregate_Data_Read
                        Call History_Aggregate_Module_Aggregate_Data_Master_Save()
                    End If
                Loop
            End Using
        Loop While dcProgram_File_Error_Return = "Retry"
        ' New totals whose paths sort after the last old row are written at the end.
        If dtHistory_Aggregate_Data_Entry <= dtHistory_Aggregate_Data_Use_Entry Then
            For dtHistory_Aggregate_Data_Proc_Entry = dtHistory_Aggregate_Data_Entry To dtHistory_Aggregate_Data_Use_Entry
                dtHistory_Aggregate_Data_Save = dtHistory_Aggregate_Data(dtHistory_Aggregate_Data_Proc_Entry - 1)
                Call History_Aggregate_Module_Aggregate_Data_Master_Save()
            Next
        End If

        ' Rows not yet flushed by Master_Save are appended now, so the summary holds all rows in
        ' order.
        If dtHistory_Aggregate_Master_Use_Entry > 0 Then
            Call History_Aggregate_Module_Aggregate_Master_Csv_Write()
        End If
        ' _Old is removed only after the new summary has been written.
        Call History_Aggregate_Module_Aggregate_Master_Delete()

    End Sub
    ''' <summary>
    ''' Adds dtHistory_Aggregate_Data_Save to the master table with the next running number. When
    ''' the table fills, it writes the table out and starts it again.
    ''' </summary>
    Public Sub History_Aggregate_Module_Aggregate_Data_Master_Save()
        ' The running number is checked before it grows, so with a limit of 3 the rows numbered 1
        ' to 4 are kept and later calls add nothing.
        If dtHistory_Aggregate_Master_Entry <= dtHistory_Aggregate_Master_View_Max_Entry Then
            dtHistory_Aggregate_Master_Entry += 1
            dtHistory_Aggregate_Master_Use_Entry += 1
            dtHistory_Aggregate_Data_Save.Entry = dtHistory_Aggregate_Master_Entry
            dtHistory_Aggregate_Master(dtHistory_Aggregate_Master_Use_Entry - 1) = dtHistory_Aggregate_Data_Save
            ' A full table is appended to the summary and emptied. Master_Entry is not reset, so
            ' numbering continues across flushes.
            If dtHistory_Aggregate_Master_Use_Entry >= dtHistory_Aggregate_Master_Max_Entry Then
                Call History_Aggregate_Module_Aggregate_Master_Csv_Write()
                Call History_Aggregate_Module_Aggregat_Master_Initilaize()
                dtHistory_Aggregate_Master_Use_Entry = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets every master slot to the aggregate template and sets the count to zero, leaving the
    ''' running number Master_Entry as it is.
    ''' </summary>
    Public Sub History_Aggregate_Module_Aggregat_Master_Initilaize()
        Dim wshistory_aggregate_master As Short
        Dim wshistory_aggregate_master_max_entry As Short

        wshistory_aggregate_master_max_entry = dtHistory_Aggregate_Master_Max_Entry
        For wshistory_aggregate_master = 1 To wshistory_aggregate_master_max_entry
            dtHistory_Aggregate_Master(wshistory_aggregate_master - 1) = dtHistory_Aggregate_Data_Init
        Next
        dtHistory_Aggregate_Master_Use_Entry = 0
    End Sub


    ''' <summary>
    ''' Appends the used master rows to the summary path as sixteen quoted, comma-separated fields
    ''' per line, in the order Merge reads them back.
    ''' </summary>
    Public Sub History_Aggregate_Module_Aggregate_Master_Csv_Write()
        Dim wswrite_record As String
        Dim wshistory_aggregate_master_use_entry As Integer

        Do
            dcProgram_File_Error_Return = "Normal"
            Try
                ' Opened for appending, so the file is created if missing, and chunks flushed by
                ' Master_Save follow one another. A retry writes every row again from the first.
                Using writer As New IO.StreamWriter(dcProgram_Aggregate_Master_Path, True, System.Text.Encoding.Default)
                    wshistory_aggregate_master_use_entry = dtHistory_Aggregate_Master_Use_Entry
                    For dtHistory_Aggregate_Write_Entry = 1 To wshistory_aggregate_master_use_entry
                        dtHistory_Aggregate_Master_Data = dtHistory_Aggregate_Master(dtHistory_Aggregate_Write_Entry - 1)
                        wswrite_record = CStr(dtHistory_Aggregate_Master_Data.Entry)
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = CStr(dtHistory_Aggregate_Master_Data.Ext_Entry)
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        ' CStr writes the date in the current culture's format. Merge reads it
                        ' back with CType, which also uses the current culture.
                        wswrite_record = CStr(dtHistory_Aggregate_Master_Data.Access_Date)
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = CStr(dtHistory_Aggregate_Master_Data.Data_Entry)
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = CStr(dtHistory_Aggregate_Master_Data.Changed)
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = CStr(dtHistory_Aggregate_Master_Data.Created)
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = CStr(dtHistory_Aggregate_Master_Data.Deleted)
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = CStr(dtHistory_Aggregate_Master_Data.Renamed)
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = CStr(dtHistory_Aggregate_Master_Data.Type)
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = CStr(dtHistory_Aggregate_Master_Data.ID)
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = CStr(dtHistory_Aggregate_Master_Data.Status)
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = CStr(dtHistory_Aggregate_Master_Data.Status_Old)
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = dtHistory_Aggregate_Master_Data.Access_Mode
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = dtHistory_Aggregate_Master_Data.Path
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = dtHistory_Aggregate_Master_Data.File_Name
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(","c)
                        wswrite_record = dtHistory_Aggregate_Master_Data.File_Kaku
                        wswrite_record = EncloseDoubleQuotes(wswrite_record)
                        writer.Write(wswrite_record)
                        writer.Write(vbCrLf)
                    Next
                End Using
            Catch ex As Exception
                dcProgram_File_Error = ex.Message
                dcProgram_File_Error_Mode = "StreamWriter_005"
                dcProgram_File_Error_Path = dcProgram_Aggregate_Master_Path

                History_Aggregate_Error_Form.ShowDialog()
                History_Aggregate_Error_Form.Dispose()
            End Try
        Loop While dcProgram_File_Error_Return = "Retry"
    End Sub

    ''' <summary>
    ''' Returns the field in double quotes, with any quote inside it doubled, so a path that holds a
    ''' comma stays one field.
    ''' </summary>
    Private Function EncloseDoubleQuotes(ByVal wsfield As String) As String
        ' Appending an empty string turns Nothing into an empty field. For example, a"b is written
        ' as "a""b".
        Return """" & Replace(wsfield & "", """", """""") & """"
    End Function

    ''' <summary>
    ''' Splits one line of the summary into its fields. A quoted field keeps its commas; an unquoted
    ''' line splits at every comma.
    ''' </summary>
    Private Function SplitQuotedFields(ByVal wsline As String) As String()
        Using wsparser As New FileIO.TextFieldParser(New IO.StringReader(wsline))
            wsparser.SetDelimiters(",")
            wsparser.TrimWhiteSpace = False
            ' ReadFields removes the enclosing quotes and turns each doubled quote back into one,
            ' which undoes EncloseDoubleQuotes.
            Return wsparser.ReadFields()
        End Using
    End Function

End Module
