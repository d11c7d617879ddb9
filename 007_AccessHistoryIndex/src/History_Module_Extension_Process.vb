''' <summary>
''' Loads two settings files into shared module-level arrays and keeps them linked. Extension
''' records come from the extension data file and program records from the program icon file, and
''' each program's icon is stored as a 32×32 bitmap in dtExe_Program_Image. Program records are kept
''' sorted by lowercased file name and summarized in dtExt_Index in blocks of 20, so
''' History_Module_Program_Ext_Param_Add can find a program by scanning one block, or append it when
''' it is missing. Extension records with Mode "P" carry a program path and are linked to that
''' program's image number through the add routine. Every routine passes data through shared fields,
''' so dtExe_Program_Add_Path and dtExe_Program_Add_Mode must be set before calling the add routine,
''' and its result is read back from dtExe_Program_Add_Entry.
''' </summary>
Module History_Module_Extension_Process
    Public Sub History_Module_Extension_Data_Read()
        ' Zeroing the count first means a missing file leaves the extension list empty, and no
        ' link or sort step runs.
        dtExtension_Data_Use_Entry = 0
        Dim History_Exce_File As String = _
                            dcProgram_Proc_File_Dir & "\" & _
                            dcProgram_Extension_Data_Name
        If My.Computer.FileSystem.FileExists(History_Exce_File) Then
Program_Extension_Data_File_Retry:
            ' A retry jumps back here and zeroes the count again, so records loaded before the
            ' failure are overwritten instead of being counted twice.
            dtExtension_Data_Use_Entry = 0
            dcProgram_File_Error_Return = "Normal"
            Try
                Using sr As New System.IO.StreamReader( _
                          History_Exce_File, System.Text.Encoding.Default)
                    While sr.Peek() >= 0
                        Dim inData As String = sr.ReadLine()
                        Dim inData_Length As Integer
                        Dim InData_Value As String
                        ' Each line is a 21-character key (a padded name plus a comma) followed by
                        ' the value from character 22 on. For example, "dtExtension_Mode    ,P" is
                        ' 22 characters long and gives the value "P". A line of 21 characters or
                        ' fewer gives an empty value.
                        If Len(inData) > 21 Then
                            inData_Length = Len(inData) - 21
                            InData_Value = Mid(inData, 22, inData_Length)
                        Else
                            InData_Value = ""
                        End If
                        ' The Entry and Ended keys match but do nothing, because Entry is
                        ' renumbered from the record's position. Lines with any other key are
                        ' ignored.
                        Select Case Left(inData, 21)
                            Case "dtExtension_Entry   ,"
                            Case "dtExtension_Status  ,"
                                ' Fields build up in the shared dtExtension_Data_Edit buffer,
                                ' which is not cleared between records here, so a field missing
                                ' from one record keeps the value of the record before it.
                                dtExtension_Data_Edit.Status = InData_Value
                            Case "dtExtension_Mode    ,"
                                dtExtension_Data_Edit.Mode = InData_Value
                            Case "dtExtension_Kaku    ,"
                                dtExtension_Data_Edit.Kaku = InData_Value
                            Case "dtExtension_Program ,"
                                dtExtension_Data_Edit.Program = InData_Value
                            Case "dtExtension_Path    ,"
                                dtExtension_Data_Edit.Path = InData_Value
                            Case "dtExtension_Operand ,"
                                dtExtension_Data_Edit.Operand = InData_Value
                            ' The Comment line closes a record. Only at this point is the buffer
                            ' copied into the array and numbered, so a record with no Comment line
                            ' is never stored.
                            Case "dtExtension_Comment ,"
                                dtExtension_Data_Edit.Comment = InData_Value
                                If dtExtension_Data_Use_Entry < dtExtension_Data_Max_Entry Then
                                    dtExtension_Data_Use_Entry += 1
                                    dtExtension_Data_Edit.Entry = dtExtension_Data_Use_Entry
                                    dtExtension_Data(dtExtension_Data_Use_Entry - 1) = _
                                                      dtExtension_Data_Edit
                                Else
                                    ' Once dtExtension_Data_Max_Entry records are stored, reading
                                    ' stops and the rest of the file is dropped.
                                    Exit While
                                End If
                            Case "dtExtension_Ended   ,"
                        End Select
                    End While
                End Using
            Catch ex As Exception
                ' Error details reach History_File_Error_Form through these module-level
                ' fields.
                dcProgram_File_Error = ex.Message
                dcProgram_File_Error_Name = "アクセス履歴拡張子情報ファイル"
                dcProgram_File_Error_Mode = "StreamReader"
                dcProgram_File_Error_Path = History_Exce_File
                ' The error form is shown modally, and the check below reads the return field it
                ' leaves behind.
                History_File_Error_Form.ShowDialog()
            End Try
            ' If the error form leaves the return field at "Retry", the whole read starts over.
            ' Any other value keeps whatever records were loaded before the error.
            If dcProgram_File_Error_Return = "Retry" Then
                GoTo Program_Extension_Data_File_Retry
            End If
            ' Mode "P" records name a program by path. Each one is registered or looked up through
            ' the add routine, and the returned image number is stored, or Image_ID "N" with 0
            ' when no image was found.
            For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry
                If dtExtension_Data(dtExtension_Data_Entry - 1).Mode = "P" Then
                    dtExe_Program_Add_Path = _
                    dtExtension_Data(dtExtension_Data_Entry - 1).Path
                    dtExe_Program_Add_Mode = "E"
                    History_Module_Program_Ext_Param_Add()
                    If dtExe_Program_Add_Entry > 0 Then
                        dtExtension_Data(dtExtension_Data_Entry - 1).Image_ID = "P"
                        dtExtension_Data(dtExtension_Data_Entry - 1).Image_Entry = dtExe_Program_Add_Entry
                    Else
                        dtExtension_Data(dtExtension_Data_Entry - 1).Image_ID = "N"
                        dtExtension_Data(dtExtension_Data_Entry - 1).Image_Entry = 0
                    End If
                Else
                    dtExtension_Data(dtExtension_Data_Entry - 1).Image_ID = "N"
                    dtExtension_Data(dtExtension_Data_Entry - 1).Image_Entry = 0
                End If
            Next dtExtension_Data_Entry
            ' Sorting by Kaku is needed before History_Module_Extension_Data_Index_Make, whose
            ' block keys assume ascending order.
            History_Module_Extension_Data_Sort()
        End If
    End Sub

    ''' <summary>
    ''' Sorts the used extension records into ascending Kaku order. For each slot it holds a
    ''' candidate and scans the later slots; a smaller Kaku found there swaps places with the
    ''' candidate, and the final candidate is written back into the slot. For example, with Kaku
    ''' values c,a,b, slot 1 ends as a, giving a,c,b, and slot 2 ends as b, giving a,b,c. Zero or
    ''' one record is left unchanged.
    ''' </summary>
    Public Sub History_Module_Extension_Data_Sort()
        If dtExtension_Data_Use_Entry > 1 Then
            For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry - 1
                dtExtension_Data_Sort_00 = dtExtension_Data(dtExtension_Data_Entry - 1)
                For dtExtension_Sort_Entry = dtExtension_Data_Entry + 1 To dtExtension_Data_Use_Entry
                    If dtExtension_Data_Sort_00.Kaku > dtExtension_Data(dtExtension_Sort_Entry - 1).Kaku Then
                        dtExtension_Data_Sort_01 = dtExtension_Data_Sort_00
                        dtExtension_Data_Sort_00 = dtExtension_Data(dtExtension_Sort_Entry - 1)
                        dtExtension_Data(dtExtension_Sort_Entry - 1) = _
                        dtExtension_Data_Sort_01
                    End If
                Next dtExtension_Sort_Entry
                dtExtension_Data(dtExtension_Data_Entry - 1) = _
                 dtExtension_Data_Sort_00
            Next dtExtension_Data_Entry
        End If
    End Sub


    ''' <summary>
    ''' Splits the sorted extension records into blocks of 20. Each index entry stores the block's
    ''' start and end positions and the Kaku of its last record, so a lookup can skip every block
    ''' whose last key is smaller than the key it seeks.
    ''' </summary>
    Public Sub History_Module_Extension_Data_Index_Make()
        If dtExtension_Data_Use_Entry < 1 Then
            dtExtension_Index_Use_Entry = 0
        ElseIf dtExtension_Data_Use_Entry <= 20 Then
            dtExtension_Index_Use_Entry = 1
            dtExtension_Index(dtExtension_Index_Use_Entry - 1).Entry = _
                                           dtExtension_Index_Use_Entry
            dtExtension_Index(dtExtension_Index_Use_Entry - 1).Kaku = _
                        dtExtension_Data(dtExtension_Data_Use_Entry - 1).Kaku
            dtExtension_Index(dtExtension_Index_Use_Entry - 1).Start_Entry = 1
            dtExtension_Index(dtExtension_Index_Use_Entry - 1).Ended_Entry = _
                                      dtExtension_Data_Use_Entry
        Else
            dtExtension_Index_Start_Entry = 1
            dtExtension_Index_Ended_Entry = dtExtension_Index_Start_Entry + 19
            ' Tracing 45 records: block 1 covers 1–20, block 2 covers 21–40, and block 3 covers
            ' 41–45 because the end is clamped to the count. Then 45 is not below 45, so the use
            ' count becomes 3 and the routine exits. No more than dtExtension_Index_Max_Entry
            ' blocks are built.
            For dtExtension_Index_Entry = 1 To dtExtension_Index_Max_Entry
                dtExtension_Index(dtExtension_Index_Entry - 1).Entry = dtExtension_Index_Entry
                dtExtension_Index(dtExtension_Index_Entry - 1).Kaku = _
                        dtExtension_Data(dtExtension_Index_Ended_Entry - 1).Kaku
                dtExtension_Index(dtExtension_Index_Entry - 1).Start_Entry = _
                            dtExtension_Index_Start_Entry
                dtExtension_Index(dtExtension_Index_Entry - 1).Ended_Entry = _
                             dtExtension_Index_Ended_Entry
                If dtExtension_Index_Ended_Entry < _
                                  dtExtension_Data_Use_Entry Then
                    dtExtension_Index_Start_Entry = dtExtension_Index_Ended_Entry + 1
                    dtExtension_Index_Ended_Entry = dtExtension_Index_Start_Entry + 19
                    If dtExtension_Index_Ended_Entry > dtExtension_Data_Use_Entry Then
                        dtExtension_Index_Ended_Entry = dtExtension_Data_Use_Entry
                    End If
                    ' The use count is updated on every pass, so it is still correct if the loop
                    ' ends at the maximum block count.
                    dtExtension_Index_Use_Entry = dtExtension_Index_Entry
                Else
                    dtExtension_Index_Use_Entry = dtExtension_Index_Entry
                    Exit Sub
                End If
            Next dtExtension_Index_Entry
        End If
    End Sub

    ''' <summary>
    ''' Reads the program records, marks each one "A" or "H" depending on whether its path exists,
    ''' stores a 32×32 icon bitmap for each existing program, then sorts and indexes the list.
    ''' </summary>
    Public Sub History_Module_Program_Icon_Param_Read()
        dtExe_Program_Use_Entry = 0
        Dim Program_Icon_File As String

        ' If the directory is missing, no file is read, but the icon loop and the sort below still
        ' run with a count of zero.
        If System.IO.Directory.Exists(dcProgram_Proc_File_Dir) Then
            Program_Icon_File = dcProgram_Proc_File_Dir & "\" & dcProgram_Icon_File_Name
            If My.Computer.FileSystem.FileExists(Program_Icon_File) Then
Program_Icon_Information_File_Retry:
                dtExe_Program_Use_Entry = 0
                dcProgram_File_Error_Return = "Normal"
                Try
                    Using sr As New System.IO.StreamReader(Program_Icon_File, System.Text.Encoding.Default)
                        While sr.Peek() >= 0
                            Dim inData As String = sr.ReadLine()
                            Dim inData_Length As Integer
                            Dim InData_Value As String
                            ' Same layout as the extension file, but with an 18-character key, so
                            ' the value starts at character 19.
                            If Len(inData) > 18 Then
                                inData_Length = Len(inData) - 18
                                InData_Value = Mid(inData, 19, inData_Length)
                            Else
                                InData_Value = ""
                            End If
                            Select Case Left(inData, 18)
                                ' An Entry line opens a new record with default values. Status and
                                ' Path lines after it fill in the most recently opened record.
                                Case "dtExe_Prog_Entry ,"
                                    dtExe_Program_Use_Entry += 1
                                    dtExe_Program(dtExe_Program_Use_Entry - 1).Entry = dtExe_Program_Use_Entry
                                    dtExe_Program(dtExe_Program_Use_Entry - 1).Status = "N"
                                    dtExe_Program(dtExe_Program_Use_Entry - 1).Prog_Mode = "E"
                                    dtExe_Program(dtExe_Program_Use_Entry - 1).Program = ""
                                    dtExe_Program(dtExe_Program_Use_Entry - 1).Path = ""
                                    dtExe_Program(dtExe_Program_Use_Entry - 1).Image_Entry = 0
                                Case "dtExe_Prog_Status,"
                                    dtExe_Program(dtExe_Program_Use_Entry - 1).Status = InData_Value
                                Case "dtExe_Prog_Path  ,"
                                    dtExe_Program(dtExe_Program_Use_Entry - 1).Path = InData_Value
                                    ' The lowercased file name taken from the path is the key for
                                    ' sorting and searching, matching the lowercased name the add
                                    ' routine searches for.
                                    dtExe_Program(dtExe_Program_Use_Entry - 1).Program = _
                                        LCase(System.IO.Path.GetFileName(InData_Value))
                                    '実行時にイメージリストを再生成
                                Case "dtExe_Prog_Ended ,"
                            End Select
                        End While
                    End Using
                Catch ex As Exception
                    dcProgram_File_Error = ex.Message
                    dcProgram_File_Error_Name = "実行プログラム情報ファイル"
                    dcProgram_File_Error_Mode = "StreamReader"
                    dcProgram_File_Error_Path = Program_Icon_File
                    History_File_Error_Form.ShowDialog()
                End Try
                If dcProgram_File_Error_Return = "Retry" Then
                    GoTo Program_Icon_Information_File_Retry
                End If
            Else
                ' A missing file ends the routine here, so no icons are loaded and no sort or
                ' index is built.
                Exit Sub
            End If
        End If
        For dtExe_Program_Entry = 1 To dtExe_Program_Use_Entry
            ' Each status read from the file is replaced here: "A" when the path exists, "H" when
            ' it does not.
            If System.IO.File.Exists(dtExe_Program(dtExe_Program_Entry - 1).Path) Then
                dtExe_Program(dtExe_Program_Entry - 1).Status = "A"
                Dim dtProg_Icon_Extract As Icon = _
                                Icon.ExtractAssociatedIcon(
                                dtExe_Program(dtExe_Program_Entry - 1).Path)
                ' The extracted icon is redrawn at 32×32 so every stored image has the same size.
                ' Both Icon objects are disposed once the bitmap has been made.
                Dim dtRe_Icon As New Icon(dtProg_Icon_Extract, 32, 32)
                Dim dtRe_Bit As Bitmap = dtRe_Icon.ToBitmap
                dtProg_Icon_Extract.Dispose()
                dtRe_Icon.Dispose()
                dtExe_Program_Add_Image = dtRe_Bit
                If dtExe_Program_Add_Image Is Nothing Then
                    dtExe_Program(dtExe_Program_Entry - 1).Status = "H"
                    dtExe_Program(dtExe_Program_Entry - 1).Image_Entry = 0
                Else
                    ' History_Module_Program_ImageList_Make stores dtExe_Program_Add_Image and
                    ' returns its 1-based position, or 0 when the image array is full.
                    History_Module_Program_ImageList_Make()
                    dtExe_Program(dtExe_Program_Entry - 1).Image_Entry = dtExe_Program_Image_Entry
                End If
            Else
                dtExe_Program(dtExe_Program_Entry - 1).Status = "H"
                dtExe_Program(dtExe_Program_Entry - 1).Image_Entry = 0
            End If
        Next dtExe_Program_Entry
        ' Add lookups need the list sorted and dtExt_Index rebuilt, and the sort also re-links the
        ' Mode "P" extension records.
        History_Module_Program_Ext_Param_Sort()
    End Sub


    ''' <summary>
    ''' Sorts the program list by lowercased name, rebuilds dtExt_Index in 20-record blocks the same
    ''' way the extension index is built, then re-links every Mode "P" extension record to its
    ''' program's image number.
    ''' </summary>
    Public Sub History_Module_Program_Ext_Param_Sort()
        dtExt_Index_Use_Entry = 0
        If dtExe_Program_Use_Entry > 0 Then
            ' This is an exchange sort: whenever a later record's name is smaller, the two records
            ' swap at once. For example, b,c,a becomes a,c,b after the first pass and a,b,c after
            ' the second.
            For dtExe_Program_Entry = 1 To dtExe_Program_Use_Entry - 1
                For dtExe_Program_Sort_Entry = dtExe_Program_Entry + 1 To _
                    dtExe_Program_Use_Entry
                    If dtExe_Program(dtExe_Program_Entry - 1).Program > _
                        dtExe_Program(dtExe_Program_Sort_Entry - 1).Program Then
                        dtExe_Program_Dump = dtExe_Program(dtExe_Program_Sort_Entry - 1)
                        dtExe_Program(dtExe_Program_Sort_Entry - 1) = dtExe_Program(dtExe_Program_Entry - 1)
                        dtExe_Program(dtExe_Program_Entry - 1) = dtExe_Program_Dump
                    End If
                Next dtExe_Program_Sort_Entry
            Next dtExe_Program_Entry
            ' Both search ranges start as the whole list, and appended records will begin just
            ' past the current count.
            dtExe_Program_Search_Start_Entry = 1
            dtExe_Program_Search_Ended_Entry = dtExe_Program_Use_Entry
            dtExe_Program_Add_Start_Entry = dtExe_Program_Use_Entry + 1
            If dtExe_Program_Use_Entry < 1 Then
                dtExt_Index_Use_Entry = 0
            ElseIf dtExe_Program_Use_Entry <= 20 Then
                dtExt_Index_Use_Entry = 1
                dtExt_Index(dtExt_Index_Use_Entry - 1).Entry = _
                                               dtExt_Index_Use_Entry
                dtExt_Index(dtExt_Index_Use_Entry - 1).Program = _
                        dtExe_Program(dtExe_Program_Use_Entry - 1).Program
                dtExt_Index(dtExt_Index_Use_Entry - 1).Start_Entry = 1
                dtExt_Index(dtExt_Index_Use_Entry - 1).Ended_Entry = _
                                          dtExe_Program_Use_Entry
            Else
                dtExt_Index_Start_Entry = 1
                dtExt_Index_Ended_Entry = dtExt_Index_Start_Entry + 19
                For dtExt_Index_Entry = 1 To dtExt_Index_Max_Entry
                    dtExt_Index(dtExt_Index_Entry - 1).Entry = dtExt_Index_Entry
                    dtExt_Index(dtExt_Index_Entry - 1).Program = _
                            dtExe_Program(dtExt_Index_Ended_Entry - 1).Program
                    dtExt_Index(dtExt_Index_Entry - 1).Start_Entry = _
                                dtExt_Index_Start_Entry
                    dtExt_Index(dtExt_Index_Entry - 1).Ended_Entry = _
                                 dtExt_Index_Ended_Entry
                    If dtExt_Index_Ended_Entry < _
                                      dtExe_Program_Use_Entry Then
                        dtExt_Index_Start_Entry = dtExt_Index_Ended_Entry + 1
                        dtExt_Index_Ended_Entry = dtExt_Index_Start_Entry + 19
                        If dtExt_Index_Ended_Entry > dtExe_Program_Use_Entry Then
                            dtExt_Index_Ended_Entry = dtExe_Program_Use_Entry
                        End If
                        dtExt_Index_Use_Entry = dtExt_Index_Entry
                    Else
                        dtExt_Index_Use_Entry = dtExt_Index_Entry
                        ' Exit For, not Exit Sub, so that the relink loop below still runs.
                        Exit For
                    End If
                Next dtExt_Index_Entry
            End If
        End If
        ' dtExe_Program_Add_Mode is set to "E" in this loop, as in the extension read. Each "P"
        ' extension is re-linked through the add routine. That routine also marks
        ' the program "A" or "H" and can append it if it is missing.
        For dtExtension_Check_Entry = 1 To dtExtension_Data_Use_Entry
            If dtExtension_Data(dtExtension_Check_Entry - 1).Mode = "P" Then
                dtExe_Program_Add_Path = _
                dtExtension_Data(dtExtension_Check_Entry - 1).Path
                dtExe_Program_Add_Mode = "E"
                History_Module_Program_Ext_Param_Add()
                If dtExe_Program_Add_Entry > 0 Then
                    dtExtension_Data(dtExtension_Check_Entry - 1).Image_ID = "P"
                    dtExtension_Data(dtExtension_Check_Entry - 1).Image_Entry = dtExe_Program_Add_Entry
                Else
                    dtExtension_Data(dtExtension_Check_Entry - 1).Image_ID = "N"
                    dtExtension_Data(dtExtension_Check_Entry - 1).Image_Entry = 0
                End If
            End If
        Next dtExtension_Check_Entry
    End Sub

    ''' <summary>
    ''' Looks up dtExe_Program_Add_Path by lowercased file name. A match is updated from the given
    ''' path and mode; a name that is not found is appended, with its icon, while there is room.
    ''' dtExe_Program_Add_Entry returns the program's image number, or 0.
    ''' </summary>
    Public Sub History_Module_Program_Ext_Param_Add()

        dtExe_Program_Add_Program = LCase(System.IO.Path.GetFileName(dtExe_Program_Add_Path))
        ' dtExt_Program_Check holds the search state: "N" means not searched yet, "F" means found,
        ' "S" means not found (the scan passed the place where the name would sort), and "H" means
        ' found but with no existing path.
        dtExt_Program_Check = "N"
        If dtExt_Index_Use_Entry > 0 Then
            For dtExt_Index_Entry = 1 To dtExt_Index_Use_Entry
                ' Only the first block whose last name is at least the target is scanned. Because
                ' the list is sorted, the target cannot be in any earlier block.
                If dtExt_Index(dtExt_Index_Entry - 1).Program >= dtExe_Program_Add_Program Then
                    dtExe_Program_Search_Start_Entry = dtExt_Index(dtExt_Index_Entry - 1).Start_Entry
                    dtExe_Program_Search_Ended_Entry = dtExt_Index(dtExt_Index_Entry - 1).Ended_Entry
                    For dtExe_Program_Entry = dtExe_Program_Search_Start_Entry To dtExe_Program_Search_Ended_Entry
                        If dtExe_Program(dtExe_Program_Entry - 1).Program = dtExe_Program_Add_Program Then
                            dtExt_Program_Check = "F"
                            Exit For
                        ElseIf dtExe_Program(dtExe_Program_Entry - 1).Program > dtExe_Program_Add_Program Then
                            dtExt_Program_Check = "S"
                            Exit For
                        End If
                    Next dtExe_Program_Entry
                End If
                If dtExt_Program_Check = "F" Or dtExt_Program_Check = "S" Then
                    Exit For
                End If
            Next dtExt_Index_Entry
        End If
        ' When the block search fails, the rest of the list after the last searched range is
        ' scanned linearly. This catches records appended since the last sort, which lie outside
        ' sorted order and outside dtExt_Index.
        If Not dtExt_Program_Check = "F" Then
            dtExt_Program_Check = "S"
            If dtExt_Index_Use_Entry > 0 Then
                If dtExe_Program_Search_Ended_Entry < dtExe_Program_Use_Entry Then
                    dtExe_Program_Add_Start_Entry = dtExe_Program_Search_Ended_Entry + 1
                    For dtExe_Program_Entry = dtExe_Program_Add_Start_Entry To dtExe_Program_Use_Entry
                        If dtExe_Program(dtExe_Program_Entry - 1).Program = dtExe_Program_Add_Program Then
                            dtExt_Program_Check = "F"
                            Exit For
                        End If
                    Next dtExe_Program_Entry
                End If
            Else
                ' With no index built, the whole list is scanned linearly.
                dtExe_Program_Add_Start_Entry = 1
                For dtExe_Program_Entry = dtExe_Program_Add_Start_Entry To dtExe_Program_Use_Entry
                    If dtExe_Program(dtExe_Program_Entry - 1).Program = dtExe_Program_Add_Program Then
                        dtExt_Program_Check = "F"
                        Exit For
                    End If
                Next dtExe_Program_Entry
            End If
        End If
        ' After Exit For, dtExe_Program_Entry still holds the position of the match, and the code
        ' below reads and updates that record through it.
        If dtExt_Program_Check = "F" Then
            If Not System.IO.File.Exists(dtExe_Program_Add_Path) Then
                '新の定義ではないため、最新の定義に置き換える
                dtExe_Program_Add_Path = dtExe_Program(dtExe_Program_Entry - 1).Path
                If Not System.IO.File.Exists(dtExe_Program_Add_Path) Then
                    'それでもUnknownであればControlMenuには追加しない
                    dtExt_Program_Check = "H"
                End If
            End If
            ' A confirmed match takes on the new mode and path, and keeps the image it already
            ' has.
            If dtExt_Program_Check = "F" Then
                dtExe_Program(dtExe_Program_Entry - 1).Status = "A"
                dtExe_Program(dtExe_Program_Entry - 1).Program = dtExe_Program_Add_Program
                dtExe_Program(dtExe_Program_Entry - 1).Prog_Mode = dtExe_Program_Add_Mode
                dtExe_Program(dtExe_Program_Entry - 1).Path = dtExe_Program_Add_Path
                If dtExe_Program(dtExe_Program_Entry - 1).Image_Entry = 0 Then
                    dtExe_Program_Add_Entry = 0
                Else
                    dtExe_Program_Add_Entry = dtExe_Program(dtExe_Program_Entry - 1).Image_Entry
                End If
            Else
                'Unknown
                dtExe_Program(dtExe_Program_Entry - 1).Status = "H"
                ' A matched program with no existing path is marked "H" and has its image number
                ' cleared.
                dtExe_Program(dtExe_Program_Entry - 1).Image_Entry = 0
                dtExe_Program_Add_Entry = 0
            End If
        Else
            '合致するプログラムがなければ一覧に追加　情報をリターン
            If dtExe_Program_Use_Entry < dtExe_Program_Max_Entry Then
                dtExe_Program_Use_Entry += 1
                dtExe_Program(dtExe_Program_Use_Entry - 1).Entry = dtExe_Program_Use_Entry
                dtExe_Program(dtExe_Program_Use_Entry - 1).Program = dtExe_Program_Add_Program
                dtExe_Program(dtExe_Program_Use_Entry - 1).Prog_Mode = dtExe_Program_Add_Mode
                dtExe_Program(dtExe_Program_Use_Entry - 1).Path = dtExe_Program_Add_Path
                If System.IO.File.Exists(dtExe_Program_Add_Path) Then
                    dtExe_Program(dtExe_Program_Use_Entry - 1).Status = "A"
                    ' The icon handling is the same as in the icon file read: a 32×32 bitmap is
                    ' stored, and both Icon objects are disposed.
                    Dim dtProg_Icon_Extract As Icon = _
                                  Icon.ExtractAssociatedIcon(dtExe_Program_Add_Path)
                    Dim dtRe_Icon As New Icon(dtProg_Icon_Extract, 32, 32)
                    Dim dtRe_Bit As Bitmap = dtRe_Icon.ToBitmap

                    dtProg_Icon_Extract.Dispose()
                    dtRe_Icon.Dispose()
                    dtExe_Program_Add_Image = dtRe_Bit
                    If dtExe_Program_Add_Image Is Nothing Then
                        dtExe_Program(dtExe_Program_Use_Entry - 1).Status = "H"
                        dtExe_Program(dtExe_Program_Use_Entry - 1).Image_Entry = 0
                        dtExe_Program_Add_Entry = 0
                    Else
                        History_Module_Program_ImageList_Make()
                        dtExe_Program(dtExe_Program_Use_Entry - 1).Image_Entry = dtExe_Program_Image_Entry
                        dtExe_Program_Add_Entry = dtExe_Program_Image_Entry
                    End If
                Else
                    dtExe_Program(dtExe_Program_Use_Entry - 1).Status = "H"
                    dtExe_Program(dtExe_Program_Use_Entry - 1).Image_Entry = 0
                    dtExe_Program_Add_Entry = 0
                End If
            Else
                ' When the program list is full, nothing is added and 0 is returned.
                dtExe_Program_Add_Entry = 0
            End If
        End If
    End Sub
    '。ListView_Max内のイメージリストが外されてしまうため対応したもの。
    Public Sub History_Module_Program_ImageList_Make()
        ' The form's image list is cleared only when no image has been stored yet, which is the
        ' case at the first call after the count is reset.
        If dtExe_Program_Image_Use_Entry = 0 Then
            History_Menu_Form.History_Prog_ImageList.Images.Clear()
        End If
        ' Stores dtExe_Program_Add_Image in the next free slot of dtExe_Program_Image and returns
        ' its 1-based position in dtExe_Program_Image_Entry.
        If dtExe_Program_Image_Use_Entry < dtExe_Program_Image_Max_Entry Then
            dtExe_Program_Image_Use_Entry += 1
            dtExe_Program_Image(dtExe_Program_Image_Use_Entry - 1) = dtExe_Program_Add_Image
            dtExe_Program_Image_Entry = dtExe_Program_Image_Use_Entry
        Else
            ' When the image array is full, 0 is returned and the image is not stored, so callers
            ' record an image entry of 0.
            dtExe_Program_Image_Entry = 0
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Registers with mode "I" each executable, shortcut or URL-shortcut file that appears in the
    ''' history list, stopping once the program list is full.
    ''' </summary>
    Public Sub History_Module_Program_Ext_List_Check()
        For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry
            If dtHistory_Data(dtHistory_Data_Entry - 1).Type = "F" Then
                dtExe_Program_Add_Path = dtHistory_Data(dtHistory_Data_Entry - 1).Path
                ' The extension is lowercased so that, for example, ".EXE" matches the ".exe" case
                ' below.
                dtHistory_Data_Index_Kaku = LCase(System.IO.Path.GetExtension(dtExe_Program_Add_Path))
                Select Case dtHistory_Data_Index_Kaku
                    Case ".exe", ".lnk", ".url"
                        dtExe_Program_Add_Mode = "I"
                        History_Module_Program_Ext_Param_Add()
                        ' Once the add has filled the list, later history entries are skipped.
                        If dtExe_Program_Use_Entry >= dtExe_Program_Max_Entry Then Exit For
                        Select Case dtExe_Program_Use_Entry
                            Case 50
                            Case 100
                            Case 150
                            Case 200
                            Case 250
                            Case 300
                            Case 350
                            Case 400
                            Case 450
                            Case 500
                            Case 550
                            Case 600
                            Case 650
                            Case 700
                            Case 750
                            Case 800
                            Case 850
                            Case 900
                            Case 950
                        End Select
                        ' Re-sorting after each add rebuilds dtExt_Index, so the next lookup's
                        ' block search covers the program just appended. It also re-links the Mode
                        ' "P" extension records.
                        History_Module_Program_Ext_Param_Sort()
                End Select

            End If
        Next dtHistory_Data_Entry
    End Sub

End Module
