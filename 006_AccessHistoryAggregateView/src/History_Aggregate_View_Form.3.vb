' Builds the columns of the access-history aggregate grid and then fills, shows and sizes it.
' History_Aggregate_DataGridView_Initilaize clears the rows, adds eighteen columns in a fixed
' order (launch button, number, last access, access count, four change counts, total, status,
' path, size, remarks and five trailing columns), styles them, and leaves the grid hidden.
' History_View_DataGridView_History_Data clears the rows again and reloads them through
' History_Module_Aggregate_History_Data, logging before and after. It then makes the grid visible,
' writes the entry count and path into History_Aggregate_ComboBox_Button, and sizes the form. Both
' methods read shared form-wide fields such as dtHistory_Aggregate_Form_Visible and the
' dtOption_Select_* switches, and the loader ends by setting the master mode to "Temp" and calling
' History_View_DataGridView_Aggregate_Data_Read.
Partial Public Class History_Aggregate_View_Form
    Inherits System.Windows.Forms.Form

#Region "History_Aggregate_List DataGridView Initilaize History_Aggregate_List_Form_DataGridView_Initialize"
    ''' <summary>
    ''' Each column follows the same pattern: create it, give it a Name, add it, then style it by
    ''' looking it up through that Name. The Add order fixes the column indexes, and the hiding step
    ''' at the end depends on those indexes. The grid is left hidden and its rows empty for the
    ''' loader to fill.
    ''' </summary>
    Private Sub History_Aggregate_DataGridView_Initilaize()

        '------------------------------------------------------------------------------
        ' History_View_Form_View DataGridView Setting
        '------------------------------------------------------------------------------

        History_Aggregate_DataGridView.EnableHeadersVisualStyles = False

        ' The header colours here only take effect because EnableHeadersVisualStyles was turned
        ' off just above. With visual styles on, the system theme draws the headers and ignores
        ' these BackColor settings.
        History_Aggregate_DataGridView.ColumnHeadersDefaultCellStyle.BackColor = Color.Gray 'ColumnHeaderの背景色を指定
        History_Aggregate_DataGridView.ColumnHeadersDefaultCellStyle.ForeColor = Color.White 'ColumnHeaderのFont色指定

        History_Aggregate_DataGridView.RowHeadersDefaultCellStyle.BackColor = Color.Gray 'RowHeaderのFont背景色を指定
        History_Aggregate_DataGridView.RowHeadersDefaultCellStyle.ForeColor = Color.White 'RowHeaderのFont文字色を指定

        'DataGridViewの行をクリア
        History_Aggregate_DataGridView.Rows.Clear()

        ' DataGridView1はユーザーによる行の追加を許可しない
        History_Aggregate_DataGridView.AllowUserToAddRows = False

        ' Black text applies to every cell unless a column's own style overrides it. Each column
        ' below only sets its own BackColor and alignment, so the black text still applies to
        ' them.
        History_Aggregate_DataGridView.DefaultCellStyle.ForeColor = Color.Black

        ' ###############　Column(0) Button_Click ### ###############

        Dim BtnCol1 = New DataGridViewButtonColumn()
        ' The Name is the key for every Columns("...") lookup in this method. Renaming a column
        ' means changing every lookup string that uses it.
        BtnCol1.Name = "viColumn_Button"
        BtnCol1.HeaderText = "<>"
        BtnCol1.Width = 60
        BtnCol1.Resizable = DataGridViewTriState.NotSet
        ' With this flag on, every button cell shows the column Text "起動" whatever value the cell
        ' holds, so the rows need not fill this column.
        BtnCol1.UseColumnTextForButtonValue = True
        BtnCol1.Text = "起動"

        ' Columns("viColumn_Button") only finds the column once it has been added, so Add must
        ' stay before the styling lines that look it up.
        History_Aggregate_DataGridView.Columns.Add(BtnCol1)
        '中央寄せする
        History_Aggregate_DataGridView.Columns("viColumn_Button").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        '先にHeaderCell.Styleで setする
        History_Aggregate_DataGridView.Columns("viColumn_Button").DefaultCellStyle.BackColor = Color.Gray
        ' The button column uses the same gray and white as the headers, so it stands apart from
        ' the white data columns.
        History_Aggregate_DataGridView.Columns("viColumn_Button").DefaultCellStyle.ForeColor = Color.White

        ' Resizable was NotSet at creation, which means it follows the grid setting. Setting it to
        ' False here locks this column's width even though the grid later allows column resizing.
        History_Aggregate_DataGridView.Columns("viColumn_Button").Resizable = DataGridViewTriState.False
        ' Setting HeaderCell.Value replaces the "<>" HeaderText given above, so the header shows
        ' "ｱｸｾｽ".
        History_Aggregate_DataGridView.Columns("viColumn_Button").HeaderCell.Value = "ｱｸｾｽ"

        ' ###############　Column CheckBox_Click ### ###############

        Dim chk_box As New DataGridViewCheckBoxColumn
        chk_box.Name = "viColumn_CheckBox"
        chk_box.Width = 20
        chk_box.Resizable = DataGridViewTriState.NotSet
        chk_box.HeaderText = "-"

        ' ###############　Column(1) No ### ###############

        Dim HisNo_column As New DataGridViewTextBoxColumn
        ' This is the column at index 1, right after the button column at index 0. Each
        ' "Column(n)" banner matches the index the column gets from its Add.
        HisNo_column.Name = "viColumn_No"
        HisNo_column.HeaderText = "項番"
        HisNo_column.Width = 50
        HisNo_column.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(HisNo_column)
        History_Aggregate_DataGridView.Columns("viColumn_No").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_No").DefaultCellStyle.BackColor = Color.White

        ' Numbers are right-aligned so their digits line up, and the same is done for the count
        ' columns at indexes 4 to 8 and the size column.
        History_Aggregate_DataGridView.Columns("viColumn_No").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        History_Aggregate_DataGridView.Columns("viColumn_No").Resizable = DataGridViewTriState.False

        ' ###############　Column(2) LastDate ### ###############

        Dim Date_column As New DataGridViewTextBoxColumn
        Date_column.Name = "viColumn_Date"
        Date_column.HeaderText = "最終アクセス日時"
        ' The width of 162 is the widest of the fixed columns after the path column. Like the
        ' others, it is locked by the Resizable False setting below.
        Date_column.Width = 162
        Date_column.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Date_column)
        History_Aggregate_DataGridView.Columns("viColumn_Date").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Date").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Date").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Date").Resizable = DataGridViewTriState.False

        ' ###############　Column(3) History ### ###############

        Dim Time_column As New DataGridViewTextBoxColumn
        ' Index 3 holds the access-history count. The four change-count columns and the total
        ' follow at indexes 4 to 8.
        Time_column.Name = "viColumn_History"
        Time_column.HeaderText = "アクセス履歴"
        Time_column.Width = 90
        Time_column.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Time_column)
        History_Aggregate_DataGridView.Columns("viColumn_History").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_History").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_History").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_History").Resizable = DataGridViewTriState.False

        ' ###############　Column(4) Changed ### ###############

        Dim Ch_Column As New DataGridViewTextBoxColumn
        ' The change-count headers keep a leading space in their text. They are right-aligned like
        ' the other numeric columns.
        Ch_Column.Name = "viColumn_Changed"
        Ch_Column.HeaderText = " 更新"
        Ch_Column.Width = 50
        Ch_Column.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Ch_Column)
        History_Aggregate_DataGridView.Columns("viColumn_Changed").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Changed").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Changed").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        History_Aggregate_DataGridView.Columns("viColumn_Changed").Resizable = DataGridViewTriState.False

        ' ###############　Column(5) Created ### ###############

        Dim Cr_Column As New DataGridViewTextBoxColumn
        Cr_Column.Name = "viColumn_Created"
        Cr_Column.HeaderText = " 追加"
        Cr_Column.Width = 50
        Cr_Column.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Cr_Column)
        History_Aggregate_DataGridView.Columns("viColumn_Created").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Created").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Created").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        History_Aggregate_DataGridView.Columns("viColumn_Created").Resizable = DataGridViewTriState.False

        ' ###############　Column(6) Deleted ### ###############

        Dim De_Column As New DataGridViewTextBoxColumn
        De_Column.Name = "viColumn_Deleted"
        De_Column.HeaderText = " 削除"
        De_Column.Width = 50
        De_Column.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(De_Column)
        History_Aggregate_DataGridView.Columns("viColumn_Deleted").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Deleted").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Deleted").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        History_Aggregate_DataGridView.Columns("viColumn_Deleted").Resizable = DataGridViewTriState.False

        ' ###############　Column(7) Renamed ### ###############

        Dim Re_Column As New DataGridViewTextBoxColumn
        Re_Column.Name = "viColumn_Renamed"
        Re_Column.HeaderText = " ﾘﾈｰﾑ"
        Re_Column.Width = 50
        Re_Column.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Re_Column)
        History_Aggregate_DataGridView.Columns("viColumn_Renamed").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Renamed").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Renamed").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        History_Aggregate_DataGridView.Columns("viColumn_Renamed").Resizable = DataGridViewTriState.False

        ' ###############　Column(8) Total ### ###############

        Dim Total_Column As New DataGridViewTextBoxColumn
        Total_Column.Name = "viColumn_Total"
        Total_Column.HeaderText = " 合計"
        Total_Column.Width = 50
        Total_Column.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Total_Column)
        History_Aggregate_DataGridView.Columns("viColumn_Total").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Total").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        History_Aggregate_DataGridView.Columns("viColumn_Total").Resizable = DataGridViewTriState.False

        ' ###############　Column(9) Status ### ###############

        Dim Status As New DataGridViewTextBoxColumn
        Status.Name = "viColumn_Status"
        Status.HeaderText = "  ｽﾃｰﾀｽ"
        Status.Width = 66
        Status.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Status)
        History_Aggregate_DataGridView.Columns("viColumn_Status").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Status").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Status").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Status").Resizable = DataGridViewTriState.False

        ' ###############　Column(10) Path_name ### ###############

        Dim Pathname As New DataGridViewTextBoxColumn
        ' The path column is the only one whose Resizable is True both at creation and after Add,
        ' so it is the only column the user can drag to a new width. Its width of 560 is a
        ' starting value that the form-visibility switch below may replace.
        Pathname.Name = "viColumn_Path"
        Pathname.HeaderText = "フォルダ、ファイル情報"
        Pathname.Width = 560
        Pathname.Resizable = DataGridViewTriState.True

        History_Aggregate_DataGridView.Columns.Add(Pathname)
        History_Aggregate_DataGridView.Columns("viColumn_Path").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Path").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Path").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        History_Aggregate_DataGridView.Columns("viColumn_Path").Resizable = DataGridViewTriState.True

        ' ###############　Column(11) File_Size ### ###############

        Dim Size As New DataGridViewTextBoxColumn
        ' The size column at index 11 is right-aligned like the counts but is excluded from
        ' sorting further down.
        Size.Name = "viColumn_Size"
        Size.HeaderText = "サイズ"
        Size.Width = 90
        Size.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Size)
        History_Aggregate_DataGridView.Columns("viColumn_Size").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Size").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Size").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        History_Aggregate_DataGridView.Columns("viColumn_Size").Resizable = DataGridViewTriState.False

        ' ###############　Column(12) File_Remarks ### ###############

        Dim Remarks As New DataGridViewTextBoxColumn
        Remarks.Name = "viColumn_Remarks"
        Remarks.HeaderText = "備考"
        Remarks.Width = 90
        Remarks.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Remarks)
        History_Aggregate_DataGridView.Columns("viColumn_Remarks").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Remarks").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Remarks").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Remarks").Resizable = DataGridViewTriState.False

        ' ###############　Column(13) TYPE ### ###############

        Dim Type As New DataGridViewTextBoxColumn
        ' The columns from index 13 to 17 (TYPE, ID, S_C, S_O and extension) are 10 to 20 pixels
        ' wide and are hidden when dtOption_Select_115 is 0.
        Type.Name = "viColumn_Type"
        Type.HeaderText = "TYPE"
        Type.Width = 20
        Type.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Type)
        History_Aggregate_DataGridView.Columns("viColumn_Type").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Type").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Type").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Type").Resizable = DataGridViewTriState.False

        ' ###############　Column(14) ID ### ###############

        Dim ID_Column As New DataGridViewTextBoxColumn
        ID_Column.Name = "viColumn_ID"
        ID_Column.HeaderText = "ID"
        ID_Column.Width = 20
        ID_Column.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(ID_Column)
        History_Aggregate_DataGridView.Columns("viColumn_ID").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_ID").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_ID").Resizable = DataGridViewTriState.False

        ' ###############　Column(15) Status_ID ### ###############

        Dim Srtatus_ID_0 As New DataGridViewTextBoxColumn
        Srtatus_ID_0.Name = "viColumn_Status_Char"
        Srtatus_ID_0.HeaderText = "S_C"
        Srtatus_ID_0.Width = 20
        Srtatus_ID_0.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Srtatus_ID_0)
        History_Aggregate_DataGridView.Columns("viColumn_Status_Char").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Status_Char").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Status_Char").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Status_Char").Resizable = DataGridViewTriState.False

        ' ###############　Column(16) Status_Old ### ###############

        Dim Srtatus_Old_0 As New DataGridViewTextBoxColumn
        Srtatus_Old_0.Name = "viColumn_Status_Old"
        Srtatus_Old_0.HeaderText = "S_O"
        Srtatus_Old_0.Width = 20
        Srtatus_Old_0.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Srtatus_Old_0)
        History_Aggregate_DataGridView.Columns("viColumn_Status_Old").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Status_Old").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Status_Old").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Status_Old").Resizable = DataGridViewTriState.False

        ' ###############　Column(17) Kakuchoushi ### ###############

        Dim Kaku As New DataGridViewTextBoxColumn
        Kaku.Name = "viColumn_Kaku"
        Kaku.HeaderText = "拡張子"
        Kaku.Width = 10
        Kaku.Resizable = DataGridViewTriState.NotSet

        History_Aggregate_DataGridView.Columns.Add(Kaku)
        History_Aggregate_DataGridView.Columns("viColumn_Kaku").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Kaku").DefaultCellStyle.BackColor = Color.White
        History_Aggregate_DataGridView.Columns("viColumn_Kaku").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        History_Aggregate_DataGridView.Columns("viColumn_Kaku").Resizable = DataGridViewTriState.False

        '###################################################################################################################################################

        History_Aggregate_DataGridView.Columns("viColumn_Button").SortMode = DataGridViewColumnSortMode.NotSortable
        ' Automatic sort lets a header click sort the rows on columns 1 to 10, from the number
        ' column to the path. The button column and columns 11 to 17 stay NotSortable, so clicking
        ' those headers leaves the row order unchanged.
        History_Aggregate_DataGridView.Columns("viColumn_No").SortMode = DataGridViewColumnSortMode.Automatic
        History_Aggregate_DataGridView.Columns("viColumn_Date").SortMode = DataGridViewColumnSortMode.Automatic
        History_Aggregate_DataGridView.Columns("viColumn_History").SortMode = DataGridViewColumnSortMode.Automatic
        History_Aggregate_DataGridView.Columns("viColumn_Changed").SortMode = DataGridViewColumnSortMode.Automatic
        History_Aggregate_DataGridView.Columns("viColumn_Created").SortMode = DataGridViewColumnSortMode.Automatic
        History_Aggregate_DataGridView.Columns("viColumn_Deleted").SortMode = DataGridViewColumnSortMode.Automatic
        History_Aggregate_DataGridView.Columns("viColumn_Renamed").SortMode = DataGridViewColumnSortMode.Automatic
        History_Aggregate_DataGridView.Columns("viColumn_Total").SortMode = DataGridViewColumnSortMode.Automatic
        History_Aggregate_DataGridView.Columns("viColumn_Status").SortMode = DataGridViewColumnSortMode.Automatic
        History_Aggregate_DataGridView.Columns("viColumn_Path").SortMode = DataGridViewColumnSortMode.Automatic
        History_Aggregate_DataGridView.Columns("viColumn_Size").SortMode = DataGridViewColumnSortMode.NotSortable
        History_Aggregate_DataGridView.Columns("viColumn_Remarks").SortMode = DataGridViewColumnSortMode.NotSortable
        History_Aggregate_DataGridView.Columns("viColumn_Type").SortMode = DataGridViewColumnSortMode.NotSortable
        History_Aggregate_DataGridView.Columns("viColumn_ID").SortMode = DataGridViewColumnSortMode.NotSortable
        History_Aggregate_DataGridView.Columns("viColumn_Status_Char").SortMode = DataGridViewColumnSortMode.NotSortable
        History_Aggregate_DataGridView.Columns("viColumn_Status_Old").SortMode = DataGridViewColumnSortMode.NotSortable
        History_Aggregate_DataGridView.Columns("viColumn_Kaku").SortMode = DataGridViewColumnSortMode.NotSortable

        ' dsty holds the header cell style read on the next line. It is given a bold 9-point font
        ' and is assigned back as the header style further down.
        Dim dsty As DataGridViewCellStyle

        dsty = History_Aggregate_DataGridView.ColumnHeadersDefaultCellStyle
        dsty.Font = New Font("ＭＳ ゴシック", 9, FontStyle.Bold)

        ' The cell font size is chosen by dtOption_Select_25: 0 gives 9 points, 1 gives 9.5 and 2
        ' gives 10. Any other value leaves the grid's default cell font as it was.
        Select Case dtOption_Select_25
            Case = 0
                History_Aggregate_DataGridView.DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 9, FontStyle.Bold)
            Case = 1
                History_Aggregate_DataGridView.DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 9.5, FontStyle.Bold)
            Case = 2
                History_Aggregate_DataGridView.DefaultCellStyle.Font = New Font("ＭＳ ゴシック", 10, FontStyle.Bold)
        End Select
        ' The grid stays hidden while it is being set up and filled.
        ' History_View_DataGridView_History_Data shows it again once the rows are loaded.
        History_Aggregate_DataGridView.Visible = False
        History_Aggregate_DataGridView.ColumnHeadersDefaultCellStyle = dsty
        History_Aggregate_DataGridView.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' The header height is fixed at 28 because header-height resizing is disabled on the line
        ' above. Without that, the grid could change the header height to fit.
        History_Aggregate_DataGridView.ColumnHeadersHeight = 28
        History_Aggregate_DataGridView.BorderStyle = BorderStyle.Fixed3D

        ' Together with FullRowSelect below, MultiSelect lets the user pick several whole rows at
        ' once.
        History_Aggregate_DataGridView.MultiSelect = True       '複数選択可能とします
        ' Read-only stops in-place cell editing. The button column can still be clicked.
        History_Aggregate_DataGridView.ReadOnly = True          '読み取り専用とします

        ' This grid-wide permission only reaches columns whose Resizable is NotSet. Every column
        ' here except the path column was set to False, so only the path column can be resized by
        ' dragging.
        History_Aggregate_DataGridView.AllowUserToResizeColumns = True       '列幅の変更を可とします
        History_Aggregate_DataGridView.AllowUserToResizeRows = True         '行幅の変更を可とします

        ' The path column width depends on the form's display mode. 'C' and 'S' use the shrink
        ' width, 'N' takes its value from dtHistory_Aggregate_Form_Nomal_Height, and 'O' uses the
        ' maximum width. Any other character keeps the 560 set at creation.
        Select Case dtHistory_Aggregate_Form_Visible
            Case = "C"c, "S"c
                History_Aggregate_DataGridView.Columns("viColumn_Path").Width = dtHistory_View_Path_Shrink_Width
            Case = "N"c
                History_Aggregate_DataGridView.Columns("viColumn_Path").Width = dtHistory_Aggregate_Form_Nomal_Height
            Case = "O"c
                History_Aggregate_DataGridView.Columns("viColumn_Path").Width = dtHistory_View_Path_Max_Width
        End Select

        ' With full-row selection, clicking any cell selects its entire row, so the selected rows
        ' carry all their column values.
        History_Aggregate_DataGridView.SelectionMode = DataGridViewSelectionMode.FullRowSelect '選択モードの設定　行単位
        Select Case dtOption_Select_115
            Case = 0
                ' These indexes follow the Add order above: 13 is TYPE, 14 is ID, 15 is S_C, 16 is
                ' S_O and 17 is the extension column. Inserting or reordering an Add would hide
                ' the wrong columns.
                History_Aggregate_DataGridView.Columns(13).Visible = False
                History_Aggregate_DataGridView.Columns(14).Visible = False
                History_Aggregate_DataGridView.Columns(15).Visible = False
                History_Aggregate_DataGridView.Columns(16).Visible = False
                History_Aggregate_DataGridView.Columns(17).Visible = False

            ' Option 1 leaves columns 13 to 17 visible, and so does any value other than 0,
            ' because no other case touches them.
            Case = 1
        End Select

        ' With row deletion off, pressing the Delete key does not remove rows from the grid.
        History_Aggregate_DataGridView.AllowUserToDeleteRows = False       'DEL Key行消去です　⇒しない

    End Sub
#End Region

#Region "History_Aggregate_List History_Aggregate_List_DataGridView_History_Data"

    ''' <summary>
    ''' Reloads the grid from the aggregate source and then sets the form's final size. The load
    ''' itself happens in History_Module_Aggregate_History_Data, and the method ends by passing
    ''' control to History_View_DataGridView_Aggregate_Data_Read under the "Temp" master mode.
    ''' </summary>
    Private Sub History_View_DataGridView_History_Data()
        ' Old rows and the entry counter are cleared before the load. The counter's value after
        ' the load is what the summary text and the closing log report.
        History_Aggregate_DataGridView.Rows.Clear()
        dtHistory_Aggregate_Form_Entry = 0

        ' While loading, the form shrinks to the height of its header panel. Its final size is set
        ' by the display-mode switch near the end.
        Me.Height = History_Aggregate_HDR_Panel.Height
        ' The save call takes no arguments, so the title and text it records are placed in the
        ' shared dcLog_Save_* fields just before each call.
        dcLog_Save_Title = "History_Aggregate_History Read Start"
        dcLog_Save_Log = "Histoory_Aggregate_Path ： " & dtHistory_Aggregate_Master_Path
        History_View_Module_Log_Process.History_View_Module_Log_Data_Save()

        ' Automatic column sizing is turned off so the load keeps the widths set by the
        ' initializer, including the mode-dependent path width.
        History_Aggregate_DataGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        ' The rows and the entry count come from this call. Nothing between the clear above and
        ' this call adds rows.
        History_Module_Aggregate_Data.History_Module_Aggregate_History_Data()

        dcLog_Save_Title = "History_Aggregate_History Read Ended"
        dcLog_Save_Log = "Histoory_Aggregate_Path ： " & dtHistory_Aggregate_Master_Path
        History_View_Module_Log_Process.History_View_Module_Log_Data_Save()

        ' This makes the grid visible again after the initializer hid it, now that the rows are in
        ' place.
        History_Aggregate_DataGridView.Visible = True

        ' A 64-pixel row header leaves room for row-header content. The top-left corner cell shows
        ' "/" centred.
        History_Aggregate_DataGridView.RowHeadersWidth = 64
        History_Aggregate_DataGridView.TopLeftHeaderCell.Value = "/"
        History_Aggregate_DataGridView.TopLeftHeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The entry count is shown with thousands separators, for example 12345 becomes "12,345".
        ' vbNewLine puts the path on a second line of the button text.
        History_Aggregate_ComboBox_Button.Text = " 履歴件数 ： " & Format(dtHistory_Aggregate_Form_Entry, "#,##0") & " エントリ  " & vbNewLine &
            " Path ： " & dtHistory_Aggregate_Master_Path
        ' The title is refreshed after the count and path have been written, so it runs with the
        ' loaded data already in place.
        History_Aggregate_DataGridView_Title()

        ' Only when dtOption_Select_113 is 1 is the process-access history gathered, with
        ' dtProcess_Data_Title set first. Any other value skips that step.
        Select Case dtOption_Select_113
            Case = 1
                dtProcess_Data_Title = "History_Aggregate_List " & dtHistory_Aggregate_Form_Menu & "Type ： " & dtHistory_Aggregate_Form_Type
                History_Module_Processes_Data.History_Form_Get_Processes_Access_History()
        End Select

        ' The final log entry records the menu, the type, the path and the loaded entry count.
        dcLog_Save_Title = "History_Aggregate_View " & dtHistory_Aggregate_Form_Menu & "Type ： " & dtHistory_Aggregate_Form_Type
        dcLog_Save_Log = "Histoory_Aggregate_Path ： " & dtHistory_Aggregate_Master_Path & " Entry ： " & dtHistory_Aggregate_Form_Entry
        ' History_Aggregate_Message_Process_Data_Get runs after the log fields are set and before
        ' they are saved.
        History_Aggregate_Message_Process_Data_Get()
        History_View_Module_Log_Process.History_View_Module_Log_Data_Save()

        ' The final form size follows the same mode character used for the path width: 'C' and 'S'
        ' use the mini size, 'N' the normal size and 'O' the window maximum. Any other character
        ' leaves the header-panel height set at the start.
        Select Case dtHistory_Aggregate_Form_Visible
            Case = "C"c, "S"c
                Me.Height = dtHistory_Aggregate_Form_Mini_Height
                Me.Width = dtHistory_Aggregate_Form_Mini_Width
            Case = "N"c
                Me.Height = dtHistory_Aggregate_Form_Nomal_Height
                Me.Width = dtHistory_Aggregate_Form_Nomal_Width
            Case = "O"c
                Me.Height = dcWindows_Max_Height
                Me.Width = dcWindows_Max_Width
        End Select

        ' The master mode is switched to "Temp" before the aggregate read is called, so that read
        ' runs under this mode rather than the earlier one.
        dtHistory_Aggregate_Master_Mode = "Temp"

        History_View_DataGridView_Aggregate_Data_Read()

    End Sub

#End Region

End Class
