Imports System.IO

''' <summary>
''' These routines share module-level tables, counters and buffers. Calling one changes variables
''' that another may be using.
''' </summary>
Module History_Module_Extension_Process

    ''' <summary>
    ''' Loads the extension list from the work folder into dtExtension_Data, replacing its contents,
    ''' then sorts it by Kaku. On a read error the error form is shown and the load can be retried.
    ''' </summary>
    Public Sub History_Module_Extension_Data_Read()

        '***** 拡張子情報読み込み *****

        Dim w00Proc_File_Name As String = dcProgram_Proc_File_Dir & "\" & dcProgram_Extension_Data_Name
        ' When the file is missing, the table, its count and its order are left as they were.
        ' Neither the reset nor the sort runs.
        If My.Computer.FileSystem.FileExists(w00Proc_File_Name) = True Then

            '***** 表示 *****

            Do

                ' The loop repeats only if the error form leaves this as "Retry". If the user does
                ' not retry, the table keeps whatever records were read before the failure.
                dcProgram_File_Error_Return = "Normal"

                ' dtExtension_Data_Use_Entry is reset inside the Try, so each retry counts from
                ' zero again and overwrites slots from the first one. Slots past the new count may
                ' still hold records from an earlier attempt or an earlier load, but they lie
                ' outside the used range that the sort, the save and the index work on.
                Try

                    '***** テーブル *****

                    dtExtension_Data_Use_Entry = 0

                    '***** 編集 *****

                    Dim w01Proc_Write_Record As String
                    ' Holds the text after the 21-character key. For a line with no text after the
                    ' key it is set to "" rather than left as Nothing, so no field ever receives
                    ' Nothing from this reader.
                    Dim w02Proc_Write_Datum As String
                    ' Holds the first 21 characters of the line. When the line is shorter, Left
                    ' returns the whole line, which then matches no Case.
                    Dim w03Proc_Write_Item As String

                    ' Number of characters after the key. For a 26-character line it is 5. It is
                    ' computed only inside the length check, so it is never zero or negative when
                    ' passed to Mid.
                    Dim w04Proc_String_Length As Integer

                    '***** 読み込み *****

                    Using w00Reader = New StreamReader(w00Proc_File_Name, System.Text.Encoding.Default)

                        ' Peek returns -1 at the end of the stream. An empty file therefore leaves
                        ' dtExtension_Data_Use_Entry at 0, and the sort that follows does nothing.
                        While w00Reader.Peek <> -1

                            '***** 読み込み *****

                            w01Proc_Write_Record = w00Reader.ReadLine()
                            ' Mid throws on a negative length, so lines of 21 characters or fewer
                            ' get an empty value instead.
                            If Len(w01Proc_Write_Record) > 21 Then
                                ' Len counts decoded characters, not bytes in the file. A Japanese
                                ' value in a Comment line counts one per character once
                                ' Encoding.Default has decoded it, and the keys are plain ASCII,
                                ' so the 21-character split is not affected by the text that
                                ' follows.
                                w04Proc_String_Length = Len(w01Proc_Write_Record) - 21
                                ' Each line is a 21-character key, the field name padded to 20
                                ' characters plus a comma, followed by the value. For
                                ' "dtExtension_Kaku    ,*.txt" (26 characters) the value is the 5
                                ' characters from position 22, "*.txt".
                                w02Proc_Write_Datum = Mid(w01Proc_Write_Record, 22, w04Proc_String_Length)
                            Else
                                ' A line of exactly 21 characters, such as a key with nothing
                                ' after its comma, sets the field to "". That field then does not
                                ' keep the value from the previous record, unlike a field whose
                                ' line is missing altogether.
                                w02Proc_Write_Datum = ""
                            End If
                            ' A shorter line yields a key that matches no case and is ignored. The
                            ' keys keep their trailing spaces, so trimming lines would stop every
                            ' match.
                            w03Proc_Write_Item = Left(w01Proc_Write_Record, 21)

                            '***** データー編集 *****

                            Select Case w03Proc_Write_Item
                                Case "dtExtension_Entry   ,"
                                    ' The edit buffer is not cleared here, so a field missing from
                                    ' a record keeps the value read for the previous record. Check
                                    ' is set to "N" on every load and is never written to the
                                    ' file.
                                    dtExtension_Data_Edit.Check = "N"
                                ' Status, Mode and the other text fields are stored without
                                ' checking or trimming. Whatever the file holds, trailing spaces
                                ' included, is kept and written back unchanged by the next save.
                                Case "dtExtension_Status  ,"
                                    dtExtension_Data_Edit.Status = w02Proc_Write_Datum
                                Case "dtExtension_Mode    ,"
                                    dtExtension_Data_Edit.Mode = w02Proc_Write_Datum
                                ' Kaku is the key that the sort and the index work on. Any
                                ' difference in its text, even in letter case or a trailing space,
                                ' changes where the record lands after the load.
                                Case "dtExtension_Kaku    ,"
                                    dtExtension_Data_Edit.Kaku = w02Proc_Write_Datum
                                Case "dtExtension_Program ,"
                                    dtExtension_Data_Edit.Program = w02Proc_Write_Datum
                                Case "dtExtension_Path    ,"
                                    dtExtension_Data_Edit.Path = w02Proc_Write_Datum
                                Case "dtExtension_Operand ,"
                                    dtExtension_Data_Edit.Operand = w02Proc_Write_Datum
                                Case "dtExtension_Comment ,"
                                    ' Comment is copied into the edit buffer before the capacity
                                    ' check. When the table is already full, the buffer therefore
                                    ' ends up holding a record that was never stored in the table.
                                    dtExtension_Data_Edit.Comment = w02Proc_Write_Datum
                                    ' Once dtExtension_Data_Max_Entry records are held, reading
                                    ' stops and the rest of the file is dropped. The Using block
                                    ' still closes the reader.
                                    If dtExtension_Data_Use_Entry < dtExtension_Data_Max_Entry Then
                                        ' Incrementing first makes dtExtension_Data_Use_Entry the
                                        ' 1-based position of the new record. The first stored
                                        ' record gets Entry 1 and goes to array slot 0, the second
                                        ' gets Entry 2 and goes to slot 1.
                                        dtExtension_Data_Use_Entry += 1
                                        dtExtension_Data_Edit.Entry = dtExtension_Data_Use_Entry
                                        ' A record is stored only when its Comment line is read,
                                        ' so Comment must stay the last field written for each
                                        ' record. Entry is renumbered from file order, and the
                                        ' Entry value in the file is not used.
                                        dtExtension_Data(dtExtension_Data_Use_Entry - 1) = dtExtension_Data_Edit
                                    Else
                                        ' Exit While leaves only the While loop.
                                        ' dcProgram_File_Error_Return is still "Normal", so the Do
                                        ' loop also ends, and the records that were kept are
                                        ' sorted as usual.
                                        Exit While
                                    End If
                                ' The Ended line is not checked against the number of records
                                ' read. It and any unknown key are skipped.
                                Case "dtExtension_Ended   ,"
                                Case Else
                            End Select
                        End While

                    End Using

                Catch ex As System.Exception

                    ' Error details reach the error form through shared fields, so they must be
                    ' set before it is shown.
                    dcProgram_File_Error = ex.Message
                    ' This is the display name the error form shows for the file, and the writer
                    ' passes the same name. dcProgram_File_Error_Mode then tells the form that the
                    ' read failed; the writer sets "StreamWriter" there instead.
                    dcProgram_File_Error_Name = "アクセス履歴拡張子情報ファイル"
                    dcProgram_File_Error_Mode = "StreamReader"
                    dcProgram_File_Error_Path = w00Proc_File_Name
                    ' ShowDialog blocks until the form closes. The Loop While then reads
                    ' dcProgram_File_Error_Return, so the read repeats only when the form has set
                    ' that field to "Retry" before closing.
                    History_File_Error_Form.ShowDialog()

                End Try

            Loop While dcProgram_File_Error_Return = "Retry"

            '***** ソート *****

            History_Module_Extension_Data_Sort()

        End If
    End Sub
    ''' <summary>
    ''' Saves the used entries of dtExtension_Data as key/value lines and keeps the previous file as
    ''' a single _bk copy.
    ''' </summary>
    Public Sub History_Module_Extension_Data_Write()

        '***** 拡張子情報書き込み *****

        Dim w00Proc_File_Name As String = dcProgram_Proc_File_Dir & "\" & dcProgram_Extension_Data_Name
        ' The old file is moved aside before any write is tried. If the write then fails and the
        ' user does not retry, the data survives only in the _bk copy or in a partly written main
        ' file.
        If System.IO.File.Exists(w00Proc_File_Name) = True Then
            If System.IO.File.Exists(w00Proc_File_Name & "_bk") = True Then
                My.Computer.FileSystem.DeleteFile(w00Proc_File_Name & "_bk")
            End If
            ' File.Move throws if the target already exists, so the old _bk file is deleted first.
            ' Only one backup generation is kept.
            System.IO.File.Move(w00Proc_File_Name, w00Proc_File_Name & "_bk")
        End If
        ' With no entries nothing is written, so only the _bk copy is left and the next read finds
        ' no file.
        If dtExtension_Data_Use_Entry > 0 Then

            '***** 表示 *****

            Do

                ' This is reset on every attempt, so a "Retry" left from an earlier failure cannot
                ' repeat the loop after a write that succeeds.
                dcProgram_File_Error_Return = "Normal"

                ' The Try covers only opening and writing the file. The backup delete and rename
                ' above lie outside it, so an exception there is not reported through the error
                ' form and leaves this routine.
                Try

                    Dim w01Proc_Write_Record As String

                    ' Append is False, so a retry rewrites the whole file from the start. The
                    ' reader also uses Encoding.Default, and the two must stay the same for the
                    ' Japanese comments to read back.
                    Using w00Writer = New StreamWriter(w00Proc_File_Name, False, System.Text.Encoding.Default)

                        ' Records are written in array order. After a sort the file therefore
                        ' holds them in Kaku order, while the Entry values written with them still
                        ' show their earlier numbering until a load renumbers them.
                        For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry
                            ' This reuses the shared edit buffer and loop counter, so any record
                            ' being held in dtExtension_Data_Edit is overwritten by a save.
                            dtExtension_Data_Edit = dtExtension_Data(dtExtension_Data_Entry - 1)
                            ' The field order and the 21-character key padding must match the keys
                            ' the reader compares with Left(..., 21). A value containing a line
                            ' break would be split into lines the reader does not recognise.
                            w01Proc_Write_Record = "dtExtension_Entry   ," & dtExtension_Data_Edit.Entry & vbNewLine
                            ' vbNewLine ends each field with a carriage return and line feed,
                            ' which ReadLine splits on when the file is read back. Each field
                            ' therefore becomes exactly one line.
                            w00Writer.Write(w01Proc_Write_Record)
                            w01Proc_Write_Record = "dtExtension_Status  ," & dtExtension_Data_Edit.Status & vbNewLine
                            w00Writer.Write(w01Proc_Write_Record)
                            w01Proc_Write_Record = "dtExtension_Mode    ," & dtExtension_Data_Edit.Mode & vbNewLine
                            w00Writer.Write(w01Proc_Write_Record)
                            w01Proc_Write_Record = "dtExtension_Kaku    ," & dtExtension_Data_Edit.Kaku & vbNewLine
                            w00Writer.Write(w01Proc_Write_Record)
                            w01Proc_Write_Record = "dtExtension_Program ," & dtExtension_Data_Edit.Program & vbNewLine
                            w00Writer.Write(w01Proc_Write_Record)
                            w01Proc_Write_Record = "dtExtension_Path    ," & dtExtension_Data_Edit.Path & vbNewLine
                            w00Writer.Write(w01Proc_Write_Record)
                            w01Proc_Write_Record = "dtExtension_Operand ," & dtExtension_Data_Edit.Operand & vbNewLine
                            w00Writer.Write(w01Proc_Write_Record)
                            w01Proc_Write_Record = "dtExtension_Comment ," & dtExtension_Data_Edit.Comment & vbNewLine
                            w00Writer.Write(w01Proc_Write_Record)
                        Next
                        ' The trailing count is written but ignored when reading.
                        w01Proc_Write_Record = "dtExtension_Ended   ," & dtExtension_Data_Use_Entry & vbNewLine
                        ' The last write is still inside the Using block, and End Using flushes
                        ' and closes the stream. An exception raised while closing is still caught
                        ' by the Catch, so it can be retried like any other write error.
                        w00Writer.Write(w01Proc_Write_Record)

                    End Using

                Catch ex As System.Exception

                    ' As in the reader, the details must be in the shared fields before
                    ' ShowDialog. The retry loop then depends on what the form leaves in
                    ' dcProgram_File_Error_Return.
                    dcProgram_File_Error = ex.Message
                    dcProgram_File_Error_Name = "アクセス履歴拡張子情報ファイル"
                    dcProgram_File_Error_Mode = "StreamWriter"
                    dcProgram_File_Error_Path = w00Proc_File_Name
                    History_File_Error_Form.ShowDialog()

                End Try

            Loop While dcProgram_File_Error_Return = "Retry"

        End If
    End Sub
    ''' <summary>
    ''' Sorts the used part of dtExtension_Data ascending by Kaku with an exchange sort, O(n²).
    ''' Entry numbers are not changed, so after sorting they no longer match positions until the
    ''' next load renumbers them.
    ''' </summary>
    Public Sub History_Module_Extension_Data_Sort()

        '***** 拡張子情報ソート *****

        If dtExtension_Data_Use_Entry > 1 Then
            ' The outer pass stops at dtExtension_Data_Use_Entry - 1 because the last slot has no
            ' later entry to compare with. With 2 entries there is exactly one pass, with 3 there
            ' are two.
            For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry - 1
                ' Dmy00 holds the smallest Kaku found so far for slot i. Each smaller entry is
                ' taken into Dmy00 and the displaced one moves to slot j. Example with *.txt,
                ' *.bmp, *.doc: pass 1 leaves *.bmp in slot 1 and *.txt in slot 2. Pass 2 puts
                ' *.doc in slot 2 and *.txt in slot 3.
                dtExtension_Data_Dmy00 = dtExtension_Data(dtExtension_Data_Entry - 1)
                ' Only the slots after i are scanned. Slots before i already hold the smallest
                ' keys from earlier passes and are not touched again.
                For dtExtension_Sort_Entry = dtExtension_Data_Entry + 1 To dtExtension_Data_Use_Entry
                    ' The comparison is a strict >, so entries with equal Kaku are never
                    ' exchanged. An empty Kaku compares lower than any other text, so such records
                    ' sort to the front.
                    If dtExtension_Data_Dmy00.Kaku > dtExtension_Data(dtExtension_Sort_Entry - 1).Kaku Then
                        ' Dmy01 is only a swap temporary. The previous minimum goes back into the
                        ' array at slot j, so no record is lost or duplicated during a pass.
                        dtExtension_Data_Dmy01 = dtExtension_Data_Dmy00
                        dtExtension_Data_Dmy00 = dtExtension_Data(dtExtension_Sort_Entry - 1)
                        dtExtension_Data(dtExtension_Sort_Entry - 1) = dtExtension_Data_Dmy01
                    End If
                Next
                ' Slot i itself is written only here, after the inner scan has finished.
                dtExtension_Data(dtExtension_Data_Entry - 1) = dtExtension_Data_Dmy00
            Next
        End If
    End Sub
    ''' <summary>
    ''' Splits the data into pages of 20 entries. Each index row records the first and last entry of
    ''' its page and the Kaku of the last one, which is the page's highest key only if the data has
    ''' been sorted first.
    ''' </summary>
    Public Sub History_Module_Extension_Data_Index_Make()

        '***** 拡張子情報インデックス作成 *****

        If dtExtension_Data_Use_Entry < 1 Then
            ' Only the count is reset. The index rows themselves are not cleared, so rows from an
            ' earlier build stay in the array beyond dtExtension_Index_Use_Entry.
            dtExtension_Index_Use_Entry = 0
            Exit Sub
        End If
        ' Up to 20 entries form one page covering all of them.
        If dtExtension_Data_Use_Entry <= 20 Then
            dtExtension_Index_Use_Entry = 1
            ' dtExtension_Index_Entry is a shared counter and is set here to match the single row.
            ' On the multi-page path it is left at the last row written, or one past
            ' dtExtension_Index_Max_Entry when that loop runs to its end.
            dtExtension_Index_Entry = 1
            dtExtension_Index(dtExtension_Index_Entry - 1).Entry = dtExtension_Index_Entry
            ' For 7 entries the row covers entries 1 to 7 and takes its Kaku from the entry in
            ' slot 7, the last used one.
            dtExtension_Index(dtExtension_Index_Entry - 1).Kaku = dtExtension_Data(dtExtension_Data_Use_Entry - 1).Kaku
            dtExtension_Index(dtExtension_Index_Entry - 1).Start_Entry = 1
            dtExtension_Index(dtExtension_Index_Entry - 1).Ended_Entry = dtExtension_Data_Use_Entry
            Exit Sub
        End If

        ' This path handles more than 20 entries, so the first page is always full, covering
        ' entries 1 to 20.
        dtExtension_Index_Start_Entry = 1
        ' Start + 19 gives an inclusive range of 20 entries, e.g. 1 to 20, then 21 to 40.
        dtExtension_Index_Ended_Entry = dtExtension_Index_Start_Entry + 19

        ' At most dtExtension_Index_Max_Entry pages are built. Entries past that many pages of 20
        ' get no index row, and dtExtension_Index_Use_Entry is left at the maximum.
        For dtExtension_Index_Entry = 1 To dtExtension_Index_Max_Entry
            dtExtension_Index(dtExtension_Index_Entry - 1).Entry = dtExtension_Index_Entry
            ' dtExtension_Index_Ended_Entry is clamped below before the next row uses it, so this
            ' read never goes past the last used entry. On the first row it is 20, which lies
            ' inside the range because this path has more than 20 entries.
            dtExtension_Index(dtExtension_Index_Entry - 1).Kaku = dtExtension_Data(dtExtension_Index_Ended_Entry - 1).Kaku
            dtExtension_Index(dtExtension_Index_Entry - 1).Start_Entry = dtExtension_Index_Start_Entry
            dtExtension_Index(dtExtension_Index_Entry - 1).Ended_Entry = dtExtension_Index_Ended_Entry
            ' For 45 entries the rows are 1-20, 21-40 and 41-45, the last end clamped to 45, which
            ' leaves dtExtension_Index_Use_Entry at 3. With exactly 40 entries the second row ends
            ' at 40 and the loop stops with 2.
            If dtExtension_Index_Ended_Entry < dtExtension_Data_Use_Entry Then
                ' The next page starts right after the current one ends, so the pages are
                ' contiguous and no entry is skipped or counted twice.
                dtExtension_Index_Start_Entry = dtExtension_Index_Ended_Entry + 1
                dtExtension_Index_Ended_Entry = dtExtension_Index_Start_Entry + 19
                If dtExtension_Index_Ended_Entry > dtExtension_Data_Use_Entry Then
                    ' The clamp makes the last page short when the count is not a multiple of 20.
                    ' For 25 entries the second page becomes 21 to 25 instead of 21 to 40.
                    dtExtension_Index_Ended_Entry = dtExtension_Data_Use_Entry
                End If
                ' The count is updated on every row, not only at the end. If the loop stops at
                ' dtExtension_Index_Max_Entry, dtExtension_Index_Use_Entry still equals the number
                ' of rows written.
                dtExtension_Index_Use_Entry = dtExtension_Index_Entry
            Else
                dtExtension_Index_Use_Entry = dtExtension_Index_Entry
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills dtExtension_Win with a fixed default list of common Windows extensions. All slots are
    ''' cleared first, so slots past the list hold an empty Kaku and Comment with Mode "F" and
    ''' Status "H". Program, Path and Operand are not set here.
    ''' </summary>
    Public Sub History_Module_Extension_Windows_Data_Read()

        '***** windows 拡張子読み込み *****

        For dtExtension_Win_Use_Entry = 1 To dtExtension_Win_Max_Entry
            ' Every slot's Entry is set to its 1-based position here, and the fill below never
            ' changes it. Entry 1 therefore stays on *.aac and Entry 103 on *.zip.
            dtExtension_Win(dtExtension_Win_Use_Entry - 1).Entry = dtExtension_Win_Use_Entry
            ' The fill below never writes Mode, so every default entry keeps the "F" set here.
            dtExtension_Win(dtExtension_Win_Use_Entry - 1).Mode = "F"
            dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
            ' Clearing Kaku and Comment here means no text from an earlier call survives in any
            ' slot, whether it lies inside or outside the 103 filled below.
            dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = ""
            dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = ""
        Next

        ' The clearing loop used this same counter and left it at dtExtension_Win_Max_Entry + 1,
        ' so it is reset before filling.
        dtExtension_Win_Use_Entry = 1
        ' Entries are placed in counter order. After the last one the counter is not advanced, so
        ' it ends equal to the number of entries, 103. dtExtension_Win_Max_Entry must be at least
        ' that.
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.aac"
        ' Each entry writes Status as "H" again, the same value the clearing loop gave every slot.
        ' A new entry needs its own Status line only if it needs a different value.
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Windows オーディオ ファイル"
        ' The counter advances after each entry's three assignments, so the next block writes slot
        ' 2. An entry added without its own += 1 would overwrite the entry before it.
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.adt"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Windows オーディオ ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.adts"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Windows オーディオ ファイル"
        dtExtension_Win_Use_Entry += 1
        ' The list is only roughly alphabetical: *.accdb follows *.adts, and *.jpeg follows *.jpg
        ' further down. Code that needs the entries ordered by Kaku cannot rely on this table's
        ' order, because the sort routine works only on dtExtension_Data.
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.accdb"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Access データベース ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.accde"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Access 実行専用ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.accdr"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Access ランタイム データベース"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.accdt"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Access データベース テンプレート"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.aif"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Audio Interchange File Format ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.aifc"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Audio Interchange File Format ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.aiff"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Audio Interchange File Format ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.aspx"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "ASP.NET Active Server ページ"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.avi"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Audio Video Interleave 動画または音声ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.bat"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "PC バッチ ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.bin"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "バイナリ圧縮ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.bmp"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "ビットマップ ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.cab"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Windows キャビネット ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.cda"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "CD オーディオ トラック"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.csv"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "コンマ区切り値ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.dif"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "スプレッドシート データ交換形式ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.dll"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "ダイナミック リンク ライブラリ ファイル"
        dtExtension_Win_Use_Entry += 1
        ' Each block is four lines, so the Kaku line of slot k is k - 1 blocks after *.aac. *.doc
        ' is the 21st block and lands in slot 21, Entry 21.
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.doc"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Word 2007 より前 Microsoft Word 文書"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.docm"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Word マクロ有効文書"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.docx"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Word 文書"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.dot"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Word 2007 より前 Microsoft Word テンプレート"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.dotx"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Word テンプレート"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.eml"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Outlook Express、Windows Live メールなどの電子メール ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.eps"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Encapsulated PostScript ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.exe"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "実行可能プログラム ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.flv"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Flash 互換ビデオ ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.gif"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Graphics Interchange Format ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.htm"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "HyperText Markup Language ページ"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.html"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "HyperText Markup Language ページ"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.ini"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Windows 初期化構成ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.iso"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "ISO-9660 ディスク イメージ"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.jar"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Java アーキテクチャ ファイル"
        dtExtension_Win_Use_Entry += 1
        ' *.jpg is the 36th block, so it sits in slot 36, with *.jpeg after it in slot 37.
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.jpg"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Joint Photographic Experts Group 写真ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.jpeg"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Joint Photographic Experts Group 写真ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.m4a"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "MPEG-4 オーディオ ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.mdb"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Access 2007 より前 Microsoft Access データベース"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.mid"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Musical Instrument Digital Interface ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.midi"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Musical Instrument Digital Interface ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.mov"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Apple QuickTime ムービー ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.mp3"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "MPEG Layer 3 オーディオ ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.mp4"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "MPEG 4 ビデオ"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.mp4"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "MPEG 4 ビデオ"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.mpeg"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Moving Picture Experts Group ムービー ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.mpg"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "MPEG 1 システム ストリーム"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.msi"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft インストーラー ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.mui"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "多言語ユーザー インターフェイス ファイル"
        dtExtension_Win_Use_Entry += 1
        ' *.pdf is the 50th block. Inserting or removing any block above it shifts this entry and
        ' every later one by one slot.
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.pdf"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Portable Document Format ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.png"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "ポータブル ネットワーク グラフィックス ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.pot"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "PowerPoint 2007 より前 Microsoft PowerPoint テンプレート"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.potm"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft PowerPoint マクロ有効テンプレート"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.potx"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft PowerPoint テンプレート"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.ppam"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft PowerPoint アドイン"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.pps"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "PowerPoint 2007 より前 Microsoft PowerPoint スライドショー"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.ppsm"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft PowerPoint マクロ有効スライドショー"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.ppsx"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft PowerPoint スライドショー"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.ppt"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "PowerPoint 2007 より前の Microsoft PowerPoint 形式"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.pptm"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft PowerPoint マクロ有効プレゼンテーション"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.pptx"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft PowerPoint プレゼンテーション"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.psd"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Adobe Photoshop ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.pst"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Outlook データ ストア"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.pub"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Publisher ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.rar"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Roshal Archive 圧縮ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.rtf"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "リッチ テキスト形式ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.sldm"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft PowerPoint マクロ有効スライド"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.sldx"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft PowerPoint スライド"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.swf"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Shockwave Flash ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.sys"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft DOS、Windows システム設定/変数ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.tif"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Tagged Image Format ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.tiff"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Tagged Image Format ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.tmp"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "一時データ ファイル"
        dtExtension_Win_Use_Entry += 1
        ' *.txt is the 74th block. Its Comment, like the others, is a literal that this routine
        ' stores and never reads back.
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.txt"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "書式設定されていないテキスト ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.vob"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "ビデオ オブジェクト ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.vsd"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Visio 2013 より前 Microsoft Visio 図面"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.vsdm"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Visio マクロ有効図面"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.vsdx"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Visio 図面ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.vss"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Visio 2013 より前 Microsoft Visio ステンシル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.vssm"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Visio マクロ有効ステンシル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.vst"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Visio 2013 より前 Microsoft Visio テンプレート"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.vstm"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Visio マクロ有効テンプレート"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.vstx"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Visio テンプレート"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.wav"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Wave オーディオ ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.wbk"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Word バックアップ文書"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.wks"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Works ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.wma"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Windows Media オーディオ ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.wmd"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Windows Media ダウンロード ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.wmv"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Windows Media ビデオ ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.wmz"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Windows Media スキン ファイル"
        dtExtension_Win_Use_Entry += 1
        ' *.wms follows *.wmz here, another place where the order is not strictly alphabetical.
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.wms"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Windows Media スキン ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.xla"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Excel アドインまたはマクロ ファイル"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.xlam"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Excel 2007以降 Microsoft Excel アドイン"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.xll"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Microsoft Excel DLL ベースのアドイン"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.xlm"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Excel 2007より前 Microsoft Excel マクロ"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.xls"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Excel 2007より前 Microsoft Excel ブック"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.xlsm"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Excel 2007以降 Microsoft Excel マクロ有効ブック"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.xlsx"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Excel 2007以降 Microsoft Excel ブック"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.xlt"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Excel 2007より前 Microsoft Excel テンプレート"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.xltm"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Excel 2007 以降 Microsoft Excel マクロ有効テンプレート"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.xltx"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "Excel 2007 以降 Microsoft Excel テンプレート"
        dtExtension_Win_Use_Entry += 1
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.xps"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "XML ベースのドキュメント"
        dtExtension_Win_Use_Entry += 1
        ' *.zip is the last block, and no += 1 follows it. Adding an entry after it needs an
        ' increment first, and dtExtension_Win_Max_Entry must then be at least the new count.
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Kaku = "*.zip"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Status = "H"
        dtExtension_Win(dtExtension_Win_Use_Entry - 1).Comment = "圧縮ファイル"

    End Sub

End Module
