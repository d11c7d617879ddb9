''' <summary>
''' Displays one entry of the shared index table as a row of four text buttons (date, access kind,
''' status, file) plus an image button, placed and sized from that entry's stored bounds. The entry
''' number and a one-letter mode are read from shared globals both on Load and in
''' History_Index_005_Control, which outside code calls to reposition, repaint, highlight, toggle,
''' launch or close the form. History_Image_SetUP builds fonts, captions, colours and the icon from
''' the index entry and its linked history record. Clicking a text button starts the recorded path
''' through Process.Start; the image button toggles the entry's check mark on left click and opens
''' the menu form on right click. Entry numbers are 1-based, so every array lookup subtracts one.
''' </summary>
Public Class History_Index_005_Form
    ''' <summary>
    ''' 1-based position in dtIndex of the entry this form shows; every lookup uses pvIndex_Entry -
    ''' 1, so a value of 0 would fail on the first access.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter command copied from dtIndex_Form_005_Mode and dispatched by
    ''' History_Index_005_Control.
    ''' </summary>
    Private pvIndex_Mode As Char

    ''' <summary>
    ''' 1-based number of the history record, taken from the index entry's History_Entry field.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record whose Button, Access_Mode, Access_Date, Status, ID and Path drive the
    ''' captions, colours and launch behaviour.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' 1-based index into dtExtension_Data, read from the record's Ext_Entry only when launching a
    ''' file whose index Image_ID is "P".
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path names the program used to open such a file.
    ''' </summary>
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' The entry number and mode globals must be set before the form is shown, because Load reads
    ''' them before anything else.
    ''' </summary>
    Private Sub History_Index_005_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_005_Entry
        pvIndex_Mode = dtIndex_Form_005_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' The form takes the bounds stored in its index entry, so each instance sits where that
        ' entry says.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The caption carries the program's process ID after the fixed prefix.
        Me.Text = "Access_History_Index_005(" & dtProgram_Process_ID & ")"

        ' Two-step lookup from index entry to history record: entry 3 with History_Entry 7 reads
        ' dtIndex(2), then dtHistory_Data(6).
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' History_Image_SetUP reads pvIndex_Entry and pvHistry_Data_Edit, so it has to run after
        ' both are filled above.
        History_Image_SetUP()

        ' The entry's Mode is set to "O" once the form has loaded.
        dtIndex(pvIndex_Entry - 1).Mode = "O"c
    End Sub


    ''' <summary>
    ''' Entry point for other code: it re-reads both globals first, so the same form instance can be
    ''' pointed at a different entry before the mode is acted on.
    ''' </summary>
    Public Sub History_Index_005_Control()
        pvIndex_Entry = dtIndex_Form_005_Entry
        pvIndex_Mode = dtIndex_Form_005_Mode

        ' Bounds and the history record are refreshed on every call, whatever the mode, including
        ' "T".
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Select Case pvIndex_Mode
            ' "O" applies the width again and stores "O" as the entry's Mode.
            Case "O"c
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
            ' "S" paints all four text buttons in the selection colours and leaves the image
            ' button alone; the colours stay until History_Image_SetUP runs again, for example
            ' through "R".
            Case "S"c
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' "R" rebuilds every caption, colour and the icon from the current data.
            Case "R"c
                History_Image_SetUP()
            ' "P" raises the image button's Click, which toggles the check mark and repaints.
            Case "P"c
                History_Index_Image_Button.PerformClick()
            ' "E" resets the entry's Mode to "O" and then clicks the date button, which runs the
            ' same launch logic as a user click.
            Case "E"c
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
                History_Date_Button.PerformClick()
            Case "T"c
                Me.Close()
                Me.Dispose()
            ' "Q" and any letter not listed do nothing beyond the bounds and data refresh above.
            Case "Q"c
        End Select
    End Sub


    ''' <summary>
    ''' Runs fonts, then captions, then colours by status, then the icon. A record status other than
    ''' A, D or H jumps to ABORT before the icon part, so the image button keeps whatever image it
    ''' had.
    ''' </summary>
    Private Sub History_Image_SetUP()
        ' Keeps the current font families, so the new fonts change only size and style.
        Dim wkFont_08_25 As Font = History_Date_Button.Font
        Dim wkFont_07_25 As Font = History_Index_Image_Button.Font

        ' dtOption_Select_25 picks the text size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt. Any
        ' other value is written back to the shared option as 0 and shown at 9 pt.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(wkFont_08_25.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont_08_25.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont_08_25.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont_08_25.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(wkFont_08_25.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont_08_25.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont_08_25.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont_08_25.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(wkFont_08_25.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont_08_25.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont_08_25.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont_08_25.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(wkFont_08_25.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont_08_25.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont_08_25.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont_08_25.FontFamily, 9, FontStyle.Bold)
        End Select

        ' The image button always gets a regular 7.25 pt font in its own family.
        History_Index_Image_Button.Font = New Font(wkFont_07_25.FontFamily, 7.25)

        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' The two combined access modes are split over two lines, so "<Created+Changed>" shows
        ' "<Created>" above "<Changed>"; other modes are shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' The date button shows the date on one line and the time below it, both from the same
        ' Access_Date.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") _
                                                      & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Only statuses A, D and H reach the inner Select; anything else skips straight to ABORT.
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "D"c, "H"c
                Select Case pvHistry_Data_Edit.Status
                    ' Active records take their colours from the index entry's Color_Mode: "N"
                    ' uses the default colours chosen by record ID, and "S" uses the entry's own
                    ' colour numbers. Any other Color_Mode leaves the button colours as they were.
                    Case "A"c
                        History_Status_Button.Text = "Active"
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"c
                                ' ID "F" gets folder colours, "L" gets shortcut colours, and every
                                ' other ID gets file colours.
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
                                ' Colro_B_No and Colro_F_No are 1-based into dtColor, so a
                                ' background number of 4 reads dtColor(3).
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    ' Hold and Delete colours apply whatever the entry's Color_Mode is.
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
            Case Else
                GoTo ABORT
        End Select

        Dim wkIndex_Image_Number As Integer


        ' Image_Number is 1-based into dtIcon_ABC for "A" or dtExe_Program_Image for "P"; other
        ' image IDs do not use it.
        wkIndex_Image_Number = dtIndex(pvIndex_Entry - 1).Image_Number

        ' Icon priority: the check mark wins, then the index entry's own Status (not the
        ' record's), then the Image_ID.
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
                        ' "F" shows the folder icon, "A" an entry from the icon list, "P" a
                        ' program image, and any other ID clears the image.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                            Case "F"c
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                            Case "A"c
                                History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkIndex_Image_Number - 1).Image
                            Case "P"c
                                History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wkIndex_Image_Number - 1)
                            Case Else
                                History_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
' Jump target for an unknown record status; reaching it skips the icon update.
ABORT:
    End Sub


    ''' <summary>
    ''' All four text buttons share this one Click handler, so they behave the same when clicked.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_File_Button.Click, History_Status_Button.Click, History_History_Button.Click, History_Date_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub


    ''' <summary>
    ''' Only records with status A or H launch anything. ID "F" opens Explorer on the path, "L"
    ''' starts the path directly, and "D" picks a launcher from the index Image_ID; other IDs do
    ''' nothing. Status D only shows a message.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "H"c
                Select Case pvHistry_Data_Edit.ID
                    Case "F"c
                        Try
                            ' dtHistory_Index_Access_Path is stored only if Process.Start returns
                            ' without an exception.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The message form reads its position, width and text from these
                            ' shared globals, so all four are set before History_Short_Msg_Control
                            ' is called. The message appears at the form's top, 100 pixels in from
                            ' its left edge.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"c
                        Try
                            ' With no program named, the shell opens the path by its file
                            ' association.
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
                        ' For a file entry, Image_ID "P" opens it with the program from its
                        ' extension record; any other image ID hands it to Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"c
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The path is wrapped in double quotes so a path with spaces,
                                    ' such as C:\My Docs\a.txt, reaches the program as one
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
            ' Deleted records never launch; they only get a narrower, 300-pixel message.
            Case "D"c
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
            Case Else
                GoTo ABORT
        End Select
ABORT:
    End Sub

    ''' <summary>
    ''' Any Check value other than "C" becomes "C", and "C" becomes a space. The repaint afterwards
    ''' shows or hides the check icon.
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
    ''' Only the right button acts here; other buttons fall through to the normal Click.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        History_Index_Image_Button_MouseDown_Proc()
    End Sub


    ''' <summary>
    ''' A right click stores the entry in dtIndex_Property for the property dialog, shows that
    ''' dialog modally, and disposes it once it closes. The file, history and status buttons below
    ''' do the same.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        dtIndex_Property = dtIndex(pvIndex_Entry - 1)
        History_Index_Property_Form.ShowDialog()
        History_Index_Property_Form.Dispose()
    End Sub

    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        dtIndex_Property = dtIndex(pvIndex_Entry - 1)
        History_Index_Property_Form.ShowDialog()
        History_Index_Property_Form.Dispose()
    End Sub

    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        dtIndex_Property = dtIndex(pvIndex_Entry - 1)
        History_Index_Property_Form.ShowDialog()
        History_Index_Property_Form.Dispose()
    End Sub


    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        dtIndex_Property = dtIndex(pvIndex_Entry - 1)
        History_Index_Property_Form.ShowDialog()
        History_Index_Property_Form.Dispose()
    End Sub

    ''' <summary>
    ''' The right-click menu itself comes from History_Menu_Form.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub

End Class
