''' <summary>
''' Reorders the view list in History_Module_Table, an array of 1-based record numbers into
''' dtHistory_Data whose first dtHistory_Data_View_Use_Entry slots are in use, without moving the
''' records themselves. Each public sub runs the same exchange sort. For each slot it carries a
''' candidate in a local and compares it with every later slot, keeping the winner in the local and
''' writing the loser back to the later slot. When the inner loop ends, the winner goes into the
''' slot. The loop counters are the shared fields dtHistory_Data_View_Entry and
''' dtHistory_Data_View_Proc_Entry, so any code relying on them sees them changed after a call.
''' </summary>
Module History_Module_View_Sort_Process

    ''' <summary>
    ''' Orders the view by Path descending, with equal paths ordered by ascending Entry. With
    ''' dtHistory_Data_View_Use_Entry of 0 or 1 neither loop runs and the view is untouched.
    ''' </summary>
    Public Sub History_Module_View_Sort()

        Dim dtHistory_Data_View_Entry_1 As Short
        Dim dtHistory_Data_View_Entry_2 As Short

        For History_Module_Table.dtHistory_Data_View_Entry = 1 To History_Module_Table.dtHistory_Data_View_Use_Entry - 1

            ' The candidate for slot i is held in the local; the slot itself is written only after
            ' all later slots are compared.
            dtHistory_Data_View_Entry_1 = History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Entry - 1)

            For History_Module_Table.dtHistory_Data_View_Proc_Entry = (History_Module_Table.dtHistory_Data_View_Entry + 1) To History_Module_Table.dtHistory_Data_View_Use_Entry

                dtHistory_Data_View_Entry_2 = History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Proc_Entry - 1)

                ' Swaps when the candidate's Path is smaller, or equal with an Entry not below the
                ' other's, so the candidate ends as the largest Path. For paths "A" and "B", the
                ' candidate A gives way to B. String comparison follows the file's Option Compare
                ' setting.
                If (History_Module_Table.dtHistory_Data(dtHistory_Data_View_Entry_1 - 1).Path <= History_Module_Table.dtHistory_Data(dtHistory_Data_View_Entry_2 - 1).Path) Then
                    If ((History_Module_Table.dtHistory_Data(dtHistory_Data_View_Entry_1 - 1).Path = History_Module_Table.dtHistory_Data(dtHistory_Data_View_Entry_2 - 1).Path) And (History_Module_Table.dtHistory_Data(dtHistory_Data_View_Entry_1 - 1).Entry < History_Module_Table.dtHistory_Data(dtHistory_Data_View_Entry_2 - 1).Entry)) = False Then
                        Dim dtHistory_Data_View_Swap As Short = dtHistory_Data_View_Entry_1
                        dtHistory_Data_View_Entry_1 = dtHistory_Data_View_Entry_2
                        dtHistory_Data_View_Entry_2 = dtHistory_Data_View_Swap
                    End If
                End If

                ' The value that lost goes back into the later slot, so every record number stays
                ' in the view exactly once.
                History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Proc_Entry - 1) = dtHistory_Data_View_Entry_2

            Next

            ' Slot i is now final, and the later slots hold every other value for the next pass.
            History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Entry - 1) = dtHistory_Data_View_Entry_1

        Next

    End Sub

    ''' <summary>
    ''' Orders the view by the record numbers themselves, not by any field of the records. Modes
    ''' other than "B" and "F" leave the view unchanged.
    ''' </summary>
    Public Sub History_Module_View_Sort_Number()

        Dim dtHistory_Data_View_Entry_1 As Short
        Dim dtHistory_Data_View_Entry_2 As Short

        Select Case History_Module_Table.dtHistory_Data_View_Sort_Mode

            Case "B"c

                For History_Module_Table.dtHistory_Data_View_Entry = 1 To History_Module_Table.dtHistory_Data_View_Use_Entry - 1

                    dtHistory_Data_View_Entry_1 = History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Entry - 1)

                    For History_Module_Table.dtHistory_Data_View_Proc_Entry = (History_Module_Table.dtHistory_Data_View_Entry + 1) To History_Module_Table.dtHistory_Data_View_Use_Entry

                        dtHistory_Data_View_Entry_2 = History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Proc_Entry - 1)

                        ' Keeping the larger number in the candidate makes mode "B" descending;
                        ' equal values swap harmlessly.
                        If dtHistory_Data_View_Entry_1 <= dtHistory_Data_View_Entry_2 Then
                            Dim dtHistory_Data_View_Swap As Short = dtHistory_Data_View_Entry_1
                            dtHistory_Data_View_Entry_1 = dtHistory_Data_View_Entry_2
                            dtHistory_Data_View_Entry_2 = dtHistory_Data_View_Swap
                        End If

                        History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Proc_Entry - 1) = dtHistory_Data_View_Entry_2

                    Next

                    History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Entry - 1) = dtHistory_Data_View_Entry_1

                Next

            Case "F"c

                For History_Module_Table.dtHistory_Data_View_Entry = 1 To History_Module_Table.dtHistory_Data_View_Use_Entry - 1

                    dtHistory_Data_View_Entry_1 = History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Entry - 1)

                    For History_Module_Table.dtHistory_Data_View_Proc_Entry = (History_Module_Table.dtHistory_Data_View_Entry + 1) To History_Module_Table.dtHistory_Data_View_Use_Entry

                        dtHistory_Data_View_Entry_2 = History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Proc_Entry - 1)

                        ' Keeping the smaller number makes mode "F" ascending. For a view {3,1,2},
                        ' the first pass gives {1,3,2} and the second gives {1,2,3}.
                        If dtHistory_Data_View_Entry_1 >= dtHistory_Data_View_Entry_2 Then
                            Dim dtHistory_Data_View_Swap As Short = dtHistory_Data_View_Entry_1
                            dtHistory_Data_View_Entry_1 = dtHistory_Data_View_Entry_2
                            dtHistory_Data_View_Entry_2 = dtHistory_Data_View_Swap
                        End If

                        History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Proc_Entry - 1) = dtHistory_Data_View_Entry_2

                    Next

                    History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Entry - 1) = dtHistory_Data_View_Entry_1

                Next

        End Select

    End Sub

    ''' <summary>
    ''' Orders the view by Status ascending, with equal statuses ordered by ascending Entry, using
    ''' the same exchange pattern as the Path sort.
    ''' </summary>
    Public Sub History_Module_View_Sort_Status()

        Dim dtHistory_Data_View_Entry_1 As Short
        Dim dtHistory_Data_View_Entry_2 As Short

        For History_Module_Table.dtHistory_Data_View_Entry = 1 To History_Module_Table.dtHistory_Data_View_Use_Entry - 1

            dtHistory_Data_View_Entry_1 = History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Entry - 1)

            For History_Module_Table.dtHistory_Data_View_Proc_Entry = (History_Module_Table.dtHistory_Data_View_Entry + 1) To History_Module_Table.dtHistory_Data_View_Use_Entry

                dtHistory_Data_View_Entry_2 = History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Proc_Entry - 1)

                ' Swaps when the candidate's Status is greater, or equal with an Entry not below
                ' the other's, so the candidate ends as the smallest Status of the remaining
                ' slots.
                If (History_Module_Table.dtHistory_Data(dtHistory_Data_View_Entry_1 - 1).Status >= History_Module_Table.dtHistory_Data(dtHistory_Data_View_Entry_2 - 1).Status) Then
                    If ((History_Module_Table.dtHistory_Data(dtHistory_Data_View_Entry_1 - 1).Status = History_Module_Table.dtHistory_Data(dtHistory_Data_View_Entry_2 - 1).Status) And (History_Module_Table.dtHistory_Data(dtHistory_Data_View_Entry_1 - 1).Entry < History_Module_Table.dtHistory_Data(dtHistory_Data_View_Entry_2 - 1).Entry)) = False Then
                        Dim dtHistory_Data_View_Swap As Short = dtHistory_Data_View_Entry_1
                        dtHistory_Data_View_Entry_1 = dtHistory_Data_View_Entry_2
                        dtHistory_Data_View_Entry_2 = dtHistory_Data_View_Swap
                    End If
                End If

                History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Proc_Entry - 1) = dtHistory_Data_View_Entry_2

            Next

            ' Slot i receives the smallest remaining Status before the next outer pass begins.
            History_Module_Table.dtHistory_Data_View(History_Module_Table.dtHistory_Data_View_Entry - 1) = dtHistory_Data_View_Entry_1

        Next

    End Sub

End Module
