' Saves the rows shown in the history grid to a timestamped file and logs the save. The save
' routine refuses an empty grid and builds the target path in dcProgram_History_Master_Path from
' the menu and filter mode the form was opened with. It then copies each shown row's record number
' into dtHistory_Data_View through History_View_DataGlaView_Column_No_Read, calls the module's CSV
' writer, builds the log text and shows a confirmation. Menus other than Master, Sum_Master,
' Save_Master and Filter end before anything is written.
Imports System.IO

Partial Public Class History_View_Form
    Inherits System.Windows.Forms.Form

    '****************  History_Data_Save_Button_Click
    '   機能：アクセス情報をCsv Fileに出力するClickDayProcedure
    '   引数：なし
    '   戻値：なし
    '******************************************************************
    Private Sub History_View_Save_Button_Proc_Save_File()
        '表示データのある時のみCsv File書き込み実行
        If History_DataGridView.Rows.Count <= 0 Then
            '長形式表示
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            ' With no rows there is nothing to save, so the shared short-message fields are filled
            ' with a warning and the routine returns before any path or file is made.
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W アクセス履歴View" & vbCrLf & "Save保存するアクセス履歴が展開されていません。"
            History_Short_Msg()
            Exit Sub
        End If

        ' The two parts join into a day stamp, an underscore, a time stamp and the fixed extension
        ' ".Save_Master", and every menu branch below ends its file name with this suffix.
        Dim dcHistory_Day = Format(Now, "yyyyMMdd") & "_"
        Dim dcHistory_Time = Format(Now, "HHmmss") & ".Save_Master"
        Dim wkHistory_File As String

        'Form起動Menuに対応した保存File名作成
        Select Case dtHistory_View_Form_Menu
            Case Is = "Master"
                ' Each branch puts the full target path into the shared
                ' dcProgram_History_Master_Path, and the log text below also shows that path.
                dcProgram_History_Master_Path = dcProgram_View_File_Dir & "\" & dcProgram_History_View_Master & dcHistory_Day & dcHistory_Time
                '----------------------------Folder Filter DrivetoMaster 新規Menu処理----------------
            Case Is = "Sum_Master"
                dcProgram_History_Master_Path = dcProgram_View_File_Dir & "\" & dcProgram_History_View_Sum_Master & dcHistory_Day & dcHistory_Time
                '----------------------------Folder Filter DrivetoMaster 新規Menu処理----------------
            Case Is = "Save_Master"
                ' Save_Master builds its name from the same prefix as Sum_Master.
                dcProgram_History_Master_Path = dcProgram_View_File_Dir & "\" & dcProgram_History_View_Sum_Master & dcHistory_Day & dcHistory_Time
            Case Is = "Filter"
                Select Case dtHistory_View_Form_Mode
                    Case Is = "Folder"
                        Dim wkFolder = ""
                        wkFolder = dtFolder_View_File_Path
                        ' GetFileNameWithoutExtension returns an empty string when the folder path
                        ' ends in a separator, as a drive root does. In that case "Root)_" is
                        ' appended, so "C:\" becomes "C#_Root)_" once ":" turns to "#" and "\"
                        ' turns to "_".
                        If Path.GetFileNameWithoutExtension(dtFolder_View_File_Path) = "" Then
                            wkHistory_File = Replace(Replace(dtFolder_View_File_Path & "Root)_", ":", "#"), "\", "_")
                        Else
                            ' Otherwise only the first seven characters of the path are kept,
                            ' followed by the last folder name, so "C:\Data\Sub" gives "C#_Data" +
                            ' ")_" + "Sub" + "_".
                            wkHistory_File = Replace(Replace(Strings.Left(dtFolder_View_File_Path, 7), ":", "#"), "\", "_") & ")_" & Path.GetFileNameWithoutExtension(dtFolder_View_File_Path) & "_"
                        End If
                        '----------------------------Folder Filter Filetoextension 新規Menu処理----------------
                        dcProgram_History_Master_Path = dcProgram_View_File_Dir & "\" & dcProgram_History_View_Folder & wkHistory_File & dcHistory_Day & dcHistory_Time
                        '----------------------------Folder Filter Filetoextension 新規Menu処理----------------
                    Case Is = "File"
                        ' Dots in the file name become underscores, so "a.txt" gives "a_txt)_".
                        wkHistory_File = Replace(dtHistory_View_File_Name, ".", "_") & ")_"
                        '----------------------------Folder Filter Filetoextension 新規Menu処理----------------
                        dcProgram_History_Master_Path = dcProgram_View_File_Dir & "\" & dcProgram_History_View_File & wkHistory_File & dcHistory_Day & dcHistory_Time
                    Case Is = "Extension"
                        ' Only the first registered extension goes into the file name, prefixed
                        ' with "@", so an entry ".log" gives "@_log)_".
                        dtHistory_View_File_Kaku = "@" & dtHistory_Extension_Data(0)
                        wkHistory_File = Replace(dtHistory_View_File_Kaku, ".", "_") & ")_"
                        dcProgram_History_Master_Path = dcProgram_View_File_Dir & "\" & dcProgram_History_View_Extension & wkHistory_File & dcHistory_Day & dcHistory_Time
                End Select
            ' Any other menu value leaves without saving or logging.
            Case Else
                '----------------------------Folder Filter Filetoextension 新規Menu未処理----------------
                Exit Sub
        End Select
        ' Making the first cell current scrolls the grid back to the top when that cell is off
        ' screen.
        If History_DataGridView(0, 0).Displayed = False Then History_DataGridView.CurrentCell = History_DataGridView(0, 0)
        '保存記録件数読込
        History_View_DataGlaView_Column_No_Read()

        ' The write runs only after the target path and the record-number list above have been
        ' set.
        History_View_Module_History.History_View_Module_dtHistory_Data_Csv_Write()
        ' The title and log text differ per menu. Each title carries the saved entry count with
        ' thousands separators, so 12345 shows as "12,345".
        Select Case dtHistory_View_Form_Menu
            Case Is = "Master", "Sum_Master", "Save_Master"
                '書き込み後Log登録
                dcLog_Save_Title = "History_View Save " & dtHistory_View_Form_Menu & " Entry ： " & Format(dtHistory_Data_View_Use_Entry, "#,##0")
                dcLog_Save_Log = "Histoory_Path ： " & dcProgram_History_Master_Path
            Case Is = "Filter"
                Select Case dtHistory_View_Form_Mode
                    Case Is = "Folder"
                        dcLog_Save_Title = "アクセス履歴(Filter Folder) Save Entry ： " & Format(dtHistory_Data_View_Use_Entry, "#,##0")
                        dcLog_Save_Log = "Folder : " & dtFolder_View_File_Path & vbCrLf
                        dcLog_Save_Log = dcLog_Save_Log & "Histoory_Path ： " & dcProgram_History_Master_Path
                    Case Is = "File"
                        dcLog_Save_Title = "アクセス履歴(Filter File) Save Entry ： " & Format(dtHistory_Data_View_Use_Entry, "#,##0")
                        dcLog_Save_Log = "File : " & dtHistory_View_File_Name & vbCrLf
                        dcLog_Save_Log = dcLog_Save_Log & "Histoory_Path ： " & dcProgram_History_Master_Path
                    Case Is = "Extension"
                        dcLog_Save_Title = "アクセス履歴(Filter Extension) Save Entry ： " & Format(dtHistory_Data_View_Use_Entry, "#,##0")
                        dcLog_Save_Log = "Extension ： "
                        '拡張子登録配列数拡張子順に連結
                        For wkCount = 1 To dtHistory_Extension_Entry
                            ' Extensions are appended in registration order with no separator
                            ' between entries, reading dtHistory_Extension_Kaku from index 0 to
                            ' dtHistory_Extension_Entry minus one, so a count of zero adds none.
                            dcLog_Save_Log = dcLog_Save_Log & "Entry " & wkCount & " ： " & dtHistory_Extension_Kaku(wkCount - 1)
                        Next
                        dcLog_Save_Log = dcLog_Save_Log & vbCrLf & "Histoory_Path ： " & dcProgram_History_Master_Path
                End Select
            ' Any other menu adds no title or log text here.
            Case Else
                '----------------------------Folder Filter Filetoextension 新規Menu未処理----------------
        End Select
        ' The log save comes after the title and text above have been set, and the header message
        ' is rebuilt after it.
        History_View_Process_Memory_Make()
        '書き込み後Log登録処理実行
        History_View_Module_Log_Process.History_View_Module_Log_Data_Save()

        History_View_Hdr_Message_Make()
        '長形式表示
        dtShort_Msg_Width = 350
        dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
        dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
        ' The confirmation uses the same message position and width as the empty-grid warning.
        dtShort_Mag = "*I アクセス履歴View" & vbCrLf & "表示中のアクセス履歴をSave保存しました。"
        History_Short_Msg()
        '----------Sub End-----------------

    End Sub

    '****************  History_View_DataGlaView_Column_No_Read
    '   機能：表示中のアクセス情報の記録番号を読込記録件数、表示Entry数を更新する
    '   引数：dtHistory_Data_Use_Entry       :Historyデータ使用Entry数
    '         dtHistory_Data_Entry           :Historyデータ取得位置Entry
    '         dtHistory_Data(,)              :アクセス履歴データ
    '   戻値：なし
    '******************************************************************
    Private Sub History_View_DataGlaView_Column_No_Read()

        Dim wkHistory_Column_No As Short

        ' The grid's row count becomes both the view entry count and the record count. Each row i,
        ' counted from 1, stores its viColumn_No cell in dtHistory_Data_View(i - 1), so three rows
        ' fill indexes 0 to 2 in display order. The implicit conversion to Short throws for a
        ' non-numeric value or one above 32767.
        If History_DataGridView.Rows.Count > 0 Then
            '表示Entry数としてDataGlalView行数登録
            dtHistory_Data_View_Use_Entry = History_DataGridView.Rows.Count

            '表示中の記録番号を記録番号配列に登録しDataGlalView行数分Loop
            For dtHistory_Data_View_Entry = 1 To dtHistory_Data_View_Use_Entry

                '記録番号配列に該当位置の記録番号登録
                wkHistory_Column_No = History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_No").Value
                ' The shared dtHistory_Data_View_Entry serves as the loop counter, so after the
                ' loop it holds the row count plus one.
                dtHistory_Data_View(dtHistory_Data_View_Entry - 1) = wkHistory_Column_No
            Next
            '表示中の記録件数を記録件数として取得
            dtHistory_Data_Use_Entry = dtHistory_Data_View_Use_Entry
        Else
            ' An empty grid zeroes the record count and the entry position and leaves
            ' dtHistory_Data_View as it was.
            dtHistory_Data_Use_Entry = 0
            dtHistory_Data_View_Entry = 0
        End If
        '----------Sub End-----------------

    End Sub

End Class
