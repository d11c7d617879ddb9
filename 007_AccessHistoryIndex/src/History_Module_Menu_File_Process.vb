Module History_Module_Menu_File_Process
    '
    Public Sub History_Module_dtHistory_Data_Initilaize()
        '
        History_Module_Table.dtHistory_Data_Init.Entry = 0
        ' Sets the template that fills every slot: the counters start at 0, the text and character
        ' fields start empty, and Status_Old starts at N.
        History_Module_Table.dtHistory_Data_Init.Top = 0
        ' Top and Height are not assigned anywhere else in this module, and neither are
        ' Index_Type, Button, Image_ID or Image_Number. The readers fill in the date, type,
        ' status, access mode and path of each entry, and for file rows also the extension and ID.
        History_Module_Table.dtHistory_Data_Init.Height = 0
        '
        History_Module_Table.dtHistory_Data_Init.Ext_Entry = 0
        ' Assigning Nothing gives each field its type's default value. For a value type such as
        ' Char or Date that default is a real value, not a null, so later comparisons against
        ' these fields never meet a missing value.
        History_Module_Table.dtHistory_Data_Init.Index_Type = Nothing
        '
        History_Module_Table.dtHistory_Data_Init.Access_Date = Nothing
        '
        History_Module_Table.dtHistory_Data_Init.Type = Nothing
        ' ID is given L or D only for file rows, and only when a reader processes them; this
        ' template value stays in any slot no reader has filled.
        History_Module_Table.dtHistory_Data_Init.ID = Nothing
        ' Status is always replaced on load by A or H, depending on whether the path exists at
        ' that moment, so this starting value matters only for slots the readers never fill.
        History_Module_Table.dtHistory_Data_Init.Status = Nothing
        ' Status_Old is written in only two places: by the readers when a path is missing, where
        ' it takes the saved status, and by History_Menu_Module_History_Master_Hold_Delete, where
        ' it becomes H.
        History_Module_Table.dtHistory_Data_Init.Status_Old = "N"c
        ' Access_Mode comes back from field 3 of each row as plain text and is never checked or
        ' converted in this module.
        History_Module_Table.dtHistory_Data_Init.Access_Mode = Nothing
        ' Path is the field the readers test with File.Exists or Directory.Exists, and it is also
        ' the field the Folder filter compares.
        History_Module_Table.dtHistory_Data_Init.Path = Nothing
        ' File_Name is filled only by the two filtered readers, through Path.GetFileName. The
        ' plain readers leave it alone.
        History_Module_Table.dtHistory_Data_Init.File_Name = Nothing
        ' File_Kaku holds the lower-cased extension of a file row, with its leading dot. It
        ' decides the L or D ID and is also what the Extension filter compares.
        History_Module_Table.dtHistory_Data_Init.File_Kaku = Nothing
        History_Module_Table.dtHistory_Data_Init.Button = Nothing
        '
        History_Module_Table.dtHistory_Data_Init.Image_ID = Nothing
        History_Module_Table.dtHistory_Data_Init.Image_Number = 0
        '
        For History_Module_Table.dtHistory_Data_Entry = 1 To History_Module_Table.dtHistory_Data_Max_Entry
            ' Entry runs from 1 to dtHistory_Data_Max_Entry and the slot is Entry - 1, the same
            ' count-to-slot rule every loop here uses. dtHistory_Data must hold at least
            ' dtHistory_Data_Max_Entry slots. Resetting every slot means entries from a longer
            ' earlier list cannot reappear.
            History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Entry - 1) = History_Module_Table.dtHistory_Data_Init
        Next
    End Sub
    '
    Public Sub History_Module_Menu_History_Data_Read()
        '
        History_Module_Table.dcProgram_History_Master_Path = History_Module_Table.dtHistory_Folder_Read.Path
        '
        History_Module_Table.dtHistory_Data_Use_Entry = 0
        '
        History_Module_dtHistory_Data_Initilaize()
        '
        Call History_Menu_Module_dtHistory_Data_Csv_Read()
        '
    End Sub
    '
    Private Sub History_Menu_Module_dtHistory_Data_Csv_Read()
        '
        Dim Wsfield() As String
        '
READ_RETRY:
        '
        History_Module_Table.dcProgram_File_Error_Return = "Normal"
        '
        Try
            ' Loads every F and P row of the file named by dcProgram_History_Master_Path into
            ' dtHistory_Data, starting from an empty table on each attempt. Rows of any
            ' other type are read but not kept. A row with fewer than five fields ends the pass
            ' through the error handler, and the rows stored before it stay in the table.
            History_Module_Table.dtHistory_Data_Use_Entry = 0
            '
            History_Module_dtHistory_Data_Initilaize()
            '
            Using Read_File As New System.IO.StreamReader(History_Module_Table.dcProgram_History_Master_Path, System.Text.Encoding.Default)
                '
                Do While Read_File.Peek <> -1
                    '
                    Wsfield = Split(Read_File.ReadLine(), ",")
                    '
                    If Left(Wsfield(0).Trim(""""c), 18) = "dtHistory_Ended : " Then
                    Else
                        '
                        '   Item Move
                        '
                        History_Module_Table.dtHistory_Data_Read.Access_Date = CDate(Wsfield(0).Trim(""""c))
                        ' The date in field 0 must parse with CDate under the current culture. A
                        ' text that does not parse ends the pass through the error handler.
                        History_Module_Table.dtHistory_Data_Read.Ext_Entry = 0
                        ' CChar keeps only the first character of the trimmed field, so a type
                        ' written as File would read as F. A blank line in the file has a single
                        ' empty field 0, which CDate above cannot parse, so such a line ends the
                        ' pass through the error handler.
                        History_Module_Table.dtHistory_Data_Read.Type = CChar(Wsfield(1).Trim(""""c))
                        ' The saved status is read here only so that it can be moved to Status_Old
                        ' when the path turns out to be missing. Either way it is overwritten
                        ' below with A or H.
                        History_Module_Table.dtHistory_Data_Read.Status = CChar(Wsfield(2).Trim(""""c))
                        ' The access mode is kept as text with no conversion, so whatever the
                        ' writer produced comes back unchanged after the quote trim.
                        History_Module_Table.dtHistory_Data_Read.Access_Mode = Wsfield(3).Trim(""""c)
                        ' Surrounding double quotes are trimmed from each field, so a field reads
                        ' the same whether or not it was written quoted.
                        History_Module_Table.dtHistory_Data_Read.Path = String.Join(",", Wsfield, 4, Wsfield.Length - 4).Trim(""""c)
                        '
                        Select Case History_Module_Table.dtHistory_Data_Read.Type
                            ' F rows are checked with File.Exists and P rows with
                            ' Directory.Exists. Only these two branches store an entry.
                            Case "F"c
                                '
                                If Not System.IO.File.Exists(History_Module_Table.dtHistory_Data_Read.Path) Then
                                    '
                                    ' File not Exists
                                    '
                                    History_Module_Table.dtHistory_Data_Read.Status_Old = History_Module_Table.dtHistory_Data_Read.Status
                                    ' Whatever status was saved, a missing path moves it to
                                    ' Status_Old and the entry becomes H. A path that exists
                                    ' always comes back as A, so an H saved earlier clears itself
                                    ' once the file or folder reappears.
                                    History_Module_Table.dtHistory_Data_Read.Status = "H"c
                                    '
                                Else
                                    '
                                    History_Module_Table.dtHistory_Data_Read.Status = "A"c
                                    '
                                End If
                                '
                                History_Module_Table.dtHistory_Data_Read.File_Kaku = LCase(IO.Path.GetExtension(History_Module_Table.dtHistory_Data_Read.Path))
                                '
                                Select Case History_Module_Table.dtHistory_Data_Read.File_Kaku
                                    ' The extension is lower-cased first, so .EXE, .Lnk and .url
                                    ' all get ID L. Every other extension gets D, including a path
                                    ' with no extension, for which GetExtension returns an empty
                                    ' string.
                                    Case ".exe", ".lnk", ".url"
                                        '
                                        History_Module_Table.dtHistory_Data_Read.ID = "L"c
                                        '
                                    Case Else
                                        '
                                        History_Module_Table.dtHistory_Data_Read.ID = "D"c
                                        '
                                End Select
                                '
                                History_Module_Table.dtHistory_Data_Use_Entry += 1
                                '
                                History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                '
                                History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                '
                            Case "P"c
                                '
                                If Not System.IO.Directory.Exists(History_Module_Table.dtHistory_Data_Read.Path) Then
                                    '
                                    ' Folder not Exists
                                    '
                                    History_Module_Table.dtHistory_Data_Read.Status_Old = History_Module_Table.dtHistory_Data_Read.Status
                                    ' As in the file branch, a missing folder moves the saved
                                    ' status into Status_Old before it becomes H. This branch sets
                                    ' neither File_Kaku nor ID, and it keeps the row whether or
                                    ' not the folder exists.
                                    History_Module_Table.dtHistory_Data_Read.Status = "H"c
                                    '
                                Else
                                    '
                                    History_Module_Table.dtHistory_Data_Read.Status = "A"c
                                    '
                                End If
                                '
                                History_Module_Table.dtHistory_Data_Use_Entry += 1
                                '
                                History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                '
                                History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                '
                        End Select
                        '
                    End If
                    '
                Loop
                '
            End Using
            '
        Catch ex As Exception
            '
            History_Module_Table.dcProgram_File_Error = ex.Message
            ' The message, the operation and the path are left in shared fields for
            ' History_File_Error_Form to show.
            History_Module_Table.dcProgram_File_Error_Mode = "StreamReader"
            ' Every exception raised in the Try lands here, not only failures to open or read the
            ' file. That includes a date CDate cannot parse, a short row indexed past the end of
            ' Wsfield, and a store into a slot beyond the size of dtHistory_Data.
            History_Module_Table.dcProgram_File_Error_Path = History_Module_Table.dcProgram_History_Master_Path
            '
            History_File_Error_Form.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            History_File_Error_Form.Dispose()
            '
        End Try
        '
        If History_Module_Table.dcProgram_File_Error_Return = "Retry" Then
            ' Error_Return is set back to Normal at the top of each attempt, so only a Retry
            ' chosen after this failure loops back. The file is then read again from its first
            ' line.
            GoTo READ_RETRY
        End If
        '
        Exit Sub
        '
    End Sub
    '
    Public Sub History_Module_History_Data_Select_Master_Read()
        '
        Dim Wsfield() As String
        ' Reads one history file and keeps only the rows that pass the filter chosen by
        ' dtHistory_Menu_Form_Type: Folder, File or Extension. Any other value keeps nothing. Kept
        ' rows are appended after the current dtHistory_Data_Use_Entry, which this method does not
        ' clear, so the caller sets both the count and the table first.
        Dim Wssave_dir As String
        ' Wsentry1 and Wsentry2 hold text lengths for the prefix tests. As Short they can hold at
        ' most 32767, and a longer length would raise an overflow that the Catch below handles
        ' like any other failure.
        Dim Wsentry1 As Short
        Dim Wsentry2 As Short
        '
        History_Module_Table.dcProgram_History_Master_Path = History_Module_Table.dtHistory_Folder_Read.Path
        '
READ_RETRY:
        '
        History_Module_Table.dcProgram_File_Error_Return = "Normal"
        '
        Try
            ' The file opened here is dtHistory_Folder_Read.Path, copied into
            ' dcProgram_History_Master_Path above. The caller must therefore pick the folder entry
            ' before calling, and the error form reports that same path.
            Using Read_File As New System.IO.StreamReader(History_Module_Table.dcProgram_History_Master_Path, System.Text.Encoding.Default)
                '
                Do While Read_File.Peek <> -1
                    '
                    Wsfield = Split(Read_File.ReadLine(), ",")
                    '
                    If Left(Wsfield(0).Trim(""""c), 18) = "dtHistory_Ended : " Then
                        ' Continue Do skips the trailer line before any parsing, so the count in
                        ' it is never passed to CDate.
                        Continue Do
                    End If
                    '
                    '   Item Move
                    '
                    History_Module_Table.dtHistory_Data_Read.Access_Date = CDate(Wsfield(0).Trim(""""c))
                    ' Ext_Entry is put back to 0 for every row, whatever value the working record
                    ' held before.
                    History_Module_Table.dtHistory_Data_Read.Ext_Entry = 0
                    ' Only the first character of the type field counts; rows whose first
                    ' character is neither F nor P pass both Select blocks without being stored.
                    History_Module_Table.dtHistory_Data_Read.Type = CChar(Wsfield(1).Trim(""""c))
                    History_Module_Table.dtHistory_Data_Read.Status = CChar(Wsfield(2).Trim(""""c))
                    History_Module_Table.dtHistory_Data_Read.Access_Mode = Wsfield(3).Trim(""""c)
                    ' Fields from index 4 onward are joined back with commas before the outer
                    ' quotes are trimmed, so a comma inside the path survives the split. For
                    ' example, a row whose fields 4 and 5 are C:\a and b.txt gives the path
                    ' C:\a,b.txt. A comma in any earlier field would shift every later field
                    ' instead.
                    History_Module_Table.dtHistory_Data_Read.Path = String.Join(",", Wsfield, 4, Wsfield.Length - 4).Trim(""""c)
                    '
                    Select Case History_Module_Table.dtHistory_Data_Read.Type
                        ' Unlike History_Menu_Module_dtHistory_Data_Csv_Read, this branch also
                        ' fills File_Name, which the File filter below compares. Nothing is stored
                        ' in this block; storing happens only once a filter accepts the row.
                        Case "F"c
                            '
                            If Not System.IO.File.Exists(History_Module_Table.dtHistory_Data_Read.Path) Then
                                '
                                ' File not Exists
                                '
                                History_Module_Table.dtHistory_Data_Read.Status_Old = History_Module_Table.dtHistory_Data_Read.Status
                                ' A missing file is still offered to the filters below. The H
                                ' status marks it but does not exclude it.
                                History_Module_Table.dtHistory_Data_Read.Status = "H"c
                                '
                            Else
                                '
                                History_Module_Table.dtHistory_Data_Read.Status = "A"c
                                '
                            End If
                            '
                            History_Module_Table.dtHistory_Data_Read.File_Name = System.IO.Path.GetFileName(History_Module_Table.dtHistory_Data_Read.Path)
                            '
                            History_Module_Table.dtHistory_Data_Read.File_Kaku = LCase(IO.Path.GetExtension(History_Module_Table.dtHistory_Data_Read.Path))
                            '
                            Select Case History_Module_Table.dtHistory_Data_Read.File_Kaku
                                ' For example, Setup.EXE arrives here as .exe and gets L, while
                                ' notes.txt arrives as .txt and gets D.
                                Case ".exe", ".lnk", ".url"
                                    '
                                    History_Module_Table.dtHistory_Data_Read.ID = "L"c
                                    '
                                Case Else
                                    '
                                    History_Module_Table.dtHistory_Data_Read.ID = "D"c
                                    '
                            End Select
                            '
                        Case "P"c
                            '
                            If Not System.IO.Directory.Exists(History_Module_Table.dtHistory_Data_Read.Path) Then
                                '
                                ' Folder not Exists
                                '
                                History_Module_Table.dtHistory_Data_Read.Status_Old = History_Module_Table.dtHistory_Data_Read.Status
                                ' A missing folder can still be kept by the Folder filter; it is
                                ' only marked H.
                                History_Module_Table.dtHistory_Data_Read.Status = "H"c
                                '
                            Else
                                '
                                History_Module_Table.dtHistory_Data_Read.Status = "A"c
                                '
                            End If
                            '
                    End Select
                    '
                    Select Case History_Module_Table.dtHistory_Menu_Form_Type
                        ' Only the Folder filter keeps P rows. The File and Extension filters keep
                        ' F rows only.
                        Case "Folder"
                            '
                            Select Case History_Module_Table.dtHistory_Data_Read.Type
                                ' Under the Folder filter, a file row is kept when it lies under
                                ' dtHistory_Menu_Form_Path. dtHistory_Menu_Form_Sub_File decides
                                ' whether only the folder itself counts or also the folders below
                                ' it. That path is compared exactly as given, so it must not end
                                ' with a separator, because one is appended here and
                                ' GetDirectoryName returns none.
                                Case "F"c
                                    '
                                    Select Case History_Module_Table.dtHistory_Menu_Form_Sub_File
                                        ' S widens the match to files at any depth under the
                                        ' folder. The added backslash stops a sibling folder that
                                        ' shares the prefix from matching: for folder C:\Data,
                                        ' C:\Data\a\b.txt matches but C:\Data2\b.txt does not.
                                        Case "S"c
                                            '
                                            Wsentry1 = Len(History_Module_Table.dtHistory_Menu_Form_Path & IO.Path.DirectorySeparatorChar)
                                            '
                                            Wssave_dir = Left(History_Module_Table.dtHistory_Data_Read.Path, Wsentry1)
                                            '
                                            If History_Module_Table.dtHistory_Menu_Form_Path & IO.Path.DirectorySeparatorChar <> Wssave_dir Then
                                                ' Continue Do goes straight to the next line, so
                                                ' only rows that pass reach the three storing steps.
                                                ' If the path is shorter than the prefix, Left
                                                ' returns the whole path, which cannot equal the
                                                ' longer prefix, so the row is skipped.
                                                Continue Do
                                            End If
                                            '
                                            History_Module_Table.dtHistory_Data_Use_Entry += 1
                                            '
                                            History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                            '
                                            History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                            '
                                        Case Else
                                            '
                                            If System.IO.Path.GetDirectoryName(History_Module_Table.dtHistory_Data_Read.Path) <> History_Module_Table.dtHistory_Menu_Form_Path Then
                                                ' Without S, only the file's immediate parent folder
                                                ' counts, compared as text: for folder C:\Data,
                                                ' C:\Data\b.txt is kept but C:\Data\a\b.txt is not.
                                                Continue Do
                                            End If
                                            '
                                            History_Module_Table.dtHistory_Data_Use_Entry += 1
                                            '
                                            History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                            '
                                            History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                            '
                                    End Select
                                    '
                                Case "P"c
                                    '
                                    Wsentry1 = Len(History_Module_Table.dtHistory_Menu_Form_Path)
                                    ' A folder row that names the chosen folder itself is always
                                    ' kept. With S, its subfolders are also kept through the
                                    ' prefix test below; without S, no other folder row is kept.
                                    Wsentry2 = Len(History_Module_Table.dtHistory_Data_Read.Path)
                                    '
                                    If Wsentry1 = Wsentry2 And History_Module_Table.dtHistory_Menu_Form_Path = History_Module_Table.dtHistory_Data_Read.Path Then
                                        '
                                        History_Module_Table.dtHistory_Data_Use_Entry += 1
                                        '
                                        History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                        '
                                        History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                        '
                                        Continue Do
                                        '
                                    End If
                                    '
                                    Select Case History_Module_Table.dtHistory_Menu_Form_Sub_File
                                        ' With S, a folder row below the chosen folder is kept at
                                        ' any depth, using the same separator-terminated prefix as
                                        ' for file rows. For the folder C:\Data, a row for
                                        ' C:\Data\a\b is kept, while a row for C:\Data2 is not.
                                        Case "S"c
                                            '
                                            Wsentry1 = Len(History_Module_Table.dtHistory_Menu_Form_Path & IO.Path.DirectorySeparatorChar)
                                            '
                                            Wssave_dir = Left(History_Module_Table.dtHistory_Data_Read.Path, Wsentry1)
                                            '
                                            If History_Module_Table.dtHistory_Menu_Form_Path & IO.Path.DirectorySeparatorChar <> Wssave_dir Then
                                                ' A folder row outside the prefix is skipped here.
                                                ' The exact match of the chosen folder was already
                                                ' stored above.
                                                Continue Do
                                            End If
                                            '
                                            History_Module_Table.dtHistory_Data_Use_Entry += 1
                                            '
                                            History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                            '
                                            History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                            '
                                        Case Else
                                            '
                                    End Select
                                    '
                            End Select
                            '
                        Case "File"
                            '
                            Select Case History_Module_Table.dtHistory_Data_Read.Type
                                ' Only the name part is compared, so a file of the same name in
                                ' any folder is kept.
                                Case "F"c
                                    '
                                    If History_Module_Table.dtHistory_Menu_Form_File = History_Module_Table.dtHistory_Data_Read.File_Name Then
                                        '
                                        History_Module_Table.dtHistory_Data_Use_Entry += 1
                                        '
                                        History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                        '
                                        History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                        '
                                    End If
                                    '
                                Case "P"c
                                    '
                            End Select
                            '
                        Case "Extension"
                            '
                            Select Case History_Module_Table.dtHistory_Data_Read.Type
                                ' Under the Extension filter only file rows are tested; folder
                                ' rows fall into the empty P branch and are never kept.
                                Case "F"c
                                    '
                                    Select Case History_Module_Table.dtHistory_Extension_Entry
                                        ' dtHistory_Extension_Entry gives how many slots of
                                        ' dtHistory_Extension_Data are in use, from 1 to 4; any
                                        ' other count keeps no file rows. The stored extensions
                                        ' must be lower case with the leading dot, as GetExtension
                                        ' returns them. For example, report.PDF is compared as
                                        ' .pdf.
                                        Case 1
                                            '
                                            If History_Module_Table.dtHistory_Extension_Data(0) <> LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Then
                                                ' Case 1 tests for a mismatch and skips the row with
                                                ' Continue Do, while cases 2 to 4 test for a match
                                                ' and store inside the If. Both forms keep exactly
                                                ' the rows whose extension equals one of the listed
                                                ' slots.
                                                Continue Do
                                            End If
                                            '
                                            History_Module_Table.dtHistory_Data_Use_Entry += 1
                                            '
                                            History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                            '
                                            History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                            '
                                        Case 2
                                            '
                                            If History_Module_Table.dtHistory_Extension_Data(0) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Or
                                           History_Module_Table.dtHistory_Extension_Data(1) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Then
                                                '
                                                History_Module_Table.dtHistory_Data_Use_Entry += 1
                                                '
                                                History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                                '
                                                History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                                '
                                            End If
                                            '
                                        Case 3
                                            '
                                            If History_Module_Table.dtHistory_Extension_Data(0) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Or
                                           History_Module_Table.dtHistory_Extension_Data(1) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Or
                                           History_Module_Table.dtHistory_Extension_Data(2) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Then
                                                '
                                                History_Module_Table.dtHistory_Data_Use_Entry += 1
                                                '
                                                History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                                '
                                                History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                                '
                                            End If
                                            '
                                        Case 4
                                            '
                                            If History_Module_Table.dtHistory_Extension_Data(0) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Or
                                           History_Module_Table.dtHistory_Extension_Data(1) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Or
                                           History_Module_Table.dtHistory_Extension_Data(2) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Or
                                           History_Module_Table.dtHistory_Extension_Data(3) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Then
                                                '
                                                History_Module_Table.dtHistory_Data_Use_Entry += 1
                                                '
                                                History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                                '
                                                History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                                '
                                            End If
                                            '
                                        Case Else
                                            '
                                    End Select
                                    '
                                Case "P"c
                                    '
                            End Select
                            '
                        Case Else
                            '
                    End Select
                    '
                Loop
                '
            End Using
            '
        Catch ex As Exception
            '
            History_Module_Table.dcProgram_File_Error = ex.Message
            ' StreamReader as the operation name tells the error form that a read failed rather
            ' than a write.
            History_Module_Table.dcProgram_File_Error_Mode = "StreamReader"
            ' In this method the path reported is the master path taken from
            ' dtHistory_Folder_Read, which is the single file being filtered.
            History_Module_Table.dcProgram_File_Error_Path = History_Module_Table.dcProgram_History_Master_Path
            '
            History_File_Error_Form.ShowDialog()
            History_File_Error_Form.Dispose()
            '
        End Try
        '
        If History_Module_Table.dcProgram_File_Error_Return = "Retry" Then
            ' Only the Retry answer loops back. Any other answer ends the method, and the rows
            ' already appended stay in the table.
            GoTo READ_RETRY
        End If
        '
        Exit Sub
        '
    End Sub
    '
    Public Sub History_Module_History_Data_Select_Sum_Master_Read()
        '
        Dim Wsfield() As String
        ' Applies the same filters to every history file in dtHistory_Folder, slots 0 to
        ' dtHistory_Folder_Use_Entry - 1, and appends all matches to one table. Folder rows get an
        ' empty File_Name, so the File filter never matches them.
        Dim Wssave_dir As String
        ' Wsentry1 and Wsentry2 again hold the lengths used by the folder tests, with the same
        ' Short range as in the single-file reader.
        Dim Wsentry1 As Short
        Dim Wsentry2 As Short
        '
        For History_Module_Table.dtHistory_Folder_Entry = 1 To History_Module_Table.dtHistory_Folder_Use_Entry
            '
            History_Module_Table.dtHistory_Folder_Read = History_Module_Table.dtHistory_Folder(History_Module_Table.dtHistory_Folder_Entry - 1)
            '
            History_Module_Table.dcProgram_History_Master_Path = History_Module_Table.dtHistory_Folder_Read.Path
            '
READ_RETRY:
            '
            History_Module_Table.dcProgram_File_Error_Return = "Normal"
            '
            Try
                ' Reading stops once the table holds dtHistory_Data_Max_Entry entries. The check
                ' runs after every line and again after every file, so with a limit of 500 the
                ' 500th kept row ends the whole pass and later files are not opened.
                Using Read_File As New System.IO.StreamReader(History_Module_Table.dcProgram_History_Master_Path, System.Text.Encoding.Default)
                    '
                    Do While Read_File.Peek <> -1
                        '
                        Wsfield = Split(Read_File.ReadLine(), ",")
                        '
                        If Left(Wsfield(0).Trim(""""c), 18) <> "dtHistory_Ended : " Then
                            '
                            '   Item Move
                            '
                            History_Module_Table.dtHistory_Data_Read.Access_Date = CDate(Wsfield(0).Trim(""""c))
                            History_Module_Table.dtHistory_Data_Read.Ext_Entry = 0
                            History_Module_Table.dtHistory_Data_Read.Type = CChar(Wsfield(1).Trim(""""c))
                            History_Module_Table.dtHistory_Data_Read.Status = CChar(Wsfield(2).Trim(""""c))
                            History_Module_Table.dtHistory_Data_Read.Access_Mode = Wsfield(3).Trim(""""c)
                            ' The path is rebuilt from field 4 onward, as in the single-file
                            ' reader, so commas inside it survive the split.
                            History_Module_Table.dtHistory_Data_Read.Path = String.Join(",", Wsfield, 4, Wsfield.Length - 4).Trim(""""c)
                            '
                            Select Case History_Module_Table.dtHistory_Data_Read.Type
                                ' File rows get File_Name and File_Kaku here, because the File and
                                ' Extension filters below read both fields.
                                Case "F"c
                                    '
                                    If Not System.IO.File.Exists(History_Module_Table.dtHistory_Data_Read.Path) Then
                                        '
                                        ' File not Exists
                                        '
                                        History_Module_Table.dtHistory_Data_Read.Status_Old = History_Module_Table.dtHistory_Data_Read.Status
                                        History_Module_Table.dtHistory_Data_Read.Status = "H"c
                                        '
                                    Else
                                        '
                                        History_Module_Table.dtHistory_Data_Read.Status = "A"c
                                        '
                                    End If
                                    '
                                    History_Module_Table.dtHistory_Data_Read.File_Name = System.IO.Path.GetFileName(History_Module_Table.dtHistory_Data_Read.Path)
                                    '
                                    History_Module_Table.dtHistory_Data_Read.File_Kaku = LCase(IO.Path.GetExtension(History_Module_Table.dtHistory_Data_Read.Path))
                                    '
                                    Select Case History_Module_Table.dtHistory_Data_Read.File_Kaku
                                        Case ".exe", ".lnk", ".url"
                                            '
                                            History_Module_Table.dtHistory_Data_Read.ID = "L"c
                                            '
                                        Case Else
                                            '
                                            History_Module_Table.dtHistory_Data_Read.ID = "D"c
                                            '
                                    End Select
                                    '
                                Case "P"c
                                    '
                                    If Not System.IO.Directory.Exists(History_Module_Table.dtHistory_Data_Read.Path) Then
                                        '
                                        ' Folder not Exists
                                        '
                                        History_Module_Table.dtHistory_Data_Read.Status_Old = History_Module_Table.dtHistory_Data_Read.Status
                                        History_Module_Table.dtHistory_Data_Read.Status = "H"c
                                        '
                                    Else
                                        '
                                        History_Module_Table.dtHistory_Data_Read.Status = "A"c
                                        '
                                    End If
                                    '
                                    History_Module_Table.dtHistory_Data_Read.File_Name = ""
                                    '
                            End Select
                            '
                            Select Case History_Module_Table.dtHistory_Menu_Form_Type
                                ' These filters accept the same rows as in
                                ' History_Module_History_Data_Select_Master_Read, but each test is
                                ' written the positive way: a matching row is stored inside the If
                                ' and any other row simply falls through. With no Continue Do in
                                ' this loop, every line, kept or not and the trailer included,
                                ' reaches the limit check at the bottom of the Do.
                                Case "Folder"
                                    '
                                    Select Case History_Module_Table.dtHistory_Data_Read.Type
                                        Case "F"c
                                            '
                                            Select Case History_Module_Table.dtHistory_Menu_Form_Sub_File
                                                ' This is the same prefix rule as in the single-file
                                                ' reader. For the folder C:\Data the prefix is
                                                ' C:\Data\, eight characters, and Left takes that
                                                ' many characters of the row's path to compare.
                                                Case "S"c
                                                    '
                                                    Wsentry1 = Len(History_Module_Table.dtHistory_Menu_Form_Path & IO.Path.DirectorySeparatorChar)
                                                    '
                                                    Wssave_dir = Left(History_Module_Table.dtHistory_Data_Read.Path, Wsentry1)
                                                    '
                                                    If History_Module_Table.dtHistory_Menu_Form_Path & IO.Path.DirectorySeparatorChar = Wssave_dir Then
                                                        '
                                                        History_Module_Table.dtHistory_Data_Use_Entry += 1
                                                        '
                                                        History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                                        '
                                                        History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                                        '
                                                    End If
                                                    '
                                                Case Else
                                                    '
                                                    If System.IO.Path.GetDirectoryName(History_Module_Table.dtHistory_Data_Read.Path) = History_Module_Table.dtHistory_Menu_Form_Path Then
                                                        '
                                                        History_Module_Table.dtHistory_Data_Use_Entry += 1
                                                        '
                                                        History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                                        '
                                                        History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                                        '
                                                    End If
                                                    '
                                            End Select
                                            '
                                        Case "P"c
                                            '
                                            Wsentry1 = Len(History_Module_Table.dtHistory_Menu_Form_Path)
                                            ' A folder row equal to the chosen folder is kept
                                            ' whatever Sub_File holds. Only when it is not equal
                                            ' does the Else branch apply the S prefix test.
                                            Wsentry2 = Len(History_Module_Table.dtHistory_Data_Read.Path)
                                            '
                                            If Wsentry1 = Wsentry2 And History_Module_Table.dtHistory_Menu_Form_Path = History_Module_Table.dtHistory_Data_Read.Path Then
                                                '
                                                History_Module_Table.dtHistory_Data_Use_Entry += 1
                                                '
                                                History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                                '
                                                History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                                '
                                            Else
                                                '
                                                Select Case History_Module_Table.dtHistory_Menu_Form_Sub_File
                                                    ' Without S, the empty Case Else below keeps no
                                                    ' folder row except the exact match handled above.
                                                    Case "S"c
                                                        '
                                                        Wsentry1 = Len(History_Module_Table.dtHistory_Menu_Form_Path & IO.Path.DirectorySeparatorChar)
                                                        '
                                                        Wssave_dir = Left(History_Module_Table.dtHistory_Data_Read.Path, Wsentry1)
                                                        '
                                                        If History_Module_Table.dtHistory_Menu_Form_Path & IO.Path.DirectorySeparatorChar = Wssave_dir Then
                                                            '
                                                            History_Module_Table.dtHistory_Data_Use_Entry += 1
                                                            '
                                                            History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                                            '
                                                            History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                                            '
                                                        End If
                                                        '
                                                    Case Else
                                                        '
                                                End Select
                                                '
                                            End If
                                            '
                                    End Select
                                    '
                                Case "File"
                                    '
                                    Select Case History_Module_Table.dtHistory_Data_Read.Type
                                        ' The name is compared in each listed history file
                                        ' separately, so a file recorded in two history files is
                                        ' kept twice, once from each.
                                        Case "F"c
                                            '
                                            If History_Module_Table.dtHistory_Menu_Form_File = History_Module_Table.dtHistory_Data_Read.File_Name Then
                                                '
                                                History_Module_Table.dtHistory_Data_Use_Entry += 1
                                                '
                                                History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                                '
                                                History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                                '
                                            End If
                                            '
                                        Case "P"c
                                            '
                                    End Select
                                    '
                                Case "Extension"
                                    '
                                    Select Case History_Module_Table.dtHistory_Data_Read.Type
                                        Case "F"c
                                            '
                                            Select Case History_Module_Table.dtHistory_Extension_Entry
                                                ' Each case compares the extension with the first
                                                ' dtHistory_Extension_Entry slots of
                                                ' dtHistory_Extension_Data. Slots beyond that count
                                                ' are never looked at, so leftover values in them
                                                ' have no effect.
                                                Case 1
                                                    '
                                                    If History_Module_Table.dtHistory_Extension_Data(0) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Then
                                                        '
                                                        History_Module_Table.dtHistory_Data_Use_Entry += 1
                                                        '
                                                        History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                                        '
                                                        History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                                        '
                                                    End If
                                                    '
                                                Case 2
                                                    '
                                                    If History_Module_Table.dtHistory_Extension_Data(0) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Or
               History_Module_Table.dtHistory_Extension_Data(1) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Then
                                                        '
                                                        History_Module_Table.dtHistory_Data_Use_Entry += 1
                                                        '
                                                        History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                                        '
                                                        History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                                        '
                                                    End If
                                                    '
                                                Case 3
                                                    '
                                                    If History_Module_Table.dtHistory_Extension_Data(0) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Or
               History_Module_Table.dtHistory_Extension_Data(1) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Or
               History_Module_Table.dtHistory_Extension_Data(2) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Then
                                                        '
                                                        History_Module_Table.dtHistory_Data_Use_Entry += 1
                                                        '
                                                        History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                                        '
                                                        History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                                        '
                                                    End If
                                                    '
                                                Case 4
                                                    '
                                                    If History_Module_Table.dtHistory_Extension_Data(0) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Or
               History_Module_Table.dtHistory_Extension_Data(1) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Or
               History_Module_Table.dtHistory_Extension_Data(2) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Or
               History_Module_Table.dtHistory_Extension_Data(3) = LCase(History_Module_Table.dtHistory_Data_Read.File_Kaku) Then
                                                        '
                                                        History_Module_Table.dtHistory_Data_Use_Entry += 1
                                                        '
                                                        History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                                        '
                                                        History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                                        '
                                                    End If
                                                    '
                                                Case Else
                                                    '
                                            End Select
                                            '
                                        Case "P"c
                                            '
                                    End Select
                                    '
                                Case Else
                                    '
                            End Select
                            '
                        End If
                        '
                        If History_Module_Table.dtHistory_Data_Use_Entry >= History_Module_Table.dtHistory_Data_Max_Entry Then Exit Do
                        '
                    Loop
                    '
                End Using
                '
            Catch ex As Exception
                '
                History_Module_Table.dcProgram_File_Error = ex.Message
                History_Module_Table.dcProgram_File_Error_Mode = "StreamReader"
                ' The path reported is the current history file of the loop, so the error form
                ' shows which of the listed files failed.
                History_Module_Table.dcProgram_File_Error_Path = History_Module_Table.dcProgram_History_Master_Path
                '
                History_File_Error_Form.ShowDialog()
                History_File_Error_Form.Dispose()
                '
            End Try
            '
            If History_Module_Table.dcProgram_File_Error_Return = "Retry" Then
                ' The retry label sits inside the folder loop, so a retry reads the same history
                ' file again. Any other answer moves on to the next file, so one unreadable file
                ' does not stop the rest.
                GoTo READ_RETRY
            End If
            '
            If History_Module_Table.dtHistory_Data_Use_Entry >= History_Module_Table.dtHistory_Data_Max_Entry Then Exit For
            '
        Next
        '
        Exit Sub
        '
    End Sub
    '
    Public Sub History_Menu_Module_dtHistory_Data_Csv_Write()
        '
        Dim Wsfield As String
        '
WRITE_RETRY:
        '
        History_Module_Table.dcProgram_File_Error_Return = "Normal"
        '
        Try
            ' Rewrites the whole history file, with append off, from the first
            ' dtHistory_Data_Use_Entry entries, then adds a trailer line carrying that count.
            ' Encoding.Default is used here and by every reader; on .NET Framework that is the
            ' system ANSI code page, so all of them must keep the same encoding.
            Using Write_File As New System.IO.StreamWriter(History_Module_Table.dcProgram_History_Master_Path, False, System.Text.Encoding.Default)
                '
                For History_Module_Table.dtHistory_Data_Entry = 1 To History_Module_Table.dtHistory_Data_Use_Entry
                    '
                    History_Module_Table.dtHistory_Data_Read = History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Entry - 1)
                    '
                    If History_Module_Table.dtHistory_Data_Read.Status = "D" Then
                        '
                        History_Module_Table.dtHistory_Data_Read.Status = "H"c
                        '
                    End If
                    '
                    '   Item Move
                    '
                    Wsfield = History_Module_Table.dtHistory_Data_Read.Access_Date
                    ' A D mark is never written to the file, so an entry marked for removal but
                    ' not yet erased is saved as H. Each row holds five fields in the order the
                    ' readers take them: date, type, status, access mode, path.
                    Wsfield = EncloseDoubleQuotes(Wsfield)
                    ' Write adds no line end; the comma after each field and the vbCrLf after the
                    ' path build the row. Whatever form Access_Date has, the text written here
                    ' must parse with CDate on the next load, so writing and reading depend on the
                    ' same culture settings.
                    Write_File.Write(Wsfield)
                    Write_File.Write(","c)
                    '
                    Wsfield = History_Module_Table.dtHistory_Data_Read.Type
                    ' The type goes out as the single character that the readers take back with
                    ' CChar.
                    Wsfield = EncloseDoubleQuotes(Wsfield)
                    Write_File.Write(Wsfield)
                    Write_File.Write(","c)
                    '
                    Wsfield = History_Module_Table.dtHistory_Data_Read.Status
                    ' After the D to H change above, the status is written as the entry holds it.
                    ' The readers replace it on load with A or H, so the saved value reaches the
                    ' table only through Status_Old.
                    Wsfield = EncloseDoubleQuotes(Wsfield)
                    Write_File.Write(Wsfield)
                    Write_File.Write(","c)
                    '
                    Wsfield = History_Module_Table.dtHistory_Data_Read.Access_Mode
                    ' The access mode is written as stored, with no quoting or escaping.
                    Wsfield = EncloseDoubleQuotes(Wsfield)
                    Write_File.Write(Wsfield)
                    Write_File.Write(","c)
                    '
                    Wsfield = History_Module_Table.dtHistory_Data_Read.Path
                    ' The path goes last because the readers rejoin everything from field 4 onward
                    ' into it.
                    Wsfield = EncloseDoubleQuotes(Wsfield)
                    ' Fields are joined with bare commas and the readers split on every comma, so
                    ' the layout holds only while no field contains a comma.
                    Write_File.Write(Wsfield)
                    '
                    Write_File.Write(vbCrLf)
                    '
                Next History_Module_Table.dtHistory_Data_Entry
                '
                Wsfield = "dtHistory_Ended : " & History_Module_Table.dtHistory_Data_Use_Entry
                ' For three entries the trailer reads dtHistory_Ended : 3. The readers recognise
                ' it by its first 18 characters and skip it, and the count itself is never read
                ' back.
                Wsfield = EncloseDoubleQuotes(Wsfield)
                ' The trailer is written after the loop even when the count is 0, so an empty list
                ' still produces a one-line file that the readers load as an empty table.
                Write_File.Write(Wsfield)
                Write_File.Write(vbCrLf)
                '
            End Using
            '
        Catch ex As Exception
            '
            History_Module_Table.dcProgram_File_Error = ex.Message
            ' StreamWriter as the operation name marks this failure as a write.
            History_Module_Table.dcProgram_File_Error_Mode = "StreamWriter"
            History_Module_Table.dcProgram_File_Error_Path = History_Module_Table.dcProgram_History_Master_Path
            '
            History_File_Error_Form.ShowDialog()
            History_File_Error_Form.Dispose()
            '
        End Try
        '
        If History_Module_Table.dcProgram_File_Error_Return = "Retry" Then
            ' A retry opens the file again with append off, so a partly written file is replaced
            ' from its start rather than extended.
            GoTo WRITE_RETRY
        End If
        '
        Exit Sub
        '
    End Sub
    '
    Private Function EncloseDoubleQuotes(ByVal wsfield As String) As String
        ' Returns the text as given, with Nothing turned into an empty string, so an unset field
        ' still produces an empty column and the row keeps five fields.
        Dim Wsresult As String = If(wsfield, "")
        If Wsresult Is Nothing Then
            Wsresult = ""
        End If
        ' No quote characters are added, so fields reach the file bare. The readers trim double
        ' quotes from both ends, so a field whose own text begins or ends with a double quote
        ' loses it when read back.
        Return Wsresult
    End Function
    '
    Public Sub History_Menu_Module_Data_Csv_Temp_Save()
        '
        Dim Wsfield As String
        ' Keeps one dated copy of the list. Every earlier History_Filer_Temp_*.Temp_Master in
        ' dcProgram_Temp_File_Dir is deleted before the new copy is written, and a second save on
        ' the same day overwrites the same file.
        Dim Wssave_Date_Time As String
        ' Directory.GetFiles throws if dcProgram_Temp_File_Dir does not exist, and both it and the
        ' deletes run before the Try. A failure in either therefore goes to the caller instead of
        ' to the error form and its Retry.
        Dim Wsfile As String
        '
        For Each Wsfile In System.IO.Directory.GetFiles(History_Module_Table.dcProgram_Temp_File_Dir, "History_Filer_Temp_*.Temp_Master")
            ' Old copies are deleted before the write, so a failed write that is not retried
            ' leaves no temp copy at all.
            My.Computer.FileSystem.DeleteFile(Wsfile)
        Next
        '
        Wssave_Date_Time = Format(Now, "yyyyMMdd")
        ' The date part of the name is eight digits in yyyyMMdd form.
        ' History_Menu_Module_Data_Csv_Temp_Read later opens the file named here.
        History_Module_Table.dcProgram_Temp_Save_File_Name = History_Module_Table.dcProgram_Temp_File_Dir & "\History_Filer_Temp_" & Wssave_Date_Time & ".Temp_Master"
        '
TEMP_SAVE_WRITE_RETRY:
        '
        History_Module_Table.dcProgram_File_Error_Return = "Normal"
        '
        Try
            ' The temp copy uses the same row layout and trailer as the master file, so the same
            ' parsing reads it back.
            Using Write_File As New System.IO.StreamWriter(History_Module_Table.dcProgram_Temp_Save_File_Name, False, System.Text.Encoding.Default)
                '
                For History_Module_Table.dtHistory_Data_Entry = 1 To History_Module_Table.dtHistory_Data_Use_Entry
                    '
                    History_Module_Table.dtHistory_Data_Read = History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Entry - 1)
                    '
                    If History_Module_Table.dtHistory_Data_Read.Status = "D" Then
                        '
                        History_Module_Table.dtHistory_Data_Read.Status = "H"c
                        '
                    End If
                    '
                    '   Item Move
                    '
                    Wsfield = History_Module_Table.dtHistory_Data_Read.Access_Date
                    ' Fields go out in the same order and bare form as in
                    ' History_Menu_Module_dtHistory_Data_Csv_Write, and a D status was turned into
                    ' H just above, exactly as in the master write.
                    Wsfield = EncloseDoubleQuotes(Wsfield)
                    Write_File.Write(Wsfield)
                    Write_File.Write(","c)
                    '
                    Wsfield = History_Module_Table.dtHistory_Data_Read.Type
                    Wsfield = EncloseDoubleQuotes(Wsfield)
                    Write_File.Write(Wsfield)
                    Write_File.Write(","c)
                    '
                    Wsfield = History_Module_Table.dtHistory_Data_Read.Status
                    Wsfield = EncloseDoubleQuotes(Wsfield)
                    Write_File.Write(Wsfield)
                    Write_File.Write(","c)
                    '
                    Wsfield = History_Module_Table.dtHistory_Data_Read.Access_Mode
                    Wsfield = EncloseDoubleQuotes(Wsfield)
                    Write_File.Write(Wsfield)
                    Write_File.Write(","c)
                    '
                    Wsfield = History_Module_Table.dtHistory_Data_Read.Path
                    ' The path is last here too, so History_Menu_Module_Data_Csv_Temp_Read can
                    ' rejoin it from field 4 onward.
                    Wsfield = EncloseDoubleQuotes(Wsfield)
                    Write_File.Write(Wsfield)
                    '
                    Write_File.Write(vbCrLf)
                    '
                Next
                '
                Wsfield = "dtHistory_Ended : " & History_Module_Table.dtHistory_Data_Use_Entry
                ' This is the same trailer as in the master file;
                ' History_Menu_Module_Data_Csv_Temp_Read skips it by its first 18 characters.
                Wsfield = EncloseDoubleQuotes(Wsfield)
                Write_File.Write(Wsfield)
                Write_File.Write(vbCrLf)
                '
            End Using
            '
        Catch ex As Exception
            '
            History_Module_Table.dcProgram_File_Error = ex.Message
            History_Module_Table.dcProgram_File_Error_Mode = "StreamWriter"
            ' Write errors report the dated temp path built above, not the master path.
            History_Module_Table.dcProgram_File_Error_Path = History_Module_Table.dcProgram_Temp_Save_File_Name
            '
            History_File_Error_Form.ShowDialog()
            History_File_Error_Form.Dispose()
            '
        End Try
        '
        If History_Module_Table.dcProgram_File_Error_Return = "Retry" Then
            ' A retry reuses the file name computed before the label, so the same dated file is
            ' rewritten. The deletion of old copies is not repeated.
            GoTo TEMP_SAVE_WRITE_RETRY
        End If
        '
        Exit Sub
        '
    End Sub
    '
    Public Sub History_Menu_Module_Data_Csv_Temp_Read()
        '
        Dim Wsfield() As String
        '
READ_RETRY:
        '
        History_Module_Table.dcProgram_File_Error_Return = "Normal"
        '
        Try
            '
            History_Module_Table.dtHistory_Data_Use_Entry = 0
            '
            History_Module_dtHistory_Data_Initilaize()
            '
            Using Read_File As New System.IO.StreamReader(History_Module_Table.dcProgram_Temp_Save_File_Name, System.Text.Encoding.Default)
                '
                Do While Read_File.Peek <> -1
                    '
                    Wsfield = Split(Read_File.ReadLine(), ",")
                    '
                    If Left(Wsfield(0).Trim(""""c), 18) = "dtHistory_Ended : " Then
                    Else
                        '
                        '   Item Move
                        '
                        History_Module_Table.dtHistory_Data_Read.Access_Date = CDate(Wsfield(0).Trim(""""c))
                        History_Module_Table.dtHistory_Data_Read.Ext_Entry = 0
                        History_Module_Table.dtHistory_Data_Read.Type = CChar(Wsfield(1).Trim(""""c))
                        History_Module_Table.dtHistory_Data_Read.Status = CChar(Wsfield(2).Trim(""""c))
                        History_Module_Table.dtHistory_Data_Read.Access_Mode = Wsfield(3).Trim(""""c)
                        ' As in the master reader, the path is rebuilt from field 4 onward, so
                        ' commas inside it survive.
                        History_Module_Table.dtHistory_Data_Read.Path = String.Join(",", Wsfield, 4, Wsfield.Length - 4).Trim(""""c)
                        '
                        Select Case History_Module_Table.dtHistory_Data_Read.Type
                            ' Parsing and the disk checks match
                            ' History_Menu_Module_dtHistory_Data_Csv_Read, so loading the temp
                            ' copy gives the same A or H statuses and L or D IDs that the master
                            ' file would give for the same rows at the same moment.
                            Case "F"c
                                '
                                If Not System.IO.File.Exists(History_Module_Table.dtHistory_Data_Read.Path) Then
                                    '
                                    ' File not Exists
                                    '
                                    History_Module_Table.dtHistory_Data_Read.Status_Old = History_Module_Table.dtHistory_Data_Read.Status
                                    History_Module_Table.dtHistory_Data_Read.Status = "H"c
                                    '
                                Else
                                    '
                                    History_Module_Table.dtHistory_Data_Read.Status = "A"c
                                    '
                                End If
                                '
                                History_Module_Table.dtHistory_Data_Read.File_Kaku = LCase(IO.Path.GetExtension(History_Module_Table.dtHistory_Data_Read.Path))
                                '
                                Select Case History_Module_Table.dtHistory_Data_Read.File_Kaku
                                    Case ".exe", ".lnk", ".url"
                                        '
                                        History_Module_Table.dtHistory_Data_Read.ID = "L"c
                                        '
                                    Case Else
                                        '
                                        History_Module_Table.dtHistory_Data_Read.ID = "D"c
                                        '
                                End Select
                                '
                                History_Module_Table.dtHistory_Data_Use_Entry += 1
                                '
                                History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                '
                                History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                '
                            Case "P"c
                                '
                                If Not System.IO.Directory.Exists(History_Module_Table.dtHistory_Data_Read.Path) Then
                                    '
                                    ' Folder not Exists
                                    '
                                    History_Module_Table.dtHistory_Data_Read.Status_Old = History_Module_Table.dtHistory_Data_Read.Status
                                    ' A folder missing at load time is stored as H with its saved
                                    ' status in Status_Old, just as in the master reader.
                                    History_Module_Table.dtHistory_Data_Read.Status = "H"c
                                    '
                                Else
                                    '
                                    History_Module_Table.dtHistory_Data_Read.Status = "A"c
                                    '
                                End If
                                '
                                History_Module_Table.dtHistory_Data_Use_Entry += 1
                                '
                                History_Module_Table.dtHistory_Data_Read.Entry = History_Module_Table.dtHistory_Data_Use_Entry
                                '
                                History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Use_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                                '
                        End Select
                        '
                    End If
                    '
                Loop
                '
            End Using
            '
        Catch ex As Exception
            '
            History_Module_Table.dcProgram_File_Error = ex.Message
            ' dcProgram_Temp_Save_File_Name is set by History_Menu_Module_Data_Csv_Temp_Save, so
            ' that save must run before this read can find its file.
            History_Module_Table.dcProgram_File_Error_Mode = "StreamReader"
            ' Errors here report the temp file path rather than the master path.
            History_Module_Table.dcProgram_File_Error_Path = History_Module_Table.dcProgram_Temp_Save_File_Name
            '
            History_File_Error_Form.ShowDialog()
            History_File_Error_Form.Dispose()
            '
        End Try
        '
        If History_Module_Table.dcProgram_File_Error_Return = "Retry" Then
            ' The count and the table are cleared inside the Try, so each retry starts again from
            ' an empty list.
            GoTo READ_RETRY
        End If
        '
        Exit Sub
        '
    End Sub
    '
    Public Sub History_Menu_Module_History_Master_Hold_Delete()
        '
        If History_Module_Table.dtHistory_Data_Use_Entry <= 0 Then Exit Sub
        '
        For History_Module_Table.dtHistory_Data_Entry = 1 To History_Module_Table.dtHistory_Data_Use_Entry
            ' Marking and removal are two separate steps. This pass only turns every H entry into
            ' D and records H in Status_Old; History_Menu_Module_History_Master_Delete_Erase then
            ' drops the D entries. A save made between the two steps writes those entries back as
            ' H.
            If History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Entry - 1).Status = "H" Then
                '
                History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Entry - 1).Status_Old = "H"c
                ' Status_Old records H for each entry marked here.
                History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Entry - 1).Status = "D"c
                '
            End If
        Next
        '
    End Sub
    '
    Public Sub History_Menu_Module_History_Master_Delete_Erase()
        '
        If History_Module_Table.dtHistory_Data_Use_Entry <= 0 Then Exit Sub
        '
        History_Module_Table.dtHistory_Data_Proc_Entry = 0
        '
        For History_Module_Table.dtHistory_Data_Entry = 1 To History_Module_Table.dtHistory_Data_Use_Entry
            '
            If History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Entry - 1).Status <> "D" Then
                '
                History_Module_Table.dtHistory_Data_Read = History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Entry - 1)
                ' Entries not marked D slide down over removed ones, in their original order. The
                ' write index never passes the read index, so no entry is overwritten before it is
                ' read. For statuses A, D, A the first and third entries end up in slots 0 and 1,
                ' and the count becomes 2. Slots from the new count upward keep their old
                ' contents, and every loop here bounded by dtHistory_Data_Use_Entry ignores them.
                History_Module_Table.dtHistory_Data_Proc_Entry += 1
                ' The Entry field is copied as it was, so after removal it can differ from the
                ' slot position until the next read numbers the entries again.
                History_Module_Table.dtHistory_Data(History_Module_Table.dtHistory_Data_Proc_Entry - 1) = History_Module_Table.dtHistory_Data_Read
                '
            End If
            '
        Next
        '
        History_Module_Table.dtHistory_Data_Use_Entry = History_Module_Table.dtHistory_Data_Proc_Entry
        '
    End Sub
    '
End Module
