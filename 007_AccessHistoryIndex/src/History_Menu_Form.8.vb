' Walks a run of history data passes and, on each pass, runs the control routine of one numbered
' index form, from index 001 through index 050, at most once per form. A shared counter chooses
' the index slot separately from the loop variable, so the loop range only sets how many slots are
' visited, always starting at slot one. Each slot's entry in the zero-based dtIndex table has a
' Mode that becomes "T" once that slot's control routine has returned, and the matching per-form
' mode field is set to "T" just before the call. Slots already marked "T" are skipped, so calling
' the routine again only reaches slots not yet handled. The form ends by briefly raising itself in
' the window order.
Partial Public Class History_Menu_Form
    Inherits Form

    ''' <summary>
    ''' Makes Ended - Start + 1 passes, resetting dtIndex_Entry to 1 at the start of every call.
    ''' When dtHistory_Data_Ended_Entry is below dtHistory_Data_Start_Entry, the loop body never
    ''' runs, no form is touched, and only the TopMost toggle at the end takes effect.
    ''' dtIndex_Entry, the dtIndex table and each dtIndex_Form_NNN_Mode field are not locals, so
    ''' what this routine writes to them stays visible to the rest of the class after it returns.
    ''' For example, Start = 5 and Ended = 7 give three passes that handle slots 1, 2 and 3, leaving
    ''' dtIndex_Entry at 4.
    ''' </summary>
    Private Sub History_Menu_Index_Form_Term()

        ' Set Indexering control block search table entry to first entry in the control block search table.

        dtIndex_Entry = 1

        ' Create History data processing window.

        For dtHistory_Data_Proc_Entry = dtHistory_Data_Start_Entry To dtHistory_Data_Ended_Entry

            ' Do until all control block entries have been processed.

            Select Case dtIndex_Entry

                ' Each case value maps to one slot: case n reads dtIndex(n - 1), because the table
                ' is indexed from zero while the counter starts at one, so slot 1 reads
                ' dtIndex(0). The empty Then branch is the skip path: a Mode already equal to "T"
                ' means this slot was handled on an earlier call, and nothing is done. Any other
                ' Mode value sends control into the Else branch.
                Case 1

                    ' Process History data index `001.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        ' The per-form mode field is set before the control routine is called, so
                        ' it already reads "T" while History_Index_001_Control runs, and it stays
                        ' "T" even if that call throws.
                        dtIndex_Form_001_Mode = "T"
                        ' The call is an ordinary method call, so this loop does not move on to
                        ' the next slot until it returns, and slots are handled strictly in
                        ' ascending order.
                        History_Index_001_Form.History_Index_001_Control()
                        ' Marking the table entry only after the control call means a slot is
                        ' recorded as done only when the call returned normally. If it throws, the
                        ' exception leaves this routine, dtIndex(0).Mode keeps its old value, and
                        ' a later call will try slot 1 again, even though dtIndex_Form_001_Mode is
                        ' already "T".
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                ' Slot 2 follows the same steps through dtIndex(1), dtIndex_Form_002_Mode and
                ' History_Index_002_Control. Each case up to 50 differs only in these three names
                ' and the table position.
                Case 2

                    ' Process History data index `002.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_002_Mode = "T"
                        History_Index_002_Form.History_Index_002_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 3

                    ' Process History data index `003.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_003_Mode = "T"
                        History_Index_003_Form.History_Index_003_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 4

                    ' Process History data index `004.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_004_Mode = "T"
                        History_Index_004_Form.History_Index_004_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 5

                    ' Process History data index `005.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_005_Mode = "T"
                        History_Index_005_Form.History_Index_005_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 6

                    ' Process History data index `006.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_006_Mode = "T"
                        History_Index_006_Form.History_Index_006_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 7

                    ' Process History data index `007.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_007_Mode = "T"
                        History_Index_007_Form.History_Index_007_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 8

                    ' Process History data index `008.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_008_Mode = "T"
                        History_Index_008_Form.History_Index_008_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 9

                    ' Process History data index `009.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_009_Mode = "T"
                        History_Index_009_Form.History_Index_009_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                ' Slot 10 is reached only on the tenth pass, so it is visited only when Ended -
                ' Start + 1 is at least 10, for example Start = 1 and Ended = 10.
                Case 10

                    ' Process History data index `010.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_010_Mode = "T"
                        History_Index_010_Form.History_Index_010_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 11

                    ' Process History data index `011.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_011_Mode = "T"
                        History_Index_011_Form.History_Index_011_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 12

                    ' Process History data index `012.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_012_Mode = "T"
                        History_Index_012_Form.History_Index_012_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 13

                    ' Process History data index `013.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_013_Mode = "T"
                        History_Index_013_Form.History_Index_013_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 14

                    ' Process History data index `014.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        ' Here, as in every slot, the form-specific field and the table entry hold
                        ' the same "T" only after the call returns. Between these two lines they
                        ' disagree.
                        dtIndex_Form_014_Mode = "T"
                        History_Index_014_Form.History_Index_014_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 15

                    ' Process History data index `015.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_015_Mode = "T"
                        History_Index_015_Form.History_Index_015_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 16

                    ' Process History data index `016.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_016_Mode = "T"
                        History_Index_016_Form.History_Index_016_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 17

                    ' Process History data index `017.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_017_Mode = "T"
                        History_Index_017_Form.History_Index_017_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 18

                    ' Process History data index `018.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_018_Mode = "T"
                        History_Index_018_Form.History_Index_018_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 19

                    ' Process History data index `019.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_019_Mode = "T"
                        History_Index_019_Form.History_Index_019_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                ' Slot 20 uses dtIndex(19). A run with fewer than 20 passes leaves this entry and
                ' every later one unchanged, whatever their Mode values are.
                Case 20

                    ' Process History data index `020.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_020_Mode = "T"
                        History_Index_020_Form.History_Index_020_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 21

                    ' Process History data index `021.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_021_Mode = "T"
                        History_Index_021_Form.History_Index_021_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 22

                    ' Process History data index `022.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_022_Mode = "T"
                        History_Index_022_Form.History_Index_022_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 23

                    ' Process History data index `023.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_023_Mode = "T"
                        History_Index_023_Form.History_Index_023_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 24

                    ' Process History data index '024.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_024_Mode = "T"
                        History_Index_024_Form.History_Index_024_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 25

                    ' Process History data index `025.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_025_Mode = "T"
                        History_Index_025_Form.History_Index_025_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 26

                    ' Process History data index `026.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_026_Mode = "T"
                        History_Index_026_Form.History_Index_026_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 27

                    ' Process History data index `027.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_027_Mode = "T"
                        History_Index_027_Form.History_Index_027_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 28

                    ' Process History data index `028.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_028_Mode = "T"
                        History_Index_028_Form.History_Index_028_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 29

                    ' Process History data index `029.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_029_Mode = "T"
                        History_Index_029_Form.History_Index_029_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                ' Slot 30 reads dtIndex(29), so once thirty or more passes run, the table must
                ' have at least 30 elements. Otherwise reading it raises an out-of-range exception
                ' before any later slot is reached.
                Case 30

                    ' Process History data index `030.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_030_Mode = "T"
                        History_Index_030_Form.History_Index_030_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 31

                    ' Process History data index `031.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_031_Mode = "T"
                        History_Index_031_Form.History_Index_031_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 32

                    ' Process History data index `032.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_032_Mode = "T"
                        History_Index_032_Form.History_Index_032_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 33

                    ' Process History data index `033.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_033_Mode = "T"
                        History_Index_033_Form.History_Index_033_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 34

                    ' Process History data index `034.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_034_Mode = "T"
                        History_Index_034_Form.History_Index_034_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 35

                    ' Process History data index `035.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_035_Mode = "T"
                        History_Index_035_Form.History_Index_035_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                ' With Start = 1 and Ended = 36, this is the last slot visited, and dtIndex_Entry
                ' ends the run at 37.
                Case 36

                    ' Process History data index `036.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_036_Mode = "T"
                        History_Index_036_Form.History_Index_036_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 37

                    ' Process History data index `037.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_037_Mode = "T"
                        History_Index_037_Form.History_Index_037_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 38

                    ' Process History data index `038.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_038_Mode = "T"
                        History_Index_038_Form.History_Index_038_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 39

                    ' Process History data index `039.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_039_Mode = "T"
                        History_Index_039_Form.History_Index_039_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 40

                    ' Process History data index `040.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_040_Mode = "T"
                        History_Index_040_Form.History_Index_040_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 41

                    ' Process History data index `041.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_041_Mode = "T"
                        History_Index_041_Form.History_Index_041_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 42

                    ' Process History data index `042.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_042_Mode = "T"
                        History_Index_042_Form.History_Index_042_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 43

                    ' Process History data index `043.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_043_Mode = "T"
                        History_Index_043_Form.History_Index_043_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 44

                    ' Process History data index `044.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_044_Mode = "T"
                        History_Index_044_Form.History_Index_044_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                ' A run whose pass count stops short of 45 never reaches this slot, even when 45
                ' or 50 lies inside the loop range. Slots follow the pass count, not the loop
                ' values. For example, Start = 10 and Ended = 50 give 41 passes, which handle
                ' slots 1 through 41 only.
                Case 45

                    ' Process History data index `045.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_045_Mode = "T"
                        History_Index_045_Form.History_Index_045_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 46

                    ' Process History data index `046.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_046_Mode = "T"
                        History_Index_046_Form.History_Index_046_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 47

                    ' Process History data index `047.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_047_Mode = "T"
                        History_Index_047_Form.History_Index_047_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 48

                    ' Process History data index `048.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_048_Mode = "T"
                        History_Index_048_Form.History_Index_048_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                Case 49

                    ' Process History data index `049.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        dtIndex_Form_049_Mode = "T"
                        History_Index_049_Form.History_Index_049_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

                ' Slot 50 is the last case and uses table position dtIndex(49). No later slot
                ' exists, so the fiftieth pass is the furthest any run can have an effect.
                Case 50

                    ' Process History data index `050.

                    If dtIndex(dtIndex_Entry - 1).Mode = "T" Then
                    Else
                        ' The same three steps as the other slots: the form field is set first,
                        ' then History_Index_050_Control runs, then dtIndex(49) is marked "T"
                        ' after it returns.
                        dtIndex_Form_050_Mode = "T"
                        History_Index_050_Form.History_Index_050_Control()
                        dtIndex(dtIndex_Entry - 1).Mode = "T"
                    End If

            End Select

            ' dtIndex_Entry advances on every pass, whether the slot was skipped, handled, or
            ' matched no case. This keeps it one ahead of the number of completed passes: after 3
            ' passes it holds 4. With more than 50 passes, the counter reaches 51 and beyond.
            ' There is no Case Else, so those extra passes do nothing.
            dtIndex_Entry += 1

        Next dtHistory_Data_Proc_Entry

        ' Setting TopMost to True raises this form above the other windows, so it ends up in front
        ' after the index forms' control routines have run.
        TopMost = True
        ' Setting TopMost straight back to False removes the always-on-top state, so the form
        ' comes to the front once but does not stay pinned above windows opened later.
        TopMost = False
    End Sub

End Class
