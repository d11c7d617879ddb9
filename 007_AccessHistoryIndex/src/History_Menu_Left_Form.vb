''' <summary>
''' A pop-up menu of up to fifteen entries whose title, item texts, entry count, width, position and
''' timeout are all read from shared fields of History_Module_Table, with colours from
''' History_Module_Color. The caller fills those fields, shows the form, and after it closes reads
''' dtLeft_Form_Select: a value from 1 to 15 names the chosen entry, and 0 means the menu was
''' dismissed by its title, a background click, an Alt key past the last entry, or the close timer.
''' Load lays out the buttons, sizes and places the form, and starts the timer. Mouse and focus
''' events then restart or stop that timer. The width mode, time mode and title are reset after they
''' are read, so each applies to only one showing.
''' </summary>
Public Class History_Menu_Left_Form
    ''' <summary>
    ''' Width has to be settled before the left edge is computed, because the right-edge check adds
    ''' Me.Width. It also has to be stored in dtLeft_Form_Width before the entry loop, because
    ''' hidden buttons are parked just beyond that width.
    ''' </summary>
    Private Sub History_Left_Menu_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The form and its title button take the same form colours, so the title blends into the
        ' background and does not look like a menu button.
        Me.BackColor = History_Module_Color.dtOption_Color_Form_Color
        Me.ForeColor = History_Module_Color.dtOption_Color_Form_Font

        History_Left_Title_Button.BackColor = History_Module_Color.dtOption_Color_Form_Color
        History_Left_Title_Button.ForeColor = History_Module_Color.dtOption_Color_Form_Font

        ' This is the idle colour of every menu button. History_Menu_Tab_Oder_Check restores the
        ' same value, so black marks only the button that has focus.
        History_Menu_Button_001.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_002.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_003.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_004.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_005.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_006.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_007.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_008.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_009.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_010.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_011.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_012.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_013.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_014.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_015.BackColor = History_Module_Color.dtOption_Color_Menu_Button

        ' Font colours are set only here. The Enter handlers and History_Menu_Tab_Oder_Check
        ' change BackColor only.
        History_Menu_Button_001.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_002.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_003.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_004.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_005.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_006.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_007.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_008.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_009.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_010.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_011.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_012.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_013.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_014.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font
        History_Menu_Button_015.ForeColor = History_Module_Color.dtOption_Color_Menu_Button_Font

        ' Every button begins in the tab order. The entry loop below removes the slots beyond the
        ' requested count, so Tab moves only through entries that are visible.
        History_Left_Title_Button.TabStop = True
        History_Menu_Button_001.TabStop = True
        History_Menu_Button_002.TabStop = True
        History_Menu_Button_003.TabStop = True
        History_Menu_Button_004.TabStop = True
        History_Menu_Button_005.TabStop = True
        History_Menu_Button_006.TabStop = True
        History_Menu_Button_007.TabStop = True
        History_Menu_Button_008.TabStop = True
        History_Menu_Button_009.TabStop = True

        History_Menu_Button_010.TabStop = True
        History_Menu_Button_011.TabStop = True
        History_Menu_Button_012.TabStop = True
        History_Menu_Button_013.TabStop = True
        History_Menu_Button_014.TabStop = True

        History_Menu_Button_015.TabStop = False

        ' Mode "L" gives a wide form of 370 pixels and "N" gives 300. Any other value matches no
        ' Case, so the width and dtLeft_Form_Width keep whatever values they already had.
        Select Case History_Module_Table.dtLeft_Form_Proc_Mode
            Case "L"c
                Me.Width = 370
                History_Module_Table.dtLeft_Form_Width = Me.Width
                ' The mode falls back to "N" after use, so the next showing is narrow unless the
                ' caller asks for "L" again.
                History_Module_Table.dtLeft_Form_Proc_Mode = "N"c
            Case "N"c
                Me.Width = 300
                History_Module_Table.dtLeft_Form_Width = Me.Width
                History_Module_Table.dtLeft_Form_Proc_Mode = "N"c
        End Select
        'フォーム位置
        Me.Top = History_Module_Table.dtLeft_Form_Req_Top

        ' Only the right edge is checked. For example, with a requested left of 1800, a width of
        ' 300 and a screen maximum of 1920, the right edge would fall at 2100. The form is shifted
        ' left by 180 to 1620, so it ends exactly at 1920. Neither the left edge nor the top is
        ' kept from going negative or off the bottom.
        Dim wREQ_LEFT As Integer
        Dim wCAL_LEFT As Integer

        wREQ_LEFT = History_Module_Table.dtLeft_Form_Req_Left
        wCAL_LEFT = wREQ_LEFT + Me.Width
        If wCAL_LEFT > History_Module_Table.dcWindows_Max_Width Then
            wREQ_LEFT = History_Module_Table.dtLeft_Form_Req_Left - (wCAL_LEFT - History_Module_Table.dcWindows_Max_Width)
        Else
            wREQ_LEFT = wREQ_LEFT
        End If
        ' At this point wREQ_LEFT holds either the requested position or the shifted one.
        Me.Left = wREQ_LEFT

        ' Slot 0 of dtLeft_Form_Menu carries the title, and slots 1 to 15 carry the entries. When
        ' the title is empty, a default caption is used.
        If History_Module_Table.dtLeft_Form_Menu(0) = "" Then
            History_Left_Title_Button.Text = "Access History"
        Else
            History_Left_Title_Button.Text = History_Module_Table.dtLeft_Form_Menu(0)
        End If
        ' The title slot is cleared after use, so a later showing that sets no title gets the
        ' default caption instead of an old one.
        History_Module_Table.dtLeft_Form_Menu(0) = ""
        ' Starting the result at 0 means that any way the form closes without a pick reports "no
        ' selection".
        History_Module_Table.dtLeft_Form_Select = 0

        ' The running height begins with the space taken by the title. Each visible button then
        ' adds its own height inside the loop.
        History_Module_Table.dtLeft_Form_Height = History_Left_Title_Button.Top + History_Left_Title_Panel.Height

        ' The loop counter is the module field dtLeft_Form_Entry. After the loop it is set to the
        ' requested entry count, and that is the value the Alt shortcuts in KeyDown
        ' compare against. Counts above 15 fall through the Select, which has no Case Else, so no
        ' more entries are shown.
        For History_Module_Table.dtLeft_Form_Entry = 1 To History_Module_Table.dtLeft_Form_Max_Entry
            ' Each slot is a separate control field, so one Case per slot does the same steps for
            ' its own button.
            Select Case History_Module_Table.dtLeft_Form_Entry
                Case 1
                    ' A slot is shown only when its number is no more than the requested count.
                    ' For example, with dtLeft_Form_Req_Menu_Entry = 3, slots 1 to 3 are shown and
                    ' slots 4 and up are parked.
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        ' The button shows entry n from dtLeft_Form_Menu plus its keyboard hint.
                        ' The number that a click or key later stores in dtLeft_Form_Select is
                        ' this same index n.
                        History_Menu_Button_001.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+1)"
                        ' Left = 1 keeps a one-pixel margin inside the form's left edge.
                        History_Menu_Button_001.Left = 1
                        History_Menu_Button_001.Top = History_Left_Title_Button.Top + History_Left_Title_Panel.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_001.Height
                    Else
                        ' Hidden slots are not made invisible. Instead they are moved ten pixels
                        ' past the form's right edge, which puts them outside the client area.
                        History_Menu_Button_001.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_001.Top = History_Left_Title_Button.Top + History_Left_Title_Panel.Height
                        ' Turning TabStop off for a parked button keeps keyboard focus from
                        ' landing on a control the user cannot see.
                        History_Menu_Button_001.TabStop = False
                    End If
                Case 2
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_002.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+2)"
                        History_Menu_Button_002.Left = 1
                        ' Each button is stacked under the one before it. Because only the first
                        ' slots up to the requested count are shown, the visible buttons form one
                        ' unbroken column.
                        History_Menu_Button_002.Top = History_Menu_Button_001.Top + History_Menu_Button_001.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_002.Height
                    Else
                        History_Menu_Button_002.Left = History_Module_Table.dtLeft_Form_Width + 10
                        ' Parked buttons are still stacked in the chain. Their height is not added
                        ' to dtLeft_Form_Height, though, so they do not lengthen the form.
                        History_Menu_Button_002.Top = History_Menu_Button_001.Top + History_Menu_Button_001.Height
                        History_Menu_Button_002.TabStop = False
                    End If
                Case 3
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_003.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+3)"
                        History_Menu_Button_003.Left = 1
                        History_Menu_Button_003.Top = History_Menu_Button_002.Top + History_Menu_Button_002.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_003.Height
                    Else
                        History_Menu_Button_003.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_003.Top = History_Menu_Button_002.Top + History_Menu_Button_002.Height
                        History_Menu_Button_003.TabStop = False
                    End If
                Case 4
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_004.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+4)"
                        History_Menu_Button_004.Left = 1
                        History_Menu_Button_004.Top = History_Menu_Button_003.Top + History_Menu_Button_003.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_004.Height
                    Else
                        History_Menu_Button_004.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_004.Top = History_Menu_Button_003.Top + History_Menu_Button_003.Height
                        History_Menu_Button_004.TabStop = False
                    End If
                Case 5
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_005.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+5)"
                        History_Menu_Button_005.Left = 1
                        History_Menu_Button_005.Top = History_Menu_Button_004.Top + History_Menu_Button_004.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_005.Height
                    Else
                        History_Menu_Button_005.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_005.Top = History_Menu_Button_004.Top + History_Menu_Button_004.Height
                        History_Menu_Button_005.TabStop = False
                    End If
                Case 6
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_006.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+6)"
                        History_Menu_Button_006.Left = 1
                        History_Menu_Button_006.Top = History_Menu_Button_005.Top + History_Menu_Button_005.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_006.Height
                    Else
                        History_Menu_Button_006.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_006.Top = History_Menu_Button_005.Top + History_Menu_Button_005.Height
                        History_Menu_Button_006.TabStop = False
                    End If
                Case 7
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_007.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+7)"
                        History_Menu_Button_007.Left = 1
                        History_Menu_Button_007.Top = History_Menu_Button_006.Top + History_Menu_Button_006.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_007.Height
                    Else
                        History_Menu_Button_007.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_007.Top = History_Menu_Button_006.Top + History_Menu_Button_006.Height
                        History_Menu_Button_007.TabStop = False
                    End If
                Case 8
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_008.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+8)"
                        History_Menu_Button_008.Left = 1
                        History_Menu_Button_008.Top = History_Menu_Button_007.Top + History_Menu_Button_007.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_008.Height
                    Else
                        History_Menu_Button_008.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_008.Top = History_Menu_Button_007.Top + History_Menu_Button_007.Height
                        History_Menu_Button_008.TabStop = False
                    End If
                Case 9
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_009.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+9)"
                        History_Menu_Button_009.Left = 1
                        History_Menu_Button_009.Top = History_Menu_Button_008.Top + History_Menu_Button_008.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_009.Height
                    Else
                        History_Menu_Button_009.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_009.Top = History_Menu_Button_008.Top + History_Menu_Button_008.Height
                        History_Menu_Button_009.TabStop = False
                    End If
                Case 10
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        ' From slot 10 on, the hints switch from digits to the letters A to F.
                        ' These match the Keys.A to Keys.F branches in KeyDown.
                        History_Menu_Button_010.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+A)"
                        History_Menu_Button_010.Left = 1
                        History_Menu_Button_010.Top = History_Menu_Button_009.Top + History_Menu_Button_009.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_010.Height
                    Else
                        History_Menu_Button_010.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_010.Top = History_Menu_Button_009.Top + History_Menu_Button_009.Height
                        History_Menu_Button_010.TabStop = False
                    End If
                Case 11
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_011.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+B)"
                        History_Menu_Button_011.Left = 1
                        History_Menu_Button_011.Top = History_Menu_Button_010.Top + History_Menu_Button_010.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_011.Height
                    Else
                        History_Menu_Button_011.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_011.Top = History_Menu_Button_010.Top + History_Menu_Button_010.Height
                        History_Menu_Button_011.TabStop = False
                    End If

                Case 12
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_012.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+C)"
                        History_Menu_Button_012.Left = 1
                        History_Menu_Button_012.Top = History_Menu_Button_011.Top + History_Menu_Button_011.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_012.Height
                    Else
                        History_Menu_Button_012.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_012.Top = History_Menu_Button_011.Top + History_Menu_Button_011.Height
                        History_Menu_Button_012.TabStop = False
                    End If
                Case 13
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_013.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+D)"
                        History_Menu_Button_013.Left = 1
                        History_Menu_Button_013.Top = History_Menu_Button_012.Top + History_Menu_Button_012.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_013.Height
                    Else
                        History_Menu_Button_013.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_013.Top = History_Menu_Button_012.Top + History_Menu_Button_012.Height
                        History_Menu_Button_013.TabStop = False
                    End If

                Case 14
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_014.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+E)"
                        History_Menu_Button_014.Left = 1
                        History_Menu_Button_014.Top = History_Menu_Button_013.Top + History_Menu_Button_013.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_014.Height
                    Else
                        History_Menu_Button_014.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_014.Top = History_Menu_Button_013.Top + History_Menu_Button_013.Height
                        History_Menu_Button_014.TabStop = False
                    End If

                Case 15
                    If History_Module_Table.dtLeft_Form_Entry <= History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_015.Text = History_Module_Table.dtLeft_Form_Menu(History_Module_Table.dtLeft_Form_Entry) & "(Alt+F)"
                        History_Menu_Button_015.Left = 1
                        History_Menu_Button_015.Top = History_Menu_Button_014.Top + History_Menu_Button_014.Height
                        History_Module_Table.dtLeft_Form_Height = History_Module_Table.dtLeft_Form_Height + History_Menu_Button_015.Height
                    Else
                        History_Menu_Button_015.Left = History_Module_Table.dtLeft_Form_Width + 10
                        History_Menu_Button_015.Top = History_Menu_Button_014.Top + History_Menu_Button_014.Height
                        History_Menu_Button_015.TabStop = False
                    End If

            End Select
        Next
        History_Module_Table.dtLeft_Form_Entry = History_Module_Table.dtLeft_Form_Req_Menu_Entry

        ' The summed height plus two pixels becomes the form height. For example, a title top of
        ' 0, a panel of 40 and three buttons of 30 give 40 + 90 = 130, so the form height is 132.
        Me.Height = History_Module_Table.dtLeft_Form_Height + 2

        ' The timeout is dtOption_Select_39 in seconds, converted to the milliseconds that the
        ' timer's Interval expects.
        Select Case History_Module_Table.dtLeft_Form_Time_Mode
            Case "N"c
                History_Left_Menu_Close_Timer.Interval = History_Module_Table.dtOption_Select_39 * 1000
            Case Else
                ' Any time mode other than "N" adds five seconds for this one showing and then
                ' resets the mode to "N". For example, an option value of 10 gives 15000 ms here
                ' and 10000 ms on later showings.
                History_Left_Menu_Close_Timer.Interval = (History_Module_Table.dtOption_Select_39 + 5) * 1000
                History_Module_Table.dtLeft_Form_Time_Mode = "N"c
        End Select

        ' The timer starts only after layout is complete, so the countdown covers the time the
        ' menu is actually on screen.
        History_Left_Menu_Close_Timer.Enabled = True

        ' TopMost keeps the menu above other windows while it waits for a choice.
        Me.TopMost = True

    End Sub

    ''' <summary>
    ''' The timer is stopped first so its Tick cannot also close the form and overwrite the choice
    ''' with 0.
    ''' </summary>
    Private Sub History_Menu_Button_001_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_001.Click
        History_Left_Menu_Close_Timer.Enabled = False
        ' The value 1 points to dtLeft_Form_Menu(1), whose text this button shows.
        History_Module_Table.dtLeft_Form_Select = 1
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler works like the one for button 1, storing index 2 for the caller.
    ''' </summary>
    Private Sub History_Menu_Button_002_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_002.Click
        History_Left_Menu_Close_Timer.Enabled = False
        ' The value 2 points to dtLeft_Form_Menu(2), the second entry shown.
        History_Module_Table.dtLeft_Form_Select = 2
        Me.Close()

    End Sub

    ''' <summary>
    ''' This handler stores index 3 and then closes the form, in the same order as button 1.
    ''' </summary>
    Private Sub History_Menu_Button_003_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_003.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 3
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler stores index 4 and then closes the form, in the same order as button 1.
    ''' </summary>
    Private Sub History_Menu_Button_004_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_004.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 4
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler stores index 5 and then closes the form, in the same order as button 1.
    ''' </summary>
    Private Sub History_Menu_Button_005_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_005.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 5
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler stores index 6 and then closes the form, in the same order as button 1.
    ''' </summary>
    Private Sub History_Menu_Button_006_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_006.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 6
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler stores index 7 and then closes the form, in the same order as button 1.
    ''' </summary>
    Private Sub History_Menu_Button_007_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_007.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 7
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler stores index 8 and then closes the form, in the same order as button 1.
    ''' </summary>
    Private Sub History_Menu_Button_008_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_008.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 8
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler stores index 9 and then closes the form, in the same order as button 1.
    ''' </summary>
    Private Sub History_Menu_Button_009_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_009.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 9
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler stores index 10, the entry labelled Alt+A.
    ''' </summary>
    Private Sub History_Menu_Button_010_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_010.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 10
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler stores index 11, the entry labelled Alt+B.
    ''' </summary>
    Private Sub History_Menu_Button_011_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_011.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 11
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler stores index 12, the entry labelled Alt+C.
    ''' </summary>
    Private Sub History_Menu_Button_012_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_012.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 12
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler stores index 13, the entry labelled Alt+D.
    ''' </summary>
    Private Sub History_Menu_Button_013_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_013.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 13
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler stores index 14, the entry labelled Alt+E.
    ''' </summary>
    Private Sub History_Menu_Button_014_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_014.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 14
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' This handler stores index 15, the entry labelled Alt+F.
    ''' </summary>
    Private Sub History_Menu_Button_015_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_015.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 15
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' A click on the bare form surface, outside any button, dismisses the menu with no selection.
    ''' </summary>
    Private Sub History_Left_Menu_Form_Click(sender As Object, e As EventArgs) Handles Me.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 0
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' When the countdown runs out, the menu closes itself and reports 0. The interval may be the
    ''' timeout set at load, or the 5000 ms restarted by mouse or focus changes.
    ''' </summary>
    Private Sub History_Left_Menu_Close_Timer_Tick(sender As Object, e As EventArgs) Handles History_Left_Menu_Close_Timer.Tick
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 0
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Each shortcut needs the Alt modifier. Keys without Alt, and Alt with any other key, match no
    ''' branch and leave the form open.
    ''' </summary>
    Private Sub History_Left_Menu_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Alt+n selects entry n only when dtLeft_Form_Entry, the entry count after load, is at
        ' least n. A shortcut past the last entry still closes the form, but reports 0. For
        ' example, with three entries, Alt+5 dismisses the menu.
        If e.KeyCode = Keys.D1 And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 1 Then
                History_Module_Table.dtLeft_Form_Select = 1
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D2 And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 2 Then
                History_Module_Table.dtLeft_Form_Select = 2
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D3 And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 3 Then
                History_Module_Table.dtLeft_Form_Select = 3
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D4 And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 4 Then
                History_Module_Table.dtLeft_Form_Select = 4
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D5 And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 5 Then
                History_Module_Table.dtLeft_Form_Select = 5
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D6 And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 6 Then
                History_Module_Table.dtLeft_Form_Select = 6
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D7 And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 7 Then
                History_Module_Table.dtLeft_Form_Select = 7
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D8 And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 8 Then
                History_Module_Table.dtLeft_Form_Select = 8
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D9 And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 9 Then
                History_Module_Table.dtLeft_Form_Select = 9
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.A And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 10 Then
                History_Module_Table.dtLeft_Form_Select = 10
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.B And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 11 Then
                History_Module_Table.dtLeft_Form_Select = 11
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.C And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 12 Then
                History_Module_Table.dtLeft_Form_Select = 12
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 13 Then
                History_Module_Table.dtLeft_Form_Select = 13
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.E And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 14 Then
                History_Module_Table.dtLeft_Form_Select = 14
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.F And e.Alt = True Then
            If History_Module_Table.dtLeft_Form_Entry >= 15 Then
                History_Module_Table.dtLeft_Form_Select = 15
                Me.Close()
                Me.Dispose()
            Else
                History_Module_Table.dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' While the pointer is over the form surface, the countdown is stopped, so the menu does not
    ''' vanish while the user is on it.
    ''' </summary>
    Private Sub History_Left_Menu_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        History_Left_Menu_Close_Timer.Enabled = False
    End Sub

    ''' <summary>
    ''' In Windows Forms the form also gets MouseLeave when the pointer moves onto one of its child
    ''' controls. So leaving the surface, including onto a button, starts a fresh five-second
    ''' countdown.
    ''' </summary>
    Private Sub History_Left_Menu_Form_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        History_Left_Menu_Close_Timer.Enabled = False
        ' Disabling the timer before changing the interval restarts the count from zero, rather
        ' than continuing a partly elapsed one.
        History_Left_Menu_Close_Timer.Interval = 5000
        History_Left_Menu_Close_Timer.Enabled = True
        ' TopMost is set again so the menu stays in front after the pointer moves away.
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' The title doubles as a close control and reports no selection.
    ''' </summary>
    Private Sub History_Left_Title_Button_Click(sender As Object, e As EventArgs) Handles History_Left_Title_Button.Click
        History_Left_Menu_Close_Timer.Enabled = False
        History_Module_Table.dtLeft_Form_Select = 0
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' When focus lands on the title, every button's highlight is cleared and the countdown
    ''' restarts. No button is left highlighted.
    ''' </summary>
    Private Sub History_Left_Title_Button_Enter(sender As Object, e As EventArgs) Handles History_Left_Title_Button.Enter
        History_Menu_Tab_Oder_Check()
    End Sub

    ''' <summary>
    ''' Focus may come from Tab or from a click. Resetting all buttons first and then painting this
    ''' one black leaves exactly one highlighted.
    ''' </summary>
    Private Sub History_Menu_Button_001_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_001.Enter
        Call History_Menu_Tab_Oder_Check()
        ' Black marks the focused entry. The next focus change turns it back to the idle colour
        ' through History_Menu_Tab_Oder_Check.
        History_Menu_Button_001.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_002_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_002.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_002.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_003_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_003.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_003.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_004_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_004.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_004.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_005_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_005.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_005.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_006_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_006.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_006.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_007_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_007.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_007.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_008_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_008.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_008.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_009_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_009.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_009.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_010_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_010.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_010.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_011_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_011.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_011.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_012_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_012.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_012.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_013_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_013.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_013.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_014_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_014.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_014.BackColor = Color.Black
    End Sub

    Private Sub History_Menu_Button_015_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_015.Enter
        Call History_Menu_Tab_Oder_Check()
        History_Menu_Button_015.BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' This is shared by every Enter handler. It restores all fifteen buttons to the idle colour,
    ''' whether or not they are shown, and then restarts the close countdown.
    ''' </summary>
    Private Sub History_Menu_Tab_Oder_Check()
        History_Menu_Button_001.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_002.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_003.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_004.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_005.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_006.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_007.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_008.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_009.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_010.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_011.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_012.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_013.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_014.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        History_Menu_Button_015.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        ' The timer is disabled, given 5000 ms, and enabled again, so each focus move grants a
        ' full five seconds. It also starts the timer even if MouseEnter had stopped it.
        History_Left_Menu_Close_Timer.Enabled = False
        History_Left_Menu_Close_Timer.Interval = 5000
        History_Left_Menu_Close_Timer.Enabled = True
    End Sub
End Class
