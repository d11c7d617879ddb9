''' <summary>
''' Shows one history entry as a row of four text buttons (date, access type, status, file name)
''' plus an icon button. The row is sized and placed from a slot of the shared dtIndex array, and
''' its data comes from dtHistory_Data. Callers pick the slot by setting dtIndex_Form_044_Entry and
''' dtIndex_Form_044_Mode before Load runs or before calling History_Index_044_Control, which
''' re-reads both and runs a one-letter command. History_Image_SetUP redraws fonts, texts, colours
''' and the icon from the current record. It runs on load, on the "R" command and after every
''' check-mark toggle. A left click on a text button opens the entry's folder, shortcut or file. A
''' right click opens the property dialog, or the menu when made on the icon.
''' </summary>
Public Class History_Index_044_Form
    ''' <summary>
    ''' One-based slot number in dtIndex; every access subtracts 1, so slot 1 is dtIndex(0).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Command letter copied from dtIndex_Form_044_Mode; only History_Index_044_Control acts on it.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' One-based number of the history record, taken from the slot's History_Entry.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' The record the buttons display and the click handler launches; it is refetched whenever the
    ''' slot is reloaded.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' One-based number into dtExtension_Data, set only when a "D" entry with a "P" image is
    ''' launched.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data
    ''' <summary>
    ''' The shared entry and mode must already be set by the caller, because the form keeps no slot
    ''' of its own until this runs.
    ''' </summary>
    Private Sub History_Index_044_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_044_Entry
        pvIndex_Mode = dtIndex_Form_044_Mode
        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color
        ' Position and size come from the index slot, so a zero or out-of-range entry number fails
        ' here before anything is drawn.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        ' The caption carries the program's process ID and gives no sign of which slot is shown.
        Text = "Access_History_Index_044(" & dtProgram_Process_ID & ")"
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Drawing has to come after pvHistry_Data_Edit is loaded, because every text and colour is
        ' taken from it.
        History_Image_SetUP()

        ' Marks the slot as open ("O") only after setup has finished.
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub

    ''' <summary>
    ''' Re-entry point for a form that is already loaded: it re-reads the shared entry and mode,
    ''' moves and resizes to the slot, and reloads the record before acting on the command, so a
    ''' caller can point an open form at another slot.
    ''' </summary>
    Sub History_Index_044_Control()
        pvIndex_Entry = dtIndex_Form_044_Entry
        pvIndex_Mode = dtIndex_Form_044_Mode
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' "O" marks the slot open; "S" paints selection colours; "R" redraws; "P" toggles the
        ' check mark as if clicked; "E" launches the entry; "T" closes the form; "Q" and any other
        ' letter only do the repositioning above.
        Select Case pvIndex_Mode
            Case "O"
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                ' Selection colours last only until History_Image_SetUP next assigns colours, for
                ' example on an "R" command or a check toggle.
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
            Case "P"
                ' PerformClick runs History_Index_Image_Button_Click, so "P" flips the Check flag
                ' and redraws.
                History_Index_Image_Button.PerformClick()
            Case "E"
                ' The slot is set back to "O" before the launch, so it reads as open even if the
                ' launch shows a warning instead.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            Case "T"
                ' Close comes first so the form's closing events run before Dispose releases it.
                Me.Close()
                Me.Dispose()
            Case "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the whole look of the row from the current record and slot. Fonts and texts are
    ''' always set, but status text, colours and icon change only when the record's status is "A",
    ''' "D" or "H".
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim wkScode As Integer
        ' Font families are read from the buttons' current fonts, so only the size and the Bold
        ' style change here.
        Dim wkDate_Font As Font = History_Date_Button.Font
        Dim wkImage_Font As Font = History_Index_Image_Button.Font

        ' Option 0, 1 and 2 select 9, 9.5 and 10 point bold text.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(wkDate_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkDate_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkDate_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkDate_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(wkDate_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(wkDate_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkDate_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(wkDate_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(wkDate_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(wkDate_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkDate_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(wkDate_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' An out-of-range option value is written back to the shared setting as 0, so
                ' later forms see the repaired value as well.
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(wkDate_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkDate_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkDate_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkDate_Font.FontFamily, 9, FontStyle.Bold)
        End Select

        ' The icon button's font size is fixed at 7.25 whatever the option value is.
        History_Index_Image_Button.Font = New Font(wkImage_Font.FontFamily, 7.25)

        '**************    ファイル名    **************
        History_File_Button.Text = pvHistry_Data_Edit.Button

        '**************    履歴    **************
        Select Case pvHistry_Data_Edit.Access_Mode
            ' Combined access types are split over two lines. For example, "<Created+Changed>"
            ' becomes "<Created>" and "<Changed>" on separate lines; any other value is shown as
            ' stored.
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        '**************    日付    **************
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf &
                                   Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        '**************    配色    **************
        '    Status
        Select Case pvHistry_Data_Edit.Status
            ' With any other record status this whole block is skipped, so the status text,
            ' colours and icon keep whatever values they already had.
            Case "A"c, "D"c, "H"c
                '   Status
                Select Case pvHistry_Data_Edit.Status
                    Case "A"c
                        History_Status_Button.Text = "Active"
                        '   Color Mode
                        With dtIndex(pvIndex_Entry - 1)
                            ' Colour mode "N" picks colours by the record's ID; "S" uses palette
                            ' colours stored in the slot; any other mode leaves the colours as
                            ' they are.
                            Select Case .Color_Mode
                                Case "N"c
                                    '   File Type
                                    With pvHistry_Data_Edit
                                        Select Case .ID
                                            Case "F"c
                                                ' ID "F" gets folder colours, "L" gets shortcut
                                                ' colours, and every other ID gets file colours.
                                                History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                                History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                                History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                                History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                                History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                                History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                                History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                                History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                            Case "L"c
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
                                    End With
                                Case "S"c
                                    ' Colro_B_No and Colro_F_No are one-based palette numbers. For
                                    ' example, Colro_B_No 3 paints with dtColor(2), and 0 falls
                                    ' outside the palette.
                                    History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                    History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                    History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                    History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                    History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                    History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                    History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                    History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                            End Select
                        End With
                    ' Hold and Delete use their own colour pairs on all four buttons, whatever the
                    ' slot's colour mode is.
                    Case "H"c
                        History_Status_Button.Text = "Hold"
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case "D"c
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
                        '   ------  Brank!!!!!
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

                ' Image_Number is one-based as well and is used only by the "A" and "P" image
                ' types below.
                wkScode = dtIndex(pvIndex_Entry - 1).Image_Number
                ' The priority order is: a check mark overrides all, then the slot's own Status
                ' (not the record's) chooses the delete or hold icon, and only after that does
                ' Image_ID choose the type icon.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case "C"c
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                    Case Else
                        '   Status
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case "D"c
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                            Case "H"c
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                            Case Else
                                '   Image Type
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "F"c
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case "A"c
                                        ' For image type "A", an Image_Number of 4 shows
                                        ' dtIcon_ABC(3).Image.
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkScode - 1).Image
                                    Case "P"c
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wkScode - 1)
                                    ' An unknown image type clears the icon rather than leaving
                                    ' the previous one.
                                    Case Else
                                        '   System Error !
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' The four text buttons share one handler, so a left click anywhere on the row's text launches
    ''' the same entry.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) _
                                          Handles History_Date_Button.Click, History_File_Button.Click,
                                                  History_History_Button.Click, History_Status_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Opens the record according to its status and ID. Active and held entries are launched, a
    ''' deleted entry only gets a warning, and any other status or ID does nothing. Every launch
    ''' failure is caught and shown in the short-message form rather than raised.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        '   Execute Data
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "H"c
                Select Case pvHistry_Data_Edit.ID
                    Case "F"c
                        Try
                            ' Folders are opened by passing the path to Explorer as its argument.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' The last-accessed path is stored only after Process.Start returns,
                            ' so a failed launch leaves the previous value in place.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The message form reads these shared values, so they must all be set
                            ' before History_Short_Msg_Control is called. The message appears
                            ' level with this row and 100 pixels to the right, 350 wide.
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"c
                        Try
                            ' Shortcuts are started by passing their path straight to
                            ' Process.Start with no separate program.
                            Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    ' Plain files go to the program recorded in the file's extension entry when
                    ' the slot's image type is "P", and to Explorer otherwise.
                    Case "D"c
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"c
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is one-based, like the other entry numbers.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    '   Program.exe
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                '   Default
                                Try
                                    Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                  "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted entry is never launched, and its warning box is narrower at 300.
            Case "D"c
                dtShort_Mag_Top = Top
                dtShort_Msg_Left = Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select
    End Sub

    ''' <summary>
    ''' Left-clicking the icon flips the slot's check mark between "C" and a space and then redraws,
    ''' so the check icon appears or is replaced by the status or type icon.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) _
                                      Handles History_Index_Image_Button.Click
        '   Image Mark_Toggle
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        '   Image Color
        History_Image_SetUP()
    End Sub

    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) _
                                              Handles History_Index_Image_Button.MouseDown
        ' Only the right button opens the menu; left clicks reach the Click handler.
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) _
                                              Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' The slot is handed to the property dialog through dtIndex_Property before it opens.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            ' ShowDialog blocks until the dialog closes, and the following Dispose frees it so
            ' that the next right click opens a new one. The same steps repeat in the File,
            ' History and Status handlers below.
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) _
                                              Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) _
                                      Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) _
                                      Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' The menu request takes no arguments, so it depends on whatever shared state the menu form
    ''' reads, not on this form's slot fields.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub

End Class
