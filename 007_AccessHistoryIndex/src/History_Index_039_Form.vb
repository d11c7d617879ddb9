''' <summary>
''' Shows a single history record as a strip of four text buttons plus an icon button, placed over
''' the rectangle stored in its slot of the shared dtIndex table. The entry number and mode come
''' from the globals dtIndex_Form_039_Entry and dtIndex_Form_039_Mode. The form reads these once on
''' Load and again on each History_Index_039_Control call. Both paths resolve the index slot to its
''' history record before History_Image_SetUP paints text, colours, fonts and icon from that record.
''' A left click on a text button starts the record's folder, shortcut or file. A click on the icon
''' toggles the slot's check mark. A right click opens the property dialog or the menu form. All
''' index and table numbers are 1-based, so every lookup subtracts 1.
''' </summary>
Public Class History_Index_039_Form
    ''' <summary>
    ''' 1-based slot in dtIndex that this form draws; copied from dtIndex_Form_039_Entry before each
    ''' use.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Request code read from dtIndex_Form_039_Mode; History_Index_039_Control branches on it.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' 1-based position in dtHistory_Data, taken from the slot's History_Entry.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' Working copy of the history record that drives the button texts, colours and launch
    ''' behaviour.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' 1-based position in dtExtension_Data, used only when a "D" record is opened through its
    ''' registered program.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is run as the program that opens the file.
    ''' </summary>
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

    ' True once History_Image_SetUP has given the buttons fonts of its own.
    Dim pvFont_Created As Boolean

    ''' <summary>
    ''' Runs once when the form is created; it does the same lookups as History_Index_039_Control
    ''' and then always paints, whatever the mode global says.
    ''' </summary>
    Private Sub History_Index_039_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        pvIndex_Entry = dtIndex_Form_039_Entry
        pvIndex_Mode = dtIndex_Form_039_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Geometry is copied from the slot, so the layout owner places the form by writing Top,
        ' Left, Width and Height into dtIndex before showing it.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The caption carries dtProgram_Process_ID, so windows of separate running copies of the
        ' program can be told apart.
        Me.Text = "Access_History_Index_039(" & dtProgram_Process_ID & ")"

        ' The history record must be resolved before History_Image_SetUP, which reads
        ' pvHistry_Data_Edit for every text and colour.
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Call History_Image_SetUP()

        ' Marks the slot as open, the same state that the "O" and "E" requests write.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub

    ''' <summary>
    ''' Entry point for other code. The caller first sets dtIndex_Form_039_Entry and
    ''' dtIndex_Form_039_Mode, then calls this to reposition the form and carry out one request.
    ''' </summary>
    Public Sub History_Index_039_Control()

        pvIndex_Entry = dtIndex_Form_039_Entry
        pvIndex_Mode = dtIndex_Form_039_Mode

        ' Position and size are refreshed before the mode is checked, so every request, even "Q",
        ' moves the form to the slot's current rectangle.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The record is looked up again because the slot may now point at a different history
        ' entry than on Load.
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Any code not listed here, like "Q", only moves the form and reloads the record without
        ' repainting.
        Select Case pvIndex_Mode

            ' Width is already set above; this branch only records the open state in the slot.
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' Paints all four text buttons in the selection colours. The icon and texts stay as
            ' they were, and a later "R" request is what restores the normal colours.
            Case "S"
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back         ' mode=["S"]
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font         ' mode=["S"]

                History_History_Button.BackColor = dtOption_Color_Index_Select_Back         ' mode=["S"]
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font         ' mode=["S"]

                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back         ' mode=["S"]
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font         ' mode=["S"]

                History_File_Button.BackColor = dtOption_Color_Index_Select_Back         ' mode=["S"]
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font         ' mode=["S"]
            ' Full repaint of texts, fonts, colours and icon from the reloaded record.
            Case "R"                                     ' mode=["R"]
                Call History_Image_SetUP()               ' mode=["R"]
            ' Runs the icon button's click handler, which toggles the slot's check mark and
            ' repaints.
            Case "P"                                     ' mode=["P"]
                History_Index_Image_Button.PerformClick()

            ' Sets the open state and then simulates a left click on the date button, which
            ' launches the record in the same way a user click does.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

            ' Closes and releases the form; the caller must not use this instance after a "T"
            ' request.
            Case "T"
                Me.Close()
                Me.Dispose()

            Case "Q"

        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the buttons' look from pvHistry_Data_Edit and the slot in dtIndex. Called from
    ''' Load, the "R" request and each check toggle, so it must tolerate repeated calls.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim pvWork_Icon_No As Integer

        ' The current fonts are kept before being replaced so they can be released afterwards; the
        ' date button's font also supplies the font family for all four text buttons.
        Dim pvWork_Font_History_Button As Font = History_Date_Button.Font
        Dim pvWork_Font_Data_Button As Font = History_Index_Image_Button.Font
        Dim pvWork_Font_Old_History As Font = History_History_Button.Font
        Dim pvWork_Font_Old_Status As Font = History_Status_Button.Font
        Dim pvWork_Font_Old_File As Font = History_File_Button.Font

        ' Size option for the text buttons, for example 0 gives 9 pt bold, 1 gives 9.5 pt bold and
        ' 2 gives 10 pt bold.
        Select Case dtOption_Select_25

            Case 0
                History_Date_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 9, FontStyle.Bold)

                History_History_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 9, FontStyle.Bold)

                History_Status_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 9, FontStyle.Bold)

                History_File_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 9, FontStyle.Bold)

            Case 1
                History_Date_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 9.5, FontStyle.Bold)

                History_History_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 9.5, FontStyle.Bold)

                History_Status_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 9.5, FontStyle.Bold)

                History_File_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 9.5, FontStyle.Bold)

            Case 2
                History_Date_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 10, FontStyle.Bold)

                History_History_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 10, FontStyle.Bold)

                History_Status_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 10, FontStyle.Bold)

                History_File_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 10, FontStyle.Bold)

            ' An unknown option value, for example 7, is written back to the global as 0, so later
            ' calls and other forms reading dtOption_Select_25 also get the 9 pt size.
            Case Else
                dtOption_Select_25 = 0

                History_Date_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 9, FontStyle.Bold)

                History_History_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 9, FontStyle.Bold)

                History_Status_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 9, FontStyle.Bold)

                History_File_Button.Font = New Font(pvWork_Font_History_Button.FontFamily, 9, FontStyle.Bold)

        End Select

        ' The icon button keeps its own font family at 7.25 pt, unaffected by the size option.
        History_Index_Image_Button.Font = New Font(pvWork_Font_Data_Button.FontFamily, 7.25)

        ' The replaced fonts are released only when they were made here on an earlier call.
        If pvFont_Created Then
            pvWork_Font_History_Button.Dispose()
            pvWork_Font_Old_History.Dispose()
            pvWork_Font_Old_Status.Dispose()
            pvWork_Font_Old_File.Dispose()
            pvWork_Font_Data_Button.Dispose()
        End If
        ' From here on the buttons hold fonts made by this routine, so the next call disposes them
        ' after replacing them.
        pvFont_Created = True

        ' The file button shows the record's Button text as stored, with no formatting.
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' Combined access modes are split over two lines; any other mode text is shown as is.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' Date and time go on separate lines, for example a record accessed at 14:05:09 shows its
        ' yyyy/MM/dd date above "14:05:09".
        History_Date_Button.Text = Format$(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format$(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Only records with status A, D or H are painted; for any other status the texts set above
        ' stay, and the colours, status text and icon stay as they were.
        Select Case pvHistry_Data_Edit.Status

            Case "A", "D", "H"

                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"

                        ' "N" colours by record kind: folder colours for ID "F", shortcut colours
                        ' for "L", file colours otherwise. "S" uses the slot's own palette
                        ' numbers. Any other Color_Mode leaves the colours unchanged.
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

                            ' Colro_B_No and Colro_F_No are 1-based positions in dtColor, so a
                            ' value of 3 picks dtColor(2).
                            Case "S"
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)           ' mode=["S"]
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)           ' mode=["S"]

                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)           ' mode=["S"]
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)           ' mode=["S"]

                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)           ' mode=["S"]
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)           ' mode=["S"]

                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)           ' mode=["S"]
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)           ' mode=["S"]

                        End Select

                    ' Hold and Delete records use fixed status colours whatever the slot's
                    ' Color_Mode is.
                    Case "H"
                        History_Status_Button.Text = "Hold"

                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back             ' Hold Color '
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font              ' Hold Color '

                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back          ' Hold Color '
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font          ' Hold Color '

                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back             ' Hold Color '
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font              ' Hold Color '

                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font              ' Hold Color '

                    Case "D"
                        History_Status_Button.Text = "Delete"

                        History_Date_Button.BackColor = dtOption_Color_Index_Delete_Back             ' Delete Color '
                        History_Date_Button.ForeColor = dtOption_Color_Index_Delete_Font              ' Delete Color '

                        History_History_Button.BackColor = dtOption_Color_Index_Delete_Back          ' Delete Color '
                        History_History_Button.ForeColor = dtOption_Color_Index_Delete_Font          ' Delete Color '

                        History_Status_Button.BackColor = dtOption_Color_Index_Delete_Back             ' Delete Color '
                        History_Status_Button.ForeColor = dtOption_Color_Index_Delete_Font              ' Delete Color '

                        History_File_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Delete_Font              ' Delete Color '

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

                ' Image_Number is a 1-based index shared by the dtIcon_ABC and dtExe_Program_Image
                ' tables; which table is used depends on Image_ID.
                pvWork_Icon_No = dtIndex(pvIndex_Entry - 1).Image_Number                                         ' mode=["R","O","S"]
                ' The icon is chosen by priority: check mark first, then the slot's own Status
                ' (Delete or Hold), then the image kind. The slot's Status is read here, not the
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
                                ' "F" shows the folder icon, "A" an icon from dtIcon_ABC, and "P"
                                ' a program image. Any other value clears the image.
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "F"
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case "A"
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvWork_Icon_No - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvWork_Icon_No - 1)
                                    Case Else
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' All four text buttons share one left-click action, so clicking anywhere on the strip opens
    ''' the same target.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click
        Call History_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Opens the record's target according to its status and ID. On success the path is stored in
    ''' dtHistory_Index_Access_Path. If the start throws, the message geometry and text globals are
    ''' filled before History_Short_Msg_Form shows the warning.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        Select Case pvHistry_Data_Edit.Status

            ' Active and Hold records can both be opened; Delete records only give a warning; any
            ' other status does nothing.
            Case "A", "H"

                Select Case pvHistry_Data_Edit.ID
                    ' Folders are opened by passing the path to Explorer; the quotes keep paths
                    ' with spaces as one argument.
                    Case "F"

                        Try
                            ' dtHistory_Index_Access_Path is updated only after Process.Start
                            ' returns, so a failed start leaves the previous path in place.
                            Call Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The warning is placed relative to this form, for example a form at
                            ' Left 400 puts the message at Left 500 with width 350.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350

                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                        & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    ' Shortcut records are started directly by path, so the shell resolves them
                    ' through its file association.
                    Case "L"

                        Try
                            Call Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350

                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                        & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    ' For file records, the slot's Image_ID decides the opener: "P" runs the
                    ' registered program from the extension table, and anything else hands the
                    ' path to Explorer.
                    Case "D"

                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"

                                ' Ext_Entry is 1-based within dtExtension_Data and is only read on
                                ' this branch.
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)

                                Try
                                    ' The extension record's Path is the executable, and the
                                    ' quoted file path is its single argument.
                                    Call Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350

                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                                & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try

                            Case Else

                                Try
                                    Call Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350

                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                                                & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try

                        End Select

                End Select

            ' A deleted record is never launched; it gets a narrower message of width 300.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300

                dtShort_Mag = "*W ショートカットの実行" & vbCrLf _
                            & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Toggles the slot's check mark between "C" and a single space, then repaints so the check
    ''' icon appears or the normal icon returns.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click

        ' Any value other than "C", including an empty one, is treated as unchecked and becomes
        ' "C".
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"                                                  ' mode=["A","D","H"]
        End If

        Call History_Image_SetUP()

    End Sub

    ''' <summary>
    ''' A right click on the icon opens the shared menu instead of the property dialog; a left click
    ''' is handled by the Click handler.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then Call History_Index_Image_Button_MouseDown_Proc()
    End Sub
    ''' <summary>
    ''' Each of the four text buttons has the same right-click handler: it hands the slot to the
    ''' property form through dtIndex_Property and waits for it to close.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            ' dtIndex_Property must be set before ShowDialog, because the property form reads the
            ' slot from this global.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If
    End Sub
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If
    End Sub
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If
    End Sub
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If
    End Sub


    ''' <summary>
    ''' Asks the menu form to show its index menu; the menu form decides which entry it acts on.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        History_Menu_Form.History_Index_Menu_Request()

    End Sub
End Class
