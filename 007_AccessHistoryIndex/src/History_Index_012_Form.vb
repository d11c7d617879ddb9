''' <summary>
''' Shows one history index entry as a row of four text buttons (date, access kind, status, file
''' name) and an image button, taking its position, size, colours and record from shared arrays.
''' Both the Load handler and History_Index_012_Control read the entry number and mode from
''' dtIndex_Form_012_Entry and dtIndex_Form_012_Mode, so callers must set those globals first. The
''' entry number is 1-based and selects a slot in dtIndex, whose History_Entry in turn selects the
''' record in dtHistory_Data. History_Image_SetUP repaints fonts, texts, colours and the icon from
''' that state, and is rerun after each change. A left click on a text button launches the recorded
''' path, a left click on the image toggles the entry's check mark, and right presses open the
''' property dialog or the index menu.
''' </summary>
Public Class History_Index_012_Form

    ''' <summary>
    ''' 1-based number of this form's slot in dtIndex; every lookup subtracts 1, so 0 or a value
    ''' past the array's end fails on the first access.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Last command character copied from dtIndex_Form_012_Mode; History_Index_012_Control branches
    ''' on it.
    ''' </summary>
    Private pvIndex_Mode As Char

    ''' <summary>
    ''' 1-based position of the shown record in dtHistory_Data, taken from the slot's History_Entry.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' Record read from dtHistory_Data on load and on each control call; texts, colours and the
    ''' launch action all read this field rather than the array.
    ''' </summary>
    Private pvHistry_Data_Edit As History_Module_Table.Dummy_History_Data

    ''' <summary>
    ''' 1-based position in dtExtension_Data, set only when an ID 'D' record whose slot Image_ID is
    ''' 'P' is launched.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is run as the program for that launch.
    ''' </summary>
    Private pvExtension_Data_Edit As History_Module_Table.Dummy_dtExtension_Data

    ''' <summary>
    ''' True once History_Image_SetUP has put its own fonts on the buttons.
    ''' </summary>
    Private pvFont_Created As Boolean

    ''' <summary>
    ''' Geometry is copied from the dtIndex slot so the form opens exactly over it, and the record
    ''' is read before History_Image_SetUP because that method draws only from pvHistry_Data_Edit.
    ''' Marking the slot 'O' comes last, after the form is fully painted.
    ''' </summary>
    Private Sub History_Index_012_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        pvIndex_Entry = dtIndex_Form_012_Entry
        pvIndex_Mode = dtIndex_Form_012_Mode

        Me.ForeColor = History_Module_Color.dtOption_Color_Form_Font

        Me.BackColor = History_Module_Color.dtOption_Color_Form_Color

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left

        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The caption carries dtProgram_Process_ID; for example, a value of 4120 gives
        ' Access_History_Index_012(4120).
        Me.Text = "Access_History_Index_012(" & CStr(dtProgram_Process_ID) & ")"

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry

        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Call History_Image_SetUP()

        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub

    ''' <summary>
    ''' Entry point for other code once the form exists. It rereads the entry and mode globals,
    ''' repositions the form over the slot and reloads the record before acting on the mode, so even
    ''' a 'T' close moves the form first. Only 'R' and 'P' (through the image click) repaint; 'Q'
    ''' and unlisted modes do nothing beyond reloading the position and the record.
    ''' </summary>
    Public Sub History_Index_012_Control()

        pvIndex_Entry = dtIndex_Form_012_Entry
        pvIndex_Mode = dtIndex_Form_012_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left

        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry

        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Select Case pvIndex_Mode
            Case Is = "O"

                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' 'S' paints the four text buttons in the selection colours while the image button
            ' keeps its look; a later 'R' repaints them from the record.
            Case Is = "S"
                History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

                History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

                History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

                History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

            Case Is = "R"

                Call History_Image_SetUP()

            Case Is = "P"
                ' 'P' goes through the image button's click handler, so it toggles the check mark
                ' and repaints exactly as a user click would.
                History_Index_Image_Button.PerformClick()

            Case Is = "E"
                ' 'E' resets the slot mode to 'O' before simulating a click on the date button,
                ' which runs the same launch logic as a user click.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

            Case Is = "T"

                ' Close is followed by Dispose, so no member of this instance may be used after
                ' this branch.
                Me.Close()
                Me.Dispose()
            Case Is = "Q"

        End Select

    End Sub

    ''' <summary>
    ''' Repaints the whole entry from pvHistry_Data_Edit and the dtIndex slot: fonts first, then
    ''' texts, then colours and the icon. The colour and icon part runs only for record status 'A',
    ''' 'D' or 'H'; for any other status, the buttons keep whatever status text, colours and image
    ''' they already had.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim L_Image_No As Integer

        ' The current fonts are captured before they are replaced, so they can be disposed below
        ' once they are fonts this method created.
        Dim F_Data_Button_Font As Font = Me.History_Date_Button.Font
        Dim F_Index_Image_Button_Font As Font = Me.History_Index_Image_Button.Font
        Dim F_History_Button_Font As Font = Me.History_History_Button.Font
        Dim F_Status_Button_Font As Font = Me.History_Status_Button.Font
        Dim F_File_Button_Font As Font = Me.History_File_Button.Font

        ' dtOption_Select_25 picks the text size: 0 gives 9pt, 1 gives 9.5pt and 2 gives 10pt, all
        ' bold and all in the date button's font family.
        Select Case dtOption_Select_25
            Case Is = 0
                History_Date_Button.Font = New Font(F_Data_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(F_Data_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(F_Data_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(F_Data_Button_Font.FontFamily, 9, FontStyle.Bold)

            Case Is = 1
                History_Date_Button.Font = New Font(F_Data_Button_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(F_Data_Button_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(F_Data_Button_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(F_Data_Button_Font.FontFamily, 9.5, FontStyle.Bold)

            Case Is = 2
                History_Date_Button.Font = New Font(F_Data_Button_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(F_Data_Button_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(F_Data_Button_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(F_Data_Button_Font.FontFamily, 10, FontStyle.Bold)

            ' Any other value is written back to the shared option as 0 and drawn at 9pt; for
            ' example, 7 becomes 0.
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(F_Data_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(F_Data_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(F_Data_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(F_Data_Button_Font.FontFamily, 9, FontStyle.Bold)

        End Select

        ' The image button always gets a regular 7.25pt font in its own family, whatever the size
        ' option is.
        History_Index_Image_Button.Font = New Font(F_Index_Image_Button_Font.FontFamily, 7.25)

        ' On the first call the captured fonts are the ones the designer assigned, and they are
        ' not disposed. From the second call on, they are the fonts the previous call created and
        ' that have just been replaced.
        If pvFont_Created Then
            F_Data_Button_Font.Dispose()
            F_History_Button_Font.Dispose()
            F_Status_Button_Font.Dispose()
            F_File_Button_Font.Dispose()
            F_Index_Image_Button_Font.Dispose()
        End If
        pvFont_Created = True

        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' The two combined access modes are split across two lines; every other value is shown as
        ' stored.
        Select Case pvHistry_Data_Edit.Access_Mode

            Case Is = "<Created+Changed>"

                History_History_Button.Text = "<Created>" & ControlChars.NewLine & "<Changed>"

            Case Is = "<Renamed+Changed>"

                History_History_Button.Text = "<Renamed>" & ControlChars.NewLine & "<Changed>"

            Case Else

                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode

        End Select

        ' Date and time are shown on two lines: yyyy/MM/dd on the first and a 24-hour time such as
        ' 14:05:09 on the second.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, _
                                          "yyyy/MM/dd") _
                                          & ControlChars.NewLine _
                                          & Format(pvHistry_Data_Edit.Access_Date, _
                                          "HH:mm:ss")

        Select Case pvHistry_Data_Edit.Status

            Case Is = "A", "D", "H"

                Select Case pvHistry_Data_Edit.Status
                    Case Is = "A"
                        History_Status_Button.Text = "Active"

                        ' For 'A', the slot's Color_Mode decides the colours. 'N' colours by
                        ' record ID: 'F' gets the folder colours, 'L' the Shcat button colours and
                        ' anything else the file colours. 'S' uses the slot's own palette entries,
                        ' and any other colour mode leaves the colours unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case Is = "N"
                                Select Case pvHistry_Data_Edit.ID
                                    Case Is = "F"

                                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font

                                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font

                                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font

                                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font

                                    Case Is = "L"

                                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Shcat_Button
                                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Shcat_Button_Font

                                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Shcat_Button
                                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Shcat_Button_Font

                                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Shcat_Button
                                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Shcat_Button_Font

                                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Shcat_Button
                                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Shcat_Button_Font

                                    Case Else

                                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_File_Back
                                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_File_Font

                                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_File_Back
                                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_File_Font

                                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_File_Back
                                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_File_Font

                                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_File_Back
                                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_File_Font

                                End Select


                            Case Is = "S"

                                ' Colro_B_No and Colro_F_No are 1-based positions in dtColor; for
                                ' example, Colro_B_No 3 reads dtColor(2).
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select

                    ' 'H' and 'D' ignore Color_Mode and always use the hold or delete colours.
                    Case Is = "H"
                        History_Status_Button.Text = "Hold"

                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                    Case Is = "D"
                        History_Status_Button.Text = "Delete"

                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Delete_Back
                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Delete_Font

                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Delete_Back
                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Delete_Font

                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Delete_Back
                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Delete_Font

                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Delete_Back
                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Delete_Font

                    Case Else
                        History_Status_Button.Text = "------"

                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font


                End Select

                ' Image_Number is 1-based into dtIcon_ABC or dtExe_Program_Image; it is read for
                ' every shown status but used only for image kinds 'A' and 'P'.
                L_Image_No = dtIndex(pvIndex_Entry - 1).Image_Number

                ' The icon follows a fixed priority. A check mark wins first, then the slot's own
                ' Status ('D' or 'H', read from dtIndex, not from the record), then the slot's
                ' Image_ID; an unknown Image_ID clears the image.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case Is = "C"
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case Is = "D"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                            Case Is = "H"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                            Case Else
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case Is = "F"
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case Is = "A"
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(L_Image_No - 1).Image
                                    Case Is = "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(L_Image_No - 1)
                                    Case Else
                                        History_Index_Image_Button.BackgroundImage = Nothing

                                End Select
                        End Select

                End Select


        End Select

    End Sub

    ''' <summary>
    ''' All four text buttons share one left-click action; right presses arrive through the separate
    ''' MouseDown handlers below.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_Status_Button.Click, History_File_Button.Click, History_History_Button.Click

        History_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Launches the record according to its status and ID. Only 'A' and 'H' records launch, and
    ''' among them only IDs 'F', 'L' and 'D'; a 'D' status shows a notice and other statuses do
    ''' nothing. On success, the launched path is stored in dtHistory_Index_Access_Path. If
    ''' Process.Start throws, the position, width and text go into the shared dtShort_* globals
    ''' before History_Short_Msg_Control is called.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        Select Case pvHistry_Data_Edit.Status

            Case Is = "A", "H"

                Select Case pvHistry_Data_Edit.ID

                    Case Is = "F"

                        Try
                            ' ID 'F' opens the path in Explorer; the path is recorded only after
                            ' Start returns without an exception.
                            Call System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception

                            ' The notice is placed level with the form's top, 100 pixels right of
                            ' its left edge, with a warning that the registered folder cannot be
                            ' accessed.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & ControlChars.NewLine & _
                                "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    Case Is = "L"

                        Try
                            ' ID 'L' hands the path itself to the shell, which opens it with
                            ' whatever the system associates with it.
                            Call System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception

                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & ControlChars.NewLine & _
                                "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    ' For ID 'D', the slot's Image_ID decides: 'P' runs the program named in the
                    ' extension record, and any other value opens the path in Explorer.
                    Case Is = "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case Is = "P"

                                ' Ext_Entry is 1-based into dtExtension_Data, so it must be at
                                ' least 1 here.
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The record path is wrapped in double quotes so a path
                                    ' containing spaces reaches the program as one argument; for
                                    ' example, C:\Work Files\a.txt is passed as "C:\Work
                                    ' Files\a.txt".
                                    Call System.Diagnostics.Process.Start _
                                        (pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.NewLine & _
                                        "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Call System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception

                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.NewLine & _
                                        "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select

                End Select

            Case Is = "D"

                ' Records with status 'D' are never launched; instead, a 300-pixel-wide notice
                ' says the shortcut was deleted.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300

                dtShort_Mag = "*W ショートカットの実行" & ControlChars.NewLine & _
                    "削除されたショートカットです。"

                History_Short_Msg_Form.History_Short_Msg_Control()

        End Select

    End Sub

    ''' <summary>
    ''' Toggles the slot's Check between 'C' and a single space, then repaints. The check icon
    ''' therefore appears, or gives way again to the status or image icon. The flag is kept in
    ''' dtIndex, not in this form.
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
    ''' A right press on the image button asks History_Menu_Form for its index menu; only a left
    ''' click reaches the Click handler that toggles the check.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    ''' <summary>
    ''' A right press copies the slot into dtIndex_Property, shows the property form modally and
    ''' disposes it once the dialog returns. The next right press then works with a newly created
    ''' default instance.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            History_Index_Property_Form.ShowDialog()

            History_Index_Property_Form.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Opens the same property dialog as a right press on the date button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            History_Index_Property_Form.ShowDialog()

            History_Index_Property_Form.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Opens the same property dialog as a right press on the date button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            History_Index_Property_Form.ShowDialog()

            History_Index_Property_Form.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Opens the same property dialog as a right press on the date button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            History_Index_Property_Form.ShowDialog()

            History_Index_Property_Form.Dispose()

        End If
    End Sub

    Private Sub History_Index_Image_Button_MouseDown_Proc()

        History_Menu_Form.History_Index_Menu_Request()

    End Sub

End Class
