''' <summary>
''' This form shows one access-history index entry as a tile. It finds its slot in dtIndex through
''' the shared dtIndex_Form_034_Entry, takes its position and size from that slot, and shows the
''' linked dtHistory_Data record on four data buttons and one image button. Load and
''' History_Index_034_Control both reread the shared entry and mode globals, so a caller must set
''' those globals before either runs. History_Image_SetUP rebuilds fonts, texts, colours and the
''' icon from the record and the slot. A left click on a data button launches the recorded path. A
''' right click opens the property dialog or the menu.
''' </summary>
Public Class History_Index_034_Form

    ''' <summary>
    ''' 1-based position in dtIndex. Every use subtracts 1, so entry 1 reads dtIndex(0).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter request copied from dtIndex_Form_034_Mode. Only History_Index_034_Control
    ''' branches on it.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' 1-based position in dtHistory_Data, taken from the slot's History_Entry field.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record that History_Image_SetUP displays and History_Index_Button_Click_Proc_Menu
    ''' launches. It is reloaded on Load and on every Control call.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' 1-based position in dtExtension_Data. It is set only when a record with ID "D" is launched
    ''' and its slot has Image_ID "P".
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' Fonts made by the last History_Image_SetUP run, kept so the next run can dispose them after
    ''' replacing them on the buttons. It stays Nothing until the first run.
    ''' </summary>
    Dim pvFont_Made As Font()


    Private Sub History_Index_034_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_034_Entry
        pvIndex_Mode = dtIndex_Form_034_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Geometry comes from the index slot. For example, entry 3 reads Top, Left, Width and
        ' Height from dtIndex(2).
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The window title carries the program's process ID, which tells instances apart.
        Me.Text = "Access_History_Index_034(" & dtProgram_Process_ID & ")"

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' This must be assigned before History_Image_SetUP, because every text and colour decision
        ' there reads pvHistry_Data_Edit.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        History_Image_SetUP()

        ' Mode "O" is written back to the shared slot once the tile is drawn.
        dtIndex(pvIndex_Entry - 1).Mode = "O"


    End Sub

    ''' <summary>
    ''' Entry point for code outside the form. It reloads the slot and the record from the shared
    ''' globals, repositions the form, then acts on the mode letter. It does not redraw unless the
    ''' mode is "R" or "P".
    ''' </summary>
    Public Sub History_Index_034_Control()

        pvIndex_Entry = dtIndex_Form_034_Entry
        pvIndex_Mode = dtIndex_Form_034_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Modes: "O" open, "S" selection colours, "R" redraw, "P" toggle the check mark, "E"
        ' launch, "T" close. "Q" and any other letter change nothing beyond the reload above.
        Select Case pvIndex_Mode
            Case "O"

                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            Case "S"

                ' Only the four data buttons take the selection colours, and the image button
                ' keeps its own. The next History_Image_SetUP run overwrites these colours.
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

            Case "P"

                ' The simulated click goes through History_Index_Image_Button_Click, which flips
                ' the slot's Check flag and redraws.
                History_Index_Image_Button.PerformClick()

            Case "E"
                ' The slot is set back to "O" before the launch, so the "E" request is not left in
                ' the slot.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                ' A click on the date button reaches History_Index_Button_Click_Proc_Menu, as a
                ' user's left click would.
                History_Date_Button.PerformClick()

            Case "T"
                ' After Close and Dispose this instance cannot be shown again.
                Me.Close()
                Me.Dispose()
            Case "Q"
        End Select

    End Sub

    ''' <summary>
    ''' Redraws the tile from pvHistry_Data_Edit and the current dtIndex slot. It replaces fonts,
    ''' sets button texts, picks colours by status and colour mode, and picks the icon. Load, mode
    ''' "R" and the image-button toggle all call it.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim wdPic_No As Integer
        Dim wdFont_Pront As Font
        Dim wdFont_Pront_Small As Font
        ' The current fonts are read only for their families, so the new fonts keep the family set
        ' on each button.
        wdFont_Pront = History_Date_Button.Font
        wdFont_Pront_Small = History_Index_Image_Button.Font

        ' dtOption_Select_25 picks the bold size of the data buttons: 0 gives 9 pt, 1 gives 9.5
        ' pt, 2 gives 10 pt.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(wdFont_Pront.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wdFont_Pront.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wdFont_Pront.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wdFont_Pront.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(wdFont_Pront.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(wdFont_Pront.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(wdFont_Pront.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(wdFont_Pront.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(wdFont_Pront.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(wdFont_Pront.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(wdFont_Pront.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(wdFont_Pront.FontFamily, 10, FontStyle.Bold)
            ' Any other value, such as 5, resets the shared option to 0 and draws at 9 pt.
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(wdFont_Pront.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wdFont_Pront.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wdFont_Pront.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wdFont_Pront.FontFamily, 9, FontStyle.Bold)
        End Select

        History_Index_Image_Button.Font = New Font(wdFont_Pront_Small.FontFamily, 7.25)

        ' The fonts from the previous run are disposed only now, after the buttons hold the new
        ' ones. On the first run there is nothing to dispose.
        If pvFont_Made IsNot Nothing Then
            For Each wdFont_Old As Font In pvFont_Made
                wdFont_Old.Dispose()
            Next
        End If
        pvFont_Made = {History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font}

        History_File_Button.Text = pvHistry_Data_Edit.Button
        With pvHistry_Data_Edit.Access_Mode
            ' Combined access modes are split over two lines. For example, "<Created+Changed>"
            ' shows "<Created>" above "<Changed>", and any other mode is shown as stored.
            Select Case .ToString
                Case "<Created+Changed>"
                    History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
                Case "<Renamed+Changed>"
                    History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
                Case Else
                    History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
            End Select
        End With
        ' Access_Date is shown with the date line above the time line.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Only statuses "A", "D" and "H" restyle the tile and set the icon. For any other status
        ' only the file, history and date texts change, and the colours and icon stay as they
        ' were.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"

                Select Case pvHistry_Data_Edit.Status
                    Case "A"

                        History_Status_Button.Text = "Active"
                        ' For an active record the slot's Color_Mode chooses the colours. "N"
                        ' picks by record ID, "S" uses the slot's own palette numbers, and any
                        ' other value leaves the colours unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                ' ID "F" gets folder colours, "L" gets shortcut colours, and every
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
                                ' The palette numbers are 1-based into dtColor. For example,
                                ' Colro_B_No 4 with Colro_F_No 1 gives background dtColor(3) and
                                ' text dtColor(0).
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                            Case Else

                        End Select
                    Case "H"

                        ' Hold and Delete colours apply whatever the slot's Color_Mode is.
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

                wdPic_No = dtIndex(pvIndex_Entry - 1).Image_Number

                ' Icon priority: a "C" check mark wins, then the slot's own Status ("D" or "H"),
                ' then the slot's Image_ID. This is the dtIndex Status, not the history record's
                ' Status.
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
                                        ' The 1-based Image_Number picks the image. For example, 2
                                        ' takes dtIcon_ABC(1) for "A" or dtExe_Program_Image(1)
                                        ' for "P".
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wdPic_No - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wdPic_No - 1)
                                    Case Else
                                        ' With an unknown Image_ID the icon is cleared rather than
                                        ' left as the previous one.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select

                        End Select

                End Select

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' A click on any of the four data buttons does the same thing: it launches the record.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles _
    History_Status_Button.Click,
    History_History_Button.Click,
    History_Date_Button.Click,
    History_File_Button.Click

        History_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Launches the record's Path according to its Status and ID. On success the path is stored in
    ''' dtHistory_Index_Access_Path, and on failure a short message form is shown.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        Select Case pvHistry_Data_Edit.Status
            ' Active and Hold records can both be launched, and only "D" status is refused below.
            ' Any other status does nothing, and so does any ID other than "F", "L" or "D".
            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            ' ID "F" opens the path as a folder in Explorer.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' This line follows Process.Start inside the Try, so the shared access
                            ' path is updated only when the start does not throw.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The message is placed through shared globals: the same top as this
                            ' form, 100 pixels right of its left edge, 350 wide. They are set
                            ' before History_Short_Msg_Control is called.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350

                            ' The text says, in Japanese, that running the shortcut failed because
                            ' the registered folder cannot be reached.
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' ID "L" starts the path directly, so the shell opens it with whatever
                            ' the path names.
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
                        ' For ID "D" the slot's Image_ID decides the program. "P" uses the linked
                        ' extension entry's program, and anything else goes to Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is 1-based into dtExtension_Data, so Ext_Entry 1 reads
                                ' dtExtension_Data(0).
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The extension's Path is the program to run. The record path
                                    ' is wrapped in double quotes so a path with spaces arrives as
                                    ' one argument.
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

            ' A deleted record is never launched. Only a narrower message, 300 wide, saying the
            ' shortcut was deleted, is shown.
            Case "D"

                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300

                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()

            Case Else


        End Select

    End Sub

    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        ' Check toggles between "C" and a single space in the shared slot. The redraw then shows
        ' or drops the check icon, which outranks the status icons.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        History_Image_SetUP()

    End Sub

    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only the right button opens the menu here. The left click reaches the Click handler,
        ' which toggles the check mark.
        Select Case e.Button
            Case MouseButtons.Right
                History_Index_Image_Button_MouseDown_Proc()
            Case Else
        End Select
    End Sub

    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles History_Date_Button.MouseDown

        Select Case e.Button
            Case MouseButtons.Right
                ' The shared dtIndex_Property is set to this form's slot before the modal property
                ' dialog opens. The dialog is disposed after it closes.
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
            Case Else

        End Select
    End Sub
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles History_File_Button.MouseDown

        Select Case e.Button
            Case MouseButtons.Right
                ' Same right-click behaviour as the date button: expose this slot, then show and
                ' dispose the property dialog.
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
            Case Else
        End Select

    End Sub
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles History_History_Button.MouseDown
        Select Case e.Button
            Case MouseButtons.Right
                ' Same right-click property dialog as the other data buttons.
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
            Case Else
        End Select

    End Sub
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles History_Status_Button.MouseDown

        Select Case e.Button
            Case MouseButtons.Right

                ' Same right-click property dialog as the other data buttons.
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' The right-click menu is handled entirely by History_Menu_Form.History_Index_Menu_Request,
    ''' and nothing from this form is passed to it.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
