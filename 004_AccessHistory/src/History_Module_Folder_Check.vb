' Builds in-memory lists of files found in the directory named by dcProgram_History_File_Dir. Each
' routine resets a shared use counter, scans for one or two file patterns, and fills a shared
' record with the file's creation time, a type letter, status "A" and the full path. It then
' copies that record into the next slot of dtHistory_Folder or dtAggregate_Folder, stopping at the
' matching maximum entry count. Some routines then reorder the filled slots by path, so callers
' read the table only after the call returns, using the counter as its length.
Imports System.IO

Module History_Module_Folder_Check
    ''' <summary>
    ''' Collects *.History_Aggregate files into dtHistory_Folder without sorting, in the order
    ''' Directory.GetFiles returns them.
    ''' </summary>
    Public Sub History_Module_History_Folder_Aggregate_Select()
        '
        'History フォルダから履歴ファイルを抽出する　・・ 集計ファイル用

        Dim dcFile_Path As String

        ' The counter is the table's length; slots left from an earlier call are not cleared, so
        ' only the first dtHistory_Folder_Use_Entry rows are valid.
        dtHistory_Folder_Use_Entry = 0
        If Directory.Exists(dcProgram_History_File_Dir) Then
            dfDir_Info = New DirectoryInfo(dcProgram_History_File_Dir)
            dfDir_Info.GetFiles()

            For Each dcFile_Path In Directory.GetFiles(dcProgram_History_File_Dir, "*.History_Aggregate")
                Path.GetFileName(dcFile_Path)
                With dtHistory_Folder_Read
                    .Access_Date = File.GetCreationTime(dcFile_Path)
                    .Type = "F"c
                    .Status = "A"c
                    .Path = dcFile_Path
                End With
                ' Capacity is checked before storing: with a maximum of 3 and five matching files,
                ' three are stored and the loop exits on the fourth.
                If dtHistory_Folder_Use_Entry >= dtHistory_Folder_Max_Entry Then
                    Exit For
                End If

                dtHistory_Folder_Use_Entry += 1
                ' The counter is incremented first, so slot count minus one is the zero-based
                ' index of the new row.
                dtHistory_Folder(dtHistory_Folder_Use_Entry - 1) = dtHistory_Folder_Read

            Next
        End If
        Return
    End Sub

    ''' <summary>
    ''' Fills dtAggregate_Folder with *.Master_Aggregate files typed "F", followed by
    ''' *.Save_Aggregate files typed "S", all under one shared capacity.
    ''' </summary>
    Public Sub History_Module_History_Folder_Aggregate_Master()
        '
        'History フォルダからマスター、集計ファイルを抽出する　・・ マスター、集計ファイル用

        Dim dcFile_Path As String

        dtAggregate_Folder_Use_Entry = 0
        If Directory.Exists(dcProgram_History_File_Dir) Then
            dfDir_Info = New DirectoryInfo(dcProgram_History_File_Dir)
            dfDir_Info.GetFiles()

            For Each dcFile_Path In Directory.GetFiles(dcProgram_History_File_Dir, "*.Master_Aggregate")
                Path.GetFileName(dcFile_Path)
                With dtAggregate_Folder_Read
                    .Access_Date = File.GetCreationTime(dcFile_Path)
                    .Type = "F"c
                    .Status = "A"c
                    .Path = dcFile_Path
                End With
                If dtAggregate_Folder_Use_Entry >= dtAggregate_Folder_Max_Entry Then
                    Exit For
                End If

                dtAggregate_Folder_Use_Entry += 1
                dtAggregate_Folder(dtAggregate_Folder_Use_Entry - 1) = dtAggregate_Folder_Read

            Next

            ' This loop continues the same counter, so Save rows follow the Master rows; if the
            ' Master files already filled the table, it exits on its first file.
            For Each dcFile_Path In Directory.GetFiles(dcProgram_History_File_Dir, "*.Save_Aggregate")
                Path.GetFileName(dcFile_Path)
                With dtAggregate_Folder_Read
                    .Access_Date = File.GetCreationTime(dcFile_Path)
                    .Type = "S"c
                    .Status = "A"c
                    .Path = dcFile_Path
                End With
                If dtAggregate_Folder_Use_Entry >= dtAggregate_Folder_Max_Entry Then
                    Exit For
                End If

                dtAggregate_Folder_Use_Entry += 1
                dtAggregate_Folder(dtAggregate_Folder_Use_Entry - 1) = dtAggregate_Folder_Read

            Next
        End If
        Return
    End Sub

    ''' <summary>
    ''' Collects *.history files and sorts the stored rows into ascending path order.
    ''' </summary>
    Public Sub History_Module_History_Folder_Old_New_Select()
        '
        'History フォルダから履歴ファイルを抽出し、ファイル名の順に並べる

        Dim dcFile_Path As String

        dtHistory_Folder_Use_Entry = 0
        If Directory.Exists(dcProgram_History_File_Dir) Then
            dfDir_Info = New DirectoryInfo(dcProgram_History_File_Dir)
            dfDir_Info.GetFiles()

            For Each dcFile_Path In Directory.GetFiles(dcProgram_History_File_Dir, "*.history")
                Path.GetFileName(dcFile_Path)
                With dtHistory_Folder_Read
                    .Access_Date = File.GetCreationTime(dcFile_Path)
                    .Type = "F"c
                    .Status = "A"c
                    .Path = dcFile_Path
                End With
                If dtHistory_Folder_Use_Entry >= dtHistory_Folder_Max_Entry Then
                    Exit For
                End If

                dtHistory_Folder_Use_Entry += 1
                dtHistory_Folder(dtHistory_Folder_Use_Entry - 1) = dtHistory_Folder_Read

            Next
            ' No rows means nothing to sort; with one row the outer loop runs from 1 to 0 and does
            ' nothing.
            If dtHistory_Folder_Use_Entry <= 0 Then
            Else
                ' Exchange sort that compares each slot with every later slot and swaps when the
                ' earlier path is not smaller. Paths C, A, B become A, C, B, then A, B, C. All
                ' paths share the directory prefix, so the order follows file names.
                For dtHistory_Folder_Entry = 1 To dtHistory_Folder_Use_Entry - 1
                    For dtHistory_Folder_Sort_Entry = dtHistory_Folder_Entry + 1 To dtHistory_Folder_Use_Entry

                        If dtHistory_Folder(dtHistory_Folder_Entry - 1).Path >= dtHistory_Folder(dtHistory_Folder_Sort_Entry - 1).Path Then
                            dtHistory_Folder_Edit = dtHistory_Folder(dtHistory_Folder_Entry - 1)
                            dtHistory_Folder(dtHistory_Folder_Entry - 1) = dtHistory_Folder(dtHistory_Folder_Sort_Entry - 1)
                            dtHistory_Folder(dtHistory_Folder_Sort_Entry - 1) = dtHistory_Folder_Edit
                        End If

                    Next
                Next
            End If
        End If
        Return
    End Sub

    ''' <summary>
    ''' Collects *.Old_Master files and sorts them into ascending path order, like the *.history
    ''' routine.
    ''' </summary>
    Public Sub History_Module_History_Old_Folder_Old_New_Select()
        '
        'History フォルダから Old_Master ファイルを抽出し、ファイル名の順に並べる

        Dim dcFile_Path As String

        dtHistory_Folder_Use_Entry = 0
        If Directory.Exists(dcProgram_History_File_Dir) Then

            For Each dcFile_Path In Directory.GetFiles(dcProgram_History_File_Dir, "*.Old_Master")
                Path.GetFileName(dcFile_Path)
                With dtHistory_Folder_Read
                    .Access_Date = File.GetCreationTime(dcFile_Path)
                    .Type = "F"c
                    .Status = "A"c
                    .Path = dcFile_Path
                End With
                ' Here the row is stored before the capacity check, so the loop stops as soon as
                ' the table reaches the maximum.
                dtHistory_Folder_Use_Entry += 1
                dtHistory_Folder(dtHistory_Folder_Use_Entry - 1) = dtHistory_Folder_Read
                If dtHistory_Folder_Use_Entry >= dtHistory_Folder_Max_Entry Then
                    Exit For
                End If
            Next
            If dtHistory_Folder_Use_Entry = 0 OrElse dtHistory_Folder_Use_Entry <= 1 Then
            Else
                For dtHistory_Folder_Entry = 1 To dtHistory_Folder_Use_Entry - 1
                    For dtHistory_Folder_Sort_Entry = dtHistory_Folder_Entry + 1 To dtHistory_Folder_Use_Entry

                        If dtHistory_Folder(dtHistory_Folder_Entry - 1).Path >= dtHistory_Folder(dtHistory_Folder_Sort_Entry - 1).Path Then
                            ' dtHistory_Folder_Read serves as the swap buffer here, so after
                            ' sorting it holds a table row rather than the last file scanned.
                            dtHistory_Folder_Read = dtHistory_Folder(dtHistory_Folder_Entry - 1)
                            dtHistory_Folder(dtHistory_Folder_Entry - 1) = dtHistory_Folder(dtHistory_Folder_Sort_Entry - 1)
                            dtHistory_Folder(dtHistory_Folder_Sort_Entry - 1) = dtHistory_Folder_Read
                        End If

                    Next
                Next
            End If
        End If
        Return
    End Sub

    ''' <summary>
    ''' Collects History_Master_*.Sum_Master files created on the current calendar day, then sorts
    ''' them into descending path order.
    ''' </summary>
    Public Sub History_Module_History_Sum_Master_Folder_Check()
        '
        'History フォルダから履歴ファイルを抽出する　・・ Sum_Master 専用

        Dim dcFile_Path As String
        Dim dcToday As String
        Dim dcCwork_Date_Time As Date
        Dim dcCwork_Date As String

        dtHistory_Folder_Use_Entry = 0
        If Directory.Exists(dcProgram_History_File_Dir) Then
            For Each dcFile_Path In Directory.GetFiles(dcProgram_History_File_Dir, "History_Master_*.Sum_Master")
                Path.GetFileName(dcFile_Path)
                dcCwork_Date_Time = File.GetCreationTime(dcFile_Path)
                ' Dates are compared as yyyyMMdd strings, so a file created at 23:59 yesterday
                ' gives a different string from today's and is skipped.
                dcToday = Format(Now, "yyyyMMdd")
                dcCwork_Date = Format(dcCwork_Date_Time, "yyyyMMdd")
                If dcToday = (dcCwork_Date) Then
                    With dtHistory_Folder_Read
                        .Access_Date = dcCwork_Date_Time
                        .Type = "F"c
                        .Status = "A"c
                        .Path = dcFile_Path
                    End With
                    dtHistory_Folder_Use_Entry += 1
                    dtHistory_Folder(dtHistory_Folder_Use_Entry - 1) = dtHistory_Folder_Read
                End If
                ' This check runs after every file, including skipped ones, so it depends only on
                ' how many rows have been stored.
                If dtHistory_Folder_Use_Entry >= dtHistory_Folder_Max_Entry Then
                    Exit For

                End If

            Next
            ' Zero or one stored row leaves nothing to reorder.
            If dtHistory_Folder_Use_Entry = 0 OrElse dtHistory_Folder_Use_Entry <= 1 Then
            Else
                For dtHistory_Folder_Entry = 1 To dtHistory_Folder_Use_Entry - 1
                    For dtHistory_Folder_Sort_Entry = dtHistory_Folder_Entry + 1 To dtHistory_Folder_Use_Entry
                        ' Swaps when the earlier path is less than or equal to the later one,
                        ' which produces descending order: A, C, B becomes C, A, B, then C, B, A.
                        ' When two paths are equal, the rows are not swapped if the earlier one
                        ' was created later, so the newer row stays first.
                        If (dtHistory_Folder(dtHistory_Folder_Entry - 1).Path <= dtHistory_Folder(dtHistory_Folder_Sort_Entry - 1).Path) AndAlso
                             Not (dtHistory_Folder(dtHistory_Folder_Entry - 1).Path = (dtHistory_Folder(dtHistory_Folder_Sort_Entry - 1).Path) And dtHistory_Folder(dtHistory_Folder_Entry - 1).Access_Date > (dtHistory_Folder(dtHistory_Folder_Sort_Entry - 1).Access_Date)) Then

                            dtHistory_Folder_Edit = dtHistory_Folder(dtHistory_Folder_Entry - 1)
                            dtHistory_Folder(dtHistory_Folder_Entry - 1) = dtHistory_Folder(dtHistory_Folder_Sort_Entry - 1)
                            dtHistory_Folder(dtHistory_Folder_Sort_Entry - 1) = dtHistory_Folder_Edit

                        End If

                    Next
                Next
            End If
        End If
        Return
    End Sub

End Module
