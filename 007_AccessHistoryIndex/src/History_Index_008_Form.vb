''' <summary>
''' Shows one entry of the access-history index as a borderless row of four text buttons (date,
''' access kind, status, file) and an icon button, all driven by shared global tables. The entry
''' number and a mode letter arrive through dtIndex_Form_008_Entry and dtIndex_Form_008_Mode. Load
''' and History_Index_008_Control both read them, move the form to the bounds stored in dtIndex, and
''' reload the history record, so a caller must set both globals before either runs.
''' History_Image_SetUP paints the text, colours and icon. Left clicks open the recorded path, and
''' right clicks open the property dialog or the index menu.
''' </summary>
Public Class History_Index_008_Form

    ''' <summary>
    ''' 1-based position of this form's row in dtIndex, so every lookup subtracts 1.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter copied from dtIndex_Form_008_Mode; History_Index_008_Control dispatches on it.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based position in dtHistory_Data, taken from the index row's History_Entry field.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    Private pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' 1-based position in dtExtension_Data, read from the history record only when a document is
    ''' opened through its registered program.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' Layout and record come from the dtIndex row, not the designer, so the globals must be set
    ''' before the form is first shown. The row is marked "O" once it is painted.
    ''' </summary>
    Private Sub History_Index_008_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_008_Entry
        pvIndex_Mode = dtIndex_Form_008_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Entry 1 maps to dtIndex(0); an entry of 0 or one past the table end throws here.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The process id in the title tells apart the windows of several running copies of the
        ' program.
        Me.Text = "Access_History_Index_008(" & dtProgram_Process_ID & ")"
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        History_Image_SetUP()
        ' Runs after History_Image_SetUP, so the row counts as open only once painting has
        ' succeeded.
        dtIndex(pvIndex_Entry - 1).Mode = "O"c
    End Sub
    ''' <summary>
    ''' Public entry point that other forms call after changing dtIndex_Form_008_Entry and Mode. It
    ''' can point this form at a different row, refreshing position and record before acting on the
    ''' mode.
    ''' </summary>
    Public Sub History_Index_008_Control()
        pvIndex_Entry = dtIndex_Form_008_Entry
        pvIndex_Mode = dtIndex_Form_008_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Any letter not listed here, like "Q", only leaves the repositioning and record reload
        ' above in effect.
        Select Case pvIndex_Mode
            Case "O"c
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
            ' Selection highlight: it repaints only the four text buttons, so the icon keeps its
            ' look. A later "R" call restores the normal colours.
            Case "S"c
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' Full repaint from the reloaded record, for example after the history data or colour
            ' options changed.
            Case "R"c
                History_Image_SetUP()
            ' Clicking the icon in code runs History_Index_Image_Button_Click, which flips the
            ' check mark and repaints.
            Case "P"c
                History_Index_Image_Button.PerformClick()
            ' Marks the row open, then clicks the date button in code, which opens the recorded
            ' path exactly as a user click would.
            Case "E"c
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
                History_Date_Button.PerformClick()
            ' Closing and disposing ends this instance, so no member of it should be used after a
            ' "T" call.
            Case "T"c
                Me.Close()
                Me.Dispose()
            Case "Q"c
        End Select
    End Sub
    ''' <summary>
    ''' Builds the whole visible state of the row from pvHistry_Data_Edit and the dtIndex row. Fonts
    ''' come first, then texts, then colours and icon.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim pvNo As Integer
        Dim pvFont As Font = History_Date_Button.Font
        Dim pvImage_Font As Font = History_Index_Image_Button.Font
        ' The current fonts are saved before replacement so they can be freed after the new ones
        ' are set.
        Dim pvOld_Fonts() As Font = {History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, pvImage_Font}

        ' dtOption_Select_25 picks the text size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt, all
        ' bold.
        Select Case dtOption_Select_25
            Case Is = 0
                History_Date_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
            Case Is = 1
                History_Date_Button.Font = New Font(pvFont.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9.5, FontStyle.Bold)
            Case Is = 2
                History_Date_Button.Font = New Font(pvFont.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 10, FontStyle.Bold)
            ' An out-of-range option is written back as 0, so later rows and forms see the
            ' repaired value.
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
        End Select

        ' The icon button always gets a 7.25 pt regular font of its own family, whatever the
        ' option.
        History_Index_Image_Button.Font = New Font(pvImage_Font.FontFamily, 7.25)
        For Each pvOld_Font As Font In pvOld_Fonts
            ' A button with no font of its own shares the form's Font object. Disposing that
            ' object would break the form and its other controls, so it is skipped.
            If pvOld_Font IsNot Me.Font Then
                pvOld_Font.Dispose()
            End If
        Next

        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' Combined access kinds are split over two lines, e.g. "<Renamed+Changed>" shows as
        ' "<Renamed>" above "<Changed>"; any other value is shown as stored.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case Is = "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case Is = "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' The timestamp is shown as date on the first line and 24-hour time on the second.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Only statuses "A", "D" and "H" repaint colours and icon. With any other value, the
        ' previous colours and image stay as they were.
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "D"c, "H"c

                Select Case pvHistry_Data_Edit.Status
                    Case Is = "A"c
                        History_Status_Button.Text = "Active"
                        ' Colour_Mode "N" colours by record kind, and "S" uses the row's own
                        ' palette entries. With any other value, active rows keep whatever colours
                        ' they already have.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case Is = "N"c
                                ' ID "F" gets folder colours, "L" gets shortcut colours, and every
                                ' other kind gets the file colours.
                                Select Case pvHistry_Data_Edit.ID
                                    Case Is = "F"c
                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case Is = "L"c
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
                            ' Colro_B_No and Colro_F_No are 1-based indexes into dtColor, so 1
                            ' selects dtColor(0).
                            Case Is = "S"c
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    ' Hold and delete colours override the colour mode, so such rows look the same
                    ' whatever Color_Mode says.
                    Case Is = "H"c
                        History_Status_Button.Text = "Hold"
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case Is = "D"c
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

                ' pvNo is 1-based and is only used for the "A" and "P" image tables below.
                pvNo = dtIndex(pvIndex_Entry - 1).Image_Number
                ' A check mark takes priority over everything else. Next comes the index row's own
                ' Status, which is not the history status tested above, and then its Image_ID.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case Is = "C"c
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case Is = "D"c
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                            Case Is = "H"c
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                            Case Else
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case Is = "F"c
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case Is = "A"c
                                        ' Image_ID "A" takes the image of the dtIcon_ABC entry,
                                        ' and "P" takes the dtExe_Program_Image entry, both at
                                        ' pvNo - 1.
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvNo - 1).Image
                                    Case Is = "P"c
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvNo - 1)
                                    Case Else
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' All four text buttons share one left-click action, so clicking anywhere on the row opens the
    ''' entry.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Opens the recorded path according to the record's status and kind. A successful launch
    ''' stores the path in dtHistory_Index_Access_Path. A failed launch fills the shared
    ''' short-message globals and shows History_Short_Msg_Form, placed at the form's top and 100 px
    ''' right of its left edge.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        ' Active and held entries can be opened. Deleted entries only show a warning, and any
        ' other status does nothing.
        Select Case pvHistry_Data_Edit.Status
            Case Is = "A"c, "H"c
                Select Case pvHistry_Data_Edit.ID
                    Case Is = "F"c
                        Try
                            ' Folders are handed to Explorer as its argument, so Explorer opens a
                            ' window on that folder.
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case Is = "L"c
                        Try
                            ' Shortcuts are started directly, so the shell runs whatever the link
                            ' points to.
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case Is = "D"c
                        ' For documents, the index row's Image_ID "P" means a registered program
                        ' from dtExtension_Data opens the file. Any other value lets Explorer open
                        ' it.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case Is = "P"c
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The path is wrapped in double quotes so that spaces in it
                                    ' reach the program as one argument.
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
            ' The message box is 300 px wide here against 350 px for the access failures.
            Case Is = "D"c
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select

    End Sub

    ''' <summary>
    ''' Toggles the check mark between "C" and a space, then repaints so the check icon appears or
    ''' the normal icon returns.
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
        ' Only the right button opens the index menu; a left press goes on to the Click handler.
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub
    ''' <summary>
    ''' Right-click on the date button opens the property dialog for this row. The file, history and
    ''' status buttons repeat the same steps in their own handlers.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            ' The dialog reads the row through the shared dtIndex_Property global, so it must be
            ' set before ShowDialog.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            ' A form shown with ShowDialog is not disposed on close. Disposing it here makes the
            ' next right-click get a fresh instance.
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
    ''' The menu request takes no argument from this form, so the menu works from shared state
    ''' alone.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
