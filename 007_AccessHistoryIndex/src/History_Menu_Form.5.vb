' Sorts the shared access-history array dtHistory_Data in place by path, access date or status,
' then rebuilds the paged index menu so it shows page 1 of the new order. Each of the four
' routines runs the same sequence: close the index window, clear the other keys' sort modes to
' "N", toggle its own mode between "B" and "F", run a pairwise exchange sort over entries 1 to
' dtHistory_Data_Use_Entry, post a completion message, rebuild the page table and reopen the
' window. Because the mode fields are shared state, pressing the same key again alternates between
' two orders, while switching keys restarts at "B".
Partial Public Class History_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Orders entries by lower-cased Path, ascending in both modes. The mode only flips the
    ''' tie-break for identical paths: newest Access_Date first under "B" and oldest first under
    ''' "F".
    ''' </summary>
    Private Sub History_Menu_Index_Entry_Sort_Path_Down_History()
        ' With no entries in use nothing is touched: no message is shown, no page rebuild runs,
        ' and the sort modes keep their previous values.
        If dtHistory_Data_Use_Entry > 0 Then
            dtHistory_Data_Index_Sort = "Yes"                                 'ソート中
            History_Menu_Msg_Button.Text = "≪履歴のソート中≫"
            ' The index window is closed before the array is reordered and reopened only after the
            ' page table has been rebuilt, so it is not shown while entries are being swapped.
            Call History_Menu_Index_Form_Term()                               '一覧メニュー画面を閉じる

            ' Clearing the other three keys' modes means a later press on any of them starts again
            ' from its "N" case, which gives its "B" order.
            dtHistory_Data_Sort_Mode_Status = "N"c                            'Statusソートを除外する
            dtHistory_Data_Sort_Mode_History = "N"c                           'Historyソートを除外する
            dtHistory_Data_Sort_Mode_Path_Up = "N"c                           'Pathソートを除外する
            ' Toggle trace: the first press goes N→B, the second B→F and the third F→B, and so on.
            ' Any unexpected value falls to Case Else and becomes F. The next Select Case reads
            ' the chosen letter back to pick the comparison.
            Select Case dtHistory_Data_Sort_Mode_Path_Down
                Case "N"c                                                '降順・昇順ともにソート済みでは無い

                    ' dtHistory_Data_Sort_Mode is set to "S" only on the first press from "N"; the
                    ' B and F branches leave it unchanged.
                    dtHistory_Data_Sort_Mode = "S"c                                'ソート方法
                    dtHistory_Data_Sort_Mode_Path_Down = "B"c                      'バブルソートに初期化する
                Case "B"c                                                'バブルソートでソート済みであれば
                    dtHistory_Data_Sort_Mode_Path_Down = "F"c                      'フリップフロップソートに初期化する
                Case "F"c                                                'フリップフロップソートでソート済みであれば
                    dtHistory_Data_Sort_Mode_Path_Down = "B"c                      'バブルソートに初期化する
                Case Else
                    dtHistory_Data_Sort_Mode_Path_Down = "F"c                      'フリップフロップソートに初期化する
            End Select
            Select Case dtHistory_Data_Sort_Mode_Path_Down
                Case "B"c                                                'バブルソートであれば
                    ' Exchange sort on 1-based counters, hence every "- 1" when indexing the
                    ' 0-based array. Each later slot j is compared with slot i and swapped when
                    ' out of order, so after the inner loop slot i holds the entry that belongs
                    ' first among i..n. For n = 4 that is 6 comparisons. With one entry the outer
                    ' loop 1 To 0 runs zero times, but the message and page rebuild still happen.
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry

                            ' Paths are compared after LCase, so letter case does not change the
                            ' order. For example, "Beta" in slot i and "alpha" in slot j lower to
                            ' "beta" >= "alpha", so they swap and the alpha path moves ahead.
                            If LCase(dtHistory_Data(dtHistory_Data_Entry - 1).Path) >= LCase(dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Path) Then      'パスの昇順
                                ' The inner test vetoes the swap only when the paths are equal and
                                ' slot i is already at least as recent. A strictly greater path
                                ' therefore always swaps, equal paths end newest first, and fully
                                ' equal keys never swap.
                                If Not (LCase(dtHistory_Data(dtHistory_Data_Entry - 1).Path) = LCase(dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Path) And dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date >= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date) Then
                                    ' dtHistory_Data_Edit is a shared temporary for the three-step
                                    ' swap; after the sort it simply holds the last entry moved.
                                    dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                                End If
                            End If

                        Next
                    Next

                Case "F"c                                                'フリップフロップソートであれば
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry

                            ' Same path ordering as the "B" branch; only the tie-break on
                            ' Access_Date differs.
                            If LCase(dtHistory_Data(dtHistory_Data_Entry - 1).Path) >= LCase(dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Path) Then      'パスの昇順
                                ' Here the veto holds when slot i's date is not later, so equal
                                ' paths swap only when slot i is newer, leaving them oldest first.
                                ' For example, the same path with slot i at day 5 and slot j at
                                ' day 2 swaps.
                                If Not (LCase(dtHistory_Data(dtHistory_Data_Entry - 1).Path) = LCase(dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Path) And dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date <= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date) Then
                                    dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                                End If
                            End If

                        Next
                    Next

            End Select
            ' The completion message is placed at the menu form's stored message coordinates, with
            ' a fixed frame width of 350, before History_Menu_Short_Msg displays it.
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top                                                                                      'アクセスヒストリー一覧メニュー画面(Window)の一覧メニュー画面メッセージのトップ座標を編集する
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left                                                                                    'アクセスヒストリー一覧メニュー画面(Window)の一覧メニュー画面メッセージの左座標を編集する
            dtShort_Msg_Width = 350                                                                                                            'フレームラベルの幅
            ' dtShort_Mag carries a two-line text joined by vbCrLf; History_Menu_Short_Msg reads
            ' it together with the top, left and width fields set just above.
            dtShort_Mag = "*I アクセス履歴のソート" & vbCrLf & "アクセス履歴のソートが終了しました。"
            Call History_Menu_Short_Msg()                                                                                                      'アクセスヒストリー一覧メニュー画面(Window)の一覧メニュー画面メッセージ編集
            ' History_Index_Page_Makr runs before dtPage_Proc is read, so the page bounds below
            ' describe the reordered array rather than the previous order.
            Call History_Index_Page_Makr()                                                                                                     'インデックスのページ編集
            ' The view resets to page 1 because entry positions changed. dtPage_Proc(0) supplies
            ' the first and last data entries and the count shown on that page.
            dtPage_Proc_Entry = 1                                                                                                              '処理中のページ
            dtHistory_Data_Start_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry                                                '一覧メニュー画面開始データエントリー
            dtHistory_Data_Ended_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry                                                '一覧メニュー画面最終データエントリー
            dtHistory_Data_Use_Count = dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry                                                    '一覧メニュー数
            ' Reopening happens last, once the start, end and count fields for page 1 are in
            ' place.
            Call History_Menu_Index_Form_Open()                                                                                                'メニューインデックス(Window)オン
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the Path_Down routine with every path comparison reversed. Entries end in descending
    ''' lower-cased Path order, with identical paths newest first under "B" and oldest first under
    ''' "F".
    ''' </summary>
    Private Sub History_Menu_Index_Entry_Sort_Path_Up_History()
        If dtHistory_Data_Use_Entry > 0 Then
            dtHistory_Data_Index_Sort = "Yes"                                 'ソート中
            History_Menu_Msg_Button.Text = "≪履歴のソート中≫"
            Call History_Menu_Index_Form_Term()                               '一覧メニュー画面を閉じる

            dtHistory_Data_Sort_Mode_Status = "N"c                            'Statusソートを除外する
            dtHistory_Data_Sort_Mode_History = "N"c                           'Historyソートを除外する
            dtHistory_Data_Sort_Mode_Path_Down = "N"c                           'Pathソートを除外する
            ' Same N→B, B→F, F→B, other→F toggle as the other keys, driven here by
            ' dtHistory_Data_Sort_Mode_Path_Up.
            Select Case dtHistory_Data_Sort_Mode_Path_Up
                Case "N"c                                                '降順・昇順ともにソート済みでは無い

                    dtHistory_Data_Sort_Mode = "S"c                                'ソート方法
                    dtHistory_Data_Sort_Mode_Path_Up = "B"c                      'バブルソートに初期化する
                Case "B"c                                                'バブルソートでソート済みであれば
                    dtHistory_Data_Sort_Mode_Path_Up = "F"c                      'フリップフロップソートに初期化する
                Case "F"c                                                'フリップフロップソートでソート済みであれば
                    dtHistory_Data_Sort_Mode_Path_Up = "B"c                      'バブルソートに初期化する
                Case Else
                    dtHistory_Data_Sort_Mode_Path_Up = "F"c                      'フリップフロップソートに初期化する
            End Select
            Select Case dtHistory_Data_Sort_Mode_Path_Up
                Case "B"c                                                'バブルソートであれば
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry

                            ' Swaps when slot i's lowered path is smaller, which moves larger
                            ' paths forward. For example, "alpha" in slot i and "beta" in slot j
                            ' swap.
                            If LCase(dtHistory_Data(dtHistory_Data_Entry - 1).Path) <= LCase(dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Path) Then      'パスの降順
                                ' For equal paths the swap is vetoed when slot i is at least as
                                ' recent, so ties end newest first, as in the Path_Down "B"
                                ' branch.
                                If Not (LCase(dtHistory_Data(dtHistory_Data_Entry - 1).Path) = LCase(dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Path) And dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date >= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date) Then
                                    dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                                End If
                            End If

                        Next
                    Next

                Case "F"c                                                'フリップフロップソートであれば
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry

                            ' Same descending path test as the "B" branch; only the date tie-break
                            ' below differs.
                            If LCase(dtHistory_Data(dtHistory_Data_Entry - 1).Path) <= LCase(dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Path) Then      'パスの降順
                                ' Tie-break reversed: equal paths swap only when slot i is later,
                                ' leaving them oldest first.
                                If Not (LCase(dtHistory_Data(dtHistory_Data_Entry - 1).Path) = LCase(dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Path) And dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date <= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date) Then
                                    dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                                End If
                            End If

                        Next
                    Next

            End Select
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top                                                                                      'アクセスヒストリー一覧メニュー画面(Window)の一覧メニュー画面メッセージのトップ座標を編集する
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left                                                                                    'アクセスヒストリー一覧メニュー画面(Window)の一覧メニュー画面メッセージの左座標を編集する
            dtShort_Msg_Width = 350                                                                                                            'フレームラベルの幅
            dtShort_Mag = "*I アクセス履歴Filer" & vbCrLf & "アクセス履歴のソートが終了しました。"
            Call History_Menu_Short_Msg()                                                                                                      'アクセスヒストリー一覧メニュー画面(Window)の一覧メニュー画面メッセージ編集
            Call History_Index_Page_Makr()                                                                                                     'インデックスのページ編集
            dtPage_Proc_Entry = 1                                                                                                              '処理中のページ
            dtHistory_Data_Start_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry                                                '一覧メニュー画面開始データエントリー
            dtHistory_Data_Ended_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry                                                '一覧メニュー画面最終データエントリー
            dtHistory_Data_Use_Count = dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry                                                    '一覧メニュー数
            Call History_Menu_Index_Form_Open()                                                                                                'メニューインデックス(Window)オン
        End If
    End Sub
    ''' <summary>
    ''' Orders by Access_Date: newest first under "B" and oldest first under "F". Entries sharing a
    ''' date end in ascending Entry order in both modes.
    ''' </summary>
    Private Sub History_Menu_Index_Entry_Sort_History()
        If dtHistory_Data_Use_Entry > 0 Then
            dtHistory_Data_Index_Sort = "Yes"                                 'ソート中
            History_Menu_Msg_Button.Text = "≪履歴のソート中≫"
            Call History_Menu_Index_Form_Term()                               '一覧メニュー画面を閉じる

            dtHistory_Data_Sort_Mode_Status = "N"c                            'Statusソートを除外する
            dtHistory_Data_Sort_Mode_Path_Down = "N"c                           'Pathソートを除外する
            dtHistory_Data_Sort_Mode_Path_Up = "N"c                           'Pathソートを除外する
            ' Toggle on dtHistory_Data_Sort_Mode_History. The path and status modes were cleared
            ' just above, so a later press on those keys restarts at "B".
            Select Case dtHistory_Data_Sort_Mode_History
                Case "N"c                                                '降順・昇順ともにソート済みでは無い

                    dtHistory_Data_Sort_Mode = "S"c                                'ソート方法
                    dtHistory_Data_Sort_Mode_History = "B"c                      'バブルソートに初期化する
                Case "B"c                                                'バブルソートでソート済みであれば
                    dtHistory_Data_Sort_Mode_History = "F"c                      'フリップフロップソートに初期化する
                Case "F"c                                                'フリップフロップソートでソート済みであれば
                    dtHistory_Data_Sort_Mode_History = "B"c                      'バブルソートに初期化する
                Case Else
                    dtHistory_Data_Sort_Mode_History = "F"c                      'フリップフロップソートに初期化する
            End Select
            Select Case dtHistory_Data_Sort_Mode_History
                Case "B"c                                                'バブルソートであれば
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry

                            ' Swaps when slot i is older, pulling later Access_Date values
                            ' forward, so the result is descending by date.
                            If dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date <= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date Then      '履歴の降順
                                ' On equal dates the swap is vetoed only when slot i's Entry is
                                ' strictly smaller; equal or larger Entry values still swap. Ties
                                ' therefore settle in ascending Entry order; for example, Entry 7
                                ' in slot i and Entry 3 in slot j swap.
                                If Not (dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date = dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date And dtHistory_Data(dtHistory_Data_Entry - 1).Entry < dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Entry) Then
                                    dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                                End If
                            End If

                        Next
                    Next

                Case "F"c                                                'フリップフロップソートであれば
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry

                            ' Reversed date test: slot i swaps when it is later, which gives
                            ' ascending dates.
                            If dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date >= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date Then      '履歴の昇順
                                ' Same Entry tie-break as the "B" branch, so ties are ascending by
                                ' Entry in both date directions.
                                If Not (dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date = dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date And dtHistory_Data(dtHistory_Data_Entry - 1).Entry < dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Entry) Then
                                    dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                                End If
                            End If


                        Next
                    Next
            End Select
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top                                                                                      'アクセスヒストリー一覧メニュー画面(Window)の一覧メニュー画面メッセージのトップ座標を編集する
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left                                                                                    'アクセスヒストリー一覧メニュー画面(Window)の一覧メニュー画面メッセージの左座標を編集する
            dtShort_Msg_Width = 350                                                                                                            'フレームラベルの幅
            dtShort_Mag = "*I アクセス履歴Filer" & vbCrLf & "アクセス履歴のソートが終了しました。"
            Call History_Menu_Short_Msg()                                                                                                      'アクセスヒストリー一覧メニュー画面(Window)の一覧メニュー画面メッセージ編集
            Call History_Index_Page_Makr()                                                                                                     'インデックスのページ編集
            dtPage_Proc_Entry = 1                                                                                                              '処理中のページ
            dtHistory_Data_Start_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry                                                '一覧メニュー画面開始データエントリー
            dtHistory_Data_Ended_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry                                                '一覧メニュー画面最終データエントリー
            dtHistory_Data_Use_Count = dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry                                                    '一覧メニュー数
            Call History_Menu_Index_Form_Open()                                                                                                'メニューインデックス(Window)オン
        End If
    End Sub
    ''' <summary>
    ''' Orders by Status: descending under "B" and ascending under "F". Within one Status, "B" puts
    ''' larger Entry values first, while "F" puts smaller ones first.
    ''' </summary>
    Private Sub History_Menu_Index_Entry_Sort_Status()
        If dtHistory_Data_Use_Entry > 0 Then
            dtHistory_Data_Index_Sort = "Yes"                                 'ソート中
            History_Menu_Msg_Button.Text = "≪履歴のソート中≫"
            Call History_Menu_Index_Form_Term()                               '一覧メニュー画面を閉じる

            dtHistory_Data_Sort_Mode_History = "N"c                           'Historyソートを除外する
            dtHistory_Data_Sort_Mode_Path_Down = "N"c                           'Pathソートを除外する
            dtHistory_Data_Sort_Mode_Path_Up = "N"c                           'Pathソートを除外する
            ' Toggle on dtHistory_Data_Sort_Mode_Status. A first press after any other key's sort
            ' lands on "B", the descending order.
            Select Case dtHistory_Data_Sort_Mode_Status
                Case "N"c                                                '降順・昇順ともにソート済みでは無い

                    dtHistory_Data_Sort_Mode = "S"c                                'ソート方法
                    dtHistory_Data_Sort_Mode_Status = "B"c                      'バブルソートに初期化する
                Case "B"c                                                'バブルソートでソート済みであれば
                    dtHistory_Data_Sort_Mode_Status = "F"c                      'フリップフロップソートに初期化する
                Case "F"c                                                'フリップフロップソートでソート済みであれば
                    dtHistory_Data_Sort_Mode_Status = "B"c                      'バブルソートに初期化する
                Case Else
                    dtHistory_Data_Sort_Mode_Status = "F"c                      'フリップフロップソートに初期化する
            End Select
            Select Case dtHistory_Data_Sort_Mode_Status
                Case "B"c                                                'バブルソートであれば
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry

                            ' Swaps when slot i's Status is smaller, moving larger Status values
                            ' forward.
                            If dtHistory_Data(dtHistory_Data_Entry - 1).Status <= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Status Then      '状態の降順
                                ' On equal Status the veto applies only when slot i's Entry is
                                ' larger, so a larger Entry in slot j is pulled ahead. For
                                ' example, Entry 2 in slot i and Entry 9 in slot j swap, giving
                                ' descending Entry within the group.
                                If Not (dtHistory_Data(dtHistory_Data_Entry - 1).Status = dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Status And dtHistory_Data(dtHistory_Data_Entry - 1).Entry > dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Entry) Then
                                    dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                                End If
                            End If

                        Next
                    Next

                Case "F"c                                                'フリップフロップソートであれば
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry

                            ' Reversed Status test, giving ascending Status.
                            If dtHistory_Data(dtHistory_Data_Entry - 1).Status >= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Status Then      '状態の昇順
                                ' This tie-break matches the History routine: equal Status swaps
                                ' unless slot i's Entry is strictly smaller, so groups end
                                ' ascending by Entry.
                                If Not (dtHistory_Data(dtHistory_Data_Entry - 1).Status = dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Status And dtHistory_Data(dtHistory_Data_Entry - 1).Entry < dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Entry) Then
                                    dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                    dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                                End If
                            End If

                        Next
                    Next
            End Select
            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top                                                                                      'アクセスヒストリー一覧メニュー画面(Window)の一覧メニュー画面メッセージのトップ座標を編集する
            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left                                                                                    'アクセスヒストリー一覧メニュー画面(Window)の一覧メニュー画面メッセージの左座標を編集する
            dtShort_Msg_Width = 350                                                                                                            'フレームラベルの幅
            dtShort_Mag = "*I アクセス履歴Filer" & vbCrLf & "アクセス履歴のソートが終了しました。"
            Call History_Menu_Short_Msg()                                                                                                      'アクセスヒストリー一覧メニュー画面(Window)の一覧メニュー画面メッセージ編集
            Call History_Index_Page_Makr()                                                                                                     'インデックスのページ編集
            ' Same page-1 reset as the other routines, read from the page table just rebuilt.
            dtPage_Proc_Entry = 1                                                                                                              '処理中のページ
            dtHistory_Data_Start_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry                                                '一覧メニュー画面開始データエントリー
            dtHistory_Data_Ended_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry                                                '一覧メニュー画面最終データエントリー
            dtHistory_Data_Use_Count = dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry                                                    '一覧メニュー数
            ' The index window is reopened only on this path. When no entries were in use it stays
            ' as it was, since the guard skipped the close as well.
            Call History_Menu_Index_Form_Open()                                                                                                'メニューインデックス(Window)オン
        End If
    End Sub
End Class
