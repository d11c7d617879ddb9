''' <summary>
''' Shows one history record as a row of buttons whose position, size, text, colours, fonts and icon
''' come from shared global tables. The caller puts a 1-based index position in
''' dtIndex_Form_002_Entry and a command letter in dtIndex_Form_002_Mode, then shows the form (Load)
''' or calls History_Index_002_Control. Both entry points read the index entry, use its
''' History_Entry to fetch the record from dtHistory_Data, and copy its Top, Left, Width and Height
''' onto the form. History_Image_SetUP builds the display from that record and entry. Left clicks
''' open the recorded path, a click on the image toggles the entry's check mark, and right clicks
''' open the property dialog or the menu.
''' </summary>
Public Class History_Index_002_Form
    ''' <summary>
    ''' 1-based position of this form's entry in dtIndex; every dtIndex access subtracts 1, so entry
    ''' 1 is dtIndex(0).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Command letter copied from dtIndex_Form_002_Mode; only History_Index_002_Control acts on it.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based position of the displayed record in dtHistory_Data, taken from the index entry's
    ''' History_Entry.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' Record being displayed; History_Image_SetUP and the click handler read Button, Access_Mode,
    ''' Access_Date, Status, ID, Path and Ext_Entry from it.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' Set only when a record with ID "D" is opened and its index entry has Image_ID "P"; it is
    ''' then a 1-based position in dtExtension_Data.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data
    ''' <summary>
    ''' False until History_Image_SetUP has run once; it decides whether the fonts being replaced
    ''' are disposed.
    ''' </summary>
    Dim pvFonts_Created As Boolean

    Private Sub History_Index_002_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The globals are read before anything else, so the caller must set them before the form
        ' loads; otherwise the geometry and record belong to whatever entry was set last.
        pvIndex_Entry = dtIndex_Form_002_Entry
        pvIndex_Mode = dtIndex_Form_002_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Access_History_Index_002(" & dtProgram_Process_ID & ")"
        ' Two-step lookup: for example, entry 4 reads dtIndex(3).History_Entry, and if that is 10
        ' the record is dtHistory_Data(9).
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        ' Text, colours and icon are only applied here, so the form shows designer defaults until
        ' this runs.
        Call History_Image_SetUP()
        ' The entry is marked "O" only after setup completes.
        dtIndex(pvIndex_Entry - 1).Mode = "O"c
    End Sub

    ''' <summary>
    ''' Re-reads the same globals as Load, so one form instance can be re-pointed and commanded
    ''' without reloading. The geometry and record are refreshed before the command runs, so every
    ''' command sees the current entry.
    ''' </summary>
    Public Sub History_Index_002_Control()
        pvIndex_Entry = dtIndex_Form_002_Entry
        pvIndex_Mode = dtIndex_Form_002_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        ' "O" reapplies the width and marks the entry "O"; "S" repaints the four data buttons in
        ' selection colours; "R" rebuilds the whole display; "P" toggles the check as if the image
        ' were clicked; "E" marks the entry "O" and opens the record through the date button; "T"
        ' closes the form; "Q" and any other letter only apply the geometry refresh above.
        Select Case pvIndex_Mode
            Case "O"c
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
            Case "S"c
                ' Only the colours change, so selection lasts until the next "R" or image click
                ' rebuilds the display.
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"c
                Call History_Image_SetUP()
            Case "P"c
                History_Index_Image_Button.PerformClick()
            Case "E"c
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
                ' PerformClick runs History_Data_Button_Click, which opens the record exactly as a
                ' user click would.
                History_Date_Button.PerformClick()
            Case "T"c
                Me.Close()
                MyBase.Dispose()
            Case "Q"c
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Builds the whole display from pvHistry_Data_Edit and the index entry, so both must be set
    ''' first. It sets fonts, then texts, then colours and icon. Colours and icon change only for
    ''' record statuses "A", "H" and "D".
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim pvTitle_Font As Font = History_Date_Button.Font
        Dim picVersion_Button_Font = History_Index_Image_Button.Font
        ' The current fonts are captured before any are replaced, so they can be disposed after
        ' their replacements are assigned.
        Dim pvOld_Fonts() As Font = {History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font}
        ' Size option for the four data buttons: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt,
        ' all bold in the date button's font family.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(pvTitle_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvTitle_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvTitle_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvTitle_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(pvTitle_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvTitle_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvTitle_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvTitle_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(pvTitle_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pvTitle_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvTitle_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pvTitle_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' An out-of-range value such as 5 is written back as 0 to the shared option, so
                ' later readers also see 0, and it gives 9 pt.
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvTitle_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvTitle_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvTitle_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvTitle_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button's font is rebuilt at 7.25 pt in the regular style on every call,
        ' whatever the size option.
        History_Index_Image_Button.Font = New Font(picVersion_Button_Font.FontFamily, 7.25)
        ' Fonts made by an earlier call are released once replaced; the first call keeps the
        ' designer or inherited fonts.
        If pvFonts_Created Then
            For Each pvOld_Font As Font In pvOld_Fonts
                pvOld_Font.Dispose()
            Next
        End If
        pvFonts_Created = True

        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' The two combined access modes are split over two lines. For example, "<Created+Changed>"
        ' shows "<Created>" above "<Changed>"; any other mode is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' The access time is shown as yyyy/MM/dd on the first line and HH:mm:ss on the second.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Records with any status other than "A", "D" or "H" keep the status text, colours and
        ' icon left from before.
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "D"c, "H"c
                Select Case pvHistry_Data_Edit.Status
                    Case "A"c
                        History_Status_Button.Text = "Active"
                        ' Colours for an active record depend on the index entry's Color_Mode. "N"
                        ' picks a preset pair by the record's ID; "S" uses the entry's own palette
                        ' numbers. Any other value leaves the colours unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"c
                                Select Case pvHistry_Data_Edit.ID
                                    ' ID "F" gets folder colours, "L" gets shortcut colours, and
                                    ' every other ID gets file colours.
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
                                ' Colro_B_No and Colro_F_No are 1-based positions in dtColor. For
                                ' example, Colro_B_No 3 and Colro_F_No 1 give a background of
                                ' dtColor(2) and text of dtColor(0).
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

                ' Read before the branches below, but used only when Image_ID is "A" or "P", where
                ' it is a 1-based position into that image source.
                Dim pvImage_Number As Integer = dtIndex(pvIndex_Entry - 1).Image_Number
                ' The check icon takes priority. After it come the index entry's own Status ("D"
                ' or "H"), which can differ from the record's Status tested above, and then
                ' Image_ID.
                If dtIndex(pvIndex_Entry - 1).Check = "C"c Then
                    History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                Else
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
                                    ' Image_ID "A" takes the Image of dtIcon_ABC at Image_Number -
                                    ' 1, while "P" takes dtExe_Program_Image at Image_Number - 1,
                                    ' so Image_Number 2 means position 1 in whichever source
                                    ' applies.
                                    History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_Number - 1).Image
                                Case "P"c
                                    History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvImage_Number - 1)
                                Case Else
                                    ' An unknown Image_ID clears the icon, so a check or status
                                    ' icon from an earlier call is not kept.
                                    History_Index_Image_Button.BackgroundImage = Nothing
                            End Select
                    End Select
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Shared by all four data buttons, so a left click anywhere on the row opens the same record.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click
        Call History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Opens a record only when its status is "A" or "H", choosing how by ID. "F" opens the folder
    ''' in Explorer and "L" passes the path to the shell. "D" opens the file with its extension
    ''' program when the index image is "P", and in Explorer otherwise. dtHistory_Index_Access_Path
    ''' is updated only when the start call does not throw. Other statuses and IDs do nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "H"c
                Select Case pvHistry_Data_Edit.ID
                    Case "F"c
                        Try
                            ' The path is wrapped in double quotes so a path with spaces reaches
                            ' Explorer as one argument.
                            Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' On failure, a short message is positioned at the form's top, 100
                            ' pixels right of its left edge and 350 pixels wide, then shown
                            ' through History_Short_Msg_Form.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"c
                        Try
                            ' With no separate arguments, the path itself is started, so the shell
                            ' resolves what it opens.
                            Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"c
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"c
                                ' Ext_Entry is a 1-based position in dtExtension_Data. For
                                ' example, 2 reads dtExtension_Data(1), and that entry's Path is
                                ' the program started with the quoted file path.
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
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
                                    Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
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
            ' A record with status "D" is never opened; it only shows a message, which is 300
            ' pixels wide instead of 350.
            Case "D"c
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select
    End Sub

    ''' <summary>
    ''' Toggles the index entry's Check between "C" and a single space, then rebuilds the display so
    ''' the check icon appears or gives way to the status or image icon.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = Space(1)
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"c
        End If
        Call History_Image_SetUP()
    End Sub
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only the right button opens the menu; a left press goes on to the Click handler above.
        If e.Button = MouseButtons.Right Then
            Call History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub
    ''' <summary>
    ''' A right press on the date button copies this form's index entry into dtIndex_Property and
    ''' then shows the property form modally. The handlers for the file, history and status buttons
    ''' do the same.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            ' ShowDialog blocks until the property form closes, so it is disposed only after the
            ' user is finished with it.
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
    ''' The menu is requested from History_Menu_Form without passing this form's entry, so that form
    ''' must find the target from shared state.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub

End Class
