''' <summary>
''' One row of the history list. It draws a history entry into an index slot and acts on clicks for
''' that slot.
''' </summary>
Public Class History_Index_011_Form
    '
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' A copy taken from the shared mode; the shared value can change without affecting this copy.
    ''' </summary>
    Dim pvIndex_Mode As Char
    '
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' The history entry this row shows. It is read from dtHistory_Data at Load and on every
    ''' control call, then used by History_Image_SetUP for the text, colours and icon, and by the
    ''' click path to choose how to open the entry.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data
    '
    Dim pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Set only when an entry with ID "D" is opened while the slot's Image_ID is "P". It then holds
    ''' the dtExtension_Data record whose Path is the program that is started with the file.
    ''' </summary>
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data
    '
    Private Sub History_Index_011_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        pvIndex_Entry = dtIndex_Form_011_Entry
        ' The caller has to fill both shared values before the form loads, because Load reads them
        ' only once. Entries are 1-based, so a value of 1 uses dtIndex(0) and a value of 0 would
        ' fall outside the array.
        pvIndex_Mode = dtIndex_Form_011_Mode
        '
        Me.ForeColor = dtOption_Color_Form_Font
        ' These colours apply to the form only. The four field buttons get their own colours
        ' later, in History_Image_SetUP.
        Me.BackColor = dtOption_Color_Form_Color
        '
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        ' The form takes the full bounds of its index slot, so the row sits exactly where the slot
        ' is. For example, a slot with Top 120 and Height 40 places the row from 120 down to 160.
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        '
        Me.Text = "Access_History_Index_011(" & dtProgram_Process_ID & ")"
        '
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' History_Entry is 1-based too. The entry is read once here and again on each control
        ' call, so later changes to dtHistory_Data show only after a call re-reads it.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        '
        History_Image_SetUP()
        '
        dtIndex(pvIndex_Entry - 1).Mode = "O"
        '
    End Sub

    ''' <summary>
    ''' Re-reads the shared entry number and mode on every call, so the caller must set
    ''' dtIndex_Form_011_Entry and dtIndex_Form_011_Mode before each call.
    ''' </summary>
    Public Sub History_Index_011_Control()
        '
        pvIndex_Entry = dtIndex_Form_011_Entry
        ' Every mode first runs the same move and re-read below. After that the Select branches.
        ' "P" simulates a click on the icon, which toggles the slot's check mark and redraws the
        ' row. An unknown mode gets only the move and re-read.
        pvIndex_Mode = dtIndex_Form_011_Mode
        '
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        ' The bounds are applied again on every call, whatever the mode. This means any change to
        ' the slot's Top, Left, Width or Height in dtIndex shows on the next call.
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        '
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' Reading the entry here is what lets mode "R" show new data. Mode "R" only redraws, so it
        ' shows whatever dtHistory_Data held at this point.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        '
        Select Case pvIndex_Mode
            '
            Case "O"
                '
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                ' Mode "O" writes "O" back into the slot, the same value Load stores after the
                ' first draw.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                '
            Case "S"
                '
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                ' Mode "S" colours only the four field buttons; the icon button keeps its colours.
                ' History_Image_SetUP changes colours only for some status and colour-mode cases.
                ' For example, an entry with status "A" and a Color_Mode other than "N" or "S"
                ' keeps these selection colours even after an "R" redraw.
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
                '
            Case "R"
                '
                History_Image_SetUP()
                '
            Case "P"
                '
                History_Index_Image_Button.PerformClick()
                '
            Case "E"
                '
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                ' Mode goes back to "O" first. The simulated click then runs the same open-item
                ' path as a user click on the row.
                History_Date_Button.PerformClick()
                '
            Case "T"
                '
                Me.Close()
                ' Exit Sub keeps anything after the Select from touching the disposed form.
                Me.Dispose()
                ' Mode "Q" below also returns at once. Because nothing follows the Select, "Q"
                ' ends up doing only the move and re-read done above.
                Exit Sub
                '
            Case "Q"
                '
                Exit Sub
                '
        End Select

    End Sub
    ''' <summary>
    ''' Redraws the row from the history entry and the index slot. Fonts, the two text fields and
    ''' the date are always rewritten, but colours, status text and icon change only when Status is
    ''' "A", "D" or "H"; any other status leaves them as they were.
    ''' </summary>
    Private Sub History_Image_SetUP()
        '
        Dim pvHistory_Date As String
        '
        Dim pvField_Font As Font
        ' The icon button keeps its own font family. Below it is set to 7.25 pt with the regular
        ' style, whatever size option is chosen.
        Dim pvImage_Font As Font
        '
        Dim pvImage_Number As Integer
        '
        pvField_Font = History_Date_Button.Font
        ' The current fonts are read before any of them is replaced. The family therefore carries
        ' over from whatever the buttons already have, and only the size and style are set here.
        pvImage_Font = History_Index_Image_Button.Font
        '
        Select Case dtOption_Select_25
            ' Size choice: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt, all bold. All four
            ' fields take the Date button's font family.
            Case 0
                ' For example, a dtOption_Select_25 of 1 gives all four field buttons a bold 9.5
                ' pt font, while a value of 7 falls to Case Else and is reset to 0.
                History_Date_Button.Font = New Font(pvField_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvField_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvField_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvField_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(pvField_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvField_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvField_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvField_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(pvField_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pvField_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvField_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pvField_Font.FontFamily, 10, FontStyle.Bold)
            ' Any other value is written back to the shared option as 0, so every later row also
            ' uses 9 pt.
            Case Else
                '
                dtOption_Select_25 = 0
                '
                History_Date_Button.Font = New Font(pvField_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvField_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvField_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvField_Font.FontFamily, 9, FontStyle.Bold)
                '
        End Select
        '
        History_Index_Image_Button.Font = New Font(pvImage_Font.FontFamily, 7.25)
        '
        History_File_Button.Text = pvHistry_Data_Edit.Button
        '
        Select Case pvHistry_Data_Edit.Access_Mode
            ' Combined modes are split over two lines, for example "<Created+Changed>" becomes
            ' "<Created>" and "<Changed>" on separate lines.
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                ' Any other access mode, including an empty one, is shown on one line exactly as
                ' it is stored.
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        '
        pvHistory_Date = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' The date is shown on two lines: the year/month/day on the first and the 24-hour time on
        ' the second. This is done for every status, before the status check.
        History_Date_Button.Text = pvHistory_Date
        '
        Select Case pvHistry_Data_Edit.Status
            ' An entry whose status is not "A", "D" or "H" skips everything below. That includes
            ' the icon, so the row keeps the status text, colours and icon from its last draw.
            Case "A", "D", "H"
                '
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' Only "N" and "S" set colours. Any other Color_Mode leaves the row's
                        ' current colours.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                ' Under colour mode "N" the entry's ID picks the colour set. "F"
                                ' uses the folder colours, "L" uses the Shcat button colours, and
                                ' any other ID uses the file colours.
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
                                '
                            Case "S"
                                '
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                ' Under colour mode "S" the slot holds its own 1-based positions
                                ' into dtColor. For example, a Colro_B_No of 3 and a Colro_F_No of
                                ' 1 give background dtColor(2) and text dtColor(0).
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    Case "H"
                        ' "H" and "D" set their colours directly and ignore the slot's Color_Mode,
                        ' so a held or deleted entry always looks the same.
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
                        ' The status text here comes from the history entry. The Delete and Hold
                        ' icons below are chosen from the slot's own Status instead, so the text
                        ' and the icon can differ.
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
                pvImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number
                '
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    ' A check mark replaces every other icon, including the Delete and Hold icons.
                    Case "C"
                        '
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                        '
                    Case Else
                        '
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            ' This tests the index slot's Status, not the history entry's Status
                            ' used above.
                            Case "D"
                                ' Exit Sub skips the Image_ID choice below, so the Delete or Hold
                                ' icon is not replaced by the normal icon.
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                                Exit Sub
                            Case "H"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                                Exit Sub
                        End Select
                        '
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            ' "A" and "P" use the slot's Image_Number as a 1-based position. For
                            ' example, 4 picks dtIcon_ABC(3) or dtExe_Program_Image(3). Any
                            ' Image_ID other than "F", "A" or "P" clears the icon.
                            Case "F"
                                '
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                '
                            Case "A"
                                '
                                History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_Number - 1).Image
                                '
                            Case "P"
                                '
                                History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvImage_Number - 1)
                                '
                            Case Else
                                '
                                History_Index_Image_Button.BackgroundImage = Nothing
                                '
                        End Select
                End Select
                '
            Case Else

        End Select
        '
    End Sub

    ''' <summary>
    ''' A left click on any of the four field buttons runs the same open path, so it does not matter
    ''' which part of the row is clicked.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_Date_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' A deleted entry only shows a warning. "A" and "H" entries open by ID: "F" in Explorer, "L"
    ''' through the shell, "D" with the registered program or Explorer. Other statuses or IDs do
    ''' nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        '
        Select Case pvHistry_Data_Edit.Status
            ' The message form takes its position, width and text from the shared dtShort_ values,
            ' so all four must be set before History_Short_Msg_Control is called.
            Case "D"
                '
                dtShort_Mag_Top = Me.Top
                ' The message box opens 100 pixels to the right of the row, level with its top. It
                ' is 300 wide here and 350 for the failure messages below.
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
                '
            Case "A", "H"
                '
                Select Case pvHistry_Data_Edit.ID
                    ' For a folder entry the path is given to Explorer as its argument, so the
                    ' folder opens in a new Explorer window.
                    Case "F"
                        '
                        Try
                            '
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' Set after Process.Start, so the path is recorded only when the start
                            ' does not throw.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                            '
                        Catch ex As Exception
                            '
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                            '
                        End Try
                        '
                    Case "L"
                        '
                        Try
                            '
                            Process.Start(pvHistry_Data_Edit.Path)
                            ' For ID "L" the stored path itself is started, so the shell picks the
                            ' handler. Any exception, such as a missing target, shows the warning
                            ' below and leaves dtHistory_Index_Access_Path as it was.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                            '
                        Catch ex As Exception
                            '
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                            '
                        End Try
                        '
                    Case "D"
                        '
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                '
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is a 1-based position in dtExtension_Data. The file
                                ' path is passed as the argument to the program stored there.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                '
                                Try
                                    '
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    ' The path is wrapped in double quotes in the call above, so a
                                    ' path with spaces reaches the program as one argument. The
                                    ' access path is recorded only after the start has succeeded.
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                    '
                                Catch ex As Exception
                                    '
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                    '
                                End Try
                            ' Any other Image_ID gives the file path to Explorer instead of a
                            ' registered program.
                            Case Else
                                '
                                Try
                                    '
                                    Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                    '
                                Catch ex As Exception
                                    '
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                    '
                                End Try
                        End Select
                        '
                End Select
                '
        End Select

    End Sub

    ''' <summary>
    ''' This handler runs for a real left click and also for PerformClick from control mode "P".
    ''' Both toggle the slot's Check and then redraw the whole row.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        '
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            ' Unchecked is stored as a single space, not an empty string. Any value other than "C"
            ' counts as unchecked and becomes "C".
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        '
        History_Image_SetUP()
    End Sub

    ''' <summary>
    ''' A right press opens the index menu at once. A left press does nothing here and is left to
    ''' the Click handler.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' A right press still allows a later Click event, and the left button is left to the Click
        ' handler, which toggles the check mark.
        If e.Button = MouseButtons.Right Then
            'マウスの右ボタンが押されたときはIndexのメニューを表示する。
            Call History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handles only the Date button; the other fields have their own
    ''' handlers below.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' The dialog reads the slot through dtIndex_Property, so this has to be set before
            ' ShowDialog.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            ' ShowDialog blocks here until the property dialog closes, so Dispose runs only
            ' afterwards.
            History_Index_Property_Form.ShowDialog()
            ' Disposing the default instance after the dialog closes makes the next right-click
            ' open a fresh dialog.
            History_Index_Property_Form.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The same right-click behaviour as the Date button: the slot is copied into dtIndex_Property
    ''' and the property dialog opens modally.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The History field's right-click opens the same property dialog for this row's slot.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The Status field's right-click opens the same property dialog for this row's slot.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    Private Sub History_Index_Image_Button_MouseDown_Proc()
        ' The menu is asked for through History_Menu_Form's default instance; this row passes no
        ' slot number itself.
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
