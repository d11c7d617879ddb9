' Shows the monthly access-history aggregate view's operations menu and save menu, and writes the
' grid rows to a quoted, comma-separated file. Both menus work the same way: they fill the shared
' dtLeft_Form_Menu array, the entry count and the position fields, show
' History_Aggregate_Left_Menu_Form modally, dispose it, then branch on dtLeft_Form_Select. Saving
' compares paths to choose between overwriting the master file and writing a timestamped copy, and
' records the choice in dtHistory_Aggregate_Master_Mode. History_Aggregate_View_Read_And_Write
' then reads that mode to pick its target file. The write reports its outcome through
' dcProgram_File_Error_Return, and only "Normal" leads to the log save and the status text.
Imports System.IO
Partial Public Class History_Aggregate_View_Form
    Inherits System.Windows.Forms.Form

    Private Sub History_Right_Menu_Button_Proc()

        ' Messages are placed offset from the form's top-left corner by the image button's size.
        ' For example, a form at Top 100 with a 40-pixel-high button puts messages at Top 140. The
        ' left menu below reuses the same point.
        dtHistory_Aggregate_Form_Msg_Top = Me.Top + History_Aggregate_Image_Button.Height
        dtHistory_Aggregate_Form_Msg_Left = Me.Left + History_Aggregate_Image_Button.Width

        dtLeft_Form_Req_Top = dtHistory_Aggregate_Form_Msg_Top
        dtLeft_Form_Req_Left = dtHistory_Aggregate_Form_Msg_Left

        ' With option 0 the menu shows eight items. Any other value raises the count to nine and
        ' adds the table-dump test item in slot 9.
        Select Case dtOption_Select_116
            Case 0
                dtLeft_Form_Req_Menu_Entry = 8
            Case Else
                dtLeft_Form_Req_Menu_Entry = 9
                dtLeft_Form_Menu(9) = "[Test]テーブルダンプ　"
        End Select
        ' Slot 0 is the menu heading. Slots 1 to 8 match the Case numbers in the Select below, so
        ' moving an item means changing both places.
        dtLeft_Form_Menu(0) = "アクセス履歴月次集計の操作メニュー"
        dtLeft_Form_Menu(1) = "[集計]選択されたアクセス履歴月次集計の削除　"
        dtLeft_Form_Menu(2) = "[集計]選択されたアクセス履歴月次集計の削除解除　"
        dtLeft_Form_Menu(3) = "[集計]Hold状態のアクセス履歴月次集計の削除　"
        dtLeft_Form_Menu(4) = "[集計]Hold状態のアクセス履歴月次集計の削除解除　"
        dtLeft_Form_Menu(5) = "[集計]削除されたアクセス履歴月次集計の抹消　"
        dtLeft_Form_Menu(6) = "[集計]削除されたアクセス履歴月次集計の解除　"
        dtLeft_Form_Menu(7) = "[集計]アクセス履歴月次集計の再読込み　"
        dtLeft_Form_Menu(8) = "[集計]ログの出力　"

        ' ShowDialog blocks until the menu closes, so dtLeft_Form_Select is only read after the
        ' user has chosen. Disposing the default instance makes the next reference build a fresh
        ' form from the menu fields set just before it.
        History_Aggregate_Left_Menu_Form.ShowDialog()

        History_Aggregate_Left_Menu_Form.Dispose()

        ' A value outside 1 to 9, such as a cancelled menu, falls to Case Else and does nothing.
        Select Case dtLeft_Form_Select
            Case 1          ' "[集計]選択されたアクセス履歴月次集計の削除　"

                History_Aggregate_Select_Data_Delete()

            Case 2          ' "[集計]選択されたアクセス履歴月次集計の削除解除　"

                History_Aggregate_Select_Data_Delete_Reset()

            Case 3          '"[集計]Hold状態のアクセス履歴月次集計の削除　"

                History_Aggregate_Hold_Data_Delete()

            Case 4          '"[集計]Hold状態のアクセス履歴月次集計の削除解除　"

                History_Aggregate_Hold_Data_Delete_Reset()

            Case 5          '"[集計]削除されたアクセス履歴月次集計の抹消　"

                History_Aggregate_Delete_Data_Erase()

            Case 6          '"[集計]削除されたアクセス履歴月次集計の解除　"

                History_Aggregate_All_Delete_Data_Reset()

            Case 7           '"[集計]アクセス履歴月次集計の再読込み　"

                History_View_History_Data_ReRead()

            Case 8      ' "[集計]ログの出力　"

                History_View_Log_Output()

            Case 9      ' "[Test]テーブルダンプ　"

                ' The test item runs two dump routines in this order: the option data first, then
                ' the extension list.
                History_View_Module_Log_Process.History_Module_Log_Data_Option()

                History_View_Module_Log_Process.History_Module_Log_Data_dtExtension_List()

            Case Else

        End Select

    End Sub

    ' ------------------------------------------------
    '   選択されたアクセス履歴月次集計の削除
    ' ------------------------------------------------

    Private Sub History_View_Right_Menu_Select_History_Delete()

        Dim wsIndex As Short
        Dim wsCellValue As Short
        Dim wsCount As Short

        ' An empty grid means nothing has been loaded yet, so the method only warns.
        If History_Aggregate_DataGridView.Rows.Count > 0 Then

            wsCount = 0

            ' Only highlighted rows are examined. Each one qualifies only if its dtHistory_Data
            ' entry is not already "D" and its grid status is "H".
            For Each DataGridViewRow As DataGridViewRow In History_Aggregate_DataGridView.SelectedRows

                wsIndex = DataGridViewRow.Index

                ' viColumn_No holds a 1-based record number, so it is shifted to the 0-based array
                ' index: No 5 reads dtHistory_Data(4).
                wsCellValue = History_Aggregate_DataGridView.Rows.Item(wsIndex).Cells("viColumn_No").Value

                ' 既に削除されているかを判定する

                If Not (dtHistory_Data(wsCellValue - 1).Status = "D") Then

                    ' Rows in any other status are passed over silently and are not counted.
                    If History_Aggregate_DataGridView.Rows.Item(wsIndex).Cells("viColumn_Status_Char").Value = "H" Then

                        ' The prior status "H" is kept in Status_Old before the row becomes "D".
                        ' The writer later keeps this old value only for deleted rows.
                        History_Aggregate_DataGridView.Rows.Item(wsIndex).Cells("viColumn_Status_Old").Value = "H"

                        History_Aggregate_DataGridView.Rows.Item(wsIndex).Cells("viColumn_Status_Char").Value = "D"

                        wsCount += 1

                    End If

                End If

            Next

            ' The count, not the selection, decides the message. If rows were selected but none
            ' were in "H" status, the "nothing selected" warning still appears.
            If wsCount > 0 Then

                ' The grid is redrawn from the history data before the selection is cleared and
                ' the result is reported.
                Call History_View_DataGridView_History_Data()

                History_Aggregate_DataGridView.ClearSelection()

                dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
                dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
                dtShort_Msg_Width = 350
                ' Format with "#,##0" adds digit grouping, so a count of 1234 is shown as 1,234.
                dtShort_Mag = "*I アクセス履歴月次集計View(削除)" & vbCrLf & "アクセス履歴を削除しました。　削除エントリ ：　" & Format(wsCount, "#,##0")
                History_Short_Msg()

            Else

                dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
                dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W アクセス履歴月次集計View(削除)" & vbCrLf & "削除するアクセス履歴が選択されていません。"
                History_Short_Msg()

            End If

        Else

            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*W アクセス履歴月次集計View(削除)" & vbCrLf & "アクセス履歴が展開されていません。"
            History_Short_Msg()

        End If

    End Sub

    ' ------------------------------------------------
    ' アクセス履歴月次集計の再読込み
    ' ------------------------------------------------

    Private Sub History_View_History_Data_ReRead()

        ' The mode is put back to Master before the grid is reloaded.
        dtHistory_Aggregate_Master_Mode = "Master"

        History_View_DataGridView_History_Data()

        dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
        dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
        dtShort_Msg_Width = 400
        dtShort_Mag = "*I アクセス履歴月次集計View(再読込み)" & vbCrLf & "アクセス履歴月次集計の再読込みしました。"
        History_Short_Msg()

    End Sub

    ' --------------------------------------------------
    '   アクセス履歴月次集計の保存
    ' --------------------------------------------------

    Private Sub History_Aggregate_Save_Button_Click(sender As Object, e As EventArgs) Handles History_Aggregate_Save_Button.Click

        History_Aggregate_DataGridView.ClearSelection()

        ' A save needs both a loaded master path and at least one grid row. Otherwise it warns and
        ' stops before any menu is shown.
        If (dtHistory_Aggregate_Master_Path = "") Or (History_Aggregate_DataGridView.Rows.Count < 1) Then

            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W アクセス履歴月次集計View(保存)" & vbCrLf & "アクセス履歴月次集計が選択されてません。"
            History_Short_Msg()

            Exit Sub

        End If

        ' This call sets dtHistory_Folder_Master_Status and dtHistory_Folder_Master, which the
        ' mode choice below reads.
        History_Aggregate_Module_Folder_Aggregate_Master()

        Select Case dtHistory_Folder_Master_Status

            Case Is = "F"

                ' Both paths have backslashes turned into the platform separator before an
                ' ordinal, case-sensitive comparison. Only an exact match with the folder's master
                ' file makes this a Master view; everything else is treated as a saved copy.
                If dtHistory_Folder_Master.Path.Replace("\"c, IO.Path.DirectorySeparatorChar) = dtHistory_Aggregate_Master_Path.Replace("\"c, IO.Path.DirectorySeparatorChar) Then

                    dtHistory_Aggregate_Master_Mode = "Master"

                Else

                    dtHistory_Aggregate_Master_Mode = "Save"

                End If

            Case Else

                dtHistory_Aggregate_Master_Mode = "Save"

        End Select

        ' The save menu is anchored under the right panel rather than at the message point.
        dtLeft_Form_Req_Top = Me.Top + History_Aggregate_Right_Panel.Height
        dtLeft_Form_Req_Left = Me.Left + History_Aggregate_Right_Panel.Left

        dtLeft_Form_Proc_Mode = "L"

        ' A master view offers only "Save copy" (one entry). A saved copy offers "overwrite" and
        ' "Save copy" (two entries).
        Select Case dtHistory_Aggregate_Master_Mode

            Case Is = "Master"

                dtLeft_Form_Req_Menu_Entry = 1
                dtLeft_Form_Menu(0) = "アクセス履歴月次集計の保存メニュー"
                dtLeft_Form_Menu(1) = "[集計]表示中アクセス履歴月次集計のSave保存　"

            Case Else

                dtLeft_Form_Req_Menu_Entry = 2
                dtLeft_Form_Menu(0) = "アクセス履歴月次集計の保存メニュー"
                dtLeft_Form_Menu(1) = "[集計]表示中アクセス履歴月次集計の上書き保存　"
                dtLeft_Form_Menu(2) = "[集計]表示中アクセス履歴月次集計のSave保存　"

        End Select

        History_Aggregate_Left_Menu_Form.ShowDialog()

        History_Aggregate_Left_Menu_Form.Dispose()

        ' The same selection number means different things per mode: in Master, 1 writes a copy;
        ' in Save, 1 overwrites and 2 writes a copy. Any other selection writes nothing.
        Select Case dtHistory_Aggregate_Master_Mode

            Case Is = "Master"

                Select Case dtLeft_Form_Select

                    Case 1      '"[集計]表示中アクセス履歴月次集計のSave保存　"

                        ' The mode is changed before the write because
                        ' History_Aggregate_View_Read_And_Write picks the file from it.
                        dtHistory_Aggregate_Master_Mode = "Save"

                        History_Aggregate_Data_Save_Write()

                End Select

            Case Is = "Save"

                Select Case dtLeft_Form_Select

                    Case 1      '"[集計]表示中アクセス履歴月次集計の上書き保存　"

                        dtHistory_Aggregate_Master_Mode = "Master"

                        History_Aggregate_Data_Master_Write()

                    Case 2        '"[集計]表示中アクセス履歴月次集計のSave保存　"

                        dtHistory_Aggregate_Master_Mode = "Save"

                        History_Aggregate_Data_Save_Write()

                    Case Else

                End Select

        End Select

    End Sub

    Private Sub History_Aggregate_Data_Master_Write()

        ' Without grid rows the write routine is never reached and only a warning is shown.
        If History_Aggregate_DataGridView.Rows.Count > 0 Then

            dtHistory_Aggregate_Master_Mode = "Master"

            History_Aggregate_View_Read_And_Write()

            ' Anything other than "Normal" means the error form already handled the failure, so
            ' logging and messages are skipped.
            Select Case dcProgram_File_Error_Return

                Case Is = "Normal"

                    ' The log title carries the row count the writer stored in
                    ' dtHistory_View_Use_Entry.
                    dcLog_Save_Title = "選択されたアクセス履歴月次集計の上書き保存 Entry ： " & Format(dtHistory_View_Use_Entry, "#,##0")

                    dcLog_Save_Log = "Write_File : " & dtHistory_Aggregate_Master_Path

                    ' The message data is gathered before History_View_Module_Log_Data_Save, which
                    ' writes the log from dcLog_Save_Title and dcLog_Save_Log.
                    Call History_Aggregate_Message_Process_Data_Get()

                    History_View_Module_Log_Process.History_View_Module_Log_Data_Save()

                    ' The button text shows how many entries were saved and the file they went to.
                    History_Aggregate_ComboBox_Button.Text = " 保存件数 ： " & Format(dtHistory_View_Use_Entry, "#,##0") & " エントリ  " & vbCrLf & " Write Path ： " & dtHistory_Aggregate_Master_Path

                    dtShort_Msg_Width = 400

                    dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top

                    dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left

                    dtShort_Mag = "*I アクセス履歴月次集計View(保存)" & vbCrLf & "表示中のアクセス履歴月次集計を上書き保存しました。"
                    History_Short_Msg()

                Case Else

            End Select

        Else

            dtShort_Msg_Width = 350
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*W アクセス履歴月次集計View(保存)" & vbCrLf & "アクセス履歴月次集計情報が展開されてません。"
            History_Short_Msg()

        End If

    End Sub

    Private Sub History_Aggregate_Data_Save_Write()

        If History_Aggregate_DataGridView.Rows.Count > 0 Then

            dtHistory_Aggregate_Master_Mode = "Save"

            History_Aggregate_View_Read_And_Write()

            Select Case dcProgram_File_Error_Return

                Case Is = "Normal"

                    dcLog_Save_Title = "選択されたアクセス履歴月次集計の保存 Save Entry ： " & Format(dtHistory_View_Use_Entry, "#,##0")

                    ' A copy logs both the source master path and the newly built save path, on
                    ' two lines.
                    dcLog_Save_Log = "Original_File : " & dtHistory_Aggregate_Master_Path & vbCrLf
                    dcLog_Save_Log = dcLog_Save_Log & "Save_File      ： " & dtHistory_Aggregate_Master_Save_Path

                    Call History_Aggregate_Message_Process_Data_Get()

                    History_View_Module_Log_Process.History_View_Module_Log_Data_Save()

                    ' dtHistory_Aggregate_Master_Save_Path was set by the writer during this same
                    ' call, so it names the file just written.
                    History_Aggregate_ComboBox_Button.Text = " 保存件数 ： " & Format(dtHistory_View_Use_Entry, "#,##0") & " エントリ  " & vbCrLf & " Save Path ： " & dtHistory_Aggregate_Master_Save_Path

                    dtShort_Msg_Width = 400

                    dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top

                    dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left

                    dtShort_Mag = "*I アクセス履歴月次集計View(保存)" & vbCrLf & "表示中のアクセス履歴月次集計をSave保存しました。"
                    History_Short_Msg()

                Case Else

            End Select

        Else

            dtShort_Msg_Width = 350
            dtShort_Mag_Top = dtHistory_Aggregate_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Aggregate_Form_Msg_Left
            dtShort_Mag = "*W アクセス履歴月次集計View(保存)" & vbCrLf & "アクセス履歴月次集計情報が展開されてません。"
            History_Short_Msg()

        End If

    End Sub

    Private Sub History_Aggregate_View_Read_And_Write()

        Dim wsFil_Name As String
        Dim wsField As String
        Dim wsText As String

        Select Case dtHistory_Aggregate_Master_Mode

            Case Is = "Master"

                wsFil_Name = dtHistory_Aggregate_Master_Path

            Case Is = "Save"

                ' The copy is named from the master's year-month plus the current date and time.
                dcProgram_Aggregate_Save_Date_MM = dcProgram_Aggregate_Master_Date_yyyymm
                dcProgram_Aggregate_Save_Date = Format(Now(), "yyyyMMdd") & "_"
                dcProgram_Aggregate_Save_Time = Format(Now(), "HHmmss")

                ' The resulting name has the form home dir, history dir, backslash, save prefix,
                ' yyyymm, "_", yyyyMMdd, "_", HHmmss, then the extension. Two saves in the same
                ' second produce the same name.
                dtHistory_Aggregate_Master_Save_Path = dcProgram_Home_Dir & dcProgram_History_Dir & "\" & dcProgram_Aggregate_Save_File &
                                           dcProgram_Aggregate_Save_Date_MM & "_" & dcProgram_Aggregate_Save_Date & dcProgram_Aggregate_Save_Time & dcProgram_Aggregate_Save_Ext

                wsFil_Name = dtHistory_Aggregate_Master_Save_Path

            Case Else

        End Select

' Retry sits after the file name is chosen, so a retry writes to the same path with the same
' timestamp.
Retry:

        dcProgram_File_Error_Return = "Normal"

        ' The row count is captured here and bounds the loop. It is also what callers report as
        ' the saved entry count.
        dtHistory_View_Use_Entry = History_Aggregate_DataGridView.Rows.Count

        ' Moving the current cell to the first cell ends any edit in progress elsewhere, so the
        ' values read below are the committed ones.
        If History_Aggregate_DataGridView.Item(0, 0).Displayed = True Then

            History_Aggregate_DataGridView.CurrentCell = History_Aggregate_DataGridView.Item(0, 0)

        End If

        Try

            ' Passing False overwrites an existing file instead of appending. Encoding.Default
            ' ties the file's byte encoding to the runtime and system settings.
            Using Writer As New System.IO.StreamWriter(wsFil_Name, False, System.Text.Encoding.Default)

                ' The edit record is reset from the init record once per write, not per row.
                ' Fields the loop never assigns, such as File_Name, keep that reset value on every
                ' row.
                dtHistory_Aggregate_Data_Edit = dtHistory_Aggregate_Data_Init

                ' The shared dtHistory_View_Entry field is the 1-based loop counter. It becomes
                ' each record's Entry and, minus one, the grid row index.
                For dtHistory_View_Entry = 1 To dtHistory_View_Use_Entry

                    dtHistory_Aggregate_Data_Edit.Entry = dtHistory_View_Entry
                    dtHistory_Aggregate_Data_Edit.Ext_Entry = 0

                    wsText = History_Aggregate_DataGridView.Rows.Item(dtHistory_View_Entry - 1).Cells("viColumn_Date").Value

                    dtHistory_Aggregate_Data_Edit.Access_Date = wsText

                    dtHistory_Aggregate_Data_Edit.Data_Entry = 0

                    dtHistory_Aggregate_Data_Edit.Changed = History_Aggregate_DataGridView.Rows.Item(dtHistory_View_Entry - 1).Cells("viColumn_Changed").Value

                    dtHistory_Aggregate_Data_Edit.Created = History_Aggregate_DataGridView.Rows.Item(dtHistory_View_Entry - 1).Cells("viColumn_Created").Value

                    dtHistory_Aggregate_Data_Edit.Deleted = History_Aggregate_DataGridView.Rows.Item(dtHistory_View_Entry - 1).Cells("viColumn_Deleted").Value

                    dtHistory_Aggregate_Data_Edit.Renamed = History_Aggregate_DataGridView.Rows.Item(dtHistory_View_Entry - 1).Cells("viColumn_Renamed").Value

                    dtHistory_Aggregate_Data_Edit.Type = History_Aggregate_DataGridView.Rows.Item(dtHistory_View_Entry - 1).Cells("viColumn_Type").Value
                    dtHistory_Aggregate_Data_Edit.ID = History_Aggregate_DataGridView.Rows.Item(dtHistory_View_Entry - 1).Cells("viColumn_ID").Value
                    dtHistory_Aggregate_Data_Edit.Status = History_Aggregate_DataGridView.Rows.Item(dtHistory_View_Entry - 1).Cells("viColumn_Status_Char").Value
                    dtHistory_Aggregate_Data_Edit.Status_Old = History_Aggregate_DataGridView.Rows.Item(dtHistory_View_Entry - 1).Cells("viColumn_Status_Old").Value

                    ' Non-deleted rows write their current status as the old status too. Only a
                    ' "D" row keeps the grid's Status_Old, for example "D" with "H".
                    If dtHistory_Aggregate_Data_Edit.Status <> "D" Then
                        dtHistory_Aggregate_Data_Edit.Status_Old = dtHistory_Aggregate_Data_Edit.Status
                    End If

                    dtHistory_Aggregate_Data_Edit.Access_Mode = History_Aggregate_DataGridView.Rows.Item(dtHistory_View_Entry - 1).Cells("viColumn_History").Value
                    dtHistory_Aggregate_Data_Edit.Path = History_Aggregate_DataGridView.Rows.Item(dtHistory_View_Entry - 1).Cells("viColumn_Path").Value

                    ' Only type "F" rows get an extension: a path ending in "report.txt" yields
                    ' ".txt". All other types get an empty string.
                    If dtHistory_Aggregate_Data_Edit.Type = "F" Then

                        dtHistory_Aggregate_Data_Edit.File_Kaku = Path.GetExtension(dtHistory_Aggregate_Data_Edit.Path)

                    Else

                        dtHistory_Aggregate_Data_Edit.File_Kaku = ""

                    End If

                    ' The total is the sum of the four activity counts, for example 3 + 1 + 0 + 2
                    ' gives 6.
                    dtHistory_Aggregate_Data_Edit.Data_Entry = dtHistory_Aggregate_Data_Edit.Changed + dtHistory_Aggregate_Data_Edit.Created + dtHistory_Aggregate_Data_Edit.Deleted + dtHistory_Aggregate_Data_Edit.Renamed

                    ' The sixteen fields are written in a fixed order, each quoted and separated
                    ' by commas. This order is the file's record layout.
                    wsField = dtHistory_Aggregate_Data_Edit.Entry
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.Ext_Entry
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.Access_Date
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.Data_Entry
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.Changed
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.Created
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.Deleted
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.Renamed
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.Type
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.ID
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.Status
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.Status_Old
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.Access_Mode
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.Path
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.File_Name
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    Writer.Write(",")

                    wsField = dtHistory_Aggregate_Data_Edit.File_Kaku
                    wsField = EncloseDoubleQuotes(wsField)

                    Writer.Write(wsField)

                    ' Each record ends with CRLF and the file has no header row.
                    Writer.Write(vbCrLf)

                Next

            End Using

        Catch ex As Exception

            ' The error name tells the user whether the master file or the save copy failed.
            Select Case dtHistory_Aggregate_Master_Mode

                Case Is = "Master"

                    dcProgram_File_Error_Name = "アクセス履歴月次集計ファイル"

                Case Is = "Save"

                    dcProgram_File_Error_Name = "アクセス履歴月次集計Saveファイル"

                Case Else

            End Select

            dcProgram_File_Error = ex.Message

            ' The mode code, message and path are left in shared fields for
            ' History_Aggregate_Error_Form to display.
            dcProgram_File_Error_Mode = "StreamWriter_W02"

            dcProgram_File_Error_Path = wsFil_Name

            History_Aggregate_Error_Form.ShowDialog()

            History_Aggregate_Error_Form.Dispose()

            ' Only when the error form sets "Retry" does control jump back, and the return value
            ' is reset to "Normal" there. Any other reply leaves it set, which the callers treat
            ' as failure.
            If dcProgram_File_Error_Return = "Retry" Then

                GoTo Retry

            End If

        End Try

    End Sub

    ''' <summary>
    ''' This returns the field in double quotes, with any quote inside it doubled, so a path that
    ''' holds a comma stays one field. An empty cell still produces a field between the commas.
    ''' </summary>
    Private Function EncloseDoubleQuotes(ByVal wsfield As String) As String

        Dim wstemp As String

        wstemp = wsfield
        If wstemp Is Nothing Then
            wstemp = ""
        End If

        ' Numeric fields arrive already converted to text, so Entry 12 becomes "12" and a value
        ' a"b becomes "a""b".
        Return """" & Replace(wstemp, """", """""") & """"

    End Function

End Class
