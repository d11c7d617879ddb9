' Shows one entry of an access-history index as four text buttons (date, access kind, status,
' file) plus an image button, sized and placed from the shared dtIndex table. Load and
' History_Index_050_Control both read the entry number and mode from shared fields, copy the
' entry's geometry and load its history record; the control method then acts on a one-character
' mode to recolor, redraw, toggle, launch or close. History_Image_SetUP builds fonts, texts,
' colors and the icon from the record and index entry, disposing the fonts it made on the previous
' call. Clicks on the text buttons launch the recorded folder, shortcut or file and report
' failures through a short message form, while right clicks open a property dialog or a menu.
Imports System.Data.SqlTypes
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Collections.Generic
Public Class History_Index_050_Form
    ''' <summary>
    ''' 1-based position of this form's entry in dtIndex; every dtIndex access subtracts 1, so entry
    ''' 1 reads dtIndex(0).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode character copied from dtIndex_Form_050_Mode; only History_Index_050_Control branches on
    ''' it.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based position in dtHistory_Data, taken from the index entry's History_Entry field.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record read on load and on each control call; History_Image_SetUP and the launch
    ''' handler read its fields.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' 1-based position in dtExtension_Data, set only when a file entry whose index Image_ID is "P"
    ''' is launched.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is used as the program that opens the recorded file.
    ''' </summary>
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data
    ''' <summary>
    ''' Fonts created by History_Image_SetUP, kept so that the next call can dispose them once
    ''' replacements are assigned.
    ''' </summary>
    Private pvOwned_Fonts As New List(Of Font)
    Private Sub History_Index_050_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The caller must set dtIndex_Form_050_Entry and dtIndex_Form_050_Mode before the form
        ' loads; an entry of 0 would point before the start of dtIndex.
        pvIndex_Entry = dtIndex_Form_050_Entry
        pvIndex_Mode = dtIndex_Form_050_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Access_History_Index_050(" & CStr(dtProgram_Process_ID) & ")"
        ' History_Entry is also 1-based: an index entry with History_Entry 3 reads
        ' dtHistory_Data(2).
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        ' SetUP reads pvHistry_Data_Edit and pvIndex_Entry, so it has to run after both are
        ' assigned above.
        History_Image_SetUP()
        ' Marks the index entry as open once the form is built.
        dtIndex(pvIndex_Entry - 1).Mode = "O"c
    End Sub
    ''' <summary>
    ''' Re-reads the shared entry number and mode on every call, so one form instance can be moved
    ''' to another entry; geometry and the record are refreshed before the mode is acted on.
    ''' </summary>
    Public Sub History_Index_050_Control()
        pvIndex_Entry = dtIndex_Form_050_Entry
        pvIndex_Mode = dtIndex_Form_050_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        Select Case pvIndex_Mode
            ' Blank mode stops after the geometry and record refresh without redrawing anything.
            Case " "c
                Exit Sub
            Case "O"c
                ' Open mode reapplies the width and marks the entry as open, leaving texts and
                ' colors as they are.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
            Case "S"c
                ' Select mode paints the four text buttons in the selection colors without
                ' touching texts or the icon; a later "R" call restores the status colors through
                ' SetUP.
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"c
                ' Redraw mode rebuilds fonts, texts, colors and icon from the record just reloaded
                ' above.
                History_Image_SetUP()
            Case "P"c
                ' Raises the image button's click, which flips the check flag and redraws.
                History_Index_Image_Button.PerformClick()
            Case "E"c
                ' Marks the entry open first, then raises the date button's click, which runs the
                ' same launch path as a user click.
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
                History_Date_Button.PerformClick()
            Case "T"c
                With Me
                    ' Terminate mode closes the form and releases it.
                    Me.Close()
                    Me.Dispose()
                End With
            ' "Q" takes no action beyond the refresh above.
            Case "Q"c
        End Select
    End Sub
    Private Sub History_Image_SetUP()
        Dim w_Image_Number As Integer
        ' The current fonts are captured only for their families; the new fonts are created from
        ' them before the old owned fonts are disposed below, so their families are read while
        ' they are still valid.
        Dim w_Font As Font = History_Date_Button.Font
        Dim w_Hotkey_Font As Font = History_Index_Image_Button.Font
        ' The shared option picks the bold point size of the text buttons: 0 gives 9, 1 gives 9.5,
        ' 2 gives 10.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(w_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(w_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(w_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(w_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(w_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(w_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(w_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(w_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(w_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(w_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(w_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(w_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' An out-of-range value, for example 5, is reset to 0 in the shared option and
                ' drawn at 9 points, so later calls take Case 0.
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(w_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(w_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(w_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(w_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button keeps its own family at 7.25 points in regular style.
        History_Index_Image_Button.Font = New Font(w_Hotkey_Font.FontFamily, 7.25)
        ' Disposes the previous call's fonts, which are no longer assigned to any button here; on
        ' the first call the list is empty.
        For Each w_Old_Font As Font In pvOwned_Fonts
            w_Old_Font.Dispose()
        Next
        ' Records the five fonts just assigned so the next call can dispose them.
        pvOwned_Fonts = New List(Of Font) From {History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font}
        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' Combined access modes are split over two lines, so "<Created+Changed>" shows "<Created>"
        ' above "<Changed>".
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & Chr(13) & Chr(10) & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & Chr(13) & Chr(10) & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' Shows the access date over two lines, date as yyyy/MM/dd above time as HH:mm:ss.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & Chr(13) & Chr(10) & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Only records with status A, D or H go on to colors and icon; any other status leaves the
        ' previous colors and icon in place.
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "D"c, "H"c
                Select Case pvHistry_Data_Edit.Status
                    Case "A"c
                        History_Status_Button.Text = "Active"
                        ' Active colors depend on the index entry's Color_Mode: "N" uses option
                        ' colors chosen by record ID (F folder, L shortcut, anything else file),
                        ' "S" uses palette entries; any other Color_Mode keeps the existing
                        ' colors.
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
                                ' Colro_B_No and Colro_F_No are 1-based into dtColor, so
                                ' Colro_B_No 4 paints with dtColor(3).
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    ' Hold uses its fixed option colors whatever the Color_Mode.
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
                    ' Delete likewise ignores Color_Mode and uses the delete colors.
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
                ' Image_Number is 1-based and is used only by the "A" and "P" icon cases below.
                w_Image_Number = dtIndex(pvIndex_Entry - 1).Image_Number
                ' Icon priority: a check mark wins, then the index entry's own status (not the
                ' record's) for delete or hold, then the image ID.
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
                                        ' "A" icons come from dtIcon_ABC and "P" icons from
                                        ' dtExe_Program_Image, both indexed by Image_Number minus
                                        ' 1.
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(w_Image_Number - 1).Image
                                    Case "P"c
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(w_Image_Number - 1)
                                    Case Else
                                        ' Unknown image IDs clear the icon rather than keep a
                                        ' stale one.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' A click on any of the four text buttons takes the same launch path.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Launches the recorded target by record status and ID; each failure shows a warning through
    ''' History_Short_Msg_Form, placed at the form's top, 100 pixels right of its left edge.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            ' A deleted record only shows a 300-pixel-wide warning and launches nothing.
            Case "D"c
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
                Exit Sub
            ' Active and held records both launch; ID "F" opens the folder in Explorer, "L" starts
            ' the shortcut path itself, "D" opens a file, and any other ID does nothing.
            Case "A"c, "H"c
                Select Case pvHistry_Data_Edit.ID
                    Case "F"c
                        Try
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' The shared access path is updated only when Process.Start returns
                            ' without an exception, so it holds the last path launched.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"c
                        Try
                            ' The shortcut path is passed as the program to start, with no
                            ' arguments.
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"c
                        ' For files the index entry's Image_ID decides: "P" opens the file with
                        ' the program from the extension table, anything else hands the path to
                        ' Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"c
                                ' Ext_Entry is 1-based, so Ext_Entry 2 reads dtExtension_Data(1).
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The file path is wrapped in quotes so a path with spaces
                                    ' reaches the program as one argument.
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, ControlChars.Quote & pvHistry_Data_Edit.Path & ControlChars.Quote)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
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
                                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Flips the check flag between "C" and a blank, then redraws so the icon switches between the
    ''' check mark and the normal icon.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "c
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"c
        End If
        History_Image_SetUP()
    End Sub
    ''' <summary>
    ''' Only the right button acts here; left and middle do nothing in this handler, and the left
    ''' button still raises Click.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(Sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Windows.Forms.MouseButtons.Middle

            Case Windows.Forms.MouseButtons.Right
                History_Index_Image_Button_MouseDown_Proc()
        End Select
    End Sub
    Private Sub History_Data_Button_MouseDown(Sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Windows.Forms.MouseButtons.Middle

            Case Windows.Forms.MouseButtons.Right
                ' Hands the index entry to the property dialog through dtIndex_Property, shows it
                ' modally, and disposes it once it closes.
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select
    End Sub
    Private Sub History_File_Button_MouseDown(Sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Windows.Forms.MouseButtons.Middle

            Case Windows.Forms.MouseButtons.Right
                ' Same property dialog path as the date button.
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select
    End Sub
    Private Sub History_History_Button_MouseDown(Sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Windows.Forms.MouseButtons.Middle

            Case Windows.Forms.MouseButtons.Right
                ' Same property dialog path as the date button.
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select
    End Sub
    Private Sub History_Status_Button_MouseDown(Sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Windows.Forms.MouseButtons.Middle

            Case Windows.Forms.MouseButtons.Right
                ' Same property dialog path as the date button.
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select
    End Sub
    ''' <summary>
    ''' Runs on a right press of the image button and asks the menu form for the index menu.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
