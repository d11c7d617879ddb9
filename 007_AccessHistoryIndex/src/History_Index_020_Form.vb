' Shows one access-history entry as a small form: a row of four buttons (date, access mode,
' status, file) plus an image button, with position and size taken from the shared index table.
' The caller picks the entry and the mode by setting dtIndex_Form_020_Entry and
' dtIndex_Form_020_Mode before the form loads or before it calls History_Index_020_Control.
' History_Image_SetUP builds all texts, fonts, colors and the icon from the history record and the
' index entry. A left click on a data button opens the recorded folder, shortcut or file. A left
' click on the image button toggles the entry's check mark, and right clicks open the property
' dialog or the menu form.
Imports System
Imports System.IO
Imports System.Diagnostics.Process
Imports VB = Microsoft.VisualBasic
Public Class History_Index_020_Form
    '
    Private pvIndex_Entry As Integer                                   '
    ''' <summary>
    ''' Mode letter copied from dtIndex_Form_020_Mode; History_Index_020_Control dispatches on it.
    ''' </summary>
    Private pvIndex_Mode As Char                                       '
    '
    Private pvHistry_Data_Entry As Short                               '
    ''' <summary>
    ''' Working copy of the history record that the button texts, colors and launch actions are
    ''' built from.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data                   '
    '
    Private pvExtension_Data_Entry As Short                            '
    ''' <summary>
    ''' Extension record whose Path is the program used to open the history file.
    ''' </summary>
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data            '
    '
    Private Sub History_Index_020_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        pvIndex_Entry = dtIndex_Form_020_Entry                         '
        pvIndex_Mode = dtIndex_Form_020_Mode                           '
        '
        ForeColor = dtOption_Color_Form_Font                           '
        BackColor = dtOption_Color_Form_Color                          '
        '
        Me.Top = dtIndex(pvIndex_Entry - 1).Top                        '
        Me.Left = dtIndex(pvIndex_Entry - 1).Left                      '
        Me.Width = dtIndex(pvIndex_Entry - 1).Width                    '
        Me.Height = dtIndex(pvIndex_Entry - 1).Height                  '
        '
        Me.Text = "Access_History_Index_020(" & dtProgram_Process_ID & ")"
        '
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry '
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)   '
        '
        History_Image_SetUP()                                          '
        '
        dtIndex(pvIndex_Entry - 1).Mode = "O"c
    End Sub
    ''' <summary>
    ''' Entry point for other code to drive an already open form. It re-reads the shared entry and
    ''' mode, recopies the geometry and the history record, then acts on the mode letter. Callers
    ''' must set both shared values first.
    ''' </summary>
    Public Sub History_Index_020_Control()
        '
        pvIndex_Entry = dtIndex_Form_020_Entry                         '
        pvIndex_Mode = dtIndex_Form_020_Mode                           '
        '
        Me.Top = dtIndex(pvIndex_Entry - 1).Top                        '
        Me.Left = dtIndex(pvIndex_Entry - 1).Left                      '
        Me.Width = dtIndex(pvIndex_Entry - 1).Width                    '
        Me.Height = dtIndex(pvIndex_Entry - 1).Height                  '
        '
        '   
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry '
        ' Refreshes the cached record so later clicks and a "R" rebuild use the current history
        ' data.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)   '
        '
        Select Case pvIndex_Mode
            '
            '.... Open / Close 
            '
            Case "O"c                                                  'Open
                ' "O" restores the stored width and marks the entry open again.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width            '
                dtIndex(pvIndex_Entry - 1).Mode = "O"c                 '
                '
            Case "S"c                                                  'Select
                '
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                ' "S" paints all four data buttons in the selection colors. The image button is
                ' left unchanged, and the colors stay until a "R" rebuild repaints them.
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"c                                                  'Re Set Up
                ' "R" rebuilds texts, fonts, colors and the icon from the freshly read record.
                History_Image_SetUP()                                  '
                '
            Case "P"c                                                  'Perform Click
                ' "P" raises the image button's Click, which toggles the check mark and rebuilds
                ' the display.
                History_Index_Image_Button.PerformClick()              '
                '
            Case "E"c
                ' "E" marks the entry open, then clicks the date button, which runs the same
                ' launch logic as a user click.
                dtIndex(pvIndex_Entry - 1).Mode = "O"c                 '
                ' PerformClick raises only Click, so the date button's right-click MouseDown
                ' handler does not run here.
                History_Date_Button.PerformClick()                     '
                '                                                      
            Case "T"c                                                  'Start Up
                ' "T" skips to the close label below, closing and disposing this form.
                GoTo Form_Close                                        '
            Case "Q"c                                                  '
                ' "Q" leaves without further action; the geometry and record refresh above have
                ' still been applied.
                Exit Sub                                               '
                '
                '
        End Select
        ' Normal cases end here so they never fall into the Form_Close label.
        Exit Sub
        '
Form_Close:
        '
        Me.Close()                                                     'Windowx Close
        ' After Dispose the form cannot be shown again, so later use of this form must come from a
        ' new instance.
        Me.Dispose()                                                   'Windows Dispose
        '
    End Sub
    ''' <summary>
    ''' Rebuilds the whole display. It sets fonts by size option, sets texts from the history
    ''' record, picks colors by status and color mode, and then picks the image-button icon.
    ''' Statuses other than A, D and H return before the icon step.
    ''' </summary>
    Private Sub History_Image_SetUP()
        '
        Dim wkDate_Font As Font
        Dim wkImage_Font As Font
        '
        '
        wkDate_Font = History_Date_Button.Font
        wkImage_Font = History_Index_Image_Button.Font
        ' The current fonts are gathered before new ones are assigned, so they can be released
        ' after the swap.
        Dim wkOld_Fonts As Font() = {History_Date_Button.Font, History_History_Button.Font, _
            History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font}
        '
        '
        Select Case dtOption_Select_25
            ' Option 0 gives all four data buttons a 9-point bold font in the date button's
            ' family. Option 1 gives 9.5 and option 2 gives 10.
            Case 0
                History_Date_Button.Font = New Font _
                (wkDate_Font.FontFamily, 9, Drawing.FontStyle.Bold)
                History_History_Button.Font = New Font _
                (wkDate_Font.FontFamily, 9, Drawing.FontStyle.Bold)
                History_Status_Button.Font = New Font _
                (wkDate_Font.FontFamily, 9, Drawing.FontStyle.Bold)
                History_File_Button.Font = New Font _
                (wkDate_Font.FontFamily, 9, Drawing.FontStyle.Bold)
                '
            Case 1
                History_Date_Button.Font = New Font _
                (wkDate_Font.FontFamily, 9.5, Drawing.FontStyle.Bold)
                History_History_Button.Font = New Font _
                (wkDate_Font.FontFamily, 9.5, Drawing.FontStyle.Bold)
                History_Status_Button.Font = New Font _
                (wkDate_Font.FontFamily, 9.5, Drawing.FontStyle.Bold)
                History_File_Button.Font = New Font _
                (wkDate_Font.FontFamily, 9.5, Drawing.FontStyle.Bold)
                '
            Case 2
                History_Date_Button.Font = New Font _
                (wkDate_Font.FontFamily, 10.0, Drawing.FontStyle.Bold)
                History_History_Button.Font = New Font _
                (wkDate_Font.FontFamily, 10.0, Drawing.FontStyle.Bold)
                History_Status_Button.Font = New Font _
                (wkDate_Font.FontFamily, 10.0, Drawing.FontStyle.Bold)
                History_File_Button.Font = New Font _
                (wkDate_Font.FontFamily, 10.0, Drawing.FontStyle.Bold)
            ' Any other value is reset to 0 in the shared option and treated as 9 point, so later
            ' calls see a valid setting.
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font _
                (wkDate_Font.FontFamily, 9, Drawing.FontStyle.Bold)
                History_History_Button.Font = New Font _
                (wkDate_Font.FontFamily, 9, Drawing.FontStyle.Bold)
                History_Status_Button.Font = New Font _
                (wkDate_Font.FontFamily, 9, Drawing.FontStyle.Bold)
                History_File_Button.Font = New Font _
                (wkDate_Font.FontFamily, 9, Drawing.FontStyle.Bold)
        End Select
        '
        '
        History_Index_Image_Button.Font = New Font _
        (wkImage_Font.FontFamily, 7.25)
        ' Replaced fonts are disposed to free their handles. A font shared with the form or the
        ' control default is skipped, because other controls still use it.
        For Each wkOld_Font As Font In wkOld_Fonts
            If wkOld_Font IsNot Me.Font AndAlso wkOld_Font IsNot Control.DefaultFont Then wkOld_Font.Dispose()
        Next
        '
        '       
        History_File_Button.Text = pvHistry_Data_Edit.Button
        '
        Select Case pvHistry_Data_Edit.Access_Mode
            ' Combined access modes are split onto two lines, for example "<Created+Changed>"
            ' becomes "<Created>" above "<Changed>". Other modes are shown as stored.
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        '
        '
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") _
                                 & vbCrLf _
                                 & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        '
        Select Case pvHistry_Data_Edit.Status
            ' Only Active, Delete and Hold records get a status text and colors. For any other
            ' status the sub returns here, leaving the earlier colors and the old icon.
            Case "A"c, "D"c, "H"c                                      'Active / Delete / Hold
                Select Case pvHistry_Data_Edit.Status
                    Case "A"c                                          'Active
                        History_Status_Button.Text = "Active"
                        ' Active records are colored by the index entry's color mode: "N" uses the
                        ' option colors by record kind, and "S" uses entries from dtColor. Any
                        ' other mode keeps the current colors.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"c
                                Select Case pvHistry_Data_Edit.ID
                                    ' Record ID "F" gets folder colors, "L" gets shortcut colors,
                                    ' and all other IDs get file colors.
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
                                ' Colro_B_No and Colro_F_No are 1-based into dtColor, so a
                                ' background number of 4 reads dtColor(3).
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                        '
                        '                
                    Case "H"c                                          'Hold
                        ' Hold records are shown in the hold colors whatever the color mode.
                        History_Status_Button.Text = "Hold"
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                    Case "D"c
                        ' Deleted records are shown in the delete colors whatever the color mode.
                        History_Status_Button.Text = "Delete"
                        History_Date_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        History_Status_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        History_File_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        '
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
                        '
                End Select
                '
            Case Else
                Exit Sub
        End Select
        '
        Dim wkImage_Number As Integer                                  '
        '
        '   
        wkImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number       '
        '
        Select Case dtIndex(pvIndex_Entry - 1).Check
            ' A checked entry shows the check icon ahead of any status, so the toggle in the
            ' image-button click is always visible.
            Case "C"c                                                  'Index Check
                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
            Case Else
                ' The icon goes by the index entry's own Status, not the history record's status
                ' used for the button colors above.
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"c                                          'Delete
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                    Case "H"c                                          'Hold
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                    Case Else                                          '
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "F"c                                  'Folder
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                            Case "A"c                                  'ABC
                                ' Image_Number is 1-based into dtIcon_ABC here and into
                                ' dtExe_Program_Image for "P".
                                History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkImage_Number - 1).Image
                            Case "P"c                                  'Image
                                History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wkImage_Number - 1)
                            Case Else
                                ' An unknown Image_ID clears the icon rather than keeping the
                                ' previous one.
                                History_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
        '
        Exit Sub
        '
    End Sub
    ''' <summary>
    ''' Left clicks on any of the four data buttons share one handler, so each of them launches the
    ''' same target.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles _
                History_Date_Button.Click, _
                History_History_Button.Click, _
                History_Status_Button.Click, _
                History_File_Button.Click                         '
        '
        History_Index_Button_Click_Proc_Menu()                         '
        '
    End Sub
    Private Sub History_Index_Button_Click_Proc_Menu()
        '
        Select Case pvHistry_Data_Edit.Status
            ' Active and Hold records can be launched, with the method chosen by the record ID.
            ' Deleted records only show a message, and other statuses do nothing.
            Case "A"c, "H"c
                Select Case pvHistry_Data_Edit.ID
                    Case "F"c
                        Try
                            ' Folders are opened by starting Explorer with the stored path as its
                            ' argument.
                            Diagnostics.Process.Start _
                                  ("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' The shared access path is updated only after the start call returns
                            ' without an exception.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The message form reads its position, width and text from these
                            ' shared values, so all four are set before its control method is
                            ' called.
                            dtShort_Mag_Top = CShort(Me.Top)
                            dtShort_Msg_Left = CShort(Me.Left + 100)
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                        & "登録されたフォルダにアクセスできません。"
                            ' Shows the warning after a failed start; the click handler then ends
                            ' without updating the access path.
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                        '
                    Case "L"c
                        Try
                            ' Shortcuts are started by path alone, so the shell opens them with
                            ' their associated handler.
                            Diagnostics.Process.Start _
                                  (pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = CShort(Me.Top)
                            dtShort_Msg_Left = CShort(Me.Left + 100)
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                        & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                        '
                    Case "D"c
                        ' For a file, the index entry's Image_ID decides how it opens: "P" uses a
                        ' registered program, and anything else goes through Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"c
                                ' Ext_Entry is 1-based into dtExtension_Data and must be set for
                                ' "P" entries, or the lookup fails outside the Try.
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    Diagnostics.Process.Start _
                                              (pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = CShort(Me.Top)
                                    dtShort_Msg_Left = CShort(Me.Left + 100)
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                                & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' Without a registered program, Explorer receives the file
                                    ' path and opens it in its usual way.
                                    Diagnostics.Process.Start _
                                              ("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = CShort(Me.Top)
                                    dtShort_Msg_Left = CShort(Me.Left + 100)
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                                & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                        '
                End Select
                '
            Case "D"c
                ' A deleted record opens nothing and only shows the deleted-shortcut message in a
                ' narrower box, 300 instead of 350.
                dtShort_Mag_Top = CShort(Me.Top)
                dtShort_Msg_Left = CShort(Me.Left + 100)
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                            & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
                '           
        End Select
        '
        Exit Sub '
        '       
    End Sub
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles _
                History_Index_Image_Button.Click                        '
        '
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then                 'Check 
            dtIndex(pvIndex_Entry - 1).Check = " "c                    '
        Else                                                           '
            dtIndex(pvIndex_Entry - 1).Check = "C"c                    'Check ON
        End If                                                         '
        '
        History_Image_SetUP()                                          '
        '
    End Sub
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles _
            History_Index_Image_Button.MouseDown                            '
        '
        If e.Button = MouseButtons.Right Then                          '
            ' Right click on the image button hands control to the menu form; left clicks reach
            ' the Click handler instead.
            History_Index_Image_Button_MouseDown_Proc()                '
        End If                                                         '
    End Sub
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles _
                History_Date_Button.MouseDown                          '
        '
        If e.Button = MouseButtons.Right Then                          '
            ' The selected index entry is placed in dtIndex_Property for the property dialog to
            ' read.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)              '
            ' ShowDialog blocks until the dialog closes, and the dialog is disposed right after so
            ' the next right click starts fresh.
            History_Index_Property_Form.ShowDialog()                   '
            History_Index_Property_Form.Dispose()                      '
        End If                                                         '
    End Sub
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles _
                History_File_Button.MouseDown
        '
        If e.Button = MouseButtons.Right Then                          '
            ' The file button opens the same property dialog on a right click as the date button
            ' does.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)              '
            History_Index_Property_Form.ShowDialog()                   '
            History_Index_Property_Form.Dispose()                      '
        End If                                                         '
    End Sub
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles _
                History_History_Button.MouseDown
        '
        If e.Button = MouseButtons.Right Then                          '
            ' The access-mode button opens the same property dialog on a right click.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)              '
            History_Index_Property_Form.ShowDialog()                   '
            History_Index_Property_Form.Dispose()                      '
        End If                                                         '
    End Sub
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles _
                History_Status_Button.MouseDown
        '
        If e.Button = MouseButtons.Right Then                          '
            ' The status button opens the same property dialog on a right click.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)              '
            History_Index_Property_Form.ShowDialog()                   '
            History_Index_Property_Form.Dispose()                      '
        End If                                                         '
    End Sub
    ''' <summary>
    ''' Asks the menu form to show its index menu. This code does not say which entry it applies to,
    ''' so any entry selection must come from shared state.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        '
        History_Menu_Form.History_Index_Menu_Request()                'Menu Form
        '
    End Sub

End Class
