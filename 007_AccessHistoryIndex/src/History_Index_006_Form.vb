''' <summary>
''' Shows one history index entry as four text buttons and an image button, placed and filled from
''' the shared dtIndex and dtHistory_Data tables. Load and History_Index_006_Control both read a
''' 1-based entry number and a one-letter mode from the globals dtIndex_Form_006_Entry and
''' dtIndex_Form_006_Mode, so callers must set those globals first. Both then follow
''' dtIndex(entry).History_Entry to the matching history record, and History_Image_SetUP paints
''' fonts, text, colours and icon from it. A left click on any text button launches the recorded
''' path through Process.Start and reports failures through History_Short_Msg_Form. A left click on
''' the image button toggles the entry's check mark, and right clicks open a property dialog or a
''' menu.
''' </summary>
Public Class History_Index_006_Form
    ''' <summary>
    ''' 1-based position in dtIndex. Every read subtracts 1, so entry 1 reads dtIndex(0), and a
    ''' value of 0 would index -1 and throw.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter copied from the shared global. Only History_Index_006_Control branches on it.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' 1-based position in dtHistory_Data, taken from the index record's History_Entry field.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record that supplies the button texts and the status used for colours and launching.
    ''' It is read again on Load and on each control call.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data

    Dim pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record, filled only when a file entry is launched through its associated program.
    ''' </summary>
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' Fonts created by the last History_Image_SetUP call, kept so the next call can dispose them
    ''' after the buttons receive replacements. It starts empty, so the first call disposes nothing
    ''' and leaves the designer's fonts alone.
    ''' </summary>
    Dim pvSet_Fonts As Font() = New Font() {}

    ''' <summary>
    ''' Applies the form colours, copies position and size from the index record, and puts the
    ''' process ID in the title. It then resolves the history record, paints the form, and only
    ''' after painting writes "O" into the entry's Mode.
    ''' </summary>
    Private Sub History_Index_006_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        pvIndex_Entry = dtIndex_Form_006_Entry
        pvIndex_Mode = dtIndex_Form_006_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Access_History_Index_006(" & dtProgram_Process_ID & ")"

        ' Two-step lookup: the index record holds a 1-based history number, e.g. History_Entry 5
        ' reads dtHistory_Data(4).
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        History_Image_SetUP()
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub
    ''' <summary>
    ''' Public entry point for other code after it has set the two globals. It always rereads
    ''' geometry and the history record. Painting happens only for mode "R", so "O" and "S" keep the
    ''' existing texts.
    ''' </summary>
    Public Sub History_Index_006_Control()
        pvIndex_Entry = dtIndex_Form_006_Entry
        pvIndex_Mode = dtIndex_Form_006_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' "Q" and any unlisted letter do nothing beyond the geometry and record reload above.
        Select Case pvIndex_Mode
            Case "O"
                ' "O" reapplies the stored width and stores "O" back into the entry's Mode.
                Width = CInt(dtIndex(pvIndex_Entry - 1).Width)
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"
                ' "S" recolours only the four text buttons with the selection colours. The image
                ' button keeps its icon, and a later "R" restores status colours through
                ' History_Image_SetUP.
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
                ' "P" simulates a click on the image button, which toggles Check and repaints.
                History_Index_Image_Button.PerformClick()
            Case "E"
                ' "E" stores "O" before simulating a date-button click, so the entry's Mode is
                ' already "O" when the launch logic runs.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            Case "T"
                ' "T" closes the form and then disposes it.
                Close()
                MyBase.Dispose()
            Case "Q"

        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds fonts, texts, colours and the icon from pvHistry_Data_Edit and the current dtIndex
    ''' record. It is called on Load, for mode "R" and after every check toggle.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim pvImage_Number As Integer

        Dim pvSize_Dispaly_Font As Font
        Dim pvSize_Dispaly_Image_Font As Font
        ' Font families are captured before the fonts are replaced, so the new fonts keep the
        ' designer's families and change only size and style.
        pvSize_Dispaly_Font = History_Date_Button.Font
        pvSize_Dispaly_Image_Font = History_Index_Image_Button.Font

        ' dtOption_Select_25 selects the bold size of the text buttons: 0 gives 9 pt, 1 gives 9.5
        ' pt, 2 gives 10 pt.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' An out-of-range setting is written back as 0 to the shared option, so other
                ' readers also see 0 and the 9 pt size.
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvSize_Dispaly_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        History_Index_Image_Button.Font = New Font(pvSize_Dispaly_Image_Font.FontFamily, 7.25)
        ' Disposes the previous call's fonts only after the buttons hold new ones, so no control
        ' is ever left pointing at a disposed font.
        For Each pvOld_Font As Font In pvSet_Fonts
            pvOld_Font.Dispose()
        Next
        pvSet_Fonts = New Font() {History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font}

        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' Combined access modes are split over two lines, e.g. "<Renamed+Changed>" displays
        ' "<Renamed>" above "<Changed>". Any other value is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' Date on the first line and 24-hour time on the second, both from the same Access_Date.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Only statuses "A", "D" and "H" change status text, colours or icon. Any other status
        ' leaves the buttons as they were.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' For an active record, Color_Mode "N" picks colours by the record's ID:
                        ' "F" uses folder colours, "L" uses shortcut colours, and anything else
                        ' uses file colours. Any Color_Mode other than "N" or "S" leaves the
                        ' colours unchanged.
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
                                ' Colour numbers are 1-based palette positions, e.g. Colro_B_No 3
                                ' gives the background dtColor(2).
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    ' Hold and delete colours apply whatever the Color_Mode is.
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

                ' Icon precedence: the check mark wins, then the index entry's own Status ("D" or
                ' "H"), then Image_ID. This Status is read from dtIndex, not from the history
                ' record that drove the colours.
                pvImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number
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
                                        ' Image_Number is 1-based for both the dtIcon_ABC and
                                        ' dtExe_Program_Image tables.
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_Number - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvImage_Number - 1)
                                    Case Else
                                        ' Unrecognised Image_ID clears the icon rather than
                                        ' keeping the previous one.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' One handler serves all four text buttons, so a left click anywhere on the text launches the
    ''' same action.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_File_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Launches according to the history record. Statuses "A" and "H" launch by ID, "D" shows a
    ''' deleted-entry message, and other statuses do nothing. A successful start stores the path in
    ''' dtHistory_Index_Access_Path. A failed start positions the short message 100 pixels right of
    ''' this form's left edge, at its top, 350 wide, and then calls History_Short_Msg_Control.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    ' Folders are opened by passing the path to Explorer as its argument.
                    Case "F"
                        Try
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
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
                            ' Shortcut entries start the path itself, so the shell resolves what
                            ' it points to.
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' File entries whose index Image_ID is "P" run the program stored in their
                        ' extension record. Other file entries open through Explorer, and IDs
                        ' other than "F", "L" and "D" launch nothing.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Ext_Entry is a 1-based position in dtExtension_Data.
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The path is wrapped in double quotes so that a path
                                    ' containing spaces reaches the program as one argument.
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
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
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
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
            ' Deleted records are never launched. This message box is narrower, at 300 wide.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' Toggles Check between "C" and a single space, then repaints so the icon switches between the
    ''' check icon and the status or type icon.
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
    ''' Only a right button press opens the menu. Left clicks go to the Click handler instead.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub
    ''' <summary>
    ''' A right press on any text button hands this entry's dtIndex record to the property dialog
    ''' through dtIndex_Property, shows the dialog modally and disposes it when it closes. The three
    ''' handlers below repeat this for the other buttons.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Passes no entry information, so the menu must rely on shared state for which entry it acts
    ''' on.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
