''' <summary>
''' Shows one entry of the shared dtIndex table as a small form of four data buttons and an icon
''' button. The entry number and a one-letter mode are read from the globals dtIndex_Form_027_Entry
''' and dtIndex_Form_027_Mode, both at load and each time History_Index_027_Control is called, so
''' callers must set those globals first. The entry's History_Entry selects a record in
''' dtHistory_Data, and History_Image_SetUP turns that record and the entry's own fields into button
''' text, fonts, colours and an icon. A left click on a data button opens the record's path, a click
''' on the icon toggles the entry's check mark, and right clicks open the property form or the index
''' menu.
''' </summary>
Public Class History_Index_027_Form

    ''' <summary>
    ''' 1-based position of this form's entry in dtIndex, so every lookup subtracts one: entry 5
    ''' reads dtIndex(4).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter from the caller, compared against one-letter strings in
    ''' History_Index_027_Control.
    ''' </summary>
    Private pvIndex_Mode As Char

    ''' <summary>
    ''' 1-based position in dtHistory_Data, taken from the entry's History_Entry field.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record that the display and the launch logic read; it is refetched on load and on
    ''' each control call.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' 1-based position in dtExtension_Data, filled only when a "D" record with a "P" image is
    ''' launched.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is used as the program that opens the history file.
    ''' </summary>
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' Builds the form once from the globals; later changes arrive through
    ''' History_Index_027_Control instead.
    ''' </summary>
    Private Sub History_Index_027_Form_Load(sender As Object, e As EventArgs) Handles Me.Load

        pvIndex_Entry = dtIndex_Form_027_Entry
        pvIndex_Mode = dtIndex_Form_027_Mode

        ' The form's own colours come from the options, while the buttons get per-status colours
        ' in History_Image_SetUP.
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Position and size are copied from the index entry, so the entry owns the layout and the
        ' form follows it.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The caption carries the program's process ID.
        Me.Text = "Access_History_Index_027(" & dtProgram_Process_ID & ")"

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' The record must be loaded before History_Image_SetUP runs, because the setup reads
        ' nothing but pvHistry_Data_Edit and dtIndex.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        History_Image_SetUP()

        ' Marks the entry as open only after setup has finished.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub
    ''' <summary>
    ''' Entry point for other code to drive an already loaded form; it rereads the entry and mode
    ''' globals and refreshes the geometry and record before acting on the mode.
    ''' </summary>
    Public Sub History_Index_027_Control()

        pvIndex_Entry = dtIndex_Form_027_Entry
        pvIndex_Mode = dtIndex_Form_027_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Modes other than the seven listed fall through and do nothing beyond the refresh above.
        Select Case pvIndex_Mode

            ' "O" stamps the entry as open again without rebuilding the buttons.
            Case "O"

                Me.Width = dtIndex(pvIndex_Entry - 1).Width

                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' "S" paints all four data buttons in the selection colours, overriding the status
            ' colours until a later "R" or setup repaints them.
            Case "S"

                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' "R" rebuilds text, colours and icon from the refreshed record.
            Case "R"

                History_Image_SetUP()

            ' "P" reuses the icon button's click handler, so it toggles the check mark and
            ' redraws, the same as a user click.
            Case "P"

                History_Index_Image_Button.PerformClick()

            ' "E" resets the mode to open and then simulates a date button click, which launches
            ' the record's path through History_Index_Button_Click_Proc_Menu.
            Case "E"

                dtIndex(pvIndex_Entry - 1).Mode = "O"

                History_Date_Button.PerformClick()

            ' "T" closes and disposes the form; the Exit Sub keeps anything else from touching the
            ' disposed form.
            Case "T"

                Me.Close() : Me.Dispose() : Exit Sub

            Case "Q"

                Exit Sub

        End Select

    End Sub
    ''' <summary>
    ''' Repaints every button from the current record and entry. It returns early in three places,
    ''' so the icon step is reached only for statuses A, D and H, and only when no check mark or D/H
    ''' entry status decides the icon first.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim wkiImage_No As Integer

        ' The existing fonts supply only the family; size and style are replaced below.
        Dim wkFont020_Date As Font = History_Date_Button.Font
        Dim wkFont020_Title As Font = History_Index_Image_Button.Font

        ' Option 25 picks the data button size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt,
        ' all bold.
        Select Case dtOption_Select_25

            Case 0

                History_Date_Button.Font = New Font(wkFont020_Date.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont020_Date.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont020_Date.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont020_Date.FontFamily, 9, FontStyle.Bold)

            Case 1

                History_Date_Button.Font = New Font(wkFont020_Date.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont020_Date.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont020_Date.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont020_Date.FontFamily, 9.5, FontStyle.Bold)

            Case 2

                History_Date_Button.Font = New Font(wkFont020_Date.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont020_Date.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont020_Date.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont020_Date.FontFamily, 10, FontStyle.Bold)

            ' Any other value is written back as 0 in the shared option, so later forms also see 0
            ' and use 9 pt.
            Case Else

                dtOption_Select_25 = 0

                History_Date_Button.Font = New Font(wkFont020_Date.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont020_Date.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont020_Date.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont020_Date.FontFamily, 9, FontStyle.Bold)

        End Select

        ' The icon button always gets 7.25 pt text in its own font family, whatever option 25 is.
        History_Index_Image_Button.Font = New Font(wkFont020_Title.FontFamily, 7.25)

        ' The file button shows the record's Button field as stored.
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' The two combined access modes are split across two lines; any other mode is shown
        ' unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbNewLine &
                               "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbNewLine &
                               "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' Date and time go on separate lines, for example 2023/04/01 then 14:05:09.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbNewLine &
                                   Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Only statuses A, D and H are painted; any other status exits here, leaving the old
        ' colours and icon on the form.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' Active records take their colours from the entry's Color_Mode: "N" uses
                        ' colours by record type and "S" uses per-entry palette slots. Any other
                        ' Color_Mode leaves the colours unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                ' Record ID "F" gets the folder colours, "L" gets the shortcut
                                ' button colours, and every other ID gets the file colours.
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
                            ' Colro_B_No and Colro_F_No are 1-based slots in dtColor, so a
                            ' background number of 3 reads dtColor(2).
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
                    ' Hold and delete records use fixed option colours whatever the entry's
                    ' Color_Mode is.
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
            Case Else
                Exit Sub
        End Select

        ' Read before the check and status tests, but used only by the "A" and "P" image cases.
        wkiImage_No = dtIndex(pvIndex_Entry - 1).Image_Number

        ' A check mark has the highest priority and replaces any other icon.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                Exit Sub
        End Select

        ' These tests use the entry's Status, not the record's, so an entry marked D or H shows
        ' that icon even when the record is active.
        Select Case dtIndex(pvIndex_Entry - 1).Status
            Case "D"
                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                Exit Sub
            Case "H"
                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                Exit Sub
        End Select

        ' Image_ID selects the icon source: the fixed folder icon, slot Image_Number-1 of
        ' dtIcon_ABC, or slot Image_Number-1 of dtExe_Program_Image; unknown IDs clear the icon.
        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
            Case "F"
                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
            Case "A"
                History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkiImage_No - 1).Image
            Case "P"
                History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wkiImage_No - 1)
            Case Else
                History_Index_Image_Button.BackgroundImage = Nothing
        End Select

    End Sub
    ''' <summary>
    ''' All four data buttons share one left-click action, so a click on any of them opens the
    ''' record.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Opens the record's target, chosen by its status and ID. On success the path is stored in
    ''' dtHistory_Index_Access_Path; on failure a warning goes through the shared dtShort_* globals
    ''' to History_Short_Msg_Form and nothing is stored.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        ' Active and held records go on to the launch step below; deleted records only get a
        ' warning, and any other status does nothing.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
            Case "D"
                ' The message box is placed at the form's top and 100 pixels to the right of its
                ' left edge, so a form at left 200 puts it at 300.
                dtShort_Mag_Top = CShort(Me.Top)
                dtShort_Msg_Left = CShort(Me.Left + 100)
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                      "削除されたショートカットです。"
                ' The message globals must all be set before this call, because
                ' History_Short_Msg_Control takes no arguments.
                History_Short_Msg_Form.History_Short_Msg_Control() : Exit Sub
            Case Else
                Exit Sub
        End Select

        ' ID "F" opens a folder, "L" opens a shortcut, "D" opens a file, and any other ID does
        ' nothing.
        Select Case pvHistry_Data_Edit.ID

            Case "F"
                Try
                    ' The path is wrapped in double quotes so Explorer receives a path with spaces
                    ' as a single argument.
                    Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                Catch ex As Exception
                    dtShort_Mag_Top = CShort(Me.Top)
                    dtShort_Msg_Left = CShort(Me.Left + 100)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                     "登録されたフォルダにアクセスできません。"
                    History_Short_Msg_Form.History_Short_Msg_Control() : Exit Sub
                End Try
            Case "L"
                Try
                    ' Passing only the path lets the shell open it with whatever is associated
                    ' with it.
                    Process.Start(pvHistry_Data_Edit.Path)
                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                Catch ex As Exception
                    dtShort_Mag_Top = CShort(Me.Top)
                    dtShort_Msg_Left = CShort(Me.Left + 100)
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                        "登録されたショートカットにアクセスできません。"
                    History_Short_Msg_Form.History_Short_Msg_Control() : Exit Sub
                End Try
            Case "D"
                ' A file whose entry image is "P" is opened with the program from its extension
                ' record; any other file is handed to Explorer.
                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                    Case "P"

                        ' Ext_Entry is 1-based like the other entry numbers, so 2 reads
                        ' dtExtension_Data(1).
                        pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                        pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)

                        Try
                            ' The extension's Path is the program to run, and the quoted history
                            ' path is its only argument.
                            Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = CShort(Me.Top)
                            dtShort_Msg_Left = CShort(Me.Left + 100)
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                            "登録されたファイルにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control() : Exit Sub
                        End Try
                    Case Else
                        Try
                            Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = CShort(Me.Top)
                            dtShort_Msg_Left = CShort(Me.Left + 100)
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                "登録されたファイルにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control() : Exit Sub
                        End Try
                End Select

        End Select

    End Sub
    ''' <summary>
    ''' Toggles the entry's check between "C" and a single space, then redraws so the check icon
    ''' appears or disappears.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        ' If the record's status is not A, D or H, the setup returns before the icon step, so the
        ' icon does not change even though Check has flipped.
        History_Image_SetUP()

    End Sub
    ''' <summary>
    ''' Only the right button is handled here; left clicks reach the Click handler instead.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown

        If e.Button = MouseButtons.Right Then : History_Index_Image_Button_MouseDown_Proc() : End If

    End Sub
    ''' <summary>
    ''' A right click on any of the four data buttons hands this entry to the property dialog
    ''' through dtIndex_Property, shows it modally, then disposes it.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' dtIndex_Property must be set before ShowDialog because the dialog is given no other
            ' input.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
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
    ''' Right clicking the icon asks History_Menu_Form for the index menu; this form passes no entry
    ''' data with the request.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        History_Menu_Form.History_Index_Menu_Request()

    End Sub
End Class
