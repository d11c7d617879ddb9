' Provides the main history menu form's keyboard shortcuts, title-button menus and the list
' operations on access-history entries. Most actions share one pattern: fill the shared
' dtLeft_Form_* fields and the dtLeft_Form_Menu array, show History_Menu_Left_Form modally,
' dispose it, then branch on dtLeft_Form_Select. Operations that change entries close the index
' form with History_Menu_Index_Form_Term first and reopen it with History_Menu_Index_Form_Open
' afterwards. Delete and undo keep dtIndex and dtHistory_Data in step through each index entry's
' 1-based History_Entry. Messages go through the shared dtShort_* fields and
' History_Menu_Short_Msg.
Imports Access_History_Index.History_Module_Table
Imports Access_History_Index.History_Module_Menu_File_Process
Imports Access_History_Index.History_Module_Processes_Data
Imports Access_History_Index.History_Module_Log_Process
Partial Public Class History_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps key combinations to the same actions that the buttons and pop-up menus offer, so every
    ''' keyboard action matches its mouse path.
    ''' </summary>
    Private Sub History_Main_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Each Case ANDs a key code with a Boolean modifier test. True converts to -1, which keeps
        ' the key code, and False converts to 0, so a branch fires only for that key with exactly
        ' those modifiers.
        Select Case e.KeyCode
            Case Keys.PageUp And (Not e.Control And Not e.Shift And Not e.Alt)
                ' PageUp and PageDown act only while their buttons are enabled, so paging cannot
                ' pass the first or last page.
                If ((History_Menu_UP_Button.Enabled = True)) Then
                    History_Menu_UP_Button.PerformClick()
                End If
            Case Keys.PageDown And (Not e.Control And Not e.Shift And Not e.Alt)
                If ((History_Menu_DOWN_Button.Enabled = True)) Then
                    History_Menu_DOWN_Button.PerformClick()
                End If
            Case (Not e.Shift And Not e.Alt)
            ' Alt+1 clicks the title button, which opens the same selection menu as a mouse click.
            Case Keys.D1 And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴ファイラー メニュー選択
                History_Manu_Title_Button.PerformClick()
            ' Only Alt is tested here, so Alt+2 also fires when Ctrl or Shift is held.
            Case Keys.D2 And e.Alt
                ' アクセス履歴ファイラー 操作メニュー選択
                History_Manu_Title_Button.Enabled = False
                History_Index_Menu_Request_Proc()
                History_Manu_Title_Button.Enabled = True
            Case Keys.L And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴メニュー 表示 / 非表示
                History_Menu_Index_Button.PerformClick()
            Case Keys.P And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴ページ メニュー 表示 / 非表示
                History_Menu_Page_Button.PerformClick()
            Case Keys.S And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴メニュー　メニュー 表示 / 非表示
                History_Menu_Save_Button.PerformClick()
            Case Keys.T And (Not e.Control And Not e.Shift And e.Alt)
                'アクセス履歴 終了
                History_Menu_Term_Button.PerformClick()
            Case Keys.D3 And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴メニュー 表示
                History_Menu_Index_Select_Master()
            Case Keys.D4 And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴メニュー 表示(過去)
                History_Menu_Index_Select_Sum_Master()
            Case Keys.D5 And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴検索 表示
                History_Menu_Index_Select_Filter()
            Case Keys.D6 And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴保存 表示 
                History_Menu_Index_Select_Save_Master()
            ' Alt+Z runs the same two calls as the resource item (5) in the title-button menu.
            Case Keys.Z And (Not e.Control And Not e.Shift And e.Alt)
                'リソース表示
                Hustory_Index_Status_Disply()
                History_Form_Get_Processes_Access_History_Log()
            ' Alt+PageUp and Alt+PageDown repeat the plain PageUp and PageDown behaviour.
            Case Keys.PageUp And (Not e.Control And Not e.Shift And e.Alt)
                If (History_Menu_UP_Button.Enabled = True) Then
                    History_Menu_UP_Button.PerformClick()
                End If
            Case Keys.PageDown And (Not e.Control And Not e.Shift And e.Alt)
                If (History_Menu_DOWN_Button.Enabled = True) Then
                    History_Menu_DOWN_Button.PerformClick()
                End If
            ' Alt+arrow and Alt+Enter move through the index or open an entry only while
            ' dtHistory_Menu_Form_Ksy_Mode is "Start".
            Case Keys.Right And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴のインデットック移動 : Rright
                If (dtHistory_Menu_Form_Ksy_Mode = "Start") Then
                    History_Shortcut_Index_Proc_Right()
                End If
            Case Keys.Left And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴のインデットック移動 : Left
                If (dtHistory_Menu_Form_Ksy_Mode = "Start") Then
                    History_Shortcut_Index_Proc_Left()
                End If
            Case Keys.Up And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴のインデットック移動 : Up
                If (dtHistory_Menu_Form_Ksy_Mode = "Start") Then
                    History_Shortcut_Index_Proc_Up()
                End If
            Case Keys.Down And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴のインデットック移動 : Down
                If (dtHistory_Menu_Form_Ksy_Mode = "Start") Then
                    History_Shortcut_Index_Proc_Down()
                End If
            Case Keys.Enter And (Not e.Control And Not e.Shift And e.Alt)
                ' アクセス履歴のインデットックの表示処理 : Enter
                If (dtHistory_Menu_Form_Ksy_Mode = "Start") Then
                    History_Shortcut_Index_Proc_Enter()
                End If
            ' The Shift+letter keys call the same methods as items 1 to 9 of the operations menu
            ' built in History_Index_Menu_Request_Proc.
            Case Keys.D And (Not e.Control And e.Shift And Not e.Alt)
                ' アクセス履歴の削除要求処理
                History_Index_Check_Entry_Delete()
            Case Keys.R And (Not e.Control And e.Shift And Not e.Alt)
                ' アクセス履歴の削除解除済み
                History_Index_Check_Entry_Undo()
            Case Keys.H And (Not e.Control And e.Shift And Not e.Alt)
                ' ホールド状態アクセス履歴の削除要求処理
                History_Index_Hold_Entry_Delete()
            Case Keys.E And (Not e.Control And e.Shift And Not e.Alt)
                ' 削除済みのアクセス履歴
                History_Index_Delete_Entry_Erase()
            Case Keys.S And (Not e.Control And e.Shift And Not e.Alt)
                ' アクセス履歴のソート
                History_Menu_Index_Entry_Sort()
            Case Keys.C And (Not e.Control And e.Shift And Not e.Alt)
                ' アクセス履歴のすべてチェック
                History_Shortcut_Index_All_Check_Request()
            Case Keys.F And (Not e.Control And e.Shift And Not e.Alt)
                ' アクセス履歴のすべてチェック解除
                History_Shortcut_Index_All_ReSet_Request()
            Case Keys.U And (Not e.Control And e.Shift And Not e.Alt)
                ' インデット・データの再読込み
                History_Manu_Index_Initilaize()
            Case Keys.V And (Not e.Control And e.Shift And Not e.Alt)
                ' ログファイルの出力
                History_Manu_Index_Log_Output()
        End Select
    End Sub
    ''' <summary>
    ''' Toggles the index form: "C" opens it and "O" closes it, and the button caption shows the
    ''' next action. Any other status value does nothing.
    ''' </summary>
    Private Sub History_Menu_Index_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_Index_Button.Click
        Select Case dtIndex_Open_Status
            Case "C"c
                History_Menu_Index_Form_Open()
                dtIndex_Open_Status = "O"c
                History_Menu_Index_Button.Text = "非表示"
            Case "O"c
                History_Menu_Index_Form_Term()
                dtIndex_Open_Status = "C"c
                History_Menu_Index_Button.Text = "表示"
        End Select
    End Sub
    Private Sub History_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Image_Button.MouseDown
        ' Only a left press starts a drag. The press point is stored as the reference for
        ' MouseMove, and the index form is closed while the form is dragged.
        If ((e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left) Then
            dtMousePoint = New Point(e.X, e.Y)
            History_Menu_Index_Form_Term()
        End If
    End Sub
    Private Sub History_Image_Button_MouseMove(sender As Object, e As MouseEventArgs) Handles History_Image_Button.MouseMove
        If ((e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left) Then
            ' The form moves horizontally by the distance from the press point. For example,
            ' pressing at X=10 and moving to X=25 adds 15 to the left edge.
            dtHistory_Menu_Form_Left = dtHistory_Menu_Form_Left + (e.X - dtMousePoint.X)
            ' Keeps the form's right edge inside dcWindows_Max_Width. With a maximum of 1920 and a
            ' form width of 400, a left value of 1600 becomes 1520.
            If (dtHistory_Menu_Form_Left >= (dcWindows_Max_Width - dtHistory_Menu_Form_Width)) Then
                dtHistory_Menu_Form_Left = (dcWindows_Max_Width - dtHistory_Menu_Form_Width)
            End If
            Me.Left = dtHistory_Menu_Form_Left
            ' Moves the pop-up anchor with the form. It sits below the form and to the right of
            ' the image button, and later menus and messages are placed there.
            dtHistory_Menu_Form_Msg_Top = dtHistory_Menu_Form_Top + dtHistory_Menu_Form_Height
            dtHistory_Menu_Form_Msg_Left = dtHistory_Menu_Form_Left + History_Image_Button.Width
        End If
    End Sub
    ''' <summary>
    ''' Reopens the index form when any mouse button is released, which ends the drag started in
    ''' MouseDown.
    ''' </summary>
    Private Sub History_Image_Button_MouseUp(sender As Object, e As MouseEventArgs) Handles History_Image_Button.MouseUp
        History_Menu_Index_Form_Open()
    End Sub
    Private Sub History_Image_Button_MouseEnter(sender As Object, e As EventArgs) Handles History_Image_Button.MouseEnter
        History_Menu_Page_Data_Messsage()
    End Sub
    Private Sub History_Manu_Title_Button_Click(sender As Object, e As EventArgs) Handles History_Manu_Title_Button.Click
        ' The entry count 5 matches the five selectable items in dtLeft_Form_Menu(1) to (5); slot
        ' 0 holds the title.
        dtLeft_Form_Req_Menu_Entry = 5
        dtLeft_Form_Req_Top = dtHistory_Menu_Form_Msg_Top
        dtLeft_Form_Req_Left = dtHistory_Menu_Form_Msg_Left
        dtLeft_Form_Menu(0) = "アクセス履歴Filer 選択メニュー"
        dtLeft_Form_Menu(1) = "･[履歴] アクセス履歴の表示　"
        dtLeft_Form_Menu(2) = "･[履歴] アクセス履歴の表示(過去)　"
        dtLeft_Form_Menu(3) = "･[履歴] アクセス履歴の検索　"
        dtLeft_Form_Menu(4) = "･[履歴] 保存したアクセス履歴を表示　"
        dtLeft_Form_Menu(5) = "･[履歴] リソース情報の表示　"
        ' The menu form is modal, so dtLeft_Form_Select is only read after it closes. It is
        ' disposed after each use.
        History_Menu_Left_Form.ShowDialog()
        History_Menu_Left_Form.Dispose()

        ' Items 1 to 5 run the same methods as Alt+3 to Alt+6 and Alt+Z. Any other value, such as
        ' 0, does nothing.
        Select Case dtLeft_Form_Select
            Case 1
                History_Menu_Index_Select_Master()
            Case 2
                History_Menu_Index_Select_Sum_Master()
            Case 3
                History_Menu_Index_Select_Filter()
            Case 4
                History_Menu_Index_Select_Save_Master()
            Case 5
                'リソース表示
                Hustory_Index_Status_Disply()
                History_Form_Get_Processes_Access_History_Log()
        End Select
    End Sub
    ' アクセス履歴 (I/F)メニューの選択
    Private Sub History_Menu_Index_Select_Master()
        ' Sets the display mode that History_Menu_Index_Data_Setup reads, after closing the index
        ' form so the rebuild starts from a closed form.
        dtHistory_Menu_Form_Menu = "Master"
        History_Menu_Index_Form_Term()
        ' Collapses the file panel and widens the page panel. Sum_Master and Save_Master use the
        ' opposite layout and skip the page message refresh.
        History_Menu_File_Panel.Width = 1
        History_Menu_Page_Panel.Width = 294
        History_Menu_Index_Data_Setup()
        History_Menu_Page_Data_Messsage()

    End Sub
    Private Sub History_Menu_Index_Select_Sum_Master()
        dtHistory_Menu_Form_Menu = "Sum_Master"
        History_Menu_Index_Form_Term()
        History_Menu_Page_Panel.Width = 2
        History_Menu_File_Panel.Width = 410
        History_Menu_Index_Data_Setup()

    End Sub
    Private Sub History_Menu_Index_Select_Filter()
        ' Shows a three-item search menu. Cancelling (0) restores the default caption and exits
        ' before any rebuild.
        History_Menu_Msg_Button.Text = "≪アクセス履歴の検索≫"
        dtLeft_Form_Req_Menu_Entry = 3
        dtLeft_Form_Time_Mode = "L"c
        dtLeft_Form_Req_Top = dtHistory_Menu_Form_Msg_Top
        dtLeft_Form_Req_Left = dtHistory_Menu_Form_Msg_Left
        dtLeft_Form_Menu(0) = "アクセス履歴Filer 検索メニュー"
        dtLeft_Form_Menu(1) = "･[履歴] アクセス履歴のフォルダ検索　"
        dtLeft_Form_Menu(2) = "･[履歴] アクセス履歴のファイル検索　"
        dtLeft_Form_Menu(3) = "･[履歴] アクセス履歴の拡張子検索　"
        History_Menu_Left_Form.ShowDialog()
        History_Menu_Left_Form.Dispose()
        ' The mode is already "Filter" when the choice is checked, so it is set even when the menu
        ' is cancelled.
        dtHistory_Menu_Form_Menu = "Filter"
        Select Case dtLeft_Form_Select
            Case 0
                History_Menu_Msg_Button.Text = "≪メニューの選択≫"
                Exit Sub
            Case 1
                ' The filter kind stored here (Folder, File or Extension) is read during the data
                ' rebuild below, in the same layout as Master.
                dtHistory_Menu_Form_Type = "Folder"
            Case 2
                dtHistory_Menu_Form_Type = "File"
            Case 3
                dtHistory_Menu_Form_Type = "Extension"
        End Select
        dtHistory_Menu_Form_Menu = "Filter"
        History_Menu_Index_Form_Term()
        History_Menu_File_Panel.Width = 1
        History_Menu_Page_Panel.Width = 294
        History_Menu_Index_Data_Setup()
        History_Menu_Page_Data_Messsage()

    End Sub
    Private Sub History_Menu_Index_Select_Extension()
        ' Uses the Master panel layout with the mode value "Ext".
        dtHistory_Menu_Form_Menu = "Ext"
        History_Menu_Index_Form_Term()
        History_Menu_File_Panel.Width = 1
        History_Menu_Page_Panel.Width = 294
        History_Menu_Index_Data_Setup()
        History_Menu_Page_Data_Messsage()

    End Sub
    Private Sub History_Menu_Index_Select_Save_Master()
        ' Uses the same wide file-panel layout as Sum_Master, under the mode "Save_Master".
        dtHistory_Menu_Form_Menu = "Save_Master"
        History_Menu_Index_Form_Term()
        History_Menu_Page_Panel.Width = 2
        History_Menu_File_Panel.Width = 410
        History_Menu_Index_Data_Setup()
    End Sub
    Private Sub History_Manu_Title_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Manu_Title_Button.MouseDown
        ' A right click on the title button opens the operations menu, while a left click opens
        ' the selection menu.
        If (e.Button = MouseButtons.Right) Then
            'インデックスの処理メニュー
            History_Index_Menu_Request_Proc()
        End If
    End Sub
    ''' <summary>
    ''' Public entry point that lets code outside this form open the operations menu.
    ''' </summary>
    Public Sub History_Index_Menu_Request()
        'インデックスの処理メニュー
        History_Index_Menu_Request_Proc()
    End Sub
    Private Sub History_Index_Menu_Request_Proc()
        'インデックスの処理メニュー
        Select Case (dtOption_Select_116)
            Case 0
                dtLeft_Form_Req_Menu_Entry = 9
            Case 1
                dtLeft_Form_Req_Menu_Entry = 10
                dtLeft_Form_Menu(10) = "･【Test】テーブルダンプ　"
        End Select
        dtLeft_Form_Req_Top = dtHistory_Menu_Form_Msg_Top
        dtLeft_Form_Req_Left = dtHistory_Menu_Form_Msg_Left

        dtLeft_Form_Menu(0) = "アクセス履歴Filer 操作メニュー"
        dtLeft_Form_Menu(1) = "･[履歴] チェック済アクセス履歴の削除　"
        dtLeft_Form_Menu(2) = "･[履歴] チェック済アクセス履歴の削除解除　"
        dtLeft_Form_Menu(3) = "･[履歴] ホールド状態のアクセス履歴を削除　"
        dtLeft_Form_Menu(4) = "･[履歴] 削除済アクセス履歴の抹消　"
        dtLeft_Form_Menu(5) = "･[履歴] アクセス履歴のソート　"
        dtLeft_Form_Menu(6) = "･[履歴] 表示中アクセス履歴の全チェック　"
        dtLeft_Form_Menu(7) = "･[履歴] 表示中アクセス履歴の全チェック解除　"
        dtLeft_Form_Menu(8) = "･[履歴] アクセス履歴の再読込み　"
        dtLeft_Form_Menu(9) = "･[履歴] ログの出力　"
        ' Items 1 to 9 run the same methods as the Shift+letter shortcuts in KeyDown.
        History_Menu_Left_Form.ShowDialog()
        History_Menu_Left_Form.Dispose()

        Select Case dtLeft_Form_Select
            Case 1
                ' アクセス履歴の削除要求処理
                History_Index_Check_Entry_Delete()
            Case 2
                ' アクセス履歴の削除解除済み
                History_Index_Check_Entry_Undo()
            Case 3
                ' ホールド状態アクセス履歴の削除要求処理
                History_Index_Hold_Entry_Delete()
            Case 4
                ' アクセス履歴の物理削除
                History_Index_Delete_Entry_Erase()
            Case 5
                ' アクセス履歴のソート
                History_Menu_Index_Entry_Sort()
            Case 6
                'すべてのアクセス履歴選択処理
                History_Shortcut_Index_All_Check_Request()
            Case 7
                'すべてのアクセス履歴解除選択済み
                History_Shortcut_Index_All_ReSet_Request()
            Case 8
                ' インデット・データの再読込み
                History_Manu_Index_Initilaize()
            Case 9
                ' ログファイルの出力
                History_Manu_Index_Log_Output()
            Case 10
                ' The test item writes the option values, the extension list and the history
                ' folder table to the log.
                History_Module_Log_Data_Option()
                History_Module_Log_Data_dtExtension_List()
                History_Module_Log_Data_dtHistory_Folder_Dump()
        End Select
        ' The page message is refreshed after every choice, including cancel.
        History_Menu_Page_Data_Messsage()
    End Sub
    ' アクセス履歴の削除要求処理
    Private Sub History_Index_Check_Entry_Delete()
        ' A first pass counts checked entries. Those not yet deleted count as work, and those
        ' already "D" count as errors. Nothing is changed until both counts pass.
        dtIndex_Proc_Count = 0
        dtIndex_Error_Count = 0
        ' The loop counter is 1-based while dtIndex is 0-based, hence the -1. When
        ' dtIndex_Max_Entry is 0 the loop is skipped and the "nothing selected" warning follows.
        For dtIndex_Entry = 1 To dtIndex_Max_Entry
            If (dtIndex(dtIndex_Entry - 1).Check = "C") Then
                If (dtIndex(dtIndex_Entry - 1).Status <> "D") Then
                    dtIndex_Proc_Count = dtIndex_Proc_Count + 1
                Else
                    dtIndex_Error_Count = dtIndex_Error_Count + 1
                End If
            End If
        Next
        ' A single already-deleted entry in the selection blocks the whole request. With three
        ' checked entries, one of them "D", nothing is marked.
        If (dtIndex_Error_Count > 0) Then
            ' 削除されたアクセス履歴が選択されている
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "削除できないインデックスが選択されています。"
            History_Menu_Short_Msg()
            Exit Sub
        End If
        If (dtIndex_Proc_Count < 1) Then
            ' 削除するアクセス履歴が選択されていない
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Msg_Width = 300
            dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "削除するインデックスが選択されていません。"
            History_Menu_Short_Msg()
            Exit Sub
        End If
        ' The index form is closed before entries change and reopened afterwards, so it shows the
        ' new statuses.
        History_Menu_Index_Form_Term()
        For dtIndex_Entry = 1 To dtIndex_Max_Entry
            If (dtIndex(dtIndex_Entry - 1).Check = "C") Then
                If (dtIndex(dtIndex_Entry - 1).Status <> "D"c) Then
                    ' The previous status is saved so that undo can restore it. Entries already
                    ' "D" are skipped, so Status_Old is never overwritten with "D".
                    dtIndex(dtIndex_Entry - 1).Status_Old = dtIndex(dtIndex_Entry - 1).Status
                    dtIndex(dtIndex_Entry - 1).Status = "D"c
                    dtHistory_Data_Entry = dtIndex(dtIndex_Entry - 1).History_Entry
                    ' History_Entry is 1-based and links the index row to its history record. Both
                    ' get "D" so the two tables agree.
                    dtHistory_Data(dtHistory_Data_Entry - 1).Status = "D"c
                End If
            End If
        Next
        History_Menu_Index_Form_Open()
    End Sub
    ' アクセス履歴の削除解除処理
    Private Sub History_Index_Check_Entry_Undo()
        ' This mirrors the delete check: checked entries with status "D" are work, and any other
        ' checked entry is an error that blocks the undo.
        dtIndex_Proc_Count = 0
        dtIndex_Error_Count = 0
        For dtIndex_Entry = 1 To dtIndex_Max_Entry
            If (dtIndex(dtIndex_Entry - 1).Check = "C") Then
                If (dtIndex(dtIndex_Entry - 1).Status = "D") Then
                    dtIndex_Proc_Count = dtIndex_Proc_Count + 1
                Else
                    dtIndex_Error_Count = dtIndex_Error_Count + 1
                End If
            End If
        Next
        ' Any checked entry that is not deleted stops the undo before anything changes.
        If (dtIndex_Error_Count > 0) Then
            ' 解除できないアクセス履歴が選択されている
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "削除されていないアクセス履歴が選択されています。"
            History_Menu_Short_Msg()
            Exit Sub
        End If
        If (dtIndex_Proc_Count < 1) Then
            ' 解除するアクセス履歴が選択されていない
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "解除するアクセス履歴が選択されていません。"
            History_Menu_Short_Msg()
            Exit Sub
        End If
        History_Menu_Index_Form_Term()
        For dtIndex_Entry = 1 To dtIndex_Max_Entry
            If (dtIndex(dtIndex_Entry - 1).Check = "C") Then
                Select Case dtIndex(dtIndex_Entry - 1).Status
                    Case "D"c
                        ' Restores the status saved at delete time to both the index row and its
                        ' linked history record.
                        dtIndex(dtIndex_Entry - 1).Status = dtIndex(dtIndex_Entry - 1).Status_Old
                        dtHistory_Data_Entry = dtIndex(dtIndex_Entry - 1).History_Entry
                        dtHistory_Data(dtHistory_Data_Entry - 1).Status = dtIndex(dtIndex_Entry - 1).Status
                        ' Status_Old is cleared after the restore, so a later delete saves a fresh
                        ' value.
                        dtIndex(dtIndex_Entry - 1).Status_Old = Nothing
                End Select
            End If
        Next
        History_Menu_Index_Form_Open()
        History_Menu_Page_Data_Messsage()
    End Sub
    ' ホールド状態アクセス履歴の削除要求処理
    Private Sub History_Index_Hold_Entry_Delete()
        ' The module call removes the held entries. Pages are then rebuilt because entry positions
        ' may change.
        History_Menu_Index_Form_Term()
        History_Menu_Module_History_Master_Hold_Delete()
        ' After the rebuild the view returns to the first page. Its start, end and use count come
        ' from dtPage_Proc(0), which must hold at least one page.
        History_Index_Page_Makr()
        dtPage_Proc_Entry = 1
        dtHistory_Data_Start_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry
        dtHistory_Data_Ended_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry
        dtHistory_Data_Use_Count = dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry
        History_Menu_Index_Form_Open()
        History_Menu_Page_Data_Messsage()
    End Sub
    '物理削除
    Private Sub History_Index_Delete_Entry_Erase()
        ' 物理削除処理
        History_Menu_Index_Form_Term()
        ' Same order as the hold delete: close the form, erase the deleted entries, rebuild pages,
        ' return to page 1, reopen the form and refresh the message.
        History_Menu_Module_History_Master_Delete_Erase()
        History_Index_Page_Makr()
        dtPage_Proc_Entry = 1
        dtHistory_Data_Start_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry
        dtHistory_Data_Ended_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry
        dtHistory_Data_Use_Count = dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry
        History_Menu_Index_Form_Open()
        History_Menu_Page_Data_Messsage()
    End Sub
    Private Sub History_Menu_Index_Entry_Sort()
        'メニューのソート
        History_Menu_Msg_Button.Text = "≪アクセス履歴のソート≫"
        ' Sets the proc and time modes to "L" before showing the five-item sort menu.
        dtLeft_Form_Proc_Mode = "L"c
        dtLeft_Form_Time_Mode = "L"c
        dtLeft_Form_Req_Menu_Entry = 5
        dtLeft_Form_Req_Top = dtHistory_Menu_Form_Msg_Top
        dtLeft_Form_Req_Left = dtHistory_Menu_Form_Msg_Left
        dtLeft_Form_Menu(0) = "アクセス履歴Filer ソートメニュー"
        dtLeft_Form_Menu(1) = "･[ソート] パス情報(昇順)＋アクセス日時の昇順⇔降順　"
        dtLeft_Form_Menu(2) = "･[ソート] パス情報(降順)＋アクセス日時の昇順⇔降順　"
        dtLeft_Form_Menu(3) = "･[ソート] アクセス日時の昇順⇔降順　"
        dtLeft_Form_Menu(4) = "･[ソート] ステータス情報の昇順⇔降順　"
        dtLeft_Form_Menu(5) = "･[ソート] 初期表示時の状態に戻す　"
        History_Menu_Left_Form.ShowDialog()
        History_Menu_Left_Form.Dispose()
        ' Cancel restores the default caption. Every other choice calls one sort method and exits,
        ' leaving the sort caption in place.
        Select Case dtLeft_Form_Select
            Case 0
                'キャンセル
                History_Menu_Msg_Button.Text = "≪メニューの選択≫"
                Exit Sub
            Case 1
                ' パス情報(昇順)＋アクセス日時の昇順⇔降順
                History_Menu_Index_Entry_Sort_Path_Down_History()
                Exit Sub
            Case 2
                ' パス情報(降順)＋アクセス日時の昇順⇔降順
                History_Menu_Index_Entry_Sort_Path_Up_History()
                Exit Sub
            Case 3
                ' アクセス日時の昇順⇔降順
                History_Menu_Index_Entry_Sort_History()
                Exit Sub
            Case 4
                ' ステータス情報の昇順⇔降順
                History_Menu_Index_Entry_Sort_Status()
                Exit Sub
            Case 5
                ' 初期値に戻す(初期表示時の状態)
                History_Menu_Index_Entry_Sort_Reset()
                Exit Sub
        End Select
    End Sub
End Class
