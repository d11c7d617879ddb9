''' <summary>
''' Shows one access-history entry as a row of four text buttons plus an icon button. The form takes
''' its position and size from the shared dtIndex record, and its content from the dtHistory_Data
''' record that index record points to. Load and History_Index_007_Control both read the entry
''' number and mode from the globals dtIndex_Form_007_Entry and dtIndex_Form_007_Mode, so callers
''' must set those before showing the form or calling Control. History_Image_SetUP is the single
''' routine that draws texts, colors and the icon; Control reruns it on R, and the icon button's
''' click reruns it after toggling the check mark. Left clicks on the text buttons open the recorded
''' folder, shortcut or file, right clicks open a property dialog, and a right click on the icon
''' passes a request to the menu form.
''' </summary>
Public Class History_Index_007_Form

    '*****************************************
    '***  　History_Index_007_Form         ***
    '***  　(004)                          ***
    '***                                   ***
    '*****************************************

#Region "History_Index_007_Table"

    ''' <summary>
    ''' One-based position of this form's record in dtIndex; every lookup subtracts 1, so entry 3
    ''' reads dtIndex(2).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Command letter read together with the entry; History_Index_007_Control dispatches on it.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' One-based position in dtHistory_Data, taken from the index record's History_Entry field.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record behind the buttons, reloaded on Load and on every Control call before any
    ''' drawing or launching reads it.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' One-based position in dtExtension_Data, filled only when a file is launched through its
    ''' program.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path names the program used to open the file in that launch path.
    ''' </summary>
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

#End Region

#Region "Friend_Filer_Index_007_Start_Up"

    ''' <summary>
    ''' Runs when the form is first loaded: copies entry and mode from the globals, applies the form
    ''' palette and the index record's bounds, puts the process ID in the title, loads the history
    ''' record, draws, and marks the record open.
    ''' </summary>
    Private Sub History_Index_007_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '***  Index Access Set UP  ***

        pvIndex_Entry = dtIndex_Form_007_Entry
        pvIndex_Mode = dtIndex_Form_007_Mode

        ' Only the form itself gets the global form palette here; the buttons get their own colors
        ' in History_Image_SetUP.
        ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color

        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        Text = "Access_History_Index_007(" & dtProgram_Process_ID & ")"

        ' The history record must be loaded before History_Image_SetUP, which reads it for every
        ' button text and color.
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        History_Image_SetUP()

        ' Marks the index record with mode O (open) once the form has been drawn.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub

    ''' <summary>
    ''' Entry point for other code to drive an already created form: it rereads entry, mode, bounds
    ''' and the history record on every call, so one instance can be pointed at another index record
    ''' before the mode letter is applied.
    ''' </summary>
    Public Sub History_Index_007_Control()

        pvIndex_Entry = dtIndex_Form_007_Entry
        pvIndex_Mode = dtIndex_Form_007_Mode

        ' Bounds are reapplied on every call so the form follows any change made to the index
        ' record since Load.
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Only the letters below act; Q and any unlisted letter leave the form just repositioned
        ' and reloaded.
        Select Case pvIndex_Mode

            Case "O"    '  Open

                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' S paints all four text buttons with the selection palette without redrawing anything
            ' else; the highlight stays until a later History_Image_SetUP call sets new colors.
            Case "S"    '  Select

                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' R redraws texts, colors and icon from the history record loaded just above.
            Case "R"    '  Re Diaplay

                History_Image_SetUP()

            ' P goes through the icon button's Click handler, so it toggles the check mark and
            ' redraws exactly as a user click would.
            Case "P"    '  PerformClick_Key

                History_Index_Image_Button.PerformClick()

            ' E marks the record open and then simulates a click on the date button, which runs
            ' the same launch logic as a user click.
            Case "E"    '  Index Edit

                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

            ' T closes and disposes this instance, so nothing may call into it afterwards.
            Case "T"    '  Index Top end

                Call Me.Close()
                Me.Dispose()

            Case "Q"    '  Index Top end


        End Select

    End Sub

#End Region

#Region "History_Index_007_Image_Set_UP"

    ''' <summary>
    ''' Rebuilds everything visible from pvHistry_Data_Edit and the index record: fonts by the size
    ''' option, button texts, colors by status and color mode, and the icon by check mark, status
    ''' and image kind. Texts are always set, but colors and icon are set only when the history
    ''' Status is A, D or H; other statuses keep whatever was shown before.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim pvImage_Number As Integer

        Dim pvOption_File_Date_Font As Font
        Dim pvOption_File_Font As Font

        ' The current fonts only supply the font families, so repeated calls keep each family
        ' while size and style are replaced.
        pvOption_File_Date_Font = History_Date_Button.Font
        pvOption_File_Font = History_Index_Image_Button.Font

        ' Size option: 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt, all bold, on the four text
        ' buttons.
        Select Case dtOption_Select_25

            Case 0

                History_Date_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 9, FontStyle.Bold)

            Case 1

                History_Date_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 9.5, FontStyle.Bold)

            Case 2

                History_Date_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 10, FontStyle.Bold)

            ' Any other value is written back to the global as 0, so later calls and other code
            ' also see the 9 pt setting; for example 7 becomes 0 here.
            Case Else  '  0に読み直す

                dtOption_Select_25 = 0

                History_Date_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(pvOption_File_Date_Font.FontFamily, 9, FontStyle.Bold)

        End Select

        ' The icon button always gets a fixed 7.25 pt regular font, independent of the size
        ' option.
        History_Index_Image_Button.Font = New System.Drawing.Font(pvOption_File_Font.FontFamily, 7.25)

        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' The two combined access modes are split over two lines so each part fits the button; any
        ' other mode is shown exactly as stored.
        Select Case pvHistry_Data_Edit.Access_Mode

            Case "<Created+Changed>"   '  Open(Created＋Changed)

                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"

            Case "<Renamed+Changed>"   '  Open(Renamed＋Changed)

                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"

            Case Else

                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode

        End Select

        ' Date and time go on separate lines: year/month/day above hour:minute:second in 24-hour
        ' form.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Status A, D or H selects the palette, and the status button names the status in words.
        Select Case pvHistry_Data_Edit.Status

            Case "A", "D", "H"

                Select Case pvHistry_Data_Edit.Status

                    Case "A"

                        History_Status_Button.Text = "Active"

                        ' For active entries the index record's Color_Mode decides: N picks a
                        ' palette from the history ID, S uses the record's own palette numbers,
                        ' and any other value leaves the colors unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode

                            Case "N"

                                ' ID F gets the folder palette, L the shortcut palette, and every
                                ' other ID the file palette.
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

                                ' Colro_B_No and Colro_F_No are one-based positions in dtColor and
                                ' must be at least 1, so a background number of 5 reads
                                ' dtColor(4).
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                        End Select

                    ' Hold and Delete entries ignore the color mode and always use their fixed
                    ' palettes.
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

                ' Image_Number is one-based into whichever image table Image_ID selects below.
                pvImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number

                ' Icon priority: a check mark wins, then the index record's own D or H status,
                ' then the image kind; this reads the index record's Status, not the history
                ' record's.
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

                                ' F shows the folder icon, A an entry of dtIcon_ABC, P an entry of
                                ' dtExe_Program_Image, and any other kind clears the icon to
                                ' Nothing.
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                                    Case "F"

                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder

                                    Case "A"

                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_Number - 1).Image

                                    Case "P"

                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvImage_Number - 1)

                                    Case Else

                                        History_Index_Image_Button.BackgroundImage = Nothing

                                End Select

                        End Select

                End Select

        End Select

    End Sub

#End Region

#Region "Friend_Filer_Index_007_Button"


    ''' <summary>
    ''' All four text buttons share one click handler, so a click anywhere on the row's text
    ''' launches the same target.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_File_Button.Click

        Call History_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Launches the history record's target: Active or Hold entries open according to their ID,
    ''' Delete entries only get a warning, and any other status or ID does nothing. A successful
    ''' start stores the path in dtHistory_Index_Access_Path; that assignment follows Process.Start,
    ''' so a failed start leaves the previous value and shows a warning instead.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        Select Case pvHistry_Data_Edit.Status

            Case "A", "H"

                Select Case pvHistry_Data_Edit.ID

                    Case "F"


                        Try

                            ' Folders are opened by passing their path to Explorer as its
                            ' argument.
                            Call System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                        Catch ex As Exception

                            ' The warning sits at the form's top edge, 100 pixels right of its
                            ' left edge and 350 pixels wide; History_Short_Msg_Control reads these
                            ' globals, so they must be set before the call.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            Call Access_History_Index.History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try

                    Case "L"

                        Try

                            ' Shortcuts are started directly by their own path, with no program
                            ' named.
                            Call System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                        Catch ex As Exception

                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            Call Access_History_Index.History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try

                    Case "D"

                        ' Files whose index image kind is P are opened with the program stored in
                        ' their extension record; all other files go to Explorer with their path.
                        If dtIndex(pvIndex_Entry - 1).Image_ID = "P" Then

                            ' Ext_Entry is one-based into dtExtension_Data, so a value of 2 reads
                            ' dtExtension_Data(1).
                            pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                            pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)

                            Try

                                ' The file path is wrapped in double quotes so a path containing
                                ' spaces reaches the program as a single argument.
                                Call System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                            Catch ex As Exception

                                dtShort_Mag_Top = Me.Top
                                dtShort_Msg_Left = Me.Left + 100
                                dtShort_Msg_Width = 350
                                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                Call Access_History_Index.History_Short_Msg_Form.History_Short_Msg_Control()

                            End Try

                        Else

                            Try

                                Call System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                            Catch ex As Exception

                                dtShort_Mag_Top = Me.Top
                                dtShort_Msg_Left = Me.Left + 100
                                dtShort_Msg_Width = 350
                                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                Call Access_History_Index.History_Short_Msg_Form.History_Short_Msg_Control()

                            End Try

                        End If

                End Select

            ' Deleted entries launch nothing; a narrower 300-pixel warning only reports the
            ' deleted state.
            Case "D"

                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                Call Access_History_Index.History_Short_Msg_Form.History_Short_Msg_Control()

        End Select

    End Sub

    ''' <summary>
    ''' A click on the icon flips the index record's Check between C and a space, then redraws so
    ''' the check icon appears or disappears; Control mode P also arrives here.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then

            dtIndex(pvIndex_Entry - 1).Check = " "

        Else

            dtIndex(pvIndex_Entry - 1).Check = "C"

        End If

        Call History_Image_SetUP()

    End Sub

    ''' <summary>
    ''' Only the right button is handled here; the icon's Click handler deals with the check toggle.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown

        '002>
        If e.Button = MouseButtons.Right Then


            Call History_Index_Image_Button_MouseDown_Proc()

        End If
        '<002

    End Sub

    ''' <summary>
    ''' A right click on any of the four text buttons opens the property dialog for this index
    ''' record, handed over through dtIndex_Property; the same body repeats in each of the four
    ''' handlers.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown

        If e.Button = MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            ' ShowDialog blocks until the dialog closes, and disposing it afterwards means the
            ' next use of the default instance builds a fresh form.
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

    '<002

    Private Sub History_Index_Image_Button_MouseDown_Proc()

        ' Passes the icon's right click to History_Menu_Form through History_Index_Menu_Request.
        Call History_Menu_Form.History_Index_Menu_Request()

    End Sub
    '>002


#End Region


End Class
