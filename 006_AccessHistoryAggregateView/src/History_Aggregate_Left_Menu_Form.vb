''' <summary>
''' Shows a small pop-up menu of up to fifteen buttons, laid out from values in
''' History_Module_Table, and reports the user's pick in History_Module_Table.dtLeft_Form_Select: 1
''' to 15 for a choice, 0 for none. Load places the form at the requested spot and pulls it left if
''' it would run past dcWindows_Max_Width. It shows the first dtLeft_Form_Req_Menu_Entry buttons
''' stacked under the title, parks the rest beyond the right edge, and sizes the form to the visible
''' stack. A button click or an Alt shortcut closes the form with a choice; clicking the form or the
''' title, or letting the close timer run out, closes it with 0. The timer stops while the mouse is
''' over the form and restarts at five seconds on mouse leave or on any focus change, where
''' History_Menu_Tab_Oder_Check also resets the button colors.
''' </summary>
Public Class History_Aggregate_Left_Menu_Form
    ''' <summary>
    ''' Builds the menu from the shared table, so the caller must fill dtLeft_Form_Req_Top,
    ''' dtLeft_Form_Req_Left, dtLeft_Form_Req_Menu_Entry and the dtLeft_Form_Menu texts before the
    ''' form loads. The steps run in this order: colors, position, title, button layout, height,
    ''' then the timer. The button layout needs dtLeft_Form_Width, which is set from Me.Width before
    ''' the loop, and the height needs the loop's running total.
    ''' </summary>
    Private Sub History_Left_Menu_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '   メニュー初期設定

        Me.Text = "Access_History_Aggregate_View_Menu(" & dtProgram_Process_ID & ")"

        ' The form and the title button take the shared form colors. The menu buttons below take
        ' separate menu colors, so the title stands apart from the entries.
        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font

        History_Left_Title_Button.BackColor = dtOption_Color_Form_Color
        History_Left_Title_Button.ForeColor = dtOption_Color_Form_Font

        ' All fifteen buttons get the same base color, including ones that will be parked out of
        ' view. History_Menu_Tab_Oder_Check paints them back to this same value whenever focus
        ' moves, which undoes the black focus highlight.
        History_Menu_Button_001.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_002.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_003.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_004.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_005.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_006.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_007.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_008.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_009.BackColor = dtOption_Color_Menu_Button

        History_Menu_Button_010.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_011.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_012.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_013.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_014.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_015.BackColor = dtOption_Color_Menu_Button

        ' The font color is set once here and never changed on focus. Only the back color is used
        ' for the highlight.
        History_Menu_Button_001.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_002.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_003.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_004.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_005.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_006.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_007.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_008.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_009.ForeColor = dtOption_Color_Menu_Button_Font

        History_Menu_Button_010.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_011.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_012.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_013.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_014.ForeColor = dtOption_Color_Menu_Button_Font
        History_Menu_Button_015.ForeColor = dtOption_Color_Menu_Button_Font

        ' Every button starts as a tab stop. The layout loop turns TabStop off only for entries
        ' above the requested count, so Tab cycles through the title and the visible entries only.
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

        History_Menu_Button_015.TabStop = True

        '   位置設定
        Dim intYoko As Integer

        ' Top is used exactly as requested, with no vertical check. Only the horizontal position
        ' below is corrected to stay on screen.
        Me.Top = History_Module_Table.dtLeft_Form_Req_Top
        intYoko = History_Module_Table.dtLeft_Form_Req_Left

        '   位置検証用
        Dim intSaigo As Integer
        ' intSaigo is the right edge the form would have at the requested left. It is compared
        ' with dcWindows_Max_Width to decide whether the form must be pulled left.
        intSaigo = intYoko + Me.Width

        '  横方向が座標よりもディスプレイサイズが小さくなった場合はメニューバーのスルーはしない
        If intSaigo > dcWindows_Max_Width Then

            '   座標を補正する
            intYoko = History_Module_Table.dtLeft_Form_Req_Left - (intSaigo - dcWindows_Max_Width)

        Else ' なにもしない

            ' The form fits, so the requested left is kept unchanged.
            intYoko = intYoko

        End If

        ' Worked example: requested left 1800, form width 200 and dcWindows_Max_Width 1920 give a
        ' right edge of 2000. That is 80 past the limit, so the left becomes 1800 - 80 = 1720 and
        ' the right edge lands exactly on 1920. With a requested left of 1600 the edge is 1800,
        ' and the left stays 1600.
        Me.Left = intYoko

        ' The form width is stored before the layout loop because hidden buttons are parked at
        ' this width + 3. That puts them just past the form's right edge, outside the visible
        ' area.
        dtLeft_Form_Width = Me.Width
        '   タイトル

        If History_Module_Table.dtLeft_Form_Menu(0) = "" Then

            ' An empty slot 0 means the caller gave no title, so a fixed default is shown.
            History_Left_Title_Button.Text = "Access History"

        Else

            ' A caller-supplied title from slot 0 of the menu text array is used as is.
            History_Left_Title_Button.Text = dtLeft_Form_Menu(0)

        End If

        ' Slot 0 is cleared after use, so the next menu falls back to the default title unless its
        ' caller sets a new one.
        History_Module_Table.dtLeft_Form_Menu(0) = ""

        ' The result starts at 0. If the form closes by a route that sets no choice, the caller
        ' still reads 0, meaning nothing was picked.
        History_Module_Table.dtLeft_Form_Select = 0
        '   設定高さ初期化

        dtLeft_Form_Height = History_Left_Title_Button.Top + History_Left_Title_Button.Height

        '   メニュー増加


        For dtLeft_Form_Entry = 1 To History_Module_Table.dtLeft_Form_Max_Entry

            ' The loop counter dtLeft_Form_Entry runs from 1 to dtLeft_Form_Max_Entry and selects
            ' the button with the same number. A count above 15 finds no matching Case, so those
            ' extra passes lay out nothing. Hidden buttons are also stacked, so the Top chain
            ' stays complete for every later button.
            Select Case History_Module_Table.dtLeft_Form_Entry

                ' Button 1 hangs directly under the title. Every later button chains its Top from
                ' the button before it.
                Case 1

                    ' An entry above the requested count is hidden rather than removed. Because
                    ' shown entries are always 1 up to the requested count, the visible buttons
                    ' form one unbroken stack from the top.
                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        ' Parked three pixels past the form's right edge, so it is off the visible
                        ' area, and its height is not added, so the form does not grow for it.
                        History_Menu_Button_001.Left = dtLeft_Form_Width + 3
                        ' The Top is set even when hidden, so button 2 can chain from it without a
                        ' special case.
                        History_Menu_Button_001.Top = History_Left_Title_Button.Top + History_Left_Title_Button.Height
                        ' Turning TabStop off keeps Tab from moving focus onto a button the user
                        ' cannot see.
                        History_Menu_Button_001.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_001.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+1)"
                        ' Left 1 places the button just inside the form's left border. The text
                        ' joins the caller's label with the shortcut hint that the KeyDown handler
                        ' checks.
                        History_Menu_Button_001.Left = 1
                        ' Same top as the hidden branch, so the button's position does not depend
                        ' on whether it is shown.
                        History_Menu_Button_001.Top = History_Left_Title_Button.Top + History_Left_Title_Button.Height

                        ' Only visible buttons add to the running height. Example: a title ending
                        ' at 30 and three requested buttons of height 25 give 30 + 75 = 105.
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_001.Height
                    End If

                ' Entries 2 to 9 repeat the same two branches and label themselves Alt+2 to Alt+9.
                Case 2


                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_002.Left = dtLeft_Form_Width + 3
                        ' Button 2 chains from button 1's Top and Height even if button 1 were
                        ' hidden. Because hidden entries only follow visible ones, the chain never
                        ' leaves a gap among the visible buttons.
                        History_Menu_Button_002.Top = History_Menu_Button_001.Top + History_Menu_Button_001.Height
                        History_Menu_Button_002.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_002.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+2)"
                        History_Menu_Button_002.Left = 1
                        ' Stacked right under button 1, and the running height grows by its height
                        ' below.
                        History_Menu_Button_002.Top = History_Menu_Button_001.Top + History_Menu_Button_001.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_002.Height
                    End If

                ' Entry 3, same pattern, stacked under button 2.
                Case 3


                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_003.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_003.Top = History_Menu_Button_002.Top + History_Menu_Button_002.Height
                        History_Menu_Button_003.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_003.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+3)"
                        History_Menu_Button_003.Left = 1
                        History_Menu_Button_003.Top = History_Menu_Button_002.Top + History_Menu_Button_002.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_003.Height
                    End If

                ' Entry 4, stacked under button 3.
                Case 4


                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_004.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_004.Top = History_Menu_Button_003.Top + History_Menu_Button_003.Height
                        History_Menu_Button_004.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_004.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+4)"
                        History_Menu_Button_004.Left = 1
                        History_Menu_Button_004.Top = History_Menu_Button_003.Top + History_Menu_Button_003.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_004.Height
                    End If

                ' Entry 5, stacked under button 4.
                Case 5


                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_005.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_005.Top = History_Menu_Button_004.Top + History_Menu_Button_004.Height
                        History_Menu_Button_005.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_005.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+5)"
                        History_Menu_Button_005.Left = 1
                        History_Menu_Button_005.Top = History_Menu_Button_004.Top + History_Menu_Button_004.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_005.Height
                    End If

                ' Entry 6, stacked under button 5.
                Case 6


                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_006.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_006.Top = History_Menu_Button_005.Top + History_Menu_Button_005.Height
                        History_Menu_Button_006.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_006.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+6)"
                        History_Menu_Button_006.Left = 1
                        History_Menu_Button_006.Top = History_Menu_Button_005.Top + History_Menu_Button_005.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_006.Height
                    End If

                ' Entry 7, stacked under button 6.
                Case 7


                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_007.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_007.Top = History_Menu_Button_006.Top + History_Menu_Button_006.Height
                        History_Menu_Button_007.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_007.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+7)"
                        History_Menu_Button_007.Left = 1
                        History_Menu_Button_007.Top = History_Menu_Button_006.Top + History_Menu_Button_006.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_007.Height
                    End If

                ' Entry 8, stacked under button 7.
                Case 8


                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_008.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_008.Top = History_Menu_Button_007.Top + History_Menu_Button_007.Height
                        History_Menu_Button_008.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_008.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+8)"
                        History_Menu_Button_008.Left = 1
                        History_Menu_Button_008.Top = History_Menu_Button_007.Top + History_Menu_Button_007.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_008.Height
                    End If

                ' Entry 9 is the last one with a digit shortcut.
                Case 9


                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_009.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_009.Top = History_Menu_Button_008.Top + History_Menu_Button_008.Height
                        History_Menu_Button_009.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_009.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+9)"
                        History_Menu_Button_009.Left = 1
                        History_Menu_Button_009.Top = History_Menu_Button_008.Top + History_Menu_Button_008.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_009.Height
                    End If

                ' From entry 10 on, the labels use letters, from Alt+A for 10 to Alt+F for 15.
                ' This matches the letter cases in KeyDown, since a single digit key cannot stand
                ' for 10 or more.
                Case 10


                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_010.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_010.Top = History_Menu_Button_009.Top + History_Menu_Button_009.Height
                        History_Menu_Button_010.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_010.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+A)"
                        History_Menu_Button_010.Left = 1
                        History_Menu_Button_010.Top = History_Menu_Button_009.Top + History_Menu_Button_009.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_010.Height
                    End If

                ' Entry 11, labelled Alt+B.
                Case 11

                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_011.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_011.Top = History_Menu_Button_010.Top + History_Menu_Button_010.Height
                        History_Menu_Button_011.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_011.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+B)"
                        History_Menu_Button_011.Left = 1
                        History_Menu_Button_011.Top = History_Menu_Button_010.Top + History_Menu_Button_010.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_011.Height
                    End If

                ' Entry 12, labelled Alt+C.
                Case 12

                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_012.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_012.Top = History_Menu_Button_011.Top + History_Menu_Button_011.Height
                        History_Menu_Button_012.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_012.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+C)"
                        History_Menu_Button_012.Left = 1
                        History_Menu_Button_012.Top = History_Menu_Button_011.Top + History_Menu_Button_011.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_012.Height
                    End If

                ' Entry 13, labelled Alt+D.
                Case 13
                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_013.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_013.Top = History_Menu_Button_012.Top + History_Menu_Button_012.Height
                        History_Menu_Button_013.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_013.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+D)"
                        History_Menu_Button_013.Left = 1
                        History_Menu_Button_013.Top = History_Menu_Button_012.Top + History_Menu_Button_012.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_013.Height
                    End If

                ' Entry 14, labelled Alt+E.
                Case 14

                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_014.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_014.Top = History_Menu_Button_013.Top + History_Menu_Button_013.Height
                        History_Menu_Button_014.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_014.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+E)"
                        History_Menu_Button_014.Left = 1
                        History_Menu_Button_014.Top = History_Menu_Button_013.Top + History_Menu_Button_013.Height

                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_014.Height
                    End If

                ' Entry 15 is the last button. A larger dtLeft_Form_Max_Entry has no Case beyond
                ' this one.
                Case 15

                    If History_Module_Table.dtLeft_Form_Entry > History_Module_Table.dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_015.Left = dtLeft_Form_Width + 3
                        History_Menu_Button_015.Top = History_Menu_Button_014.Top + History_Menu_Button_014.Height
                        History_Menu_Button_015.TabStop = False
                    Else

                        '   メニュー表示

                        History_Menu_Button_015.Text = History_Module_Table.dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+F)"
                        History_Menu_Button_015.Left = 1
                        History_Menu_Button_015.Top = History_Menu_Button_014.Top + History_Menu_Button_014.Height

                        ' Once the last visible button is added, dtLeft_Form_Height holds the
                        ' title bottom plus the heights of all shown buttons.
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_015.Height
                    End If

            End Select

        Next
        ' After the For loop the counter has moved past dtLeft_Form_Max_Entry, so it is set back
        ' to the requested count here. KeyDown compares Alt shortcuts against this value to reject
        ' entries that are not shown. The existing example then gives a form height of 105 + 2 =
        ' 107.
        dtLeft_Form_Entry = History_Module_Table.dtLeft_Form_Req_Menu_Entry

        '   高さ補正

        Me.Height = dtLeft_Form_Height + 2

        '   自動終了タイマー

        History_Left_Menu_Close_Timer.Interval = History_Module_Table.dtOption_Select_39 * 1000

        ' The interval is dtOption_Select_39 seconds turned into milliseconds, so 10 gives 10000.
        ' The WinForms Timer throws if its Interval is set below 1, so an option value of 0 is
        ' rejected at that assignment.
        History_Left_Menu_Close_Timer.Enabled = True

        ' Kept above other windows so the pop-up is not hidden behind the window that opened it.
        Me.TopMost = True
    End Sub

    ''' <summary>
    ''' The button handlers follow one pattern: stop the timer, store the button's number as the
    ''' result, then close. Stopping the timer first keeps a pending Tick from overwriting the
    ''' choice with 0.
    ''' </summary>
    Private Sub History_Menu_Button_001_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_001.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' 1 matches button 1 and entry 1 of dtLeft_Form_Menu, so the caller can index its own list
        ' with this number.
        History_Module_Table.dtLeft_Form_Select = 1
        Me.Close()
        ' The form is disposed as well as closed, so this instance cannot be shown again. A new
        ' menu needs a new form.
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_002_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_002.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 2, for entry 2.
        History_Module_Table.dtLeft_Form_Select = 2
        ' This handler closes without the Dispose call that the other button handlers make.
        Me.Close()

    End Sub

    Private Sub History_Menu_Button_003_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_003.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 3, for entry 3.
        History_Module_Table.dtLeft_Form_Select = 3
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_004_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_004.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 4, for entry 4.
        History_Module_Table.dtLeft_Form_Select = 4
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_005_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_005.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 5, for entry 5.
        History_Module_Table.dtLeft_Form_Select = 5
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_006_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_006.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 6, for entry 6.
        History_Module_Table.dtLeft_Form_Select = 6
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_007_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_007.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 7, for entry 7.
        History_Module_Table.dtLeft_Form_Select = 7
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_008_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_008.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 8, for entry 8.
        History_Module_Table.dtLeft_Form_Select = 8
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_009_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_009.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 9, the last digit-labelled entry.
        History_Module_Table.dtLeft_Form_Select = 9
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_010_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_010.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 10, the entry labelled Alt+A.
        History_Module_Table.dtLeft_Form_Select = 10
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_011_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_011.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 11, the entry labelled Alt+B.
        History_Module_Table.dtLeft_Form_Select = 11
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_012_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_012.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 12, the entry labelled Alt+C.
        History_Module_Table.dtLeft_Form_Select = 12
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_013_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_013.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 13, the entry labelled Alt+D.
        History_Module_Table.dtLeft_Form_Select = 13
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_014_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_014.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 14, the entry labelled Alt+E.
        History_Module_Table.dtLeft_Form_Select = 14
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Menu_Button_015_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_015.Click
        '   メニュー選択
        History_Left_Menu_Close_Timer.Enabled = False

        ' Result 15, the highest value this form can report.
        History_Module_Table.dtLeft_Form_Select = 15
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' A click on the form's background, outside any button, dismisses the menu. The timer is
    ''' stopped first, as in the button handlers.
    ''' </summary>
    Private Sub History_Left_Menu_Form_Click(sender As Object, e As EventArgs) Handles Me.Click
        '   選択なしで終了
        History_Left_Menu_Close_Timer.Enabled = False

        ' 0 is reported explicitly, the same value Load set as the default.
        History_Module_Table.dtLeft_Form_Select = 0
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Fires when the user has neither picked nor interacted within the interval. The interval is
    ''' the option value from Load, or five seconds after a mouse leave or a focus change.
    ''' </summary>
    Private Sub History_Left_Menu_Close_Timer_Tick(sender As Object, e As EventArgs) Handles History_Left_Menu_Close_Timer.Tick
        '   選択なしで終了
        History_Left_Menu_Close_Timer.Enabled = False

        ' The timer is disabled before closing so it cannot fire again on the closing form.
        History_Module_Table.dtLeft_Form_Select = 0
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Gives keyboard shortcuts for the entries: Alt+1 to Alt+9 for entries 1 to 9 and Alt+A to
    ''' Alt+F for 10 to 15. Every recognised shortcut closes the form, with either the entry number
    ''' or 0. Keys without Alt, and other keys, fall through with no effect.
    ''' </summary>
    Private Sub History_Left_Menu_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' KeyDownイベントハンドラ
        ' Altキーとの同時押下のときの処理を追加

        Select Case True
            ' Select Case True runs the first Case whose condition is true, so each key press
            ' handles at most one shortcut.
            Case e.KeyCode = Keys.D1 And e.Alt

                ' dtLeft_Form_Entry is the counter shared with the Load loop, which leaves it at
                ' the requested entry count. A shortcut above that value closes the menu with 0
                ' instead of a choice.
                If History_Module_Table.dtLeft_Form_Entry >= 1 Then
                    History_Module_Table.dtLeft_Form_Select = 1
                    Me.Close()
                    Me.Dispose()
                Else

                    ' The shortcut names an entry that is not shown, so the menu still closes, but
                    ' it reports no choice.
                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If

            ' Alt+2 gives 2 only when at least two entries were requested. With one entry
            ' requested it closes with 0.
            Case e.KeyCode = Keys.D2 And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 2 Then
                    History_Module_Table.dtLeft_Form_Select = 2
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Alt+3 needs a requested count of 3 or more.
            Case e.KeyCode = Keys.D3 And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 3 Then
                    History_Module_Table.dtLeft_Form_Select = 3
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Alt+4 needs a requested count of 4 or more.
            Case e.KeyCode = Keys.D4 And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 4 Then
                    History_Module_Table.dtLeft_Form_Select = 4
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Alt+5 needs a requested count of 5 or more.
            Case e.KeyCode = Keys.D5 And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 5 Then
                    History_Module_Table.dtLeft_Form_Select = 5
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Alt+6 needs a requested count of 6 or more.
            Case e.KeyCode = Keys.D6 And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 6 Then
                    History_Module_Table.dtLeft_Form_Select = 6
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Alt+7 needs a requested count of 7 or more.
            Case e.KeyCode = Keys.D7 And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 7 Then
                    History_Module_Table.dtLeft_Form_Select = 7
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Alt+8 needs a requested count of 8 or more.
            Case e.KeyCode = Keys.D8 And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 8 Then
                    History_Module_Table.dtLeft_Form_Select = 8
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Alt+9 needs a requested count of 9 or more.
            Case e.KeyCode = Keys.D9 And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 9 Then
                    History_Module_Table.dtLeft_Form_Select = 9
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            Case e.KeyCode = Keys.D9 And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 9 Then
                    History_Module_Table.dtLeft_Form_Select = 9
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Letter shortcuts start here. Alt+A stands for entry 10 and needs a requested count
            ' of at least 10, matching the "(Alt+A)" label on button 10.
            Case e.KeyCode = Keys.A And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 10 Then
                    History_Module_Table.dtLeft_Form_Select = 10
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Alt+B stands for entry 11.
            Case e.KeyCode = Keys.B And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 11 Then
                    History_Module_Table.dtLeft_Form_Select = 11
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Alt+C stands for entry 12.
            Case e.KeyCode = Keys.C And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 12 Then
                    History_Module_Table.dtLeft_Form_Select = 12
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Alt+D stands for entry 13.
            Case e.KeyCode = Keys.D And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 13 Then
                    History_Module_Table.dtLeft_Form_Select = 13
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Alt+E stands for entry 14.
            Case e.KeyCode = Keys.E And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 14 Then
                    History_Module_Table.dtLeft_Form_Select = 14
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
            ' Alt+F stands for entry 15, the highest entry. It needs all fifteen to be requested.
            Case e.KeyCode = Keys.F And e.Alt
                If History_Module_Table.dtLeft_Form_Entry >= 15 Then
                    History_Module_Table.dtLeft_Form_Select = 15
                    Me.Close()
                    Me.Dispose()
                Else

                    History_Module_Table.dtLeft_Form_Select = 0
                    Me.Close()
                    Me.Dispose()

                End If
        End Select

    End Sub

    ''' <summary>
    ''' The countdown pauses while the pointer is over the form, so a user reading the menu is not
    ''' cut off.
    ''' </summary>
    Private Sub History_Left_Menu_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        '   終了タイマー停止
        History_Left_Menu_Close_Timer.Enabled = False

    End Sub

    ''' <summary>
    ''' The timer is restarted rather than resumed: turning it off and on starts a new full
    ''' countdown. In WinForms, moving the pointer from the form's background onto a child button
    ''' also raises this event on the form.
    ''' </summary>
    Private Sub History_Left_Menu_Form_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        '   終了タイマー再開
        History_Left_Menu_Close_Timer.Enabled = False
        ' After the first leave, the countdown is a fixed five seconds instead of the option-based
        ' interval set in Load.
        History_Left_Menu_Close_Timer.Interval = 5000
        History_Left_Menu_Close_Timer.Enabled = True

        ' TopMost is set again so the menu stays in front once the pointer has moved away.
        Me.TopMost = True

    End Sub

    ''' <summary>
    ''' Clicking the title dismisses the menu with no choice, the same result as clicking the form's
    ''' background.
    ''' </summary>
    Private Sub History_Left_Title_Button_Click(sender As Object, e As EventArgs) Handles History_Left_Title_Button.Click
        '   タイトル選択
        History_Left_Menu_Close_Timer.Enabled = False

        History_Module_Table.dtLeft_Form_Select = 0
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' The title button has no highlight of its own. Entering it only clears the highlight from the
    ''' buttons and restarts the countdown.
    ''' </summary>
    Private Sub History_Left_Title_Button_Enter(sender As Object, e As EventArgs) Handles History_Left_Title_Button.Enter

        History_Menu_Tab_Oder_Check()

    End Sub

    ''' <summary>
    ''' The button Enter handlers follow one pattern: reset all buttons, then paint the one gaining
    ''' focus. This leaves at most one button black, whether focus came from Tab or from a click.
    ''' </summary>
    Private Sub History_Menu_Button_001_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_001.Enter

        History_Menu_Tab_Oder_Check()

        ' Black marks the focused entry. It stays until the next History_Menu_Tab_Oder_Check call
        ' repaints every button with the base color.
        History_Menu_Button_001.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_002_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_002.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 2.
        History_Menu_Button_002.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_003_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_003.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 3.
        History_Menu_Button_003.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_004_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_004.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 4.
        History_Menu_Button_004.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_005_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_005.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 5.
        History_Menu_Button_005.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_006_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_006.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 6.
        History_Menu_Button_006.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_007_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_007.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 7.
        History_Menu_Button_007.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_008_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_008.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 8.
        History_Menu_Button_008.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_009_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_009.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 9.
        History_Menu_Button_009.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_010_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_010.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 10.
        History_Menu_Button_010.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_011_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_011.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 11.
        History_Menu_Button_011.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_012_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_012.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 12.
        History_Menu_Button_012.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_013_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_013.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 13.
        History_Menu_Button_013.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_014_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_014.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 14.
        History_Menu_Button_014.BackColor = System.Drawing.Color.Black

    End Sub

    Private Sub History_Menu_Button_015_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_015.Enter

        History_Menu_Tab_Oder_Check()

        ' Highlight for button 15.
        History_Menu_Button_015.BackColor = System.Drawing.Color.Black

    End Sub

    ''' <summary>
    ''' Runs on every focus change within the menu. It clears any black highlight and restarts a
    ''' five-second countdown, so each Tab press keeps the menu open five more seconds. If focus
    ''' lands on the title or a button as the form first appears, this also replaces the interval
    ''' set in Load with five seconds.
    ''' </summary>
    Private Sub History_Menu_Tab_Oder_Check()

        ' All fifteen buttons are repainted, not only the last highlighted one, so no record of
        ' the previous focus is needed.
        History_Menu_Button_001.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_002.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_003.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_004.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_005.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_006.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_007.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_008.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_009.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_010.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_011.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_012.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_013.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_014.BackColor = dtOption_Color_Menu_Button
        History_Menu_Button_015.BackColor = dtOption_Color_Menu_Button

        '   終了タイマー再開
        History_Left_Menu_Close_Timer.Enabled = False
        ' Turning the timer off and on restarts the countdown from zero, with the same fixed five
        ' seconds used on mouse leave.
        History_Left_Menu_Close_Timer.Interval = 5000
        History_Left_Menu_Close_Timer.Enabled = True

    End Sub

End Class
