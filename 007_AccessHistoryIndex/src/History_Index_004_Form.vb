''' <summary>
''' Shows one record of the shared index table dtIndex as a row of buttons (date, access mode,
''' status, name) plus an icon button, using the history record that the index entry points to.
''' Before the form loads, or before History_Index_004_Control is called, the caller sets
''' dtIndex_Form_004_Entry and dtIndex_Form_004_Mode; both paths re-read them, take the form's
''' position and size from the index record and fetch the history record. History_Image_SetUP then
''' paints fonts, texts, colors and the icon. A left click on a data button launches the recorded
''' path through Process.Start, a click on the icon toggles the entry's check mark, and right clicks
''' open a property dialog or a menu.
''' </summary>
Public Class History_Index_004_Form
    ''' <summary>
    ''' 1-based number of the dtIndex entry this form shows, so entry 1 is read as dtIndex(0); it is
    ''' refreshed from dtIndex_Form_004_Entry on load and on each control call.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter from the last request; only History_Index_004_Control acts on it.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based position in dtHistory_Data of the record linked from the index entry's
    ''' History_Entry.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record that the painting and launching routines read; it is fetched again on every
    ''' load and control call.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' 1-based position in dtExtension_Data, taken from the history record's Ext_Entry, and used
    ''' only when a "D" record whose index image is "P" is launched.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is the program that is started to open the file.
    ''' </summary>
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data
    ''' <summary>
    ''' On load the form reads the shared entry number, applies the option colors, copies its
    ''' geometry from the index record, titles itself with the process ID, fetches the history
    ''' record, paints, and marks the entry as open.
    ''' </summary>
    Private Sub History_Index_004_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_004_Entry
        pvIndex_Mode = dtIndex_Form_004_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Geometry comes from the index record, so the index table, not this form, decides where
        ' each index form sits.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Access_History_Index_004(" & CStr(dtProgram_Process_ID) & ")"

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' History_Entry is also 1-based: a History_Entry of 5 reads dtHistory_Data(4).
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Painting must follow the fetch above, because History_Image_SetUP reads
        ' pvHistry_Data_Edit and the index entry.
        Call History_Image_SetUP()
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub

    ''' <summary>
    ''' Public entry point for other forms. It re-reads the entry number and mode, re-applies the
    ''' geometry and re-fetches the history record before acting, so the current shared values are
    ''' the ones applied every time it is called.
    ''' </summary>
    Public Sub History_Index_004_Control()
        pvIndex_Entry = dtIndex_Form_004_Entry
        pvIndex_Mode = dtIndex_Form_004_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Select Case pvIndex_Mode

            Case "O"                                                            'Open Index
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' "S" recolors the four data buttons with the selection colors and leaves their texts
            ' and the icon alone.
            Case "S"                                                            'Select Index
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' "R" repaints from current data; colors are restored only when the history status is
            ' "A", "D" or "H", since History_Image_SetUP sets no colors for other statuses.
            Case "R"                                                            'Refresh Index
                Call History_Image_SetUP()

            ' PerformClick runs History_Index_Image_Button_Click, which toggles the entry's Check
            ' flag between "C" and a space and then repaints.
            Case "P"                                                            'Execute Index
                History_Index_Image_Button.PerformClick()

            ' The entry is marked open first; then the simulated click on the date button runs
            ' History_Index_Button_Click_Proc_Menu, which launches the recorded path.
            Case "E"                                                            'Edit Index
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

            Case "T"                                                            'Terminate Index
                ' Close is followed by Dispose, so this instance cannot be shown again after a "T"
                ' request.
                Me.Close()
                Me.Dispose()

            ' "Q", and any letter not listed, does nothing beyond the geometry and history refresh
            ' done above.
            Case "Q"

        End Select
    End Sub

    ''' <summary>
    ''' Sets the data buttons' bold font size from dtOption_Select_25 (0 gives 9 pt, 1 gives 9.5 pt,
    ''' 2 gives 10 pt), using the date button's current font family. It then writes the texts and
    ''' picks the colors and icon from the history status, the index color mode and the check flag.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim Back_Colro_No As Integer

        With Me
            Dim Temp_Font_001 As System.Drawing.Font = History_Date_Button.Font
            Dim Temp_Font_002 As System.Drawing.Font = History_Index_Image_Button.Font

            Select Case dtOption_Select_25
                Case 0
                    History_Date_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 9, System.Drawing.FontStyle.Bold)
                    History_History_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 9, System.Drawing.FontStyle.Bold)
                    History_Status_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 9, System.Drawing.FontStyle.Bold)
                    History_File_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 9, System.Drawing.FontStyle.Bold)
                Case 1
                    History_Date_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
                    History_History_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
                    History_Status_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
                    History_File_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
                Case 2
                    History_Date_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 10, System.Drawing.FontStyle.Bold)
                    History_History_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 10, System.Drawing.FontStyle.Bold)
                    History_Status_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 10, System.Drawing.FontStyle.Bold)
                    History_File_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 10, System.Drawing.FontStyle.Bold)
                Case Else
                    ' An out-of-range option, such as 7, is written back as 0 in the shared
                    ' variable, so later calls take Case 0 directly.
                    dtOption_Select_25 = 0
                    History_Date_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 9, System.Drawing.FontStyle.Bold)
                    History_History_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 9, System.Drawing.FontStyle.Bold)
                    History_Status_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 9, System.Drawing.FontStyle.Bold)
                    History_File_Button.Font = New System.Drawing.Font(Temp_Font_001.FontFamily, 9, System.Drawing.FontStyle.Bold)
            End Select
            ' The icon button keeps its own font family at a fixed 7.25 pt, regular style.
            History_Index_Image_Button.Font = New System.Drawing.Font(Temp_Font_002.FontFamily, 7.25)

            History_File_Button.Text = pvHistry_Data_Edit.Button
            ' The two combined access modes are split onto two lines, e.g. "<Created+Changed>"
            ' becomes "<Created>" and "<Changed>"; every other mode is shown verbatim.
            Select Case pvHistry_Data_Edit.Access_Mode
                Case "<Created+Changed>"
                    History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
                Case "<Renamed+Changed>"
                    History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
                Case Else
                    History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
            End Select
            ' Date and time go on separate lines; a time of 3:04:05 PM appears as "15:04:05" on
            ' the second line.
            History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
            ' Status text, colors and icon are set only for statuses "A", "D" and "H"; for any
            ' other status they keep whatever values the buttons already had.
            Select Case pvHistry_Data_Edit.Status
                Case "A", "D", "H"

                    Select Case pvHistry_Data_Edit.Status
                        Case "A"
                            History_Status_Button.Text = "Active"
                            ' For Active records, Color_Mode "N" chooses colors by record ID ("F"
                            ' folder colors, "L" shortcut colors, anything else file colors), "S"
                            ' uses the entry's own color numbers, and any other mode leaves the
                            ' colors unchanged.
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
                                    ' Color numbers are 1-based indexes into dtColor: a Colro_B_No
                                    ' of 4 reads dtColor(3).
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

                    ' Image_Number is a 1-based index into dtIcon_ABC or dtExe_Program_Image,
                    ' depending on Image_ID.
                    Back_Colro_No = dtIndex(pvIndex_Entry - 1).Image_Number
                    ' Icon precedence: the check mark wins, then the index entry's own Status ("D"
                    ' or "H"), then its Image_ID. The Status here is the index record's, not the
                    ' history record's.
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
                                            ' An Image_Number of 2 with Image_ID "A" shows
                                            ' dtIcon_ABC(1).Image.
                                            History_Index_Image_Button.BackgroundImage = dtIcon_ABC(Back_Colro_No - 1).Image
                                        Case "P"
                                            History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(Back_Colro_No - 1)
                                        Case Else
                                            ' An unknown Image_ID clears the icon so that no stale
                                            ' picture remains.
                                            History_Index_Image_Button.BackgroundImage = Nothing
                                    End Select
                            End Select
                    End Select
            End Select
        End With
    End Sub

    ''' <summary>
    ''' All four data buttons share this one click handler, so clicking any of them launches the
    ''' same record.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_File_Button.Click
        Call History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Records with status "A" or "H" are launched according to their ID, "D" records only raise a
    ''' warning, and other statuses do nothing. On success the launched path is stored in
    ''' dtHistory_Index_Access_Path. On failure the exception is caught, and a short warning form is
    ''' shown 100 pixels to the right of this form's left edge.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            ' "F" records open the folder path in Explorer.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' Set only after Process.Start returns without throwing, so a failed
                            ' launch leaves the previous access path in place.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The message position, width and text are written to shared variables
                            ' before History_Short_Msg_Control is called, because that routine
                            ' reads them.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' "L" records pass the path straight to Process.Start, so the shell
                            ' opens it with whatever is associated with the target.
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
                        ' The branch uses the index entry's Image_ID, not the history record's ID.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The file path is wrapped in double quotes, so a path
                                    ' containing spaces reaches the extension program as a single
                                    ' argument.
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
                                    ' Files without an associated program are handed to Explorer
                                    ' with their path.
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
            ' Deleted records are never launched; they only show a warning, in a narrower message
            ' box (300 instead of 350).
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select
    End Sub

    ''' <summary>
    ''' A check flag of "C" becomes a space, and any other value becomes "C". The repaint then shows
    ''' the check icon, or brings back the status or image icon.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If CStr(dtIndex(pvIndex_Entry - 1).Check) = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Call History_Image_SetUP()
    End Sub

    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only the right button opens the menu; a left click on the icon is handled by the Click
        ' handler above.
        If e.Button = MouseButtons.Right Then
            Call History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' The index record is put into dtIndex_Property before the dialog opens. The dialog is
            ' modal, so Dispose runs only after the user closes it. The other three data buttons
            ' repeat the same handling below.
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
    ''' The right-click menu request for the icon is forwarded to History_Menu_Form.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub

End Class
