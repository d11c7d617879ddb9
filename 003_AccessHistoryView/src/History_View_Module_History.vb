Module History_View_Module_History
    ''' <summary>
    ''' Resets the store to empty: every slot from 0 to dtHistory_Data_Max_Entry - 1 gets the same
    ''' blank record and both counters go to zero, so rows from an earlier read can't show through.
    ''' dtHistory_Data_Read is left holding that blank record.
    ''' </summary>
    Public Sub History_View_Module_History_Data_Initilaize()

        dtHistory_Data_Read.Entry = 0
        dtHistory_Data_Read.Ext_Entry = 0
        dtHistory_Data_Read.Access_Date = DateTime.MinValue
        ' The placeholder "N" values mark a blank record, and Entry 0 sets it apart from stored
        ' rows, which are numbered from 1.
        dtHistory_Data_Read.Type = "N"
        dtHistory_Data_Read.ID = "N"
        dtHistory_Data_Read.Status = "N"
        dtHistory_Data_Read.Status_Old = "N"
        dtHistory_Data_Read.Access_Mode = Nothing
        dtHistory_Data_Read.Path = Nothing
        dtHistory_Data_Read.File_Name = Nothing
        dtHistory_Data_Read.File_Kaku = Nothing

        ' The loop counts from 1 and subtracts 1 for the zero-based array, so with a maximum of 3
        ' it fills indexes 0, 1 and 2.
        For dtHistory_Data_Entry As Short = 1 To dtHistory_Data_Max_Entry
            dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data_Read
        Next dtHistory_Data_Entry
        dtHistory_Data_View_Use_Entry = 0
        dtHistory_Data_Use_Entry = 0

        Exit Sub

    End Sub
    ''' <summary>
    ''' Clears the display order by writing 0 into every slot of dtHistory_Data_View; stored rows
    ''' are numbered from 1, so 0 marks a slot no row has been placed in. The rows and counters are
    ''' left alone.
    ''' </summary>
    Public Sub History_View_Module_History_View_Initilaize()

        For dtHistory_Data_View_Entry As Short = 1 To dtHistory_Data_Max_Entry
            dtHistory_Data_View(dtHistory_Data_View_Entry - 1) = 0
        Next dtHistory_Data_View_Entry
        Exit Sub

    End Sub
    ''' <summary>
    ''' Loads the whole log named by dtHistory_Folder_Read.Path with no filtering; the store is
    ''' blanked first and then refilled, so the result replaces anything read before.
    ''' </summary>
    Public Sub History_View_Module_History_Data_Read()

        ' Csv_Read and Csv_Write both take their file from this shared path, so
        ' dtHistory_Folder_Read must already hold the folder to load.
        dcProgram_History_Master_Path = dtHistory_Folder_Read.Path

        dcProgram_History_Master_Area = "Data"

        dtHistory_Data_Use_Entry = 0
        dtHistory_Data_View_Use_Entry = 0

        ' Blanking must come before the read so slots beyond the new row count hold the blank
        ' record rather than rows from an earlier, longer log.
        History_View_Module_History_Data_Initilaize()
        History_View_Module_dtHistory_Data_Csv_Read()

    End Sub
    ''' <summary>
    ''' Parses the master log line by line, keeping every "F" and "P" row and numbering them 1, 2, 3
    ''' in file order. Only this reader passes non-launcher files to
    ''' History_Module_Extension_Data_Search, which can mark them "P" with a program entry. Reading
    ''' ends at the footer, at the end of the stream, or when the store is full.
    ''' </summary>
    Private Sub History_View_Module_dtHistory_Data_Csv_Read()

' A retry jumps back here, so the status and row count are reset and the file is read again from
' its first line, overwriting whatever a failed attempt stored.
READ_RETRY:
        ' Cleared before each attempt so a "Retry" left from an earlier failure doesn't loop back
        ' after a successful read.
        dcProgram_File_Error_Return = "Normal"
        dtHistory_Data_Use_Entry = 0

        Try
            Dim wsHistory_Data As String()

            ' Encoding.Default reads with the system code page, the same encoding the writers
            ' below use.
            Using objReader As New IO.StreamReader(dcProgram_History_Master_Path, System.Text.Encoding.Default)

                ' Peek returns -1 at the end of the stream, so a file without a footer still ends
                ' the loop.
                Do While objReader.Peek <> -1
                    ' Split is a plain comma split with no quote handling, so a field containing a
                    ' comma is spread over several elements. A line with fewer than four elements,
                    ' such as an empty one, makes the field reads below throw, and the Catch
                    ' reports it.
                    wsHistory_Data = Split(objReader.ReadLine, ",")
                    ' The footer is recognised by its first 18 characters, exactly
                    ' "dtHistory_Ended : "; the count after it isn't checked and any lines after
                    ' it are ignored.
                    If Left(wsHistory_Data(0).Trim(""""), 18) = "dtHistory_Ended : " Then
                        Exit Do
                    End If
                    ' "Access_Date","Type","Status","Access_Mode","Path"
                    dtHistory_Data_Read.Access_Date = wsHistory_Data(0).Trim("""")
                    ' dtHistory_Data_Read is reused for every line, so Ext_Entry is zeroed here;
                    ' only the extension search below sets it again.
                    dtHistory_Data_Read.Ext_Entry = 0
                    dtHistory_Data_Read.Type = wsHistory_Data(1).Trim("""")
                    dtHistory_Data_Read.Status = wsHistory_Data(2).Trim("""")
                    dtHistory_Data_Read.Access_Mode = wsHistory_Data(3).Trim("""")
                    ' Path joins every element from index 4 onward back together with commas, then
                    ' trims the outer quotes. "C:\a,b\c.txt", which Split broke into "C:\a" and
                    ' "b\c.txt", is restored whole; a line with exactly four elements gives an
                    ' empty Path.
                    dtHistory_Data_Read.Path = String.Join(",", wsHistory_Data, 4, wsHistory_Data.Length - 4).Trim("""")

                    ' Lines whose Type is neither "F" nor "P" are read but not stored, and the
                    ' loop moves on to the next line.
                    Select Case dtHistory_Data_Read.Type
                        Case "F"
                            ' Sub Folder
                            If Not System.IO.File.Exists(dtHistory_Data_Read.Path) Then
                                ' The status the log gave is kept in Status_Old before "H"
                                ' replaces it, so what the file said about a now-missing path
                                ' stays available.
                                dtHistory_Data_Read.Status_Old = dtHistory_Data_Read.Status
                                dtHistory_Data_Read.Status = "H"
                            Else
                                dtHistory_Data_Read.Status = "A"
                            End If
                            ' GetExtension returns the extension with its dot, lowercased here, so
                            ' "Setup.EXE" gives ".exe"; a name without an extension gives an empty
                            ' string.
                            dtHistory_Data_Read.File_Kaku = LCase(System.IO.Path.GetExtension(dtHistory_Data_Read.Path))
                            Select Case dtHistory_Data_Read.File_Kaku
                                ' These three extensions give ID "L"; every other file starts as
                                ' "D".
                                Case ".exe", ".lnk", ".url"
                                    dtHistory_Data_Read.ID = "L"
                                Case Else
                                    dtHistory_Data_Read.ID = "D"
                                    ' The search takes its input from dtExtension_Data_Path and
                                    ' reports through dtExtension_Data_Check and
                                    ' dtExtension_Data_Program_Entry, so the path must be set
                                    ' before the call.
                                    dtExtension_Data_Path = dtHistory_Data_Read.Path
                                    Call History_Module_Extension_Data_Search()
                                    Select Case dtExtension_Data_Check
                                        ' Only a "P" result changes the row, to ID "P" with the
                                        ' program entry in Ext_Entry; any other result leaves ID
                                        ' "D" and Ext_Entry 0.
                                        Case "P"
                                            dtHistory_Data_Read.ID = "P"
                                            dtHistory_Data_Read.Ext_Entry = dtExtension_Data_Program_Entry
                                    End Select
                            End Select
                            ' Data Set
                            dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                            ' The counter is raised before use, so the first stored row gets Entry
                            ' 1 at index 0; Entry always equals index + 1.
                            dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                            ' The display order starts as the identity mapping: view slot k holds
                            ' entry number k + 1, so rows show in file order until other code
                            ' rearranges the view.
                            dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                            dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                        Case "P"
                            ' Top Folder
                            If Not System.IO.Directory.Exists(dtHistory_Data_Read.Path) Then
                                ' Top-folder paths are tested with Directory.Exists because they
                                ' name folders; they get no extension or ID handling.
                                dtHistory_Data_Read.Status_Old = dtHistory_Data_Read.Status
                                dtHistory_Data_Read.Status = "H"
                            Else
                                dtHistory_Data_Read.Status = "A"
                            End If
                            ' Data Set
                            dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                            dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                            dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                            dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                    End Select
                    ' Checked after every line, stored or not. Because the count rises by at most
                    ' one per line, reading stops exactly when all dtHistory_Data_Max_Entry slots
                    ' are used, and the rest of the file is ignored.
                    If dtHistory_Data_Use_Entry >= dtHistory_Data_Max_Entry Then
                        Exit Do
                    End If

                Loop

            End Using

            ' Reached only after the reader closes normally, so after an exception the view count
            ' keeps its earlier value unless a retry succeeds.
            dtHistory_Data_View_Use_Entry = dtHistory_Data_Use_Entry

        Catch ex As Exception
            ' The message, mode and path are placed in shared fields before the form is shown;
            ' ShowDialog is modal, so execution waits here until the form closes.
            dcProgram_File_Error = ex.Message
            dcProgram_File_Error_Mode = "StreamReader"
            dcProgram_File_Error_Path = dcProgram_History_Master_Path
            ' Error Message Form の呼び出し
            History_Aggregate_Error_Form.ShowDialog()
            ' リソースの解放
            History_Aggregate_Error_Form.Dispose()

        End Try

        ' Only "Retry" after the dialog restarts the read; any other value ends the method with
        ' whatever rows were stored before the failure.
        If dcProgram_File_Error_Return = "Retry" Then
            GoTo READ_RETRY
        End If


    End Sub
    ''' <summary>
    ''' Reads the master log but stores only rows that fit the current view mode. Matching rows are
    ''' appended after those already counted in dtHistory_Data_Use_Entry instead of blanking the
    ''' store. It sets File_Name so "File" mode can compare names, and it makes no extension search,
    ''' so no row gets ID "P" here.
    ''' </summary>
    Public Sub History_View_Module_History_Data_Select_Master_Read()
        dcProgram_History_Master_Path = dtHistory_Folder_Read.Path
        ' The starting count is kept so a retry can rewind to it and overwrite only the rows a
        ' failed attempt appended, leaving earlier rows intact.
        Dim wsStart_Use_Entry As Integer = dtHistory_Data_Use_Entry

READ_RETRY:
        dcProgram_File_Error_Return = "Normal"
        dtHistory_Data_Use_Entry = wsStart_Use_Entry

        Try
            Dim wsHistory_Data As String()
            Dim wsSub_File_Name As String
            Dim wsSub_File_Meg As Short
            Dim wsRead_File_Meg As Short


            Using objReader As New IO.StreamReader(dcProgram_History_Master_Path, System.Text.Encoding.Default)

                Do While objReader.Peek <> -1
                    wsHistory_Data = Split(objReader.ReadLine, ",")
                    If Left(wsHistory_Data(0).Trim(""""), 18) = "dtHistory_Ended : " Then
                        Exit Do
                    End If
                    ' "Access_Date","Type","Status","Access_Mode","Path"
                    dtHistory_Data_Read.Access_Date = wsHistory_Data(0).Trim("""")
                    dtHistory_Data_Read.Ext_Entry = 0
                    dtHistory_Data_Read.Type = wsHistory_Data(1).Trim("""")
                    dtHistory_Data_Read.Status = wsHistory_Data(2).Trim("""")
                    dtHistory_Data_Read.Access_Mode = wsHistory_Data(3).Trim("""")
                    dtHistory_Data_Read.Path = String.Join(",", wsHistory_Data, 4, wsHistory_Data.Length - 4).Trim("""")
                    Select Case dtHistory_Data_Read.Type
                        Case "F"
                            ' Sub Folder
                            If Not System.IO.File.Exists(dtHistory_Data_Read.Path) Then
                                dtHistory_Data_Read.Status_Old = dtHistory_Data_Read.Status
                                dtHistory_Data_Read.Status = "H"
                            Else
                                dtHistory_Data_Read.Status = "A"
                            End If
                            ' File_Name is the last part of the path, e.g. "report.txt" from
                            ' "C:\Data\report.txt", and is what the "File" mode test compares.
                            dtHistory_Data_Read.File_Name = System.IO.Path.GetFileName(dtHistory_Data_Read.Path)
                            dtHistory_Data_Read.File_Kaku = LCase(System.IO.Path.GetExtension(dtHistory_Data_Read.Path))
                            Select Case dtHistory_Data_Read.File_Kaku
                                Case ".exe", ".lnk", ".url"
                                    dtHistory_Data_Read.ID = "L"
                                Case Else
                                    dtHistory_Data_Read.ID = "D"
                            End Select
                        Case "P"
                            ' Top Folder
                            If Not System.IO.Directory.Exists(dtHistory_Data_Read.Path) Then
                                dtHistory_Data_Read.Status_Old = dtHistory_Data_Read.Status
                                dtHistory_Data_Read.Status = "H"
                            Else
                                dtHistory_Data_Read.Status = "A"
                            End If
                    End Select
                    ' The filter is chosen by dtHistory_View_Form_Mode; with a mode other than
                    ' "Folder", "File" or "Extension", no row is stored.
                    Select Case dtHistory_View_Form_Mode
                        Case "Folder"
                            Select Case dtHistory_Data_Read.Type
                                Case "F"
                                    ' dtFolder_View_Sub_File "S" takes files at any depth below
                                    ' dtFolder_View_File_Path; any other value keeps only files
                                    ' directly inside it.
                                    Select Case dtFolder_View_Sub_File
                                        Case "S"
                                            ' The separator ("\" on Windows) is appended so that sibling folders
                                            ' sharing the prefix are left out. For folder
                                            ' "C:\Data" the first 8 characters are compared with
                                            ' "C:\Data\", so "C:\Data\a.txt" and
                                            ' "C:\Data\Sub\b.txt" match and "C:\Database\c.txt"
                                            ' does not.
                                            wsSub_File_Meg = Len(dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar)
                                            wsSub_File_Name = Left(dtHistory_Data_Read.Path, wsSub_File_Meg)
                                            If dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar = wsSub_File_Name Then
                                                dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                            End If
                                        Case Else
                                            ' GetDirectoryName gives the containing folder, so for
                                            ' "C:\Data" the file "C:\Data\a.txt" matches while
                                            ' "C:\Data\Sub\b.txt" (folder "C:\Data\Sub") does not.
                                            ' Whole strings are compared, so
                                            ' dtFolder_View_File_Path must not end with a
                                            ' separator for anything to match here.
                                            If System.IO.Path.GetDirectoryName(dtHistory_Data_Read.Path) = dtFolder_View_File_Path Then
                                                dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                            End If
                                    End Select
                                Case "P"
                                    ' A top-folder row equal to the selected folder is stored
                                    ' whatever dtFolder_View_Sub_File holds. With "S", top folders
                                    ' below it, such as "C:\Data\Sub" for "C:\Data", are stored
                                    ' too; with other values they are dropped.
                                    wsSub_File_Meg = Len(dtFolder_View_File_Path)
                                    wsRead_File_Meg = Len(dtHistory_Data_Read.Path)
                                    If wsSub_File_Meg = wsRead_File_Meg And dtFolder_View_File_Path = dtHistory_Data_Read.Path Then
                                        dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                        dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                        dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                        dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                    Else
                                        Select Case dtFolder_View_Sub_File
                                            Case "S"
                                                wsSub_File_Meg = Len(dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar)
                                                wsSub_File_Name = Left(dtHistory_Data_Read.Path, wsSub_File_Meg)
                                                If dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar = wsSub_File_Name Then
                                                    dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                    dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                    dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                                End If
                                        End Select
                                    End If
                            End Select
                        Case "File"
                            Select Case dtHistory_Data_Read.Type
                                Case "F"
                                    ' Only the file name is compared, so same-named files in
                                    ' different folders all match; top-folder rows are never
                                    ' stored in this mode.
                                    If dtHistory_View_File_Name = dtHistory_Data_Read.File_Name Then
                                        dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                        dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                        dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                        dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                    End If
                            End Select
                        Case "Extension"
                            Select Case dtHistory_Data_Read.Type
                                Case "F"
                                    ' dtHistory_Extension_Entry gives how many of the first four
                                    ' dtHistory_Extension_Data elements are in use, and any count
                                    ' outside 1 to 4 matches nothing. The stored extensions must
                                    ' be lowercase with a leading dot: ".txt" matches "Memo.TXT",
                                    ' whose File_Kaku is ".txt", but "txt" does not.
                                    Select Case dtHistory_Extension_Entry
                                        Case 1
                                            ' ファイルの拡張子が[]の時だけ探す
                                            If dtHistory_Extension_Data(0) = LCase(dtHistory_Data_Read.File_Kaku) Then
                                                ' Data Set
                                                dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                            End If
                                        ' With two extensions set, a row matches either one; cases
                                        ' 3 and 4 extend the same test to three and four
                                        ' extensions.
                                        Case 2
                                            ' ファイルの拡張子が[]の時だけ探す
                                            If dtHistory_Extension_Data(0) = LCase(dtHistory_Data_Read.File_Kaku) Or _
                                                dtHistory_Extension_Data(1) = LCase(dtHistory_Data_Read.File_Kaku) Then
                                                ' Data Set
                                                dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                            End If
                                        Case 3
                                            ' ファイルの拡張子が[]の時だけ探す
                                            If dtHistory_Extension_Data(0) = LCase(dtHistory_Data_Read.File_Kaku) Or _
                                                dtHistory_Extension_Data(1) = LCase(dtHistory_Data_Read.File_Kaku) Or _
                                                dtHistory_Extension_Data(2) = LCase(dtHistory_Data_Read.File_Kaku) Then
                                                ' Data Set
                                                dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                            End If
                                        Case 4
                                            ' ファイルの拡張子が[]の時だけ探す
                                            If dtHistory_Extension_Data(0) = LCase(dtHistory_Data_Read.File_Kaku) Or _
                                                dtHistory_Extension_Data(1) = LCase(dtHistory_Data_Read.File_Kaku) Or _
                                                dtHistory_Extension_Data(2) = LCase(dtHistory_Data_Read.File_Kaku) Or _
                                                dtHistory_Extension_Data(3) = LCase(dtHistory_Data_Read.File_Kaku) Then
                                                ' Data Set
                                                dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                            End If
                                    End Select
                            End Select
                    End Select
                    ' Same stop rule as the full read: once the store is full, the rest of the
                    ' file is ignored.
                    If dtHistory_Data_Use_Entry >= dtHistory_Data_Max_Entry Then
                        Exit Do
                    End If
                Loop

            End Using

            ' The view count includes the rows that were there before, since the new rows were
            ' appended after them.
            dtHistory_Data_View_Use_Entry = dtHistory_Data_Use_Entry

        Catch ex As Exception
            dcProgram_File_Error = ex.Message
            dcProgram_File_Error_Mode = "StreamReader"
            dcProgram_File_Error_Path = dcProgram_History_Master_Path
            ' Error Message Form の呼び出し
            History_Aggregate_Error_Form.ShowDialog()
            ' リソースの解放
            History_Aggregate_Error_Form.Dispose()

        End Try

        If dcProgram_File_Error_Return = "Retry" Then
            GoTo READ_RETRY
        End If
    End Sub
    ''' <summary>
    ''' Applies the same filtering as the master read to every registered folder log in
    ''' dtHistory_Folder order, adding all matches to the rows already read, so the caller resets
    ''' dtHistory_Data_Use_Entry before the master read. Afterwards
    ''' dcProgram_History_Master_Path holds the last folder read, and Csv_Write would write to that
    ''' file.
    ''' </summary>
    Public Sub History_View_Module_History_Data_Select_Folder_Read()
        Dim wsSub_File_Name As String
        Dim wsSub_File_Meg As Short
        Dim wsRead_File_Meg As Short

        ' Folders are read one after another, in dtHistory_Folder order, into the same store, each
        ' through its own reader.
        For dtHistory_Folder_Entry = 1 To dtHistory_Folder_Use_Entry
            dtHistory_Folder_Read = dtHistory_Folder(dtHistory_Folder_Entry - 1)
            dcProgram_History_Master_Path = dtHistory_Folder_Read.Path

' The retry label sits inside the loop, so a retry re-reads only the current folder's file;
' folders already read are not repeated.
READ_RETRY:
            ' Reset for each folder so a "Retry" from one folder can't carry over into the next.
            dcProgram_File_Error_Return = "Normal"

            Try
                Dim wsHistory_Data As String()

                Using objReader As New IO.StreamReader(dcProgram_History_Master_Path, System.Text.Encoding.Default)

                    Do While objReader.Peek <> -1
                        wsHistory_Data = Split(objReader.ReadLine, ",")
                        If Left(wsHistory_Data(0).Trim(""""), 18) = "dtHistory_Ended : " Then
                            Exit Do
                        End If
                        ' "Access_Date","Type","Status","Access_Mode","Path"
                        dtHistory_Data_Read.Access_Date = wsHistory_Data(0).Trim("""")
                        dtHistory_Data_Read.Ext_Entry = 0
                        dtHistory_Data_Read.Type = wsHistory_Data(1).Trim("""")
                        dtHistory_Data_Read.Status = wsHistory_Data(2).Trim("""")
                        dtHistory_Data_Read.Access_Mode = wsHistory_Data(3).Trim("""")
                        dtHistory_Data_Read.Path = String.Join(",", wsHistory_Data, 4, wsHistory_Data.Length - 4).Trim("""")
                        Select Case dtHistory_Data_Read.Type
                            Case "F"
                                ' Sub Folder
                                If Not System.IO.File.Exists(dtHistory_Data_Read.Path) Then
                                    dtHistory_Data_Read.Status_Old = dtHistory_Data_Read.Status
                                    dtHistory_Data_Read.Status = "H"
                                Else
                                    dtHistory_Data_Read.Status = "A"
                                End If
                                dtHistory_Data_Read.File_Name = System.IO.Path.GetFileName(dtHistory_Data_Read.Path)
                                dtHistory_Data_Read.File_Kaku = LCase(System.IO.Path.GetExtension(dtHistory_Data_Read.Path))
                                Select Case dtHistory_Data_Read.File_Kaku
                                    Case ".exe", ".lnk", ".url"
                                        dtHistory_Data_Read.ID = "L"
                                    Case Else
                                        dtHistory_Data_Read.ID = "D"
                                End Select
                            Case "P"
                                ' Top Folder
                                If Not System.IO.Directory.Exists(dtHistory_Data_Read.Path) Then
                                    dtHistory_Data_Read.Status_Old = dtHistory_Data_Read.Status
                                    dtHistory_Data_Read.Status = "H"
                                Else
                                    dtHistory_Data_Read.Status = "A"
                                End If
                                ' Top-folder rows get an empty File_Name so the name left in the
                                ' reused record by an earlier file row doesn't stay on them.
                                dtHistory_Data_Read.File_Name = ""
                        End Select
                        ' The filter below is the same as in
                        ' History_View_Module_History_Data_Select_Master_Read, applied to this
                        ' folder's rows.
                        Select Case dtHistory_View_Form_Mode
                            Case "Folder"
                                Select Case dtHistory_Data_Read.Type
                                    Case "F"
                                        Select Case dtFolder_View_Sub_File
                                            Case "S"
                                                wsSub_File_Meg = Len(dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar)
                                                wsSub_File_Name = Left(dtHistory_Data_Read.Path, wsSub_File_Meg)
                                                If dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar = wsSub_File_Name Then
                                                    dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                    dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                    dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                                End If
                                            Case Else
                                                If System.IO.Path.GetDirectoryName(dtHistory_Data_Read.Path) = dtFolder_View_File_Path Then
                                                    dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                    dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                    dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                                End If
                                        End Select
                                    Case "P"
                                        wsSub_File_Meg = Len(dtFolder_View_File_Path)
                                        wsRead_File_Meg = Len(dtHistory_Data_Read.Path)
                                        If wsSub_File_Meg = wsRead_File_Meg And dtFolder_View_File_Path = dtHistory_Data_Read.Path Then
                                            dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                            dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                            dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                            dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                        Else
                                            Select Case dtFolder_View_Sub_File
                                                Case "S"
                                                    wsSub_File_Meg = Len(dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar)
                                                    wsSub_File_Name = Left(dtHistory_Data_Read.Path, wsSub_File_Meg)
                                                    If dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar = wsSub_File_Name Then
                                                        dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                        dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                        dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                        dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                                    End If
                                            End Select
                                        End If
                                End Select
                            Case "File"
                                Select Case dtHistory_Data_Read.Type
                                    Case "F"
                                        If dtHistory_View_File_Name = dtHistory_Data_Read.File_Name Then
                                            dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                            dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                            dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                            dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                        End If
                                End Select
                            Case "Extension"
                                Select Case dtHistory_Data_Read.Type
                                    Case "F"
                                        Select Case dtHistory_Extension_Entry
                                            Case 1
                                                ' ファイルの拡張子が[]の時だけ探す
                                                If dtHistory_Extension_Data(0) = LCase(dtHistory_Data_Read.File_Kaku) Then
                                                    ' Data Set
                                                    dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                    dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                    dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                                End If
                                            Case 2
                                                ' ファイルの拡張子が[]の時だけ探す
                                                If dtHistory_Extension_Data(0) = LCase(dtHistory_Data_Read.File_Kaku) Or _
                                                    dtHistory_Extension_Data(1) = LCase(dtHistory_Data_Read.File_Kaku) Then
                                                    ' Data Set
                                                    dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                    dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                    dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                                End If
                                            Case 3
                                                ' ファイルの拡張子が[]の時だけ探す
                                                If dtHistory_Extension_Data(0) = LCase(dtHistory_Data_Read.File_Kaku) Or _
                                                    dtHistory_Extension_Data(1) = LCase(dtHistory_Data_Read.File_Kaku) Or _
                                                    dtHistory_Extension_Data(2) = LCase(dtHistory_Data_Read.File_Kaku) Then
                                                    ' Data Set
                                                    dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                    dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                    dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                                End If
                                            Case 4
                                                ' ファイルの拡張子が[]の時だけ探す
                                                If dtHistory_Extension_Data(0) = LCase(dtHistory_Data_Read.File_Kaku) Or _
                                                    dtHistory_Extension_Data(1) = LCase(dtHistory_Data_Read.File_Kaku) Or _
                                                    dtHistory_Extension_Data(2) = LCase(dtHistory_Data_Read.File_Kaku) Or _
                                                    dtHistory_Extension_Data(3) = LCase(dtHistory_Data_Read.File_Kaku) Then
                                                    ' Data Set
                                                    dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                                                    dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                                                    dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                                                    dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                                                End If
                                        End Select
                                End Select
                        End Select
                        If dtHistory_Data_Use_Entry >= dtHistory_Data_Max_Entry Then
                            Exit Do
                        End If
                    Loop

                End Using

            Catch ex As Exception
                dcProgram_File_Error = ex.Message
                dcProgram_File_Error_Mode = "StreamReader"
                dcProgram_File_Error_Path = dcProgram_History_Master_Path
                ' Error Message Form の呼び出し
                History_Aggregate_Error_Form.ShowDialog()
                ' リソースの解放
                History_Aggregate_Error_Form.Dispose()

            End Try

            If dcProgram_File_Error_Return = "Retry" Then
                GoTo READ_RETRY
            End If

            ' Updated after each folder, even one whose read failed without a retry, so the view
            ' count covers every row stored so far, including rows read before a failure.
            dtHistory_Data_View_Use_Entry = dtHistory_Data_Use_Entry

            ' Once the store is full, the remaining folders are not opened.
            If dtHistory_Data_Use_Entry >= dtHistory_Data_Max_Entry Then
                Exit For
            End If

        Next dtHistory_Folder_Entry

    End Sub
    ''' <summary>
    ''' Rewrites the file at dcProgram_History_Master_Path from the rows in display order, one line
    ''' per view slot, followed by a footer with the row count. Rows not referenced by the first
    ''' dtHistory_Data_View_Use_Entry view slots are not written.
    ''' </summary>
    Public Sub History_View_Module_dtHistory_Data_Csv_Write()
        Dim wsField As String
        ' The local array has indexes 0 to 2001, so the view count must not exceed 2002 rows.
        Dim wsHistory_Folder_Data(2001) As Dummy_History_Data

        For dtHistory_Data_View_Entry = 1 To dtHistory_Data_View_Use_Entry
            ' Each view slot holds a 1-based entry number, hence the inner - 1: with view slots
            ' {3, 1, 2}, the file gets dtHistory_Data(2), then (0), then (1).
            wsHistory_Folder_Data(dtHistory_Data_View_Entry - 1) = dtHistory_Data(dtHistory_Data_View(dtHistory_Data_View_Entry - 1) - 1)
        Next dtHistory_Data_View_Entry

WRITE_RETRY:
        dcProgram_File_Error_Return = "Normal"

        Try

            ' With append False, the file is truncated and fully rewritten; a retry starts it over
            ' from the snapshot taken above.
            Using objWriter As New IO.StreamWriter(dcProgram_History_Master_Path, False, System.Text.Encoding.Default)

                For dtHistory_Data_View_Entry = 1 To dtHistory_Data_View_Use_Entry
                    dtHistory_Data_Read = wsHistory_Folder_Data(dtHistory_Data_View_Entry - 1)
                    ' Status "D" is written out as "H"; every other status is written as held.
                    If dtHistory_Data_Read.Status = "D" Then
                        dtHistory_Data_Read.Status = "H"
                    End If
                    ' Access_Date"
                    wsField = dtHistory_Data_Read.Access_Date
                    ' EncloseDoubleQuotes only turns Nothing into an empty string, so fields are
                    ' written without quote characters; the readers' Trim("""") accepts both
                    ' quoted and unquoted fields.
                    wsField = EncloseDoubleQuotes(wsField)
                    objWriter.Write(wsField)
                    objWriter.Write(","c)
                    ' Type"
                    wsField = dtHistory_Data_Read.Type
                    wsField = EncloseDoubleQuotes(wsField)
                    objWriter.Write(wsField)
                    objWriter.Write(","c)
                    ' Status"
                    wsField = dtHistory_Data_Read.Status
                    wsField = EncloseDoubleQuotes(wsField)
                    objWriter.Write(wsField)
                    objWriter.Write(","c)
                    ' Access_Mode"
                    wsField = dtHistory_Data_Read.Access_Mode
                    wsField = EncloseDoubleQuotes(wsField)
                    objWriter.Write(wsField)
                    objWriter.Write(","c)
                    ' Path"
                    wsField = dtHistory_Data_Read.Path
                    wsField = EncloseDoubleQuotes(wsField)
                    objWriter.Write(wsField)
                    ' Path is written last so any commas in it fall into the elements the readers
                    ' rejoin from index 4; a comma in an earlier field would shift the columns
                    ' when the file is read back.
                    objWriter.Write(vbCrLf)
                Next dtHistory_Data_View_Entry

                ' ヘッダコピー
                wsField = "dtHistory_Ended : " & dtHistory_Data_View_Use_Entry
                ' The footer carries the number of rows written, e.g. "dtHistory_Ended : 3" after
                ' three rows, and readers stop when they reach its 18-character prefix.
                wsField = EncloseDoubleQuotes(wsField)
                objWriter.Write(wsField)
                objWriter.Write(vbCrLf)

            End Using

        Catch ex As Exception
            dcProgram_File_Error = ex.Message
            dcProgram_File_Error_Mode = "StreamWriter"
            dcProgram_File_Error_Path = dcProgram_History_Master_Path
            ' Error Message Form の呼び出し
            History_Aggregate_Error_Form.ShowDialog()
            ' リソースの解放
            History_Aggregate_Error_Form.Dispose()
        End Try

        ' Only "Retry" after the dialog rewrites the file; otherwise it stays as the failed
        ' attempt left it, which may be only part of the rows.
        If dcProgram_File_Error_Return = "Retry" Then
            GoTo WRITE_RETRY
        End If
    End Sub
    ''' <summary>
    ''' Returns the given string, or an empty string when it is Nothing; the result is never
    ''' Nothing.
    ''' </summary>
    Private Function EncloseDoubleQuotes(ByVal wsfield As String) As String
        EncloseDoubleQuotes = If(wsfield, "")
        If EncloseDoubleQuotes Is Nothing Then
            EncloseDoubleQuotes = ""
        End If
        Exit Function

    End Function
    ''' <summary>
    ''' Saves every stored row to a dated temporary file in dcProgram_Temp_File_Dir and records that
    ''' file's path for History_Menu_Module_Data_Csv_Temp_Read. Rows are saved in storage order
    ''' rather than view order. Earlier temporary files are deleted first, so after a successful
    ''' save only the new one matches the pattern.
    ''' </summary>
    Public Sub History_Menu_Module_Data_Csv_Temp_Save()
        Dim wsField As String
        Dim wsNow As String

        ' Every file matching the pattern is removed before the new name is chosen, including one
        ' saved on an earlier day.
        For Each File As String In IO.Directory.GetFiles(dcProgram_Temp_File_Dir, "History_View_Temp_*.Temp_Master")
            My.Computer.FileSystem.DeleteFile(File)
        Next

        ' The file name carries today's date as eight digits, year, month and day, so saves on the
        ' same day reuse one name.
        wsNow = Format(Now, "yyyyMMdd")

        ' The path goes into a shared field because Temp_Read opens exactly this file.
        dcProgram_Temp_Save_File_Path = dcProgram_Temp_File_Dir & "\History_View_Temp_" & wsNow & ".Temp_Master"

WRITE_RETRY:
        dcProgram_File_Error_Return = "Normal"

        Try

            Using objWriter As New IO.StreamWriter(dcProgram_Temp_Save_File_Path, False, System.Text.Encoding.Default)

                ' The loop runs to dtHistory_Data_Use_Entry, not the view count, so every stored
                ' row is saved even when the view shows fewer rows or shows them in another order.
                For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry
                    dtHistory_Data_Read = dtHistory_Data(dtHistory_Data_Entry - 1)
                    If dtHistory_Data_Read.Status = "D" Then
                        dtHistory_Data_Read.Status = "H"
                    End If
                    ' Access_Date"
                    wsField = dtHistory_Data_Read.Access_Date
                    wsField = EncloseDoubleQuotes(wsField)
                    objWriter.Write(wsField)
                    objWriter.Write(","c)
                    ' Type"
                    wsField = dtHistory_Data_Read.Type
                    wsField = EncloseDoubleQuotes(wsField)
                    objWriter.Write(wsField)
                    objWriter.Write(","c)
                    ' Status"
                    wsField = dtHistory_Data_Read.Status
                    wsField = EncloseDoubleQuotes(wsField)
                    objWriter.Write(wsField)
                    objWriter.Write(","c)
                    ' Access_Mode"
                    wsField = dtHistory_Data_Read.Access_Mode
                    wsField = EncloseDoubleQuotes(wsField)
                    objWriter.Write(wsField)
                    objWriter.Write(","c)
                    ' Path"
                    wsField = dtHistory_Data_Read.Path
                    wsField = EncloseDoubleQuotes(wsField)
                    objWriter.Write(wsField)
                    objWriter.Write(vbCrLf)
                Next dtHistory_Data_Entry

                ' ヘッダコピー
                wsField = "dtHistory_Ended : " & dtHistory_Data_Use_Entry
                ' The footer count is the stored-row count, matching the number of lines written
                ' above.
                wsField = EncloseDoubleQuotes(wsField)
                objWriter.Write(wsField)
                objWriter.Write(vbCrLf)

            End Using

        Catch ex As Exception
            dcProgram_File_Error = ex.Message
            dcProgram_File_Error_Mode = "StreamWriter"
            ' The path reported on failure is the temporary file, not the master log.
            dcProgram_File_Error_Path = dcProgram_Temp_Save_File_Path
            ' Error Message Form の呼び出し
            History_Aggregate_Error_Form.ShowDialog()
            ' リソースの解放
            History_Aggregate_Error_Form.Dispose()
        End Try

        If dcProgram_File_Error_Return = "Retry" Then
            GoTo WRITE_RETRY
        End If

    End Sub
    ''' <summary>
    ''' Replaces the whole store with the rows saved by Temp_Save, reading the file named in
    ''' dcProgram_Temp_Save_File_Path, which in this module only Temp_Save sets. Rows are renumbered
    ''' from 1 in file order and the view is reset to that order; with no extension search, file
    ''' rows get only ID "L" or "D".
    ''' </summary>
    Public Sub History_Menu_Module_Data_Csv_Temp_Read()
READ_RETRY:
        dcProgram_File_Error_Return = "Normal"

        Try
            Dim wsHistory_Data As String()

            ' データ初期化
            dtHistory_Data_Use_Entry = 0
            ' The initialization sits after the retry label and inside the Try, so each attempt
            ' starts from an empty store and clears any rows from a failed attempt.
            Call History_View_Module_History_Data_Initilaize()

            ' This loop has no stop at dtHistory_Data_Max_Entry; it depends on the file holding no
            ' more rows than Temp_Save wrote from the store.
            Using objReader As New IO.StreamReader(dcProgram_Temp_Save_File_Path, System.Text.Encoding.Default)

                Do While objReader.Peek <> -1
                    wsHistory_Data = Split(objReader.ReadLine, ",")
                    If Left(wsHistory_Data(0).Trim(""""), 18) = "dtHistory_Ended : " Then
                        Exit Do
                    End If
                    ' "Access_Date","Type","Status","Access_Mode","Path"
                    dtHistory_Data_Read.Access_Date = wsHistory_Data(0).Trim("""")
                    dtHistory_Data_Read.Ext_Entry = 0
                    dtHistory_Data_Read.Type = wsHistory_Data(1).Trim("""")
                    dtHistory_Data_Read.Status = wsHistory_Data(2).Trim("""")
                    dtHistory_Data_Read.Access_Mode = wsHistory_Data(3).Trim("""")
                    dtHistory_Data_Read.Path = String.Join(",", wsHistory_Data, 4, wsHistory_Data.Length - 4).Trim("""")
                    Select Case dtHistory_Data_Read.Type
                        Case "F"
                            ' Sub Folder
                            If Not System.IO.File.Exists(dtHistory_Data_Read.Path) Then
                                dtHistory_Data_Read.Status_Old = dtHistory_Data_Read.Status
                                dtHistory_Data_Read.Status = "H"
                            Else
                                dtHistory_Data_Read.Status = "A"
                            End If
                            dtHistory_Data_Read.File_Kaku = LCase(System.IO.Path.GetExtension(dtHistory_Data_Read.Path))
                            Select Case dtHistory_Data_Read.File_Kaku
                                Case ".exe", ".lnk", ".url"
                                    dtHistory_Data_Read.ID = "L"
                                Case Else
                                    dtHistory_Data_Read.ID = "D"
                            End Select
                            ' Data Set
                            dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                            dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                            dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                            dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                        Case "P"
                            ' Top Folder
                            If Not System.IO.Directory.Exists(dtHistory_Data_Read.Path) Then
                                dtHistory_Data_Read.Status_Old = dtHistory_Data_Read.Status
                                dtHistory_Data_Read.Status = "H"
                            Else
                                dtHistory_Data_Read.Status = "A"
                            End If
                            ' Data Set
                            dtHistory_Data_Use_Entry = dtHistory_Data_Use_Entry + 1
                            dtHistory_Data_Read.Entry = dtHistory_Data_Use_Entry
                            dtHistory_Data_View(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Use_Entry
                            dtHistory_Data(dtHistory_Data_Use_Entry - 1) = dtHistory_Data_Read
                    End Select
                Loop

            End Using

            dtHistory_Data_View_Use_Entry = dtHistory_Data_Use_Entry
            ' dtHistory_View_Form_View_Entry gets the same row count; in this module it is set
            ' only here.
            dtHistory_View_Form_View_Entry = dtHistory_Data_View_Use_Entry

        Catch ex As Exception
            dcProgram_File_Error = ex.Message
            dcProgram_File_Error_Mode = "StreamReader"
            dcProgram_File_Error_Path = dcProgram_Temp_Save_File_Path
            ' Error Message Form の呼び出し
            History_Aggregate_Error_Form.ShowDialog()
            ' リソースの解放
            History_Aggregate_Error_Form.Dispose()

        End Try

        If dcProgram_File_Error_Return = "Retry" Then
            GoTo READ_RETRY
        End If

    End Sub
    ''' <summary>
    ''' Keeps one backup of the file at dtHistory_View_Form_Path by renaming it to the same path
    ''' with "_Back" appended, so History.csv becomes History.csv_Back. Afterwards the original path
    ''' is gone until something writes it again. There is no Try here, so a missing source file or a
    ''' failed move raises an exception to the caller.
    ''' </summary>
    Public Sub History_View_Module_dtHistory_Data_Csv_Back_UP()
        Dim wsSave_Path As String

        wsSave_Path = dtHistory_View_Form_Path & "_Back"

        ' MoveFile without its overwrite argument fails when the target exists, so the older
        ' backup is deleted first; only the latest backup is kept.
        If System.IO.File.Exists(wsSave_Path) Then
            ' 上書き保存
            My.Computer.FileSystem.DeleteFile(wsSave_Path)
        End If
        ' バックアップ
        My.Computer.FileSystem.MoveFile(dtHistory_View_Form_Path, wsSave_Path)

        Exit Sub

    End Sub

End Module
