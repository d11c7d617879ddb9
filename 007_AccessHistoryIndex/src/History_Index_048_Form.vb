' Shows one access-history entry as a row of four data buttons (date, access kind, status, target)
' plus an icon button. Load and History_Index_048_Control both read the entry number and mode from
' the shared dtIndex_Form_048_Entry and dtIndex_Form_048_Mode globals, so callers must set those
' before showing or driving the form. Each then places the form at the bounds stored in that
' dtIndex record and fetches the record's history entry from dtHistory_Data. History_Image_SetUP
' draws text, fonts, colours and icon from those two records and is rerun after anything that
' changes them. Clicking a data button opens the recorded path, clicking the icon toggles the
' entry's check mark, and right-presses open the property dialog or the index menu.
Imports System.Drawing.Drawing2D
Public Class History_Index_048_Form
    ''' <summary>
    ''' One-based position of this form's record in dtIndex; every lookup subtracts 1, so entry 1
    ''' reads dtIndex(0).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter taken from the global at load or control time; only History_Index_048_Control
    ''' acts on it.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' One-based position of the shown record in dtHistory_Data, taken from the index record's
    ''' History_Entry; History_Entry 5 reads dtHistory_Data(4).
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record that the buttons are drawn from and the click handler launches; reloaded on
    ''' every load or control call.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' One-based position in dtExtension_Data, filled only when an ID "D" entry with image type "P"
    ''' is launched.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data
    ''' <summary>
    ''' Fonts created by History_Image_SetUP on its latest pass, kept so the next pass can dispose
    ''' them.
    ''' </summary>
    Dim pvSetUp_Fonts As New System.Collections.Generic.List(Of Drawing.Font)
    ''' <summary>
    ''' Runs once when the form first loads: applies the option colours, copies the bounds from the
    ''' index record, titles the window with the process ID, loads the history record and draws it.
    ''' The index record's Mode is set to "O" only after drawing, the same value the "O" and "E"
    ''' commands of History_Index_048_Control write.
    ''' </summary>
    Private Sub History_Index_048_Form_Load(sender As Object, e As EventArgs) Handles Me.Load

        pvIndex_Entry = dtIndex_Form_048_Entry
        pvIndex_Mode = dtIndex_Form_048_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        With dtIndex(pvIndex_Entry - 1)
            Me.Top = .Top
            Me.Left = .Left
            Me.Width = .Width
            Me.Height = .Height
        End With
        Me.Text = "Access_History_Index_048(" & dtProgram_Process_ID & ")"

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        History_Image_SetUP()
        dtIndex(pvIndex_Entry - 1).Mode = "O"c
    End Sub
    ''' <summary>
    ''' Drives a form that already exists: rereads the entry number and mode from the globals,
    ''' reapplies the stored bounds and history record, then acts on the one-letter mode. Form
    ''' colours, title and button text are refreshed only when the mode is "R" or "P".
    ''' </summary>
    Public Sub History_Index_048_Control()


        pvIndex_Entry = dtIndex_Form_048_Entry
        pvIndex_Mode = dtIndex_Form_048_Mode
        With dtIndex(pvIndex_Entry - 1)
            Me.Top = .Top
            Me.Left = .Left
            Me.Width = .Width
            Me.Height = .Height
        End With

        ' Reloading the record here means a following "R" or "P" redraws from current data.
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Select Case pvIndex_Mode
            ' Width was already set from the same record above; this branch also stamps the entry
            ' back to mode "O".
            Case "O"c
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
            ' Paints all four data buttons in the selection colours; the icon button and all
            ' button text stay as they were.
            Case "S"c
                With History_Index_Image_Button
                    History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                    History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                    History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                    History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                    History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                    History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                    History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                    History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

                End With
            ' Redraws text, fonts, colours and icon from the records just reloaded.
            Case "R"c
                History_Image_SetUP()
            ' Goes through the icon button's click handler, so the check mark toggles and the row
            ' is redrawn.
            Case "P"c
                History_Index_Image_Button.PerformClick()
            ' Resets the mode to "O" first, then runs the same launch path as a click on any data
            ' button.
            Case "E"c
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
                History_Date_Button.PerformClick()
            ' The form is closed and then disposed within this call.
            Case "T"c
                Me.Close()
                MyBase.Dispose()
            ' Returns after only the bounds and record refresh above; any letter not listed ends
            ' the same way.
            Case "Q"c
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the row from pvHistry_Data_Edit and the index record: fonts by option, button text,
    ''' colours by status and Color_Mode, and the icon by check mark, status and image type.
    ''' pvIndex_Entry and pvHistry_Data_Edit must be loaded before it is called.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim pvIndex_Image_Number As Integer
        Dim pvHistory_Index_Font As Drawing.Font
        Dim pvHistoryIndex_Imahe_Font As Drawing.Font
        With History_Index_Image_Button
            ' Only the families of the current fonts are used; on later passes these are fonts
            ' from pvSetUp_Fonts, read before they are disposed below.
            pvHistory_Index_Font = History_Date_Button.Font
            pvHistoryIndex_Imahe_Font = History_Index_Image_Button.Font

            ' Options 0, 1 and 2 give 9, 9.5 and 10 point bold on the four data buttons; for
            ' example option 1 gives 9.5 point bold.
            Select Case dtOption_Select_25
                Case 0
                    History_Date_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 9, FontStyle.Bold)
                    History_History_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 9, FontStyle.Bold)
                    History_Status_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 9, FontStyle.Bold)
                    History_File_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 9, FontStyle.Bold)
                Case 1
                    History_Date_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 9.5, FontStyle.Bold)
                    History_History_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 9.5, FontStyle.Bold)
                    History_Status_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 9.5, FontStyle.Bold)
                    History_File_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 9.5, FontStyle.Bold)
                Case 2
                    History_Date_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 10, FontStyle.Bold)
                    History_History_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 10, FontStyle.Bold)
                    History_Status_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 10, FontStyle.Bold)
                    History_File_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 10, FontStyle.Bold)
                ' An out-of-range option is written back as 0 in the shared setting, so later
                ' passes see 0, and 9 point is used.
                Case Else
                    dtOption_Select_25 = 0
                    History_Date_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 9, FontStyle.Bold)
                    History_History_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 9, FontStyle.Bold)
                    History_Status_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 9, FontStyle.Bold)
                    History_File_Button.Font = New Font(pvHistory_Index_Font.FontFamily, 9, FontStyle.Bold)
            End Select
            ' The icon button always gets a regular-style 7.25 point font in its own family,
            ' whatever the option.
            History_Index_Image_Button.Font = New Font(pvHistoryIndex_Imahe_Font.FontFamily, 7.25)
            ' Fonts made by the previous pass are released once the new ones are in place.
            For Each pvOld_Font As Drawing.Font In pvSetUp_Fonts
                pvOld_Font.Dispose()
            Next
            pvSetUp_Fonts.Clear()
            ' The list now holds exactly the five fonts just assigned, and only these are disposed
            ' on the next pass; on the first pass the list is empty, so fonts set in the designer
            ' are never disposed here.
            pvSetUp_Fonts.AddRange({History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font})

            History_File_Button.Text = pvHistry_Data_Edit.Button
            ' The two combined access kinds are split onto two lines with CR LF; every other value
            ' is shown exactly as stored.
            Select Case pvHistry_Data_Edit.Access_Mode
                Case "<Created+Changed>"
                    History_History_Button.Text = "<Created>" & Microsoft.VisualBasic.Chr(13) & Microsoft.VisualBasic.Chr(10) &
                                                   "<Changed>"
                Case "<Renamed+Changed>"
                    History_History_Button.Text = "<Renamed>" & Microsoft.VisualBasic.Chr(13) & Microsoft.VisualBasic.Chr(10) &
                                                  "<Changed>"
                Case Else
                    History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
            End Select

            ' Date on the first line and 24-hour time on the second, formatted with yyyy/MM/dd and
            ' HH:mm:ss.
            History_Date_Button.Text = Microsoft.VisualBasic.Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & Microsoft.VisualBasic.Chr(13) & Microsoft.VisualBasic.Chr(10) &
                                       Microsoft.VisualBasic.Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

            ' Only statuses A, D and H change status text, colours and icon; for any other status
            ' these keep what an earlier pass or the designer left.
            Select Case pvHistry_Data_Edit.Status
                Case "A"c, "D"c, "H"c
                    Select Case pvHistry_Data_Edit.Status
                        Case "A"c
                            History_Status_Button.Text = "Active"
                            ' For active entries the colour source comes from the index record:
                            ' "N" picks option colours by ID, "S" uses the record's own palette
                            ' numbers, and any other Color_Mode leaves the colours unchanged.
                            Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                                Case "N"c
                                    Select Case pvHistry_Data_Edit.ID
                                        ' ID "F" gets the Index_Folder colours and "L" the Shcat
                                        ' colours; every other ID gets the Index_File colours.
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
                                    ' Palette numbers are one-based: Colro_B_No 3 selects
                                    ' dtColor(2) for the background, and Colro_F_No is used the
                                    ' same way for the text.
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
                            ' Held entries use the hold colours whatever the Color_Mode or ID.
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
                            ' Deleted entries likewise ignore Color_Mode and ID.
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
                    ' Image_Number is one-based and is only used for image types "A" and "P".
                    pvIndex_Image_Number = dtIndex(pvIndex_Entry - 1).Image_Number

                    ' Icon priority: a check mark wins, then delete or hold, then the image type;
                    ' this Status is the index record's, not the history record's that chose the
                    ' colours.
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
                                            ' Type "A" reads dtIcon_ABC and "P" reads
                                            ' dtExe_Program_Image, both at Image_Number - 1; any
                                            ' other type clears the icon.
                                            History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvIndex_Image_Number - 1).Image
                                        Case "P"c
                                            History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvIndex_Image_Number - 1)
                                        Case Else
                                            History_Index_Image_Button.BackgroundImage = Nothing
                                    End Select
                            End Select
                    End Select
            End Select

        End With
    End Sub

    ''' <summary>
    ''' All four data buttons share this handler, so a click on any of them launches the same
    ''' target.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_Status_Button.Click, History_History_Button.Click, History_File_Button.Click
        History_Index_Button_Click_Proc_Menu()


    End Sub

    ''' <summary>
    ''' Chooses how to open the history record's Path from its status and ID. For statuses A and H,
    ''' ID "F" opens in EXPLORER.EXE, ID "L" is started by its path alone, and ID "D" is started by
    ''' a program from the extension table or by EXPLORER.EXE. A successful start stores the path in
    ''' dtHistory_Index_Access_Path; an exception fills the short-message globals and shows the
    ''' message form instead. Other IDs and statuses do nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "H"c
                Select Case pvHistry_Data_Edit.ID
                    Case "F"c
                        Try
                            Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The message sits at the form's top, 100 pixels right of its left
                            ' edge and 350 wide; these globals are filled before
                            ' History_Short_Msg_Control is called.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                      "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"c
                        Try
                            Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                      "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    ' For ID "D" the index record's Image_ID picks the launcher: "P" uses the
                    ' program path from the extension table, anything else passes the path to
                    ' EXPLORER.EXE.
                    Case "D"c
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"c
                                ' Ext_Entry is one-based; Ext_Entry 2 reads dtExtension_Data(1).
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The document path is wrapped in double quotes so a path
                                    ' containing spaces reaches the program as one argument.
                                    Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    ' Set only after a successful start; a failed start leaves the
                                    ' previous access path in place.
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try

                            Case Else
                                Try
                                    Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try

                        End Select
                End Select
            ' Entries with status D are never launched; a 300-wide message is shown instead.
            Case "D"c
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                          "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()

        End Select


    End Sub

    ''' <summary>
    ''' Toggles the index record's Check between "C" and a blank, then redraws so the icon switches
    ''' to or from the check image; mode "P" of History_Index_048_Control reaches this as well.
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
    ''' A left press does nothing here, since the click handler covers it; a right press asks the
    ''' menu form for the index menu.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Windows.Forms.MouseButtons.Right
                History_Index_Image_Button_MouseDown_Proc()

        End Select
    End Sub

    ''' <summary>
    ''' A right press puts this entry's index record in dtIndex_Property, shows the property form
    ''' modally and disposes it once closed; the file, history and status buttons below repeat
    ''' exactly this.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Windows.Forms.MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                ' ShowDialog blocks until the dialog closes, so Dispose runs only afterwards.
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select

    End Sub

    ''' <summary>
    ''' Same right-press behaviour as the date button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Windows.Forms.MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select

    End Sub

    ''' <summary>
    ''' Same right-press behaviour as the date button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Windows.Forms.MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select

    End Sub

    ''' <summary>
    ''' Same right-press behaviour as the date button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
            Case Windows.Forms.MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select

    End Sub
    ''' <summary>
    ''' Right-press path of the icon button; History_Index_Menu_Request is called with no entry data
    ''' passed.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()

    End Sub
End Class
