''' <summary>
''' A form that shows one history record as a row of four text buttons (date, access mode, status,
''' file) plus an image button, placed and sized from one entry of the shared dtIndex table. Both
''' the Load handler and History_Index_025_Control read an entry number and mode letter that the
''' caller leaves in History_Module_Table, copy that entry's geometry, and look up the history
''' record the entry points to. History_Image_SetUP then fills fonts, texts, colors and the icon
''' from that record. Left clicks on the text buttons launch the recorded path, and right clicks
''' open a property dialog or a menu. Every entry number here is 1-based, so each array lookup
''' subtracts 1.
''' </summary>
Public Class History_Index_025_Form
    ''' <summary>
    ''' 1-based position of this form's entry in History_Module_Table.dtIndex; reloaded from
    ''' dtIndex_Form_025_Entry on load and on every control call.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter request read from dtIndex_Form_025_Mode; only History_Index_025_Control branches
    ''' on it.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' 1-based number into dtHistory_Data, taken from the index entry's History_Entry.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' The history record that every text, color and launch decision in this form reads.
    ''' </summary>
    Dim pvHistry_Data_Edit As History_Module_Table.Dummy_History_Data
    ''' <summary>
    ''' 1-based number into dtExtension_Data; set only when a record with ID "D" and Image_ID "P" is
    ''' launched.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As History_Module_Table.Dummy_dtExtension_Data

    ''' <summary>
    ''' Builds the form from the shared tables; the caller must fill dtIndex_Form_025_Entry before
    ''' the form loads, because every later lookup depends on it.
    ''' </summary>
    Private Sub History_Index_025_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        pvIndex_Entry = History_Module_Table.dtIndex_Form_025_Entry
        pvIndex_Mode = History_Module_Table.dtIndex_Form_025_Mode

        Me.ForeColor = History_Module_Color.dtOption_Color_Form_Font
        Me.BackColor = History_Module_Color.dtOption_Color_Form_Color

        ' Entry number 1 reads dtIndex(0); an entry number of 0 would produce index -1 and fail
        ' here before anything is drawn.
        Me.Top = History_Module_Table.dtIndex(pvIndex_Entry - 1).Top
        Me.Left = History_Module_Table.dtIndex(pvIndex_Entry - 1).Left
        Me.Width = History_Module_Table.dtIndex(pvIndex_Entry - 1).Width
        Me.Height = History_Module_Table.dtIndex(pvIndex_Entry - 1).Height
        ' The title carries dtProgram_Process_ID, so windows from different processes can be told
        ' apart.
        Me.Text = "Access_History_Index_025(" & History_Module_Table.dtProgram_Process_ID & ")"

        ' History_Entry is also 1-based, so a value of 5 selects dtHistory_Data(4).
        pvHistry_Data_Entry = History_Module_Table.dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = History_Module_Table.dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Must come after pvHistry_Data_Edit is set, since History_Image_SetUP reads the record
        ' for every text and color.
        Call History_Image_SetUP()

        ' The entry is marked "O" only once loading has finished.
        History_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub

    ''' <summary>
    ''' Entry point that other code calls to act on an already created form; it re-reads the
    ''' hand-off values, re-applies geometry and the record, and then carries out the mode letter.
    ''' </summary>
    Public Sub History_Index_025_Control()
        pvIndex_Entry = History_Module_Table.dtIndex_Form_025_Entry
        pvIndex_Mode = History_Module_Table.dtIndex_Form_025_Mode

        ' Geometry is re-applied on every call, whatever the mode, so moving or resizing an entry
        ' in dtIndex takes effect on the next call.
        Me.Top = History_Module_Table.dtIndex(pvIndex_Entry - 1).Top
        Me.Left = History_Module_Table.dtIndex(pvIndex_Entry - 1).Left
        Me.Width = History_Module_Table.dtIndex(pvIndex_Entry - 1).Width
        Me.Height = History_Module_Table.dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = History_Module_Table.dtIndex(pvIndex_Entry - 1).History_Entry
        ' The record is re-fetched before dispatch, so "R" and "E" act on the current contents of
        ' dtHistory_Data.
        pvHistry_Data_Edit = History_Module_Table.dtHistory_Data(pvHistry_Data_Entry - 1)

        ' A letter that matches no case does nothing, the same as "Q".
        Select Case pvIndex_Mode
            Case "O"
                Me.Width = History_Module_Table.dtIndex(pvIndex_Entry - 1).Width
                ' Marks the entry as open without rebuilding texts or colors.
                History_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' Paints all four text buttons in the selection colors. Those colors stay until
            ' History_Image_SetUP runs again, through "R", a check toggle or a new load, and the
            ' type or status colors replace them.
            Case "S"
                History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

                History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

                History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

                History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

            ' Rebuilds fonts, texts, colors and the icon from the freshly fetched record.
            Case "R"
                Call History_Image_SetUP()

            ' Raises the image button's Click handler, so the check mark toggles exactly as if the
            ' user had clicked it.
            Case "P"
                History_Index_Image_Button.PerformClick()

            Case "E"
                ' The entry is set to "O" before the simulated date-button click. That click runs
                ' the same launch logic as a real left click.
                History_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

            Case "T"
                ' Closes and disposes this instance; any later call must act on a form that is
                ' created again.
                Me.Close()
                Me.Dispose()

            Case "Q"
                Exit Sub

        End Select
    End Sub

    ''' <summary>
    ''' Applies font size, button texts, colors by status, and the icon. The routine returns early
    ''' once an icon from the check or status rule is set, so later rules never overwrite it.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim wkFont_Data As Font
        Dim wkFont_Image As Font
        Dim wkWidth As Integer
        ' The current fonts are captured only so their families can be reused; size and style are
        ' replaced below.
        wkFont_Data = History_Date_Button.Font
        wkFont_Image = History_Index_Image_Button.Font
        ' dtOption_Select_25 chooses the bold size for the four text buttons: 0 gives 9 pt, 1
        ' gives 9.5 pt and 2 gives 10 pt.
        Select Case History_Module_Table.dtOption_Select_25
            Case Is = 0
                History_Date_Button.Font = New Font(wkFont_Data.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont_Data.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont_Data.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont_Data.FontFamily, 9, FontStyle.Bold)
            Case Is = 1
                History_Date_Button.Font = New Font(wkFont_Data.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont_Data.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont_Data.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont_Data.FontFamily, 9.5, FontStyle.Bold)
            Case Is = 2
                History_Date_Button.Font = New Font(wkFont_Data.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont_Data.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont_Data.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont_Data.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' Any other value is written back to the shared table as 0, so the fallback
                ' persists for later calls, and the 9 pt size is used.
                History_Module_Table.dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(wkFont_Data.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont_Data.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont_Data.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont_Data.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button always gets a regular 7.25 pt font in its own family, whatever the size
        ' option.
        History_Index_Image_Button.Font = New Font(wkFont_Image.FontFamily, 7.25)

        ' The file button shows the record's Button text as it is.
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' The two combined access modes are split over two lines. For example, "<Renamed+Changed>"
        ' shows "<Renamed>" above "<Changed>". Any other value is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case Is = "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case Is = "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' The date button shows the date on one line and the 24-hour time on the next.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Only statuses "A", "D" and "H" are handled. For any other status this routine sets
        ' neither status text, colors nor icon, so the buttons keep what they showed before.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case Is = "A"
                        History_Status_Button.Text = "Active"
                        ' For an active record, the index entry's Color_Mode decides the palette:
                        ' "N" colors by the record ID and "S" uses the entry's own color numbers.
                        ' Any other letter leaves the colors unchanged.
                        Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case Is = "N"
                                ' ID "F" gets the folder colors and "L" the Shcat button colors.
                                ' Every other ID gets the file colors.
                                Select Case pvHistry_Data_Edit.ID
                                    Case Is = "F"
                                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font

                                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font

                                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font

                                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font
                                    Case Is = "L"
                                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Shcat_Button
                                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Shcat_Button_Font

                                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Shcat_Button
                                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Shcat_Button_Font

                                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Shcat_Button
                                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Shcat_Button_Font

                                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Shcat_Button
                                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_File_Back
                                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_File_Font

                                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_File_Back
                                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_File_Font

                                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_File_Back
                                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_File_Font

                                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_File_Back
                                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_File_Font
                                End Select
                            Case Is = "S"
                                ' Colro_B_No and Colro_F_No are 1-based into dtColor; for example,
                                ' Colro_B_No 3 paints the background with dtColor(2).
                                History_Date_Button.BackColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_History_Button.BackColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_Status_Button.BackColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_File_Button.BackColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    Case Is = "H"
                        ' A held record uses the Hold palette on all four buttons, whatever the
                        ' Color_Mode.
                        History_Status_Button.Text = "Hold"
                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                    Case Is = "D"
                        ' A deleted record uses the Delete palette on all four buttons, whatever
                        ' the Color_Mode.
                        History_Status_Button.Text = "Delete"
                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Delete_Back
                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Delete_Font

                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Delete_Back
                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Delete_Font

                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Delete_Back
                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Delete_Font

                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Delete_Back
                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Delete_Font
                    Case Else
                        History_Status_Button.Text = "------"
                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                End Select

                ' Image_Number is 1-based into the icon arrays used for Image_ID "A" and "P"
                ' below; despite its name, wkWidth holds that number.
                wkWidth = History_Module_Table.dtIndex(pvIndex_Entry - 1).Image_Number
                ' A checked entry shows the check icon and nothing else, taking priority over
                ' status and type icons.
                Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Check
                    Case Is = "C"
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Check
                        Exit Sub
                End Select

                ' This reads the index entry's own Status, not the record's. A "D" or "H" there
                ' chooses the delete or hold icon and ends the routine.
                Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Status
                    Case "D"
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Delete
                        Exit Sub
                    Case "H"
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Hold
                        Exit Sub
                    Case Else
                End Select

                ' The icon comes from Image_ID. For example, Image_ID "P" with Image_Number 4
                ' shows dtExe_Program_Image(3), "A" takes the Image of dtIcon_ABC at the same
                ' position, and an unknown letter clears the icon.
                Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Image_ID
                    Case Is = "F"
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Folder
                    Case Is = "A"
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtIcon_ABC(wkWidth - 1).Image
                    Case Is = "P"
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtExe_Program_Image(wkWidth - 1)
                    Case Else
                        History_Index_Image_Button.BackgroundImage = Nothing
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' A left click on any of the four text buttons runs the same launch logic.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click,
                                                                                    History_History_Button.Click,
                                                                                    History_Status_Button.Click,
                                                                                    History_File_Button.Click

        Call History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Launches the recorded path for status "A" or "H" and shows a message for status "D". Any
    ''' other status does nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                ' ID "F" opens Explorer on the path, and "L" hands the path itself to the shell.
                ' ID "D" goes to a program from the extension table or to Explorer, and any other
                ' ID does nothing.
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' dtHistory_Index_Access_Path is updated only when Process.Start
                            ' returns without throwing.
                            History_Module_Table.dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' On failure a short message form is placed at this form's top, 100
                            ' pixels to the right of its left edge and 350 pixels wide, then shown
                            ' with case-specific text.
                            History_Module_Table.dtShort_Mag_Top = Me.Top
                            History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                            History_Module_Table.dtShort_Msg_Width = 350
                            History_Module_Table.dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            History_Module_Table.dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            History_Module_Table.dtShort_Mag_Top = Me.Top
                            History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                            History_Module_Table.dtShort_Msg_Width = 350
                            History_Module_Table.dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"
                        Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Ext_Entry is 1-based, so Ext_Entry 2 selects
                                ' dtExtension_Data(1), whose Path is the program to start.
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = History_Module_Table.dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The file path is wrapped in double quotes so that a path
                                    ' containing spaces reaches the program as a single argument.
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    History_Module_Table.dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    History_Module_Table.dtShort_Mag_Top = Me.Top
                                    History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                                    History_Module_Table.dtShort_Msg_Width = 350
                                    History_Module_Table.dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    ' A record with ID "D" and any Image_ID other than "P" is
                                    ' handed to Explorer with its path.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    History_Module_Table.dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    History_Module_Table.dtShort_Mag_Top = Me.Top
                                    History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                                    History_Module_Table.dtShort_Msg_Width = 350
                                    History_Module_Table.dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted record is never launched; only the message is shown, in a narrower
            ' 300-pixel box.
            Case "D"
                History_Module_Table.dtShort_Mag_Top = Me.Top
                History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                History_Module_Table.dtShort_Msg_Width = 300
                History_Module_Table.dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()

        End Select

    End Sub

    ''' <summary>
    ''' Toggles the entry's Check flag. "C" becomes a space and any other value becomes "C", then
    ''' the redraw shows or removes the check icon.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If History_Module_Table.dtIndex(pvIndex_Entry - 1).Check = "C" Then
            History_Module_Table.dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            History_Module_Table.dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Call History_Image_SetUP()
    End Sub


    ''' <summary>
    ''' Only a right button press opens the menu; a left click reaches the Click handler instead.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then

            Call History_Index_Image_Button_MouseDown_Proc()

        End If
    End Sub

    ''' <summary>
    ''' A right press copies this form's index entry into dtIndex_Property for the dialog to read,
    ''' shows the dialog modally, and disposes it once it closes.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then

            History_Module_Table.dtIndex_Property = History_Module_Table.dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same right-click behavior as the date button, for the file button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then

            History_Module_Table.dtIndex_Property = History_Module_Table.dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same right-click behavior as the date button, for the access-mode button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then

            History_Module_Table.dtIndex_Property = History_Module_Table.dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same right-click behavior as the date button, for the status button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then

            History_Module_Table.dtIndex_Property = History_Module_Table.dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Hands the request to History_Menu_Form, which then shows the menu for the index entry.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub


End Class
