''' <summary>
''' Shows one entry of the shared dtIndex table as a small form whose position and size come from
''' that entry. The form has four text buttons (date, access mode, status, file label) and an image
''' button. Load and History_Index_030_Control both read the entry number and mode from the globals
''' dtIndex_Form_030_Entry and dtIndex_Form_030_Mode, so a caller sets those before showing the form
''' or calling the control method. History_Image_SetUP paints texts, fonts, colours and the icon
''' from the linked dtHistory_Data record and the index entry, and runs again after a redraw request
''' or a check toggle. Clicking a text button opens the recorded path through Process.Start and
''' reports failures through History_Short_Msg_Form, while right clicks open the property dialog or
''' the menu form.
''' </summary>
Public Class History_Index_030_Form
    ''' <summary>
    ''' One-based position in dtIndex, so every access subtracts 1, e.g. entry 4 reads dtIndex(3).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter copied from dtIndex_Form_030_Mode; only History_Index_030_Control branches on
    ''' it.
    ''' </summary>
    Private pvIndex_Mode As Char

    ''' <summary>
    ''' One-based position in dtHistory_Data, taken from the index entry's History_Entry field.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record at that position; it supplies the button texts, status, ID and path that the
    ''' click handler opens.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' One-based position in dtExtension_Data taken from the history record's Ext_Entry; set only
    ''' when a file record with image ID "P" is clicked.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is the program launched to open the file.
    ''' </summary>
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' The order matters here: the entry number must be read first because geometry, the history
    ''' lookup and History_Image_SetUP all index through it, and pvHistry_Data_Edit must be set
    ''' before History_Image_SetUP reads it.
    ''' </summary>
    Private Sub History_Index_030_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        pvIndex_Entry = dtIndex_Form_030_Entry
        pvIndex_Mode = dtIndex_Form_030_Mode

        ' dtcolor.vb　＞＞　dtColor[]の設定
        ForeColor = dtOption_Color_Form_Font
        ' Form colours come from the global option settings, so a change there shows only when the
        ' form is loaded again.
        BackColor = dtOption_Color_Form_Color


        'dtIndexの位置を設定
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        ' The title carries the process ID, so windows from separate running instances can be told
        ' apart.
        Text = "Access_History_Index_030(" & dtProgram_Process_ID & ")"


        ' History_Entry is one-based as well, e.g. 5 selects dtHistory_Data(4).
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        '---------------------------------------------------------------------------------------------------
        ' 基本属性　イメージデータの設定
        History_Image_SetUP()
        '---------------------------------------------------------------------------------------------------

        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub

    ''' <summary>
    ''' Public entry point for re-targeting an already open form. Because it re-reads both globals
    ''' on every call, one instance can be moved to another entry or switched to another state
    ''' without being reloaded.
    ''' </summary>
    Public Sub History_Index_030_Control()

        '----------------------------------------------------------------------------------------------------------------

        pvIndex_Entry = dtIndex_Form_030_Entry
        ' Geometry and the history record are refreshed before the mode is handled, so every
        ' branch below works on the current entry.
        pvIndex_Mode = dtIndex_Form_030_Mode

        'dtIndexの位置を設定
        Top = dtIndex(pvIndex_Entry - 1).Top
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        '----------------------------------------------------------------------------------------------------------------

        Select Case pvIndex_Mode

            ' "O" reapplies the width and marks the entry open, matching what Load does.
            Case "O"

                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' "S" recolours only the four text buttons with the selection colours. These stay
            ' until History_Image_SetUP repaints them, e.g. through mode "R" or an image click.
            Case "S"

                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' "R" reruns the whole setup, which picks up a changed font-size option, colours or
            ' history data.
            Case "R"
                'フォントの再設定
                History_Image_SetUP()


            ' "P" fires the image button's Click handler, so it toggles the check mark exactly as
            ' a user click would.
            Case "P"

                History_Index_Image_Button.PerformClick()

            ' "E" marks the entry open, then fires the date button's Click, which runs the same
            ' path-opening logic as a user click.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

            ' "T" closes and disposes the form, so later calls need a new instance.
            Case "T"

                Close()
                Dispose()
            ' "Q" and any unlisted mode leave the form as positioned above, with no further
            ' change.
            Case "Q"

        End Select

    End Sub

    ''' <summary>
    ''' Paints fonts, texts, colours and the icon from pvHistry_Data_Edit and the index entry, so
    ''' both must be set before it runs.
    ''' </summary>
    Private Sub History_Image_SetUP()
        '============================================================================================================================================================
        '「その他」－＞「基本属性」アイコンとラベルのフォントデータ を設定する
        Dim LF_DATE_Font As Font
        Dim LF_Index_Image_Font As Font
        Dim LI_Font_Select As Integer
        Dim LI_Image_Number As Integer

        'フォント再設定
        LF_DATE_Font = History_Date_Button.Font
        LF_Index_Image_Font = History_Index_Image_Button.Font

        ' イメージフォントの設定の再設定
        LI_Font_Select = dtOption_Select_25
        Select Case LI_Font_Select
            Case 0
                History_Date_Button.Font = New Font(LF_DATE_Font.FontFamily, 9.0, FontStyle.Bold)
                History_History_Button.Font = New Font(LF_DATE_Font.FontFamily, 9.0, FontStyle.Bold)
                History_Status_Button.Font = New Font(LF_DATE_Font.FontFamily, 9.0, FontStyle.Bold)
                History_File_Button.Font = New Font(LF_DATE_Font.FontFamily, 9.0, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(LF_DATE_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(LF_DATE_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(LF_DATE_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(LF_DATE_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(LF_DATE_Font.FontFamily, 10.0, FontStyle.Bold)
                History_History_Button.Font = New Font(LF_DATE_Font.FontFamily, 10.0, FontStyle.Bold)
                History_Status_Button.Font = New Font(LF_DATE_Font.FontFamily, 10.0, FontStyle.Bold)
                History_File_Button.Font = New Font(LF_DATE_Font.FontFamily, 10.0, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(LF_DATE_Font.FontFamily, 9.0, FontStyle.Bold)
                History_History_Button.Font = New Font(LF_DATE_Font.FontFamily, 9.0, FontStyle.Bold)
                History_Status_Button.Font = New Font(LF_DATE_Font.FontFamily, 9.0, FontStyle.Bold)
                History_File_Button.Font = New Font(LF_DATE_Font.FontFamily, 9.0, FontStyle.Bold)
        End Select


        '2個目
        History_Index_Image_Button.Font = New Font(LF_Index_Image_Font.FontFamily, 7.25)
        '2個目の設定
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' Combined access modes are split over two lines, e.g. "<Created+Changed>" becomes
        ' "<Created>" above "<Changed>". Any other string is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' Date on the first line and 24-hour time on the second, both from the same Access_Date.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Only status "A", "D" or "H" gets a status text, colours and icon here. For any other
        ' status, the previous text, colours and icon stay as they were.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' For Active records, colour depends on the entry's Color_Mode. "N" uses
                        ' option colours chosen by record ID, "S" uses the entry's own palette
                        ' numbers, and any other mode keeps the current colours.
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

                                ' Colro_B_No and Colro_F_No are one-based palette positions, e.g.
                                ' 3 reads dtColor(2).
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

                    ' Hold records use the hold colour pair regardless of Color_Mode.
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

                    ' Delete records use the delete colour pair regardless of Color_Mode.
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
                '-------------------------------
                'イメージアイコン
                '-------------------------------
                LI_Image_Number = dtIndex(pvIndex_Entry - 1).Image_Number
                ' Icon priority: a check mark "C" wins, then the index entry's own Status ("D" or
                ' "H"), then its Image_ID. This status is the one on dtIndex, not on the history
                ' record.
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

                                ' "F" uses the folder icon. "A" and "P" pick from dtIcon_ABC or
                                ' dtExe_Program_Image by the one-based Image_Number, and any other
                                ' ID clears the image.
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "F"

                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case "A"
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(LI_Image_Number - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(LI_Image_Number - 1)
                                    Case Else
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            Case Else
        End Select
    End Sub

    '============================================================================================================================================================
    '           202102 ADD
    'dtIndexのイベント
    '============================================================================================================================================================
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click
        ' All four text buttons share this handler, so clicking any of them opens the entry.
        History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Opens the recorded path according to status and ID, or shows a short message.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        ' Active and Hold records can both be opened. Deleted records only show a warning, and any
        ' other status does nothing.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                ' ID "F" opens the folder in Explorer, "L" passes the path straight to
                ' Process.Start, and "D" opens a file.
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            ' The shared dtHistory_Index_Access_Path is written only after
                            ' Process.Start returns, so a failed launch leaves the previous value
                            ' in place.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' On failure, the message form is placed at this form's top, 100
                            ' pixels right of its left edge and 350 wide, through the shared
                            ' dtShort_* globals it reads.
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    Case "L"
                        Try
                            ' No arguments are given here; the stored path itself is what
                            ' Process.Start runs.
                            Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' For files, image ID "P" opens the file with the program recorded in the
                        ' extension table, and every other image ID hands the path to Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"

                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is one-based, e.g. 2 reads dtExtension_Data(1).
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)

                                Try
                                    ' The file path is wrapped in double quotes so that a path
                                    ' containing spaces reaches the program as one argument.
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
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
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try

                        End Select
                End Select
            Case "D"
                dtShort_Mag_Top = Top
                dtShort_Msg_Left = Left + 100
                ' The deleted-entry message uses a narrower 300-pixel box than the 350 used for
                ' launch failures.
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select
    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a single space, then repaints. With "C" the check icon shows;
    ''' otherwise the icon falls back to the status or image rule.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        '選択処理 2021 08

        If CStr(dtIndex(pvIndex_Entry - 1).Check) = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        History_Image_SetUP()
    End Sub

    ''' <summary>
    ''' Only the right button is handled here; a left click reaches the Click handler instead.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                History_Index_Image_Button_MouseDown_Proc()
        End Select
    End Sub

    ''' <summary>
    ''' A right click copies this entry into dtIndex_Property for the property form, shows it
    ''' modally, and disposes it once it returns.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select
    End Sub


    ''' <summary>
    ''' Same property dialog as the date button, started from the file button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select
    End Sub


    ''' <summary>
    ''' Same property dialog, started from the access-mode button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select
    End Sub


    ''' <summary>
    ''' Same property dialog, started from the status button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' The menu form does the work; this form only forwards the request.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
