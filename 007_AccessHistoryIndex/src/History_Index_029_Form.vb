''' <summary>
''' Shows one history record as a small window of five buttons: an image button plus date, access
''' kind, status and file buttons, placed and sized from its slot in the shared dtIndex table. The
''' slot number and mode come from dtIndex_Form_029_Entry and dtIndex_Form_029_Mode, which must be
''' set before Load and before each call to History_Index_029_Control. Slot and record numbers are
''' one-based, so every array access subtracts one. History_Image_SetUP paints fonts, texts, colors
''' and the icon from the history record and the slot's flags, and runs again whenever those change.
''' Left clicks on the text buttons open the recorded path, a left click on the image button toggles
''' a check mark, and right clicks open property or menu forms.
''' </summary>
Public Class History_Index_029_Form
    '
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter from dtIndex_Form_029_Mode; only History_Index_029_Control branches on it.
    ''' </summary>
    Dim pvIndex_Mode As Char
    '
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' The history record at that position; setup and click handling read its Button, Access_Mode,
    ''' Access_Date, Status, ID, Path and Ext_Entry.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data
    '
    Dim pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path names the program used to open such a file.
    ''' </summary>
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data
    '
    '   Form_Setup
    Private Sub History_Index_029_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        pvIndex_Entry = dtIndex_Form_029_Entry
        ' Load reads the slot and mode from the shared globals, so they must be set before the
        ' form is first shown; with slot 3, every dtIndex access below reads dtIndex(2).
        pvIndex_Mode = dtIndex_Form_029_Mode
        ' Form colors come from the shared option settings, not from the designer.
        Me.ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color
        '
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        ' Position and size are taken from the slot record, so the window appears where the index
        ' layout placed this entry.
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The title carries the process ID held in dtProgram_Process_ID.
        Me.Text = "Access_History_Index_029(" & dtProgram_Process_ID & ")"
        '
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' History_Entry must be at least 1 and within dtHistory_Data, because it is used one-based
        ' here.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        ' Setup reads pvHistry_Data_Edit and pvIndex_Entry, so it has to run after both are
        ' assigned above.
        Call History_Image_SetUP()
        '
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub
    '
    '   Image_Index_Control
    Public Sub History_Index_029_Control()
        '
        '   Init
        pvIndex_Entry = dtIndex_Form_029_Entry
        ' The globals are read again on each call, so one form instance can be pointed at another
        ' slot or mode by changing them first.
        pvIndex_Mode = dtIndex_Form_029_Mode
        '
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        ' Geometry and the history record are refreshed before the mode is acted on, so every
        ' branch below sees the slot's current values.
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        '
        '   Single_Imaged_Index
        Select Case pvIndex_Mode
            '
            '   Create
            Case "O"
                ' "O" reapplies the width and marks the slot "O", the same mark that Load sets.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' "S" paints the four text buttons in the selection colors without rerunning setup; a
            ' later "R" or any setup call repaints them from the record.
            Case "S"
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                '
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                '
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                '
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
                '
            Case "R"
                ' "R" repaints fonts, texts, colors and icon from the refreshed record.
                Call History_Image_SetUP()
            Case "P"
                ' "P" acts as a left click on the image button, which toggles the check mark and
                ' repaints.
                History_Index_Image_Button.PerformClick()
            Case "E"
                ' "E" marks the slot "O" and then acts as a left click on the date button, which
                ' runs the open-path logic for the record.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            Case "T"
                ' "T" closes and disposes the form; the instance must not be used after this call.
                Me.Close()
                Me.Dispose()
            Case "Q"
        End Select
        '
    End Sub
    '
    '   Setup
    Private Sub History_Image_SetUP()
        ' One-based image number from the slot, used to index dtIcon_ABC and dtExe_Program_Image.
        Dim Wrk_Image_Number As Integer
        '
        Dim date_ft As System.Drawing.Font = Me.History_Date_Button.Font
        Dim index_ft As System.Drawing.Font = Me.History_Index_Image_Button.Font
        ' dtOption_Select_25 picks the text size of the four text buttons: 0 gives 9 pt, 1 gives
        ' 9.5 pt and 2 gives 10 pt, all bold.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 9.0F, System.Drawing.FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 9.0F, System.Drawing.FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 9.0F, System.Drawing.FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 9.0F, System.Drawing.FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 9.5F, System.Drawing.FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 9.5F, System.Drawing.FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 9.5F, System.Drawing.FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 9.5F, System.Drawing.FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 10.0F, System.Drawing.FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 10.0F, System.Drawing.FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 10.0F, System.Drawing.FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 10.0F, System.Drawing.FontStyle.Bold)
            Case Else
                ' Any other value is written back to the shared option as 0 and then handled like
                ' 0, so later calls take the 9 pt branch.
                dtOption_Select_25 = 0
                History_Date_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 9.0F, System.Drawing.FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 9.0F, System.Drawing.FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 9.0F, System.Drawing.FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(date_ft.FontFamily, 9.0F, System.Drawing.FontStyle.Bold)
        End Select
        ' The image button keeps its family at a regular 7.25 pt, whatever the option value.
        History_Index_Image_Button.Font = New System.Drawing.Font(index_ft.FontFamily, 7.25)
        '
        '   Text
        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' Combined access modes are split over two lines, e.g. "<Created+Changed>" shows
        ' "<Created>" above "<Changed>"; every other mode is shown exactly as stored.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf &
                                            "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf &
                                            "<Changed>"

            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' The access date is shown in two lines, the date as yyyy/MM/dd above the time as
        ' HH:mm:ss.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf &
                                   Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Statuses A, D and H get a status text, colors and an icon; for any other status this
        ' whole block is skipped, and the buttons keep their previous colors and image.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' For an active record, the slot's Color_Mode chooses the scheme: "N"
                        ' colors by record ID, "S" uses the slot's own palette numbers.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                ' ID "F" takes the folder colors, "L" the shortcut colors, and
                                ' anything else the file colors.
                                Select Case pvHistry_Data_Edit.ID
                                    Case "F"
                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        '
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        '
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        '
                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "L"
                                        History_Date_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Date_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        '
                                        History_History_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_History_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        '
                                        History_Status_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Status_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        '
                                        History_File_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_File_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        History_Date_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_File_Font
                                        '
                                        History_History_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_File_Font
                                        '
                                        History_Status_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_File_Font
                                        '
                                        History_File_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            Case "S"
                                ' Colro_B_No and Colro_F_No are one-based indexes into dtColor;
                                ' e.g. a Colro_B_No of 4 reads dtColor(3) as the back color.
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                '
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                '
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                '
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                '
                        End Select
                    Case "H"
                        ' Hold records use the hold colors whatever the slot's Color_Mode is.
                        History_Status_Button.Text = "Hold"
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                    Case "D"
                        ' Deleted records likewise ignore Color_Mode and use the delete colors.
                        History_Status_Button.Text = "Delete"
                        History_Date_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        '
                        History_History_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        '
                        History_Status_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        '
                        History_File_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        '
                    Case Else
                        History_Status_Button.Text = "------"
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                End Select
                ' The icon follows an order: the check mark comes first, then the slot's own
                ' Status ("D" or "H"), then the slot's Image_ID; the record's Status is not
                ' consulted here.
                Wrk_Image_Number = dtIndex(pvIndex_Entry - 1).Image_Number
                If dtIndex(pvIndex_Entry - 1).Check = "C" Then
                    History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                Else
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
                                    ' "A" takes the icon from dtIcon_ABC at Image_Number minus
                                    ' one, e.g. number 1 reads dtIcon_ABC(0).
                                    History_Index_Image_Button.BackgroundImage = dtIcon_ABC(Wrk_Image_Number - 1).Image
                                Case "P"
                                    ' "P" takes the program image at the same one-based position
                                    ' in dtExe_Program_Image.
                                    History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(Wrk_Image_Number - 1)
                                Case Else
                                    ' Any other Image_ID clears the icon, so no image from an
                                    ' earlier setup remains.
                                    History_Index_Image_Button.BackgroundImage = Nothing
                            End Select
                    End Select
                End If

            Case Else
        End Select

    End Sub


    '    Series Index Process Events
    '    Control_Menu_Events
    '    Index_Activete_Events
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_File_Button.Click
        ' All four text buttons share one left-click action, so clicking any of them opens the
        ' same record.
        Call History_Index_Button_Click_Proc_Menu()
    End Sub
    '
    Private Sub History_Index_Button_Click_Proc_Menu()
        ' Active and hold records are opened; deleted records only raise a warning; any other
        ' status does nothing.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                ' The record ID selects how the path is opened: "F" in Explorer, "L" by starting
                ' the path itself, "D" as a file; other IDs do nothing.
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            ' The last opened path is stored only after Start returns, so a failed
                            ' start leaves dtHistory_Index_Access_Path unchanged.
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)                 '   Folder Access
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' On failure a warning is shown through History_Short_Msg_Form, which
                            ' reads its position, width and text from these shared globals; they
                            ' must be set before the call.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                      "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' Starting the path directly leaves it to the shell to resolve the
                            ' shortcut target.
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)                                 '   ShortCat Access
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                      "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' For a file, the slot's Image_ID decides the opener: "P" uses the program
                        ' recorded for the file's extension, anything else hands the path to
                        ' Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Ext_Entry is a one-based index into dtExtension_Data and must be
                                ' valid for "P" files.
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The file path is wrapped in double quotes so that a path
                                    ' containing spaces reaches the program as one argument.
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, Chr(34) & pvHistry_Data_Edit.Path & Chr(34))    '   File Action Access
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try

                            Case Else
                                Try
                                    ' Explorer is given the file path and opens it with the
                                    ' handler the system associates with it.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)                 '   Folder Access
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                    Case Else
                End Select
            Case "D"
                ' A deleted record starts nothing; only a narrower 300-wide warning is shown.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                      "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
            Case Else
        End Select

    End Sub
    '   Image_Control_Events
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        '
        '
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            ' The check flag toggles between "C" and a blank, and setup then repaints so the check
            ' icon appears or disappears at once.
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Call History_Image_SetUP()

    End Sub

    '
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only the right button opens the menu; a left press goes on to the Click handler, which
        ' toggles the check.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Call History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub
    ''' <summary>
    ''' A right press on a text button hands this slot's record to History_Index_Property_Form
    ''' through dtIndex_Property and shows that form modally.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        '
        If e.Button = MouseButtons.Right Then                         '   マウス右ボタン
            '
            '
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            '    Index_Property
            Call History_Index_Property_Form.ShowDialog()
            ' Disposing after the modal dialog closes means the next right click shows a newly
            ' built property form.
            Call History_Index_Property_Form.Dispose()
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' Same right-click behavior as the date button, for the file button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        '
        If e.Button = MouseButtons.Right Then                         '   マウス右ボタン
            '
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            '    Index_Property
            Call History_Index_Property_Form.ShowDialog()
            Call History_Index_Property_Form.Dispose()
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' Same right-click behavior as the date button, for the access-kind button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        '
        If e.Button = MouseButtons.Right Then                         '   マウス右ボタン
            '
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            '    Index_Property
            Call History_Index_Property_Form.ShowDialog()
            Call History_Index_Property_Form.Dispose()
            '
        End If
        '
    End Sub
    ''' <summary>
    ''' Same right-click behavior as the date button, for the status button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        '
        If e.Button = MouseButtons.Right Then                         '   マウス右ボタン
            '
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            '    Index_Property
            Call History_Index_Property_Form.ShowDialog()
            Call History_Index_Property_Form.Dispose()
            '
        End If
        '
    End Sub
    '
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        ' The menu is requested from History_Menu_Form; nothing from this form is passed along
        ' with the request.
        History_Menu_Form.History_Index_Menu_Request()
    End Sub

End Class
