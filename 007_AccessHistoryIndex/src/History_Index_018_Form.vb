''' <summary>
''' Shows one history record as a row of four text buttons (date, access mode, status, file) and an
''' icon button, placed and coloured from its entry in the shared dtIndex table. The caller sets
''' dtIndex_Form_018_Entry and dtIndex_Form_018_Mode before the form loads or before
''' History_Index_018_Control runs, and both read those globals. From the index entry the form finds
''' its dtHistory_Data record, and History_Image_SetUP turns that record into the button texts,
''' colours and icon. Left clicks on the text buttons open the recorded folder, shortcut or file,
''' while right clicks open a property dialog or a menu.
''' </summary>
Public Class History_Index_018_Form
    ''' <summary>
    ''' 1-based position of this form's record in dtIndex, so every lookup subtracts one.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based position of the shown record in dtHistory_Data, taken from the index entry's
    ''' History_Entry.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    Dim pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' 1-based position in dtExtension_Data, filled only when a file is launched with a registered
    ''' program.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

    Private Sub History_Index_018_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The entry number must already be in the global before the form is shown, or each dtIndex
        ' lookup below picks the wrong row.
        pvIndex_Entry = dtIndex_Form_018_Entry
        pvIndex_Mode = dtIndex_Form_018_Mode
        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color
        ' The form takes the saved bounds of its index entry, so the entry number also fixes where
        ' it appears on screen.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Access_History_Index_018(" & dtProgram_Process_ID & ")"
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' The history record is looked up through the index entry, so the index must stay in step
        ' with dtHistory_Data.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        History_Image_SetUP()
        ' Setting the entry to "O" marks it as open, once the texts, colours and icon have been
        ' applied.
        dtIndex(pvIndex_Entry - 1).Mode = "O"c
    End Sub
    ''' <summary>
    ''' Re-reads the entry and mode globals on each call, re-applies the saved bounds and history
    ''' record, and then acts on the one-letter mode. Example: mode "E" re-marks the entry open and
    ''' clicks the date button, which launches the record just as a user click would.
    ''' </summary>
    Public Sub History_Index_018_Control()
        pvIndex_Entry = dtIndex_Form_018_Entry
        pvIndex_Mode = dtIndex_Form_018_Mode
        ' Position and size are copied before the mode is checked, so they are applied even for
        ' "T", where the form is closed straight afterwards.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        Select Case pvIndex_Mode
            Case "O"c   '   Open Form
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
            Case "S"c   '   Select Index
                ' A selected entry gets the select colours on its four text buttons. The icon
                ' button is left as it is, and the next History_Image_SetUP call restores the
                ' status colours.
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"c
                History_Image_SetUP()
            Case "P"c   '   event Property
                ' Clicking the icon button toggles the entry's check mark and redraws the row.
                History_Index_Image_Button.PerformClick()
            Case "E"c   '   event Execute
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
                History_Date_Button.PerformClick()
            Case "T"c
                ' After Close and Dispose this instance must not be used again, and nothing later
                ' in this method touches it.
                Me.Close()
                Me.Dispose()
            Case "Q"c
        End Select
    End Sub
    ''' <summary>
    ''' Sets the fonts, then writes the texts, colours and icon from pvHistry_Data_Edit and the
    ''' dtIndex entry. It runs on load, on mode "R" and after each check toggle, so it must give the
    ''' same result whenever it is called again.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim wkFontB As Font
        Dim wkFontY10_5 As Font
        Dim wkFontH As Font
        Dim wkFontS As Font
        Dim wkFontF As Font
        Dim wkImage_No As Integer
        ' The current Font objects are kept so they can be released once replaced. Only the date
        ' button's family is reused for all four text buttons.
        wkFontB = History_Date_Button.Font
        wkFontY10_5 = Me.History_Index_Image_Button.Font
        wkFontH = History_History_Button.Font
        wkFontS = History_Status_Button.Font
        wkFontF = History_File_Button.Font
        ' The option picks the bold size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt. Any
        ' other value is written back as 0 and drawn at 9 pt, so a bad setting is corrected for
        ' later calls too.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(wkFontB.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFontB.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFontB.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFontB.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(wkFontB.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFontB.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFontB.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFontB.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(wkFontB.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFontB.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFontB.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFontB.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(wkFontB.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFontB.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFontB.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFontB.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The icon button keeps its own font family but always gets 7.25 pt, whatever the size
        ' option.
        History_Index_Image_Button.Font = New Font(wkFontY10_5.FontFamily, 7.25)
        ' Release happens only after every button holds its new font, so no control is still using
        ' a Font that gets disposed.
        pvFont_Release(wkFontB)
        pvFont_Release(wkFontH)
        pvFont_Release(wkFontS)
        pvFont_Release(wkFontF)
        pvFont_Release(wkFontY10_5)


        History_File_Button.Text = pvHistry_Data_Edit.Button
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                ' Combined access modes are split over two lines so each part fits the button. Any
                ' other mode is shown as stored.
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' Date and time go on separate lines. Example: an access at 9:05:07 on 3 Feb 2024 shows
        ' "2024/02/03" above "09:05:07".
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Only statuses A, D and H update the status text, colours and icon. For any other status
        ' the buttons keep whatever this method set last time, and only the texts and fonts above
        ' change.
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "D"c, "H"c
                Select Case pvHistry_Data_Edit.Status
                    Case "A"c
                        History_Status_Button.Text = "Active"
                        ' Active rows are coloured by the entry's Color_Mode. "N" picks a scheme
                        ' by record ID (folder, shortcut or file), and "S" uses the entry's own
                        ' palette numbers. For any other Color_Mode the colours stay unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"c
                                Select Case pvHistry_Data_Edit.ID
                                    Case "F"c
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
                            Case "S"c
                                ' Palette numbers are 1-based. Example: Colro_B_No = 3 takes the
                                ' back colour from dtColor(2). A value of 0 or more than the
                                ' palette size raises an index error.
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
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

                ' Image_Number is also 1-based and is used only for the "A" and "P" image kinds
                ' below.
                wkImage_No = dtIndex(pvIndex_Entry - 1).Image_Number
                ' Icon precedence is: check mark first, then the index entry's own delete or hold
                ' status, then its image kind. This uses dtIndex(...).Status, not the history
                ' record's status that chose the colours above.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case "C"c
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case "D"c
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                            Case "H"c
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                            Case Else
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "F"c
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case "A"c
                                        ' Example: Image_Number = 1 takes the first dtIcon_ABC
                                        ' image, and Image_Number = 0 would raise an index error.
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkImage_No - 1).Image
                                    Case "P"c
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wkImage_No - 1)
                                    Case Else
                                        ' An unknown image kind clears the icon, so no earlier
                                        ' picture is left on the button.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Left clicks on any of the four text buttons run the same action, so it does not matter which
    ''' part of the row is clicked.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_File_Button.Click, History_Status_Button.Click, History_History_Button.Click, History_Date_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Opens the recorded target according to the history record's status and ID. Active and hold
    ''' records are opened, deleted ones only give a warning, and any other status does nothing. In
    ''' each branch the path goes into dtHistory_Index_Access_Path only after Process.Start returns
    ''' without an exception, so a failed open leaves the last good path in place.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "H"c
                Select Case pvHistry_Data_Edit.ID
                    Case "F"c
                        Try
                            ' Folders are passed to Explorer as an argument rather than started
                            ' directly.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                        Catch ex As Exception
                            ' The warning form's position, width and text are put in shared
                            ' globals, and only then is History_Short_Msg_Control called. The box
                            ' appears at the form's top, 100 px to the right of its left edge.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"c
                        Try
                            ' A shortcut path is started on its own and is opened through the
                            ' shell's file association.
                            Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"c
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"c
                                ' Ext_Entry is a 1-based link into dtExtension_Data, which holds
                                ' the program used to open this kind of file. An Ext_Entry of 0
                                ' raises an index error before the Try, so the warning is not
                                ' shown in that case.
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The path is wrapped in double quotes so a path with spaces
                                    ' reaches the program as one argument. Example: C:\My
                                    ' Docs\a.txt is passed as "C:\My Docs\a.txt".
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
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
                                    ' Files without a registered program are handed to Explorer,
                                    ' which opens them the same way it opens folders.
                                    Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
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
            Case "D"c
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                ' This warning box is 300 px wide, narrower than the 350 px used for failed opens.
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                    "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select
    End Sub
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        ' Toggles the check mark between "C" and a blank, and redraws at once so the icon shows
        ' the new state. Mode "P" in History_Index_018_Control comes through here by clicking this
        ' button.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "c
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"c
        End If
        History_Image_SetUP()
    End Sub
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only the right button opens the menu. Other buttons are handled by the Click handler.
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' The whole index entry is placed in dtIndex_Property before the dialog opens.
            ' ShowDialog blocks until the dialog closes, and Dispose then frees it so the next
            ' right click gets a new instance.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' This is the same property dialog as on the date button, so a right click anywhere on
            ' the row has the same effect.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' Also opens the property dialog, with the entry put in dtIndex_Property first.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' The status button opens the property dialog in the same way as the other three text
            ' buttons.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub


    Private Sub History_Index_Image_Button_MouseDown_Proc()
        ' Asks the shared menu form for the index menu. This form passes it nothing, so any
        ' details the menu needs must come from shared state.
        History_Menu_Form.History_Index_Menu_Request()
    End Sub

    Private Sub pvFont_Release(wkOld As Font)
        ' A control with no font of its own returns the form's Font object. Disposing that object
        ' would break the form and every control that shares it, so it is skipped, as is an empty
        ' reference.
        If wkOld IsNot Nothing AndAlso wkOld IsNot Me.Font Then
            wkOld.Dispose()
        End If
    End Sub


End Class
