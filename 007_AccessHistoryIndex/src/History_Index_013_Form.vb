''' <summary>
''' Shows one history record as a row of four text buttons (date, access kind, status, file) plus an
''' image button, placed and coloured from the shared `dtIndex` table. The entry to show and a
''' one-letter command are read from `dtIndex_Form_013_Entry` and `dtIndex_Form_013_Mode`, which
''' callers must set before loading the form or calling `History_Index_013_Control`. Both steps copy
''' the record from `dtHistory_Data` into `pvHistry_Data_Edit`, and `History_Image_SetUP` paints the
''' buttons from that copy. A left click opens the recorded path through `Process.Start` and reports
''' failures in the shared short-message form. A right click opens the property dialog or the index
''' menu. The tables keep 1-based entry numbers, so every lookup subtracts one.
''' </summary>
Public Class History_Index_013_Form
    ''' <summary>
    ''' 1-based position of this form's row in `dtIndex`; for example, 3 reads `dtIndex(2)`.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter command copied from `dtIndex_Form_013_Mode`, and dispatched in
    ''' `History_Index_013_Control`.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based number of the `dtHistory_Data` record that the index row points at, taken from its
    ''' `History_Entry`.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' Local copy of the history record that every painting and launching step reads from,
    ''' refreshed on each load or control call.
    ''' </summary>
    Dim pvHistry_Data_Edit As History_Module_Table.Dummy_History_Data
    ''' <summary>
    ''' Filled only when a data entry with image kind "P" is clicked; it gives the 1-based row in
    ''' `dtExtension_Data` that names the program used to open the file.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As History_Module_Table.Dummy_dtExtension_Data
    ''' <summary>
    ''' Fonts created by the last `History_Image_SetUP` call, kept so that the next call can dispose
    ''' of them after the buttons have received replacements.
    ''' </summary>
    Dim pvSetUP_Fonts As Font()

    Private Sub History_Index_013_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reads the shared selector before any `dtIndex` lookup; with entry 3 and history entry 7,
        ' the lookups below read `dtIndex(2)` and then `dtHistory_Data(6)`.
        pvIndex_Entry = dtIndex_Form_013_Entry
        pvIndex_Mode = dtIndex_Form_013_Mode

        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color

        ' Geometry comes from the index row, so the form sits wherever the row was laid out.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        Text = "Access_History_Index_013(" & dtProgram_Process_ID & ")"

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' The record must be loaded before `History_Image_SetUP`, because that method reads only
        ' `pvHistry_Data_Edit`.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        History_Image_SetUP()

        ' The row is marked "O" only after painting has finished.
        dtIndex(pvIndex_Entry - 1).Mode = "O"c
    End Sub

    ''' <summary>
    ''' Re-reads the shared selector and mode, so one form instance can be pointed at another row
    ''' and told what to do with it. Each mode letter triggers one action; "Q" and any unknown
    ''' letter only refresh geometry and the record copy.
    ''' </summary>
    Public Sub History_Index_013_Control()
        pvIndex_Entry = dtIndex_Form_013_Entry
        pvIndex_Mode = dtIndex_Form_013_Mode

        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Select Case pvIndex_Mode
            ' Re-applies the width and returns the row to mode "O"; the button colours are not
            ' restored here, so a repaint after "S" needs a separate "R".
            Case "O"c
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
            Case "S"c
                ' Mode "S" overwrites all four buttons with the selection colours but leaves the
                ' row's `Mode` as it was.
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"c
                ' Mode "R" repaints text, colours, fonts and the icon from the freshly loaded
                ' record.
                History_Image_SetUP()
            Case "P"c
                ' Mode "P" runs the image-button click handler, which toggles the row's check mark
                ' and repaints.
                History_Index_Image_Button.PerformClick()
            Case "E"c
                ' The row is reset to "O" before the launch, and the date-button click then opens
                ' the recorded path exactly as a user click would.
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
                History_Date_Button.PerformClick()
            Case "T"c
                ' Mode "T" closes the form and then disposes of it, so this instance must not be
                ' used after this call.
                Close()
                MyBase.Dispose()
            Case "Q"c
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds everything shown from `pvHistry_Data_Edit` and the current `dtIndex` row in a fixed
    ''' order: fonts, text, colours by status, then the icon. Colours and the icon are changed only
    ''' on paths that assign them, so any other combination keeps whatever the previous call set.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim pvBC As Integer
        ' Both fonts are captured before any reassignment; on later calls these are the fonts from
        ' the previous call, and they are disposed below only after their families have been used.
        Dim pvFont As Font = History_Date_Button.Font
        Dim pvImage_Font As Font = History_Index_Image_Button.Font

        ' Option 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt bold text buttons. Any other value
        ' is written back as 0 and falls to 9 pt, so the shared option is corrected as a side
        ' effect.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(pvFont.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(pvFont.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button always gets a plain 7.25 pt font in its current family, whatever the
        ' option is.
        History_Index_Image_Button.Font = New Font(pvImage_Font.FontFamily, 7.25)
        Dim pvOld_Fonts As Font() = pvSetUP_Fonts
        ' The new fonts are recorded before the old ones are disposed, and all four buttons
        ' already hold the new ones, so no control is left referring to a disposed font.
        pvSetUP_Fonts = {History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font}
        If pvOld_Fonts IsNot Nothing Then
            For Each pvOld_Font As Font In pvOld_Fonts
                pvOld_Font.Dispose()
            Next
        End If

        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' The two combined access kinds are split over two lines; every other value is shown
        ' unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' Date on the first line and 24-hour time on the second, both from the same `Access_Date`.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        Select Case pvHistry_Data_Edit.Status
            ' Status values other than "A", "D" and "H" skip all colouring and the icon; only the
            ' file, access-kind and date texts are updated.
            Case "A"c, "D"c, "H"c
                Select Case pvHistry_Data_Edit.Status
                    Case "A"c
                        History_Status_Button.Text = "Active"
                        ' Colour mode "N" chooses a scheme from the record's ID: "F" uses folder
                        ' colours, "L" uses shortcut colours and anything else uses file colours.
                        ' Mode "S" uses the row's own palette numbers, and any other mode leaves
                        ' the colours as they were.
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
                                ' `Colro_B_No` and `Colro_F_No` are 1-based positions in
                                ' `dtColor`, so the value 1 selects `dtColor(0)`.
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

                ' `Image_Number` is a 1-based position used by the "A" and "P" icon tables below.
                pvBC = dtIndex(pvIndex_Entry - 1).Image_Number
                ' The icon takes priority in this order: a check mark, then the `dtIndex` row's
                ' own status ("D" or "H"), then its `Image_ID`. The row status is read here, not
                ' the history record's status used above.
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
                                        ' `Image_ID` "A" reads `dtIcon_ABC(pvBC - 1)`, and "P"
                                        ' reads `dtExe_Program_Image` at the same position.
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvBC - 1).Image
                                    Case "P"c
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvBC - 1)
                                    Case Else
                                        ' An unknown `Image_ID` clears the icon.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' All four text buttons share one left-click action, so clicking any of them opens the same
    ''' path.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles _
        History_Status_Button.Click,
        History_File_Button.Click,
        History_Date_Button.Click,
        History_History_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Opens the recorded path according to the record's status and ID. Only records with status
    ''' "A" or "H" are launched; "D" shows a notice, and other statuses do nothing. After each
    ''' successful start the path is stored in `dtHistory_Index_Access_Path`. Each failure sets the
    ''' shared message position and width before calling `History_Short_Msg_Control`, because that
    ''' form reads these globals.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "H"c
                Select Case pvHistry_Data_Edit.ID
                    Case "F"c
                        Try
                            ' ID "F" opens the folder path in Explorer.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The message is placed at this form's top and 100 pixels to the right
                            ' of its left edge, 350 pixels wide.
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"c
                        Try
                            ' ID "L" passes the path straight to `Process.Start`, which opens it
                            ' through its shell association.
                            Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"c
                        ' For ID "D" the row's image kind decides how to open it: "P" opens the
                        ' file with the program recorded in the extension table, and anything else
                        ' hands the path to Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"c
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' `Ext_Entry` is 1-based like the other table numbers.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The path is wrapped in double quotes so that a path
                                    ' containing spaces reaches the program as one argument.
                                    Process.Start(pvExtension_Data_Edit.Path, Chr(34) & pvHistry_Data_Edit.Path & Chr(34))
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                        "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                        "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted record is never launched; the notice is 300 pixels wide instead of 350.
            Case "D"c
                dtShort_Mag_Top = Top
                dtShort_Msg_Left = Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                    "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select
    End Sub

    ''' <summary>
    ''' Toggles the row's check flag between "C" and a space and repaints, so the check icon appears
    ''' or is replaced by the status or kind icon. Mode "P" in `History_Index_013_Control` reaches
    ''' this same handler.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "c
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"c
        End If
        History_Image_SetUP()
    End Sub

    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only the right button opens the index menu; a left click is handled by the Click handler
        ' instead.
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' The property dialog reads the selected row from `dtIndex_Property`, so it has to be
            ' assigned before `ShowDialog`.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            ' The dialog is disposed after it closes, so each right click gets a freshly built
            ' instance.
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
    ''' A right click on the image button asks the shared menu form for its index menu; no row data
    ''' is passed here.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
