' Handles two jobs for the monthly access-history aggregate grid: opening the item behind a
' clicked row's button, and copying grid rows into the shared History_Aggregate_Master buffer,
' which is written out to a temp aggregate file in batches. The click handler copies the row's
' cells into the shared dtHistory_Aggregate_Data_Edit record. It then branches on the record's
' Status, Type and ID to start a registered program, Explorer or the path itself, and reports
' failures through History_Short_Msg. Both read methods delete the temp file first, reset the
' buffer and append rows. They write and reinitialize the buffer whenever Max_Entry is reached,
' and write any remainder at the end; the Select variant keeps only rows matching the current
' folder, file name or extension filter.
Imports System.IO

Partial Public Class History_Aggregate_View_Form
    Inherits Form

#Region "フォームイベント"

    Private Sub History_Aggregate_DataGridView_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles History_Aggregate_DataGridView.CellContentClick

        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim row As Short
        Dim str_date As String

        ' セルのクリックは無効
        If e.ColumnIndex <> -1 Then
            ' Only the button column reacts; a click in any other column falls through and does
            ' nothing.
            With dgv.Columns(e.ColumnIndex)
                If .Name = "viColumn_Button" Then
                    ' The zero-based RowIndex becomes a one-based entry number. String plus number
                    ' is evaluated numerically here, so RowIndex 0 gives 1 and the header's -1
                    ' gives 0, which the next check rejects.
                    row = e.RowIndex.ToString() + 1
                    If row < 1 Then
                        Exit Sub
                    End If
                    ' Entry keeps the one-based number, so every cell read below indexes Rows(row
                    ' - 1) to get back to the clicked row.
                    dtHistory_Aggregate_Data_Edit.Entry = row
                    dtHistory_Aggregate_Data_Edit.Ext_Entry = 0
                    str_date = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_Date").Value
                    ' CDate parses the date cell text with the current culture; a cell that is not
                    ' a valid date makes it throw.
                    dtHistory_Aggregate_Data_Edit.Access_Date = CDate(str_date)
                    dtHistory_Aggregate_Data_Edit.Data_Entry = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_Total").Value
                    dtHistory_Aggregate_Data_Edit.Changed = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_Changed").Value
                    dtHistory_Aggregate_Data_Edit.Created = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_Created").Value
                    dtHistory_Aggregate_Data_Edit.Deleted = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_Deleted").Value
                    dtHistory_Aggregate_Data_Edit.Renamed = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_Renamed").Value
                    str_date = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_Type").Value
                    dtHistory_Aggregate_Data_Edit.Type = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_Type").Value
                    dtHistory_Aggregate_Data_Edit.ID = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_ID").Value
                    dtHistory_Aggregate_Data_Edit.Status = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_Status_Char").Value
                    dtHistory_Aggregate_Data_Edit.Status_Old = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_Status_Old").Value
                    dtHistory_Aggregate_Data_Edit.Access_Mode = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_History").Value
                    dtHistory_Aggregate_Data_Edit.Path = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_Path").Value

                    ' File_Kaku is read from the grid only for file entries ("F"); every other
                    ' type gets an empty string.
                    If dtHistory_Aggregate_Data_Edit.Type = "F" Then
                        dtHistory_Aggregate_Data_Edit.File_Kaku = History_Aggregate_DataGridView.Rows(row - 1).Cells("viColumn_Kaku").Value
                    Else
                        dtHistory_Aggregate_Data_Edit.File_Kaku = ""
                    End If

                    ' Only entries whose status character is "A" are opened; any other status
                    ' falls to the warning at the end.
                    Select Case dtHistory_Aggregate_Data_Edit.Status
                        Case "A"

                            Select Case dtHistory_Aggregate_Data_Edit.Type
                                Case "F"

                                    ' The search is handed the file path through the shared
                                    ' dtExtension_Data_Path, and its outcome is read back from
                                    ' dtExtension_Data_Check right after the call, so the path
                                    ' must be set first.
                                    dtExtension_Data_Path = dtHistory_Aggregate_Data_Edit.Path
                                    Call History_Module_Extension_Data_Search()
                                    Select Case dtExtension_Data_Check
                                        Case "P"
                                            ' dtExtension_Proc_Entry is used as a one-based index,
                                            ' hence the - 1, to pick the registered program
                                            ' record.
                                            dtExtension_Data_Edit = dtExtension_Data(dtExtension_Proc_Entry - 1)
                                            Try
                                                ' The file path is wrapped in double quotes so that
                                                ' a path containing spaces reaches the program as a
                                                ' single argument.
                                                Process.Start(dtExtension_Data_Edit.Path, """" & dtHistory_Aggregate_Data_Edit.Path & """")
                                            Catch ex As Exception
                                                ' History_Short_Msg takes its position, width and
                                                ' text from these shared fields, so all of them are
                                                ' set before the call; the form's own message
                                                ' position is reused.
                                                dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
                                                dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
                                                dtShort_Msg_Width = 350
                                                dtShort_Mag = "*W アクセス履歴月次集計View(起動)" & vbCrLf &
                                                                "登録されたファイルにアクセスできません。"
                                                Call History_Short_Msg()
                                            End Try
                                        ' Without a registered program, the ID decides how the
                                        ' file entry is opened; an ID other than "D" or "L" does
                                        ' nothing.
                                        Case Else
                                            Select Case dtHistory_Aggregate_Data_Edit.ID
                                                Case "D"
                                                    Try
                                                        ' For info about the start location see PROCESS.START() in the .NET Documentation.
                                                        Process.Start("EXPLORER.EXE", dtHistory_Aggregate_Data_Edit.Path)
                                                    Catch ex As Exception
                                                        dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
                                                        dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
                                                        dtShort_Msg_Width = 350
                                                        dtShort_Mag = "*W アクセス履歴月次集計View(起動)" & vbCrLf &
                                                                        "登録されたファイルにアクセスできません。"
                                                        Call History_Short_Msg()
                                                    End Try

                                                Case "L"
                                                    Try
                                                        ' For "L" the path itself is started, rather than
                                                        ' being passed to Explorer as in the "D" case.
                                                        Process.Start(dtHistory_Aggregate_Data_Edit.Path)
                                                    Catch ex As Exception
                                                        dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
                                                        dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
                                                        dtShort_Msg_Width = 350
                                                        dtShort_Mag = "*W アクセス履歴月次集計View(起動)" & vbCrLf &
                                                                        "登録されたショートカットにアクセスできません。"
                                                        Call History_Short_Msg()
                                                    End Try
                                            End Select
                                    End Select
                                ' Folder entries ("P") open in Explorer. A Type other than "F" or
                                ' "P" with status "A" does nothing.
                                Case "P"
                                    Try
                                        Process.Start("EXPLORER.EXE", dtHistory_Aggregate_Data_Edit.Path)
                                    Catch ex As Exception
                                        dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
                                        dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
                                        dtShort_Msg_Width = 350
                                        dtShort_Mag = "*W アクセス履歴月次集計View(起動)" & vbCrLf &
                                                        "登録されたフォルダにアクセスできません。"
                                        Call History_Short_Msg()
                                    End Try
                            End Select
                        ' For any status other than "A", a narrower 300-wide message says the
                        ' entry cannot be accessed.
                        Case Else
                            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
                            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
                            dtShort_Msg_Width = 300
                            dtShort_Mag = "*W アクセス履歴月次集計View(起動)" & vbCrLf &
                                            "アクセスできないエントリです。"
                            Call History_Short_Msg()
                    End Select
                End If
            End With
        End If
    End Sub

#Region "Aggregate Data DataGrid View Read"
    ''' <summary>
    ''' Rebuilds the temp aggregate file from every grid row, in grid order, with no filtering.
    ''' </summary>
    Private Sub History_View_DataGridView_Aggregate_Data_Read()

        Dim index As Short
        Dim str_date As String

        ' History_Aggregateファイルの初期化
        Call History_Module_Aggregate_History_Temp_Delete()

        ' テーブルの初期化
        Call History_Aggregate_Module_Aggregat_Master_Initilaize()
        ' Use_Entry counts rows in the in-memory buffer and is reset after each write. File_Entry
        ' counts all rows taken in this run and is not reset inside the loop.
        dtHistory_Aggregate_Master_Use_Entry = 0 ' History_Aggregate_Masterの使用件数
        dtHistory_Aggregate_Master_File_Entry = 0

        ' deta 1件以上あり
        If (History_Aggregate_DataGridView.Rows.Count > 0) Then
            dtHistory_Aggregate_Master_Mode = "Temp" ' History_Aggregate_Masterの中身の書式
            ' The loop index is Short and the count goes through CShort, so this loop handles at
            ' most 32767 grid rows.
            For index = 1 To CShort(History_Aggregate_DataGridView.Rows.Count)
                ' Entry comes from the No column, not from the loop position.
                dtHistory_Aggregate_Data_Read.Entry = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_No").Value
                dtHistory_Aggregate_Data_Read.Ext_Entry = 0
                str_date = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Date").Value
                dtHistory_Aggregate_Data_Read.Access_Date = CDate(str_date)
                dtHistory_Aggregate_Data_Read.Data_Entry = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Total").Value
                dtHistory_Aggregate_Data_Read.Changed = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Changed").Value
                dtHistory_Aggregate_Data_Read.Created = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Created").Value
                dtHistory_Aggregate_Data_Read.Deleted = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Deleted").Value
                dtHistory_Aggregate_Data_Read.Renamed = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Renamed").Value
                dtHistory_Aggregate_Data_Read.Access_Mode = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_History").Value
                dtHistory_Aggregate_Data_Read.Path = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Path").Value
                dtHistory_Aggregate_Data_Read.Type = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Type").Value
                dtHistory_Aggregate_Data_Read.ID = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_ID").Value
                dtHistory_Aggregate_Data_Read.Status = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Status_Char").Value
                dtHistory_Aggregate_Data_Read.Status_Old = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Status_Old").Value
                ' Both fields are cleared first so that a non-file row never carries values left
                ' over from the previous row in the reused record.
                dtHistory_Aggregate_Data_Read.File_Name = ""
                dtHistory_Aggregate_Data_Read.File_Kaku = ""
                If dtHistory_Aggregate_Data_Read.Type = "F" Then
                    dtHistory_Aggregate_Data_Read.File_Kaku = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Kaku").Value
                    dtHistory_Aggregate_Data_Read.File_Name = System.IO.Path.GetFileName(dtHistory_Aggregate_Data_Read.Path)
                End If

                dtHistory_Aggregate_Master_Use_Entry = dtHistory_Aggregate_Master_Use_Entry + 1
                dtHistory_Aggregate_Master_File_Entry = dtHistory_Aggregate_Master_File_Entry + 1

                ' The row goes into slot Use_Entry - 1, the one right after the previous row.
                dtHistory_Aggregate_Master(dtHistory_Aggregate_Master_Use_Entry - 1) = dtHistory_Aggregate_Data_Read
                ' When the buffer fills, it is written to the temp file and emptied. Example: if
                ' Max_Entry were 3 and the grid had 7 rows, writes would happen after rows 3 and
                ' 6, the write after the loop would take row 7, and File_Entry would end at 7.
                If dtHistory_Aggregate_Master_Use_Entry >= dtHistory_Aggregate_Master_Max_Entry Then
                    dtHistory_Aggregate_Master_Mode = "Temp" ' History_Aggregate_Masterの中身の書式
                    Call History_Module_Aggregate_History_Temp_Writer()
                    ' テーブルの初期化
                    Call History_Aggregate_Module_Aggregat_Master_Initilaize()
                    dtHistory_Aggregate_Master_Use_Entry = 0 ' Extnsion_History_Masterの使用件数
                End If

            Next
        End If
        ' History_Aggregate_Masterの件数が0より大きい場合
        If (dtHistory_Aggregate_Master_Use_Entry > 0) Then
            ' Any partial batch left after the loop is written here. When the rows filled the
            ' buffer exactly, Use_Entry is 0 and no extra write happens.
            dtHistory_Aggregate_Master_Mode = "Temp" ' History_Aggregate_Masterの中身の書式
            Call History_Module_Aggregate_History_Temp_Writer()
            ' テーブルの初期化
            Call History_Aggregate_Module_Aggregat_Master_Initilaize()
        End If
    End Sub

    ''' <summary>
    ''' Works like the full read but keeps only rows matching the current filter, chosen by
    ''' dtHistory_Aggregate_Form_Type. The filter is a folder (dtFolder_View_File_Path, including
    ''' subfolders when dtFolder_View_Sub_File is "S"), a file name, or up to four extensions. A
    ''' form type other than these three selects nothing.
    ''' </summary>
    Private Sub History_View_DataGridView_Select_Aggregate_Data_Read()

        Dim index As Short
        Dim str_date As String
        Dim select_flag As Char
        Dim file_from_name As String
        Dim len_from_name As Short
        Dim len_to_name As Short

        ' History_Aggregateファイルの初期化
        Call History_Module_Aggregate_History_Temp_Delete()

        ' テーブルの初期化
        Call History_Aggregate_Module_Aggregat_Master_Initilaize()
        dtHistory_Aggregate_Master_Use_Entry = 0 ' History_Aggregate_Masterの使用件数
        dtHistory_Aggregate_Master_File_Entry = 0

        ' deta 1件以上あり
        If (History_Aggregate_DataGridView.Rows.Count > 0) Then
            dtHistory_Aggregate_Master_Mode = "Temp" ' History_Aggregate_Masterの中身の書式
            For index = 1 To CShort(History_Aggregate_DataGridView.Rows.Count)

                dtHistory_Aggregate_Data_Read.Entry = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_No").Value
                dtHistory_Aggregate_Data_Read.Ext_Entry = 0
                str_date = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Date").Value
                dtHistory_Aggregate_Data_Read.Access_Date = CDate(str_date)
                dtHistory_Aggregate_Data_Read.Data_Entry = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Total").Value
                dtHistory_Aggregate_Data_Read.Changed = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Changed").Value
                dtHistory_Aggregate_Data_Read.Created = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Created").Value
                dtHistory_Aggregate_Data_Read.Deleted = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Deleted").Value
                dtHistory_Aggregate_Data_Read.Renamed = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Renamed").Value
                dtHistory_Aggregate_Data_Read.Status_Old = dtHistory_Aggregate_Data_Edit.Status
                dtHistory_Aggregate_Data_Read.Access_Mode = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_History").Value
                dtHistory_Aggregate_Data_Read.Path = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Path").Value
                dtHistory_Aggregate_Data_Read.Type = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Type").Value
                dtHistory_Aggregate_Data_Read.ID = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_ID").Value
                dtHistory_Aggregate_Data_Read.Status = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Status_Char").Value
                dtHistory_Aggregate_Data_Read.Status_Old = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Status_Old").Value
                dtHistory_Aggregate_Data_Read.File_Name = ""
                dtHistory_Aggregate_Data_Read.File_Kaku = ""
                If dtHistory_Aggregate_Data_Read.Type = "F" Then
                    dtHistory_Aggregate_Data_Read.File_Kaku = History_Aggregate_DataGridView.Rows(index - 1).Cells("viColumn_Kaku").Value
                    dtHistory_Aggregate_Data_Read.File_Name = System.IO.Path.GetFileName(dtHistory_Aggregate_Data_Read.Path)
                End If

                ' Each row starts unselected; only a matching branch below sets "F".
                select_flag = "N"
                ' フォルダ、ファイル、拡張子のとき
                Select Case dtHistory_Aggregate_Form_Type
                    Case "Folder"
                        Select Case dtHistory_Aggregate_Data_Read.Type
                            Case "F"
                                Select Case dtFolder_View_Sub_File
                                    Case "S"
                                        ' The trailing separator keeps a sibling such as C:\Data2\a.txt
                                        ' from matching the folder C:\Data. With "S",
                                        ' C:\Data\Sub\a.txt matches through its "C:\Data\" prefix.
                                        len_from_name = CShort(Len(dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar))
                                        ' Strings.Left returns the whole path when it is shorter
                                        ' than the prefix length, so a short path simply fails the
                                        ' comparison.
                                        file_from_name = Strings.Left(dtHistory_Aggregate_Data_Read.Path, len_from_name)
                                        If dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar = file_from_name Then
                                            select_flag = "F"
                                        End If
                                    Case Else
                                        ' Without "S", only files directly in the folder match:
                                        ' for C:\Data, C:\Data\a.txt matches, but
                                        ' C:\Data\Sub\a.txt has the directory C:\Data\Sub and does
                                        ' not.
                                        If System.IO.Path.GetDirectoryName(dtHistory_Aggregate_Data_Read.Path) = dtFolder_View_File_Path Then
                                            select_flag = "F"
                                        End If
                                End Select
                            Case "P"
                                ' フォルダの場合
                                len_from_name = CShort(Len(dtFolder_View_File_Path))
                                len_to_name = CShort(Len(dtHistory_Aggregate_Data_Read.Path))
                                ' A folder entry is selected when it is exactly the filter folder.
                                If len_from_name = len_to_name And dtFolder_View_File_Path = dtHistory_Aggregate_Data_Read.Path Then
                                    select_flag = "F"
                                ElseIf len_from_name = len_to_name And dtFolder_View_File_Path < dtHistory_Aggregate_Data_Read.Path Then
                                    ' Exit For leaves the whole row loop, not just this row. Once
                                    ' a same-length folder entry compares greater than the filter
                                    ' folder, no later rows are examined, and the write after the
                                    ' loop takes only what was already gathered.
                                    Exit For
                                Else
                                    ' Without "S", a folder entry that is not the filter folder
                                    ' itself is never selected.
                                    Select Case dtFolder_View_Sub_File
                                        Case "S"
                                            len_from_name = CShort(Len(dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar))
                                            file_from_name = Strings.Left(dtHistory_Aggregate_Data_Read.Path, len_from_name)
                                            ' With "S", folders below the filter folder match by
                                            ' prefix, e.g. C:\Data\Sub for C:\Data.
                                            If dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar = file_from_name Then
                                                select_flag = "F"
                                            ElseIf dtFolder_View_File_Path & IO.Path.DirectorySeparatorChar < file_from_name Then
                                                ' If the prefix compares greater than the folder
                                                ' plus separator, the row loop ends here as well.
                                                Exit For
                                            End If
                                    End Select
                                End If
                        End Select

                    Case "File"
                        Select Case dtHistory_Aggregate_Data_Read.Type
                            Case "F"
                                ' Matching uses the bare file name from GetFileName, so a file
                                ' with that name in any folder is selected; folder entries never
                                ' match this filter.
                                If dtHistory_View_File_Name = dtHistory_Aggregate_Data_Read.File_Name Then
                                    select_flag = "F"
                                End If
                        End Select

                    Case "Ext"
                        Select Case dtHistory_Aggregate_Data_Read.Type
                            Case "F"
                                ' dtHistory_Extension_Entry gives how many
                                ' dtHistory_Extension_Data slots are in use. Only counts 1 to 4
                                ' are handled; 0 or more than 4 selects nothing.
                                Select Case dtHistory_Extension_Entry
                                    Case 1
                                        ' Only the row's extension is lowercased, so a filter
                                        ' extension stored with capitals can never match.
                                        If dtHistory_Extension_Data(0) = LCase(dtHistory_Aggregate_Data_Read.File_Kaku) Then
                                            select_flag = "F"
                                        End If
                                    Case 2
                                        If dtHistory_Extension_Data(0) = LCase(dtHistory_Aggregate_Data_Read.File_Kaku) Or dtHistory_Extension_Data(1) = LCase(dtHistory_Aggregate_Data_Read.File_Kaku) Then
                                            select_flag = "F"
                                        End If
                                    Case 3
                                        If dtHistory_Extension_Data(0) = LCase(dtHistory_Aggregate_Data_Read.File_Kaku) Or dtHistory_Extension_Data(1) = LCase(dtHistory_Aggregate_Data_Read.File_Kaku) _
                                                Or dtHistory_Extension_Data(2) = LCase(dtHistory_Aggregate_Data_Read.File_Kaku) Then
                                            select_flag = "F"
                                        End If
                                    Case 4
                                        If dtHistory_Extension_Data(0) = LCase(dtHistory_Aggregate_Data_Read.File_Kaku) Or dtHistory_Extension_Data(1) = LCase(dtHistory_Aggregate_Data_Read.File_Kaku) _
                                                Or dtHistory_Extension_Data(2) = LCase(dtHistory_Aggregate_Data_Read.File_Kaku) Or dtHistory_Extension_Data(3) = LCase(dtHistory_Aggregate_Data_Read.File_Kaku) Then
                                            select_flag = "F"
                                        End If
                                    Case Else
                                End Select
                        End Select
                End Select

                ' Selected rows are buffered and written out exactly as in the full read, so
                ' File_Entry ends as the number of rows that passed the filter.
                If select_flag = "F" Then
                    dtHistory_Aggregate_Master_Use_Entry = dtHistory_Aggregate_Master_Use_Entry + 1
                    dtHistory_Aggregate_Master_File_Entry = dtHistory_Aggregate_Master_File_Entry + 1
                    dtHistory_Aggregate_Master(dtHistory_Aggregate_Master_Use_Entry - 1) = dtHistory_Aggregate_Data_Read
                    If dtHistory_Aggregate_Master_Use_Entry >= dtHistory_Aggregate_Master_Max_Entry Then
                        Call History_Module_Aggregate_History_Temp_Writer()
                        ' テーブルの初期化
                        Call History_Aggregate_Module_Aggregat_Master_Initilaize()
                        dtHistory_Aggregate_Master_Use_Entry = 0 ' Aggregate_Masterの使用件数
                    End If
                End If

            Next
        End If
        ' History_Aggregate_Masterの件数が0より大きい場合
        If (dtHistory_Aggregate_Master_Use_Entry > 0) Then
            ' Writes the final partial batch; the write is skipped when nothing was selected or
            ' when the last batch filled the buffer exactly.
            Call History_Module_Aggregate_History_Temp_Writer()
            ' テーブルの初期化
            Call History_Aggregate_Module_Aggregat_Master_Initilaize()
        End If
    End Sub

#End Region

#End Region

End Class
