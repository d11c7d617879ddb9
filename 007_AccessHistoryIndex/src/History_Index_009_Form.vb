''' <summary>
''' Shows one history entry as a small window of four text buttons and an image button, placed and
''' sized from a slot in the shared dtIndex array and filled from the dtHistory_Data record that
''' slot points to. Load and History_Index_009_Control both read the slot number and a one-letter
''' mode from the globals dtIndex_Form_009_Entry and dtIndex_Form_009_Mode, so a caller must set
''' those before showing the form or calling the control method. History_Image_SetUP does all the
''' drawing (fonts, texts, colors, icon) and is rerun after every change to the slot's check flag
''' and on mode "R". A left click on a text button opens the entry's folder, shortcut or file with
''' Process.Start, and failures are reported through History_Short_Msg_Form. A right click opens the
''' property dialog or the menu. Slot, record, color and image numbers are all 1-based, hence the "-
''' 1" on every array access.
''' </summary>
Public Class History_Index_009_Form

    ''' <summary>
    ''' 1-based slot number in dtIndex shown by this window; every access subtracts 1, so a value of
    ''' 0 would address index -1.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter command copied from dtIndex_Form_009_Mode; only History_Index_009_Control acts on
    ''' it.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based dtHistory_Data number, taken from the slot's History_Entry.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' The record the buttons display and that a click opens; it is reloaded from dtHistory_Data on
    ''' Load and on every control call, so later changes in the global array appear after an "R"
    ''' call.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' Filled only when a file entry's slot has Image_ID "P": the 1-based dtExtension_Data number
    ''' from the record's Ext_Entry.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is the program started for the file.
    ''' </summary>
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data
    ''' <summary>
    ''' False until History_Image_SetUP has replaced the button fonts once. From then on the button
    ''' fonts were created here and are disposed when replaced again; the designer's first fonts are
    ''' never disposed.
    ''' </summary>
    Private pvFont_Owned As Boolean


    ''' <summary>
    ''' Copies slot and mode from the globals, applies option colors, bounds and title, loads the
    ''' record, draws, and marks the slot open.
    ''' </summary>
    Private Sub History_Index_009_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_009_Entry
        pvIndex_Mode = dtIndex_Form_009_Mode

        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color

        ' Position and size come from the slot, so the window appears where the index layout
        ' stored it.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        Text = "Access_History_Index_009(" & dtProgram_Process_ID & ")"
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' Must come before History_Image_SetUP, which reads pvHistry_Data_Edit for every text and
        ' color.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Call History_Image_SetUP()

        ' Mode "O" is written only after the first drawing has finished.
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub

    ''' <summary>
    ''' Entry point for other forms. It rereads slot and mode from the same globals as Load,
    ''' reapplies bounds and record, then acts on the mode. If the caller set a different slot
    ''' number, this window is retargeted to that slot.
    ''' </summary>
    Public Sub History_Index_009_Control()
        pvIndex_Entry = dtIndex_Form_009_Entry
        pvIndex_Mode = dtIndex_Form_009_Mode

        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Select Case pvIndex_Mode
            Case "O" '//indexをオープンする。
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' Paints only the four text buttons in the selection colors; texts, fonts and icon
            ' stay. A later "R" repaints them through History_Image_SetUP.
            Case "S" '//SELECT
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font


                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"
                '//再表示する。
                Call History_Image_SetUP()
            ' PerformClick runs History_Index_Image_Button_Click, which toggles the slot's Check
            ' flag and redraws.
            Case "P"
                '//イメージボタン押されている。
                History_Index_Image_Button.PerformClick()

            ' The slot mode is reset to "O" before the date button click, which runs
            ' History_Index_Button_Click_Proc_Menu and opens the entry.
            Case "E"
                '//イメージのクリック終了
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

            ' Closes the window and releases it at once.
            Case "T"
                Call Me.Close()
                Call Me.Dispose()

            Case "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Draws everything from pvHistry_Data_Edit and the current slot, so both fields must be loaded
    ''' before it is called.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim wkFont_Date As Font
        Dim wkFont_File As Font
        Dim wkFont_Size As Single
        Dim wkImage_Number As Integer

        wkFont_Date = History_Date_Button.Font
        wkFont_File = History_Index_Image_Button.Font
        ' The old fonts are captured before any replacement so they can be disposed afterwards;
        ' capturing them later would collect the new ones.
        Dim wkFont_Old() As Font = {History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font}

        '//font size
        '//
        Select Case dtOption_Select_25
            ' dtOption_Select_25 picks the bold size in the date button's font family: 0 gives 9
            ' points, 1 gives 9.5 and 2 gives 10.
            Case 0
                History_Date_Button.Font = New Font(wkFont_Date.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont_Date.FontFamily, 9, FontStyle.Bold)

                History_Status_Button.Font = New Font(wkFont_Date.FontFamily, 9, FontStyle.Bold)

                History_File_Button.Font = New Font(wkFont_Date.FontFamily, 9, FontStyle.Bold)

            Case 1
                History_Date_Button.Font = New Font(wkFont_Date.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont_Date.FontFamily, 9.5, FontStyle.Bold)

                History_Status_Button.Font = New Font(wkFont_Date.FontFamily, 9.5, FontStyle.Bold)

                History_File_Button.Font = New Font(wkFont_Date.FontFamily, 9.5, FontStyle.Bold)

            Case 2
                History_Date_Button.Font = New Font(wkFont_Date.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont_Date.FontFamily, 10, FontStyle.Bold)

                History_Status_Button.Font = New Font(wkFont_Date.FontFamily, 10, FontStyle.Bold)

                History_File_Button.Font = New Font(wkFont_Date.FontFamily, 10, FontStyle.Bold)

            ' Any other value, for example 5, is written back to the global as 0 and drawn at 9
            ' points, so a bad option is corrected as a side effect.
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(wkFont_Date.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont_Date.FontFamily, 9, FontStyle.Bold)

                History_Status_Button.Font = New Font(wkFont_Date.FontFamily, 9, FontStyle.Bold)

                History_File_Button.Font = New Font(wkFont_Date.FontFamily, 9, FontStyle.Bold)

        End Select
        '//
        History_Index_Image_Button.Font = New Font(wkFont_File.FontFamily, 7.25)
        ' Old fonts are disposed only after the new ones are assigned. For example, Load's call
        ' finds pvFont_Owned False and leaves the designer fonts alone; a later "R" call creates a
        ' new set and disposes the set made during Load.
        If pvFont_Owned Then
            For Each wkFont_Item As Font In wkFont_Old
                wkFont_Item.Dispose()
            Next
        End If
        pvFont_Owned = True

        ' The file button shows the record's Button text unchanged.
        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' Combined access modes are split over two lines, so "<Renamed+Changed>" shows "<Renamed>"
        ' above "<Changed>"; any other value is shown as it is.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' Date on the first line and time on the second, using a 24-hour clock.
        History_Date_Button.Text =
            Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf &
            Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Only records with status A, D or H change the status text, colors and icon. For any
        ' other status the buttons keep what they showed before, which on the first drawing is the
        ' designer's state.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        '//active
                        '//
                        History_Status_Button.Text = "Active"
                        ' For active entries the slot's Color_Mode decides the colors. "N" picks
                        ' option colors by the record ID, "S" uses the slot's own palette numbers,
                        ' and any other value keeps the current colors.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode

                            Case "N"
                                '//未設定。
                                '//
                                Select Case pvHistry_Data_Edit.ID
                                    ' ID "F" gets folder colors and "L" gets shortcut colors; any
                                    ' other ID gets file colors.
                                    Case "F"
                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font

                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font

                                    Case "L"
                                        History_Date_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Date_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_History_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_History_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_Status_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Status_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                                        History_File_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_File_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        History_Date_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_File_Font
                                        History_History_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_File_Font
                                        History_Status_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_File_Font

                                        History_File_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                '//選択色に変更している。
                                '//
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                            Case Else
                        End Select
                    ' Hold and delete each paint all four text buttons in one option color pair.
                    Case "H"
                        '//Hold

                        History_Status_Button.Text = "Hold"

                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font

                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font

                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case "D"
                        '//delete
                        '//
                        History_Status_Button.Text = "Delete"

                        History_Date_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Delete_Font

                        History_Status_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Delete_Font

                        History_File_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Delete_Font

                    Case Else
                        History_Status_Button.Text = "------"

                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font

                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font

                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font

                End Select

                ' The icon is chosen in a fixed order. A checked slot always shows the check icon.
                ' Otherwise the slot's own Status (not the record's) gives the delete or hold
                ' icon, and only then Image_ID decides. For example, a checked slot whose status
                ' is "D" still shows the check icon.
                With dtIndex(pvIndex_Entry - 1)
                    wkImage_Number = .Image_Number
                    If .Check = "C" Then
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                    Else
                        Select Case .Status
                            Case "D"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                            Case "H"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                            Case Else
                                ' Image_Number is a 1-based position in dtIcon_ABC for "A" or in
                                ' dtExe_Program_Image for "P"; an unknown Image_ID clears the
                                ' icon.
                                Select Case .Image_ID
                                    Case "F"
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case "A"
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkImage_Number - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wkImage_Number - 1)
                                    Case Else
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                    End If
                End With
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' One handler serves clicks on all four text buttons, so clicking any of them opens the entry.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click
        Call History_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Opens the entry according to the record's Status and ID. dtHistory_Index_Access_Path is set
    ''' only when Process.Start returns without an exception. Records with status A or H but an ID
    ''' other than F, L or D do nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        '//履歴がクリックされた。
        '//
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        '//フォルダーが指定されている時
                        '//
                        Try
                            ' Folders are opened by passing the path to EXPLORER.EXE.
                            Call Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' Every failure message is placed at the form's top and 100 pixels
                            ' right of its left edge, then History_Short_Msg_Control shows it.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            Call History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        '//ショートカットが指定されている時
                        '//
                        Try
                            ' The shortcut path itself is started, so the system's handler for
                            ' that file type runs it.
                            Call Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Call History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"
                        '//ファイルの時
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                '//イメージがプログラムに登録されている。
                                '//
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                ' The record path is wrapped in double quotes so that a path
                                ' containing spaces reaches the program as a single argument.
                                Try
                                    '//拡張子とプログラムの定義に基づき実行ファイルを実行する
                                    '//
                                    Call Process.Start(pvExtension_Data_Edit.Path,
                                                   """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            ' Files without a registered program are handed to EXPLORER.EXE with
                            ' their path.
                            Case Else
                                '//イメージがその他
                                '//
                                Try
                                    Call Process.Start("EXPLORER.EXE",
                                                       pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Call History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' Deleted records are never started; the message uses a narrower width of 300.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Call History_Short_Msg_Form.History_Short_Msg_Control()
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a space and redraws, which swaps the icon between the check
    ''' mark and the status or type icon. Mode "P" reaches this through PerformClick.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Call History_Image_SetUP()
    End Sub

    ''' <summary>
    ''' Only the right button is handled here; it asks History_Menu_Form for the index menu.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                Call History_Index_Image_Button_MouseDown_Proc()
        End Select
    End Sub

    ''' <summary>
    ''' A right click on any text button passes the slot through dtIndex_Property to the property
    ''' dialog and shows it modally. Disposing the default instance afterwards makes the next access
    ''' create a fresh dialog. The other three handlers do the same.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                Call History_Index_Property_Form.ShowDialog()
                Call History_Index_Property_Form.Dispose()
        End Select
    End Sub
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                Call History_Index_Property_Form.ShowDialog()
                Call History_Index_Property_Form.Dispose()
        End Select
    End Sub
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                Call History_Index_Property_Form.ShowDialog()
                Call History_Index_Property_Form.Dispose()
        End Select
    End Sub
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                Call History_Index_Property_Form.ShowDialog()
                Call History_Index_Property_Form.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' A separate routine so the menu request is made in one place.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        Call History_Menu_Form.History_Index_Menu_Request()
    End Sub

End Class
