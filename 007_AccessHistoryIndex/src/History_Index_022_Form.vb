''' <summary>
''' Shows one history record as a small window of four text buttons (date, access history, status,
''' file) plus an icon button, with its position, size, colours and icon taken from one dtIndex
''' entry and its text from the dtHistory_Data record that entry points to. Other code chooses the
''' entry and an action through the shared dtIndex_Form_022_Entry and dtIndex_Form_022_Mode values,
''' then either loads the form or calls History_Index_022_Control. Both paths lead to
''' History_Image_SetUP, which rebuilds fonts, texts, colours and the icon from the shared tables. A
''' left click on a text button opens the recorded path. A right click opens either the property
''' dialog or the history menu, and a left click on the icon toggles the entry's check mark.
''' </summary>
Public Class History_Index_022_Form
    ''' <summary>
    ''' 1-based position of this form's entry in dtIndex, so every lookup subtracts one.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' One-character action code copied from dtIndex_Form_022_Mode. Only History_Index_022_Control
    ''' acts on it.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based position in dtHistory_Data, taken from the index entry's History_Entry field.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    Dim pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' Set only when a button click launches an entry whose ID is "D" and whose Image_ID is "P".
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data
    ''' <summary>
    ''' Stays False until History_Image_SetUP has run once. From then on, each call releases the
    ''' fonts the previous call created.
    ''' </summary>
    Dim pvFont_Created As Boolean

    ''' <summary>
    ''' Reads the shared entry number and mode, sizes the window from the entry, and draws it. Only
    ''' after drawing does it write Mode "O" back to the entry.
    ''' </summary>
    Private Sub History_Index_022_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_022_Entry
        pvIndex_Mode = dtIndex_Form_022_Mode
        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color
        ' The window copies the geometry stored in the entry. For example, dtIndex_Form_022_Entry
        ' = 3 reads dtIndex(2).
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        Text = "Access_History_Index_022(" & dtProgram_Process_ID & ")"
        ' Two-step lookup: the index entry gives the history record's 1-based number. A
        ' History_Entry of 5 selects dtHistory_Data(4).
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        History_Image_SetUP()
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub

    ''' <summary>
    ''' Callers must set dtIndex_Form_022_Entry and dtIndex_Form_022_Mode before calling. Both are
    ''' read again on every call, so one open form can be pointed at a different entry and
    ''' repositioned before the mode is acted on.
    ''' </summary>
    Public Sub History_Index_022_Control()
        pvIndex_Entry = dtIndex_Form_022_Entry
        pvIndex_Mode = dtIndex_Form_022_Mode
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        ' Every mode reloads position and record first; the case then decides what else happens.
        Select Case pvIndex_Mode
            Case "O"
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' Recolours only the four text buttons and leaves their texts as they are. The next
            ' History_Image_SetUP call replaces these colours with the status-based ones.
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
            ' Runs the icon button's Click handler, which toggles the check mark and redraws the
            ' form.
            Case "P"
                History_Index_Image_Button.PerformClick()
            ' Mode is set to "O" before the click, so the entry is marked open even if the launch
            ' it starts fails and shows a message.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            ' After Dispose, no further calls should be made to this instance.
            Case "T"
                Me.Close()
                Me.Dispose()
            ' "Q" and any code not listed change nothing beyond the position and record reload
            ' above.
            Case "Q"

        End Select
    End Sub

    ''' <summary>
    ''' Redraws the whole form from the shared tables. It is called from Load, from mode "R" and
    ''' after each check toggle, so it has to give the same result however many times it runs.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim Wk_Font_1 As Font
        Dim Wk_Font_2 As Font
        Dim Wk_int As Integer
        ' The current fonts are captured before they are replaced so that they can still be
        ' released after the new ones are assigned.
        Dim Wk_Old_Fonts As Font() = {History_Date_Button.Font, History_History_Button.Font,
                                      History_Status_Button.Font, History_File_Button.Font,
                                      History_Index_Image_Button.Font}

        Wk_Font_1 = History_Date_Button.Font
        Wk_Font_2 = History_Index_Image_Button.Font
        ' The option picks a bold point size for the four text buttons: 0 gives 9, 1 gives 9.5 and
        ' 2 gives 10. Any other value, such as 7, is written back to the shared option as 0 and
        ' then treated as 9.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(Wk_Font_1.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(Wk_Font_1.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(Wk_Font_1.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(Wk_Font_1.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(Wk_Font_1.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(Wk_Font_1.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(Wk_Font_1.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(Wk_Font_1.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(Wk_Font_1.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(Wk_Font_1.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(Wk_Font_1.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(Wk_Font_1.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(Wk_Font_1.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(Wk_Font_1.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(Wk_Font_1.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(Wk_Font_1.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The icon button's font size and style do not depend on the option.
        History_Index_Image_Button.Font = New Font(Wk_Font_2.FontFamily, 7.25)
        ' The designer fonts of the first call may be shared, so only fonts created here are released.
        If pvFont_Created Then
            For Each Wk_Old_Font As Font In Wk_Old_Fonts
                Wk_Old_Font.Dispose()
            Next
        End If
        ' Set after the release loop, so the first call never disposes the fonts it replaced.
        pvFont_Created = True

        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' The two combined access modes are split over two lines of the button text. Any other
        ' value is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' Date and time go on separate lines; for example, a value of 3 April 2024 14:05:09 shows
        ' as 2024/04/03 and 14:05:09.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf &
                                   Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' The record's status sets the status text and the colours of all four buttons. Any value
        ' outside A, D and H shows "------" in the hold colours.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' For Active records, the entry's Color_Mode chooses the colour source.
                        ' For a Color_Mode other than "N" or "S", the buttons keep whatever
                        ' colours they already had.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                ' In "N" mode, the record's ID picks folder colours,
                                ' shortcut-button colours or file colours.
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
                                ' In "S" mode, the entry holds 1-based numbers into the dtColor
                                ' palette. A Colro_B_No of 4 uses dtColor(3) as the background.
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
        ' 1-based image number, used only by the "A" and "P" icon cases below.
        Wk_int = dtIndex(pvIndex_Entry - 1).Image_Number
        ' Icon priority: the check mark comes first, then the entry's own Status (not the history
        ' record's), and only then the entry's Image_ID.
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
                                ' An Image_Number of 2 takes dtIcon_ABC(1).Image.
                                History_Index_Image_Button.BackgroundImage = dtIcon_ABC(Wk_int - 1).Image
                            Case "P"
                                History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(Wk_int - 1)
                            Case Else
                                ' Clears the icon for any Image_ID that has no image source.
                                History_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' All four text buttons share this handler, so a click on any of them opens the same target.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_Status_Button.Click, History_History_Button.Click, History_File_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Opens the recorded path according to status and ID. Status A or H launches based on ID,
    ''' status D only shows a message, and any other status or ID does nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            ' dtHistory_Index_Access_Path is updated only when Process.Start
                            ' returns without throwing, so a failed launch leaves the previous
                            ' path in place.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch exc As Exception
                            ' The message form is placed at the same height as this window and 100
                            ' pixels to the right of it. It reads these shared values when
                            ' History_Short_Msg_Control runs, so they must be set first.
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたフォルダにアクセスできません。"
                            Call History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' The path is passed as the only argument to Process.Start, with no
                            ' program named.
                            Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch exc As Exception
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたショートカットにアクセスできません。"
                            Call History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' For ID "D", the index entry's Image_ID decides between opening the file
                        ' with an assigned program and handing it to Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is 1-based in dtExtension_Data, like the other table
                                ' numbers here.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The quotes keep a path that contains spaces as a single
                                    ' argument. For example, C:\My Docs\a.txt is passed as "C:\My
                                    ' Docs\a.txt".
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch exc As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Call History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch exc As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    Call History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select

                End Select
            ' Deleted records are never launched. The message form is 300 pixels wide here,
            ' against 350 in the failure cases.
            Case "D"
                dtShort_Mag_Top = Top
                dtShort_Msg_Left = Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                Call History_Short_Msg_Form.History_Short_Msg_Control()

        End Select
    End Sub

    ''' <summary>
    ''' Toggles the entry's Check between "C" and a single space. The redraw afterwards makes the
    ''' check icon replace, or give way to, the status or type icon.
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
    ''' Only a right button press opens the history menu. A left press falls through to the Click
    ''' handler.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    ''' <summary>
    ''' Right press on the date button. The entry is copied into dtIndex_Property before the modal
    ''' dialog opens, and the dialog is disposed once it closes. The file, history and status
    ''' buttons below repeat this handling.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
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
    ''' Hands the right click to History_Menu_Form. This form passes no entry to it.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        History_Menu_Form.History_Index_Menu_Request()

    End Sub

End Class
