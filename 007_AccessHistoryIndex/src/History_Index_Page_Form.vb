''' <summary>
''' Shows a pop-up list of up to fifteen history pages around the caller's page and lets the user
''' pick the page to return to. Load reads the caller's page, position and mode from shared dtPage_
''' variables, preselects the neighbouring page above or below, and slides a fifteen-page window in
''' steps of five until both pages are in view. History_Page_Button_Mode paints that window onto
''' fifteen header/name button pairs and records each slot's page in dtPage_Form_Button_Entry, which
''' the click and focus handlers read. Wheel, Alt-key and page-button events move
''' dtPage_Return_Page_Entry and the window, then rebuild the list, the page-button states and the
''' message in that order; focusing a header button sets the return page directly. Confirming,
''' cancelling or clicking an entry copies the chosen page's start, end and use values (on cancel,
''' the caller's page's) into dtPage_Return_Index_ variables, then closes and disposes the form.
''' </summary>
Public Class History_Index_Page_Form

    ''' <summary>
    ''' Top-left corner of the form, captured at the end of Load once Top and Left have been set
    ''' from the caller's position.
    ''' </summary>
    Private ptPonit_Start As System.Drawing.Point
    ''' <summary>
    ''' Derived in Load as the form's left plus the message button's width minus 10, and the form's
    ''' top plus 10. For example, with the form at (100, 200) and a 300-pixel-wide message button,
    ''' this gives (390, 210).
    ''' </summary>
    Private ptPonit_Mouse As System.Drawing.Point
    Private ptPonit_X As Integer
    Private ptPonit_Y As Integer

    ''' <summary>
    ''' Runs the setup in a fixed order. The page range check comes before any dtPage_Proc lookup.
    ''' dtPage_Form_Page_Last_Entry is set before the mode initialisers and the list builder read
    ''' it. The window those initialisers choose feeds History_Page_Button_Mode, and the slot table
    ''' that builder fills is what the page-button and message updates read. The form is placed and
    ''' made topmost only after the list has been drawn.
    ''' </summary>
    Private Sub History_Index_Page_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '=========================================================================
        '   ポップアップメニューの位置を移動
        '=========================================================================
        dtPage_Form_Top = dtPage_Form_Call_Top
        ' The requested position is held in the form's own position values and applied to Top and
        ' Left near the end of Load, after the list has been built.
        dtPage_Form_Left = dtPage_Form_Call_Left

        '=========================================================================
        '   ポップアップメニューのコントロール・カラー設定
        '=========================================================================
        History_Page_Color_Make()
        '=========================================================================
        '   履歴ページ設定
        '=========================================================================
        dtPage_Return_Page_Entry = dtPage_Form_Call_Page_Entry              '       リターンページを表示中のページに初期設定

        ' The calling page must lie between 1 and dtPage_Proc_Use_Entry. Any other value goes to
        ' History_Page_Msg_Button.PerformClick, whose Click handler stores the return range and
        ' closes and disposes the form. Load exits after this call.
        If dtPage_Form_Call_Page_Entry > 0 And dtPage_Form_Call_Page_Entry <= dtPage_Proc_Use_Entry Then
        Else
            History_Page_Msg_Button.PerformClick()
            Exit Sub
        End If

        ' Copied from the caller's page table before the mode initialisers run;
        ' dtPage_Form_Page_Last_Entry is the highest page that window sliding, selection and the
        ' page buttons may reach.
        dtPage_Form_Page_Last_Entry = dtPage_Proc_Use_Entry
        dtPage_Form_Page_Max_Entry = dtPage_Proc_Max_Entry

        ' Mode U preselects the page above the caller's and mode D the page below; any other mode
        ' code is treated as D. Each initialiser also sets dtPage_Form_Page_Start_Entry and
        ' dtPage_Form_Page_Ended_Entry so that both pages fall inside the visible window.
        Select Case dtPage_Form_Call_Mode
            Case "D"
                History_Page_Down_Mode_Initilaize()

            Case "U"
                History_Page_UP_Mode_Initilaize()

            Case Else
                History_Page_Down_Mode_Initilaize()
        End Select

        '=========================================================================
        '   リターン時の索引ページ（TOP）を設定
        '=========================================================================
        dtPage_Return_Index_Start_Entry = dtPage_Proc(dtPage_Return_Page_Entry - 1).History_Start_Entry
        ' Page numbers are 1-based, so page n is read from dtPage_Proc(n - 1). The start, end and
        ' use values of the preselected return page are stored here, and each closing handler
        ' below recomputes them in the same way for whatever page is chosen by then.
        dtPage_Return_Index_Ended_Entry = dtPage_Proc(dtPage_Return_Page_Entry - 1).History_Ended_Entry
        dtPage_Return_Index_Make_Entry = dtPage_Proc(dtPage_Return_Page_Entry - 1).History_Use_Entry

        ' The list must be built before the page-button update, because that update reads the
        ' first and last entries of dtPage_Form_Button_Entry, which the list builder fills.
        History_Page_Button_Mode()                                          '       選択一覧ボタン生成
        History_Menu_up_down_Button_Mode()                                  '       前ページ・次ページボタンの使用可能設定
        History_Menu_Page_Message_Mode()

        Me.Top = dtPage_Form_Top
        Me.Left = dtPage_Form_Left

        ptPonit_Start = New System.Drawing.Point(Me.Left, Me.Top)
        ptPonit_Mouse = New System.Drawing.Point(ptPonit_Start.X + History_Page_Msg_Button.Width - 10, ptPonit_Start.Y + 10)

        ' TopMost keeps the pop-up above other top-level windows while a page is being chosen.
        TopMost = True
    End Sub

    ''' <summary>
    ''' Applies the option colours: the form and its four control buttons take the form colour and
    ''' font colour, and the fifteen header/name pairs take the menu button colours. Load calls it
    ''' once, and the page-up and page-down handlers call it again before rebuilding, so the pair
    ''' background colours it sets are then replaced by History_Page_Button_Mode with the plain menu
    ''' colour or a highlight.
    ''' </summary>
    Private Sub History_Page_Color_Make()

        Me.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font

        History_Menu_Page_Cancel_Button.BackColor = dtOption_Color_Form_Color
        History_Menu_Page_Cancel_Button.ForeColor = dtOption_Color_Form_Font

        History_Page_Msg_Button.BackColor = dtOption_Color_Form_Color
        History_Page_Msg_Button.ForeColor = dtOption_Color_Form_Font

        History_Page_UP_Plas_Button.BackColor = dtOption_Color_Form_Color
        History_Page_UP_Plas_Button.ForeColor = dtOption_Color_Form_Font

        History_Page_DOUN_Plas_Button.BackColor = dtOption_Color_Form_Color
        History_Page_DOUN_Plas_Button.ForeColor = dtOption_Color_Form_Font

        ' Only the fore colour set for the pairs here survives a rebuild; History_Page_Button_Mode
        ' overwrites their back colour.
        History_Page_HDR_Button_001.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_001.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_001.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_001.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_002.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_002.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_002.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_002.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_003.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_003.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_003.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_003.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_004.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_004.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_004.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_004.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_005.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_005.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_005.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_005.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_006.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_006.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_006.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_006.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_007.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_007.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_007.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_007.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_008.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_008.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_008.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_008.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_009.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_009.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_009.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_009.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_010.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_010.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_010.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_010.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_011.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_011.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_011.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_011.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_012.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_012.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_012.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_012.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_013.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_013.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_013.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_013.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_014.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_014.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_014.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_014.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_HDR_Button_015.BackColor = dtOption_Color_Menu_Button
        History_Page_HDR_Button_015.ForeColor = dtOption_Color_Menu_Button_Font

        History_Page_Name_Button_015.BackColor = dtOption_Color_Menu_Button
        History_Page_Name_Button_015.ForeColor = dtOption_Color_Menu_Button_Font

    End Sub

    ''' <summary>
    ''' Preselects the page one above the caller's page, or the caller's own page when it is page 1,
    ''' and picks the first fifteen-page window, starting at page 1 and moving in steps of five,
    ''' that holds both pages. It relies on Load's check that the caller's page lies between 1 and
    ''' dtPage_Form_Page_Last_Entry; with that in place a matching window always exists, since the
    ''' two pages differ by at most one and successive windows overlap by ten pages.
    ''' </summary>
    Private Sub History_Page_UP_Mode_Initilaize()

        ' conUp only seeds intMode, which nothing in the loop changes, so the loop ends only
        ' through Exit Do.
        Const conUp As Integer = 0
        Const conDown As Integer = 1

        '-------------------------------------------------------------------------
        '   リターンページIDを設定
        '-------------------------------------------------------------------------
        If dtPage_Form_Call_Page_Entry <= 1 Then
            ' Page 1 has no page above it, so the caller's own page is preselected.
            dtPage_Return_Page_Entry = dtPage_Form_Call_Page_Entry
        Else
            dtPage_Return_Page_Entry = dtPage_Form_Call_Page_Entry - 1
        End If

        '-------------------------------------------------------------------------
        '   表示用ページ範囲指定配列
        '-------------------------------------------------------------------------
        dtPage_Form_Page_Start_Entry = 1
        ' The window holds at most fifteen pages, 1 to 15 first, and is cut back to the last page
        ' when fewer exist; with 9 pages the first window is 1 to 9 and already holds both pages.
        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 15 - 1
        If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
            dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
        End If

        Dim intMode As Integer = conUp

        Do While intMode = conUp
            ' A window is accepted only when it contains both the preselected page and the
            ' caller's page; otherwise start and end both move forward by five. Example with 40
            ' pages and the caller on page 23 (return page 22): 1-15 fails, 6-20 fails, 11-25 is
            ' accepted.
            If dtPage_Form_Page_Start_Entry <= dtPage_Return_Page_Entry And
                dtPage_Form_Page_Ended_Entry >= dtPage_Return_Page_Entry And
                dtPage_Form_Page_Start_Entry <= dtPage_Form_Call_Page_Entry And
                dtPage_Form_Page_Ended_Entry >= dtPage_Form_Call_Page_Entry Then
                ' While sliding, the end is moved by five without capping, so it is cut back to
                ' the last page here. Example with 18 pages and the caller on page 18: 1-15 fails,
                ' 6-20 holds pages 17 and 18 and becomes 6-18.
                If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
                    dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
                End If
                Exit Do
            End If
            dtPage_Form_Page_Start_Entry = dtPage_Form_Page_Start_Entry + 5
            dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Ended_Entry + 5
        Loop

    End Sub

    ''' <summary>
    ''' Mirror of the up initialiser: preselects the page below the caller's, or the caller's own
    ''' page when it is already the last used page, then slides a fifteen-page window from page 1 in
    ''' steps of five until both pages are inside. The first window is capped against
    ''' dtPage_Proc_Use_Entry, which Load has just copied into dtPage_Form_Page_Last_Entry, so both
    ''' caps use the same bound.
    ''' </summary>
    Private Sub History_Page_Down_Mode_Initilaize()

        Const conUp As Integer = 0
        Const conDown As Integer = 1

        '-------------------------------------------------------------------------
        '   リターンページIDを設定
        '-------------------------------------------------------------------------
        If dtPage_Form_Call_Page_Entry < dtPage_Proc_Use_Entry Then
            ' Example: with 30 used pages, a caller on page 14 preselects 15 and the first window
            ' 1-15 already holds both; a caller on page 15 preselects 16, so the window moves on
            ' to 6-20.
            dtPage_Return_Page_Entry = dtPage_Form_Call_Page_Entry + 1
        Else
            ' The last used page has no page below it, so the caller's page is kept as the return
            ' page.
            dtPage_Return_Page_Entry = dtPage_Form_Call_Page_Entry
        End If

        '-------------------------------------------------------------------------
        '   表示用ページ範囲指定配列
        '-------------------------------------------------------------------------
        dtPage_Form_Page_Start_Entry = 1
        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 15 - 1
        If dtPage_Form_Page_Ended_Entry > dtPage_Proc_Use_Entry Then
            dtPage_Form_Page_Ended_Entry = dtPage_Proc_Use_Entry
        End If

        Dim intMode As Integer = conUp

        Do While intMode = conUp
            ' Same acceptance test as the up case with the two pages checked in the other order;
            ' windows keep their fifteen-page span while sliding because start and end move
            ' together.
            If dtPage_Form_Page_Start_Entry <= dtPage_Form_Call_Page_Entry And
                dtPage_Form_Page_Ended_Entry >= dtPage_Form_Call_Page_Entry And
                dtPage_Form_Page_Start_Entry <= dtPage_Return_Page_Entry And
                dtPage_Form_Page_Ended_Entry >= dtPage_Return_Page_Entry Then
                ' The sliding steps add five to the end without a check, so it is only capped once
                ' the loop stops.
                If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
                    dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
                End If
                Exit Do
            End If
            dtPage_Form_Page_Start_Entry = dtPage_Form_Page_Start_Entry + 5
            dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Ended_Entry + 5
        Loop

    End Sub

    ''' <summary>
    ''' Rebuilds the list from the current window. Every slot is first reset to an empty, disabled
    ''' entry outside the tab order; then pages dtPage_Form_Page_Start_Entry to
    ''' dtPage_Form_Page_Ended_Entry are written into slots 1 onward, with the caller's page and the
    ''' return page highlighted, and each filled slot records its page in dtPage_Form_Button_Entry.
    ''' The click handler, the header focus handlers and the page-button update all read that table,
    ''' so callers run this before them.
    ''' </summary>
    Private Sub History_Page_Button_Mode()

        Dim strEntry As String
        Dim strStart As String
        Dim strEnded As String
        '-------------------------------------------------------------------------
        '   使用していないボタンの設定
        '-------------------------------------------------------------------------
        History_Page_HDR_Button_001.Text = "  未使用"
        ' Slots beyond the window stay in this reset state: the header shows the unused caption,
        ' the name is blank, and both are disabled and out of the tab order, so they can neither
        ' be clicked nor focused.
        History_Page_Name_Button_001.Text = ""
        History_Page_HDR_Button_001.Enabled = False
        History_Page_Name_Button_001.Enabled = False
        History_Page_HDR_Button_001.TabStop = False
        History_Page_Name_Button_001.TabStop = False

        History_Page_HDR_Button_002.Text = "  未使用"
        History_Page_Name_Button_002.Text = ""
        History_Page_HDR_Button_002.Enabled = False
        History_Page_Name_Button_002.Enabled = False
        History_Page_HDR_Button_002.TabStop = False
        History_Page_Name_Button_002.TabStop = False

        History_Page_HDR_Button_003.Text = "  未使用"
        History_Page_Name_Button_003.Text = ""
        History_Page_HDR_Button_003.Enabled = False
        History_Page_Name_Button_003.Enabled = False
        History_Page_HDR_Button_003.TabStop = False
        History_Page_Name_Button_003.TabStop = False

        History_Page_HDR_Button_004.Text = "  未使用"
        History_Page_Name_Button_004.Text = ""
        History_Page_HDR_Button_004.Enabled = False
        History_Page_Name_Button_004.Enabled = False
        History_Page_HDR_Button_004.TabStop = False
        History_Page_Name_Button_004.TabStop = False

        History_Page_HDR_Button_005.Text = "  未使用"
        History_Page_Name_Button_005.Text = ""
        History_Page_HDR_Button_005.Enabled = False
        History_Page_Name_Button_005.Enabled = False
        History_Page_HDR_Button_005.TabStop = False
        History_Page_Name_Button_005.TabStop = False

        History_Page_HDR_Button_006.Text = "  未使用"
        History_Page_Name_Button_006.Text = ""
        History_Page_HDR_Button_006.Enabled = False
        History_Page_Name_Button_006.Enabled = False
        History_Page_HDR_Button_006.TabStop = False
        History_Page_Name_Button_006.TabStop = False

        History_Page_HDR_Button_007.Text = "  未使用"
        History_Page_Name_Button_007.Text = ""
        History_Page_HDR_Button_007.Enabled = False
        History_Page_Name_Button_007.Enabled = False
        History_Page_HDR_Button_007.TabStop = False
        History_Page_Name_Button_007.TabStop = False

        History_Page_HDR_Button_008.Text = "  未使用"
        History_Page_Name_Button_008.Text = ""
        History_Page_HDR_Button_008.Enabled = False
        History_Page_Name_Button_008.Enabled = False
        History_Page_HDR_Button_008.TabStop = False
        History_Page_Name_Button_008.TabStop = False

        History_Page_HDR_Button_009.Text = "  未使用"
        History_Page_Name_Button_009.Text = ""
        History_Page_HDR_Button_009.Enabled = False
        History_Page_Name_Button_009.Enabled = False
        History_Page_HDR_Button_009.TabStop = False
        History_Page_Name_Button_009.TabStop = False

        History_Page_HDR_Button_010.Text = "  未使用"
        History_Page_Name_Button_010.Text = ""
        History_Page_HDR_Button_010.Enabled = False
        History_Page_Name_Button_010.Enabled = False
        History_Page_HDR_Button_010.TabStop = False
        History_Page_Name_Button_010.TabStop = False

        History_Page_HDR_Button_011.Text = "  未使用"
        History_Page_Name_Button_011.Text = ""
        History_Page_HDR_Button_011.Enabled = False
        History_Page_Name_Button_011.Enabled = False
        History_Page_HDR_Button_011.TabStop = False
        History_Page_Name_Button_011.TabStop = False

        History_Page_HDR_Button_012.Text = "  未使用"
        History_Page_Name_Button_012.Text = ""
        History_Page_HDR_Button_012.Enabled = False
        History_Page_Name_Button_012.Enabled = False
        History_Page_HDR_Button_012.TabStop = False
        History_Page_Name_Button_012.TabStop = False

        History_Page_HDR_Button_013.Text = "  未使用"
        History_Page_Name_Button_013.Text = ""
        History_Page_HDR_Button_013.Enabled = False
        History_Page_Name_Button_013.Enabled = False
        History_Page_HDR_Button_013.TabStop = False
        History_Page_Name_Button_013.TabStop = False

        History_Page_HDR_Button_014.Text = "  未使用"
        History_Page_Name_Button_014.Text = ""
        History_Page_HDR_Button_014.Enabled = False
        History_Page_Name_Button_014.Enabled = False
        History_Page_HDR_Button_014.TabStop = False
        History_Page_Name_Button_014.TabStop = False

        History_Page_HDR_Button_015.Text = "  未使用"
        History_Page_Name_Button_015.Text = ""
        History_Page_HDR_Button_015.Enabled = False
        History_Page_Name_Button_015.Enabled = False
        History_Page_HDR_Button_015.TabStop = False
        History_Page_Name_Button_015.TabStop = False

        ' All pairs get the plain menu background before the highlights are applied. On any call
        ' after the first this colour is Black, because the fill loop below and
        ' History_Page_Entry_Color_Reset both leave it Black.
        History_Page_HDR_Button_001.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_001.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_002.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_002.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_003.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_003.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_004.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_004.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_005.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_005.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_006.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_006.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_007.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_007.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_008.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_008.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_009.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_009.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_010.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_010.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_011.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_011.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_012.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_012.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_013.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_013.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_014.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_014.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_015.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_015.BackColor = dtPage_Form_Button_Menu_Color
        '-------------------------------------------------------------------------
        '   履歴ページボタン生成
        '-------------------------------------------------------------------------
        For dtPage_Form_Page_Loop_Entry = 1 To dtPage_Form_Button_Max_Entry
            ' Every slot is first set to 999 so that slots left empty by a short window do not
            ' keep a stale page number; History_Menu_up_down_Button_Mode compares the last slot
            ' with the last page, so a short window leaves page-down disabled while there are
            ' fewer than 999 pages.
            dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = 999
        Next dtPage_Form_Page_Loop_Entry

        ' dtPage_Form_Page_Loop_Entry is reused here as the 1-based slot counter while the page
        ' number runs over the window, so slot k shows page Start + k - 1.
        dtPage_Form_Page_Loop_Entry = 1
        For dtPage_Form_Page_Proc_Entry = dtPage_Form_Page_Start_Entry To dtPage_Form_Page_Ended_Entry

            ' The entry number is shown with at least two digits and the start and end history
            ' numbers with thousands separators; for example 3, 1 and 1234 become 03, 1 and 1,234.
            strEntry = Format(dtPage_Proc(dtPage_Form_Page_Proc_Entry - 1).Entry, "00")
            strStart = Format(dtPage_Proc(dtPage_Form_Page_Proc_Entry - 1).History_Start_Entry, "#,##0")
            strEnded = Format(dtPage_Proc(dtPage_Form_Page_Proc_Entry - 1).History_Ended_Entry, "#,##0")
            ' Each part is left-padded with spaces and cut to a fixed width by Strings.Right: 4
            ' characters for the entry, 5 for the start, 6 for the end. With the values above the
            ' header reads "  03     1 - 1,234". A formatted value longer than its width keeps
            ' only its rightmost characters, so a start of 12,345 shows as 2,345.
            dtPage_Form_Button_HDR = Strings.Right("  " & strEntry, 4) & " " & Strings.Right("     " & strStart, 5) & " -" & Strings.Right("     " & strEnded, 6)
            ' N marks a plain entry and S a highlighted one; the mode, name and menu colour are
            ' set afresh for each page, and dtPage_Form_Button_Color is only read when this page
            ' has itself set mode S.
            dtPage_Form_Button_Mode = "N"
            dtPage_Form_Button_Name = dtPage_Proc(dtPage_Form_Page_Proc_Entry - 1).History_Date
            dtPage_Form_Button_Menu_Color = Color.Black
            ' The test uses the record's Entry value, not the loop index. The caller's page gets
            ' the selected-index background; when the same page is also the return page, the next
            ' test replaces that with dtOption_Color_Shcat_Button.
            If dtPage_Proc(dtPage_Form_Page_Proc_Entry - 1).Entry = dtPage_Form_Call_Page_Entry Then
                dtPage_Form_Button_Mode = "S"
                dtPage_Form_Button_Color = dtOption_Color_Index_Select_Back
            End If
            If dtPage_Proc(dtPage_Form_Page_Proc_Entry - 1).Entry = dtPage_Return_Page_Entry Then
                dtPage_Form_Button_Mode = "S"
                dtPage_Form_Button_Color = dtOption_Color_Shcat_Button
            End If

            ' Slots 1 to 15 map to the fifteen fixed button pairs; every window spans at most
            ' fifteen pages, since its end is always the start plus 14 or less, so no page falls
            ' past Case 15.
            Select Case dtPage_Form_Page_Loop_Entry
                Case 1
                    ' The slot stores the loop page number, which is the dtPage_Proc index plus
                    ' one; the click and focus handlers take this value as the return page.
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_001.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_001.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_001.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_001.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_001.Focus()
                    End If
                    ' Only the header button rejoins the tab order; the name button is enabled for
                    ' clicking but keeps TabStop False from the reset, so keyboard focus steps
                    ' through header buttons only.
                    History_Page_HDR_Button_001.TabStop = True
                    History_Page_HDR_Button_001.Enabled = True
                    History_Page_Name_Button_001.Enabled = True

                Case 2
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_002.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_002.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_002.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_002.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_002.Focus()
                    End If
                    History_Page_HDR_Button_002.TabStop = True
                    History_Page_HDR_Button_002.Enabled = True
                    History_Page_Name_Button_002.Enabled = True

                Case 3
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_003.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_003.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_003.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_003.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_003.Focus()
                    End If
                    History_Page_HDR_Button_003.TabStop = True
                    History_Page_HDR_Button_003.Enabled = True
                    History_Page_Name_Button_003.Enabled = True

                Case 4
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_004.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_004.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_004.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_004.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_004.Focus()
                    End If
                    History_Page_HDR_Button_004.TabStop = True
                    History_Page_HDR_Button_004.Enabled = True
                    History_Page_Name_Button_004.Enabled = True

                Case 5
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_005.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_005.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_005.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_005.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_005.Focus()
                    End If
                    History_Page_HDR_Button_005.TabStop = True
                    History_Page_HDR_Button_005.Enabled = True
                    History_Page_Name_Button_005.Enabled = True

                Case 6
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_006.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_006.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_006.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_006.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_006.Focus()
                    End If
                    History_Page_HDR_Button_006.TabStop = True
                    History_Page_HDR_Button_006.Enabled = True
                    History_Page_Name_Button_006.Enabled = True

                Case 7
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_007.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_007.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_007.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_007.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_007.Focus()
                    End If
                    History_Page_HDR_Button_007.TabStop = True
                    History_Page_HDR_Button_007.Enabled = True
                    History_Page_Name_Button_007.Enabled = True

                Case 8
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_008.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_008.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_008.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_008.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_008.Focus()
                    End If
                    History_Page_HDR_Button_008.TabStop = True
                    History_Page_HDR_Button_008.Enabled = True
                    History_Page_Name_Button_008.Enabled = True

                Case 9
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_009.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_009.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_009.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_009.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_009.Focus()
                    End If
                    History_Page_HDR_Button_009.TabStop = True
                    History_Page_HDR_Button_009.Enabled = True
                    History_Page_Name_Button_009.Enabled = True

                Case 10
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_010.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_010.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_010.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_010.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_010.Focus()
                    End If
                    History_Page_HDR_Button_010.TabStop = True
                    History_Page_HDR_Button_010.Enabled = True
                    History_Page_Name_Button_010.Enabled = True

                Case 11
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_011.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_011.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_011.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_011.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_011.Focus()
                    End If
                    History_Page_HDR_Button_011.TabStop = True
                    History_Page_HDR_Button_011.Enabled = True
                    History_Page_Name_Button_011.Enabled = True

                Case 12
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_012.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_012.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_012.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_012.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_012.Focus()
                    End If
                    History_Page_HDR_Button_012.TabStop = True
                    History_Page_HDR_Button_012.Enabled = True
                    History_Page_Name_Button_012.Enabled = True

                Case 13
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_013.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_013.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_013.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_013.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_013.Focus()
                    End If
                    History_Page_HDR_Button_013.TabStop = True
                    History_Page_HDR_Button_013.Enabled = True
                    History_Page_Name_Button_013.Enabled = True

                Case 14
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_014.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_014.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_014.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_014.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_014.Focus()
                    End If
                    History_Page_HDR_Button_014.TabStop = True
                    History_Page_HDR_Button_014.Enabled = True
                    History_Page_Name_Button_014.Enabled = True

                Case 15
                    dtPage_Form_Button_Entry(dtPage_Form_Page_Loop_Entry - 1) = dtPage_Form_Page_Proc_Entry
                    History_Page_HDR_Button_015.Text = dtPage_Form_Button_HDR
                    History_Page_Name_Button_015.Text = dtPage_Form_Button_Name
                    If dtPage_Form_Button_Mode = "S" Then
                        History_Page_HDR_Button_015.BackColor = dtPage_Form_Button_Color
                        History_Page_Name_Button_015.BackColor = dtPage_Form_Button_Color
                        History_Page_HDR_Button_015.Focus()
                    End If
                    History_Page_HDR_Button_015.TabStop = True
                    History_Page_HDR_Button_015.Enabled = True
                    History_Page_Name_Button_015.Enabled = True

            End Select
            dtPage_Form_Page_Loop_Entry += 1
        Next dtPage_Form_Page_Proc_Entry
    End Sub

    ''' <summary>
    ''' Handles the wheel on the form and on the message and cancel buttons: a positive delta, the
    ''' wheel turned away from the user, moves the return page one up, and any other delta,
    ''' including zero, moves it one down.
    ''' </summary>
    Private Sub History_Index_Page_Form_MouseWheel(sender As Object, e As MouseEventArgs) Handles MyBase.MouseWheel, History_Page_Msg_Button.MouseWheel, History_Menu_Page_Cancel_Button.MouseWheel
        If e.Delta > 0 Then
            History_Menu_Page_Select_UP()
        Else
            History_Menu_Page_Select_DOWN()
        End If
    End Sub

    ''' <summary>
    ''' Enables the page-up button unless the first slot already shows page 1, and the page-down
    ''' button unless the last slot's value reaches the last page. It reads the table
    ''' History_Page_Button_Mode fills, so it runs after each rebuild. With 30 pages and window
    ''' 1-15, up is disabled; when a window is shorter than the slot table, the last slot keeps its
    ''' 999 and down is disabled.
    ''' </summary>
    Private Sub History_Menu_up_down_Button_Mode()

        If dtPage_Form_Button_Entry(0) = 1 Then
            History_Page_UP_Plas_Button.Enabled = False
            History_Page_UP_Plas_Button.TabStop = False
        Else
            ' An already enabled button is left as it is, including its TabStop setting.
            If History_Page_UP_Plas_Button.Enabled = False Then
                History_Page_UP_Plas_Button.Enabled = True
                History_Page_UP_Plas_Button.TabStop = True
            End If
        End If

        If dtPage_Form_Button_Entry(dtPage_Form_Button_Max_Entry - 1) >= dtPage_Form_Page_Last_Entry Then
            History_Page_DOUN_Plas_Button.Enabled = False
            History_Page_DOUN_Plas_Button.TabStop = False
        Else
            If History_Page_DOUN_Plas_Button.Enabled = False Then
                History_Page_DOUN_Plas_Button.Enabled = True
                History_Page_DOUN_Plas_Button.TabStop = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the message button's caption from the caller's page and the current return page. When
    ''' they differ, both numbers are right-aligned in four characters, so a caller on page 5 with
    ''' return page 12 gives "P   5 → P  12" followed by the fixed suffix; when they are equal a
    ''' fixed caption is shown instead.
    ''' </summary>
    Private Sub History_Menu_Page_Message_Mode()

        If dtPage_Form_Call_Page_Entry = dtPage_Return_Page_Entry Then
            History_Page_Msg_Button.Text = "  表示中のページです。"
        Else
            History_Page_Msg_Button.Text = "P" & Strings.Right("   " & dtPage_Form_Call_Page_Entry, 4) & " → P" & _
                Strings.Right("   " & dtPage_Return_Page_Entry, 4) & "　への移動"
        End If

    End Sub
    ''' <summary>
    ''' Moves the return page one page up and scrolls the window back by five when that page leaves
    ''' it, then rebuilds the list, page buttons and message. Nothing happens on page 1. Example:
    ''' with window 6-20, return page 6 becomes 5, which is outside, so the window becomes 1-15.
    ''' </summary>
    Private Sub History_Menu_Page_Select_UP()

        If dtPage_Return_Page_Entry > 1 Then
            dtPage_Return_Page_Entry -= 1

            ' The window only moves when the new return page is outside it; otherwise the rebuild
            ' just moves the highlight.
            If dtPage_Form_Page_Start_Entry <= dtPage_Return_Page_Entry And
                dtPage_Return_Page_Entry <= dtPage_Form_Page_Ended_Entry Then
            Else
                ' Window starts are only ever 1 or moved by five from it, so a start above 1 is at
                ' least 6 and stepping back never takes it below 1.
                If dtPage_Form_Page_Start_Entry > 1 Then
                    dtPage_Form_Page_Start_Entry = dtPage_Form_Page_Start_Entry - 5
                    dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 15 - 1
                    If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
                        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
                    End If
                End If
            End If

            ' The slot table must be refreshed before the page-button check reads it, and the
            ' message uses the updated return page.
            History_Page_Button_Mode()                                          '       選択一覧ボタン生成
            History_Menu_up_down_Button_Mode()                                  '       前ページ・次ページボタンの使用可能設定
            History_Menu_Page_Message_Mode()                                    '       メニュー選択の制御
        End If

    End Sub
    ''' <summary>
    ''' Moves the return page one page down, scrolling the window forward by five when the page
    ''' leaves it, then rebuilds the list, page buttons and message. Nothing happens when the return
    ''' page is already the last page.
    ''' </summary>
    Private Sub History_Menu_Page_Select_DOWN()

        If dtPage_Return_Page_Entry < dtPage_Form_Page_Last_Entry Then
            dtPage_Return_Page_Entry += 1

            If dtPage_Form_Page_Start_Entry <= dtPage_Return_Page_Entry And
                dtPage_Return_Page_Entry <= dtPage_Form_Page_Ended_Entry Then
            Else
                ' The window slides only while it ends before the last page, and the new end is
                ' capped. Example with 18 pages: window 1-15 with return page 15 moving to 16
                ' becomes 6-20, capped to 6-18.
                If dtPage_Form_Page_Ended_Entry < dtPage_Form_Page_Last_Entry Then
                    dtPage_Form_Page_Start_Entry = dtPage_Form_Page_Start_Entry + 5
                    dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 15 - 1
                    If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
                        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
                    End If
                End If
            End If
            History_Page_Button_Mode()                                          '       選択一覧ボタン生成
            History_Menu_up_down_Button_Mode()                                  '       前ページ・次ページボタンの使用可能設定
            History_Menu_Page_Message_Mode()                                    '       メニュー選択の制御
        End If

    End Sub

    ''' <summary>
    ''' Handles the Alt shortcuts: Alt+Enter confirms, Alt+Delete or Alt+C cancels, Alt+Up and
    ''' Alt+Down move the return page, and Alt+PageUp and Alt+PageDown press the page buttons.
    ''' </summary>
    Private Sub History_Mente_Page_Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            ' Each Case value is the key code And-ed with the Alt test converted to a number: True
            ' becomes -1, which leaves the key code unchanged, and False becomes 0, so a key
            ' pressed without Alt matches no case.
            Case Keys.Enter And (e.Alt = True)
                History_Page_Msg_Button.PerformClick()                          '       決定ボタンクリック イベント

            Case Keys.Delete And (e.Alt = True)                                 '       DELETE+ALT
                History_Menu_Page_Cancel_Button.PerformClick()

            Case Keys.C And (e.Alt = True)                                      '       C+ALT
                History_Menu_Page_Cancel_Button.PerformClick()                  '   ﾒﾆｭｰ画面を閉じる

            Case Keys.Up And (e.Alt = True)                                     '       ↑+ALT
                History_Menu_Page_Select_UP()

            Case Keys.Down And (e.Alt = True)                                   '       ↓+ALT
                History_Menu_Page_Select_DOWN()

            ' PerformClick raises Click only when the button can be selected, so while
            ' History_Menu_up_down_Button_Mode has a page button disabled its shortcut does
            ' nothing.
            Case Keys.Prior And (e.Alt = True)                                  '       Page UP（ALT)
                History_Page_UP_Plas_Button.PerformClick()

            Case Keys.Next And (e.Alt = True)                                   '       Page DOWN（ALT)
                History_Page_DOUN_Plas_Button.PerformClick()

        End Select

    End Sub

    ''' <summary>
    ''' Confirms the current return page: its start, end and use values are copied from dtPage_Proc
    ''' into the dtPage_Return_Index_ variables, then the form is closed and disposed. The Alt+Enter
    ''' shortcut reaches this handler through PerformClick.
    ''' </summary>
    Private Sub History_Page_Msg_Button_Click(sender As Object, e As EventArgs) Handles History_Page_Msg_Button.Click
        dtPage_Return_Index_Start_Entry = dtPage_Proc(dtPage_Return_Page_Entry - 1).History_Start_Entry
        dtPage_Return_Index_Ended_Entry = dtPage_Proc(dtPage_Return_Page_Entry - 1).History_Ended_Entry
        dtPage_Return_Index_Make_Entry = dtPage_Proc(dtPage_Return_Page_Entry - 1).History_Use_Entry

        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Cancelling discards any selection made in the form: the return page is put back to the
    ''' caller's page before its values are copied, so the stored values describe the page the form
    ''' was opened on.
    ''' </summary>
    Private Sub History_Menu_Page_Cancel_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_Page_Cancel_Button.Click
        dtPage_Return_Page_Entry = dtPage_Form_Call_Page_Entry
        dtPage_Return_Index_Start_Entry = dtPage_Proc(dtPage_Return_Page_Entry - 1).History_Start_Entry
        dtPage_Return_Index_Ended_Entry = dtPage_Proc(dtPage_Return_Page_Entry - 1).History_Ended_Entry
        dtPage_Return_Index_Make_Entry = dtPage_Proc(dtPage_Return_Page_Entry - 1).History_Use_Entry

        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Scrolls the window back by five pages and keeps the return page visible: if it falls outside
    ''' the new window it becomes the window's last page. Example with 40 pages: window 11-25 with
    ''' return page 24 becomes 6-20, and the return page becomes 20. The start cannot drop below 1,
    ''' since this button is disabled whenever the first slot shows page 1.
    ''' </summary>
    Private Sub History_Page_UP_Plas_Button_Click(sender As Object, e As EventArgs) Handles History_Page_UP_Plas_Button.Click

        dtPage_Form_Page_Start_Entry = dtPage_Form_Page_Start_Entry - 5
        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 15 - 1
        If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
            dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
        End If
        If dtPage_Return_Page_Entry >= dtPage_Form_Page_Start_Entry And
           dtPage_Return_Page_Entry <= dtPage_Form_Page_Ended_Entry Then

        Else
            dtPage_Return_Page_Entry = dtPage_Form_Page_Ended_Entry
        End If
        ' History_Page_Color_Make first restores the base colours, and the rebuild that follows
        ' repaints the highlights for the new window.
        History_Page_Color_Make()
        History_Page_Button_Mode()                                          '       選択一覧ボタン生成
        History_Menu_up_down_Button_Mode()                                  '       前ページ・次ページボタンの使用可能設定
        History_Menu_Page_Message_Mode()                                    '       メニュー選択の制御
    End Sub

    ''' <summary>
    ''' Scrolls the window forward by five pages with the end capped at the last page; a return page
    ''' that falls before the new window becomes its first page. Example with 30 pages: window 1-15
    ''' with return page 3 becomes 6-20, and the return page becomes 6. The button is disabled once
    ''' the last slot reaches the last page, which stops the window moving past the end.
    ''' </summary>
    Private Sub History_Page_DOUN_Plas_Button_Click(sender As Object, e As EventArgs) Handles History_Page_DOUN_Plas_Button.Click

        dtPage_Form_Page_Start_Entry = dtPage_Form_Page_Start_Entry + 5
        dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Start_Entry + 15 - 1
        If dtPage_Form_Page_Ended_Entry > dtPage_Form_Page_Last_Entry Then
            dtPage_Form_Page_Ended_Entry = dtPage_Form_Page_Last_Entry
        End If
        If dtPage_Return_Page_Entry >= dtPage_Form_Page_Start_Entry And
           dtPage_Return_Page_Entry <= dtPage_Form_Page_Ended_Entry Then

        Else
            dtPage_Return_Page_Entry = dtPage_Form_Page_Start_Entry
        End If
        History_Page_Color_Make()
        History_Page_Button_Mode()                                          '       選択一覧ボタン生成
        History_Menu_up_down_Button_Mode()                                  '       前ページ・次ページボタンの使用可能設定
        History_Menu_Page_Message_Mode()                                    '       メニュー選択の制御
    End Sub

    ''' <summary>
    ''' Shared Click handler for all thirty list buttons: pair n, header or name, maps to index n -
    ''' 1 of dtPage_Form_Button_Entry, whose page becomes the return page before its values are
    ''' stored and the form closes. Slots outside the window are disabled, so a user click lands
    ''' only on a slot holding a page from the window.
    ''' </summary>
    Private Sub History_Page_Name_Button_001_Click(sender As Object, e As EventArgs) Handles History_Page_Name_Button_001.Click,
        History_Page_HDR_Button_001.Click, History_Page_Name_Button_002.Click, History_Page_HDR_Button_002.Click,
        History_Page_Name_Button_003.Click, History_Page_HDR_Button_003.Click, History_Page_Name_Button_004.Click, History_Page_HDR_Button_004.Click,
        History_Page_Name_Button_005.Click, History_Page_HDR_Button_005.Click, History_Page_Name_Button_006.Click, History_Page_HDR_Button_006.Click,
        History_Page_Name_Button_007.Click, History_Page_HDR_Button_007.Click, History_Page_Name_Button_008.Click, History_Page_HDR_Button_008.Click,
        History_Page_Name_Button_009.Click, History_Page_HDR_Button_009.Click, History_Page_Name_Button_010.Click, History_Page_HDR_Button_010.Click,
        History_Page_Name_Button_011.Click, History_Page_HDR_Button_011.Click, History_Page_Name_Button_012.Click, History_Page_HDR_Button_012.Click,
        History_Page_Name_Button_013.Click, History_Page_HDR_Button_013.Click, History_Page_Name_Button_014.Click, History_Page_HDR_Button_014.Click,
        History_Page_Name_Button_015.Click, History_Page_HDR_Button_015.Click

        If sender Is History_Page_Name_Button_001 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(0)
        ElseIf sender Is History_Page_HDR_Button_001 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(0)
        ElseIf sender Is History_Page_Name_Button_002 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(1)
        ElseIf sender Is History_Page_HDR_Button_002 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(1)
        ElseIf sender Is History_Page_Name_Button_003 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(2)
        ElseIf sender Is History_Page_HDR_Button_003 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(2)
        ElseIf sender Is History_Page_Name_Button_004 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(3)
        ElseIf sender Is History_Page_HDR_Button_004 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(3)
        ElseIf sender Is History_Page_Name_Button_005 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(4)
        ElseIf sender Is History_Page_HDR_Button_005 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(4)
        ElseIf sender Is History_Page_Name_Button_006 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(5)
        ElseIf sender Is History_Page_HDR_Button_006 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(5)
        ElseIf sender Is History_Page_Name_Button_007 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(6)
        ElseIf sender Is History_Page_HDR_Button_007 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(6)
        ElseIf sender Is History_Page_Name_Button_008 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(7)
        ElseIf sender Is History_Page_HDR_Button_008 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(7)
        ElseIf sender Is History_Page_Name_Button_009 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(8)
        ElseIf sender Is History_Page_HDR_Button_009 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(8)
        ElseIf sender Is History_Page_Name_Button_010 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(9)
        ElseIf sender Is History_Page_HDR_Button_010 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(9)
        ElseIf sender Is History_Page_Name_Button_011 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(10)
        ElseIf sender Is History_Page_HDR_Button_011 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(10)
        ElseIf sender Is History_Page_Name_Button_012 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(11)
        ElseIf sender Is History_Page_HDR_Button_012 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(11)
        ElseIf sender Is History_Page_Name_Button_013 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(12)
        ElseIf sender Is History_Page_HDR_Button_013 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(12)
        ElseIf sender Is History_Page_Name_Button_014 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(13)
        ElseIf sender Is History_Page_HDR_Button_014 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(13)
        ElseIf sender Is History_Page_Name_Button_015 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(14)
        ElseIf sender Is History_Page_HDR_Button_015 Then
            dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(14)
        Else
            ' A sender that is none of the thirty list buttons leaves the return page and the form
            ' untouched.
            Exit Sub
        End If
        ' Same lookup as the confirm handler: page n's values come from dtPage_Proc(n - 1).
        dtPage_Return_Index_Start_Entry = dtPage_Proc(dtPage_Return_Page_Entry - 1).History_Start_Entry
        dtPage_Return_Index_Ended_Entry = dtPage_Proc(dtPage_Return_Page_Entry - 1).History_Ended_Entry
        dtPage_Return_Index_Make_Entry = dtPage_Proc(dtPage_Return_Page_Entry - 1).History_Use_Entry
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' When the message button takes focus, all entry highlights are cleared to Black and the list
    ''' is rebuilt, which paints the caller's and return pages again, before the message button
    ''' itself is highlighted. The rebuild is needed because History_Page_Entry_Color_Reset wipes
    ''' the highlights that History_Page_Button_Mode paints.
    ''' </summary>
    Private Sub History_Page_Msg_Button_Enter(sender As Object, e As EventArgs) Handles History_Page_Msg_Button.Enter
        ' dtPage_Form_Tab_Mode names the focused control so that History_Page_Control_Color_Reset
        ' knows which of the four control buttons to highlight.
        dtPage_Form_Tab_Mode = "Title"

        History_Page_Entry_Color_Reset()
        History_Page_Button_Mode()
        History_Menu_up_down_Button_Mode()                                  '       前ページ・次ページボタンの使用可能設定
        History_Menu_Page_Message_Mode()                                    '       メニュー選択の制御
        History_Page_Control_Color_Reset()

    End Sub

    ''' <summary>
    ''' Unlike the message button handler, this one does not rebuild the list, so while the cancel
    ''' button has focus every entry pair stays Black and only the cancel button is highlighted.
    ''' </summary>
    Private Sub History_Menu_Page_Cancel_Button_Enter(sender As Object, e As EventArgs) Handles History_Menu_Page_Cancel_Button.Enter
        dtPage_Form_Tab_Mode = "Cancel"

        History_Page_Entry_Color_Reset()
        History_Menu_up_down_Button_Mode()                                  '       前ページ・次ページボタンの使用可能設定
        History_Menu_Page_Message_Mode()                                    '       メニュー選択の制御
        History_Page_Control_Color_Reset()

    End Sub

    ''' <summary>
    ''' Same as the cancel handler, with Page_UP as the highlighted control; the list is not
    ''' rebuilt, so entry highlights stay cleared.
    ''' </summary>
    Private Sub History_Page_UP_Plas_Button_Enter(sender As Object, e As EventArgs) Handles History_Page_UP_Plas_Button.Enter
        dtPage_Form_Tab_Mode = "Page_UP"

        History_Page_Entry_Color_Reset()
        History_Menu_up_down_Button_Mode()                                  '       前ページ・次ページボタンの使用可能設定
        History_Menu_Page_Message_Mode()                                    '       メニュー選択の制御
        History_Page_Control_Color_Reset()
    End Sub

    ''' <summary>
    ''' Same as the cancel handler, with Page_DOUN as the highlighted control; the list is not
    ''' rebuilt, so entry highlights stay cleared.
    ''' </summary>
    Private Sub History_Page_DOUN_Plas_Button_Enter(sender As Object, e As EventArgs) Handles History_Page_DOUN_Plas_Button.Enter
        dtPage_Form_Tab_Mode = "Page_DOUN"

        History_Page_Entry_Color_Reset()
        History_Menu_up_down_Button_Mode()                                  '       前ページ・次ページボタンの使用可能設定
        History_Menu_Page_Message_Mode()                                    '       メニュー選択の制御
        History_Page_Control_Color_Reset()
    End Sub

    ''' <summary>
    ''' Puts all four control buttons back on the form colour and then highlights only the one named
    ''' by dtPage_Form_Tab_Mode. The Entry mode set by the header buttons matches none of the tests,
    ''' so no control stays highlighted while a list entry has focus.
    ''' </summary>
    Private Sub History_Page_Control_Color_Reset()
        History_Page_Msg_Button.BackColor = dtOption_Color_Form_Color
        History_Menu_Page_Cancel_Button.BackColor = dtOption_Color_Form_Color
        History_Page_UP_Plas_Button.BackColor = dtOption_Color_Form_Color
        History_Page_DOUN_Plas_Button.BackColor = dtOption_Color_Form_Color

        If dtPage_Form_Tab_Mode = "Title" Then
            History_Page_Msg_Button.BackColor = dtOption_Color_Shcat_Button
            Exit Sub
        End If

        If dtPage_Form_Tab_Mode = "Cancel" Then
            History_Menu_Page_Cancel_Button.BackColor = dtOption_Color_Shcat_Button
            Exit Sub
        End If

        If dtPage_Form_Tab_Mode = "Page_UP" Then
            History_Page_UP_Plas_Button.BackColor = dtOption_Color_Shcat_Button
            Exit Sub
        End If

        If dtPage_Form_Tab_Mode = "Page_DOUN" Then
            History_Page_DOUN_Plas_Button.BackColor = dtOption_Color_Shcat_Button
        End If

    End Sub

    ''' <summary>
    ''' Clears every highlight: the four controls return to the form colour and all thirty list
    ''' buttons, used or not, get Black.
    ''' </summary>
    Private Sub History_Page_Entry_Color_Reset()

        ' Setting the shared menu colour to Black here also makes Black the plain entry background
        ' for the next History_Page_Button_Mode rebuild.
        dtPage_Form_Button_Menu_Color = Color.Black

        History_Page_Msg_Button.BackColor = dtOption_Color_Form_Color
        History_Menu_Page_Cancel_Button.BackColor = dtOption_Color_Form_Color
        History_Page_UP_Plas_Button.BackColor = dtOption_Color_Form_Color
        History_Page_DOUN_Plas_Button.BackColor = dtOption_Color_Form_Color

        History_Page_HDR_Button_001.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_001.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_002.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_002.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_003.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_003.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_004.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_004.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_005.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_005.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_006.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_006.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_007.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_007.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_008.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_008.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_009.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_009.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_010.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_010.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_011.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_011.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_012.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_012.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_013.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_013.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_014.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_014.BackColor = dtPage_Form_Button_Menu_Color

        History_Page_HDR_Button_015.BackColor = dtPage_Form_Button_Menu_Color
        History_Page_Name_Button_015.BackColor = dtPage_Form_Button_Menu_Color


    End Sub

    ''' <summary>
    ''' Focusing a header button makes its slot's page the return page, so tabbing through the list
    ''' changes what Alt+Enter or the message button will confirm. Highlights are cleared first,
    ''' then only this pair is painted and the caption refreshed; the list and page buttons are not
    ''' rebuilt, so their states stay as the last rebuild left them.
    ''' </summary>
    Private Sub History_Page_HDR_Button_001_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_001.Enter
        dtPage_Form_Tab_Mode = "Entry"
        History_Page_Entry_Color_Reset()
        ' Index 0 holds the page shown in the first pair; header buttons of unused slots are
        ' disabled and cannot take focus, so this handler does not pick up the 999 placeholder.
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(0)
        History_Page_HDR_Button_001.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_001.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the second pair and index 1 of
    ''' dtPage_Form_Button_Entry.
    ''' </summary>
    Private Sub History_Page_HDR_Button_002_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_002.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(1)
        History_Page_HDR_Button_002.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_002.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the third pair and index 2.
    ''' </summary>
    Private Sub History_Page_HDR_Button_003_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_003.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(2)
        History_Page_HDR_Button_003.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_003.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the fourth pair and index 3.
    ''' </summary>
    Private Sub History_Page_HDR_Button_004_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_004.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(3)
        History_Page_HDR_Button_004.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_004.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the fifth pair and index 4.
    ''' </summary>
    Private Sub History_Page_HDR_Button_005_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_005.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(4)
        History_Page_HDR_Button_005.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_005.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the sixth pair and index 5.
    ''' </summary>
    Private Sub History_Page_HDR_Button_006_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_006.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(5)
        History_Page_HDR_Button_006.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_006.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the seventh pair and index 6.
    ''' </summary>
    Private Sub History_Page_HDR_Button_007_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_007.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(6)
        History_Page_HDR_Button_007.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_007.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the eighth pair and index 7.
    ''' </summary>
    Private Sub History_Page_HDR_Button_008_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_008.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(7)
        History_Page_HDR_Button_008.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_008.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the ninth pair and index 8.
    ''' </summary>
    Private Sub History_Page_HDR_Button_009_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_009.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(8)
        History_Page_HDR_Button_009.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_009.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the tenth pair and index 9.
    ''' </summary>
    Private Sub History_Page_HDR_Button_010_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_010.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(9)
        History_Page_HDR_Button_010.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_010.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the eleventh pair and index 10.
    ''' </summary>
    Private Sub History_Page_HDR_Button_011_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_011.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(10)
        History_Page_HDR_Button_011.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_011.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the twelfth pair and index 11.
    ''' </summary>
    Private Sub History_Page_HDR_Button_012_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_012.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(11)
        History_Page_HDR_Button_012.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_012.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the thirteenth pair and index 12.
    ''' </summary>
    Private Sub History_Page_HDR_Button_013_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_013.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(12)
        History_Page_HDR_Button_013.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_013.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the fourteenth pair and index 13.
    ''' </summary>
    Private Sub History_Page_HDR_Button_014_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_014.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(13)
        History_Page_HDR_Button_014.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_014.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

    ''' <summary>
    ''' Same as the first header button's focus handler, for the fifteenth and last pair and index
    ''' 14.
    ''' </summary>
    Private Sub History_Page_HDR_Button_015_Enter(sender As Object, e As EventArgs) Handles History_Page_HDR_Button_015.Enter
        dtPage_Form_Tab_Mode = "Entry"

        History_Page_Entry_Color_Reset()
        dtPage_Return_Page_Entry = dtPage_Form_Button_Entry(14)
        History_Page_HDR_Button_015.BackColor = dtOption_Color_Shcat_Button
        History_Page_Name_Button_015.BackColor = dtOption_Color_Shcat_Button
        History_Menu_Page_Message_Mode()
    End Sub

End Class
