''' <summary>
''' Shows one history index entry as a small form: four text buttons give the access date, the
''' access kind, the record status and the button label, and an image button gives an icon or check
''' mark. Which entry to show, and what to do, come from the shared dtIndex_Form_037_Entry and
''' dtIndex_Form_037_Mode values, which the caller sets before the form loads or before it calls
''' History_Index_037_Control. Both paths read the 1-based entry, restore the saved geometry, look
''' up the linked record in dtHistory_Data, and then redraw or act on it. A left click on a text
''' button opens the recorded folder, shortcut or file, and a click on the image button toggles the
''' entry's check mark. A right click opens either the property dialog or the index menu.
''' </summary>
Public Class History_Index_037_Form

    ''' <summary>
    ''' 1-based number of this form's slot in dtIndex; every access subtracts one, so a value of 0
    ''' fails.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Single-letter command read from dtIndex_Form_037_Mode; History_Index_037_Control dispatches
    ''' on it.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' 1-based number of the history record, taken from the index entry's History_Entry, used to
    ''' index dtHistory_Data.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    Dim pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' Set only when a "D" record with a "P" image is opened, to find the program that opens the
    ''' file.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' Reads the entry number and mode from the shared values, so the caller must set them before
    ''' showing the form.
    ''' </summary>
    Private Sub History_Index_037_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        pvIndex_Entry = dtIndex_Form_037_Entry
        pvIndex_Mode = dtIndex_Form_037_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        'フォームの表示位置とサイズを復元する
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        ' The stored geometry lets each index form come back where it was last placed.
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The process ID in the title tells apart windows of separate running instances.
        Me.Text = "Access_History_Index_037(" & dtProgram_Process_ID & ")"
        ' The record must be looked up before History_Image_SetUP runs, because the drawing reads
        ' pvHistry_Data_Edit.
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        History_Image_SetUP()
        ' Marks the slot as open; mode "O" is also the "being created" state that the control path
        ' keeps.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub

    ''' <summary>
    ''' Lets other code command an existing form: set dtIndex_Form_037_Entry and
    ''' dtIndex_Form_037_Mode first, then call this. Geometry and the record are reloaded on every
    ''' call, so a changed History_Entry takes effect here.
    ''' </summary>
    Public Sub History_Index_037_Control()

        '親フォーム管理内容の退避
        pvIndex_Entry = dtIndex_Form_037_Entry
        ' The mode is copied here too, so a later change to the shared value does not affect this
        ' call.
        pvIndex_Mode = dtIndex_Form_037_Mode

        'フォームの表示位置とサイズを復元する
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' Modes without a Case, such as "Q", fall through and do nothing beyond the reload above.
        Select Case pvIndex_Mode


                '「O」作成中
            Case "O"
                ' Reapplies only the width, which the lines above already set, and keeps the slot
                ' marked open.
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

                '「S」設定
            Case "S"
                ' Only colours change here, and the text is left as it is. A later "R" or a check
                ' toggle redraws through History_Image_SetUP and replaces these selection colours.
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

                '「R」再表示
            Case "R"
                ' Redraws text, colours and icon from the current record and index entry.
                History_Image_SetUP()

                '「P」ページ・クリック・レコード
            Case "P"
                ' Runs the image button's click handler, which toggles the check mark and redraws.
                History_Index_Image_Button.PerformClick()

                '「E」レコード・クリック
            Case "E"
                ' The slot is marked open before the simulated click, which opens the recorded
                ' target as a left click would.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

                '「T」終了
            Case "T"
                ' The form is disposed after closing, so it must be created again before it can be
                ' shown.
                Me.Close()
                Me.Dispose()

                '「Q」前処理 

            Case "Q"


        End Select

    End Sub

    ''' <summary>
    ''' Draws the whole entry. It sets the fonts, the texts, the colours chosen by status and colour
    ''' mode, and then the icon chosen by check, status and image kind. It is called on load, on
    ''' mode "R" and after each check toggle.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim pvImage_No As Integer
        Dim pvDate_Button_Font As Font = History_Date_Button.Font
        Dim pvFile_Button_Font As Font = History_Index_Image_Button.Font

        ' The option picks a bold size for the four text buttons: 0 gives 9 pt, 1 gives 9.5 pt and
        ' 2 gives 10 pt. Each button uses the date button's font family.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(pvDate_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvDate_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvDate_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvDate_Button_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(pvDate_Button_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvDate_Button_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvDate_Button_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvDate_Button_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(pvDate_Button_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pvDate_Button_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvDate_Button_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pvDate_Button_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' An out-of-range option, for example 5, is written back as 0, so the shared
                ' setting is corrected as well as the display.
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvDate_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvDate_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvDate_Button_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvDate_Button_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button uses a smaller regular font and keeps its own font family.
        History_Index_Image_Button.Font = New Font(pvFile_Button_Font.FontFamily, 7.25)

        'アイコン名と日付の表示
        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' Combined access kinds are split over two lines, so "<Created+Changed>" shows "<Created>"
        ' above "<Changed>"; any other value is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else

                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' Date on the first line and 24-hour time on the second; for example, 9:05:07 pm on 3
        ' March 2024 shows as 2024/03/03 and 21:05:07.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Only statuses "A", "D" and "H" are handled. For any other status the status text, the
        ' colours and the icon keep whatever they held before.
        Select Case pvHistry_Data_Edit.Status

            Case "A", "D", "H"

                '記録の状態表示
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        '記録の状態がアクティブの時
                        History_Status_Button.Text = "Active"

                        ' For an active record, colour mode "N" colours by item kind and "S" uses
                        ' the entry's own palette numbers. With any other colour mode the previous
                        ' colours stay.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                ' The kind decides the colour: "F" gets the folder colours and "L"
                                ' gets the shortcut colours. Every other kind, including files,
                                ' gets the file colours.
                                Select Case pvHistry_Data_Edit.ID
                                    Case "F"
                                        'フォルダの時
                                        '日付ボタンの色設定
                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        '履歴ボタンの色設定
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        '記録の状態ボタンの色設定
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        'ファイル名ボタンの色設定
                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "L"
                                        'ショートカットの時
                                        '日付ボタンの色設定
                                        History_Date_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Date_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        '履歴ボタンの色設定
                                        History_History_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_History_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        '記録の状態ボタンの色設定
                                        History_Status_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Status_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        'ファイル名ボタンの色設定
                                        History_File_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_File_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        'ファイルの時
                                        '日付ボタンの色設定
                                        History_Date_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_File_Font
                                        '履歴ボタンの色設定
                                        History_History_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_File_Font
                                        '記録の状態ボタンの色設定
                                        History_Status_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_File_Font
                                        'ファイル名ボタンの色設定
                                        History_File_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_File_Font
                                End Select
                            ' Palette numbers are 1-based into dtColor; a Colro_B_No of 3 selects
                            ' dtColor(2) as the background.
                            Case "S"
                                '日付ボタンの色設定
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                '履歴ボタンの色設定
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                '記録の状態ボタンの色設定
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                'ファイル名ボタンの色設定
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select

                    ' Held and deleted records get fixed colours for all four buttons whatever the
                    ' colour mode.
                    Case "H"
                        History_Status_Button.Text = "Hold"

                        '日付ボタンの色設定
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '履歴ボタンの色設定
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '記録の状態ボタンの色設定
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        'ファイル名ボタンの色設定
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case "D"
                        History_Status_Button.Text = "Delete"
                        '日付ボタンの色設定
                        History_Date_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        '履歴ボタンの色設定
                        History_History_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        '記録の状態ボタンの色設定
                        History_Status_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        'ファイル名ボタンの色設定
                        History_File_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Delete_Font
                    Case Else
                        History_Status_Button.Text = "------"
                        '日付ボタンの色設定
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '履歴ボタンの色設定
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '記録の状態ボタンの色設定
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        'ファイル名ボタンの色設定
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                End Select

                ' The image number is 1-based and is used only for the "A" and "P" image kinds
                ' below.
                pvImage_No = dtIndex(pvIndex_Entry - 1).Image_Number
                ' A check mark takes priority over every other icon, so the icon shows the check
                ' state first.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case "C"
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                    Case Else
                        ' This tests the index entry's Status, which is kept apart from the
                        ' history record's Status tested above.
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case "D"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                            Case "H"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                            Case Else
                                ' "F" shows the stock folder icon, "A" shows an icon from the
                                ' dtIcon_ABC table and "P" shows a cached program image. Any other
                                ' kind clears the background image.
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "F"
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case "A"
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_No - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvImage_No - 1)
                                    Case Else
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' All four text buttons share one click handler, so a click on any of them opens the same
    ''' target.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles _
        History_History_Button.Click,
        History_Date_Button.Click,
        History_Status_Button.Click,
        History_File_Button.Click

        History_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Opens what the record points to, based on its status and kind. A successful start records
    ''' the path in dtHistory_Index_Access_Path. A failed start shows a short warning next to the
    ''' form instead of raising an error.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        ' Active and held records can be opened, and deleted records only give a warning. Any
        ' other status, and any kind other than "F", "L" or "D", does nothing.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                '記録の状態がアクティブ、保留の時

                Select Case pvHistry_Data_Edit.ID

                    Case "F"
                        Try
                            ' Folders open in Explorer with the stored path as its argument.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                        Catch ex As Exception

                            ' The warning appears at the form's top edge and 100 pixels to the
                            ' right of its left edge. The shared values are set before
                            ' History_Short_Msg_Control is called, and that call reads them.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                              "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try
                    Case "L"
                        Try
                            ' A shortcut path is started directly, so the shell resolves and runs
                            ' it.
                            Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                          "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try
                    Case "D"

                        ' For "D" items, a "P" image kind means the file opens with its registered
                        ' program. Any other image kind hands the path to Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is 1-based into dtExtension_Data, and that entry
                                ' supplies the program path.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try

                                    ' The file path is wrapped in double quotes, so a path with
                                    ' spaces reaches the program as one argument.
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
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
                                    Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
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
            ' Deleted records are never opened and only show a notice, which uses a narrower
            ' 300-pixel box.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                              "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()

        End Select
    End Sub

    ''' <summary>
    ''' Toggles the index entry between "C" and a single space, and then redraws so that the icon
    ''' follows the new state.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click

        ' Any value other than "C", including an empty one, counts as unchecked and becomes "C".
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"

        End If

        History_Image_SetUP()

    End Sub

    ''' <summary>
    ''' Only the right button acts here; a left press is left to the Click handler, which toggles
    ''' the check mark.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Exit Select

            Case Windows.Forms.MouseButtons.Right
                ' A right press on the icon opens the index menu instead of the property dialog.
                History_Index_Image_Button_MouseDown_Proc()
        End Select

    End Sub

    ''' <summary>
    ''' A right press on any of the four text buttons opens the property dialog for this entry, and
    ''' the three handlers below do the same.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Exit Select

            Case Windows.Forms.MouseButtons.Right
                ' The entry is handed over through the shared dtIndex_Property before the dialog
                ' opens.
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                ' The dialog is modal, so the form waits until it closes and then disposes it, and
                ' the next right click shows a fresh instance.
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()

        End Select

    End Sub

    ''' <summary>
    ''' Same as the date button: a right press opens the property dialog for this entry.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Exit Select

            Case Windows.Forms.MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()

        End Select

    End Sub
    ''' <summary>
    ''' Same as the date button: a right press opens the property dialog for this entry.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Exit Select

            Case Windows.Forms.MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()

        End Select

    End Sub

    ''' <summary>
    ''' Same as the date button: a right press opens the property dialog for this entry.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Exit Select

            Case Windows.Forms.MouseButtons.Right
                dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()

        End Select
    End Sub

    ''' <summary>
    ''' Sends the index menu request to History_Menu_Form, and that form handles the rest.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        History_Menu_Form.History_Index_Menu_Request()

    End Sub

End Class
