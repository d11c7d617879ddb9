' Reorders the in-memory history array dtHistory_Data in place by path, by access date, by status,
' or back to entry order, then redraws the history grid and header. Each sort method first clears
' the other columns' direction flags and then toggles its own flag between B and F. Repeated use
' of one menu entry therefore flips the order, while switching to another column starts again at
' B. All four run the same exchange sort over the first dtHistory_Data_Use_Entry elements, using
' 1-based loop counters minus one as 0-based indexes and dtHistory_Data_Edit as the swap
' temporary. Afterwards each shows a short completion message, then calls
' History_View_DataGridView_History_Data and History_View_Hdr_Message_Make in that order.
Imports System
Imports System.IO

Imports System.Environment
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms

Partial Public Class History_View_Form
    Inherits System.Windows.Forms.Form
#Region "履歴表処理 Ver.8.5.9"
    '   History_Menu_Index_Entry_Sort_Path_Up_History                      : アクセス履歴のインデックスソート（対象パス表示昇順-アクセス日時順）
    Private Sub History_Menu_Index_Entry_Sort_Path_Up_History()
        ' An empty history skips everything, including the message and redraw. With exactly one
        ' entry the loops run zero times, but the message and redraw still happen.
        If dtHistory_Data_Use_Entry > 0 Then
            ' All four methods, the reset included, set this flag to "Yes" before touching the
            ' array.
            dtHistory_Data_Index_Sort = "Yes"
            History_View_HDR_Button.Text = "≪履歴のソート中≫"
            ' Clearing the other three column flags means a later use of one of those columns
            ' finds "N" there and starts at B.
            dtHistory_Data_View_Sort_Mode_Status = "N"c
            dtHistory_Data_View_Sort_Mode_History = "N"c
            dtHistory_Data_View_Sort_Mode_Path_Down = "N"c
            ' Toggle: N (first use) goes to B and sets the overall mode to S; B and F then
            ' alternate; any other value goes to F. For example, three uses in a row give B, F, B.
            Select Case dtHistory_Data_View_Sort_Mode_Path_Up
                Case "N"c
                    dtHistory_Data_View_Sort_Mode = "S"c
                    dtHistory_Data_View_Sort_Mode_Path_Up = "B"c
                Case "B"c
                    dtHistory_Data_View_Sort_Mode_Path_Up = "F"c
                Case "F"c
                    dtHistory_Data_View_Sort_Mode_Path_Up = "B"c
                Case Else
                    dtHistory_Data_View_Sort_Mode_Path_Up = "F"c
            End Select
            Select Case dtHistory_Data_View_Sort_Mode_Path_Up
                ' B order: descending by lowercased path, and for equal paths the later
                ' Access_Date first.
                Case "B"c
                    ' Exchange sort: each slot i is compared with every later slot j and swapped
                    ' whenever the condition holds, so slot i ends holding the element that
                    ' belongs first. n entries take n(n-1)/2 comparisons, e.g. 10 for 5 entries.
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry
                            ' Paths are lowercased before comparing, so letter case alone never
                            ' changes their order.
                            Dim dtHistory_Sort_Key_1 As String = LCase(dtHistory_Data(dtHistory_Data_Entry - 1).Path)
                            Dim dtHistory_Sort_Key_2 As String = LCase(dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Path)
                            ' Swaps when key1 < key2, or when the paths match and the earlier
                            ' slot's date is older. Example: "b" in slot 1 and "a" in slot 2 give
                            ' "b" <= "a" false, so there is no swap and "b" stays ahead.
                            If dtHistory_Sort_Key_1 <= dtHistory_Sort_Key_2 AndAlso Not (dtHistory_Sort_Key_1 = dtHistory_Sort_Key_2 And dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date >= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date) Then
                                dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                            End If
                        Next
                    Next
                ' F order: still descending by lowercased path, but for equal paths the older
                ' Access_Date comes first, because the tie test is flipped to <=.
                Case "F"c
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry
                            Dim dtHistory_Sort_Key_1 As String = LCase(dtHistory_Data(dtHistory_Data_Entry - 1).Path)
                            Dim dtHistory_Sort_Key_2 As String = LCase(dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Path)
                            If dtHistory_Sort_Key_1 <= dtHistory_Sort_Key_2 AndAlso Not (dtHistory_Sort_Key_1 = dtHistory_Sort_Key_2 And dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date <= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date) Then
                                dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                            End If
                        Next
                    Next
            End Select
            ' The completion message is placed at the form's stored message position with a fixed
            ' width of 350, and its text is two lines joined by vbNewLine.
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*I アクセス履歴のソート" & vbNewLine & "アクセス履歴のソートが終了しました。"
            Call History_Short_Msg()
            ' The grid is redrawn only after the sort has finished, so it shows the new array
            ' order.
            Call History_View_DataGridView_History_Data()              '履歴情報表示処理
            Call History_View_Hdr_Message_Make()                       '履歴表示部メッセージ表示
        End If
    End Sub
    '   History_Menu_Index_Entry_Sort_History                              : アクセス履歴のインデックスソート（アクセス日時順）
    Private Sub History_Menu_Index_Entry_Sort_History()
        If dtHistory_Data_Use_Entry > 0 Then
            dtHistory_Data_Index_Sort = "Yes"
            History_View_HDR_Button.Text = "≪履歴のソート中≫"
            dtHistory_Data_View_Sort_Mode_Status = "N"c
            dtHistory_Data_View_Sort_Mode_Path_Down = "N"c
            dtHistory_Data_View_Sort_Mode_Path_Up = "N"c
            ' Same toggle as the path sort, applied to the date flag: N goes to B and sets the
            ' overall mode to S, then B and F alternate.
            Select Case dtHistory_Data_View_Sort_Mode_History
                Case "N"c
                    dtHistory_Data_View_Sort_Mode = "S"c
                    dtHistory_Data_View_Sort_Mode_History = "B"c
                Case "B"c
                    dtHistory_Data_View_Sort_Mode_History = "F"c
                Case "F"c
                    dtHistory_Data_View_Sort_Mode_History = "B"c
                Case Else
                    dtHistory_Data_View_Sort_Mode_History = "F"c
            End Select
            Select Case dtHistory_Data_View_Sort_Mode_History
                Case "B"c
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry
                            ' B order: latest Access_Date first. The swap happens when date1 <
                            ' date2, or when the dates are equal and Entry1 >= Entry2. For
                            ' example, equal dates with Entry 7 then 3 swap, leaving 3 ahead of 7.
                            If dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date <= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date AndAlso
                                Not (dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date = dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date And dtHistory_Data(dtHistory_Data_Entry - 1).Entry < dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Entry) Then
                                dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                            End If
                        Next
                    Next
                Case "F"c
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry
                            ' F order: earliest Access_Date first, with equal dates ordered by
                            ' ascending Entry.
                            If dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date >= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date AndAlso
                                Not (dtHistory_Data(dtHistory_Data_Entry - 1).Access_Date = dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Access_Date And dtHistory_Data(dtHistory_Data_Entry - 1).Entry < dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Entry) Then
                                dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                            End If
                        Next
                    Next
            End Select
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*I アクセス履歴のソート" & vbNewLine & "アクセス履歴のソートが終了しました。"
            Call History_Short_Msg()
            Call History_View_DataGridView_History_Data()              '履歴情報表示処理
            Call History_View_Hdr_Message_Make()                       '履歴表示部メッセージ表示
        End If
    End Sub
    '   History_Menu_Index_Entry_Sort_Status                               : アクセス履歴のインデックスソート（状態順）
    Private Sub History_Menu_Index_Entry_Sort_Status()
        If dtHistory_Data_Use_Entry > 0 Then
            dtHistory_Data_Index_Sort = "Yes"
            History_View_HDR_Button.Text = "≪履歴のソート中≫"
            dtHistory_Data_View_Sort_Mode_History = "N"c
            dtHistory_Data_View_Sort_Mode_Path_Down = "N"c
            dtHistory_Data_View_Sort_Mode_Path_Up = "N"c
            ' Same toggle applied to the status flag; the first use also sets the overall mode to
            ' S.
            Select Case dtHistory_Data_View_Sort_Mode_Status
                Case "N"c
                    dtHistory_Data_View_Sort_Mode = "S"c
                    dtHistory_Data_View_Sort_Mode_Status = "B"c
                Case "B"c
                    dtHistory_Data_View_Sort_Mode_Status = "F"c
                Case "F"c
                    dtHistory_Data_View_Sort_Mode_Status = "B"c
                Case Else
                    dtHistory_Data_View_Sort_Mode_Status = "F"c
            End Select
            Select Case dtHistory_Data_View_Sort_Mode_Status
                Case "B"c
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry
                            ' B order: descending Status, and for equal Status the higher Entry
                            ' first, because this tie test is entry1 > entry2. Example: equal
                            ' Status with Entry 3 then 7 gives Not(False), so they swap and 7
                            ' leads.
                            If dtHistory_Data(dtHistory_Data_Entry - 1).Status <= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Status AndAlso
                                Not (dtHistory_Data(dtHistory_Data_Entry - 1).Status = dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Status And dtHistory_Data(dtHistory_Data_Entry - 1).Entry > dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Entry) Then
                                dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                            End If
                        Next
                    Next
                Case "F"c
                    For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                        For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry
                            ' F order: ascending Status, with equal Status ordered by ascending
                            ' Entry.
                            If dtHistory_Data(dtHistory_Data_Entry - 1).Status >= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Status AndAlso
                                Not (dtHistory_Data(dtHistory_Data_Entry - 1).Status = dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Status And dtHistory_Data(dtHistory_Data_Entry - 1).Entry < dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Entry) Then
                                dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                                dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                            End If
                        Next
                    Next
            End Select
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 350
            dtShort_Mag = "*I アクセス履歴のソート" & vbNewLine & "アクセス履歴のソートが終了しました。"
            ' The message, the grid redraw and the header update follow in the same order as in
            ' the other sorts.
            Call History_Short_Msg()
            Call History_View_DataGridView_History_Data()              '履歴情報表示処理
            Call History_View_Hdr_Message_Make()                       '履歴表示部メッセージ表示
        End If
    End Sub
    '   History_Menu_Index_Entry_Sort_Reset                                : アクセス履歴のインデックスソート　リセット
    Private Sub History_Menu_Index_Entry_Sort_Reset()
        ' Reset restores entry order by sorting on Entry ascending. Because it clears all four
        ' column flags, the next column sort starts at B.
        If dtHistory_Data_Use_Entry > 0 Then
            dtHistory_Data_Index_Sort = "Yes"
            History_View_HDR_Button.Text = "≪履歴のソートリセット中≫"
            dtHistory_Data_View_Sort_Mode_Status = "N"c
            dtHistory_Data_View_Sort_Mode_History = "N"c
            dtHistory_Data_View_Sort_Mode_Path_Down = "N"c
            dtHistory_Data_View_Sort_Mode_Path_Up = "N"c
            ' The overall mode is set back to N only when it holds another value; when it is
            ' already N nothing changes here.
            Select Case dtHistory_Data_View_Sort_Mode
                Case "N"c
                Case Else
                    dtHistory_Data_View_Sort_Mode = "N"c
                    dtHistory_Data_View_Sort_Mode_Status = "N"c
            End Select
            For dtHistory_Data_Entry = 1 To dtHistory_Data_Use_Entry - 1
                For dtHistory_Data_Proc_Entry = dtHistory_Data_Entry + 1 To dtHistory_Data_Use_Entry
                    ' Swaps when the earlier slot's Entry is greater or equal, leaving the
                    ' smallest Entry in each slot i. For example, Entries 4, 2, 9 become 2, 4, 9
                    ' after one swap at slot 1.
                    If dtHistory_Data(dtHistory_Data_Entry - 1).Entry >= dtHistory_Data(dtHistory_Data_Proc_Entry - 1).Entry Then
                        dtHistory_Data_Edit = dtHistory_Data(dtHistory_Data_Entry - 1)
                        dtHistory_Data(dtHistory_Data_Entry - 1) = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
                        dtHistory_Data(dtHistory_Data_Proc_Entry - 1) = dtHistory_Data_Edit
                    End If
                Next
            Next
            dtShort_Mag_Top = dtHistory_View_Form_Msg_Top
            dtShort_Msg_Left = dtHistory_View_Form_Msg_Left
            dtShort_Msg_Width = 350
            ' Same placement and width as the sort messages, but the text reports that the sort
            ' was released rather than completed.
            dtShort_Mag = "*I アクセス履歴のソート解除" & vbNewLine & "アクセス履歴のソート解除が終了しました。"
            Call History_Short_Msg()
            Call History_View_DataGridView_History_Data()              '履歴情報表示処理
            Call History_View_Hdr_Message_Make()                       '履歴表示部メッセージ表示
        End If
    End Sub
#End Region
End Class
