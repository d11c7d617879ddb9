' Shows one history index entry as a tile of four text buttons (date, access kind, status and
' file) plus an image button, placed and sized from the shared dtIndex entry whose 1-based number
' is read from dtIndex_Form_036_Entry. Load and History_Index_036_Control both read the entry
' number and mode from module-level variables, then fetch the matching dtHistory_Data record into
' pvHistry_Data_Edit. History_Image_SetUP then renders fonts, texts, colours and the icon from
' that record and the index entry. Callers set the shared entry and mode before calling
' History_Index_036_Control, and the mode letter chooses refresh, highlight, check toggle, path
' opening or close. Left clicks on the text buttons open the stored path, and right clicks open
' the property dialog or the menu form.
Imports System.Windows.Forms

Public Class History_Index_036_Form
    ''' <summary>
    ''' 1-based number of this form's entry in dtIndex, so every access subtracts 1.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based number of the shown record in dtHistory_Data, taken from the index entry's
    ''' History_Entry.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    Dim pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' Set only when a file record with Image_ID "P" is opened, to find the program that opens the
    ''' file.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

    Private Sub History_Index_036_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Entry and mode come from module-level variables, so the caller must set both before the
        ' form loads; an entry number of 0 would index dtIndex(-1) and throw.
        pvIndex_Entry = dtIndex_Form_036_Entry
        pvIndex_Mode = dtIndex_Form_036_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' The window's position and size always come from the index entry, so the tile appears
        ' where the index layout put it.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Access_History_Index_036(" & dtProgram_Process_ID & ")"
        ' pvIndex_Entry and pvHistry_Data_Edit must both be set before History_Image_SetUP runs,
        ' because it reads both.
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        History_Image_SetUP()
        ' Marks the index entry as open once the tile has been rendered.
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub

    ''' <summary>
    ''' Re-reads the shared entry number and mode on every call, so the same form instance can be
    ''' moved to another index entry, and it reloads the history record before acting on the mode
    ''' letter.
    ''' </summary>
    Sub History_Index_036_Control()
        pvIndex_Entry = dtIndex_Form_036_Entry
        pvIndex_Mode = dtIndex_Form_036_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        '
        Select Case pvIndex_Mode
            ' "O" reapplies the width and marks the entry open without repainting the buttons.
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' "S" paints the four text buttons in selection colours and leaves texts and icon
            ' alone; a later "R" restores the normal colours through History_Image_SetUP.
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
            ' "P" simulates an image button click, which toggles the entry's Check flag and
            ' repaints.
            Case "P"
                History_Index_Image_Button.PerformClick()
            ' "E" marks the entry open, then clicks the date button, which runs the same
            ' path-opening logic as a left click.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            ' "T" closes the form and releases its resources.
            Case "T"
                Me.Close()
                Me.Dispose()
            ' "Q" and any other letter only apply the geometry and the data reload done above.
            Case "Q"
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Renders the tile in three stages: fonts from the size option, texts from the history record,
    ''' then colours and icon from the record status and the index entry.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim i As Integer
        Dim pvFont_Size As Font
        Dim pvImage_Font_Size As Font
        ' The current fonts are kept before replacement so they can be released once the new fonts
        ' are assigned.
        pvFont_Size = History_Date_Button.Font
        pvImage_Font_Size = History_Index_Image_Button.Font
        Dim pvOld_History_Font As Font = History_History_Button.Font
        Dim pvOld_Status_Font As Font = History_Status_Button.Font
        Dim pvOld_File_Font As Font = History_File_Button.Font
        ' dtOption_Select_25 picks a bold size: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt;
        ' any other value is written back to the shared option as 0 and 9 pt is used.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 9, System.Drawing.FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 9, System.Drawing.FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 9, System.Drawing.FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 9, System.Drawing.FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 10, System.Drawing.FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 10, System.Drawing.FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 10, System.Drawing.FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 10, System.Drawing.FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 9, System.Drawing.FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 9, System.Drawing.FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 9, System.Drawing.FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(pvFont_Size.FontFamily, 9, System.Drawing.FontStyle.Bold)
        End Select
        ' The image button gets 7.25 pt in its own font family, with regular style.
        History_Index_Image_Button.Font = New System.Drawing.Font(pvImage_Font_Size.FontFamily, 7.25)
        ' Releasing only after every button has its new font means no button still points at a
        ' disposed font; pvFont_Size here is the date button's previous font.
        Release_Old_Font(History_Date_Button, pvFont_Size)
        Release_Old_Font(History_History_Button, pvOld_History_Font)
        Release_Old_Font(History_Status_Button, pvOld_Status_Font)
        Release_Old_Font(History_File_Button, pvOld_File_Font)
        Release_Old_Font(History_Index_Image_Button, pvImage_Font_Size)
        '
        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' Combined access modes are split over two lines, e.g. "<Renamed+Changed>" shows
        ' "<Renamed>" above "<Changed>"; any other mode is shown as stored.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' The date goes on the first line and the 24-hour time on the second.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Only statuses "A", "D" and "H" are rendered; for any other status the status text,
        ' colours and icon keep whatever the previous render set.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' Colour mode "N" takes option colours by record kind, and "S" takes
                        ' per-entry palette numbers; any other colour mode leaves the colours as
                        ' they were while still showing "Active".
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                ' ID "F" gets folder colours, "L" gets shortcut colours, and any
                                ' other ID gets file colours.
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
                                ' Colro_B_No and Colro_F_No are 1-based indexes into dtColor, e.g.
                                ' a Colro_B_No of 3 reads dtColor(2) as the back colour.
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
                ' Image_Number is 1-based and is used only for the "A" and "P" icons below.
                i = dtIndex(pvIndex_Entry - 1).Image_Number
                ' Icon priority: the check mark wins, then the index entry's own Status (delete,
                ' hold), then Image_ID; this Status belongs to dtIndex, not to the history record.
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
                                        ' An Image_Number of 1 reads dtIcon_ABC(0).
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(i - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(i - 1)
                                    Case Else
                                        ' An unknown Image_ID clears the icon.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            Case Else
        End Select
        '
    End Sub

    ''' <summary>
    ''' Disposes a replaced font only when it is not Nothing and no longer in use; a control with no
    ''' font of its own reports its parent's font, and disposing that would break the parent and its
    ''' other children.
    ''' </summary>
    Private Sub Release_Old_Font(pvButton As Control, pvOld_Font As Font)
        If pvOld_Font Is Nothing OrElse pvOld_Font Is pvButton.Font Then Exit Sub
        If pvButton.Parent IsNot Nothing AndAlso pvOld_Font Is pvButton.Parent.Font Then Exit Sub
        pvOld_Font.Dispose()
    End Sub

    ''' <summary>
    ''' All four text buttons share one left-click action.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Opens the record's path according to its status and kind: statuses "A" and "H" launch it,
    ''' status "D" only shows a warning, and any other status does nothing. After a launch succeeds
    ''' the path is stored in dtHistory_Index_Access_Path; when it throws, the shared message fields
    ''' are filled and History_Short_Msg_Form shows the warning.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            ' A folder is opened in Explorer, and dtHistory_Index_Access_Path is
                            ' updated only when Process.Start does not throw.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The warning box is placed at this form's top, 100 pixels to its
                            ' right and 350 wide; these fields must be set before
                            ' History_Short_Msg_Control is called.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' Passing the path alone lets the shell resolve what it points to and
                            ' open it.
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
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Ext_Entry is a 1-based number into dtExtension_Data, and that
                                ' record's Path is the program to run.
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The file path is wrapped in quotes so a path with spaces
                                    ' reaches the program as one argument, e.g. C:\My Docs\a.txt
                                    ' is passed as "C:\My Docs\a.txt".
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            ' Files with any other Image_ID are handed to Explorer.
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
            ' A deleted record is never launched; only a narrower 300-pixel warning is shown.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select
    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a single space, then repaints so the icon switches between the
    ''' check mark and the normal icon.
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
    ''' Only the right button opens the index menu here; a left press falls through to the Click
    ''' handler, which toggles the check.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub
    ''' <summary>
    ''' Puts this form's index entry in dtIndex_Property for the property dialog, shows it modally,
    ''' and disposes it afterwards so the next right click builds a fresh dialog.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same property dialog as a right click on the date button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same property dialog as a right click on the date button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same property dialog as a right click on the date button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Asks History_Menu_Form to show its index menu.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
