''' <summary>
''' Shows one history entry as a row of four text buttons (date, access kind, status, file) plus an
''' image button, placed and sized from a slot in the shared dtIndex array. Both the Load handler
''' and History_Index_038_Control take the slot number and a mode character from the globals
''' dtIndex_Form_038_Entry and dtIndex_Form_038_Mode, so callers must set these first. They then
''' load the matching dtHistory_Data record into pvHistry_Data_Edit. History_Image_SetUP turns that
''' record and the slot's flags into fonts, texts, colors and an icon. Left clicks open the recorded
''' path or toggle a check mark, and right clicks open a property dialog or the index menu.
''' </summary>
Public Class History_Index_038_Form
    ''' <summary>
    ''' 1-based slot in dtIndex; every access subtracts 1, so a value of 0 would index -1.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' One-character command that History_Index_038_Control dispatches on; Load reads it but does
    ''' not branch on it.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based position in dtHistory_Data, taken from the slot's History_Entry field.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' Working copy of the history record; all displayed text and every launched path are read from
    ''' it.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' 1-based position in dtExtension_Data; filled only when a "D" entry with image ID "P" is
    ''' clicked.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' Runs once when the form is first shown, so the entry and mode globals must already name the
    ''' intended slot; unlike the control routine it also applies the form colors and title.
    ''' </summary>
    Private Sub History_Index_038_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '******************
        ' initial process *
        '******************
        pvIndex_Entry = dtIndex_Form_038_Entry
        pvIndex_Mode = dtIndex_Form_038_Mode
        '******************
        ' Create Process  *
        '******************
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' The form takes the slot's bounds so each index form sits over its own slot.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The title carries dtProgram_Process_ID so forms of different processes can be told
        ' apart.
        Me.Text = "Access_History_Index_038(" & dtProgram_Process_ID & ")"
        '*****************
        ' Data Read     *
        '*****************
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' Example: History_Entry 5 loads dtHistory_Data(4); the record must be read before
        ' History_Image_SetUP, which draws only from pvHistry_Data_Edit.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        '*****************
        ' draw          *
        '*****************
        History_Image_SetUP()

        ' The slot is marked open only after drawing finishes; mode "O" in the control routine
        ' sets the same flag.
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub

    ''' <summary>
    ''' Lets other code drive an already-loaded form: it re-reads the globals each call, so the form
    ''' can be moved to whatever slot they name, refreshes its bounds and record, then acts on the
    ''' mode. Form colors and title are left as Load set them.
    ''' </summary>
    Public Sub History_Index_038_Control()
        '*******************
        ' initial process  *
        '*******************
        pvIndex_Entry = dtIndex_Form_038_Entry
        pvIndex_Mode = dtIndex_Form_038_Mode
        '******************
        ' Create Process  *
        '******************
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        '*****************
        ' Data Read     *
        '*****************
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        '*****************
        ' Control Mode  *
        '*****************
        Select Case pvIndex_Mode
            Case "O"                                      ' Open
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"                                      ' Select
                ' "S" paints all four text buttons in the selection colors; they keep these until
                ' a later History_Image_SetUP call recolors them.
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"                                      ' Restore
                ' "R" redraws from the record just re-read, so changes to dtHistory_Data or the
                ' slot become visible.
                History_Image_SetUP()
            Case "P"                                      ' Start & Close
                ' "P" runs the image button's Click handler, which flips the slot's Check flag and
                ' redraws.
                History_Index_Image_Button.PerformClick()
            Case "E"                                      ' Edit
                ' "E" marks the slot open, then simulates a date-button click, which reaches
                ' History_Index_Button_Click_Proc_Menu and launches the entry's path.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            Case "T"                                      ' Termination  Request
                ' "T" closes the form and then disposes it, releasing its controls.
                Me.Close()
                Me.Dispose()
            Case "Q"                                      ' Termination  Nwe
        End Select
    End Sub

    ''' <summary>
    ''' Redraws the whole tile: font size from the option, texts from the history record, and colors
    ''' and icon from the record's status plus the slot's color and check fields.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim data_Font As Font
        Dim image_font As Font
        Dim pvRec_Count As Integer
        '************************
        ' Font Size Change
        '************************
        data_Font = History_Date_Button.Font
        image_font = History_Index_Image_Button.Font
        '
        Select Case (dtOption_Select_25)
            Case Is = 0
                History_Date_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 9, FontStyle.Bold)
            Case Is = 1
                History_Date_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 9.5, FontStyle.Bold)
            Case Is = 2
                History_Date_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(data_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button's size is fixed at 7.25 pt whatever the option says.
        History_Index_Image_Button.Font = New System.Drawing.Font(image_font.FontFamily, 7.25)
        '*****************
        ' value draw     *
        '*****************
        History_File_Button.Text = pvHistry_Data_Edit.Button
        '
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
        '
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf &
                              Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        '
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                '
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' Color_Mode "N" picks a color set by the record's ID ("F" folder, "L"
                        ' shortcut, anything else file). "S" uses the slot's own palette numbers.
                        ' Any other Color_Mode leaves the colors unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case Is = "N"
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
                            Case Is = "S"
                                ' Palette numbers are 1-based: Colro_B_No 3 gives dtColor(2) as
                                ' the back color.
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
                ' 1-based index into dtIcon_ABC or dtExe_Program_Image, used only when the image
                ' ID is "A" or "P".
                pvRec_Count = dtIndex(pvIndex_Entry - 1).Image_Number
                ' Icon precedence: a check mark wins, then the slot's own Status "D" or "H" (the
                ' dtIndex field, not the history record's), and only then the Image_ID icon.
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
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvRec_Count - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvRec_Count - 1)
                                    Case Else
                                        ' An unknown Image_ID clears the image, so no earlier icon
                                        ' stays visible.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' All four text buttons share one left-click action, so clicking anywhere on the row launches
    ''' the entry.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click,
                                                                                   History_File_Button.Click,
                                                                                   History_Status_Button.Click,
                                                                                   History_History_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Launches the entry only for status "A" or "H": ID "F" opens the folder in Explorer, "L"
    ''' starts the path through the shell, and "D" opens a file. A "D" entry with image ID "P" runs
    ''' the registered program on it; any other goes through Explorer. "D" status shows a notice,
    ''' and any other status ignores the click.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' The last accessed path is recorded only when Start returns without
                            ' an exception.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The message form reads these shared fields, so they must all be set
                            ' before History_Short_Msg_Control is called. It is placed at this
                            ' form's top, 100 px to the right, 350 px wide.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                     "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try

                    Case "L"          '<Shortcut leaf >
                        Try
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"          '<Shortcut file >
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is 1-based, like the other table references.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' Quoting the path keeps a path with spaces as a single
                                    ' argument to the program.
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, ControlChars.Quote & pvHistry_Data_Edit.Path & ControlChars.Quote)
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
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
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


                End Select
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                ' This notice is shorter, so a 300 px width is used instead of 350.
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
            ' Any other status ignores the click.
            Case Else
        End Select
    End Sub


    ''' <summary>
    ''' Flips Check between "C" and a single space and redraws; "C" then shows the check icon,
    ''' whatever the slot's status or image ID.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        '
        History_Image_SetUP()
    End Sub

    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only the right button opens the menu; a left press goes on to raise Click, which toggles
        ' the check.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    ''' <summary>
    ''' On a right click, the slot's record is placed in dtIndex_Property before the modal property
    ''' dialog opens, and the dialog is disposed once it closes.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same right-click action as the date button, for the file button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same right-click action as the date button, for the access-kind button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same right-click action as the date button, for the status button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Hands the right click to the shared menu form, which needs no data from this form here.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub

End Class
