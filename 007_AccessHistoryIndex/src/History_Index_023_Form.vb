''' <summary>
''' Shows one history entry as a row of four data buttons (date, access kind, status, file) plus an
''' image button, placed and sized from a 1-based slot in the shared dtIndex array. Load and
''' History_Index_023_Control both read the slot number and mode from dtIndex_Form_023_Entry and
''' dtIndex_Form_023_Mode, so a caller must set those globals before showing the form or calling
''' Control. History_Image_SetUP repaints fonts, texts, colours and the icon from the slot and its
''' linked dtHistory_Data record. A left click on a data button opens the recorded path according to
''' its ID, and a click on the image button toggles the slot's check mark and repaints. Right clicks
''' open the property dialog or the pop-up menu, and the fields keep the slot and its records
''' between these calls.
''' </summary>
Public Class History_Index_023_Form
    ''' <summary>
    ''' 1-based position of this row in dtIndex; every access subtracts 1, so entry 3 reads
    ''' dtIndex(2).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode character read on Load and on each Control call; only Control branches on it.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based index into dtHistory_Data, taken from the slot's History_Entry; 0 would address
    ''' element -1 and throw.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record that drives every text, colour and launch decision; it is refreshed from
    ''' dtHistory_Data whenever the slot is re-read.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' 1-based index into dtExtension_Data, set only when a data entry with a program image is
    ''' launched.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is used as the program that opens the history file.
    ''' </summary>
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data
    ''' <summary>
    ''' Stays False until History_Image_SetUP first runs; it decides whether the fonts being
    ''' replaced are disposed.
    ''' </summary>
    Dim pvFont_Created As Boolean

    '========================================
    '  Private Sub History_Index_023_Form_Load
    '========================================
    Private Sub History_Index_023_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Slot and mode come from globals the caller fills before the form is loaded.
        pvIndex_Entry = dtIndex_Form_023_Entry
        pvIndex_Mode = dtIndex_Form_023_Mode

        'Font&Col
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        'Size
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        'Title
        Me.Text = "Access_History_Index_023(" & dtProgram_Process_ID & ")"

        'File_Data_Entry
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' Must run before History_Image_SetUP, which reads this record for all button texts and
        ' colours.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        'Button_SetUP
        History_Image_SetUP()

        'Index_Mode
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub

    '========================================
    '  Public Sub History_Index_023_Control
    '========================================
    Public Sub History_Index_023_Control()
        ' Re-reads the globals on every call, so one instance can be moved to another slot or
        ' given a new command.
        pvIndex_Entry = dtIndex_Form_023_Entry
        pvIndex_Mode = dtIndex_Form_023_Mode

        'Size
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        ' Position and size are reapplied before any mode is handled, whatever the mode.
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        'File_Data_Entry
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' The record is refreshed here, but the buttons show it only after a later repaint such as
        ' mode "R".
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        'Mode=Open
        Select Case pvIndex_Mode
            '---------------------------------------------------------------------------
            Case "O"    'Open
                ' Width is reapplied from the slot, although it was already set above.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                ' Marks the slot as open in the shared index.
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' Highlights only the four data buttons with the selection colours; the image button
            ' keeps its look, and a later "R" repaints them with their normal colours.
            Case "S"    'Set_Focus
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' Reset repaints the whole row from the slot and record re-read above.
            Case "R"    'Reset
                History_Image_SetUP()

            ' PerformClick runs History_Index_Image_Button_Click, so this toggles the check mark
            ' and repaints.
            Case "P"    'Enter
                History_Index_Image_Button.PerformClick()

            ' The slot is marked open before the launch is simulated.
            Case "E"    'Edit
                dtIndex(pvIndex_Entry - 1).Mode = "O"

                ' Clicking the date button runs History_Index_Button_Click_Proc_Menu, which opens
                ' the recorded path.
                History_Date_Button.PerformClick()

            Case "T"    'Exit
                ' Close is called before Dispose, so the form's closing events run first.
                Close()
                MyBase.Dispose()       'Dispose this instance of form

            ' "Q" and any character not listed leave the row as it is after the repositioning
            ' above.
            Case "Q"

        End Select

    End Sub

    '=================================
    '  Private Sub History_Image_SetUP
    '=================================
    Private Sub History_Image_SetUP()

        Dim pvFontFamily23 As System.Drawing.Font
        Dim pvFontFamily45 As System.Drawing.Font

        ' The current fonts are saved before new ones are assigned, so the old objects can still
        ' be disposed after the swap.
        pvFontFamily23 = History_Date_Button.Font
        pvFontFamily45 = History_Index_Image_Button.Font
        Dim pvOldFont_History As System.Drawing.Font = History_History_Button.Font
        Dim pvOldFont_Status As System.Drawing.Font = History_Status_Button.Font
        Dim pvOldFont_File As System.Drawing.Font = History_File_Button.Font

        Dim pvX As Integer

        '-------------------------------------------------------------------------------------------
        Select Case dtOption_Select_25
            ' Option values 0, 1 and 2 give bold 9, 9.5 and 10 point text, each in the family of
            ' the date button's current font.
            Case 0      '小 9
                History_Date_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 9, FontStyle.Bold)
            Case 1      '中 9.5
                History_Date_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 9.5, FontStyle.Bold)

            Case 2      '大 10
                History_Date_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 10, FontStyle.Bold)

            ' Any other option value is written back to the global as 0 and the 9 point size is
            ' used.
            Case Else  '初期化
                dtOption_Select_25 = 0
                History_Date_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(pvFontFamily23.FontFamily, 9, FontStyle.Bold)

        End Select


        ' The image button always gets a regular 7.25 point font, whatever the size option is.
        History_Index_Image_Button.Font = New System.Drawing.Font(pvFontFamily45.FontFamily, 7.25)       'Exec_No
        ' On the first call the fonts on the buttons are the form's initial ones and are not
        ' disposed; on later calls they are the fonts this routine created last time.
        If pvFont_Created Then
            pvFontFamily23.Dispose()
            pvOldFont_History.Dispose()
            pvOldFont_Status.Dispose()
            pvOldFont_File.Dispose()
            pvFontFamily45.Dispose()
        End If
        ' From here on, each repaint disposes the fonts it replaces.
        pvFont_Created = True

        '** Move_File_Data
        History_File_Button.Text = pvHistry_Data_Edit.Button

        '------
        '-----------------------------------------------------------------------------------------
        Select Case pvHistry_Data_Edit.Access_Mode
            ' The two combined access kinds are split onto two lines; any other Access_Mode is
            ' shown as it is.
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"

            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"

            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode

        End Select
        ' The date is shown on two lines, date over time, for example 2020/01/05 above 13:04:09.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        '------
        '-----------------------------------------------------------------------------------------
        Select Case pvHistry_Data_Edit.Status
            ' Only statuses "A", "D" and "H" reach this block; for any other status the status
            ' text, colours and icon keep what the last repaint set.
            Case "A", "D", "H"

                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' Colour mode "N" picks colours from the record's ID, "S" uses the slot's
                        ' own colour numbers, and any other mode leaves the colours unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                Select Case pvHistry_Data_Edit.ID
                                    ' Folder, shortcut and file entries each have their own option
                                    ' colour pair.
                                    Case "F"        'Folder
                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font

                                    Case "L"        'Shortcut
                                        History_Date_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Date_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_History_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_History_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_Status_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Status_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_File_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_File_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                                    Case Else           'File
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
                                ' Colour numbers are 1-based into dtColor, so a background number
                                ' of 4 reads dtColor(3).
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
                        ' Hold and Delete colours override the colour mode, so those rows look the
                        ' same whatever mode the slot is in.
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

                ' 1-based image number, used below for the ABC icon and program image arrays.
                pvX = dtIndex(pvIndex_Entry - 1).Image_Number
                '* Left_Image
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    ' A check mark wins over every other icon, so a checked row shows the check
                    ' icon whatever its status.
                    Case "C"
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check

                    Case Else
                        ' This branch tests the slot's own Status, not the history record's Status
                        ' tested above.
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case "D"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                            Case "H"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold

                            Case Else   'Status <> D, H
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "F"        'Folder
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case "A"        'ABC
                                        ' Image number 1 reads dtIcon_ABC(0).
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvX - 1).Image
                                    Case "P"        'Program
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image((pvX - 1))
                                    Case Else
                                        ' Any other image ID clears the icon.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select

                        End Select

                End Select

        End Select

    End Sub

    '-----------------------------------------------------------------------------------------
    ' *CommandButton_Click_Proc
    '-----------------------------------------------------------------------------------------

    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click

        ' All four data buttons share this handler, so a left click on any of them opens the same
        ' entry.
        History_Index_Button_Click_Proc_Menu()

    End Sub

    '------------------------
    Private Sub History_Index_Button_Click_Proc_Menu()

        '------
        '-----------------------------------------------------------------------------------------
        Select Case pvHistry_Data_Edit.Status
            ' Active and held entries can be launched, deleted ones only show a warning, and any
            ' other status does nothing.
            Case "A", "H"                                   '######## 非活性ファイルは動作不能
                '------
                '-----------------------------------------------------------------------------------------
                Select Case pvHistry_Data_Edit.ID
                    '---------------------------------------------------------------------------
                    Case "F"                    'Folder
                        Try
                            ' Explorer is started with the folder path; the path is saved to
                            ' dtHistory_Index_Access_Path only when Start does not throw.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)                       'フォルダーのショートカットを開く
                            '* Save
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The message globals are filled with a position beside this row and a
                            ' width before History_Short_Msg_Control is called.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try

                    '---------------------------------------------------------------------------
                    Case "L"                    'Short_Cut
                        Try
                            ' Passing only the path lets the shell open the shortcut with its
                            ' associated handler.
                            Process.Start(pvHistry_Data_Edit.Path)                       'ショートカットを開く
                            '* Save
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try

                    '---------------------------------------------------------------------------
                    Case "D"         'file_Data_ID                       File & Program_File_Create
                        '------
                        '-----------------------------------------------------------------------------------------
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            '---------------------------------------------------------------------------
                            Case "P"                'File_Data_Path=Program       Extension_Part

                                '* Extension_Path
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' The record's Ext_Entry is 1-based, so entry 2 reads
                                ' dtExtension_Data(1).
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)

                                Try
                                    ' The file path is wrapped in double quotes so a path with
                                    ' spaces reaches the program as one argument, for example
                                    ' "C:\My Docs\a.txt".
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")                       'ファイルを開く
                                    '* Save
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()

                                End Try

                            Case Else                   'File_Data_Path<>Program
                                Try
                                    ' Entries without a program image are opened through Explorer,
                                    ' as for folders.
                                    Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)                       'ファイルを開く
                                    '* Save
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()

                                End Try
                        End Select

                End Select

                '---------------------------------------------------------------------------
            Case "D"
                ' A deleted entry is never launched; only the warning is shown, in a narrower 300
                ' wide box.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()

        End Select


    End Sub

    '-----------------------------------------------------------------------------------------
    ' *Check_Image_Click
    '-----------------------------------------------------------------------------------------

    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click

        ' Toggles between "C" and a single space; any value other than "C" becomes "C".
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        ' Repaints so the icon switches at once between the check icon and the status or type
        ' icon.
        History_Image_SetUP()

    End Sub

    '-----------------------------------------------------------------------------------------
    ' *CommandButton_MouseDown_Proc
    '-----------------------------------------------------------------------------------------

    '--------------
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only the right button opens the pop-up menu; a left press goes on to the Click handler
        ' that toggles the check.
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    '--------------
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        ' The slot is copied to dtIndex_Property before the dialog opens, so the dialog has the
        ' selected entry available.
        If e.Button = MouseButtons.Right Then
            '===================================
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            ' ShowDialog blocks until the dialog closes, and Dispose then releases that instance
            ' so the next right click opens a new one.
            History_Index_Property_Form.ShowDialog()            'Form_Start
            History_Index_Property_Form.Dispose()

        End If
    End Sub

    '--------------
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        ' Same property dialog flow as the date button's right click.
        If e.Button = MouseButtons.Right Then
            '===================================
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            History_Index_Property_Form.ShowDialog()            'Form_Start
            History_Index_Property_Form.Dispose()

        End If
    End Sub

    '--------------
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        ' Same property dialog flow as the date button's right click.
        If e.Button = MouseButtons.Right Then
            '===================================
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            History_Index_Property_Form.ShowDialog()            'Form_Start
            History_Index_Property_Form.Dispose()

        End If
    End Sub

    '--------------
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        ' Same property dialog flow as the date button's right click.
        If e.Button = MouseButtons.Right Then
            '===================================
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            History_Index_Property_Form.ShowDialog()            'Form_Start
            History_Index_Property_Form.Dispose()

        End If
    End Sub

    '--------------
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        ' History_Index_Menu_Request is called on the menu form with no arguments.
        History_Menu_Form.History_Index_Menu_Request()        'Pop_Up_Menu_Form

    End Sub
End Class
