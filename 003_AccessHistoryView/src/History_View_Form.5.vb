' Builds the access-history grid, fills it from the shared history tables, and opens the entry
' whose 起動 button is clicked. History_View_DataGridView_Initilaize creates the named columns.
' History_View_DataGridView_History_Data finds every cell by those names, so it must run after the
' columns exist. It walks dtHistory_Data_View to copy each listed dtHistory_Data record into a
' row, colours the row, and sizes the form from dtHistory_View_Form_Visible. The click handler
' reads the 項番 cell to get back to the dtHistory_Data record and starts it. All three members
' share module-level state such as dtHistory_Data_Entry and dtHistory_Data_Edit.
Option Explicit On

Partial Public Class History_View_Form
    Inherits System.Windows.Forms.Form

#Region "  アクセス履歴 View Form Create   "

    '   ****************************************************************
    '   *           アクセス履歴 DataGridView Iniyilize                *
    '   ****************************************************************
    '
    Private Sub History_View_DataGridView_Initilaize()
        '
        History_DataGridView.Rows.Clear()
        '
        History_DataGridView.AllowUserToAddRows = False
        ' Black is only the grid-wide default text colour; the fill routine later sets per-row
        ' colours that override it.
        History_DataGridView.DefaultCellStyle.ForeColor = Color.Black
        '
        '   ****************************************************************
        '   *    DataView 行定義の追加            *
        '   ****************************************************************
        '
        '   ****                  Button Column (View 選択ボタン 処理項目の Column)                            ****
        '
        Dim Manual_Button As New DataGridViewButtonColumn
        '
        Manual_Button.Name = "viColumn_Button"
        ' Every later lookup uses the column name "viColumn_Button", including the click handler's
        ' test for which column was hit, so renaming it stops the launch action.
        Manual_Button.Width = 50
        Manual_Button.Resizable = DataGridViewTriState.NotSet
        ' With UseColumnTextForButtonValue set, every row's button shows the column Text, so no
        ' per-row value has to be written for the button.
        Manual_Button.UseColumnTextForButtonValue = True
        Manual_Button.Text = "起動"
        '
        History_DataGridView.Columns.Add(Manual_Button)
        '
        History_DataGridView.Columns("viColumn_Button").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' This gray is only the column default; the fill routine paints each button cell DimGray
        ' per row, and that cell style takes precedence.
        History_DataGridView.Columns("viColumn_Button").DefaultCellStyle.BackColor = Color.Gray
        History_DataGridView.Columns("viColumn_Button").DefaultCellStyle.ForeColor = Color.White
        History_DataGridView.Columns("viColumn_Button").Resizable = DataGridViewTriState.False
        ' The header text is set here through the header cell, after the column is added, rather
        ' than through HeaderText as the other columns do.
        History_DataGridView.Columns("viColumn_Button").HeaderCell.Value = "ｱｸｾｽ"
        '
        '   ****                  Checkbox Column (View 選択チェックボックスの Column)                            ****
        '
        Dim checkBoxColumn As New DataGridViewCheckBoxColumn
        '
        checkBoxColumn.Name = "viColumn_CheckBox"
        ' This column is configured here but is not passed to Columns.Add, so it does not appear
        ' in the grid.
        checkBoxColumn.Width = 20
        checkBoxColumn.Resizable = DataGridViewTriState.NotSet
        checkBoxColumn.HeaderText = "-"
        '
        '
        '   ****                  Text Column (DataView 項番の Column)                            ****
        '
        Dim Entry_TextColumn As New DataGridViewTextBoxColumn
        '
        Entry_TextColumn.Name = "viColumn_No"
        ' This column holds the record's 1-based index into dtHistory_Data, not the display
        ' position, and the click handler relies on that value.
        Entry_TextColumn.HeaderText = "項番"
        Entry_TextColumn.Width = 40
        Entry_TextColumn.Resizable = DataGridViewTriState.NotSet
        '
        History_DataGridView.Columns.Add(Entry_TextColumn)
        '
        History_DataGridView.Columns("viColumn_No").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The header alignment, row background, cell alignment and resize lock are all applied
        ' after Add, through the name lookup.
        History_DataGridView.Columns("viColumn_No").DefaultCellStyle.BackColor = Color.White
        History_DataGridView.Columns("viColumn_No").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_DataGridView.Columns("viColumn_No").Resizable = DataGridViewTriState.False
        '
        '
        '   ****                  Text Column (DataView 日付の Column)                            ****
        '
        Dim Date_TextColumn As New DataGridViewTextBoxColumn
        '
        Date_TextColumn.Name = "viColumn_Date"
        ' The cell text is built as "yyyy/MM/dd HH:mm:ss" by the fill routine, so 170 pixels is
        ' sized for that fixed 19-character form.
        Date_TextColumn.HeaderText = "アクセス日時"
        Date_TextColumn.Width = 170
        Date_TextColumn.Resizable = DataGridViewTriState.NotSet
        '
        History_DataGridView.Columns.Add(Date_TextColumn)
        '
        History_DataGridView.Columns("viColumn_Date").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The same four-step styling is repeated for each text column: centred header, white
        ' default background, alignment, and a locked width.
        History_DataGridView.Columns("viColumn_Date").DefaultCellStyle.BackColor = Color.White
        History_DataGridView.Columns("viColumn_Date").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_DataGridView.Columns("viColumn_Date").Resizable = DataGridViewTriState.False
        '
        '
        '   ****                  Text Column (DataView 履歴の Column)                            ****
        '
        Dim History_TextColumn As New DataGridViewTextBoxColumn
        '
        History_TextColumn.Name = "viColumn_History"
        ' This column shows Access_Mode exactly as stored, with no translation.
        History_TextColumn.HeaderText = "履歴"
        History_TextColumn.Width = 150
        History_TextColumn.Resizable = DataGridViewTriState.NotSet
        '
        History_DataGridView.Columns.Add(History_TextColumn)
        '
        History_DataGridView.Columns("viColumn_History").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_DataGridView.Columns("viColumn_History").DefaultCellStyle.BackColor = Color.White
        History_DataGridView.Columns("viColumn_History").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_DataGridView.Columns("viColumn_History").Resizable = DataGridViewTriState.False
        '
        '   ****                  Text Column (DataView ステータスの Column)                            ****
        '
        Dim Status_TextColumn As New DataGridViewTextBoxColumn
        '
        Status_TextColumn.Name = "viColumn_Status"
        ' The fill routine writes Active, Hold or Delete here from the one-letter Status code, and
        ' leaves the cell empty for any other code.
        Status_TextColumn.HeaderText = "ステータス"
        Status_TextColumn.Width = 80
        Status_TextColumn.Resizable = DataGridViewTriState.NotSet
        '
        History_DataGridView.Columns.Add(Status_TextColumn)
        '
        History_DataGridView.Columns("viColumn_Status").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_DataGridView.Columns("viColumn_Status").DefaultCellStyle.BackColor = Color.White
        History_DataGridView.Columns("viColumn_Status").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_DataGridView.Columns("viColumn_Status").Resizable = DataGridViewTriState.False
        '
        '   ****                  Text Column (DataView フォルダ名または ファイル名の Column)                            ****
        '
        Dim Path_TextColumn As New DataGridViewTextBoxColumn
        '
        Path_TextColumn.Name = "viColumn_Path"
        ' The path column is the only one the user may resize. Its 740 starting width is
        ' overwritten in the fill routine by the shrink or max width, depending on the form mode.
        Path_TextColumn.HeaderText = "フォルダ、ファイル情報"
        Path_TextColumn.Width = 740
        ' Both the column object and the post-Add setting make this column resizable, while the
        ' form-wide AllowUserToResizeColumns is set later.
        Path_TextColumn.Resizable = DataGridViewTriState.True
        '
        History_DataGridView.Columns.Add(Path_TextColumn)
        '
        History_DataGridView.Columns("viColumn_Path").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' No alignment is set here, so long paths keep the default alignment, unlike the centred
        ' text columns.
        History_DataGridView.Columns("viColumn_Path").DefaultCellStyle.BackColor = Color.White
        History_DataGridView.Columns("viColumn_Path").Resizable = DataGridViewTriState.True
        '
        '   ****                  Text Column (DataView サイズの Column)                            ****
        '
        Dim Size_TextColumn As New DataGridViewTextBoxColumn
        '
        Size_TextColumn.Name = "viColumn_Size"
        ' Size text is a formatted string such as "2.00 Kb", not a number, so it could not sort by
        ' value anyway.
        Size_TextColumn.HeaderText = "サイズ"
        Size_TextColumn.Width = 100
        Size_TextColumn.Resizable = DataGridViewTriState.NotSet
        '
        History_DataGridView.Columns.Add(Size_TextColumn)
        '
        History_DataGridView.Columns("viColumn_Size").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_DataGridView.Columns("viColumn_Size").DefaultCellStyle.BackColor = Color.White
        ' Right alignment lines up the differently sized "b", "Kb" and "Mb" strings at their unit
        ' suffix.
        History_DataGridView.Columns("viColumn_Size").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        History_DataGridView.Columns("viColumn_Size").Resizable = DataGridViewTriState.False
        '
        '   ****                  Text Column (DataView 備考の Column)                            ****
        '
        Dim Remarks_TextColumn As New DataGridViewTextBoxColumn
        '
        Remarks_TextColumn.Name = "viColumn_Remarks"
        ' Remarks shows " <Folder>", " －" or 削除, chosen by the row's Type and Status in the fill
        ' routine.
        Remarks_TextColumn.HeaderText = "備考"
        Remarks_TextColumn.Width = 100
        Remarks_TextColumn.Resizable = DataGridViewTriState.NotSet
        '
        History_DataGridView.Columns.Add(Remarks_TextColumn)
        '
        History_DataGridView.Columns("viColumn_Remarks").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_DataGridView.Columns("viColumn_Remarks").DefaultCellStyle.BackColor = Color.White
        History_DataGridView.Columns("viColumn_Remarks").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_DataGridView.Columns("viColumn_Remarks").Resizable = DataGridViewTriState.False
        '
        History_DataGridView.Columns("viColumn_Button").SortMode = DataGridViewColumnSortMode.NotSortable
        History_DataGridView.Columns("viColumn_No").SortMode = DataGridViewColumnSortMode.Automatic
        History_DataGridView.Columns("viColumn_Date").SortMode = DataGridViewColumnSortMode.Automatic
        History_DataGridView.Columns("viColumn_History").SortMode = DataGridViewColumnSortMode.Automatic
        History_DataGridView.Columns("viColumn_Status").SortMode = DataGridViewColumnSortMode.Automatic
        History_DataGridView.Columns("viColumn_Path").SortMode = DataGridViewColumnSortMode.Automatic
        ' Size and Remarks hold display strings such as " －", so automatic sorting on them is
        ' turned off.
        History_DataGridView.Columns("viColumn_Size").SortMode = DataGridViewColumnSortMode.NotSortable
        History_DataGridView.Columns("viColumn_Remarks").SortMode = DataGridViewColumnSortMode.NotSortable
        '
        History_DataGridView.AllowUserToDeleteRows = False
        '
        '
    End Sub
    '
    '   ****************************************************************
    '   *        アクセス履歴 Data 表示処理                            *
    '   ****************************************************************
    '
    Private Sub History_View_DataGridView_History_Data()
        '
        Dim dcStr_Size As String
        ' Long holds FileLen's byte count, which can exceed the Integer range for files over 2 GB.
        Dim dcInt_Size As Long
        Dim dcStr_Date As String
        '
        Dim lcCellStyle As DataGridViewCellStyle = History_DataGridView.ColumnHeadersDefaultCellStyle
        '
        lcCellStyle.Font = New Font("ＭＳ ゴシック", 9, FontStyle.Bold)
        '
        Select Case dtOption_Select_25
            ' dtOption_Select_25 picks the body font size: 0 gives 9 pt, 1 gives 9.5 pt and 2
            ' gives 10 pt. Any other value leaves the current font unchanged.
            Case 0
                '
                History_DataGridView.DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 9, FontStyle.Bold)
                '
            Case 1
                '
                History_DataGridView.DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 9.5, FontStyle.Bold)
                '
            Case 2
                '
                History_DataGridView.DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 10, FontStyle.Bold)
                '
        End Select
        '
        History_DataGridView.ColumnHeadersDefaultCellStyle = lcCellStyle
        ' With resizing disabled, the 28-pixel header height below is kept regardless of the bold
        ' header font.
        History_DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        History_DataGridView.ColumnHeadersHeight = 28
        History_DataGridView.BorderStyle = BorderStyle.Fixed3D
        History_DataGridView.MultiSelect = True
        ' ReadOnly stops editing of the text cells. CellContentClick still fires for button cells,
        ' which is how the 起動 action is reached.
        History_DataGridView.ReadOnly = True
        '
        History_DataGridView.AllowUserToResizeColumns = True
        History_DataGridView.AllowUserToResizeRows = True
        '
        '   ****                  Path Column の初期設定()                            ****
        '
        Select Case dtHistory_View_Form_Visible
            '
            Case "C"c, "N"c, "S"c
                '
                History_DataGridView.Columns("viColumn_Path").Width = dtHistory_View_Path_Shrink_Width
                '
            Case "O"c
                '
                History_DataGridView.Columns("viColumn_Path").Width = dtHistory_View_Path_Max_Width
                '
        End Select
        '
        History_DataGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        ' The row index written below equals dtHistory_Data_View_Entry - 1 only because the grid
        ' is emptied here and rows are then appended in order from the first.
        History_DataGridView.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        History_DataGridView.Rows.Clear()
        '
        '   ****************************************************************
        '   *                表示 Entry No Max Enter              *
        '   ****************************************************************
        '
        Dim lcCount_View_Entry As Short
        '
        lcCount_View_Entry = dtHistory_View_Form_View_Entry
        '
        '   *****************************************************************
        '   *         History_Data_View() Entry 取得                *
        '   *****************************************************************
        '
        dtHistory_Data_View_Entry = 1
        '
        Do While dtHistory_Data_View_Entry <= lcCount_View_Entry
            '
            dtHistory_Data_Entry = dtHistory_Data_View(dtHistory_Data_View_Entry - 1)
            ' dtHistory_Data_View is a 0-based list of 1-based record numbers. If the view's third
            ' slot holds 7, this row shows dtHistory_Data(6). The shared dtHistory_Data_View_Entry
            ' ends at the view count plus one, and if that count is 0 no rows are added.
            dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
            '
            History_DataGridView.Rows.Add()
            '
            History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_No").Value = dtHistory_Data_Entry
            ' For example, an Access_Date of 5 March 2024 at 14:07:09 gives "2024/03/05 14:07:09";
            ' the date and time are formatted separately and joined with a space.
            dcStr_Date = Format(dtHistory_Data_Edit.Access_Date, "yyyy/MM/dd") + " " + Format(dtHistory_Data_Edit.Access_Date, "HH:mm:ss")
            History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Date").Value = dcStr_Date
            History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_History").Value = dtHistory_Data_Edit.Access_Mode
            '
            Select Case dtHistory_Data_Edit.Status
                ' Status codes: A is active, H is held and D is deleted. An unlisted code leaves
                ' the status cell blank and, further down, falls through to the type-based
                ' colours.
                Case "A"c
                    '
                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Status").Value = "Active"
                    '
                Case "H"c
                    '
                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Status").Value = "Hold"
                    '
                Case "D"c
                    '
                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Status").Value = "Delete"
                    '
            End Select
            '
            History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Path").Value = dtHistory_Data_Edit.Path
            '
            Select Case dtHistory_Data_Edit.Type
                ' A size is shown only for type F entries whose file still exists at fill time.
                ' Folders and missing files get " －".
                Case "F"c
                    '
                    If System.IO.File.Exists(dtHistory_Data_Edit.Path) = True Then
                        '   
                        dcInt_Size = FileLen(dtHistory_Data_Edit.Path)
                        '
                        If dcInt_Size < 1024 Then
                            '
                            dcStr_Size = Format(dcInt_Size, "#0") + " b"
                            '
                        ElseIf dcInt_Size < 1048576 Then
                            '
                            dcStr_Size = Format(dcInt_Size / 1024, "#0.00") + " Kb"
                            '
                        Else
                            '
                            dcStr_Size = Format(dcInt_Size / 1024 / 1024, "#0.00") + " Mb"
                            '
                        End If
                        '
                        History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Size").Value = dcStr_Size
                        '
                    Else
                        '
                        History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Size").Value = " －"
                        '
                    End If
                    '
                Case Else
                    '
                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Size").Value = " －"
                    '
            End Select
            '
            Select Case dtHistory_Data_Edit.Type
                ' Remarks is set from Type first; for deleted rows the status block below then
                ' overwrites it with 削除.
                Case "P"c
                    '
                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Remarks").Value = " <Folder>"
                    '
                Case Else
                    '
                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Remarks").Value = " －"
                    '
            End Select
            '
            Select Case dtHistory_Data_Edit.Status
                ' Status colours win over type colours: D and H rows take the delete or hold
                ' colours whatever their type, and only other statuses are coloured by Type and
                ' ID.
                Case "D"c
                    '
                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Index_Delete_Back
                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Index_Delete_Font
                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Remarks").Value = "削除"
                    '
                Case "H"c
                    '
                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Index_Hold_Back
                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Index_Hold_Font
                    '
                Case Else
                    '
                    Select Case dtHistory_Data_Edit.Type
                        ' Among files, an ID of L gets the shortcut colours and any other ID the
                        ' file colours; folders (P) get the folder colours, and any other type
                        ' keeps the grid default.
                        Case "F"c
                            '
                            Select Case dtHistory_Data_Edit.ID
                                Case "L"c
                                    '
                                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Shcat_Button
                                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Shcat_Button_Font
                                    '
                                Case Else
                                    '
                                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Index_File_Back
                                    History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Index_File_Font
                                    '
                            End Select
                            '
                        Case "P"c
                            '
                            History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Index_Folder_Back
                            History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Index_Folder_Font
                            '
                    End Select
                    '
            End Select
            '
            History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Button").Style.BackColor = Color.DimGray
            History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_Button").Style.ForeColor = Color.White
            '
            History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).HeaderCell.Value = dtHistory_Data_View_Entry.ToString
            History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            '
            dtHistory_Data_View_Entry += 1
            '
        Loop
        '
        '   ****                  View Line Header の Format 設定             ****
        '
        History_DataGridView.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders)
        ' The fixed 56-pixel width is applied after the auto-resize, so it is the width that
        ' remains.
        History_DataGridView.RowHeadersWidth = 56
        '
        History_DataGridView.TopLeftHeaderCell.Value = "/"
        History_DataGridView.TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        '
        History_View_Fome_Button.Text = "履歴件数 ： " + Format(dtHistory_View_Form_View_Entry, "#,##0") + " エントリ  "
        '
        Select Case dtOption_Select_113
            ' Only when dtOption_Select_113 is 1 is a title built from "History_View_Start " plus
            ' dtHistory_View_Form_Menu and handed to History_Form_Get_Processes_Access_History
            ' through dtProcess_Data_Title.
            Case 1
                '
                dtProcess_Data_Title = "History_View_Start " & dtHistory_View_Form_Menu
                '
                Call History_Form_Get_Processes_Access_History()
                '
        End Select
        '
        Select Case dtHistory_View_Form_Visible
            '
            Case "C"c, "N"c, "S"c
                '
                dtHistory_View_Form_Visible = "N"c
                ' C, N and S are all normalised to N here and the form takes the normal size,
                ' matching the shrink path width set earlier. The button then reads 最大, offering
                ' the other size.
                Me.Height = dtHistory_View_Form_Nomal_Height
                Me.Width = dtHistory_View_Form_Nomal_Width
                History_View_Shrink_Button.Text = "最大"
                '
            Case "O"c
                '
                dtHistory_View_Form_Visible = "O"c
                ' In mode O the form takes the full window size, matching the max path width set
                ' earlier, and the button reads 最小. Any other mode changes neither size nor button
                ' text.
                Me.Height = dcWindows_Max_Height
                Me.Width = dcWindows_Max_Width
                History_View_Shrink_Button.Text = "最小"
                '
        End Select
        '
        '
    End Sub
    '
    '   ****************************************************************
    '   *        アクセス履歴 Line Active Cell Click 処理                       *
    '   ****************************************************************
    '
    Private Sub History_DataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles History_DataGridView.CellContentClick
        '
        Dim lcShort_Entry As Short
        '
        Dim dgv As DataGridView = CType(sender, DataGridView)

        ' A click on the row header column gives ColumnIndex -1, and there is no column to look
        ' up, so it is filtered out first.
        If e.ColumnIndex <> -1 Then
            ' The column is identified by name, not index, so adding or reordering columns in
            ' Initilaize does not break this test.
            If dgv.Columns(e.ColumnIndex).Name = "viColumn_Button" Then
                '
                '   ****                       Select Excute Button Click 処理                       ****
                '
                lcShort_Entry = CType(e.RowIndex.ToString, Double) + 1
                '
                If lcShort_Entry >= 1 Then
                    '
                    dtHistory_Data_Entry = History_DataGridView.Rows(lcShort_Entry - 1).Cells("viColumn_No").Value
                    ' 項番 holds the record number, so this works after the user sorts the grid.
                    ' With 項番 = 12, the handler edits dtHistory_Data(11) whatever row position it
                    ' now has.
                    dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                    '
                    Select Case dtHistory_Data_Edit.Status
                        ' Only Active entries are started. Hold, Delete or any other status falls
                        ' to the Case Else message, and an Active entry with a Type or ID not
                        ' listed below does nothing.
                        Case "A"c
                            '
                            Select Case dtHistory_Data_Edit.Type
                                Case "F"c
                                    '
                                    '   ****    File  アクセス  ****
                                    '
                                    Select Case dtHistory_Data_Edit.ID
                                        ' ID L passes the shortcut path straight to Process.Start
                                        ' so the shell resolves it. ID D hands the path to
                                        ' Explorer, and ID P runs a program from the extension
                                        ' table.
                                        Case "L"c
                                            '
                                            '   ****    Shortcut File  アクセス  ****
                                            '
                                            Try
                                                '
                                                System.Diagnostics.Process.Start(dtHistory_Data_Edit.Path)
                                                '
                                            Catch NoApp As Exception
                                                '
                                                dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                                                ' The message routine reads its position, width and
                                                ' text from these shared fields, so all four must be
                                                ' set before History_Short_Msg is called.
                                                dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                                                dtShort_Msg_Width = 350
                                                dtShort_Mag = "*W アクセス履歴の実行" & vbCrLf &
                                                        "登録されたショートカットにアクセスできません。"
                                                Call History_Short_Msg()
                                                '
                                            End Try
                                            '
                                        Case "D"c
                                            '
                                            Try
                                                '
                                                System.Diagnostics.Process.Start("EXPLORER.EXE", dtHistory_Data_Edit.Path)
                                                '
                                            Catch NoApp As Exception
                                                '
                                                dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                                                dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                                                dtShort_Msg_Width = 350
                                                dtShort_Mag = "*W アクセス履歴の実行" & vbCrLf &
                                                        "登録されたファイルにアクセスできません。"
                                                Call History_Short_Msg()
                                                '
                                            End Try
                                            '
                                        Case "P"c
                                            '
                                            '   ****    Excute File  アクセス  ****
                                            '
                                            dtExtension_Data_Entry = dtHistory_Data_Edit.Ext_Entry
                                            ' Ext_Entry is a 1-based index into dtExtension_Data,
                                            ' whose Path is the program to run. The file path is
                                            ' wrapped in double quotes so that a path containing
                                            ' spaces arrives as one argument.
                                            dtExtension_Data_Edit = dtExtension_Data(dtExtension_Data_Entry - 1)
                                            '
                                            Try
                                                '
                                                System.Diagnostics.Process.Start(dtExtension_Data_Edit.Path, """" & dtHistory_Data_Edit.Path & """")
                                                '
                                            Catch NoApp As Exception
                                                '
                                                dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                                                dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                                                dtShort_Msg_Width = 350
                                                dtShort_Mag = "*W アクセス履歴の実行" & vbCrLf &
                                                        "登録されたファイルにアクセスできません。"
                                                Call History_Short_Msg()
                                                '
                                            End Try
                                            '
                                    End Select
                                    '
                                Case "P"c
                                    '
                                    '   ****    Folder  アクセス  ****
                                    '
                                    Try
                                        '
                                        System.Diagnostics.Process.Start("EXPLORER.EXE", dtHistory_Data_Edit.Path)
                                        '
                                    Catch NoApp As Exception
                                        '
                                        dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                                        dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                                        dtShort_Msg_Width = 350
                                        ' Each launch failure is caught and reported with the same
                                        ' 350-wide message, differing only in whether a shortcut,
                                        ' file or folder could not be opened.
                                        dtShort_Mag = "*W アクセス履歴の実行" & vbCrLf &
                                                "登録されたフォルダにアクセスできません。"
                                        Call History_Short_Msg()
                                        '
                                    End Try
                                    '
                            End Select
                            '
                        Case Else
                            '
                            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                            ' Non-active entries get a narrower 300-wide message, since its second
                            ' line is shorter.
                            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                            dtShort_Msg_Width = 300
                            dtShort_Mag = "*W アクセス履歴の実行" & vbCrLf &
                                    "アクセスできないエントリです。"
                            Call History_Short_Msg()
                            '
                    End Select
                    '
                End If
                '
            End If
            '
        End If
        '
    End Sub

#End Region

End Class
