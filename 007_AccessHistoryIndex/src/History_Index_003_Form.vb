''' <summary>
''' A window that shows one entry of the access history index as four data buttons (date, access
''' kind, status, file) plus an image button, positioned and coloured from the shared index and
''' history tables. Load and History_Index_003_Control both read the entry number and mode from
''' dtIndex_Form_003_Entry and dtIndex_Form_003_Mode, so a caller sets those globals before showing
''' or driving the form. Both then resolve the history record through the entry's History_Entry, and
''' History_Image_SetUP redraws fonts, texts, colours and the icon from it. A left click on a data
''' button opens the recorded folder, shortcut or file, a right click opens the property dialog, and
''' the image button toggles the check mark or, on right click, asks the menu form for the index
''' menu.
''' </summary>
Public Class History_Index_003_Form

    ''' <summary>
    ''' One-based position of this form's entry in dtIndex; every access subtracts one, so entry 3
    ''' reads dtIndex(2).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Action letter copied from dtIndex_Form_003_Mode; History_Index_003_Control branches on it.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' False until History_Image_SetUP has replaced the button fonts once, so the fonts set up with
    ''' the form are never disposed here.
    ''' </summary>
    Dim pvFont_Owned As Boolean

    ''' <summary>
    ''' One-based number of the history record, taken from the index entry's History_Entry.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record whose Path, ID, Status, Access_Mode and Access_Date drive both the display
    ''' and the click actions.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' One-based number of the extension record, read from the history record's Ext_Entry only when
    ''' a program-type file is opened.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' Copies the entry and mode from the shared globals, fits the window to the rectangle stored
    ''' in the index entry, loads the history record and draws it.
    ''' </summary>
    Private Sub History_Index_003_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        pvIndex_Entry = dtIndex_Form_003_Entry
        pvIndex_Mode = dtIndex_Form_003_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left

        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The title carries dtProgram_Process_ID in brackets after the fixed form name.
        Me.Text = "Access_History_Index_003(" & dtProgram_Process_ID & ")"

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' History_Entry is also one-based, so a value of 5 loads dtHistory_Data(4).
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Must run after pvHistry_Data_Edit is assigned, because the setup reads every text and
        ' colour choice from that record.
        History_Image_SetUP()

        ' Marks the index entry as open once the form has been drawn.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub

    ''' <summary>
    ''' Lets other code drive an already loaded form: it re-reads entry and mode, moves and resizes
    ''' the window, reloads the history record and then performs the action for the mode letter.
    ''' </summary>
    Public Sub History_Index_003_Control()

        pvIndex_Entry = dtIndex_Form_003_Entry
        pvIndex_Mode = dtIndex_Form_003_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left

        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Only "R" redraws the buttons. "S" recolours them, so the record reloaded above shows
        ' only after a later redraw, and a letter outside the listed ones does nothing past the
        ' reload.
        Select Case pvIndex_Mode

            ' Re-applies the stored width and marks the entry open without redrawing the buttons.
            Case "O"

                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' Paints the four data buttons in the selection colours and leaves the image button as
            ' it is.
            Case "S"

                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"

                History_Image_SetUP()

            ' Simulates a click on the image button, which toggles the check mark and redraws.
            Case "P"

                History_Index_Image_Button.PerformClick()

            ' Marks the entry open, then simulates a click on the date button, which opens the
            ' recorded folder, shortcut or file as a left click would.
            Case "E"

                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

            ' Closes and disposes the form.
            Case "T"
                Me.Close()
                Me.Dispose()

            ' Accepted letter with no action.
            Case "Q"
        End Select

    End Sub

    ''' <summary>
    ''' Redraws the whole entry: button fonts sized by dtOption_Select_25, texts from the history
    ''' record, colours from status and colour mode, and the icon from the index entry's check,
    ''' status and image fields.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim pvF_Data_1 As Font
        Dim pvF_Data_2 As Font
        Dim pvFont_Size As Integer

        pvF_Data_1 = History_Date_Button.Font
        pvF_Data_2 = History_Index_Image_Button.Font
        ' Captured before any font is replaced, so after the first call these are the fonts the
        ' previous call created.
        Dim pvF_Old() As Font = {History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font}

        ' Picks the point size of the four data buttons: 0 gives 9, 1 gives 9.5 and 2 gives 10,
        ' all bold in the date button's font family.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(pvF_Data_1.FontFamily, 9!, FontStyle.Bold)
                History_History_Button.Font = New Font(pvF_Data_1.FontFamily, 9!, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvF_Data_1.FontFamily, 9!, FontStyle.Bold)
                History_File_Button.Font = New Font(pvF_Data_1.FontFamily, 9!, FontStyle.Bold)

            Case 1
                History_Date_Button.Font = New Font(pvF_Data_1.FontFamily, 9.5!, FontStyle.Bold)
                History_History_Button.Font = New Font(pvF_Data_1.FontFamily, 9.5!, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvF_Data_1.FontFamily, 9.5!, FontStyle.Bold)
                History_File_Button.Font = New Font(pvF_Data_1.FontFamily, 9.5!, FontStyle.Bold)

            Case 2
                History_Date_Button.Font = New Font(pvF_Data_1.FontFamily, 10!, FontStyle.Bold)
                History_History_Button.Font = New Font(pvF_Data_1.FontFamily, 10!, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvF_Data_1.FontFamily, 10!, FontStyle.Bold)
                History_File_Button.Font = New Font(pvF_Data_1.FontFamily, 10!, FontStyle.Bold)

            ' An out-of-range option value is written back as 0 in the shared option, so later
            ' forms see the corrected value too.
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvF_Data_1.FontFamily, 9!, FontStyle.Bold)
                History_History_Button.Font = New Font(pvF_Data_1.FontFamily, 9!, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvF_Data_1.FontFamily, 9!, FontStyle.Bold)
                History_File_Button.Font = New Font(pvF_Data_1.FontFamily, 9!, FontStyle.Bold)
        End Select

        ' The image button keeps its own font family at a fixed 7.25 point size, independent of
        ' the option.
        History_Index_Image_Button.Font = New Font(pvF_Data_2.FontFamily, 7.25)

        ' Fonts from an earlier call were created here, so they are released once replaced.
        If pvFont_Owned Then
            For Each pvF_Old_Data As Font In pvF_Old
                pvF_Old_Data.Dispose()
            Next
        End If
        ' Set after the disposal check, so the first call replaces the starting fonts without
        ' releasing them and every later call releases the fonts the previous one created.
        pvFont_Owned = True

        ' The file button shows the record's Button text as stored.
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' Two combined access kinds are split over two lines. For example, "<Renamed+Changed>"
        ' becomes "<Renamed>" and "<Changed>" stacked, and any other value is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode

            Case "<Created+Changed>"

                History_History_Button.Text = "<Created>" & vbCr & vbLf & "<Changed>"

            Case "<Renamed+Changed>"

                History_History_Button.Text = "<Renamed>" & vbCr & vbLf & "<Changed>"

            Case Else

                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode

        End Select

        ' Date and time go on separate lines, for example 2 p.m. on a given day shows as
        ' "yyyy/MM/dd" over "14:00:00".
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCr & vbLf &
                                   Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Status "A", "H" and "D" get their own text and colours. Any other status shows dashes in
        ' the hold colours.
        Select Case pvHistry_Data_Edit.Status

            Case "A", "D", "H"

                Select Case pvHistry_Data_Edit.Status

                    Case "A"

                        History_Status_Button.Text = "Active"

                        ' Only an active record uses the entry's colour mode. "N" colours by
                        ' record ID, "S" uses palette numbers stored in the entry, and any other
                        ' mode leaves the button colours as they were.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode

                            Case "N"

                                ' ID "F" uses the folder colours, "L" the shortcut button colours,
                                ' and any other ID the file colours.
                                Select Case pvHistry_Data_Edit.ID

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

                            ' The palette numbers are one-based. A Colro_B_No of 2 with a
                            ' Colro_F_No of 1 gives back colour dtColor(1) and font colour
                            ' dtColor(0).
                            Case "S"

                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                        End Select

                    Case "H"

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

                        History_Status_Button.Text = "Delete"

                        History_Date_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        History_Status_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        History_File_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Delete_Font

                End Select

            ' Shares the hold colours with "H", so only the dash text tells an unknown status from
            ' a held one.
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

        ' Holds the entry's one-based Image_Number, used only to index the icon tables below.
        pvFont_Size = dtIndex(pvIndex_Entry - 1).Image_Number

        ' The check mark outranks everything. Otherwise the index entry's own Status (not the
        ' history record's) picks the delete or hold icon, and only then does Image_ID choose a
        ' folder, letter or program image.
        Select Case dtIndex(pvIndex_Entry - 1).Check

            Case "C"

                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check

            Case Else

                Select Case dtIndex(pvIndex_Entry - 1).Status

                    Case "D"
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete

                    Case "H"
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold

                    Case Else

                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                            Case "F"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder

                            Case "A"
                                ' For example, Image_Number 4 shows dtIcon_ABC(3).Image, and under
                                ' "P" the same number picks dtExe_Program_Image(3).
                                History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvFont_Size - 1).Image

                            Case "P"
                                History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvFont_Size - 1)

                            Case Else
                                History_Index_Image_Button.BackgroundImage = Nothing

                        End Select

                End Select

        End Select

    End Sub


    ''' <summary>
    ''' A left or plain click on any of the four data buttons runs the same open action.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_File_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Opens the target of the history record by status and ID. Statuses "A" and "H" open folders
    ''' ("F"), shortcuts ("L") and files ("D"), status "D" only shows a warning, and any other
    ''' status or ID does nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        Select Case pvHistry_Data_Edit.Status

            ' A held record can still be opened; only a deleted one is refused.
            Case "A", "H"

                Select Case pvHistry_Data_Edit.ID

                    Case "F"

                        Try
                            ' Opens the folder path in Windows Explorer. The access path is
                            ' recorded only after Process.Start returns, so a failed start leaves
                            ' dtHistory_Index_Access_Path unchanged.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            'パラメータは、変数　dtShort_Mag_Top、dtShort_Msg_Left,dtShort_Msg_width,dtShort_Magをセットすること
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            ' History_Short_Msg_Control reads these shared values, so position,
                            ' width and text are all set before the call. The box is placed 100
                            ' pixels right of this form at the same top.
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたフォルダにアクセスできません。"
                            'サブルーチン呼び出し
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    Case "L"
                        Try
                            ' Hands the path straight to the shell, so the program associated with
                            ' the shortcut or file opens it.
                            Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            'パラメータは、変数　dtShort_Mag_Top、dtShort_Msg_Left,dtShort_Msg_width,dtShort_Magをセットすること
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたショートカットにアクセスできません。"
                            'サブルーチン呼び出し
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    ' A file of program type ("P") is opened by the program stored in the
                    ' extension table. Any other file is passed to Explorer with its path.
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                            Case "P"

                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is one-based, so a value of 2 uses
                                ' dtExtension_Data(1).
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)

                                Try
                                    ' The file path is wrapped in double quotes so a path with
                                    ' spaces reaches the program as one argument.
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    'パラメータは、変数　dtShort_Mag_Top、dtShort_Msg_Left,dtShort_Msg_width,dtShort_Magをセットすること
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    'サブルーチン呼び出し
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try

                            Case Else

                                Try
                                    Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    'パラメータは、変数　dtShort_Mag_Top、dtShort_Msg_Left,dtShort_Msg_width,dtShort_Magをセットすること
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    'サブルーチン呼び出し
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try

                        End Select

                End Select

            ' A deleted record is never opened; a narrower 300-pixel message is shown instead.
            Case "D"
                'パラメータは、変数　dtShort_Mag_Top、dtShort_Msg_Left,dtShort_Msg_width,dtShort_Magをセットすること
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                'サブルーチン呼び出し
                History_Short_Msg_Form.History_Short_Msg_Control()

        End Select

    End Sub

    ''' <summary>
    ''' Toggles the index entry's Check between "C" and a blank and redraws, so the icon switches
    ''' between the check image and the icon chosen from status and image type.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        History_Image_SetUP()
    End Sub

    ''' <summary>
    ''' The right button asks the menu form for the index menu. The left button is handled by the
    ''' Click handler above.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    ''' <summary>
    ''' A right click hands the index entry to the property dialog through dtIndex_Property, shows
    ''' it modally and disposes it after it closes.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same property dialog as the date button, for right clicks on the file button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub


    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Delegates to History_Menu_Form.History_Index_Menu_Request.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()

    End Sub


End Class
