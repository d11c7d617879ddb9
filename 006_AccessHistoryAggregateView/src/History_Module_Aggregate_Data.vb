' Loads the monthly access-history aggregate, from either the master file or the temp file, into
' the view one batch at a time. Each line is split into 16 quoted fields and placed in the shared
' record dtHistory_Aggregate_Data_Read. Its status is refreshed from whether the recorded file or
' folder still exists, and the record is stored in the dtHistory_Aggregate_Master buffer. When the
' buffer reaches dtHistory_Aggregate_Master_Max_Entry, it goes to the grid-building method on the
' view form and is reinitialised. The temp writer appends the buffer back out in the same field
' order, so Temp_Delete must run first or old rows remain. File errors open the error form, and a
' "Retry" result repeats the whole step.
Imports System.IO

Module History_Module_Aggregate_Data

    ''' <summary>
    ''' Entry point: reinitialises the buffer, then chooses the reader from
    ''' dtHistory_Aggregate_Master_Mode. A mode other than "Master" or "Temp" reads nothing.
    ''' </summary>
    Sub History_Module_Aggregate_History_Data()
        '************************************************************************************************ 
        '  Module       : History_Module_Aggregate_History_Data                                                 *
        '                                                                                                *
        '  Function     : アクセス履歴集計履歴データーファイルの読込処理                                    *
        '************************************************************************************************ 

        '初期設定
        History_View_Module_History.History_Aggregate_Module_Aggregat_Master_Initilaize()

        Select Case History_Module_Table.dtHistory_Aggregate_Master_Mode
            Case = "Master"
                History_Module_Table.dcProgram_File_Error_Name = "アクセス履歴月次集計ファイル"
                History_Module_Aggregate_History_Data_Master()

            Case = "Temp"
                History_Module_Table.dcProgram_File_Error_Name = "アクセス履歴月次集計一時ファイル"
                History_Module_Aggregate_History_Data_Temp()
        End Select

    End Sub

    ''' <summary>
    ''' Each pass of the outer loop reopens the master file from the top and resets the buffer count
    ''' and error result.
    ''' </summary>
    Sub History_Module_Aggregate_History_Data_Master()
        ' On "Retry" the read starts again from the first line; lines from batches already sent
        ' before the failure are skipped so they are not passed to History_Make again.
        Dim wsSent As Integer = 0
        Dim wsLine As Integer
        Do

            'Master STREAM READ 
            History_Module_Table.dtHistory_Aggregate_Master_Use_Entry = 0
            wsLine = 0
            ' The loop repeats only while dcProgram_File_Error_Return reads "Retry" at the bottom.
            ' Resetting it here keeps a "Retry" left from an earlier pass from repeating a clean
            ' read.
            History_Module_Table.dcProgram_File_Error_Return = "Normal"
            Try
                ' Encoding.Default matches the encoding used by Temp_Writer, so a temp file
                ' written there reads back the same here.
                Using reader As New System.IO.StreamReader(History_Module_Table.dtHistory_Aggregate_Master_Path, System.Text.Encoding.Default)
                    ' Peek returns -1 at end of stream. An empty file skips the loop, leaves the
                    ' count at 0 and makes no grid call.
                    Do While reader.Peek() <> -1
                        'アクセス履歴ファイルは　分割([1]=0)  or 一括([1]>0) 処理の[1]を上限として繰り返し処理：Start []中は変数
                        Dim wsText As String = reader.ReadLine()
                        wsLine = wsLine + 1
                        If wsLine <= wsSent Then Continue Do
                        ' Fields are taken by position 0 to 15, so a line needs at least 16
                        ' fields. A shorter one raises an index error, which goes to the Catch
                        ' below and the error form.
                        Dim allWords As String() = SplitQuotedFields(wsText)

                        allWords(0).Trim(CType("""", Char))
                        ' Trimming removes any double quotes left at either end of a field after
                        ' splitting.
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Entry = allWords(0).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Ext_Entry = allWords(1).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Access_Date = allWords(2).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Data_Entry = allWords(3).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Changed = allWords(4).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Created = allWords(5).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Deleted = allWords(6).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Renamed = allWords(7).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Type = allWords(8).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.ID = allWords(9).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Status = allWords(10).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Status_Old = allWords(11).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Access_Mode = allWords(12).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Path = allWords(13).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.File_Name = allWords(14).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.File_Kaku = allWords(15).Trim(CType("""", Char))

                        ' For Type "F" the path is checked as a file, and for "P" as a folder. The
                        ' status read from the file moves to Status_Old, and Status becomes "A" if
                        ' the path exists, "H" if not. For example, a file row read as "A" whose
                        ' file is gone ends with Status_Old "A" and Status "H". Any other Type
                        ' keeps both fields as read.
                        Select Case History_Module_Table.dtHistory_Aggregate_Data_Read.Type
                            Case "F"c           '対象が ファイル
                                If File.Exists(History_Module_Table.dtHistory_Aggregate_Data_Read.Path) = True Then
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status_Old = History_Module_Table.dtHistory_Aggregate_Data_Read.Status
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status = "A"
                                Else
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status_Old = History_Module_Table.dtHistory_Aggregate_Data_Read.Status
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status = "H"
                                End If

                            Case "P"c           '対象が フォルダー
                                If Directory.Exists(History_Module_Table.dtHistory_Aggregate_Data_Read.Path) = True Then
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status_Old = History_Module_Table.dtHistory_Aggregate_Data_Read.Status
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status = "A"
                                Else
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status_Old = History_Module_Table.dtHistory_Aggregate_Data_Read.Status
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status = "H"
                                End If
                        End Select

                        'Master 読込処理
                        History_Module_Table.dtHistory_Aggregate_Master_Use_Entry = History_Module_Table.dtHistory_Aggregate_Master_Use_Entry + 1
                        ' The count is raised before storing, so the record lands in slot count-1
                        ' and slots 0 to count-1 hold the current batch.
                        History_Module_Table.dtHistory_Aggregate_Master(History_Module_Table.dtHistory_Aggregate_Master_Use_Entry - 1) = History_Module_Table.dtHistory_Aggregate_Data_Read
                        If History_Module_Table.dtHistory_Aggregate_Master_Use_Entry >= History_Module_Table.dtHistory_Aggregate_Master_Max_Entry Then
                            My.Forms.History_Aggregate_View_Form.History_View_DataGridView_DataGridView_History_Make()
                            ' Marks every line up to here as sent, so a retry will not send these
                            ' lines again.
                            wsSent = wsLine
                            History_View_Module_History.History_Aggregate_Module_Aggregat_Master_Initilaize()
                        End If
                    Loop

                    '残データー出力　分割表示（ 　設定表示件数　ー　１　＝　N） >= N)
                    If History_Module_Table.dtHistory_Aggregate_Master_Use_Entry > 0 Then
                        ' Sends the last partial batch, such as the 50 remaining lines in the
                        ' 250-line case.
                        My.Forms.History_Aggregate_View_Form.History_View_DataGridView_DataGridView_History_Make()
                        wsSent = wsLine
                        History_View_Module_History.History_Aggregate_Module_Aggregat_Master_Initilaize()
                    End If

                End Using

            Catch ex As System.Exception
                '処理中断        例外が発生した時の処理
                History_Module_Table.dcProgram_File_Error_Name = "アクセス履歴月次集計ファイル"
                ' The message, mode code and path are stored for the error form before it opens
                ' modally; its result decides whether the outer loop retries.
                History_Module_Table.dcProgram_File_Error = ex.Message
                History_Module_Table.dcProgram_File_Error_Mode = "StreamReader_M01"                  'Read_Data
                History_Module_Table.dcProgram_File_Error_Path = History_Module_Table.dtHistory_Aggregate_Master_Path
                My.Forms.History_Aggregate_Error_Form.ShowDialog()
                ' Disposing the default instance after the dialog closes lets the next access
                ' through My.Forms create a fresh form.
                My.Forms.History_Aggregate_Error_Form.Dispose()

            End Try

        Loop Until History_Module_Table.dcProgram_File_Error_Return <> "Retry"


    End Sub

    ''' <summary>
    ''' Same as the master reader but uses the temp path, keeps the deleted mark of edited rows, and
    ''' reports errors as "StreamReader_T01" so the two can be told apart.
    ''' </summary>
    Sub History_Module_Aggregate_History_Data_Temp()
        ' There is no count of sent lines here, so a retry starts at the first line and passes
        ' every line to the grid again, including batches sent before the failure.
        Do

            'Master STREAM READ 
            History_Module_Table.dtHistory_Aggregate_Master_Use_Entry = 0
            History_Module_Table.dcProgram_File_Error_Return = "Normal"
            Try
                ' Reads dtHistory_Aggregate_Master_Temp_Path, the file Temp_Writer appends to.
                Using reader As New System.IO.StreamReader(History_Module_Table.dtHistory_Aggregate_Master_Temp_Path, System.Text.Encoding.Default)
                    Do While reader.Peek() <> -1
                        'アクセス履歴ファイルは　分割([1]=0)  or 一括([1]>0) 処理の[1]を上限として繰り返し処理：Start []中は変数
                        Dim allWords As String() = SplitQuotedFields(reader.ReadLine())

                        allWords(0).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Entry = allWords(0).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Ext_Entry = allWords(1).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Access_Date = allWords(2).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Data_Entry = allWords(3).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Changed = allWords(4).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Created = allWords(5).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Deleted = allWords(6).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Renamed = allWords(7).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Type = allWords(8).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.ID = allWords(9).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Status = allWords(10).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Status_Old = allWords(11).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Access_Mode = allWords(12).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.Path = allWords(13).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.File_Name = allWords(14).Trim(CType("""", Char))
                        History_Module_Table.dtHistory_Aggregate_Data_Read.File_Kaku = allWords(15).Trim(CType("""", Char))

                        ' The temp copy holds the rows as edited: a row marked deleted keeps its mark.
                        If History_Module_Table.dtHistory_Aggregate_Data_Read.Status <> "D"c Then
                        ' Reached only for rows whose Status is not "D". A "D" row whose file is
                        ' missing keeps "D" in Status and its Status_Old as read, while other rows
                        ' are refreshed to "A" or "H" as in the master reader.
                        Select Case History_Module_Table.dtHistory_Aggregate_Data_Read.Type
                            Case "F"c           '対象が ファイル
                                If File.Exists(History_Module_Table.dtHistory_Aggregate_Data_Read.Path) = True Then
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status_Old = History_Module_Table.dtHistory_Aggregate_Data_Read.Status
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status = "A"
                                Else
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status_Old = History_Module_Table.dtHistory_Aggregate_Data_Read.Status
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status = "H"
                                End If

                            Case "P"c           '対象が フォルダー
                                If Directory.Exists(History_Module_Table.dtHistory_Aggregate_Data_Read.Path) = True Then
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status_Old = History_Module_Table.dtHistory_Aggregate_Data_Read.Status
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status = "A"
                                Else
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status_Old = History_Module_Table.dtHistory_Aggregate_Data_Read.Status
                                    History_Module_Table.dtHistory_Aggregate_Data_Read.Status = "H"
                                End If
                        End Select
                        End If

                        'Master 読込処理
                        History_Module_Table.dtHistory_Aggregate_Master_Use_Entry = History_Module_Table.dtHistory_Aggregate_Master_Use_Entry + 1
                        ' The buffering and batch sends match the master reader: slots 0 to
                        ' count-1, and a send whenever Max_Entry is reached.
                        History_Module_Table.dtHistory_Aggregate_Master(History_Module_Table.dtHistory_Aggregate_Master_Use_Entry - 1) = History_Module_Table.dtHistory_Aggregate_Data_Read
                        If History_Module_Table.dtHistory_Aggregate_Master_Use_Entry >= History_Module_Table.dtHistory_Aggregate_Master_Max_Entry Then
                            My.Forms.History_Aggregate_View_Form.History_View_DataGridView_DataGridView_History_Make()
                            History_View_Module_History.History_Aggregate_Module_Aggregat_Master_Initilaize()
                        End If
                    Loop

                    '残データー出力　分割表示（ 　設定表示件数　ー　１　＝　N） >= N)
                    If History_Module_Table.dtHistory_Aggregate_Master_Use_Entry > 0 Then
                        ' Sends the remaining partial batch once the file ends.
                        My.Forms.History_Aggregate_View_Form.History_View_DataGridView_DataGridView_History_Make()
                        History_View_Module_History.History_Aggregate_Module_Aggregat_Master_Initilaize()
                    End If

                End Using

            Catch ex As System.Exception
                '処理中断        例外が発生した時の処理
                History_Module_Table.dcProgram_File_Error_Name = "アクセス履歴月次集計一時ファイル"
                History_Module_Table.dcProgram_File_Error = ex.Message
                ' "StreamReader_T01" marks a temp-file read error, as opposed to
                ' "StreamReader_M01" for the master.
                History_Module_Table.dcProgram_File_Error_Mode = "StreamReader_T01"                  'Read_Data
                History_Module_Table.dcProgram_File_Error_Path = History_Module_Table.dtHistory_Aggregate_Master_Temp_Path
                My.Forms.History_Aggregate_Error_Form.ShowDialog()
                My.Forms.History_Aggregate_Error_Form.Dispose()

            End Try

        Loop Until History_Module_Table.dcProgram_File_Error_Return <> "Retry"


    End Sub

    ''' <summary>
    ''' Removes the temp file if it exists; a missing file is not an error. An exception, such as
    ''' the file being held open, opens the error form, and "Retry" repeats the delete.
    ''' </summary>
    Sub History_Module_Aggregate_History_Temp_Delete()
        'Temp File Delete                'StreamerWriter Delete
        Do
            Try
                '初期設定
                History_Module_Table.dcProgram_File_Error_Return = "Normal"
                'アクセス履歴集計ファイルの　古い表示ファイルの消去
                If File.Exists(History_Module_Table.dtHistory_Aggregate_Master_Temp_Path) Then
                    ' Because Temp_Writer appends, this delete is what gives the next write an
                    ' empty file to start from.
                    File.Delete(History_Module_Table.dtHistory_Aggregate_Master_Temp_Path)
                End If

            Catch ex As Exception
                '処理中断        例外が発生した時の処理
                History_Module_Table.dcProgram_File_Error_Name = "アクセス履歴月次集計一時ファイル"
                History_Module_Table.dcProgram_File_Error = ex.Message
                History_Module_Table.dcProgram_File_Error_Mode = "StreamDelete_T01"
                History_Module_Table.dcProgram_File_Error_Path = History_Module_Table.dtHistory_Aggregate_Master_Temp_Path
                My.Forms.History_Aggregate_Error_Form.ShowDialog()
                My.Forms.History_Aggregate_Error_Form.Dispose()

            End Try
        Loop Until History_Module_Table.dcProgram_File_Error_Return <> "Retry"

    End Sub

    ''' <summary>
    ''' Appends the buffered rows to the temp file, one line per row. Each row has 16 quoted fields
    ''' in the order the readers index them, 0 to 15, so the file reads back field for field.
    ''' </summary>
    Sub History_Module_Aggregate_History_Temp_Writer()
        'Temp File Writer                'StreamerWriter Write
        Dim wsDelim As String

        Do
            '初期設定
            History_Module_Table.dcProgram_File_Error_Return = "Normal"

            ' The True argument opens the file for appending and creates it if missing. With a
            ' count of 0 the file is opened but nothing is written.
            Using wWrite As New StreamWriter(History_Module_Table.dtHistory_Aggregate_Master_Temp_Path, True, System.Text.Encoding.Default)
                ' Runs from 1 to the count, so slot index entry-1 covers slots 0 to count-1, the
                ' same range the readers fill.
                For dtHistory_View_Entry = 1 To History_Module_Table.dtHistory_Aggregate_Master_Use_Entry
                    History_Module_Table.dtHistory_Aggregate_Data_Edit = History_Module_Table.dtHistory_Aggregate_Master(dtHistory_View_Entry - 1)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Entry
                    ' Quoting each field keeps a comma inside a path from splitting the field when
                    ' SplitQuotedFields reads it back.
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Ext_Entry
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Access_Date
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Data_Entry
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Changed
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Created
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Deleted
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Renamed
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Type
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.ID
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Status
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Status_Old
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Access_Mode
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.Path
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.File_Name
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    wWrite.Write(wsDelim)
                    wWrite.Write(","c)

                    wsDelim = History_Module_Table.dtHistory_Aggregate_Data_Edit.File_Kaku
                    wsDelim = EncloseDoubleQuotes(wsDelim)
                    ' The last field has no comma after it, so a row has exactly 16 fields.
                    wWrite.Write(wsDelim)

                    ' vbNewLine ends the row with CR LF, which ReadLine treats as one line break.
                    wWrite.Write(vbNewLine)
                Next
            End Using           'End    wWrite 

        Loop Until History_Module_Table.dcProgram_File_Error_Return <> "Retry"

    End Sub
    ''' <summary>
    ''' Concatenating with an empty string turns Nothing into an empty string, so a missing value is
    ''' written as two quotes.
    ''' </summary>
    Private Function EncloseDoubleQuotes(wsfield As String) As String

        ' The field goes in double quotes, with any quote inside it doubled, so a path that holds
        ' a comma stays one field.
        EncloseDoubleQuotes = """" & Replace(wsfield & "", """", """""") & """"
        Return EncloseDoubleQuotes
    End Function
    ''' <summary>
    ''' Splits one line into its fields. A quoted field keeps its commas; an unquoted line splits at
    ''' every comma.
    ''' </summary>
    Private Function SplitQuotedFields(wsline As String) As String()

        ' The parser reads the single line through a StringReader. Quoted fields are recognised,
        ' so "x","C:\a,b" gives the two fields x and C:\a,b, and a doubled quote inside one
        ' becomes a single quote.
        Using wsparser As New FileIO.TextFieldParser(New StringReader(wsline))
            wsparser.SetDelimiters(",")
            ' Leading and trailing spaces are kept, so a path or name that starts or ends with a
            ' space reads back unchanged.
            wsparser.TrimWhiteSpace = False
            Return wsparser.ReadFields()
        End Using
    End Function
End Module
