' Fills the aggregate history grid from the shared master array, one grid row per master record,
' showing date, access counts, status text, path, file size, remarks, row colours and several raw
' code columns. Both methods read each record through the shared dtHistory_Aggregate_Data_Read.
' Both treat the shared dtHistory_Aggregate_Form_Entry as the grid's row count and index each new
' row as that count minus one. The first method appends rows without clearing the grid, stops once
' the counter reaches dtHistory_Aggregate_Form_Max_Entry, and leaves counts unformatted. The
' second clears and rebuilds the whole grid and marks records whose file is missing as Hold. It
' then updates the count button, column titles, optional process handling and window size.
Imports System.IO

Partial Public Class History_Aggregate_View_Form
    Inherits System.Windows.Forms.Form

    '***********************************************************************************
    '* 履歴データ　一覧参照 表示
    '***********************************************************************************
    Public Sub History_View_DataGridView_DataGridView_History_Make()

        ' Appends rows for master records without clearing the grid, so it relies on
        ' dtHistory_Aggregate_Form_Entry already equalling the grid's row count when called; each
        ' call walks the master from its first element, using the shared
        ' dtHistory_Aggregate_Master_Entry as the loop variable.
        Dim ii As Integer
        Dim strFile_Size As String
        Dim strFile_Size_Format As String
        Dim lngFile_Size As Long
        Dim strDate_Format As String

        '列の自動サイズ調整を無効にする（しないとDataGridView.Rows.Addで落ちる)
        History_Aggregate_DataGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

        '***** １行ずつデータグリッドビューRowに書き込む
        For dtHistory_Aggregate_Master_Entry = 1 To dtHistory_Aggregate_Master_Use_Entry
            ' The cap is tested before the increment, so the counter never passes
            ' dtHistory_Aggregate_Form_Max_Entry: with a maximum of 500 and a counter of 498, two
            ' rows are added and the third pass exits; if the counter already equals the maximum,
            ' nothing is added and the grid is only made visible.
            If dtHistory_Aggregate_Form_Entry >= dtHistory_Aggregate_Form_Max_Entry Then Exit For
            dtHistory_Aggregate_Form_Entry = dtHistory_Aggregate_Form_Entry + 1
            ' The master array is read from index zero while the loop counts from 1, hence the
            ' minus one.
            dtHistory_Aggregate_Data_Read = dtHistory_Aggregate_Master(dtHistory_Aggregate_Master_Entry - 1)
            ' Rows.Add appends at the end, so the new row sits at the incremented counter minus
            ' one only while the counter matches the row count.
            History_Aggregate_DataGridView.Rows.Add()

            '★データ・レコード生成 
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_No").Value = dtHistory_Aggregate_Data_Read.Entry
            ' Date and time parts are formatted separately and joined by one space; HH gives
            ' 24-hour time, so an afternoon access shows hours 12 to 23.
            strDate_Format = Format(dtHistory_Aggregate_Data_Read.Access_Date, "yyyy/MM/dd") & " " & Format(dtHistory_Aggregate_Data_Read.Access_Date, "HH:mm:ss")
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Date").Value = strDate_Format
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_History").Value = dtHistory_Aggregate_Data_Read.Access_Mode
            ' Counts are stored raw here, without the thousands grouping that the rebuild method
            ' applies.
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Changed").Value = dtHistory_Aggregate_Data_Read.Changed
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Created").Value = dtHistory_Aggregate_Data_Read.Created
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Deleted").Value = dtHistory_Aggregate_Data_Read.Deleted
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Renamed").Value = dtHistory_Aggregate_Data_Read.Renamed
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Total").Value = dtHistory_Aggregate_Data_Read.Data_Entry
            ' Only A, H and D map to text; any other status character leaves the Status cell
            ' empty.
            Select Case dtHistory_Aggregate_Data_Read.Status
                Case "A"c
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Status").Value = "Active"
                Case "H"c
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Status").Value = "Hold"
                Case "D"c
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Status").Value = "Delete"
            End Select
            ii = CType(History_Aggregate_DataGridView.Columns("viColumn_Path").Width, Long)
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Path").Value = dtHistory_Aggregate_Data_Read.Path 'path
            ' Size is shown only for type F records whose path still exists, while folders, other
            ' types and missing files get a dash; unlike the rebuild method, a missing file does
            ' not change the record's status here.
            Select Case dtHistory_Aggregate_Data_Read.Type
                Case "F"c
                    ' File
                    If File.Exists(dtHistory_Aggregate_Data_Read.Path) Then
                        '************************Ver1.05 
                        lngFile_Size = FileLen(dtHistory_Aggregate_Data_Read.Path)
                        ' Thresholds use 1024: 1000 bytes shows "1000 b", 1536 bytes shows
                        ' 1536/1024 = "1.50 kb", and 2,621,440 bytes reaches 1024*1024 and shows
                        ' "2.50 mb"; anything larger still shows in mb.
                        If lngFile_Size < 1024 Then
                            strFile_Size_Format = Format(lngFile_Size, "#0") & " b"
                        Else
                            ' The / operator yields a Double, so the fraction survives into the
                            ' two-decimal format instead of being truncated.
                            If lngFile_Size < (1024 * 1024) Then
                                strFile_Size_Format = Format((lngFile_Size / 1024), "#0.00") & " kb"
                            Else
                                strFile_Size_Format = Format((lngFile_Size / 1024 / 1024), "#0.00") & " mb"
                            End If
                        End If
                        History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Size").Value = strFile_Size_Format
                    Else
                        '************************Ver1.17
                        History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Size").Value = " －"
                    End If
                Case Else
                    '************************Ver1.17
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Size").Value = " －"
            End Select
            ' Remarks default to a folder tag or a dash; the status switch below overwrites them
            ' for deleted records.
            Select Case dtHistory_Aggregate_Data_Read.Type
                Case "P"c
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Remarks").Value = " <Folder>"
                Case Else
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Remarks").Value = " －"
            End Select
            ' Row colours come from option settings: deleted and held rows take their status
            ' colours whatever the type; otherwise type F uses shortcut colours when ID is L and
            ' file colours for other IDs, type P uses folder colours, and any other type keeps the
            ' grid's default style.
            Select Case dtHistory_Aggregate_Data_Read.Status
                Case "D"c
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Index_Delete_Back
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Index_Delete_Font
                    ' Deleted rows replace the folder tag or dash with this remark, so the status
                    ' check must stay after the type-based remarks.
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Remarks").Value = "削除"
                Case "H"c
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Index_Hold_Back
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Index_Hold_Font
                    '************************Ver2.16
                Case Else
                    Select Case dtHistory_Aggregate_Data_Read.Type
                        Case "F"c
                            Select Case dtHistory_Aggregate_Data_Read.ID
                                Case "L"c
                                    'ショートカットファイル色設定で色設定する
                                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Shcat_Button
                                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Shcat_Button_Font
                                Case Else
                                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Index_File_Back
                                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Index_File_Font
                            End Select
                            '************************Ver3.80
                        Case "P"c
                            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Index_Folder_Back
                            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Index_Folder_Font
                    End Select
            End Select

            ' The raw code characters go into their own columns, so each row keeps the original
            ' type, ID, status, previous status and Kaku values next to the display text.
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Type").Value = dtHistory_Aggregate_Data_Read.Type
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_ID").Value = dtHistory_Aggregate_Data_Read.ID
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Status_Char").Value = dtHistory_Aggregate_Data_Read.Status
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Status_Old").Value = dtHistory_Aggregate_Data_Read.Status_Old
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Kaku").Value = dtHistory_Aggregate_Data_Read.File_Kaku
            ' A cell's own Style takes precedence over the row's DefaultCellStyle, so the button
            ' cell stays dim grey with white text whatever status colour the row received.
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Button").Style.BackColor = System.Drawing.Color.DimGray
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Button").Style.ForeColor = System.Drawing.Color.White
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' The header shows the running grid row number, which can differ from the record's own
            ' Entry value shown in the No column.
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).HeaderCell.Value = dtHistory_Aggregate_Form_Entry.ToString

        Next
        ' Header width is first fitted to the displayed headers and then immediately fixed at 64
        ' pixels, so the final width is 64 regardless of the fit.
        History_Aggregate_DataGridView.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders)
        History_Aggregate_DataGridView.RowHeadersWidth = 64
        ' Visible is set true here even though this method never hides the grid itself.
        History_Aggregate_DataGridView.Visible = True
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch for all dtHistory_Aggregate_Master_Use_Entry records, without
    ''' the maximum-entry cap the append method applies, then refreshes the count button, column
    ''' titles, optional process handling and window size.
    ''' </summary>
    Private Sub History_View_DataGridView_Select_Aggregate_Data()
        '***********************************************************************************
        '* 履歴データ　一覧参照 表示
        '***********************************************************************************
        Dim ii As Integer
        Dim strFile_Size As String
        Dim strFile_Size_Format As String
        Dim lngFile_Size As Long
        Dim strDate_Format As String

        ' Clearing rows and zeroing the counter together keep the counter equal to the row count,
        ' which the row indexing below depends on.
        History_Aggregate_DataGridView.Rows.Clear()
        dtHistory_Aggregate_Form_Entry = 0              'データグリッドビュー　データエントリ

        ' The grid stays hidden while rows are filled and is shown again after the loop.
        History_Aggregate_DataGridView.Visible = False

        '列の自動サイズ調整を無効にする（しないとDataGridView.Rows.Addで落ちる)
        History_Aggregate_DataGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

        '***** １行ずつデータグリッドビューRowに書き込む
        For dtHistory_Aggregate_Form_Entry = 1 To dtHistory_Aggregate_Master_Use_Entry
            ' Here the shared form counter itself is the loop variable, so the master index and
            ' the row index are the same value minus one.
            dtHistory_Aggregate_Data_Read = dtHistory_Aggregate_Master(dtHistory_Aggregate_Form_Entry - 1)
            History_Aggregate_DataGridView.Rows.Add()

            '★データ・レコード生成 
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_No").Value = dtHistory_Aggregate_Data_Read.Entry
            strDate_Format = Format(dtHistory_Aggregate_Data_Read.Access_Date, "yyyy/MM/dd") & " " & Format(dtHistory_Aggregate_Data_Read.Access_Date, "HH:mm:ss")
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Date").Value = strDate_Format
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_History").Value = dtHistory_Aggregate_Data_Read.Access_Mode
            ' Counts are grouped with thousands separators: 1234567 shows as "1,234,567", and 0
            ' shows as "0" because of the final 0 placeholder.
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Changed").Value = Format(dtHistory_Aggregate_Data_Read.Changed, "#,###,##0")
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Created").Value = Format(dtHistory_Aggregate_Data_Read.Created, "#,###,##0")
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Deleted").Value = Format(dtHistory_Aggregate_Data_Read.Deleted, "#,###,##0")
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Renamed").Value = Format(dtHistory_Aggregate_Data_Read.Renamed, "#,###,##0")
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Total").Value = Format(dtHistory_Aggregate_Data_Read.Data_Entry, "#,###,##0")
            Select Case dtHistory_Aggregate_Data_Read.Status
                Case "A"c
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Status").Value = "Active"
                Case "H"c
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Status").Value = "Hold"
                Case "D"c
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Status").Value = "Delete"
            End Select

            ii = CType(History_Aggregate_DataGridView.Columns("viColumn_Path").Width, Long)
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Path").Value = dtHistory_Aggregate_Data_Read.Path 'path

            ' Size rules match the append method, with one addition: a type F record whose file is
            ' gone is switched to Hold.
            Select Case dtHistory_Aggregate_Data_Read.Type
                Case "F"c
                    ' File
                    If File.Exists(dtHistory_Aggregate_Data_Read.Path) Then
                        '************************Ver1.05 
                        lngFile_Size = FileLen(dtHistory_Aggregate_Data_Read.Path)
                        ' Same 1024 thresholds as the append method; for example, 5,000 bytes
                        ' shows "4.88 kb".
                        If lngFile_Size < 1024 Then
                            strFile_Size_Format = Format(lngFile_Size, "#0") & " b"
                        Else
                            If lngFile_Size < (1024 * 1024) Then
                                strFile_Size_Format = Format((lngFile_Size / 1024), "#0.00") & " kb"
                            Else
                                strFile_Size_Format = Format((lngFile_Size / 1024 / 1024), "#0.00") & " mb"
                            End If
                        End If
                        History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Size").Value = strFile_Size_Format
                    Else
                        '************************Ver1.17
                        History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Size").Value = " －"
                        ' The status changes on the working record before the colour switch and
                        ' the Status_Char column are filled, so a missing file gets Hold colours
                        ' and an H code even when it was Active.
                        dtHistory_Aggregate_Data_Read.Status = "H"c             'ホールド設定
                        History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Status").Value = "Hold"
                    End If
                Case Else
                    '************************Ver1.17
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Size").Value = " －"
            End Select
            Select Case dtHistory_Aggregate_Data_Read.Type
                Case "P"c
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Remarks").Value = " <Folder>"
                Case Else
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Remarks").Value = " －"
            End Select
            ' Colour rules match the append method; the Hold set above for missing files lands in
            ' the H branch here.
            Select Case dtHistory_Aggregate_Data_Read.Status
                Case "D"c
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Index_Delete_Back
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Index_Delete_Font
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Remarks").Value = "削除"
                Case "H"c
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Index_Hold_Back
                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Index_Hold_Font
                    '************************Ver2.16
                Case Else
                    Select Case dtHistory_Aggregate_Data_Read.Type
                        Case "F"c
                            Select Case dtHistory_Aggregate_Data_Read.ID
                                Case "L"c
                                    'ショートカットファイル色設定で色設定する
                                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Shcat_Button
                                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Shcat_Button_Font
                                Case Else
                                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Index_File_Back
                                    History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Index_File_Font
                            End Select
                            '************************Ver3.80
                        Case "P"c
                            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.BackColor = dtOption_Color_Index_Folder_Back
                            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).DefaultCellStyle.ForeColor = dtOption_Color_Index_Folder_Font
                    End Select
            End Select

            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Type").Value = dtHistory_Aggregate_Data_Read.Type
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_ID").Value = dtHistory_Aggregate_Data_Read.ID
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Status_Char").Value = dtHistory_Aggregate_Data_Read.Status
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Status_Old").Value = dtHistory_Aggregate_Data_Read.Status_Old
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Kaku").Value = dtHistory_Aggregate_Data_Read.File_Kaku
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Button").Style.BackColor = System.Drawing.Color.DimGray
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).Cells("viColumn_Button").Style.ForeColor = System.Drawing.Color.White
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            History_Aggregate_DataGridView.Rows(dtHistory_Aggregate_Form_Entry - 1).HeaderCell.Value = dtHistory_Aggregate_Form_Entry.ToString
        Next
        ' A completed For leaves its variable one past the end, so subtracting one restores the
        ' number of rows added: with 120 records the loop exits at 121 and the counter becomes
        ' 120; with none, the variable stays at 1 and becomes 0.
        dtHistory_Aggregate_Form_Entry = dtHistory_Aggregate_Form_Entry - 1

        ' Unlike the append method, this fits headers to all rows rather than only the displayed
        ' ones, but the width is again fixed at 64 just after.
        History_Aggregate_DataGridView.AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)

        History_Aggregate_DataGridView.Visible = True
        History_Aggregate_DataGridView.RowHeadersWidth = 64

        '************************************************************
        '  履歴件数ボタン表示
        '************************************************************
        History_Aggregate_ComboBox_Button.Text = " 履歴件数 ： " & Format(dtHistory_Aggregate_Master_Use_Entry, "#,##0") & " エントリ  " & ControlChars.NewLine &
                                            " Path ： " & dtHistory_Aggregate_Master_Path
        '************************************************************
        '  テーブル　タイトルデータ設定　
        '************************************************************
        History_Aggregate_DataGridView_Title()
        ' When option 113 equals 1, the current menu value is put into the process title before
        ' History_Form_Get_Processes_Access_History is called; any other value skips both steps.
        Select Case dtOption_Select_113
            Case 1
                dtProcess_Data_Title = "History_Aggregate_List " & dtHistory_Aggregate_Form_Menu
                Call History_Form_Get_Processes_Access_History()
        End Select
        '
        '************************************************************
        '  ウインドウ表示位置
        '************************************************************
        Select Case dtHistory_Aggregate_Form_Visible
            ' Window size follows the visibility mode: N, S and C restore the stored normal size,
            ' O uses the maximum window size, and any other value leaves the current size
            ' unchanged.
            Case "N"c, "S"c, "C"c
                Me.Height = dtHistory_Aggregate_Form_Nomal_Height
                Me.Width = dtHistory_Aggregate_Form_Nomal_Width
            Case "O"c
                Me.Height = dcWindows_Max_Height
                Me.Width = dcWindows_Max_Width
        End Select
    End Sub

End Class
