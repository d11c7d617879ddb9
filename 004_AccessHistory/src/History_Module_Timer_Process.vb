''' <summary>
''' Builds a table of today's skip windows from the skip rules and tests the current time against
''' it. The date check rebuilds the table only when dcProgram_Proc_Date differs from today's
''' yyyyMMdd string. The make routine clears dtWatcher_Time_Use_Entry and appends HHmmss from/to
''' string pairs to dtWatcher_Time for each active rule that applies today. The time check scans
''' those pairs and sets dtWatcher_Time_Check to "Skip" or "Go Start". All state lives in
''' module-level shared variables, so the table must be built before the check reads it.
''' </summary>
Module History_Module_Timer_Process

    Public Sub History_Module_Watcher_Skip_Time_Date_Check()

        ' When the stored date equals today's yyyyMMdd, the table built earlier is kept as it is.
        If dcProgram_Proc_Date = Format(Now, "yyyyMMdd") Then
            Exit Sub
        End If

        History_Module_Watcher_Skip_Time_Make()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Each rule with Status "A" adds zero, one or two windows. Type selects when it applies: 0
    ''' every day, 1 by weekday, 2 by day of month. Mode F keeps the window within one day, and mode
    ''' B splits it at midnight. Entries are written at index dtWatcher_Time_Use_Entry - 1, so
    ''' dtWatcher_Time needs room for up to two windows per rule.
    ''' </summary>
    Public Sub History_Module_Watcher_Skip_Time_Make()

        Dim wToday As DateTime
        Dim wYesterday As DateTime
        Dim wTodayDD As Short
        Dim wYesterdayDD As Short
        Dim wTodayDW As Integer
        Dim wYesterdayDW As Integer

        '/ Watcher Time Table 

        dtWatcher_Time_Use_Entry = 0

        '/ Get Now Date

        wToday = Now
        wYesterday = wToday.AddDays(-1)

        ' "%d" yields the day of month without a leading zero (the 5th gives 5); a bare "d" would
        ' be the short-date pattern. On the first day of a month, wYesterdayDD is the last day of
        ' the month before.
        wTodayDD = Format(wToday, "%d")
        wYesterdayDD = Format(wYesterday, "%d")

        ' DayOfWeek gives 0 for Sunday through 6 for Saturday, and type 1 rules compare Day_Date
        ' against these numbers.
        wTodayDW = wToday.DayOfWeek
        wYesterdayDW = wYesterday.DayOfWeek

        '/ Make watcher Time Table

        For dtWatcher_Skip_Entry = 1 To dtWatcher_Skip_Use_Entry

            ' The loop counter is 1-based, so the rule is read at zero-based index entry - 1.
            dtWatcher_Skip_Edit = dtWatcher_Skip(dtWatcher_Skip_Entry - 1)

            '/ Watcher Divided for Type

            If dtWatcher_Skip_Edit.Status = "A"c Then

                Select Case (dtWatcher_Skip_Edit.Type)

                    Case "0"c
                        '/ 時間指定の場合

                        Select Case dtWatcher_Skip_Edit.Mode

                            Case "F"c

                                '1.path Date
                                dtWatcher_Time_Use_Entry += 1
                                dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_From = Format$(dtWatcher_Skip_Edit.Time_From, "HHmmss")
                                dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_To = Format$(dtWatcher_Skip_Edit.Time_To, "HHmmss")

                            ' A rule from 22:00 to 02:00 becomes two windows, 220000–240000 and
                            ' 000000–020000, because one string pair cannot wrap past midnight.
                            Case "B"c
                                '1.path Date
                                dtWatcher_Time_Use_Entry += 1
                                dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_From = Format$(dtWatcher_Skip_Edit.Time_From, "HHmmss")
                                ' "240000" sorts after every real HHmmss value, so this window
                                ' runs to the end of the day.
                                dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_To = "240000"

                                '2.Next Date
                                dtWatcher_Time_Use_Entry += 1
                                dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_From = "000000"
                                dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_To = Format$(dtWatcher_Skip_Edit.Time_To, "HHmmss")

                        End Select

                    Case "1"c
                        '/ 曜日指定の場合

                        Select Case dtWatcher_Skip_Edit.Mode

                            Case "F"c
                                If dtWatcher_Skip_Edit.Day_Date = wTodayDW Then
                                    dtWatcher_Time_Use_Entry += 1
                                    dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_From = Format$(dtWatcher_Skip_Edit.Time_From, "HHmmss")
                                    dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_To = Format$(dtWatcher_Skip_Edit.Time_To, "HHmmss")
                                End If

                            Case "B"c
                                ' A rule for Friday (5) from 23:00 to 01:00 adds 230000–240000 on
                                ' Friday. On Saturday, wYesterdayDW is 5, so the else branch adds
                                ' 000000–010000.
                                If dtWatcher_Skip_Edit.Day_Date = wTodayDW Then
                                    '1.path Date
                                    dtWatcher_Time_Use_Entry += 1
                                    dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_From = Format$(dtWatcher_Skip_Edit.Time_From, "HHmmss")
                                    dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_To = "240000"
                                Else
                                    ' When the rule's day was yesterday, only the part after
                                    ' midnight is added.
                                    If dtWatcher_Skip_Edit.Day_Date = wYesterdayDW Then
                                        '1.Next Date
                                        dtWatcher_Time_Use_Entry += 1
                                        dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_From = "000000"
                                        dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_To = Format$(dtWatcher_Skip_Edit.Time_To, "HHmmss")
                                    End If

                                End If

                        End Select

                    Case "2"c
                        '/ 日付指定の場合

                        Select Case dtWatcher_Skip_Edit.Mode

                            Case "F"c
                                ' Day_Date is matched against the day of month here, so a rule for
                                ' day 31 adds nothing in months with fewer days.
                                If dtWatcher_Skip_Edit.Day_Date = wTodayDD Then
                                    dtWatcher_Time_Use_Entry += 1
                                    dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_From = Format$(dtWatcher_Skip_Edit.Time_From, "HHmmss")
                                    dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_To = Format$(dtWatcher_Skip_Edit.Time_To, "HHmmss")
                                End If

                            Case "B"c
                                If dtWatcher_Skip_Edit.Day_Date = wTodayDD Then
                                    '1.Path Date
                                    dtWatcher_Time_Use_Entry += 1
                                    dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_From = Format$(dtWatcher_Skip_Edit.Time_From, "HHmmss")
                                    dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_To = "240000"
                                Else
                                    ' On the 1st, wYesterdayDD is the previous month's last day,
                                    ' such as 31. A day-31 mode B rule therefore adds its
                                    ' after-midnight part on the 1st.
                                    If dtWatcher_Skip_Edit.Day_Date = wYesterdayDD Then
                                        '1.Next Date
                                        dtWatcher_Time_Use_Entry += 1
                                        dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_From = "000000"
                                        dtWatcher_Time(dtWatcher_Time_Use_Entry - 1).Time_To = Format$(dtWatcher_Skip_Edit.Time_To, "HHmmss")
                                    End If
                                End If

                        End Select

                End Select

            End If

        Next

        Exit Sub

    End Sub

    ''' <summary>
    ''' Sets dtWatcher_Time_Check to "Skip" when the current time falls inside any built window, and
    ''' to "Go Start" otherwise, including when the table is empty.
    ''' </summary>
    Public Sub History_Module_Watcher_Skip_Time_Check()

        '   Return Value:
        '       Skip            Skip
        '       Go Start        Use
        '

        Dim wToday As DateTime
        Dim wToTime As String

        dtWatcher_Time_Check = "Go Start"

        wToday = Now
        ' HHmmss is fixed-width with leading zeros, so comparing the strings orders them the same
        ' way as the times.
        wToTime = Format$(wToday, "HHmmss")

        For dtWatcher_Time_Entry = 1 To dtWatcher_Time_Use_Entry

            ' Both comparisons are strict, so the boundary seconds are not skipped. For the window
            ' 000000–020000, the times 000000 and 020000 give "Go Start" and 000001 gives "Skip".
            ' A window ending at "240000" still covers 235959.
            If dtWatcher_Time(dtWatcher_Time_Entry - 1).Time_From < wToTime And
                    dtWatcher_Time(dtWatcher_Time_Entry - 1).Time_To > wToTime Then
                dtWatcher_Time_Check = "Skip"
                ' The first matching window settles the result, and the rest are not examined.
                Exit Sub
            End If
        Next

        Exit Sub

    End Sub

End Module
