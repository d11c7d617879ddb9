''' <summary>
''' Shows one entry of the access-history index as a row of four text buttons (file, access kind,
''' date, status) plus an icon button, sized and placed from that entry's record in dtIndex. Which
''' entry and what to do are passed through the globals dtIndex_Form_017_Entry and
''' dtIndex_Form_017_Mode, which Load and History_Index_017_Control read before anything else.
''' History_Image_SetUP paints the text, colours and icon from the history record and the index
''' record. Clicking a text button opens the recorded path, clicking the icon toggles the entry's
''' check mark, and right-clicking opens the property dialog or the index menu.
''' </summary>
Public Class History_Index_017_Form
    '
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Single-letter command copied from dtIndex_Form_017_Mode; only History_Index_017_Control acts
    ''' on it.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based position of the history record in dtHistory_Data, taken from the index record's
    ''' History_Entry.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record that drives the button texts, the colours chosen by status and ID, and the
    ''' action taken on click.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data
    '
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path names the program used to open the history path in that case.
    ''' </summary>
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data
    '
    Private Sub History_Index_017_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        pvIndex_Entry = dtIndex_Form_017_Entry
        pvIndex_Mode = dtIndex_Form_017_Mode
        '
        ' Set Display_Color
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        '
        ' Set Display_Position
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        '
        Me.Text = "Access_History_Index_017(" & dtProgram_Process_ID & ")"
        '
        ' Set Display_Data
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        ' History_Image_SetUP reads pvHistry_Data_Edit and pvIndex_Entry, so it has to run after
        ' both are assigned above.
        History_Image_SetUP()
        '
        dtIndex(pvIndex_Entry - 1).Mode = "O"
        '
    End Sub
    '
    Public Sub History_Index_017_Control()
        ' Entry point for commands sent to an already loaded form: it re-reads the globals, moves
        ' the form and reloads the history record, then acts on the mode. The reloaded record is
        ' not repainted here except in mode "R", so the text and colours keep showing the earlier
        ' data until a later repaint.
        pvIndex_Entry = dtIndex_Form_017_Entry
        pvIndex_Mode = dtIndex_Form_017_Mode
        '
        ' Set Display_Position
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        '
        ' Set Display_Data
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        '
        Select Case (pvIndex_Mode)
            ' "O" re-marks the entry open, "S" paints all four text buttons in the selection
            ' colours, "R" repaints from the data, "P" toggles the check mark, "E" opens the
            ' entry, and "T" closes the form. "Q" and any other letter only reposition the form
            ' and reload the record.
            Case Is = "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case Is = "S"
                ' Selection colours stay until a later History_Image_SetUP call repaints the
                ' buttons from the status and colour mode.
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
                '
            Case Is = "R"
                ' Full repaint, picking up any changes to the history or index records since the
                ' last paint.
                History_Image_SetUP()
                '
            Case Is = "P"
                ' Runs the same check-mark toggle and repaint as a left click on the icon.
                History_Index_Image_Button.PerformClick()
                '
            Case Is = "E"
                ' The entry is set back to open before running the Click handler shared by the
                ' four text buttons, which launches the recorded path.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
                '
            Case Is = "T"
                ' Dispose follows Close so the form's resources are released at once; no member of
                ' this instance should be used after this.
                Close()
                Dispose()
            Case Is = "Q"
            Case Else
        End Select
    End Sub
    '
    Private Sub History_Image_SetUP()
        ' Builds the whole appearance from pvHistry_Data_Edit and the index entry: fonts, the four
        ' button texts, colours chosen by status, then the icon. When the history status is
        ' anything other than "A", "D" or "H", the status text, colours and icon are left as they
        ' were.
        Dim pvIcon_Number As Integer
        ' Both fonts are captured before any assignment, so each new font keeps the family of the
        ' button's current font.
        Dim pvFont_Temp As Font = History_Date_Button.Font
        Dim pvOrig_Font As Font = History_Index_Image_Button.Font
        '
        Select Case dtOption_Select_25
            ' dtOption_Select_25 picks the bold size of the four text buttons: 0 gives 9 pt, 1
            ' gives 9.5 pt and 2 gives 10 pt.
            Case = 0
                History_Date_Button.Font = New Font(pvFont_Temp.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont_Temp.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont_Temp.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont_Temp.FontFamily, 9, FontStyle.Bold)
            Case = 1
                History_Date_Button.Font = New Font(pvFont_Temp.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont_Temp.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont_Temp.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont_Temp.FontFamily, 9.5, FontStyle.Bold)
            Case = 2
                History_Date_Button.Font = New Font(pvFont_Temp.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont_Temp.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont_Temp.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont_Temp.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' Any other value resets the shared option to 0 and uses 9 pt, so later forms see
                ' a valid setting.
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvFont_Temp.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont_Temp.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont_Temp.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont_Temp.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The icon button always gets a 7.25 pt font in its original family, whatever the option
        ' value.
        History_Index_Image_Button.Font = New Font(pvOrig_Font.FontFamily, 7.25)
        '
        History_File_Button.Text = pvHistry_Data_Edit.Button
        '
        Select Case pvHistry_Data_Edit.Access_Mode
            ' The two combined access kinds are split over two lines inside the button. Any other
            ' Access_Mode value is shown unchanged.
            Case Is = "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case Is = "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        '
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        '
        Select Case pvHistry_Data_Edit.Status
            ' The status text and colour block is chosen by the history record's Status. The icon
            ' further down is chosen by the index record's Check and Status instead.
            Case Is = "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case Is = "A"
                        History_Status_Button.Text = "Active"
                        ' For an active entry, colour mode "N" uses the shared theme colours and
                        ' "S" uses colours picked for this entry. Any other colour mode leaves the
                        ' colours unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case Is = "N"
                                ' ID "F" gets the folder colours, "L" the shortcut colours, and
                                ' every other ID, including "D", gets the file colours.
                                Select Case pvHistry_Data_Edit.ID
                                    Case Is = "F"
                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case Is = "L"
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
                                ' Colro_B_No and Colro_F_No are 1-based into dtColor, so
                                ' Colro_B_No = 3 paints the background with dtColor(2). Background
                                ' and font are set on all four text buttons alike.
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    Case Is = "H"
                        History_Status_Button.Text = "Hold"
                        ' Held and deleted entries ignore the colour mode and ID and always use
                        ' their own status colours.
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case Is = "D"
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
                '
                pvIcon_Number = dtIndex(pvIndex_Entry - 1).Image_Number
                '
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    ' A check mark ("C") overrides every other icon. Otherwise "D" and "H" on the
                    ' index entry show the delete or hold icon, and only then does Image_ID choose
                    ' the icon.
                    Case Is = "C"
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case Is = "D"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                            Case Is = "H"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                            Case Else
                                ' Image_ID "F" shows the stock folder icon. "A" and "P" use the
                                ' 1-based Image_Number, so a value of 5 reads dtIcon_ABC(4).Image
                                ' or dtExe_Program_Image(4).
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case Is = "F"
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case Is = "A"
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvIcon_Number - 1).Image
                                    Case Is = "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvIcon_Number - 1)
                                    Case Else
                                        ' An unknown Image_ID clears the icon instead of leaving a
                                        ' previous one.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select
    End Sub
    '
    Private Sub History_Data_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Status_Button.Click, History_Date_Button.Click, History_History_Button.Click, History_File_Button.Click
        '
        Call History_Index_Button_Click_Proc_Menu()
        '
    End Sub
    ''' <summary>
    ''' Runs for a left click on any of the four text buttons, and when mode "E" clicks the date
    ''' button. It opens the recorded path according to status and ID, or shows a short warning
    ''' through History_Short_Msg_Form.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        '
        '
        Select Case pvHistry_Data_Edit.Status
            ' Active and held entries can both be opened; deleted ones only produce the message
            ' further down. Any other status, or any ID other than "F", "L" or "D", does nothing.
            Case Is = "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    Case Is = "F"
                        Try
                            ' The path is wrapped in quotes so Explorer receives it as a single
                            ' argument even when it contains spaces.
                            System.Diagnostics.Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
                            ' The last accessed path is recorded only when Process.Start returns
                            ' without throwing, because an exception skips this line.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' Each failure message is placed at the form's top, 100 pixels to the
                            ' right of its left edge, 350 wide. The globals must be set before
                            ' History_Short_Msg_Control is called, since that call reads them.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            Access_History_Index.History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case Is = "L"
                        Try
                            ' With no program named, Process.Start hands the path to the shell,
                            ' which opens it with its associated program, for example a shortcut
                            ' file.
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Access_History_Index.History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case Is = "D"
                        '
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            ' The choice between a registered program and Explorer is made from
                            ' the index record's Image_ID, not from the history record.
                            Case Is = "P"
                                '
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is 1-based into dtExtension_Data, so Ext_Entry = 2
                                ' picks dtExtension_Data(1).
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                '
                                Try
                                    ' The extension record's Path is run as the program, with the
                                    ' quoted history path as its only argument.
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Access_History_Index.History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            ' Any other icon type opens the file path through Explorer, the same
                            ' way as a folder.
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    Access_History_Index.History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                        '
                End Select
            ' A deleted history entry opens nothing and only shows a notice, with a narrower box
            ' of 300.
            Case Is = "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Access_History_Index.History_Short_Msg_Form.History_Short_Msg_Control()
        End Select
    End Sub
    '
    Private Sub History_Index_Image_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Index_Image_Button.Click
        '
        Select Case dtIndex(pvIndex_Entry - 1).Check
            ' Toggles between "C" and a single space. Any value other than "C" counts as unchecked
            ' and becomes "C".
            Case Is = "C"
                dtIndex(pvIndex_Entry - 1).Check = " "
            Case Else
                dtIndex(pvIndex_Entry - 1).Check = "C"
        End Select
        History_Image_SetUP()
        '
    End Sub
    '
    Private Sub History_Index_Image_Button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        '
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Only the right button opens the index menu here; a left click on the icon runs its
            ' Click handler instead.
            Call History_Index_Image_Button_MouseDown_Proc()
        End If
        '
    End Sub
    '
    Private Sub History_Data_Button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles History_Date_Button.MouseDown
        '
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right-click on any text button copies this entry into dtIndex_Property for the
            ' property dialog to read. The dialog is then shown modally and disposed, because
            ' ShowDialog does not dispose a form when it closes.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
        '
    End Sub
    '
    Private Sub History_File_Button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles History_File_Button.MouseDown
        '
        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
        '
    End Sub
    '
    Private Sub History_History_Button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles History_History_Button.MouseDown
        '
        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
        '
    End Sub
    '
    Private Sub History_Status_Button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles History_Status_Button.MouseDown
        '
        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
        '
    End Sub
    '
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        '
        History_Menu_Form.History_Index_Menu_Request()
        '
        Return
        '
    End Sub
    '
End Class
