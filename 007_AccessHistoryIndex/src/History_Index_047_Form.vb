''' <summary>
''' Shows one history index entry as a row of four text buttons (date, access kind, status, file
''' label) plus an image button, placed and sized from the shared dtIndex entry named by
''' dtIndex_Form_047_Entry. Load and History_Index_047_Control both read that entry number and a
''' mode letter from shared globals, then fetch the history record the entry points to into
''' pvHistry_Data_Edit. History_Image_SetUP turns that record and the index entry into fonts, texts,
''' colors and an icon. Callers must set dtIndex_Form_047_Entry and dtIndex_Form_047_Mode before
''' showing the form or calling History_Index_047_Control. Left clicks on the text buttons open the
''' recorded path, a left click on the image toggles the entry's check flag, and right clicks open
''' the property dialog or the shared menu.
''' </summary>
Public Class History_Index_047_Form
    ''' <summary>
    ''' One-based position of this form's entry in dtIndex; every lookup subtracts one, so an entry
    ''' of 1 reads dtIndex(0).
    ''' </summary>
    Private pvIndex_Entry As Integer '         Index Entry
    ''' <summary>
    ''' Mode letter copied from dtIndex_Form_047_Mode and chosen on in History_Index_047_Control.
    ''' </summary>
    Private pvIndex_Mode As Char '             Index Mode

    ''' <summary>
    ''' One-based position in dtHistory_Data, taken from the index entry's History_Entry.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' Record that is drawn and acted on; it is fetched again on Load and on each Control call, not
    ''' when a button is clicked.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' One-based position in dtExtension_Data, set from the record's Ext_Entry only when a file
    ''' whose index Image_ID is P is opened.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension entry whose Path is used as the program that opens the record's file.
    ''' </summary>
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' Runs when the form is first shown: captures entry and mode, applies the option colors, takes
    ''' geometry from the index entry, tags the caption with dtProgram_Process_ID, draws the row,
    ''' and only then writes Mode O back to the entry.
    ''' </summary>
    Private Sub History_Index_047_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_047_Entry
        pvIndex_Mode = dtIndex_Form_047_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Position and size come from the index entry, so whatever lays out the rows places this
        ' form by editing dtIndex before it is shown.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Access_History_Index_047(" & dtProgram_Process_ID & ")"

        ' History_Entry is one-based as well; a value of 3 reads dtHistory_Data(2).
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Call History_Image_SetUP()

        ' The same O value is also written by the O and E cases of History_Index_047_Control.
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub

    ''' <summary>
    ''' Re-syncs an already loaded form with its entry and applies the mode: O re-applies the width
    ''' and marks the entry O, S paints the text buttons in selection colors, R redraws from the
    ''' record, P acts as an image click, E marks the entry O and acts as a date-button click, T
    ''' closes and disposes the form, and Q does nothing.
    ''' </summary>
    Public Sub History_Index_047_Control()
        pvIndex_Entry = dtIndex_Form_047_Entry
        pvIndex_Mode = dtIndex_Form_047_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The record is fetched again on every call, so a change to dtHistory_Data appears once an
        ' R call redraws the row.
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                ' S changes only the colors of the four text buttons; their texts and the icon
                ' stay as last drawn.
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                Call History_Image_SetUP()
            Case "P"
                ' PerformClick runs History_Index_Image_Button_Click, so P toggles the Check flag
                ' and redraws the row.
                History_Index_Image_Button.PerformClick()
            Case "E"
                ' E both marks the entry O and runs the same open action as a left click on the
                ' date button.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            Case "T"
                ' Dispose follows Close so the form's window and control resources are released
                ' for this instance.
                Me.Close()
                Me.Dispose()
            Case "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Redraws the row from pvHistry_Data_Edit and the index entry: font size from
    ''' dtOption_Select_25, texts from the record, colors from Status, then Color_Mode, then ID, and
    ''' the icon from Check, Status and Image_ID.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim wwFont_Org As Font
        Dim wwImage_Number As Integer

        ' Current fonts are held before being replaced so each can be disposed once every button
        ' has its new font.
        wwFont_Org = History_Date_Button.Font

        Dim wwFont As Font = History_Index_Image_Button.Font
        Dim wwFont_History_Old As Font = History_History_Button.Font
        Dim wwFont_Status_Old As Font = History_Status_Button.Font
        Dim wwFont_File_Old As Font = History_File_Button.Font
        ' Option 0, 1 or 2 gives bold 9, 9.5 or 10 point in the date button's font family; any
        ' other value is reset to 0 in the shared option and drawn at 9 point, so 5 becomes 0.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(wwFont_Org.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wwFont_Org.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wwFont_Org.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wwFont_Org.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(wwFont_Org.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(wwFont_Org.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(wwFont_Org.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(wwFont_Org.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(wwFont_Org.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(wwFont_Org.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(wwFont_Org.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(wwFont_Org.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(wwFont_Org.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wwFont_Org.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wwFont_Org.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wwFont_Org.FontFamily, 9, FontStyle.Bold)
        End Select

        ' The image button keeps its own family at 7.25 point in the regular style, which is used
        ' when no style is given.
        History_Index_Image_Button.Font = New Font(wwFont.FontFamily, 7.25)

        ' Disposal happens only after all buttons hold their new fonts; Dispose_Replaced_Font
        ' skips the form's own Font.
        Call Dispose_Replaced_Font(wwFont_Org)
        Call Dispose_Replaced_Font(wwFont_History_Old)
        Call Dispose_Replaced_Font(wwFont_Status_Old)
        Call Dispose_Replaced_Font(wwFont_File_Old)
        Call Dispose_Replaced_Font(wwFont)

        ' File button shows the record's Button text as stored.
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' Combined modes are split over two lines with CR LF, so Created+Changed shows Created
        ' above Changed; any other mode text is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & Chr(13) & Chr(10) & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & Chr(13) & Chr(10) & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' Date on the first line, 24-hour time on the second.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & Chr(13) & Chr(10) &
                                   Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Only statuses A, D and H are drawn here; with any other status the status text, colors
        ' and icon keep their previous values.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' Active rows take colors from Color_Mode: N picks by record ID (F folder
                        ' colors, L shortcut-button colors, anything else file colors), S uses the
                        ' entry's own palette numbers, and any other mode keeps the current
                        ' colors.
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
                                ' Colro_B_No and Colro_F_No are one-based indexes into dtColor, so
                                ' a value of 1 selects dtColor(0).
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
                    ' Hold and Delete apply their own colors whatever the Color_Mode is.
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

                ' Image_Number is one-based and is used only for image kinds A and P.
                wwImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number

                ' Icon priority is the check mark first, then the index entry's own Status (D or
                ' H, not the record's), then Image_ID: F uses the folder icon, A an entry of
                ' dtIcon_ABC, P an entry of dtExe_Program_Image, and anything else clears the
                ' image.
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
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wwImage_Number - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wwImage_Number - 1)
                                    Case Else
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' All four text buttons share one left-click action.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click,
        History_Status_Button.Click, History_File_Button.Click
        Call History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Acts on the record by Status and ID: deleted records only show a message; active or held
    ''' records open a folder (F) in Explorer, a shortcut (L) through the shell, or a file (D) with
    ''' its extension's program when Image_ID is P and through Explorer otherwise. A successful
    ''' start stores the path in dtHistory_Index_Access_Path; a failure shows a message instead.
    ''' Other IDs do nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "D"
                ' The message form reads position, width and text from these shared fields, so
                ' they are set before History_Short_Msg_Control is called; the message appears 100
                ' pixels right of this form.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()

            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            ' The path is passed as Explorer's argument;
                            ' dtHistory_Index_Access_Path is set only if Start did not throw.
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' Failure uses a wider message, 350 instead of 300.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' Starting the path itself lets the shell resolve the shortcut or the
                            ' file association.
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Ext_Entry is one-based into dtExtension_Data; an Ext_Entry of 2
                                ' selects dtExtension_Data(1).
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)

                                Try
                                    ' The record path is wrapped in double quotes so a path
                                    ' containing spaces reaches the program as one argument.
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Files without image kind P are handed to Explorer in the
                                    ' same way as folders.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Left click toggles Check between C and a single space, then redraws so the icon switches to
    ''' or from the check icon.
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
    ''' Only the right button is handled here; left clicks go through the Click handler.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    ''' <summary>
    ''' A right click hands the index entry to the property dialog through dtIndex_Property, shows
    ''' it modally and disposes the default instance after it closes, so the next right click starts
    ''' with a new one.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same right-click behavior as the date button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same right-click behavior as the date button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same right-click behavior as the date button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Delegates the right-click on the image to History_Menu_Form without passing any argument.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub

    ''' <summary>
    ''' Disposes a font that has been replaced, ignoring Nothing and the form's own Font, which a
    ''' control without its own font may return as its Font.
    ''' </summary>
    Private Sub Dispose_Replaced_Font(wwOld_Font As Font)
        If wwOld_Font IsNot Nothing AndAlso wwOld_Font IsNot Me.Font Then
            wwOld_Font.Dispose()
        End If
    End Sub
End Class
