' Loads a table of per-extension launch entries from a keyed text file, sorts it by extension,
' builds a coarse index over it, and looks up which entry handles a given file's extension. The
' read routine fills dtExtension_Data and its use count and then calls the sort, which orders the
' data and rebuilds dtExtension_Index, so a search is only valid after a read has run. The search
' takes its input from dtExtension_Data_Path and reports through shared fields.
' dtExtension_Data_Check ends as P, K or N, and on P or K, dtExtension_Data_Program_Entry holds
' the 1-based number of the matching entry.
Imports System.IO

Module History_View_Module_Extension_Process
    '
    Public Sub History_Module_Extension_Data_Read()
        '
        dtExtension_Data_Use_Entry = 0
        '
        Dim dcFile_Path As String
        dcFile_Path = dcProgram_Proc_File_Dir & "\" & dcProgram_Extension_Data_Name
        '
        If My.Computer.FileSystem.FileExists(dcFile_Path) Then
            '
            Do
                '
                dcProgram_File_Error_Return = "Normal"
                ' Each attempt first resets the return flag to Normal, and the attempt repeats
                ' only while the flag reads Retry after the error dialog has been shown. After the
                ' loop, the sort runs whether or not the read succeeded.
                Try
                    '
                    Dim FR As New StreamReader(dcFile_Path, System.Text.Encoding.Default)
                    Dim dcRead_Data As String
                    Dim dcRead_Item As String
                    Dim dcRead_Body As String
                    Dim dcRead_Lens As Integer
                    Using FR
                        '
                        Do Until FR.Peek < 0
                            '
                            dcRead_Data = FR.ReadLine()
                            '
                            If Len(dcRead_Data) > 21 Then
                                ' Each line is a 21-character key (a field name padded to 20
                                ' characters plus a comma) followed by the value. A line of 21
                                ' characters or fewer yields an empty value.
                                dcRead_Lens = Len(dcRead_Data) - 21
                                dcRead_Body = Mid(dcRead_Data, 22, dcRead_Lens)
                            Else
                                dcRead_Body = ""
                            End If
                            '
                            dcRead_Item = Left(dcRead_Data, 21)
                            ' Fields build up in dtExtension_Data_Edit, and a record is stored
                            ' only when its Comment line arrives. So Comment must close each
                            ' record, and any field a record leaves out keeps the previous
                            ' record's value. Entry and Ended lines are recognised but ignored;
                            ' the stored Entry is the running count instead.
                            Select Case dcRead_Item
                                Case "dtExtension_Entry   ,"
                                Case "dtExtension_Status  ,"
                                    dtExtension_Data_Edit.Status = CChar(dcRead_Body)
                                Case "dtExtension_Mode    ,"
                                    dtExtension_Data_Edit.Mode = CChar(dcRead_Body)
                                Case "dtExtension_Kaku    ,"
                                    dtExtension_Data_Edit.Kaku = dcRead_Body
                                Case "dtExtension_Program ,"
                                    dtExtension_Data_Edit.Program = dcRead_Body
                                Case "dtExtension_Path    ,"
                                    dtExtension_Data_Edit.Path = dcRead_Body
                                Case "dtExtension_Operand ,"
                                    dtExtension_Data_Edit.Operand = dcRead_Body
                                Case "dtExtension_Comment ,"
                                    dtExtension_Data_Edit.Comment = dcRead_Body
                                    '
                                    If dtExtension_Data_Use_Entry >= dtExtension_Data_Max_Entry Then
                                        ' Exit Do leaves only the line-reading loop, so once
                                        ' dtExtension_Data_Max_Entry records are stored, the rest
                                        ' of the file is skipped and the records already read are
                                        ' kept.
                                        Exit Do
                                    End If
                                    '
                                    dtExtension_Data_Use_Entry += 1
                                    dtExtension_Data_Edit.Entry = dtExtension_Data_Use_Entry
                                    dtExtension_Data(dtExtension_Data_Use_Entry - 1) = dtExtension_Data_Edit
                                Case "dtExtension_Ended   ,"
                            End Select
                        Loop
                    End Using
                    '
                Catch ex As Exception
                    '
                    dcProgram_File_Error = ex.Message
                    dcProgram_File_Error_Name = "アクセス履歴拡張子情報ファイル"
                    dcProgram_File_Error_Mode = "StreamReader_R01"
                    dcProgram_File_Error_Path = dcFile_Path
                    '
                    History_Aggregate_Error_Form.ShowDialog()
                    '
                End Try
                '
            Loop While dcProgram_File_Error_Return = "Retry"
            '
            History_Module_Extension_Data_Sort()
            '
        End If
        '
    End Sub
    Public Sub History_Module_Extension_Data_Search()
        '
        dtExtension_Data_Check = "N"
        '
        dtExtension_Data_File_Name = LCase(System.IO.Path.GetFileName(dtExtension_Data_Path))
        ' The key is "*" plus the lowercased extension, so C:\Work\Report.TXT gives *.txt. Data
        ' entries match only when their Kaku is stored in this same lowercase form, because
        ' equality is tested directly.
        dtExtension_Data_Kaku = LCase("*" & System.IO.Path.GetExtension(dtExtension_Data_Path))
        '
        Dim dcEnded As Short
        ' A path with no extension gives just "*", which is treated as having no handler.
        If dtExtension_Data_Kaku = "*" Then
            dtExtension_Data_Check = "S"
        Else
            '
            For dtExtension_Index_Entry = 1 To dtExtension_Index_Use_Entry
                ' Each index block holds the largest Kaku of its run, so the first block whose
                ' Kaku is not below the target is the only one that can contain it. If the target
                ' is above every block, no block is scanned and the result stays N.
                If dtExtension_Index(dtExtension_Index_Entry - 1).Kaku >= dtExtension_Data_Kaku Then
                    dtExtension_Proc_Entry = dtExtension_Index(dtExtension_Index_Entry - 1).Start_Entry
                    dcEnded = dtExtension_Index(dtExtension_Index_Entry - 1).Ended_Entry
                    '
                    Do While dtExtension_Proc_Entry <= dcEnded
                        ' Inside the sorted block, an equal Kaku decides the result by its Status
                        ' (A gives F, anything else gives S), and a greater Kaku means the target
                        ' is absent (S). Because the block's last key is not below the target, the
                        ' scan always stops with F or S.
                        If dtExtension_Data(dtExtension_Proc_Entry - 1).Kaku = dtExtension_Data_Kaku Then
                            Select Case dtExtension_Data(dtExtension_Proc_Entry - 1).Status
                                Case "A"
                                    dtExtension_Data_Check = "F"
                                    Exit Do
                                Case Else
                                    dtExtension_Data_Check = "S"
                                    Exit Do
                            End Select
                        Else
                            If dtExtension_Data(dtExtension_Proc_Entry - 1).Kaku > dtExtension_Data_Kaku Then
                                dtExtension_Data_Check = "S"
                                Exit Do
                            End If
                        End If
                        '
                        dtExtension_Proc_Entry += 1
                        '
                    Loop
                End If
                If dtExtension_Data_Check = "F" Or
                   dtExtension_Data_Check = "S" Then
                    Exit For
                End If
            Next
            '
        End If
        '
        Select Case dtExtension_Data_Check
            ' Only F leads to a handler. The entry number is kept, and Mode P gives P while any
            ' other mode gives K; S and an unscanned N both end as N.
            Case "F"
                dtExtension_Data_Program_Entry = dtExtension_Proc_Entry
                '
                Select Case dtExtension_Data(dtExtension_Proc_Entry - 1).Mode
                    Case "P"
                        dtExtension_Data_Check = "P"
                    Case Else
                        dtExtension_Data_Check = "K"
                End Select
                '
            Case Else
                dtExtension_Data_Check = "N"
        End Select
        '
    End Sub
    Public Sub History_Module_Extension_Data_Sort()
        '
        If dtExtension_Data_Use_Entry < 1 Then
            ' With no entry no index is built, so Search scans no block and returns "N".
            dtExtension_Index_Use_Entry = 0
        Else
            '
            '起動プログラムソート処理
            '
            For dtExtension_Data_Entry = 1 To dtExtension_Data_Use_Entry - 1
                ' Exchange sort into ascending Kaku. Dmy00 holds the smallest value seen so far
                ' for the current slot; each smaller later entry is swapped in, the displaced one
                ' is written back at that later position, and finally the smallest is written into
                ' the slot. For example, c, a, b becomes a, c, b after the first slot and a, b, c
                ' after the second. Entries with equal Kaku need not keep their file order, and a
                ' search returns whichever of them ends up first.
                dtExtension_Data_Dmy00 = dtExtension_Data(dtExtension_Data_Entry - 1)
                For dtExtension_Sort_Entry = dtExtension_Data_Entry + 1 To dtExtension_Data_Use_Entry
                    If dtExtension_Data_Dmy00.Kaku > dtExtension_Data(dtExtension_Sort_Entry - 1).Kaku Then
                        dtExtension_Data_Dmy01 = dtExtension_Data_Dmy00
                        dtExtension_Data_Dmy00 = dtExtension_Data(dtExtension_Sort_Entry - 1)
                        dtExtension_Data(dtExtension_Sort_Entry - 1) = dtExtension_Data_Dmy01
                    End If
                Next
                dtExtension_Data(dtExtension_Data_Entry - 1) = dtExtension_Data_Dmy00
            Next
            '
            '起動プログラムインデックス処理
            '
            If dtExtension_Data_Use_Entry <= 20 Then
                ' Twenty or fewer entries get a single block covering them all, keyed by the last
                ' and therefore largest Kaku.
                dtExtension_Index_Use_Entry = 1
                dtExtension_Index_Entry = 1
                dtExtension_Index(dtExtension_Index_Entry - 1).Entry = dtExtension_Index_Entry
                dtExtension_Index(dtExtension_Index_Entry - 1).Kaku = dtExtension_Data(dtExtension_Data_Use_Entry - 1).Kaku
                dtExtension_Index(dtExtension_Index_Entry - 1).Start_Entry = 1
                dtExtension_Index(dtExtension_Index_Entry - 1).Ended_Entry = dtExtension_Data_Use_Entry
            Else
                ' Otherwise, blocks of 20 are cut in order, each keyed by the Kaku at its end,
                ' with the final block clipped to the entry count. With 45 entries the blocks are
                ' 1-20, 21-40 and 41-45, and the index use count ends at 3. At most
                ' dtExtension_Index_Max_Entry blocks are built.
                dtExtension_Index_Start_Entry = 1
                dtExtension_Index_Ended_Entry = dtExtension_Index_Start_Entry + 19
                For dtExtension_Index_Entry = 1 To dtExtension_Index_Max_Entry
                    dtExtension_Index(dtExtension_Index_Entry - 1).Entry = dtExtension_Index_Entry
                    dtExtension_Index(dtExtension_Index_Entry - 1).Kaku = dtExtension_Data(dtExtension_Index_Ended_Entry - 1).Kaku
                    dtExtension_Index(dtExtension_Index_Entry - 1).Start_Entry = dtExtension_Index_Start_Entry
                    dtExtension_Index(dtExtension_Index_Entry - 1).Ended_Entry = dtExtension_Index_Ended_Entry
                    If dtExtension_Index_Ended_Entry < dtExtension_Data_Use_Entry Then
                        dtExtension_Index_Start_Entry = dtExtension_Index_Ended_Entry + 1
                        dtExtension_Index_Ended_Entry = dtExtension_Index_Start_Entry + 19
                        If dtExtension_Index_Ended_Entry > dtExtension_Data_Use_Entry Then
                            dtExtension_Index_Ended_Entry = dtExtension_Data_Use_Entry
                        End If
                        dtExtension_Index_Use_Entry = dtExtension_Index_Entry
                    Else
                        dtExtension_Index_Use_Entry = dtExtension_Index_Entry
                        Exit For
                    End If
                Next
            End If
            '
        End If
        '
    End Sub
End Module
