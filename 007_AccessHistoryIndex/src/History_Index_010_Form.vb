''' <summary>
''' Displays one access-history entry as a row of four text buttons (date, access kind, status,
''' file) plus an icon button, and launches the entry's folder, shortcut or file when clicked. The
''' form takes its entry number and mode from the shared dtIndex_Form_010_Entry and
''' dtIndex_Form_010_Mode values, which the caller must set before Load or before each
''' History_Index_010_Control call. Both paths resolve the dtIndex slot to a dtHistory_Data record,
''' and History_Image_SetUP paints text, colours and icon from the two records. Right-clicks open
''' the property form or request the menu, and left-clicks run History_Index_Button_Click_Proc_Menu.
''' </summary>
Public Class History_Index_010_Form
    ''' <summary>
    ''' One-based position of this form's record in dtIndex; every access subtracts 1, so entry 3
    ''' reads dtIndex(2) and an entry of 0 would index -1 and throw.
    ''' </summary>
    Private pvIndex_Entry As Integer
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' One-based History_Entry taken from the dtIndex record, turned into a dtHistory_Data index
    ''' the same way.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    Private pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' One-based Ext_Entry of the history record, filled only when a program file is launched.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data

    Private Sub History_Index_010_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Entry and mode are copied out of shared fields, so another form's later change to them
        ' does not affect this instance.
        pvIndex_Entry = dtIndex_Form_010_Entry
        pvIndex_Mode = dtIndex_Form_010_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Position and size come from the dtIndex record, so each history row opens where its
        ' index slot says.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Access_History_Index_010(" & dtProgram_Process_ID & ")"

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        ' The history record must be loaded into pvHistry_Data_Edit before History_Image_SetUP
        ' runs, because every text and colour below is read from it.
        History_Image_SetUP()
        ' The slot is marked "O" only after setup is finished.
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub

    ''' <summary>
    ''' Re-reads the shared entry and mode and acts on the mode letter. Position, size and history
    ''' record are refreshed before the Select, so every mode works on current data. The "R", "P"
    ''' and "E" branches return straight after their single action.
    ''' </summary>
    Public Sub History_Index_010_Control()
        pvIndex_Entry = dtIndex_Form_010_Entry
        pvIndex_Mode = dtIndex_Form_010_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        Select Case pvIndex_Mode
            ' "O" reapplies the stored width and marks the slot "O".
            Case "O"
                'Show Form
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' "S" paints all four text buttons with the selection colours without touching the
            ' text or the icon; a later History_Image_SetUP call repaints them from the status.
            Case "S"
                'Change Form Color
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"
                ' "R" repaints text, colours and icon from the freshly read record.
                History_Image_SetUP()
                Exit Sub
            Case "P"
                ' "P" simulates a click on the icon button, which flips the Check mark and
                ' repaints.
                History_Index_Image_Button.PerformClick()
                Exit Sub
            Case "E"
                'Execute
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
                Exit Sub
            Case "T"
                'Close
                Me.Close()
                Me.Dispose()
            Case "Q"
                'Window Sise
        End Select
    End Sub

    ''' <summary>
    ''' Sets fonts, then text, then colours and icon. Colours and icon are set only for history
    ''' status "A", "D" or "H"; for any other status the buttons keep whatever colours and image
    ''' they had. The icon depends on the dtIndex record's own Status and Check, not on the history
    ''' record's status.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim iwCount As Integer
        Dim pvBase_Font_Date As Font
        Dim pvBase_Font_Image As Font
        ' The font families come from the buttons' current fonts, so each call keeps the
        ' designer's typeface and changes only size and weight.
        pvBase_Font_Date = History_Date_Button.Font
        pvBase_Font_Image = History_Index_Image_Button.Font
        ' dtOption_Select_25 chooses the size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt.
        Select Case dtOption_Select_25
            Case 0
                'Standard
                History_Date_Button.Font = New Font(pvBase_Font_Date.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvBase_Font_Date.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvBase_Font_Date.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvBase_Font_Date.FontFamily, 9, FontStyle.Bold)
            Case 1
                'Large
                History_Date_Button.Font = New Font(pvBase_Font_Date.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvBase_Font_Date.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvBase_Font_Date.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvBase_Font_Date.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                'Extra Large
                History_Date_Button.Font = New Font(pvBase_Font_Date.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pvBase_Font_Date.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvBase_Font_Date.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pvBase_Font_Date.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' An out-of-range size option is written back to the shared option as 0, so later
                ' readers see the standard setting too.
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvBase_Font_Date.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvBase_Font_Date.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvBase_Font_Date.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvBase_Font_Date.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The icon button gets a fixed 7.25 pt font whatever the size option.
        History_Index_Image_Button.Font = New Font(pvBase_Font_Image.FontFamily, 7.25)
        History_File_Button.Text = pvHistry_Data_Edit.Button
        Select Case pvHistry_Data_Edit.Access_Mode
            ' Combined access kinds are split onto two lines so both words fit the button; any
            ' other kind is shown as stored.
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                'Rename
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' The date button shows the date and the time on separate lines. For example, an
        ' Access_Date of 2:05:09 PM gives "HH:mm:ss" text of 14:05:09.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        'Active
                        History_Status_Button.Text = "Active"
                        'TimeSign
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                ' ID "F" gets folder colours and "L" gets shortcut colours; any
                                ' other ID gets the file colours.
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
                                        'Short_Cut
                                        History_Date_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Date_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_History_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_History_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_Status_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Status_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_File_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_File_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        'Extension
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
                                'TimeStamp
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
                        'Hold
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
                        'Delete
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
                ' Image_Number is one-based and is used only for the "A" and "P" icon tables
                ' below; for example, 2 reads dtIcon_ABC(1) or dtExe_Program_Image(1).
                iwCount = dtIndex(pvIndex_Entry - 1).Image_Number
                ' A checked entry shows the check icon and returns at once, so the status and type
                ' icons are skipped until the mark is removed.
                If dtIndex(pvIndex_Entry - 1).Check = "C" Then
                    History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                    Exit Sub
                End If
                ' Deleted and held entries get their status icon ahead of the type icon.
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                        Exit Sub
                    Case "H"
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                        Exit Sub
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "F"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                            Case "A"
                                History_Index_Image_Button.BackgroundImage = dtIcon_ABC(iwCount - 1).Image
                            Case "P"
                                History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(iwCount - 1)
                            Case Else
                                ' An unknown Image_ID clears the icon instead of leaving the
                                ' previous one.
                                History_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' All four text buttons share one left-click action.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Status_Button.Click, History_History_Button.Click, History_File_Button.Click, History_Date_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Launches the history record's target according to its Status and ID. Held entries launch the
    ''' same way as active ones, while deleted entries only show a warning.
    ''' dtHistory_Index_Access_Path is assigned after Process.Start, so it is updated only when the
    ''' start call does not throw. Each failure fills the shared dtShort_ position, width and text
    ''' fields before History_Short_Msg_Control is called, with the message placed 100 pixels right
    ''' of this form.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            ' Folders are opened by passing their path to Explorer.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' Shortcuts are started from the path alone, with no program named.
                            Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' A history ID of "D" with icon type "P" is opened by the program stored
                        ' in the linked extension record. Any other icon type hands the path to
                        ' Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is one-based, so an Ext_Entry of 5 reads
                                ' dtExtension_Data(4).
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The path is wrapped in double quotes, so a path containing
                                    ' spaces reaches the program as one argument.
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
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
                                    Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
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
            ' Deleted entries are never launched; a narrower 300-pixel message is shown instead.
            Case "D"
                'Delete
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select
    End Sub

    ''' <summary>
    ''' Toggles the dtIndex Check mark between "C" and a single space, then repaints so the icon
    ''' follows the new state.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            ' Unchecking stores a space, not an empty string, and History_Image_SetUP tests only
            ' for "C".
            dtIndex(pvIndex_Entry - 1).Check = Space(1)
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        History_Image_SetUP()
    End Sub

    ''' <summary>
    ''' Only a right-click on the icon opens the menu; a left-click goes to the Click handler above.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The current dtIndex record is handed over through the shared dtIndex_Property before
            ' the property dialog opens.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            ' ShowDialog is modal, so Dispose runs only after the dialog closes, and the next
            ' right-click gets a new default instance.
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Same hand-over and modal dialog as the date button's right-click.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Same hand-over and modal dialog as the date button's right-click.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Same hand-over and modal dialog as the date button's right-click.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Passes the right-click to the menu form without any arguments of its own.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
