''' <summary>
''' Shows one history record as a row of four data buttons (date, access kind, status, record button
''' text) plus an image button, placed and sized from the dtIndex slot named by
''' dtIndex_Form_016_Entry. Both Load and History_Index_016_Control read that slot number and
''' dtIndex_Form_016_Mode from shared variables, so the caller must set both before showing the form
''' or calling the control method. Each then takes the slot's History_Entry, fetches the record from
''' dtHistory_Data and leaves drawing to History_Image_SetUP, which sets fonts, texts, colors and
''' the icon. Left-clicking a data button launches the record's path, right-clicks open the property
''' form or the menu, and clicking the image toggles the slot's Check flag and redraws.
''' </summary>
Public Class History_Index_016_Form
    ''' <summary>
    ''' One-based slot number into dtIndex; every use subtracts one, so entry 1 reads dtIndex(0).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter copied from dtIndex_Form_016_Mode; History_Index_016_Control dispatches on it.
    ''' </summary>
    Private pvIndex_Mode As Char

    ''' <summary>
    ''' One-based record number into dtHistory_Data, taken from the slot's History_Entry.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' Record for pvHistry_Data_Entry, reassigned on each Load and Control call; drawing and
    ''' launching read it.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' One-based entry into dtExtension_Data, set only when a file whose slot Image_ID is "P" is
    ''' launched.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' False until History_Image_SetUP has run once; it tells whether the current button fonts were
    ''' made here and may be disposed.
    ''' </summary>
    Private pvFont_Created As Boolean

    ''' <summary>
    ''' Copies the slot's geometry and form colors, binds the history record, draws the buttons,
    ''' then marks the slot open with Mode "O".
    ''' </summary>
    Private Sub History_Index_016_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '   *=========================*
        '   |   Frame initial Setup   |
        '   *=========================*
        pvIndex_Entry = dtIndex_Form_016_Entry
        pvIndex_Mode = dtIndex_Form_016_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' The slot stores the form's last position and size; with entry 3 all four values come
        ' from dtIndex(2).
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Access_History_Index_016(" & dtProgram_Process_ID & ")"

        '   *=================================*
        '   |   Initial Index History Access  |
        '   *=================================*
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' Record lookup is also one-based: a History_Entry of 5 reads dtHistory_Data(4).
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        '   *=================================*
        '   |   Initial Index Image Setup     |
        '   *=================================*
        Call History_Image_SetUP()

        '   Open complete !!
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub
    ''' <summary>
    ''' Reapplies geometry and rebinds the record like Load, but not form colors or title, then acts
    ''' on the mode letter; each handled case exits at once.
    ''' </summary>
    Public Sub History_Index_016_Control()
        '   *=========================*
        '   |   Frame initial Setup   |
        '   *=========================*
        pvIndex_Entry = dtIndex_Form_016_Entry
        pvIndex_Mode = dtIndex_Form_016_Mode

        ' Geometry is reread on every call so the form follows changes made to its slot elsewhere.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        '   *=================================*
        '   |   Initial Index History Access  |
        '   *=================================*
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Letters not listed here, like "Q", change nothing beyond the geometry and record
        ' rebinding above.
        Select Case pvIndex_Mode
            Case "O"        '  Open 
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Exit Sub
            Case "S"        '  Select
                ' Selection colors stay until History_Image_SetUP runs again, for instance through
                ' mode "R" or a click on the image.
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
                Exit Sub
            Case "R"        '  Refresh
                Call History_Image_SetUP()
                Exit Sub
            Case "P"        '  Image_Push
                ' Goes through the image button's Click handler, so it toggles the slot's Check
                ' flag and redraws.
                History_Index_Image_Button.PerformClick()
                Exit Sub
            Case "E"        '  Excute / Explorer
                ' The slot is marked open before the launch, the same state Load leaves it in.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
                Exit Sub
            Case "T"        '  Terminate
                ' Dispose follows Close so the form's resources are released here, not left to a
                ' later collection.
                Me.Close()
                Me.Dispose()
                Exit Sub
            Case "Q"        '  Terminate no Save
                Exit Sub
        End Select

    End Sub
    ''' <summary>
    ''' Sets fonts, button texts, status colors and the image icon from the bound record and its
    ''' dtIndex slot; callers must bind pvHistry_Data_Edit first.
    ''' </summary>
    Private Sub History_Image_SetUP()

        ' One-based image number from the slot, used only for Image_ID "A" and "P".
        Dim iWk_B_No As Integer
        Dim fWk_Font1 As Font
        Dim fWk_Font2 As Font

        fWk_Font1 = History_Date_Button.Font
        fWk_Font2 = History_Index_Image_Button.Font
        ' Old fonts are captured before replacement so they can be disposed after the new ones are
        ' in place.
        Dim fWk_Old_Fonts As Font() = {History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font}

        ' Option value picks the data-button size: 0 gives 9.0, 1 gives 9.5 and 2 gives 10.0 point
        ' bold; any other value, say 7, is written back as 0 and gets 9.0.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(fWk_Font1.FontFamily, 9.0, FontStyle.Bold)
                History_History_Button.Font = New Font(fWk_Font1.FontFamily, 9.0, FontStyle.Bold)
                History_Status_Button.Font = New Font(fWk_Font1.FontFamily, 9.0, FontStyle.Bold)
                History_File_Button.Font = New Font(fWk_Font1.FontFamily, 9.0, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(fWk_Font1.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(fWk_Font1.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(fWk_Font1.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(fWk_Font1.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(fWk_Font1.FontFamily, 10.0, FontStyle.Bold)
                History_History_Button.Font = New Font(fWk_Font1.FontFamily, 10.0, FontStyle.Bold)
                History_Status_Button.Font = New Font(fWk_Font1.FontFamily, 10.0, FontStyle.Bold)
                History_File_Button.Font = New Font(fWk_Font1.FontFamily, 10.0, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(fWk_Font1.FontFamily, 9.0, FontStyle.Bold)
                History_History_Button.Font = New Font(fWk_Font1.FontFamily, 9.0, FontStyle.Bold)
                History_Status_Button.Font = New Font(fWk_Font1.FontFamily, 9.0, FontStyle.Bold)
                History_File_Button.Font = New Font(fWk_Font1.FontFamily, 9.0, FontStyle.Bold)
        End Select

        ' The image button keeps its own family at a fixed 7.25 point, unaffected by the option.
        History_Index_Image_Button.Font = New Font(fWk_Font2.FontFamily, 7.25)

        ' Fonts made by an earlier call are released once replaced. The designer fonts are kept.
        If pvFont_Created Then
            ' fWk_Font1 and fWk_Font2 are among these, but the new fonts were already built from
            ' their families before this loop.
            For Each fWk_Old_Font As Font In fWk_Old_Fonts
                fWk_Old_Font.Dispose()
            Next
        End If
        ' Set only after the swap, so the first call never disposes designer fonts and each later
        ' call frees the fonts the previous call made.
        pvFont_Created = True

        ' Record's Button value goes straight onto the File button as its caption.
        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' Combined access kinds are split over two lines; every other value is shown as stored.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' Date above time, as yyyy/MM/dd then HH:mm:ss, on two lines of the Date button.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Only statuses "A", "D" and "H" go on; any other leaves fonts and texts updated but
        ' status text, colors and icon as they were.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
            Case Else
                Exit Sub
        End Select

        '   Set Status Button Color 
        Select Case pvHistry_Data_Edit.Status
            ' Active records are colored by the slot's Color_Mode; a mode other than "N" or "S"
            ' leaves colors untouched.
            Case "A"
                History_Status_Button.Text = "Active"
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case "N"
                        ' Record ID picks the palette: "F" folder colors, "L" shortcut colors, any
                        ' other ID file colors.
                        Select Case pvHistry_Data_Edit.ID
                            Case "F"        '   Index is Folder
                                History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font
                            Case "L"                              '   Shortcut
                                History_Date_Button.BackColor = dtOption_Color_Shcat_Button
                                History_Date_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                History_History_Button.BackColor = dtOption_Color_Shcat_Button
                                History_History_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                History_Status_Button.BackColor = dtOption_Color_Shcat_Button
                                History_Status_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                History_File_Button.BackColor = dtOption_Color_Shcat_Button
                                History_File_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                            Case Else                             '   Index is File
                                History_Date_Button.BackColor = dtOption_Color_Index_File_Back
                                History_Date_Button.ForeColor = dtOption_Color_Index_File_Font
                                History_History_Button.BackColor = dtOption_Color_Index_File_Back
                                History_History_Button.ForeColor = dtOption_Color_Index_File_Font
                                History_Status_Button.BackColor = dtOption_Color_Index_File_Back
                                History_Status_Button.ForeColor = dtOption_Color_Index_File_Font
                                History_File_Button.BackColor = dtOption_Color_Index_File_Back
                                History_File_Button.ForeColor = dtOption_Color_Index_File_Font
                        End Select
                    Case "S"       '   Color Select
                        ' Slot color numbers are one-based into dtColor; Colro_B_No 4 reads
                        ' dtColor(3) for the back color, and Colro_F_No works the same for the
                        ' font.
                        History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                        History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                        History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                        History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                        History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                End Select
            ' Hold records use the hold palette whatever the slot's Color_Mode.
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

            ' Deleted records use the delete palette whatever the slot's Color_Mode.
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

        ' Read once here for both the "A" and "P" image lookups below.
        iWk_B_No = dtIndex(pvIndex_Entry - 1).Image_Number

        ' Icon priority is the slot's Check mark first, then the slot's own Status "D" or "H", and
        ' only then its Image_ID; it reads dtIndex's Status, not the record's.
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                '   *=============================*
                '   |   CHECK IS Check Uproad    |
                '   *=============================*
                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
            Case Else
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"        '   Image is Delete Mark
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                    Case "H"        '   Image is Hold Mark
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "F"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                            Case "A"
                                ' Image number 2 reads dtIcon_ABC(1).
                                History_Index_Image_Button.BackgroundImage = dtIcon_ABC(iWk_B_No - 1).Image
                            Case "P"
                                ' Same one-based image number indexes dtExe_Program_Image.
                                History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(iWk_B_No - 1)
                            Case Else
                                ' Clears any icon left from an earlier drawing when the slot has
                                ' no recognised Image_ID.
                                History_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' All four data buttons share this handler, so a left click on any of them launches the
    ''' record.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_File_Button.Click, History_Status_Button.Click, History_History_Button.Click, History_Date_Button.Click
        Call History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Launches the record's path by its ID; a failed start shows a warning through
    ''' History_Short_Msg_Form instead of raising.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        ' "A" and "H" records may launch, "D" records jump to the deleted-shortcut warning, and
        ' any other status returns silently.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
            Case "D"
                '   Cannt Access Index are Deleted
                GoTo Exit_Sub
            Case Else
                '   History is not data
                Exit Sub
        End Select

        ' IDs other than "F", "L" and "D" fall through with no launch and no message.
        Select Case pvHistry_Data_Edit.ID
            Case "F"       '   Index is Folder
                Try
                    ' Path is wrapped in double quotes so Explorer gets a folder path containing
                    ' spaces as one argument.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """") 'フォルダを開く
                    ' Access path is recorded only after Process.Start returns without an
                    ' exception.
                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                Catch ex As Exception
                    ' Message box sits at the form's top, 100 pixels right of its left edge, 350
                    ' wide.
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                    History_Short_Msg_Form.History_Short_Msg_Control()
                End Try
            Case "L"                              '   Shortcut
                '   *===================================*
                '   |   Index is Shortcut, Access File  |
                '   *===================================*
                Try
                    ' Starts the path itself rather than passing it to Explorer.
                    System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)           'ファイルに関連付けられたアプリケーションで開く
                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                Catch ex As Exception
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                    History_Short_Msg_Form.History_Short_Msg_Control()
                End Try
            Case "D"                              '   Index is File
                '   *========================================*
                '   |   Index is FILE, Encustion or Explorer |
                '   *========================================*
                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                    ' Program-type slots open the file with the program stored for the record's
                    ' extension entry; Ext_Entry is one-based, so 2 reads dtExtension_Data(1).
                    Case "P"
                        '   Index Program Encustion on Explore
                        pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                        pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                        Try
                            ' Program path is the executable and the quoted file path its single
                            ' argument.
                            System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    ' Any other Image_ID hands the quoted file path to Explorer.
                    Case Else
                        Try
                            System.Diagnostics.Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")         'ファイルに関連付けられたアプリケーションで開く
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
        ' Keeps every normal path from falling into the deleted-record message below.
        Exit Sub
' Reached only by the GoTo for status "D"; this message is 300 wide, not 350.
Exit_Sub:
        dtShort_Mag_Top = Me.Top
        dtShort_Msg_Left = Me.Left + 100
        dtShort_Msg_Width = 300
        dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
        History_Short_Msg_Form.History_Short_Msg_Control()
    End Sub
    ''' <summary>
    ''' Toggles the slot's Check flag between "C" and a single space and redraws, so the check icon
    ''' shows or gives way to the status or type icon.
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
    ''' Only the right button opens the menu; a left click is handled by the Click event.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub
    ''' <summary>
    ''' Copies the slot into dtIndex_Property before showing the property form modally, then
    ''' disposes it so the next request gets a fresh default instance.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same right-click path to the property form as the Date button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same right-click path to the property form as the Date button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same right-click path to the property form as the Date button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Hands the right-click on the image to History_Menu_Form's index menu.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
