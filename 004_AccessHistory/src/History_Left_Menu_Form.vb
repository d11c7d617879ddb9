''' <summary>
''' Shows a borderless pop-up menu of up to fifteen entries whose captions, title, position and
''' entry count come from shared dt-prefixed variables, and reports the user's choice back through
''' dtLeft_Form_Select. Load colours the controls, sizes and positions the form, then stacks the
''' used buttons under the title and parks the unused ones outside the form before starting the
''' auto-close timer. A button click, an Alt shortcut, a click on the form or title, or a timer tick
''' each sets dtLeft_Form_Select (0 for no choice, otherwise 1 to 15) and closes the form. Mouse
''' movement and tab focus stop or restart the timer, and focus highlighting paints the focused
''' button black after resetting all the others.
''' </summary>
Public Class History_Left_Menu_Form
    ''' <summary>
    ''' Builds the whole menu from the shared request variables, which the caller must fill before
    ''' showing the form: dtLeft_Form_Req_Top and dtLeft_Form_Req_Left for position,
    ''' dtLeft_Form_Menu for the title (index 0) and captions (from index 1),
    ''' dtLeft_Form_Req_Menu_Entry for how many captions are used, and dtLeft_Form_Proc_Mode for the
    ''' width. It writes dtLeft_Form_Width, dtLeft_Form_Height and dtLeft_Form_Entry back to shared
    ''' state, and the Alt-key handler reads dtLeft_Form_Entry later.
    ''' </summary>
    Private Sub Friend_Left_Menu_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '   ==================
        '   初期処理　指示部分
        '   ==================

        '   フォームの初期色を設定する。
        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font

        '   タイトルパネルの初期色を設定する
        History_Left_Title_Button.BackColor = dtOption_Color_Form_Color
        History_Left_Title_Button.ForeColor = dtOption_Color_Form_Font

        '   色の設定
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

        ' Every button's text gets the same menu font colour here; the focus highlight in the
        ' Enter handlers changes only BackColor, so this ForeColor stays in effect for the life of
        ' the form.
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

        ' Every button starts as a tab stop. The layout loop below switches TabStop off for each
        ' entry past the requested count, so Tab only visits the entries the user can see.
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


        '   フォームの幅を設定する。
        If dtLeft_Form_Proc_Mode = "L"c Then
            ' Mode "L" asks for a wider menu of 360 instead of 300. It applies to this one opening
            ' only, because the mode is set back to "N" straight away, so a caller that wants the
            ' wide form again must set "L" again before the next Load.
            Me.Width = 360
            dtLeft_Form_Proc_Mode = "N"c
        Else
            Me.Width = 300
        End If

        ' Only the horizontal position is corrected below; the requested Top is used as given,
        ' even if the menu then runs past the bottom of the screen.
        Me.Top = dtLeft_Form_Req_Top

        ' The right edge is worked out as requested Left plus the width just chosen. If that edge
        ' would go past dcWindows_Max_Width, the form is pulled left by exactly the overshoot.
        Dim l_T_Left As Integer = dtLeft_Form_Req_Left
        Dim l_W_Width As Integer = l_T_Left + Me.Width

        ' Example with a requested left of 1700, width 300 and a maximum of 1920: the edge is
        ' 2000, which is 80 too far, so Left becomes 1620 and the right edge sits exactly on 1920.
        If l_W_Width > dcWindows_Max_Width Then
            l_T_Left = dtLeft_Form_Req_Left - (l_W_Width - dcWindows_Max_Width)
        Else
            l_T_Left = l_T_Left
        End If
        Me.Left = l_T_Left
        ' The loop needs this width to park unused buttons at width + 10, fully outside the
        ' visible client area. It must therefore be stored before the loop runs.
        dtLeft_Form_Width = Me.Width

        ' An empty title slot falls back to the fixed caption. The slot is cleared afterwards, so
        ' a caller that does not set a title again before the next opening gets the default
        ' instead of the previous one.
        If dtLeft_Form_Menu(0) = "" Then
            History_Left_Title_Button.Text = "Access History"
        Else
            History_Left_Title_Button.Text = dtLeft_Form_Menu(0)
        End If
        dtLeft_Form_Menu(0) = ""

        ' Starting at 0 means any close path that does not set a choice, for example disposal from
        ' outside, reports "nothing chosen" instead of a value left over from an earlier opening.
        dtLeft_Form_Select = 0

        ' The running height starts at the bottom of the title area, measured with the title
        ' panel's height. The loop then adds only the heights of the buttons that are actually
        ' shown.
        dtLeft_Form_Height = History_Left_Title_Button.Top + Friend_Left_Title_Panel.Height

        ' The loop counter is the shared dtLeft_Form_Entry. After the loop it is set to the
        ' requested entry count, which the Alt-key checks in KeyDown compare against. The cases must
        ' stay in ascending order, because each button's Top is taken from the button before it.
        For dtLeft_Form_Entry = 1 To dtLeft_Form_Max_Entry
            Select Case dtLeft_Form_Entry
                Case 1
                    ' An entry number above the requested count hides its button by moving it just
                    ' right of the form's width and removing it from the tab order. Its Top is
                    ' still chained, so the stacking arithmetic for later buttons stays consistent
                    ' whether or not this one is visible.
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_001.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_001.Top = History_Left_Title_Button.Top + Friend_Left_Title_Panel.Height
                        History_Menu_Button_001.TabStop = False
                    Else
                        ' The caption is the entry text with its keyboard shortcut appended. The
                        ' shortcut shown here must match the key that KeyDown tests for the same
                        ' entry number.
                        History_Menu_Button_001.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+1)"
                        History_Menu_Button_001.Left = 1
                        History_Menu_Button_001.Top = History_Left_Title_Button.Top + Friend_Left_Title_Panel.Height
                        ' Only visible buttons add to the form height. Example: with the title
                        ' bottom at 40 and three 30-high buttons, the running height becomes 130.
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_001.Height
                    End If

                Case 2
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_002.Left = dtLeft_Form_Width + 10
                        ' Each button is placed directly under the previous one, at the previous
                        ' Top plus its Height, so button 2 needs button 1 already positioned in
                        ' this same pass.
                        History_Menu_Button_002.Top = History_Menu_Button_001.Top + History_Menu_Button_001.Height
                        History_Menu_Button_002.TabStop = False
                    Else
                        History_Menu_Button_002.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+2)"
                        History_Menu_Button_002.Left = 1
                        History_Menu_Button_002.Top = History_Menu_Button_001.Top + History_Menu_Button_001.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_002.Height
                    End If
                Case 3
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_003.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_003.Top = History_Menu_Button_002.Top + History_Menu_Button_002.Height
                        History_Menu_Button_003.TabStop = False
                    Else
                        History_Menu_Button_003.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+3)"
                        History_Menu_Button_003.Left = 1
                        History_Menu_Button_003.Top = History_Menu_Button_002.Top + History_Menu_Button_002.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_003.Height
                    End If
                Case 4
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_004.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_004.Top = History_Menu_Button_003.Top + History_Menu_Button_003.Height
                        History_Menu_Button_004.TabStop = False
                    Else
                        History_Menu_Button_004.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+4)"
                        History_Menu_Button_004.Left = 1
                        History_Menu_Button_004.Top = History_Menu_Button_003.Top + History_Menu_Button_003.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_004.Height
                    End If
                Case 5
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_005.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_005.Top = History_Menu_Button_004.Top + History_Menu_Button_004.Height
                        History_Menu_Button_005.TabStop = False
                    Else
                        History_Menu_Button_005.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+5)"
                        History_Menu_Button_005.Left = 1
                        History_Menu_Button_005.Top = History_Menu_Button_004.Top + History_Menu_Button_004.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_005.Height
                    End If
                Case 6
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_006.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_006.Top = History_Menu_Button_005.Top + History_Menu_Button_005.Height
                        History_Menu_Button_006.TabStop = False
                    Else
                        History_Menu_Button_006.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+6)"
                        History_Menu_Button_006.Left = 1
                        History_Menu_Button_006.Top = History_Menu_Button_005.Top + History_Menu_Button_005.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_006.Height
                    End If
                Case 7
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_007.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_007.Top = History_Menu_Button_006.Top + History_Menu_Button_006.Height
                        History_Menu_Button_007.TabStop = False
                    Else
                        History_Menu_Button_007.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+7)"
                        History_Menu_Button_007.Left = 1
                        History_Menu_Button_007.Top = History_Menu_Button_006.Top + History_Menu_Button_006.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_007.Height
                    End If
                Case 8
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_008.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_008.Top = History_Menu_Button_007.Top + History_Menu_Button_007.Height
                        History_Menu_Button_008.TabStop = False
                    Else
                        History_Menu_Button_008.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+8)"
                        History_Menu_Button_008.Left = 1
                        History_Menu_Button_008.Top = History_Menu_Button_007.Top + History_Menu_Button_007.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_008.Height
                    End If
                Case 9
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_009.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_009.Top = History_Menu_Button_008.Top + History_Menu_Button_008.Height
                        History_Menu_Button_009.TabStop = False
                    Else
                        History_Menu_Button_009.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+9)"
                        History_Menu_Button_009.Left = 1
                        History_Menu_Button_009.Top = History_Menu_Button_008.Top + History_Menu_Button_008.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_009.Height
                    End If
                Case 10
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_010.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_010.Top = History_Menu_Button_009.Top + History_Menu_Button_009.Height
                        History_Menu_Button_010.TabStop = False
                    Else
                        ' From entry 10 onward the shortcut switches from digits to letters: A for
                        ' 10, B for 11, up to F for 15. This is the same mapping KeyDown uses.
                        History_Menu_Button_010.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+A)"
                        History_Menu_Button_010.Left = 1
                        History_Menu_Button_010.Top = History_Menu_Button_009.Top + History_Menu_Button_009.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_010.Height
                    End If

                Case 11
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_011.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_011.Top = History_Menu_Button_010.Top + History_Menu_Button_010.Height
                        History_Menu_Button_011.TabStop = False
                    Else
                        History_Menu_Button_011.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+B)"
                        History_Menu_Button_011.Left = 1
                        History_Menu_Button_011.Top = History_Menu_Button_010.Top + History_Menu_Button_010.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_011.Height
                    End If

                Case 12
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_012.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_012.Top = History_Menu_Button_011.Top + History_Menu_Button_011.Height
                        History_Menu_Button_012.TabStop = False
                    Else
                        History_Menu_Button_012.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+C)"
                        History_Menu_Button_012.Left = 1
                        History_Menu_Button_012.Top = History_Menu_Button_011.Top + History_Menu_Button_011.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_012.Height
                    End If

                Case 13
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_013.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_013.Top = History_Menu_Button_012.Top + History_Menu_Button_012.Height
                        History_Menu_Button_013.TabStop = False
                    Else
                        History_Menu_Button_013.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+D)"
                        History_Menu_Button_013.Left = 1
                        History_Menu_Button_013.Top = History_Menu_Button_012.Top + History_Menu_Button_012.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_013.Height
                    End If

                Case 14
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_014.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_014.Top = History_Menu_Button_013.Top + History_Menu_Button_013.Height
                        History_Menu_Button_014.TabStop = False
                    Else
                        History_Menu_Button_014.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+E)"
                        History_Menu_Button_014.Left = 1
                        History_Menu_Button_014.Top = History_Menu_Button_013.Top + History_Menu_Button_013.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_014.Height
                    End If

                ' The last case also handles entry 15. If dtLeft_Form_Max_Entry is above 15, the
                ' extra loop passes match no case and change nothing. If it is below 15, the
                ' higher buttons keep their designer text and position.
                Case 15
                    If dtLeft_Form_Entry > dtLeft_Form_Req_Menu_Entry Then
                        History_Menu_Button_015.Left = dtLeft_Form_Width + 10
                        History_Menu_Button_015.Top = History_Menu_Button_014.Top + History_Menu_Button_014.Height
                        History_Menu_Button_015.TabStop = False
                    Else
                        History_Menu_Button_015.Text = dtLeft_Form_Menu(dtLeft_Form_Entry) + "(Alt+F)"
                        History_Menu_Button_015.Left = 1
                        History_Menu_Button_015.Top = History_Menu_Button_014.Top + History_Menu_Button_014.Height
                        dtLeft_Form_Height = dtLeft_Form_Height + History_Menu_Button_015.Height
                    End If


            End Select

        Next
        dtLeft_Form_Entry = dtLeft_Form_Req_Menu_Entry

        ' The 2 extra pixels give the form a small margin below the last shown button. Continuing
        ' the example of 130, the form becomes 132 high.
        Me.Height = dtLeft_Form_Height + 2

        ' dtOption_Select_39 is read as seconds and multiplied to get the timer's millisecond
        ' interval. It must be at least 1, because Timer.Interval rejects values below 1. This
        ' configured delay applies only until the first mouse leave or tab focus, which both
        ' switch the timer to a fixed 5000.
        History_Left_Menu_Close_Timer.Interval = dtOption_Select_39 * 1000
        History_Left_Menu_Close_Timer.Enabled = True

        ' The form is made topmost so the pop-up stays above other windows while it waits for a
        ' choice or for the timer.
        Me.TopMost = True
    End Sub
    ''' <summary>
    ''' Each button click turns the timer off first, so no Tick can run against a closing form, then
    ''' stores the button's entry number as the choice and closes. Only visible buttons can be
    ''' clicked, because hidden ones sit outside the client area.
    ''' </summary>
    Private Sub Friend_Menu_Button_001_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_001.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 1
        Me.Close()
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Entry 2 follows the same pattern: timer off, choice stored as 2, form closed.
    ''' </summary>
    Private Sub Friend_Menu_Button_002_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_002.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 2
        Me.Close()

    End Sub
    Private Sub Friend_Menu_Button_003_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_003.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 3
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Friend_Menu_Button_004_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_004.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 4
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Friend_Menu_Button_005_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_005.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 5
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Friend_Menu_Button_006_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_006.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 6
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Friend_Menu_Button_007_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_007.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 7
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Friend_Menu_Button_008_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_008.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 8
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Friend_Menu_Button_009_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_009.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 9
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Friend_Menu_Button_010_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_010.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 10
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Friend_Menu_Button_011_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_011.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 11
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Friend_Menu_Button_012_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_012.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 12
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Friend_Menu_Button_013_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_013.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 13
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Friend_Menu_Button_014_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_014.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 14
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub Friend_Menu_Button_015_Click(sender As Object, e As EventArgs) Handles History_Menu_Button_015.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 15
        Me.Close()
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' A click on the bare form background dismisses the menu with choice 0, the same result as the
    ''' timer running out.
    ''' </summary>
    Private Sub Friend_Left_Menu_Form_Click(sender As Object, e As EventArgs) Handles Me.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 0
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' The timer is disabled before closing so the Tick cannot repeat while the form is being
    ''' closed and disposed. Choice 0 tells the caller the menu timed out without a selection.
    ''' </summary>
    Private Sub Friend_Left_Menu_Close_Timer_Tick(sender As Object, e As EventArgs) Handles History_Left_Menu_Close_Timer.Tick
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 0
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Alt plus 1 to 9 selects entries 1 to 9, and Alt plus A to F selects entries 10 to 15. Any
    ''' listed shortcut closes the form. If its number is above the entry count kept in
    ''' dtLeft_Form_Entry by Load, the result is 0 rather than that entry. Keys not in this list are
    ''' ignored and leave the form open.
    ''' </summary>
    Private Sub Friend_Left_Menu_Form_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.D1 And e.Alt = True Then
            ' Example: with three entries shown, Alt+2 gives choice 2, but Alt+5 finds 5 greater
            ' than 3 and closes with choice 0. Unlike the click handlers, this path does not stop
            ' the timer before closing.
            If dtLeft_Form_Entry >= 1 Then
                dtLeft_Form_Select = 1
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()

            End If
        ElseIf e.KeyCode = Keys.D2 And e.Alt = True Then
            If dtLeft_Form_Entry >= 2 Then
                dtLeft_Form_Select = 2
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D3 And e.Alt = True Then
            If dtLeft_Form_Entry >= 3 Then
                dtLeft_Form_Select = 3
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D4 And e.Alt = True Then
            If dtLeft_Form_Entry >= 4 Then
                dtLeft_Form_Select = 4
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D5 And e.Alt = True Then
            If dtLeft_Form_Entry >= 5 Then
                dtLeft_Form_Select = 5
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D6 And e.Alt = True Then
            If dtLeft_Form_Entry >= 6 Then
                dtLeft_Form_Select = 6
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D7 And e.Alt = True Then
            If dtLeft_Form_Entry >= 7 Then
                dtLeft_Form_Select = 7
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D8 And e.Alt = True Then
            If dtLeft_Form_Entry >= 8 Then
                dtLeft_Form_Select = 8
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D9 And e.Alt = True Then
            If dtLeft_Form_Entry >= 9 Then
                dtLeft_Form_Select = 9
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If

        ElseIf e.KeyCode = Keys.A And e.Alt = True Then
            ' The letter shortcuts map to the numbers 10 to 15 with the same bounds check as the
            ' digits, so Alt+A only selects when at least ten entries are shown.
            If dtLeft_Form_Entry >= 10 Then
                dtLeft_Form_Select = 10
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.B And e.Alt = True Then
            If dtLeft_Form_Entry >= 11 Then
                dtLeft_Form_Select = 11
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If

        ElseIf e.KeyCode = Keys.C And e.Alt = True Then
            If dtLeft_Form_Entry >= 12 Then
                dtLeft_Form_Select = 12
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.D And e.Alt = True Then
            If dtLeft_Form_Entry >= 13 Then
                dtLeft_Form_Select = 13
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If

        ElseIf e.KeyCode = Keys.E And e.Alt = True Then
            If dtLeft_Form_Entry >= 14 Then
                dtLeft_Form_Select = 14
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If
        ElseIf e.KeyCode = Keys.F And e.Alt = True Then
            If dtLeft_Form_Entry >= 15 Then
                dtLeft_Form_Select = 15
                Me.Close()
                Me.Dispose()
            Else
                dtLeft_Form_Select = 0
                Me.Close()
                Me.Dispose()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Stopping the timer while the pointer is over the form keeps the menu open for as long as the
    ''' user hovers.
    ''' </summary>
    Private Sub Friend_Left_Menu_Form_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        '   マウスカーソルが入ってきたらタイマーを無効にする
        History_Left_Menu_Close_Timer.Enabled = False
    End Sub
    ''' <summary>
    ''' Leaving the form restarts the countdown at a fixed 5000 ms, not the configured option delay.
    ''' Disabling first and then enabling after the new Interval makes the five seconds count from
    ''' the moment of leaving. TopMost is set again so the menu stays in front while it waits.
    ''' </summary>
    Private Sub Friend_Left_Menu_Form_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        '   マウスカーソルが外れたらタイマーを有効にする
        History_Left_Menu_Close_Timer.Enabled = False
        History_Left_Menu_Close_Timer.Interval = 5000
        History_Left_Menu_Close_Timer.Enabled = True
        Me.TopMost = True
    End Sub
    ''' <summary>
    ''' Clicking the title dismisses the menu without a choice, exactly like a click on the form
    ''' background.
    ''' </summary>
    Private Sub Friend_Left_Title_Button_Click(sender As Object, e As EventArgs) Handles History_Left_Title_Button.Click
        History_Left_Menu_Close_Timer.Enabled = False
        dtLeft_Form_Select = 0
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub History_Left_Title_Button_Enter(sender As Object, e As EventArgs) Handles History_Left_Title_Button.Enter
    End Sub
    ''' <summary>
    ''' Tab focus moves the highlight. The helper first restores the normal colour on all fifteen
    ''' buttons and restarts the 5000 ms countdown, then this button alone turns black. The call
    ''' must come before the colour line or the helper would overwrite the highlight.
    ''' </summary>
    Private Sub History_Menu_Button_001_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_001.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_001.BackColor = Color.Black
    End Sub
    ''' <summary>
    ''' Same highlight sequence for entry 2: reset all the buttons, then paint this one black.
    ''' </summary>
    Private Sub History_Menu_Button_002_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_002.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_002.BackColor = Color.Black
    End Sub
    Private Sub History_Menu_Button_003_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_003.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_003.BackColor = Color.Black
    End Sub
    Private Sub History_Menu_Button_004_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_004.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_004.BackColor = Color.Black
    End Sub
    Private Sub History_Menu_Button_005_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_005.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_005.BackColor = Color.Black
    End Sub
    Private Sub History_Menu_Button_006_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_006.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_006.BackColor = Color.Black
    End Sub
    Private Sub History_Menu_Button_007_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_007.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_007.BackColor = Color.Black
    End Sub
    Private Sub History_Menu_Button_008_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_008.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_008.BackColor = Color.Black
    End Sub
    Private Sub History_Menu_Button_009_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_009.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_009.BackColor = Color.Black
    End Sub
    Private Sub History_Menu_Button_010_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_010.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_010.BackColor = Color.Black
    End Sub
    Private Sub History_Menu_Button_011_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_011.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_011.BackColor = Color.Black
    End Sub
    Private Sub History_Menu_Button_012_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_012.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_012.BackColor = Color.Black
    End Sub
    Private Sub History_Menu_Button_013_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_013.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_013.BackColor = Color.Black
    End Sub
    Private Sub History_Menu_Button_014_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_014.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_014.BackColor = Color.Black
    End Sub
    ''' <summary>
    ''' Same highlight sequence for entry 15. Since this button starts with TabStop off, it normally
    ''' gets focus only by other means than the Tab key.
    ''' </summary>
    Private Sub History_Menu_Button_015_Enter(sender As Object, e As EventArgs) Handles History_Menu_Button_015.Enter
        '   タブ指示でのエンタしたボタンの色を返す
        History_Menu_Tab_Oder_Check()
        History_Menu_Button_015.BackColor = Color.Black
    End Sub




    ''' <summary>
    ''' Shared by every button's Enter handler. It resets all fifteen back colours, including hidden
    ''' buttons, so exactly one black highlight remains after the caller paints its own button. It
    ''' also treats each focus change as user activity by restarting the close timer.
    ''' </summary>
    Private Sub History_Menu_Tab_Oder_Check()
        '   タブ指示の動作をするときにボタンの色を本来に戻す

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

        ' Disabling, setting the Interval and re-enabling restarts the five-second countdown from
        ' now. This replaces whatever delay was running before, including the configured one from
        ' Load.
        History_Left_Menu_Close_Timer.Enabled = False
        History_Left_Menu_Close_Timer.Interval = 5000
        History_Left_Menu_Close_Timer.Enabled = True

    End Sub

End Class
