' Drives the history view form's pop-up menus and the actions chosen from them, using shared
' module fields instead of parameters. Each menu routine fills dtLeft_Form_Menu, an item count and
' a screen position, then shows History_Aggregate_Left_Menu_Form modally, disposes it, and
' branches on dtLeft_Form_Select. The delete, undo, hold and erase actions map grid rows back to
' dtHistory_Data through the 1-based viColumn_No cell. They change the Status and Status_Old
' flags, rebuild the grid with History_View_DataGridView_History_Data and report a count through
' History_Short_Msg. Saving either writes the shown history over its file after keeping a "_Back"
' copy, or moves the file aside when no rows remain.
Option Explicit On
Option Strict Off

Imports System
Imports System.IO
Partial Public Class History_View_Form
    Inherits System.Windows.Forms.Form

    '****************************************************************
    '   左クリックメニュー表示
    '****************************************************************
    Private Sub History_Left_Menu_Filter()
        ' Three items follow the title in slot 0: folder, file and extension search are items 1 to
        ' 3, matching the Case values read back below.
        dtLeft_Form_Req_Menu_Entry = 3      ' メニュー項目数
        ' The pop-up origin is the form's top-left corner offset by the icon button's height and
        ' width, so messages and menus open just below and right of that button. The same point is
        ' copied into the menu request fields.
        dtHistory_View_Form_Msg_Top = Top + History_Icon_Button.Height
        dtHistory_View_Form_Msg_Left = Left + History_Icon_Button.Width
        dtLeft_Form_Req_Top = dtHistory_View_Form_Msg_Top
        dtLeft_Form_Req_Left = dtHistory_View_Form_Msg_Left

        dtLeft_Form_Menu(0) = "アクセス履歴View検索メニュー"
        dtLeft_Form_Menu(1) = "･[検索] アクセス履歴のフォルダ検索　"
        dtLeft_Form_Menu(2) = "･[検索] アクセス履歴のファイル検索　"
        dtLeft_Form_Menu(3) = "･[検索] アクセス履歴の拡張子検索　"

        ' The menu form is modal, so dtLeft_Form_Select is read only after it closes. Disposing it
        ' makes the next access through My.Forms create a fresh instance, so nothing carries over
        ' from this showing.
        My.Forms.History_Aggregate_Left_Menu_Form.ShowDialog()
        My.Forms.History_Aggregate_Left_Menu_Form.Dispose()

        ' Cancel (0) resets the header text and clears the mode but leaves
        ' dtHistory_View_Form_Menu as it was. Any value outside 0 to 3 changes nothing. The three
        ' searches all set the menu to Filter and differ only in the mode string.
        Select Case dtLeft_Form_Select

            Case 0      ' キャンセル
                History_View_HDR_Button.Text = "≪メニューの選択≫"
                dtHistory_View_Form_Mode = ""
            Case 1      ' フォルダ検索
                dtHistory_View_Form_Menu = "Filter"
                dtHistory_View_Form_Mode = "Folder"
            Case 2      ' ファイル検索
                dtHistory_View_Form_Menu = "Filter"
                dtHistory_View_Form_Mode = "File"
            Case 3      '　拡張子検索
                dtHistory_View_Form_Menu = "Filter"
                dtHistory_View_Form_Mode = "Extension"
        End Select

    End Sub
    '****************************************************************
    '   History_Left_Menu_Button_MouseDown：右クリックメニュー
    '       Argument    : 
    '       Description : 
    '****************************************************************
    Private Sub History_Left_Menu_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Left_Menu_Button.MouseDown

        ' Only a right press opens the operation menu; every other mouse button falls through and
        ' does nothing here.
        If e.Button = MouseButtons.Right Then
            ' 右クリック Menu
            History_Right_Menu_Button_Proc()
            Exit Sub
        Else
            ' 左クリック Menu
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '   History_Right_Menu_Button_Proc：右クリックメニュー
    '       Argument    : 
    '       Description : 
    '****************************************************************
    Private Sub History_Right_Menu_Button_Proc()
        '   Menu 表示
        Select Case dtOption_Select_116
            ' The count passed to the dialog is 9 when option 116 is 0 and 10 otherwise, so the
            ' table dump in slot 10 falls within the count only in the second case.
            Case 0
                '       動作モード 1
                dtLeft_Form_Req_Menu_Entry = 9      ' メニュー項目数
            Case Else
                '       動作モード 2,3
                dtLeft_Form_Req_Menu_Entry = 10     ' メニュー項目数
        End Select
        ' The position is recomputed on every showing, so the menu follows the form if it has been
        ' moved since the last one.
        dtHistory_View_Form_Msg_Top = Top + History_Icon_Button.Height
        dtHistory_View_Form_Msg_Left = Left + History_Icon_Button.Width
        dtLeft_Form_Req_Top = dtHistory_View_Form_Msg_Top
        dtLeft_Form_Req_Left = dtHistory_View_Form_Msg_Left

        dtLeft_Form_Menu(0) = "アクセス履歴View操作メニュー"
        dtLeft_Form_Menu(1) = "･[履歴] 選択したアクセス履歴の削除　"
        dtLeft_Form_Menu(2) = "･[履歴] 選択したアクセス履歴の削除取消　"
        dtLeft_Form_Menu(3) = "･[履歴] ホールド状態アクセス履歴の削除　"
        dtLeft_Form_Menu(4) = "･[履歴] ホールド状態アクセス履歴の削除取消　"
        dtLeft_Form_Menu(5) = "･[履歴] 削除したアクセス履歴の抹消　"
        dtLeft_Form_Menu(6) = "･[履歴] 全アクセス履歴の選択　"
        dtLeft_Form_Menu(7) = "･[履歴] 全アクセス履歴の選択解除　"
        dtLeft_Form_Menu(8) = "･[履歴] アクセス履歴の再読込み　"
        dtLeft_Form_Menu(9) = "･[履歴] ログの出力　"
        dtLeft_Form_Menu(10) = "･[Test] テーブルダンプ　"

        My.Forms.History_Aggregate_Left_Menu_Form.ShowDialog()
        My.Forms.History_Aggregate_Left_Menu_Form.Dispose()

        ' Values 1 to 5 edit the Status flags. Values 6 and 7 change only the grid selection.
        ' Value 8 reloads, and 9 and 10 write output. Zero and any unlisted value return with
        ' nothing done.
        Select Case dtLeft_Form_Select

            Case 1
                ' 選択したアクセス履歴の削除
                Call History_View_Right_Menu_Select_History_Delete()
            Case 2
                ' 選択したアクセス履歴の削除取り消し
                Call History_View_Right_Menu_Select_History_Delete_Reset()
            Case 3
                ' ホールド状態アクセス履歴の削除
                Call History_View_Right_Menu_History_Hold_Delete()
            Case 4
                ' ホールド状態アクセス履歴の削除取消
                Call History_View_Right_Menu_History_Hold_Delete_Reset()
            Case 5
                ' 削除したアクセス履歴の抹消
                Call History_View_Right_Menu_History_Delete_Erase()
            ' Selecting or clearing all rows only decides what the selection-based actions 1 and 2
            ' will act on next; no record is changed here.
            Case 6
                ' 全アクセス履歴の選択
                History_DataGridView.SelectAll()
            Case 7
                ' 全アクセス履歴の選択解除
                History_DataGridView.ClearSelection()
            Case 8
                ' アクセス履歴Viewの初期化（再表示）
                Call History_View_Manu_Index_Initilaize()
            Case 9
                ' Viewのログを出力
                Call History_View_Log_Output()
            Case 0
                ' 終了
                Exit Sub
            Case 10
                ' テーブルのダンプ出力
                Call History_View_Module_Log_Process.History_Module_Log_Data_Option()
                Call History_View_Module_Log_Process.History_Module_Log_Data_dtExtension_List()

        End Select

    End Sub
    '****************************************************************
    '   History_View_Right_Menu_Select_History_Delete：選択したアクセス履歴の削除
    '       Argument    : 
    '       Description : 選択したアクセス履歴の削除
    '****************************************************************
    Private Sub History_View_Right_Menu_Select_History_Delete()

        Dim Index As DataGridViewRow
        Dim ix As Short
        Dim Column_No As Short
        Dim dtDelete_Entry As Short

        ' Every action here needs rows on screen. With an empty grid, a warning appears at the
        ' stored message position and no data is touched.
        If History_DataGridView.Rows.Count <= 0 Then
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*W アクセス履歴(View)" _
                                & vbNewLine _
                                & "アクセス履歴が展開されていません。"
            History_Short_Msg()
            Exit Sub
        End If
        Call History_View_DataGlaView_Column_No_Read()
        dtDelete_Entry = 0
        ' Each selected row is mapped back to its record through viColumn_No, a 1-based position
        ' in dtHistory_Data, hence the minus one. For example, a cell value of 5 addresses
        ' dtHistory_Data(4).
        For Each Index In History_DataGridView.SelectedRows
            ix = Index.Index

            Column_No = History_DataGridView.Rows(ix).Cells("viColumn_No").Value

            ' Rows already marked D are skipped so that Status_Old keeps the status held before
            ' the first delete; overwriting it with D would leave the undo below nothing to
            ' restore. Only newly marked rows are counted.
            If dtHistory_Data(Column_No - 1).Status <> "D" Then
                dtHistory_Data(Column_No - 1).Status_Old = dtHistory_Data(Column_No - 1).Status
                dtHistory_Data(Column_No - 1).Status = "D"c
                dtDelete_Entry = dtDelete_Entry + 1
            End If
        Next

        ' The grid is rebuilt and the selection cleared only when at least one record changed.
        ' Only this delete path stores the grid's row count in dtHistory_View_Form_View_Entry
        ' before rebuilding.
        If dtDelete_Entry > 0 Then
            ' アクセス履歴抽出
            dtHistory_View_Form_View_Entry = History_DataGridView.Rows.Count
            Call History_View_DataGridView_History_Data()
            History_DataGridView.ClearSelection()
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 350
            ' Format with #,##0 groups thousands, so a count of 1234 is shown as 1,234.
            dtShort_Mag = "*I アクセス履歴(View)" _
                                & vbNewLine _
                                & "アクセス履歴を削除しました。　削除エントリ ：　" _
                                & Format(dtDelete_Entry, "#,##0")
            History_Short_Msg()
        Else
            ' This warning also appears when every selected row was already D, since such rows add
            ' nothing to the count.
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*W アクセス履歴(View)" _
                                & vbNewLine _
                                & "削除するアクセス履歴が選択されていません。"
            History_Short_Msg()
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '   History_View_Right_Menu_Select_History_Delete_Reset：選択したアクセス履歴の削除取り消し
    '       Argument    : 
    '       Description : 選択したアクセス履歴の削除取り消し
    '****************************************************************
    Private Sub History_View_Right_Menu_Select_History_Delete_Reset()

        Dim Index As DataGridViewRow
        Dim ix As Short
        Dim Column_No As Short
        Dim dtDelete_Entry As Short

        If History_DataGridView.Rows.Count <= 0 Then
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*W アクセス履歴(View)" _
                                & vbNewLine _
                                & "アクセス履歴が展開されていません。"
            History_Short_Msg()
            Exit Sub
        End If
        Call History_View_DataGlaView_Column_No_Read()
        dtDelete_Entry = 0
        ' A selected row counts only if it is currently D, and it gets back whatever Status_Old
        ' held. Selected rows that were never deleted are left alone and not counted.
        For Each Index In History_DataGridView.SelectedRows
            ix = Index.Index

            Column_No = History_DataGridView.Rows(ix).Cells("viColumn_No").Value

            If dtHistory_Data(Column_No - 1).Status = "D" Then
                dtHistory_Data(Column_No - 1).Status = dtHistory_Data(Column_No - 1).Status_Old
                dtDelete_Entry = dtDelete_Entry + 1
            End If
        Next

        If dtDelete_Entry > 0 Then
            ' アクセス履歴抽出
            Call History_View_DataGridView_History_Data()
            History_DataGridView.ClearSelection()
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*I アクセス履歴(View)" _
                                & vbNewLine _
                                & "アクセス履歴の削除を解除しました。　解除エントリ ：　" _
                                & Format(dtDelete_Entry, "#,##0")
            History_Short_Msg()
        Else
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*W アクセス履歴(View)" _
                                & vbNewLine _
                                & "削除解除するアクセス履歴が選択されていません。"
            History_Short_Msg()
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '   History_View_Right_Menu_History_Hold_Delete：ホールド状態アクセス履歴の削除
    '       Argument    : 
    '       Description : ホールド状態アクセス履歴の削除
    '****************************************************************
    Private Sub History_View_Right_Menu_History_Hold_Delete()

        Dim Column_No As Short
        Dim dtDelete_Entry As Short

        If History_DataGridView.Rows.Count <= 0 Then
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*W アクセス履歴(View)" _
                                & vbNewLine _
                                & "アクセス履歴が展開されていません。"
            History_Short_Msg()
            Exit Sub
        End If
        Call History_View_DataGlaView_Column_No_Read()

        ' Scans every shown row, not the selection. Grid rows 0 to dtHistory_Data_View_Use_Entry
        ' minus 1 are read, so the grid must hold at least that many rows. The shared field
        ' dtHistory_Data_View_Entry is the loop counter and ends one past the count.
        dtDelete_Entry = 0
        For dtHistory_Data_View_Entry = 1 To dtHistory_Data_View_Use_Entry
            Column_No = History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_No").Value
            ' Only H rows change. Status_Old becomes H so the hold undo can tell these rows apart
            ' from rows deleted through the selection.
            If dtHistory_Data(Column_No - 1).Status = "H" Then
                dtHistory_Data(Column_No - 1).Status_Old = dtHistory_Data(Column_No - 1).Status
                dtHistory_Data(Column_No - 1).Status = "D"c
                dtDelete_Entry = dtDelete_Entry + 1
            End If
        Next

        If dtDelete_Entry > 0 Then
            ' アクセス履歴抽出
            Call History_View_DataGridView_History_Data()
            History_DataGridView.ClearSelection()
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*I アクセス履歴(View)" _
                                & vbNewLine _
                                & "ホールドアクセス履歴を削除しました。　削除エントリ ：　" _
                                & Format(dtDelete_Entry, "#,##0")
            History_Short_Msg()
        Else
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 400
            dtShort_Mag = "*W " & "アクセス履歴(View)" _
                                & vbNewLine _
                                & "削除するホールドアクセス履歴がありません。"
            History_Short_Msg()
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '   History_View_Right_Menu_History_Hold_Delete_Reset：ホールド状態アクセス履歴の削除取消
    '       Argument    : 
    '       Description : ホールド状態アクセス履歴の削除取消 
    '****************************************************************
    Private Sub History_View_Right_Menu_History_Hold_Delete_Reset()

        Dim Column_No As Short
        Dim dtDelete_Entry As Short

        If History_DataGridView.Rows.Count <= 0 Then
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*W アクセス履歴(View)" _
                                & vbNewLine _
                                & "アクセス履歴が展開されていません。"
            History_Short_Msg()
            Exit Sub
        End If
        Call History_View_DataGlaView_Column_No_Read()

        dtDelete_Entry = 0
        For dtHistory_Data_View_Entry = 1 To dtHistory_Data_View_Use_Entry
            Column_No = History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_No").Value

            ' Both tests are needed: a D row with any other Status_Old stays deleted here. A
            ' matching row ends as H, so D with old H becomes H and is counted once.
            If dtHistory_Data(Column_No - 1).Status = "D" _
             And dtHistory_Data(Column_No - 1).Status_Old = "H" Then
                dtHistory_Data(Column_No - 1).Status = dtHistory_Data(Column_No - 1).Status_Old
                dtHistory_Data(Column_No - 1).Status = "H"c
                dtDelete_Entry = dtDelete_Entry + 1
            End If
        Next

        If dtDelete_Entry > 0 Then
            ' アクセス履歴抽出
            Call History_View_DataGridView_History_Data()
            History_DataGridView.ClearSelection()
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 400
            dtShort_Mag = "*I アクセス履歴(View)" _
                                & vbNewLine _
                                & "ホールドアクセス履歴の削除を解除しました。　解除エントリ ：　" _
                                & Format(dtDelete_Entry, "#,##0")
            History_Short_Msg()
        Else
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*W アクセス履歴(View)" _
                                & vbNewLine _
                                & "解除するホールドアクセス履歴がありません。"
            History_Short_Msg()
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '   History_View_Right_Menu_History_Delete_Erase：削除したアクセス履歴の抹消
    '       Argument    : 
    '       Description : 削除したアクセス履歴の抹消
    '****************************************************************
    Private Sub History_View_Right_Menu_History_Delete_Erase()

        ' View_Index holds up to 2001 kept entries, and Dummy_Data is the scratch copy used while
        ' compacting dtHistory_Data.
        Dim View_Index(2000) As Short
        Dim Dummy_Data(2001) As Dummy_History_Data
        Dim Column_No As Short
        Dim View_Entry As Short
        Dim dtDelete_Entry As Short

        If History_DataGridView.Rows.Count <= 0 Then
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*W アクセス履歴(View)" _
                                & vbNewLine _
                                & "アクセス履歴が展開されていません。"
            History_Short_Msg()
            Exit Sub
        End If
        Call History_View_DataGlaView_Column_No_Read()

        dtDelete_Entry = 0
        View_Entry = 0
        ' In the first pass, D rows are counted, and every other shown row appends its
        ' dtHistory_Data_View value to View_Index in display order.
        For dtHistory_Data_View_Entry = 1 To dtHistory_Data_View_Use_Entry
            Column_No = History_DataGridView.Rows(dtHistory_Data_View_Entry - 1).Cells("viColumn_No").Value

            If dtHistory_Data(Column_No - 1).Status = "D" Then
                dtDelete_Entry = dtDelete_Entry + 1
            Else
                View_Entry = View_Entry + 1
                View_Index(View_Entry - 1) = dtHistory_Data_View(dtHistory_Data_View_Entry - 1)
            End If
        Next

        ' Compaction runs only if something was erased. Kept records are copied out to Dummy_Data
        ' first and then written back from slot 0, because copying in place could overwrite a
        ' record not yet moved. Entry and dtHistory_Data_View are renumbered 1 to n. For example,
        ' shown values 1,2,3 with the first row D give View_Index 2,3, so records at 0-based 1 and
        ' 2 move to slots 0 and 1 with Entry 1 and 2.
        If dtDelete_Entry > 0 Then
            dtHistory_Data_View_Use_Entry = View_Entry
            For dtHistory_Data_View_Entry = 1 To dtHistory_Data_View_Use_Entry
                Column_No = View_Index(dtHistory_Data_View_Entry - 1)
                Dummy_Data(dtHistory_Data_View_Entry - 1) = dtHistory_Data(Column_No - 1)
            Next
            For dtHistory_Data_View_Entry = 1 To dtHistory_Data_View_Use_Entry
                dtHistory_Data(dtHistory_Data_View_Entry - 1) = Dummy_Data(dtHistory_Data_View_Entry - 1)
                dtHistory_Data(dtHistory_Data_View_Entry - 1).Entry = dtHistory_Data_View_Entry
                dtHistory_Data_View(dtHistory_Data_View_Entry - 1) = dtHistory_Data(dtHistory_Data_View_Entry - 1).Entry
            Next dtHistory_Data_View_Entry

            ' The total, the view count and the form's view entry all drop to the kept count, so
            ' records past it are no longer in use.
            dtHistory_Data_Use_Entry = dtHistory_Data_View_Use_Entry
            dtHistory_View_Form_View_Entry = dtHistory_Data_View_Use_Entry
        End If

        If dtDelete_Entry > 0 Then
            ' If every shown row was erased, the grid is cleared directly instead of rebuilt. Only
            ' the rebuild path updates the entry count shown on History_View_Fome_Button.
            If dtHistory_Data_View_Use_Entry > 0 Then
                ' アクセス履歴抽出
                Call History_View_DataGridView_History_Data()
                History_DataGridView.ClearSelection()
                dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                dtShort_Msg_Width = 450
                dtShort_Mag = "*I アクセス履歴(View)" _
                                    & vbNewLine _
                                    & "削除されたアクセス履歴を抹消しました。　抹消エントリ ：　" _
                                    & Format(dtDelete_Entry, "#,##0")
                History_Short_Msg()
                History_View_Fome_Button.Text = "アクセス履歴  ： " & Format(dtHistory_Data_Use_Entry, "#,##0") & " エントリ  "
            Else
                ' 表示するアクセス履歴なし
                History_DataGridView.Rows.Clear()
                dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
                dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
                dtShort_Msg_Width = 350
                dtShort_Mag = "*I アクセス履歴(View)" _
                                    & vbNewLine _
                                    & "表示するアクセス履歴がありません。　抹消エントリ ：　" _
                                    & Format(dtDelete_Entry, "#,##0")
                History_Short_Msg()
            End If
        Else
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 400
            dtShort_Mag = "*W " & "アクセス履歴(View)" _
                                & vbNewLine _
                                & "抹消する削除ドアクセス履歴がありません。"
            History_Short_Msg()
            Exit Sub
        End If

    End Sub
    '****************************************************************
    '   History_View_Manu_Index_Initilaize：アクセス履歴の初期化（再表示）
    '       Argument    : 
    '       Description : アクセス履歴(View)の初期化
    '****************************************************************

    Private Sub History_View_Manu_Index_Initilaize()


        ' Calls the temp CSV read routine before rebuilding the grid, so the grid is refilled from
        ' whatever that routine leaves in the shared data. Any Status changes not yet saved are
        ' dropped from view.
        Call History_Menu_Module_Data_Csv_Temp_Read()
        Call History_View_DataGridView_History_Data()
        History_DataGridView.ClearSelection()
        dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
        dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
        dtShort_Msg_Width = 300
        dtShort_Mag = "*I アクセス履歴(View)" _
                            & vbNewLine _
                            & "アクセス履歴を初期状態に戻しました。"
        History_Short_Msg()

    End Sub
    '****************************************************************
    '   History_View_HDR_Button_Click：アクセス履歴リストの開閉
    '       Argument    : 
    '       Description : アクセス履歴リストの開閉
    '****************************************************************
    Private Sub History_View_HDR_Button_Click(sender As Object, e As EventArgs) Handles History_View_HDR_Button.Click

        '   ボタン・クリック
        Call History_View_Manu_History_List_Open_Close()
        ' Switching TopMost on and then off raises the form above other windows without leaving it
        ' pinned on top.
        Me.TopMost = True
        Me.TopMost = False
    End Sub
    '****************************************************************
    '   History_View_HDR_Button_MouseEnter：アクセス履歴(View)のファイル名表示
    '       Argument    : 
    '       Description : アクセス履歴(View)のファイル名表示
    '****************************************************************
    Private Sub History_View_HDR_Button_MouseEnter(sender As Object, e As EventArgs) Handles History_View_HDR_Button.MouseEnter

        Dim Form_Mode_Text As String
        Dim Form_File_Path As String

        '   ボタン・マウス位置確認
        Select Case dtHistory_View_Form_Menu

            Case "Master"
                '       マスタ表示
                Form_Mode_Text = "【マスタアクセス履歴】"
                Form_File_Path = dtHistory_Folder_Read.Path
            Case "Sum_Master"
                '       検索表示(加算)
                Form_Mode_Text = "【過去のアクセス履歴】"
                Form_File_Path = dtHistory_Folder_Read.Path
            Case "Filter"
                '       検索表示
                Form_Mode_Text = "【アクセス履歴の検索】"
                Form_File_Path = dcProgram_Temp_Save_File_Path
            Case "Save_Master"
                '       保存したアクセス履歴表示
                Form_Mode_Text = "【保存したのアクセス履歴(Save)】"
                Form_File_Path = dtHistory_Folder_Read.Path
            Case Else
                ' マスタ表示
                Form_Mode_Text = "【マスタアクセス履歴】"
                Form_File_Path = dtHistory_Folder_Read.Path

        End Select
        ' At 900, this is the widest message in this form. The mode label goes on line one and the
        ' file path on line two.
        dtShort_Msg_Width = 900
        dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
        dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
        dtShort_Mag = Form_Mode_Text _
                            & vbNewLine _
                            & Form_File_Path
        History_Short_Msg()

    End Sub
    '****************************************************************
    '   History_View_Save_Button_Click：アクセス履歴(View)の保存処理
    '       Argument    : 
    '       Description : アクセス履歴(View)の保存処理
    '****************************************************************
    Private Sub History_View_Save_Button_Click(sender As Object, e As EventArgs) Handles History_View_Save_Button.Click

        ' Save 処理
        If dtHistory_Data_Use_Entry <= 0 AndAlso dtHistory_View_Form_Menu <> "Sum_Master" AndAlso dtHistory_View_Form_Menu <> "Save_Master" Then
            ' Empty data blocks saving except in the Sum_Master and Save_Master views, which go on
            ' even with no entries. Overwriting then takes the branch that moves the file aside.
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W アクセス履歴の保存" _
                                    & vbNewLine _
                                    & "アクセス履歴が展開されていません。"
            History_Short_Msg()
            Exit Sub
        End If

        dtLeft_Form_Proc_Mode = "L"c
        ' The save menu opens under the save button: its left edge adds the panel's and the
        ' button's offsets to the form's left.
        dtHistory_View_Form_Msg_Top = Top + History_Icon_Button.Height
        dtHistory_View_Form_Msg_Left = Left + History_View_Fome_Panel.Left + History_View_Save_Button.Left
        dtLeft_Form_Req_Top = dtHistory_View_Form_Msg_Top
        dtLeft_Form_Req_Left = dtHistory_View_Form_Msg_Left

        dtLeft_Form_Menu(0) = "アクセス履歴View保存メニュー"

        ' Sum_Master and Save_Master views offer overwrite (1) or saving to a Save file (2). Every
        ' other view offers only the Save file, as item 1. Cancel and unlisted values return
        ' without saving.
        Select Case dtHistory_View_Form_Menu

            Case "Sum_Master", "Save_Master"
                ' 上書き保存
                dtLeft_Form_Req_Menu_Entry = 2
                dtLeft_Form_Menu(1) = "･[履歴] 表示中アクセス履歴の上書き保存　"
                dtLeft_Form_Menu(2) = "･[履歴] 表示中アクセス履歴をSaveファイルに保存　"
                My.Forms.History_Aggregate_Left_Menu_Form.ShowDialog()
                My.Forms.History_Aggregate_Left_Menu_Form.Dispose()

                Select Case dtLeft_Form_Select

                    Case 0
                        ' キャンセル
                        Exit Sub

                    Case 1
                        ' 上書き保存
                        Call History_View_Save_Button_Proc_Master()

                    Case 2
                        ' Saveファイルに保存
                        Call History_View_Save_Button_Proc_Save_File()

                End Select
            Case Else
                dtLeft_Form_Req_Menu_Entry = 1
                dtLeft_Form_Menu(1) = "･[履歴] 表示中アクセス履歴をSaveファイルに保存　"
                My.Forms.History_Aggregate_Left_Menu_Form.ShowDialog()
                My.Forms.History_Aggregate_Left_Menu_Form.Dispose()

                Select Case dtLeft_Form_Select

                    Case 0
                        ' キャンセル
                        Exit Sub

                    Case 1
                        ' Saveファイルに保存
                        Call History_View_Save_Button_Proc_Save_File()

                End Select
        End Select

    End Sub
    '****************************************************************
    '   History_View_Save_Button_Proc_Master：アクセス履歴(View)の上書き保存
    '       Argument    : 
    '       Description : アクセス履歴(View)の上書き保存
    '****************************************************************
    Private Sub History_View_Save_Button_Proc_Master()

        Dim Backup_File As String

        ' With rows shown, an existing file is first copied to the same path plus _Back. Any older
        ' backup is deleted beforehand, since CopyFile without the overwrite flag fails when the
        ' target already exists.
        If History_DataGridView.Rows.Count > 0 Then
            If File.Exists(dtHistory_View_Form_Path) Then
                Backup_File = dtHistory_View_Form_Path & "_Back"
                If File.Exists(Backup_File) Then
                    My.Computer.FileSystem.DeleteFile(Backup_File)
                End If
                My.Computer.FileSystem.CopyFile(dtHistory_View_Form_Path, Backup_File)
            End If
            ' Setting CurrentCell to the first cell scrolls it into view when it is not displayed.
            If History_DataGridView(0, 0).Displayed = False Then
                History_DataGridView.CurrentCell = History_DataGridView(0, 0)
            End If
            ' The CSV backup routine runs first. Then dcProgram_History_Master_Path is pointed at
            ' this view's file and the column numbers are read, all before the CSV write routine
            ' is called.
            Call History_View_Module_dtHistory_Data_Csv_Back_UP()
            dcProgram_History_Master_Path = dtHistory_View_Form_Path
            Call History_View_DataGlaView_Column_No_Read()
            Call History_View_Module_dtHistory_Data_Csv_Write()
            dtShort_Msg_Width = 350
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Mag = "*I アクセス履歴View" _
                                    & vbNewLine _
                                    & "表示中のアクセス履歴を上書き保存しました。"
            History_Short_Msg()
        Else
            ' With no rows left, the file is moved rather than copied to the _Back name, so
            ' nothing remains at the original path. If no file exists, that step is skipped, but
            ' the message is still shown.
            If File.Exists(dtHistory_View_Form_Path) Then
                Backup_File = dtHistory_View_Form_Path & "_Back"
                If File.Exists(Backup_File) Then
                    My.Computer.FileSystem.DeleteFile(Backup_File)
                End If
                My.Computer.FileSystem.MoveFile(dtHistory_View_Form_Path, Backup_File)
            End If
            dtShort_Msg_Width = 400
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Mag = "*I アクセス履歴View" _
                                & vbNewLine _
                                & "全てのアクセス履歴が抹消されたためファイルを抹消しました。"
            History_Short_Msg()
        End If

    End Sub

End Class
