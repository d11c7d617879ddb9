' Builds the on-screen index for the current page of history entries and opens one numbered index
' form per entry, positioned in a column directly under the history menu. The page scroll buttons
' are enabled first from the current page number and the count of pages in use; with no current
' page, both are disabled and nothing is built or shown. A first pass fills the shared dtIndex
' table from dtHistory_Data for the entries Start through Ended, stacking each row's Top below the
' previous row by that entry's height. A second pass walks the same range, stores an "O" request
' in each form's own mode variable and then shows it or calls its control routine. The menu form
' is brought to the front last, so it sits above the forms just opened.
Partial Public Class History_Menu_Form
    Inherits Form
    '
    '   History_Menu_Index_Form_Open - define the display table entries & start the display
    '
    Private Sub History_Menu_Index_Form_Open()

        '   define where to position the Index forms
        dtIndex_Top = dtHistory_Menu_Form_Top + dtHistory_Menu_Form_Height
        ' The index column is anchored to the menu's bottom-left corner; for example, a menu at
        ' Top 100 with Height 50 places the index column at Top 150 and the same Left as the menu.
        dtIndex_Left = dtHistory_Menu_Form_Left
        '
        '   set the scroll buttons status
        If dtPage_Proc_Entry > 0 Then
            ' UP is enabled only from page 2 onward, so on page 1 there is no earlier page to
            ' scroll back to.
            If dtPage_Proc_Entry > 1 Then
                History_Menu_UP_Button.Enabled = True
            Else
                History_Menu_UP_Button.Enabled = False
            End If
            ' DOWN is enabled only while more pages are in use than the current page number; with
            ' 3 pages in use, page 2 enables DOWN and page 3 disables it.
            If dtPage_Proc_Use_Entry > dtPage_Proc_Entry Then
                History_Menu_DOWN_Button.Enabled = True
            Else
                History_Menu_DOWN_Button.Enabled = False
            End If
        Else
            ' A current page of zero or less means there is nothing to display, so both scroll
            ' buttons are turned off.
            History_Menu_UP_Button.Enabled = False
            History_Menu_DOWN_Button.Enabled = False
            ' Leaving here skips both the table build and the form opening, so no index forms are
            ' positioned or shown for an empty page.
            Exit Sub
        End If
        '
        '   set the displayed history entry
        dtIndex_Entry = 1

        ' The running Top for the stacked rows starts at the menu's bottom edge, the same value as
        ' dtIndex_Top; each row then moves it down by its own height.
        dtIndex_Top_Next = dtHistory_Menu_Form_Top + dtHistory_Menu_Form_Height

        ' The range is inclusive and one-based; if Start is greater than Ended the loop body never
        ' runs and no rows are built. dtHistory_Data and dtIndex are indexed from zero, which is
        ' why every access subtracts 1.
        For dtHistory_Data_Proc_Entry = dtHistory_Data_Start_Entry To dtHistory_Data_Ended_Entry
            ' The history record for this entry is read into dtHistory_Data_Index so its height
            ' and identifying fields can be copied into the index row below.
            dtHistory_Data_Index = dtHistory_Data(dtHistory_Data_Proc_Entry - 1)
            ' Entry is the row's position on the screen (1 for the first row of the page), while
            ' History_Entry points back to the record in dtHistory_Data; for Start 11, slot 1
            ' holds history entry 11 and slot 2 holds entry 12.
            dtIndex(dtIndex_Entry - 1).Entry = dtIndex_Entry
            dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry

            ' Rows stack without gaps: with the first row at 150 and heights 30 and 40, row 1 gets
            ' Top 150, row 2 gets Top 180, and the next row would start at 220.
            dtIndex(dtIndex_Entry - 1).Top = dtIndex_Top_Next
            dtIndex(dtIndex_Entry - 1).Left = dtHistory_Menu_Form_Left
            dtIndex(dtIndex_Entry - 1).Height = dtHistory_Data_Index.Height
            dtIndex(dtIndex_Entry - 1).Width = dtHistory_Index_Width
            ' The button width is the shared index width less a fixed 254; a width of 800 gives
            ' 546. A width under 254 would make this negative.
            dtIndex(dtIndex_Entry - 1).Button_Width = dtHistory_Index_Width - 254
            ' Every row built here is given Mode "T" and a blank Check, so when the second loop
            ' reaches these rows each case takes its Show branch.
            dtIndex(dtIndex_Entry - 1).Mode = "T"
            dtIndex(dtIndex_Entry - 1).Check = " "

            ' Type, status, ID and image fields are copied from the history record so each index
            ' row carries what the index forms need without going back to dtHistory_Data.
            dtIndex(dtIndex_Entry - 1).Index_Type = dtHistory_Data_Index.Index_Type
            dtIndex(dtIndex_Entry - 1).Status = dtHistory_Data_Index.Status
            dtIndex(dtIndex_Entry - 1).ID = dtHistory_Data_Index.ID
            dtIndex(dtIndex_Entry - 1).Image_ID = dtHistory_Data_Index.Image_ID
            dtIndex(dtIndex_Entry - 1).Image_Number = dtHistory_Data_Index.Image_Number

            ' The running Top moves down by this entry's height, so the next row starts directly
            ' below this one.
            dtIndex_Top_Next = dtIndex_Top_Next + dtHistory_Data_Index.Height
            ' The slot counter advances in step with the history entry, so after the loop it is
            ' one more than the number of rows built.
            dtIndex_Entry = dtIndex_Entry + 1

        Next
        '
        '   Now after all of the Index table is built display the Index forms
        '   Loop through the forms and open and initialize them
        '
        dtIndex_Entry = 1
        ' The same "O" request is stored in each form's own mode variable below, always before
        ' that form is shown or its control routine is called.
        dtIndex_Control_Reqest = "O"

        ' This loop covers the same history range as the build loop and resets the slot counter to
        ' 1, so slot N here is the same dtIndex row that the first loop filled as slot N.
        For dtHistory_Data_Proc_Entry = dtHistory_Data_Start_Entry To dtHistory_Data_Ended_Entry

            ' Each slot number is tied to one fixed form, slot 1 to form 001 up to slot 50 to form
            ' 050. There is no Case Else, so a page with more than 50 entries opens forms only for
            ' its first 50 slots.
            Select Case dtIndex_Entry
                Case 1
                    ' History_Entry is written again with the value the first loop already stored
                    ' for this slot, keeping the row and the history record linked.
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    ' The form's entry variable records which dtIndex row it displays; in every
                    ' case here it equals the case number, so form 001 always shows dtIndex(0).
                    dtIndex_Form_001_Entry = dtIndex_Entry
                    ' Mode decides how the form is driven: "T" calls Show on the form, while any
                    ' other mode calls the form's own control routine directly with the request
                    ' already set.
                    If dtIndex(dtIndex_Form_001_Entry - 1).Mode = "T" Then
                        dtIndex_Form_001_Mode = dtIndex_Control_Reqest
                        Call History_Index_001_Form.Show()
                    Else
                        dtIndex_Form_001_Mode = dtIndex_Control_Reqest
                        ' This path runs only for a row whose Mode is not "T"; the mode variable
                        ' is set just before the call, matching the Show path.
                        Call History_Index_001_Form.History_Index_001_Control()
                    End If

                ' Slot 2 reads dtIndex(1); with Start 11 it holds history entry 12 and is placed
                ' under slot 1 at the Top computed in the build loop.
                Case 2
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_002_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_002_Entry - 1).Mode = "T" Then
                        dtIndex_Form_002_Mode = dtIndex_Control_Reqest
                        Call History_Index_002_Form.Show()
                    Else
                        dtIndex_Form_002_Mode = dtIndex_Control_Reqest
                        Call History_Index_002_Form.History_Index_002_Control()
                    End If

                ' Slot 3 follows the same pattern: entry number stored, mode set to the request,
                ' then Show or the control routine.
                Case 3
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_003_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_003_Entry - 1).Mode = "T" Then
                        dtIndex_Form_003_Mode = dtIndex_Control_Reqest
                        Call History_Index_003_Form.Show()
                    Else
                        dtIndex_Form_003_Mode = dtIndex_Control_Reqest
                        Call History_Index_003_Form.History_Index_003_Control()
                    End If

                Case 4
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_004_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_004_Entry - 1).Mode = "T" Then
                        dtIndex_Form_004_Mode = dtIndex_Control_Reqest
                        Call History_Index_004_Form.Show()
                    Else
                        dtIndex_Form_004_Mode = dtIndex_Control_Reqest
                        Call History_Index_004_Form.History_Index_004_Control()
                    End If

                Case 5
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_005_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_005_Entry - 1).Mode = "T" Then
                        dtIndex_Form_005_Mode = dtIndex_Control_Reqest
                        Call History_Index_005_Form.Show()
                    Else
                        dtIndex_Form_005_Mode = dtIndex_Control_Reqest
                        Call History_Index_005_Form.History_Index_005_Control()
                    End If

                Case 6
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_006_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_006_Entry - 1).Mode = "T" Then
                        dtIndex_Form_006_Mode = dtIndex_Control_Reqest
                        Call History_Index_006_Form.Show()
                    Else
                        dtIndex_Form_006_Mode = dtIndex_Control_Reqest
                        Call History_Index_006_Form.History_Index_006_Control()
                    End If

                Case 7
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_007_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_007_Entry - 1).Mode = "T" Then
                        dtIndex_Form_007_Mode = dtIndex_Control_Reqest
                        Call History_Index_007_Form.Show()
                    Else
                        dtIndex_Form_007_Mode = dtIndex_Control_Reqest
                        Call History_Index_007_Form.History_Index_007_Control()
                    End If

                Case 8
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_008_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_008_Entry - 1).Mode = "T" Then
                        dtIndex_Form_008_Mode = dtIndex_Control_Reqest
                        Call History_Index_008_Form.Show()
                    Else
                        dtIndex_Form_008_Mode = dtIndex_Control_Reqest
                        Call History_Index_008_Form.History_Index_008_Control()
                    End If

                Case 9
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_009_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_009_Entry - 1).Mode = "T" Then
                        dtIndex_Form_009_Mode = dtIndex_Control_Reqest
                        Call History_Index_009_Form.Show()
                    Else
                        dtIndex_Form_009_Mode = dtIndex_Control_Reqest
                        Call History_Index_009_Form.History_Index_009_Control()
                    End If

                ' With Start 21, slot 10 holds history entry 30; a page of exactly 10 entries ends
                ' here and the remaining cases are not reached.
                Case 10
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_010_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_010_Entry - 1).Mode = "T" Then
                        dtIndex_Form_010_Mode = dtIndex_Control_Reqest
                        Call History_Index_010_Form.Show()
                    Else
                        dtIndex_Form_010_Mode = dtIndex_Control_Reqest
                        Call History_Index_010_Form.History_Index_010_Control()
                    End If

                Case 11
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_011_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_011_Entry - 1).Mode = "T" Then
                        dtIndex_Form_011_Mode = dtIndex_Control_Reqest
                        Call History_Index_011_Form.Show()
                    Else
                        dtIndex_Form_011_Mode = dtIndex_Control_Reqest
                        Call History_Index_011_Form.History_Index_011_Control()
                    End If

                Case 12
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_012_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_012_Entry - 1).Mode = "T" Then
                        dtIndex_Form_012_Mode = dtIndex_Control_Reqest
                        Call History_Index_012_Form.Show()
                    Else
                        dtIndex_Form_012_Mode = dtIndex_Control_Reqest
                        Call History_Index_012_Form.History_Index_012_Control()
                    End If

                Case 13
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_013_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_013_Entry - 1).Mode = "T" Then
                        dtIndex_Form_013_Mode = dtIndex_Control_Reqest
                        Call History_Index_013_Form.Show()
                    Else
                        dtIndex_Form_013_Mode = dtIndex_Control_Reqest
                        Call History_Index_013_Form.History_Index_013_Control()
                    End If

                Case 14
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_014_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_014_Entry - 1).Mode = "T" Then
                        dtIndex_Form_014_Mode = dtIndex_Control_Reqest
                        Call History_Index_014_Form.Show()
                    Else
                        dtIndex_Form_014_Mode = dtIndex_Control_Reqest
                        Call History_Index_014_Form.History_Index_014_Control()
                    End If

                Case 15
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_015_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_015_Entry - 1).Mode = "T" Then
                        dtIndex_Form_015_Mode = dtIndex_Control_Reqest
                        Call History_Index_015_Form.Show()
                    Else
                        dtIndex_Form_015_Mode = dtIndex_Control_Reqest
                        Call History_Index_015_Form.History_Index_015_Control()
                    End If

                Case 16
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_016_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_016_Entry - 1).Mode = "T" Then
                        dtIndex_Form_016_Mode = dtIndex_Control_Reqest
                        Call History_Index_016_Form.Show()
                    Else
                        dtIndex_Form_016_Mode = dtIndex_Control_Reqest
                        Call History_Index_016_Form.History_Index_016_Control()
                    End If

                ' Slots above the page's entry count are never matched, because the loop stops at
                ' dtHistory_Data_Ended_Entry and the slot counter cannot go past the number of
                ' entries.
                Case 17
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_017_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_017_Entry - 1).Mode = "T" Then
                        dtIndex_Form_017_Mode = dtIndex_Control_Reqest
                        Call History_Index_017_Form.Show()
                    Else
                        dtIndex_Form_017_Mode = dtIndex_Control_Reqest
                        Call History_Index_017_Form.History_Index_017_Control()
                    End If

                Case 18
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_018_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_018_Entry - 1).Mode = "T" Then
                        dtIndex_Form_018_Mode = dtIndex_Control_Reqest
                        Call History_Index_018_Form.Show()
                    Else
                        dtIndex_Form_018_Mode = dtIndex_Control_Reqest
                        Call History_Index_018_Form.History_Index_018_Control()
                    End If

                Case 19
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_019_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_019_Entry - 1).Mode = "T" Then
                        dtIndex_Form_019_Mode = dtIndex_Control_Reqest
                        Call History_Index_019_Form.Show()
                    Else
                        dtIndex_Form_019_Mode = dtIndex_Control_Reqest
                        Call History_Index_019_Form.History_Index_019_Control()
                    End If

                Case 20
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_020_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_020_Entry - 1).Mode = "T" Then
                        dtIndex_Form_020_Mode = dtIndex_Control_Reqest
                        Call History_Index_020_Form.Show()
                    Else
                        dtIndex_Form_020_Mode = dtIndex_Control_Reqest
                        Call History_Index_020_Form.History_Index_020_Control()
                    End If

                Case 21
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_021_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_021_Entry - 1).Mode = "T" Then
                        dtIndex_Form_021_Mode = dtIndex_Control_Reqest
                        Call History_Index_021_Form.Show()
                    Else
                        dtIndex_Form_021_Mode = dtIndex_Control_Reqest
                        Call History_Index_021_Form.History_Index_021_Control()
                    End If

                Case 22
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_022_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_022_Entry - 1).Mode = "T" Then
                        dtIndex_Form_022_Mode = dtIndex_Control_Reqest
                        Call History_Index_022_Form.Show()
                    Else
                        dtIndex_Form_022_Mode = dtIndex_Control_Reqest
                        Call History_Index_022_Form.History_Index_022_Control()
                    End If

                Case 23
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_023_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_023_Entry - 1).Mode = "T" Then
                        dtIndex_Form_023_Mode = dtIndex_Control_Reqest
                        Call History_Index_023_Form.Show()
                    Else
                        dtIndex_Form_023_Mode = dtIndex_Control_Reqest
                        Call History_Index_023_Form.History_Index_023_Control()
                    End If

                Case 24
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_024_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_024_Entry - 1).Mode = "T" Then
                        dtIndex_Form_024_Mode = dtIndex_Control_Reqest
                        Call History_Index_024_Form.Show()
                    Else
                        dtIndex_Form_024_Mode = dtIndex_Control_Reqest
                        Call History_Index_024_Form.History_Index_024_Control()
                    End If

                Case 25
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_025_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_025_Entry - 1).Mode = "T" Then
                        dtIndex_Form_025_Mode = dtIndex_Control_Reqest
                        Call History_Index_025_Form.Show()
                    Else
                        dtIndex_Form_025_Mode = dtIndex_Control_Reqest
                        Call History_Index_025_Form.History_Index_025_Control()
                    End If

                Case 26
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_026_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_026_Entry - 1).Mode = "T" Then
                        dtIndex_Form_026_Mode = dtIndex_Control_Reqest
                        Call History_Index_026_Form.Show()
                    Else
                        dtIndex_Form_026_Mode = dtIndex_Control_Reqest
                        Call History_Index_026_Form.History_Index_026_Control()
                    End If

                Case 27
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_027_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_027_Entry - 1).Mode = "T" Then
                        dtIndex_Form_027_Mode = dtIndex_Control_Reqest
                        Call History_Index_027_Form.Show()
                    Else
                        dtIndex_Form_027_Mode = dtIndex_Control_Reqest
                        Call History_Index_027_Form.History_Index_027_Control()
                    End If

                Case 28
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_028_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_028_Entry - 1).Mode = "T" Then
                        dtIndex_Form_028_Mode = dtIndex_Control_Reqest
                        Call History_Index_028_Form.Show()
                    Else
                        dtIndex_Form_028_Mode = dtIndex_Control_Reqest
                        Call History_Index_028_Form.History_Index_028_Control()
                    End If

                Case 29
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_029_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_029_Entry - 1).Mode = "T" Then
                        dtIndex_Form_029_Mode = dtIndex_Control_Reqest
                        Call History_Index_029_Form.Show()
                    Else
                        dtIndex_Form_029_Mode = dtIndex_Control_Reqest
                        Call History_Index_029_Form.History_Index_029_Control()
                    End If

                ' Slot 30 is reached only when the page spans at least 30 entries, for example
                ' Start 1 through Ended 30 or higher.
                Case 30
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_030_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_030_Entry - 1).Mode = "T" Then
                        dtIndex_Form_030_Mode = dtIndex_Control_Reqest
                        Call History_Index_030_Form.Show()
                    Else
                        dtIndex_Form_030_Mode = dtIndex_Control_Reqest
                        Call History_Index_030_Form.History_Index_030_Control()
                    End If

                Case 31
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_031_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_031_Entry - 1).Mode = "T" Then
                        dtIndex_Form_031_Mode = dtIndex_Control_Reqest
                        Call History_Index_031_Form.Show()
                    Else
                        dtIndex_Form_031_Mode = dtIndex_Control_Reqest
                        Call History_Index_031_Form.History_Index_031_Control()
                    End If

                Case 32
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_032_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_032_Entry - 1).Mode = "T" Then
                        dtIndex_Form_032_Mode = dtIndex_Control_Reqest
                        Call History_Index_032_Form.Show()
                    Else
                        dtIndex_Form_032_Mode = dtIndex_Control_Reqest
                        Call History_Index_032_Form.History_Index_032_Control()
                    End If

                Case 33
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_033_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_033_Entry - 1).Mode = "T" Then
                        dtIndex_Form_033_Mode = dtIndex_Control_Reqest
                        Call History_Index_033_Form.Show()
                    Else
                        dtIndex_Form_033_Mode = dtIndex_Control_Reqest
                        Call History_Index_033_Form.History_Index_033_Control()
                    End If

                Case 34
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_034_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_034_Entry - 1).Mode = "T" Then
                        dtIndex_Form_034_Mode = dtIndex_Control_Reqest
                        Call History_Index_034_Form.Show()
                    Else
                        dtIndex_Form_034_Mode = dtIndex_Control_Reqest
                        Call History_Index_034_Form.History_Index_034_Control()
                    End If

                Case 35
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_035_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_035_Entry - 1).Mode = "T" Then
                        dtIndex_Form_035_Mode = dtIndex_Control_Reqest
                        Call History_Index_035_Form.Show()
                    Else
                        dtIndex_Form_035_Mode = dtIndex_Control_Reqest
                        Call History_Index_035_Form.History_Index_035_Control()
                    End If

                Case 36
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_036_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_036_Entry - 1).Mode = "T" Then
                        dtIndex_Form_036_Mode = dtIndex_Control_Reqest
                        Call History_Index_036_Form.Show()
                    Else
                        dtIndex_Form_036_Mode = dtIndex_Control_Reqest
                        Call History_Index_036_Form.History_Index_036_Control()
                    End If

                Case 37
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_037_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_037_Entry - 1).Mode = "T" Then
                        dtIndex_Form_037_Mode = dtIndex_Control_Reqest
                        Call History_Index_037_Form.Show()
                    Else
                        dtIndex_Form_037_Mode = dtIndex_Control_Reqest
                        Call History_Index_037_Form.History_Index_037_Control()
                    End If

                Case 38
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_038_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_038_Entry - 1).Mode = "T" Then
                        dtIndex_Form_038_Mode = dtIndex_Control_Reqest
                        Call History_Index_038_Form.Show()
                    Else
                        dtIndex_Form_038_Mode = dtIndex_Control_Reqest
                        Call History_Index_038_Form.History_Index_038_Control()
                    End If

                Case 39
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_039_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_039_Entry - 1).Mode = "T" Then
                        dtIndex_Form_039_Mode = dtIndex_Control_Reqest
                        Call History_Index_039_Form.Show()
                    Else
                        dtIndex_Form_039_Mode = dtIndex_Control_Reqest
                        Call History_Index_039_Form.History_Index_039_Control()
                    End If

                Case 40
                    ' Each form's mode variable is written before its Show or control call, so
                    ' changing the order would leave the form run with whatever request was last
                    ' stored for it.
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_040_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_040_Entry - 1).Mode = "T" Then
                        dtIndex_Form_040_Mode = dtIndex_Control_Reqest
                        Call History_Index_040_Form.Show()
                    Else
                        dtIndex_Form_040_Mode = dtIndex_Control_Reqest
                        Call History_Index_040_Form.History_Index_040_Control()
                    End If

                Case 41
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_041_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_041_Entry - 1).Mode = "T" Then
                        dtIndex_Form_041_Mode = dtIndex_Control_Reqest
                        Call History_Index_041_Form.Show()
                    Else
                        dtIndex_Form_041_Mode = dtIndex_Control_Reqest
                        Call History_Index_041_Form.History_Index_041_Control()
                    End If

                Case 42
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_042_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_042_Entry - 1).Mode = "T" Then
                        dtIndex_Form_042_Mode = dtIndex_Control_Reqest
                        Call History_Index_042_Form.Show()
                    Else
                        dtIndex_Form_042_Mode = dtIndex_Control_Reqest
                        Call History_Index_042_Form.History_Index_042_Control()
                    End If

                Case 43
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_043_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_043_Entry - 1).Mode = "T" Then
                        dtIndex_Form_043_Mode = dtIndex_Control_Reqest
                        Call History_Index_043_Form.Show()
                    Else
                        dtIndex_Form_043_Mode = dtIndex_Control_Reqest
                        Call History_Index_043_Form.History_Index_043_Control()
                    End If

                Case 44
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_044_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_044_Entry - 1).Mode = "T" Then
                        dtIndex_Form_044_Mode = dtIndex_Control_Reqest
                        Call History_Index_044_Form.Show()
                    Else
                        dtIndex_Form_044_Mode = dtIndex_Control_Reqest
                        Call History_Index_044_Form.History_Index_044_Control()
                    End If

                Case 45
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_045_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_045_Entry - 1).Mode = "T" Then
                        dtIndex_Form_045_Mode = dtIndex_Control_Reqest
                        Call History_Index_045_Form.Show()
                    Else
                        dtIndex_Form_045_Mode = dtIndex_Control_Reqest
                        Call History_Index_045_Form.History_Index_045_Control()
                    End If

                Case 46
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_046_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_046_Entry - 1).Mode = "T" Then
                        dtIndex_Form_046_Mode = dtIndex_Control_Reqest
                        Call History_Index_046_Form.Show()
                    Else
                        dtIndex_Form_046_Mode = dtIndex_Control_Reqest
                        Call History_Index_046_Form.History_Index_046_Control()
                    End If

                Case 47
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_047_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_047_Entry - 1).Mode = "T" Then
                        dtIndex_Form_047_Mode = dtIndex_Control_Reqest
                        Call History_Index_047_Form.Show()
                    Else
                        dtIndex_Form_047_Mode = dtIndex_Control_Reqest
                        Call History_Index_047_Form.History_Index_047_Control()
                    End If

                Case 48
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_048_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_048_Entry - 1).Mode = "T" Then
                        dtIndex_Form_048_Mode = dtIndex_Control_Reqest
                        Call History_Index_048_Form.Show()
                    Else
                        dtIndex_Form_048_Mode = dtIndex_Control_Reqest
                        Call History_Index_048_Form.History_Index_048_Control()
                    End If

                Case 49
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_049_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_049_Entry - 1).Mode = "T" Then
                        dtIndex_Form_049_Mode = dtIndex_Control_Reqest
                        Call History_Index_049_Form.Show()
                    Else
                        dtIndex_Form_049_Mode = dtIndex_Control_Reqest
                        Call History_Index_049_Form.History_Index_049_Control()
                    End If

                ' Slot 50 is the last slot with a form; on a page of 51 or more entries, slot 51
                ' and later match no case and get no form, though the build loop has already
                ' filled their dtIndex rows.
                Case 50
                    dtIndex(dtIndex_Entry - 1).History_Entry = dtHistory_Data_Proc_Entry
                    dtIndex_Form_050_Entry = dtIndex_Entry
                    If dtIndex(dtIndex_Form_050_Entry - 1).Mode = "T" Then
                        dtIndex_Form_050_Mode = dtIndex_Control_Reqest
                        Call History_Index_050_Form.Show()
                    Else
                        dtIndex_Form_050_Mode = dtIndex_Control_Reqest
                        Call History_Index_050_Form.History_Index_050_Control()
                    End If

            End Select

            ' The slot counter advances after the Select, including for slots that matched no
            ' case, so it stays in step with the history entry being processed.
            dtIndex_Entry = dtIndex_Entry + 1

        Next
        '
        '   Bring the History Menu form to the front
        '
        Me.TopMost = True
        ' Setting TopMost on and then straight off raises the menu above the index forms just
        ' opened, and then clears the flag so other windows can cover it later.
        Me.TopMost = False
    End Sub


End Class
