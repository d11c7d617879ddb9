''' <summary>
''' Shows one access-history index entry as a window of four text buttons and an image button,
''' placed and sized from that entry's record in the shared dtIndex table. Both the Load handler and
''' History_Index_026_Control take the entry number and mode from the shared dtIndex_Form_026_Entry
''' and dtIndex_Form_026_Mode, so a caller must set those before creating the form or calling the
''' control method. History_Image_SetUP draws text, fonts, colors and the icon from the linked
''' dtHistory_Data record, and it runs again whenever the record or the check state changes. A click
''' on a text button opens the recorded path, the image button toggles a check mark, and right
''' clicks open the property dialog or the menu.
''' </summary>
Public Class History_Index_026_Form

    ''' <summary>
    ''' One-based number of this form's record in dtIndex, so every lookup reads
    ''' dtIndex(pvIndex_Entry - 1); entry 3 reads dtIndex(2).
    ''' </summary>
    Dim pvIndex_Entry As Integer

    ''' <summary>
    ''' One-letter command from dtIndex_Form_026_Mode that History_Index_026_Control dispatches on.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' One-based number of the dtHistory_Data record, taken from the index record's History_Entry.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short

    ''' <summary>
    ''' History record whose fields supply the button texts and colors and the path that a click
    ''' opens.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' One-based number into dtExtension_Data, read from the history record only when a "D" entry
    ''' with a "P" image is opened.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short

    ''' <summary>
    ''' Extension record whose Path is started as the program that opens the history path.
    ''' </summary>
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' Stays False until the first History_Image_SetUP, so the buttons' starting fonts are never
    ''' disposed.
    ''' </summary>
    Dim pvFont_Created As Boolean

    Private Sub History_Index_026_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The entry number and mode are copied from the shared globals at load, so the globals
        ' must already point at this form's record when it is created.
        pvIndex_Entry = dtIndex_Form_026_Entry
        pvIndex_Mode = dtIndex_Form_026_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Position and size come from the index record, which lets each index window reopen where
        ' its record says.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The caption carries the program's process ID, so windows from different running
        ' instances can be told apart.
        Me.Text = "Access_History_Index_026(" & dtProgram_Process_ID & ")"

        ' Two lookups lead from the index record to the history record; both numbers are
        ' one-based.
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        History_Image_SetUP()

        ' Marks the record as open once the first draw is done.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub
    ''' <summary>
    ''' Command entry point for an existing window: it refreshes the entry, geometry and history
    ''' record from the shared globals, then acts on the mode letter.
    ''' </summary>
    Public Sub History_Index_026_Control()

        ' Reread on every call, so one form instance can be moved to another record by changing
        ' the globals first.
        pvIndex_Entry = dtIndex_Form_026_Entry
        pvIndex_Mode = dtIndex_Form_026_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Modes: O keeps it open, S paints selection colors, R redraws, P acts like an
        ' image-button click, E opens the target, T closes, and Q changes nothing beyond the
        ' refresh above.
        Select Case pvIndex_Mode

            ' Width was already set above; this case also marks the record as open again.
            Case "O"

                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' Only colors change here; text and icon stay as drawn, and a later R redraw brings
            ' back the status colors.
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

            ' PerformClick runs the image-button Click handler, which toggles the check mark and
            ' redraws.
            Case "P"

                History_Index_Image_Button.PerformClick()

            ' The record is marked open before the simulated click, which then runs the same
            ' open-path logic as a user click on the date button.
            Case "E"

                dtIndex(pvIndex_Entry - 1).Mode = "O"

                History_Date_Button.PerformClick()

            ' Close comes before Dispose so the form's closing events run while its controls still
            ' exist.
            Case "T"

                Me.Close()
                Dispose()

            Case "Q"

        End Select

    End Sub
    ''' <summary>
    ''' Redraws the window from pvHistry_Data_Edit and the index record: font size from an option
    ''' value, then button texts, then colors by status, then the icon.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim pvButton_Font As Font = History_Date_Button.Font
        Dim pvButton_Font_A As Font = History_Index_Image_Button.Font
        ' The current fonts are captured before any replacement, so this array holds the previous
        ' draw's fonts for disposal below.
        Dim pvOld_Fonts() As Font = {pvButton_Font, pvButton_Font_A, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font}

        ' Option value picks the bold size: 0 gives 9pt, 1 gives 9.5pt, 2 gives 10pt; any other
        ' value, such as 5, is reset to 0 and gives 9pt.
        Select Case dtOption_Select_25

            Case 0

                History_Date_Button.Font = New Font(pvButton_Font.FontFamily, 9.0!, FontStyle.Bold)
                History_History_Button.Font = New Font(pvButton_Font.FontFamily, 9.0!, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvButton_Font.FontFamily, 9.0!, FontStyle.Bold)
                History_File_Button.Font = New Font(pvButton_Font.FontFamily, 9.0!, FontStyle.Bold)

            Case 1

                History_Date_Button.Font = New Font(pvButton_Font.FontFamily, 9.5!, FontStyle.Bold)
                History_History_Button.Font = New Font(pvButton_Font.FontFamily, 9.5!, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvButton_Font.FontFamily, 9.5!, FontStyle.Bold)
                History_File_Button.Font = New Font(pvButton_Font.FontFamily, 9.5!, FontStyle.Bold)

            Case 2

                History_Date_Button.Font = New Font(pvButton_Font.FontFamily, 10.0!, FontStyle.Bold)
                History_History_Button.Font = New Font(pvButton_Font.FontFamily, 10.0!, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvButton_Font.FontFamily, 10.0!, FontStyle.Bold)
                History_File_Button.Font = New Font(pvButton_Font.FontFamily, 10.0!, FontStyle.Bold)

            Case Else

                dtOption_Select_25 = 0

                History_Date_Button.Font = New Font(pvButton_Font.FontFamily, 9.0!, FontStyle.Bold)
                History_History_Button.Font = New Font(pvButton_Font.FontFamily, 9.0!, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvButton_Font.FontFamily, 9.0!, FontStyle.Bold)
                History_File_Button.Font = New Font(pvButton_Font.FontFamily, 9.0!, FontStyle.Bold)

        End Select

        ' The image button always gets a regular 7.25pt font in its own family, whatever the size
        ' option.
        History_Index_Image_Button.Font = New Font(pvButton_Font_A.FontFamily, 7.25!)

        ' Fonts made by an earlier draw are no longer in use once replaced.
        If pvFont_Created Then
            For Each pvOld_Font As Font In pvOld_Fonts
                pvOld_Font.Dispose()
            Next
        End If
        ' From here on, each later call disposes the fonts this call just created.
        pvFont_Created = True

        ' The file button shows the history record's Button text unchanged.
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' Combined access modes are split over two lines; any other mode string is shown as
        ' stored.
        Select Case pvHistry_Data_Edit.Access_Mode

            Case "<Created+Changed>"

                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"

            Case "<Renamed+Changed>"

                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"

            Case Else

                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode

        End Select

        ' The date button shows the date on the first line and the time, to the second, on the
        ' second line.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Colors, status text and icon are set only for statuses A, D and H; any other status
        ' leaves them as the last draw left them.
        Select Case pvHistry_Data_Edit.Status

            Case "A", "D", "H"


                Select Case pvHistry_Data_Edit.Status

                    Case "A"

                        History_Status_Button.Text = "Active"

                        ' Color modes other than N and S leave the button colors unchanged for an
                        ' active entry.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode

                            ' In ordinary mode the history record's ID picks folder colors for F,
                            ' shortcut colors for L and file colors for anything else.
                            Case "N" ' Ordinary Folder

                                Select Case pvHistry_Data_Edit.ID

                                    Case "F" ' Folder

                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font

                                    Case "L" ' Shortcut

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

                            ' Special mode takes both colors from the dtColor palette by one-based
                            ' numbers on the index record; Colro_B_No 4 reads dtColor(3).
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

                ' One-based icon number used by the A and P image types.
                Dim pvIndex_Image As Integer

                pvIndex_Image = dtIndex(pvIndex_Entry - 1).Image_Number

                ' A check mark takes priority over every other icon; next the index record's own
                ' status, then its image type.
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

                                ' F uses the shared folder icon, A and P index icon tables with
                                ' Image_Number, and an unknown type clears the icon.
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                                    Case "F"

                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder

                                    Case "A"

                                        ' Image_Number 2 shows dtIcon_ABC(1).Image.
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvIndex_Image - 1).Image

                                    Case "P"

                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvIndex_Image - 1)

                                    Case Else

                                        History_Index_Image_Button.BackgroundImage = Nothing

                                End Select

                        End Select

                End Select

        End Select
    End Sub


    ''' <summary>
    ''' One handler serves all four text buttons, so a click anywhere on the entry's text opens the
    ''' same target.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_File_Button.Click

        History_Index_Button_Click_Proc_Menu()

    End Sub
    ''' <summary>
    ''' Opens the history path by the record's status and ID; every success stores the path in
    ''' dtHistory_Index_Access_Path, and every failure shows a short warning next to this window
    ''' instead of raising.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        ' Active and held entries can be opened; deleted ones only get a warning; any other status
        ' does nothing.
        Select Case pvHistry_Data_Edit.Status

            Case "A", "H"

                Select Case pvHistry_Data_Edit.ID

                    Case "F"

                        Try

                            ' The path is wrapped in quotes so a folder path with spaces reaches
                            ' Explorer as one argument.
                            Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")

                            ' Set only after Process.Start returns, so a failed start leaves the
                            ' last accessed path unchanged.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                        Catch ex As Exception

                            ' The warning form reads these shared values, so they must be set
                            ' before History_Short_Msg_Control is called; it appears at this
                            ' window's top, 100 pixels right, 350 wide.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350

                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"

                            History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try


                    Case "L"

                        Try

                            ' The path itself is started, so the shell opens it with whatever is
                            ' associated with it.
                            Process.Start(pvHistry_Data_Edit.Path)

                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                        Catch ex As Exception

                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350

                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"

                            History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try

                    Case "D"

                        ' For ID D the index image type decides: P opens the file with a program
                        ' from the extension table, anything else goes through Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                            Case "P"

                                ' Ext_Entry is one-based; Ext_Entry 2 reads dtExtension_Data(1).
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)

                                Try

                                    ' The extension's Path is the program and the quoted history
                                    ' path is its argument.
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")

                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                                Catch ex As Exception

                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350

                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"

                                    History_Short_Msg_Form.History_Short_Msg_Control()

                                End Try

                            Case Else

                                Try

                                    Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")

                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                                Catch ex As Exception

                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350

                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"

                                    History_Short_Msg_Form.History_Short_Msg_Control()

                                End Try


                        End Select

                End Select

            ' Nothing is started for a deleted entry; a narrower, 300-pixel warning is shown
            ' instead.
            Case "D"

                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300

                dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"

                History_Short_Msg_Form.History_Short_Msg_Control()

        End Select

    End Sub

    ''' <summary>
    ''' Toggles the index record's check flag between "C" and a space, then redraws so the check
    ''' icon appears or gives way to the status or type icon.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click

        ' Any value other than "C" counts as unchecked, so the first click on a blank or unknown
        ' flag sets "C".
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then

            dtIndex(pvIndex_Entry - 1).Check = " "

        Else

            dtIndex(pvIndex_Entry - 1).Check = "C"

        End If

        History_Image_SetUP()

    End Sub
    ''' <summary>
    ''' Only the right button opens the menu; the left button is handled by the Click event above.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then

            History_Index_Image_Button_MouseDown_Proc()

        End If

    End Sub
    ''' <summary>
    ''' Right click on any text button opens the property dialog for this entry.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' The dialog reads its record from dtIndex_Property, so it must be set before
            ' ShowDialog.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            ' ShowDialog blocks until the dialog closes, and only then is it disposed.
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If

    End Sub
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If

    End Sub

    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If

    End Sub

    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Asks the shared menu form for its index menu; the menu itself decides what to show.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        History_Menu_Form.History_Index_Menu_Request()

    End Sub
End Class
