''' <summary>
''' Shows one history entry as four text buttons (date, access kind, status, file) and an image
''' button, placed at the position and size stored in a shared dtIndex slot. On Load and on each
''' History_Index_046_Control call, the form reads the slot number and a one-letter mode from shared
''' globals, copies the slot's geometry and looks up the history record through the slot's
''' History_Entry. The mode then decides whether to repaint, simulate a click or close.
''' History_Image_SetUP paints text, fonts, colors and icon from that record and slot. A left click
''' on a text button launches the recorded path, a right click opens the property dialog, and the
''' image button toggles a check mark or, on right click, requests the menu form; results go back
''' into dtIndex, dtHistory_Index_Access_Path and the short-message globals.
''' </summary>
Public Class History_Index_046_Form
    ''' <summary>
    ''' 1-based slot number into dtIndex; every access subtracts 1, so entry 1 reads dtIndex(0) and
    ''' 0 would throw an index error.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Command letter copied from dtIndex_Form_046_Mode; only History_Index_046_Control branches on
    ''' it.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' 1-based position in dtHistory_Data, taken from the slot's History_Entry.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record fetched for the slot; History_Image_SetUP and the click handler read Status,
    ''' ID, Path and the other fields from it.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' 1-based position in dtExtension_Data; set only when a document record whose slot has
    ''' Image_ID "P" is clicked.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is used as the program that opens the document.
    ''' </summary>
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' Order matters here: the slot geometry and the history record must be loaded before
    ''' History_Image_SetUP, which reads pvHistry_Data_Edit and pvIndex_Entry. Mode "O" is written
    ''' only after the painting is done.
    ''' </summary>
    Private Sub History_Index_046_Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' The caller must set these globals before the form loads, because the form takes no
        ' parameters and reads its slot only from them.
        pvIndex_Entry = dtIndex_Form_046_Entry
        pvIndex_Mode = dtIndex_Form_046_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' The form copies its bounds from the slot, so the slot record sets where this row appears
        ' on screen.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Access_History_Index_046(" & dtProgram_Process_ID & ")"

        ' History_Entry 3 gives dtHistory_Data(2); a value of 0 would throw.
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data((pvHistry_Data_Entry - 1))

        ' Painting needs the record loaded above, otherwise it would use the default empty record.
        History_Image_SetUP()
        ' Marks the slot as open once the form has been shown.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub

    ''' <summary>
    ''' Command entry for other code: it re-reads the globals on every call, so one form instance
    ''' can be pointed at a different slot. Geometry and record are refreshed before the mode is
    ''' handled, so even "Q" or an unlisted letter reloads them without repainting.
    ''' </summary>
    Public Sub History_Index_046_Control()
        pvIndex_Entry = dtIndex_Form_046_Entry
        pvIndex_Mode = dtIndex_Form_046_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data((pvHistry_Data_Entry - 1))

        Select Case pvIndex_Mode

            ' Width has already been set above; this branch only re-marks the slot as open.
            Case "O"        'Form OPEN
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' Paints all four text buttons in the selection colors and leaves the texts and icon
            ' untouched; "R" restores the normal colors.
            Case "S"        'Menu Color Set
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' Repaints from the record reloaded above, undoing any "S" highlight.
            Case "R"        'Reset Color & Font
                History_Image_SetUP()
            ' Simulates an image-button click, which toggles the slot's check mark and repaints.
            Case "P"        'Button Change Proc
                History_Index_Image_Button.PerformClick()
            ' Sets the slot open, then simulates a date-button click, which runs the launch logic
            ' in History_Index_Button_Click_Proc_Menu.
            Case "E"        'Close & Dispose
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            ' Closes and disposes the form; after this the instance cannot take further commands.
            Case "T"        'CLOSE()
                Close()
                MyBase.Dispose()
            ' No action beyond the refresh done above.
            Case "Q"
        End Select

    End Sub
    ''' <summary>
    ''' Runs three steps: fonts, then button texts, then colors and icon chosen from the record
    ''' status and the slot's settings. Load, mode "R" and the check toggle call it to bring the
    ''' display up to date.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim Image_Number As Integer

        Dim History_Date_Button_Font As Font = History_Date_Button.Font
        Dim History_Index_Image_Button_Font As Font = History_Index_Image_Button.Font
        ' dtOption_Select_25 picks the bold size for the four text buttons: 0 gives 9 pt, 1 gives
        ' 9.5, 2 gives 10. Any other value is reset to 0 in the shared global and uses 9 pt, so
        ' later readers see the corrected value. The family is taken from the date button's
        ' current font.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(History_Date_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(History_Date_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(History_Date_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(History_Date_Button_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(History_Date_Button_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(History_Date_Button_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(History_Date_Button_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(History_Date_Button_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(History_Date_Button_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(History_Date_Button_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(History_Date_Button_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(History_Date_Button_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(History_Date_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(History_Date_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(History_Date_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(History_Date_Button_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button always gets 7.25 pt in its own family, whatever the size option is.
        History_Index_Image_Button.Font = New Font(History_Index_Image_Button_Font.FontFamily, 7.25)

        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' The two combined access modes are split across two lines, so "<Renamed+Changed>" shows
        ' "<Renamed>" above "<Changed>"; every other mode string is shown as is.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' Date on the first line and 24-hour time on the second.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Only statuses "A", "D" and "H" change colors and icon. For any other status the texts
        ' above are updated, but the buttons keep whatever colors and icon they had before.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' For an active record, Color_Mode "N" picks option colors by record ID
                        ' ("F" folder, "L" shortcut, anything else file). "S" uses the slot's own
                        ' palette numbers. Any other Color_Mode leaves the colors unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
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
                            Case "S"
                                ' Colro_B_No and Colro_F_No are 1-based indexes into dtColor: a
                                ' background number of 5 reads dtColor(4), and 0 would throw.
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    ' Hold and Delete ignore Color_Mode and always use their fixed option colors.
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

                ' The icon is chosen in priority order: a "C" check mark first, then the slot's
                ' Status "D" or "H", then Image_ID. This uses the slot's Status, not the record's,
                ' so the two can differ. Image_Number is 1-based: 2 reads dtIcon_ABC(1) or
                ' dtExe_Program_Image(1).
                Image_Number = dtIndex(pvIndex_Entry - 1).Image_Number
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
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(Image_Number - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(Image_Number - 1)
                                    Case Else
                                        ' An unrecognized Image_ID clears the icon instead of
                                        ' keeping the previous one.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' All four text buttons share one left-click action, so clicking anywhere on the row launches
    ''' the entry.
    ''' </summary>
    Private Sub History_Data_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_File_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Branches on the record status. "A" and "H" launch by ID: "F" opens the folder in Explorer,
    ''' "L" starts the path itself, and "D" opens a file. Status "D" only shows a warning, and other
    ''' statuses or IDs do nothing. A successful start stores the path in
    ''' dtHistory_Index_Access_Path. A failure fills the dtShort_* globals and asks
    ''' History_Short_Msg_Form to show the message 100 px right of this form's left edge.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            ' If Process.Start throws, the next line is skipped, so
                            ' dtHistory_Index_Access_Path is recorded only after a successful
                            ' start.
                            Call Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' All message globals are filled before History_Short_Msg_Control is
                            ' called, so they already hold the position, width and text when it
                            ' runs.
                            dtShort_Mag_Top = Me.Top

                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' The path alone is passed, so the shell decides how to open the
                            ' shortcut.
                            Call Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top

                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"

                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' For files, the slot's Image_ID "P" means the record carries an
                        ' associated program through its extension entry.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Ext_Entry is 1-based, so 2 reads dtExtension_Data(1). This
                                ' lookup is outside the Try, so a bad index throws instead of
                                ' showing the message.
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The document path is wrapped in double quotes, so a path
                                    ' containing spaces reaches the program as a single argument.
                                    Call Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top

                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Files without an associated program entry are passed to
                                    ' Explorer as an argument, the same way folders are.
                                    Call Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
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
            ' A deleted record is never launched; it gets a narrower 300 px warning.
            Case "D"
                dtShort_Mag_Top = Me.Top

                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select

    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a single space, then repaints so the icon switches between the
    ''' check icon and the status or type icon.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles History_Index_Image_Button.Click

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        History_Image_SetUP()

    End Sub
    ''' <summary>
    ''' Only the right button is handled here; a left click reaches the Click handler above, which
    ''' toggles the check mark.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub
    ''' <summary>
    ''' A right click on any text button places the slot in dtIndex_Property, shows the property
    ''' dialog modally and disposes it once it closes. The other three handlers below do exactly the
    ''' same.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' Set before ShowDialog, so the slot is already in place when the dialog opens.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same property-dialog path as the date button, for the file button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same property-dialog path, for the access-kind button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same property-dialog path, for the status button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Passes no arguments; it only calls History_Menu_Form.History_Index_Menu_Request.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub

End Class
