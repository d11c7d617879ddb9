''' <summary>
''' Shared helpers that work on module-level state. One turns the span from dcProgram_Time_Start to
''' now into a Japanese elapsed-time message. One finds the 1-based position of an entry in
''' dtIcon_ABC for a key character, giving 27 when there is none. One sets the history-index row
''' heights from two option selections and then looks up how many characters fit in
''' dtHistory_Index_File_Width. Each sub writes its results to shared fields that callers read
''' afterward.
''' </summary>
Module History_Module_ETC_Process

    '
    ' *** 処理時間取得 ***
    '
    Public Sub Friend_Module_Etc_Sub_Time_Data_Make()

        Dim dcSpanTime As TimeSpan

        ' The current time is also stored in the shared field, so callers see the same instant the
        ' message was built from.
        dcProgram_Time_Now = DateTime.Now
        dcSpanTime = dcProgram_Time_Now.Subtract(dcProgram_Time_Start)

        ' Picks the largest nonzero unit and shows every smaller unit after it; for example,
        ' 0:02:05 gives 2分5秒.
        If dcSpanTime.Hours > 0 Then
            dcProgram_Time_Msg = " 経過時刻 " + CStr(dcSpanTime.Hours) + "時" + CStr(dcSpanTime.Minutes) + "分" + CStr(dcSpanTime.Seconds) + "秒"
        ElseIf dcSpanTime.Minutes > 0 Then
            dcProgram_Time_Msg = " 経過時刻 " + CStr(dcSpanTime.Minutes) + "分" + CStr(dcSpanTime.Seconds) + "秒"
        ElseIf dcSpanTime.Seconds > 0 Then
            dcProgram_Time_Msg = " 経過時刻 " + CStr(dcSpanTime.Seconds) + "秒"
        Else
            ' A span under one second is reported as 1秒, so the message never shows zero.
            dcProgram_Time_Msg = " 経過時刻 1秒"
        End If

    End Sub

    '
    ' *** Icon search ***
    '
    Public Sub Friend_Module_ABC_Icon_Search()

        dtABC_Icon_Type = "A"c
        ' An empty key gives position 27 at once, the same value used below when no entry matches.
        If dtABC_Icon_Kaku = "" Then
            dtABC_Icon_Number = 27
            Return
        End If

        ' The key is the element at index 1 of dtABC_Icon_Kaku, upper-cased before it is compared
        ' with the entry names.
        dtABC_Icon_Kaku_ID = UCase(dtABC_Icon_Kaku(1))
        ' Splits the search at the entry at index 13. Keys that sort below its name are looked for
        ' in positions 1 to 13, and the others from position 13 to dtIcon_ABC_Last_Entry, so a
        ' match depends on names being ordered across that split.
        If dtIcon_ABC(13).Name > dtABC_Icon_Kaku_ID Then
            For dtABC_Icon_Number = 1 To 13
                If dtIcon_ABC(dtABC_Icon_Number - 1).Name = dtABC_Icon_Kaku_ID Then
                    Exit For
                End If
            Next dtABC_Icon_Number
            ' When the loop ends without Exit For, its counter is one past the end (14 here),
            ' which marks a miss. A hit leaves the 1-based position, so a match at index 2 gives
            ' 3.
            If dtABC_Icon_Number > 13 Then
                dtABC_Icon_Number = 27
                Return
            End If
        Else
            For dtABC_Icon_Number = 13 To dtIcon_ABC_Last_Entry
                If dtIcon_ABC(dtABC_Icon_Number - 1).Name = dtABC_Icon_Kaku_ID Then
                    Exit For
                End If
            Next dtABC_Icon_Number

            If dtABC_Icon_Number > dtIcon_ABC_Last_Entry Then
                dtABC_Icon_Number = 27
                Return
            End If
        End If

    End Sub

    '
    ' *** 確認画面エリヤ・カウント計算 ****
    '
    Public Sub History_Module_Etc_Font_Text_Count()

        '
        '* 確認画面エリヤ *
        '
        Select Case dtOption_Select_24
            ' Option 24 picks the layout and option 25 the scale; any other option 24 value leaves
            ' both heights as they were.
            Case 0
                '
                '* オリジナル S *
                '
                Select Case dtOption_Select_25
                    Case 0
                        '
                        '* オリジナル S 90% *
                        '
                        dtHistory_Index_S_Height = 32
                        dtHistory_Index_M_Height = 45
                    Case 1
                        '
                        '* オリジナル S 95% *
                        '
                        dtHistory_Index_S_Height = 34
                        dtHistory_Index_M_Height = 48
                    Case 2
                        '
                        '* オリジナル S 100% *
                        '
                        dtHistory_Index_S_Height = 36
                        dtHistory_Index_M_Height = 50
                    ' An out-of-range scale is reset to 0 (90%), so the character-count lookup
                    ' below uses the same scale.
                    Case Else
                        '
                        '* オリジナル S 90% *
                        '
                        dtOption_Select_25 = 0
                        dtHistory_Index_S_Height = 32
                        dtHistory_Index_M_Height = 45
                End Select
            Case 1
                '
                '* オリジナル　Mini *
                '
                Select Case dtOption_Select_25
                    Case 0
                        '
                        '* オリジナル　Mini 90% *
                        '
                        dtHistory_Index_S_Height = 37
                        dtHistory_Index_M_Height = 50
                    Case 1
                        '
                        '* オリジナル　Mini 95% *
                        '
                        dtHistory_Index_S_Height = 40
                        dtHistory_Index_M_Height = 53
                    Case 2
                        '
                        '* オリジナル　Mini 100% *
                        '
                        dtHistory_Index_S_Height = 46
                        dtHistory_Index_M_Height = 56
                    Case Else
                        '
                        '* オリジナル　Mini 90% *
                        '
                        dtOption_Select_25 = 0
                        dtHistory_Index_S_Height = 37
                        dtHistory_Index_M_Height = 50
                End Select
        End Select
        dtETC_Text_Width = dtHistory_Index_File_Width

        '
        '* 拡張子毎に定められた文字数をカウント及び設定 **
        '
        For dtFont_Dara_Entry = 1 To dtFont_Dara_Max_Entry
            ' Finds the neighbouring table entries whose widths bracket the text width and takes
            ' the count from the lower one. For example, widths 100, 120 and 140 with a text width
            ' of 130 pick entry 1. Because dtFont(dtFont_Dara_Entry) is read, the table needs
            ' dtFont_Dara_Max_Entry + 1 elements.
            If dtFont(dtFont_Dara_Entry - 1).Width <= dtETC_Text_Width And dtFont(dtFont_Dara_Entry).Width > dtETC_Text_Width Then
                Select Case dtOption_Select_25
                    Case 0
                        dtETC_Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                        Exit For
                    Case 1
                        dtETC_Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_095
                        Exit For
                    Case 2
                        dtETC_Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_100
                        Exit For
                    Case Else
                        dtOption_Select_25 = 0
                        dtETC_Text_Count = dtFont(dtFont_Dara_Entry - 1).Font_090
                        Exit For
                End Select
            End If
        Next dtFont_Dara_Entry

        ' No bracketing pair was found, so the count comes from the entry at index
        ' dtFont_Dara_Max_Entry - 1 for the chosen scale.
        If dtFont_Dara_Entry > dtFont_Dara_Max_Entry Then
            Select Case dtOption_Select_25
                Case 0
                    dtETC_Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
                Case 1
                    dtETC_Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_095
                Case 2
                    dtETC_Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_100
                Case Else
                    dtOption_Select_25 = 0
                    dtETC_Text_Count = dtFont(dtFont_Dara_Max_Entry - 1).Font_090
            End Select
        End If

    End Sub

End Module
