''' <summary>
''' Shows one history entry as a row of buttons (an icon, date, access kind, status and item name),
''' placing and filling itself from the shared dtIndex and dtHistory_Data tables at the position
''' held in dtIndex_Form_021_Entry. Load and History_Index_021_Control both re-read that position
''' and the one-letter mode from the dtIndex_Form_021 globals, so callers set those before showing
''' the form or calling the control routine. History_Image_SetUP turns the current record into
''' fonts, texts, colours and the icon. Clicks then open the item, toggle its check mark, or open
''' the property dialog or menu. Failures while opening are reported through the shared
''' short-message globals and History_Short_Msg_Form.
''' </summary>
Public Class History_Index_021_Form
    ''' <summary>
    ''' 1-based position of this row in dtIndex; every lookup subtracts one, so entry 3 reads
    ''' dtIndex(2).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Request letter taken from dtIndex_Form_021_Mode; History_Index_021_Control branches on it.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based position of the shown record in dtHistory_Data, read from the index entry's
    ''' History_Entry.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' Record picked from dtHistory_Data for this row; every text, colour and open action reads
    ''' from it, and it is picked again on each load or control call.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' 1-based extension position from the record's Ext_Entry, used only when opening an item with
    ''' ID "D" whose image kind is "P".
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data
    ''' <summary>
    ''' False until History_Image_SetUP has replaced the button fonts once; only after that are the
    ''' replaced fonts ones this form created, so only then does it dispose them.
    ''' </summary>
    Dim pvFont_Owned As Boolean

    ''' <summary>
    ''' Reads the shared entry and mode, copies the geometry stored on the index entry, picks the
    ''' history record, builds the display and finally marks the entry open with mode "O".
    ''' </summary>
    Private Sub History_Index_021_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'INIT MODE
        pvIndex_Entry = dtIndex_Form_021_Entry
        pvIndex_Mode = dtIndex_Form_021_Mode

        'FORMのカラー設定
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Position and size come from the index entry, so each row form appears where its entry
        ' says.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The window title carries dtProgram_Process_ID in brackets.
        Me.Text = "Access_History_Index_021" & "(" & dtProgram_Process_ID & ")"

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' The record must be chosen before History_Image_SetUP runs, because that routine reads it
        ' for every text and colour.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        '--------------------------------------------------------------------

        History_Image_SetUP()

        ' Set only after setup, so the entry is marked open once the row has been filled.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub
    ''' <summary>
    ''' Entry point other forms call to drive an already loaded row. It re-reads entry and mode from
    ''' the globals, re-applies geometry and picks the record again, then acts on the mode letter;
    ''' "Q" and unknown letters do nothing beyond that refresh.
    ''' </summary>
    Sub History_Index_021_Control()
        pvIndex_Entry = dtIndex_Form_021_Entry
        pvIndex_Mode = dtIndex_Form_021_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)


        Select Case pvIndex_Mode
            ' "O" keeps the row as it is and marks the entry open again.
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' "S" paints the four text buttons with the selection colours while the icon button
            ' keeps its look; a later "R" refresh repaints them for the statuses and colour modes
            ' it handles.
            Case "S"

                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' "R" rebuilds fonts, texts, colours and icon from the record just picked.
            Case "R"
                History_Image_SetUP()

            ' "P" goes through the icon button's Click handler, which toggles the check mark and
            ' redraws.
            Case "P"
                History_Index_Image_Button.PerformClick()

            ' "E" marks the entry open first, then runs the date button's Click, which opens the
            ' item exactly as a left click would.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

            ' "T" closes and then disposes the form, so this instance can't be driven again
            ' afterwards.
            Case "T"
                Me.Close()
                MyBase.Dispose()

            ' "Q" has no action of its own here.
            Case "Q" 'Close Key


        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the whole display from pvHistry_Data_Edit and the index entry. It runs at load, on
    ''' mode "R" and after each check toggle, so it has to give the same result when repeated.
    ''' </summary>
    Private Sub History_Image_SetUP()
        'ポインターの色を設定を更新する時
        Dim pvImage_Number As Integer

        ' The current fonts are captured before any are replaced, so the loop below can dispose
        ' exactly the ones being swapped out.
        Dim pvFont1 As System.Drawing.Font = History_Date_Button.Font
        Dim pvFont2 As System.Drawing.Font = History_Index_Image_Button.Font
        ' Holds all five buttons' fonts, including the icon button's.
        Dim pvOld_Fonts() As System.Drawing.Font = {pvFont1, pvFont2, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font}
        'Select_25の値によるフォントサイズの設定

        Select Case dtOption_Select_25
            ' dtOption_Select_25 sets the bold size of the four text buttons: 0 gives 9 pt, 1
            ' gives 9.5 pt and 2 gives 10 pt, all in the date button's original font family.
            Case 0
                History_Date_Button.Font = New Font(pvFont1.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont1.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont1.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont1.FontFamily, 9, FontStyle.Bold)
                Exit Select
            Case 1
                History_Date_Button.Font = New Font(pvFont1.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont1.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont1.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont1.FontFamily, 9.5, FontStyle.Bold)
                Exit Select
            Case 2
                History_Date_Button.Font = New Font(pvFont1.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont1.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont1.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont1.FontFamily, 10, FontStyle.Bold)
                Exit Select
            ' Any other value, for example 5, is written back as 0 and shown at 9 pt, so the
            ' stored option is also corrected for later calls.
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvFont1.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont1.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont1.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont1.FontFamily, 9, FontStyle.Bold)
                Exit Select
        End Select

        ' The icon button gets a plain 7.25 pt font in its own family, independent of the size
        ' option.
        History_Index_Image_Button.Font = New Font(pvFont2.FontFamily, 7.25)
        ' On the first call the captured fonts come from the designer layout and are left alone.
        ' On later calls they are the fonts made by the previous call, and they are disposed once
        ' replaced, so repeated refreshes don't pile up font objects.
        If pvFont_Owned Then
            For Each pvOld_Font As System.Drawing.Font In pvOld_Fonts
                pvOld_Font.Dispose()
            Next
        End If
        pvFont_Owned = True

        ' The file button shows the record's Button text unchanged.
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' Combined access kinds are split into two bracketed lines; any other value is shown as
        ' stored.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<" & "Created" & ">" & Chr(13) & Chr(10) & "<" & "Changed" & ">"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<" & "Renamed" & ">" & Chr(13) & Chr(10) & "<" & "Changed" & ">"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' Puts the date on the first line and the 24-hour time on the second, both taken from
        ' Access_Date.
        History_Date_Button.Text = _
            Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & _
            Chr(13) & Chr(10) & _
            Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Status text, colours and icon change only for statuses "A", "D" and "H"; for any other
        ' status they keep whatever the previous call or the designer left.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        'カラーモードを確認する
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            ' In colour mode "N" the colour set follows the record's ID: "F" uses
                            ' folder colours, "L" shortcut colours, and anything else file
                            ' colours.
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
                            ' In colour mode "S" the entry carries its own 1-based colour numbers
                            ' into dtColor, so Colro_B_No 4 reads dtColor(3); any other colour
                            ' mode leaves the colours unchanged.
                            Case "S"
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    ' Hold and Delete use fixed colour sets whatever the colour mode or ID.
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

                '--------------------------------------------------------------------------------------
                pvImage_Number = dtIndex(pvIndex_Entry - 1).Image_Number

                ' Icon precedence: a check mark wins, then the index entry's own "D" or "H"
                ' status, then its Image_ID. This uses dtIndex's Status, not the history record's.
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
                                ' Kinds "A" and "P" use the entry's 1-based Image_Number, so
                                ' Image_Number 2 reads dtIcon_ABC(1) or dtExe_Program_Image(1);
                                ' any other kind clears the icon.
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

    ''' <summary>
    ''' All four text buttons share one left-click action, which opens the item.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Opens the record's Path according to its ID. Status "A" or "H" launches it, "D" only shows a
    ''' warning, and any other status does nothing. dtHistory_Index_Access_Path is set only when
    ''' Start raises no exception, because a failure jumps straight to Catch.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()


        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    ' Folders open in Explorer with the path as its argument. The Using block only
                    ' releases the returned Process object; the started program keeps running, and
                    ' a Nothing result is simply skipped by Using.
                    Case "F"
                        'Using Process class
                        Try
                            ' 指定されたフォルダ（あるいはファイル）をエクスプローラーで開く
                            Using pvProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            End Using
                            'Shortcut or File name 
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                        Catch ex As Exception

                            'Short Msg
                            dtShort_Mag_Top = Me.Top
                            ' The message appears at this form's top, 100 pixels right of its left
                            ' edge. The position, width and text globals must be set before
                            ' History_Short_Msg_Control reads them.
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try

                    ' Shortcuts are started from their path alone, with no separate program named.
                    Case "L"
                        Try
                            Using pvProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            End Using

                            'Shortcut or File name 
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                        Catch ex As Exception

                            'Short Msg
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try

                    ' Items with image kind "P" open through the program recorded in
                    ' dtExtension_Data at the record's 1-based Ext_Entry; any other kind opens in
                    ' Explorer.
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)

                                ' The quotes around the path keep a path that contains spaces as
                                ' one argument.
                                Try
                                    ' The program path is the executable, and the item path is
                                    ' passed quoted as its argument string.
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path,
                                                                     Chr(34) & pvHistry_Data_Edit.Path & Chr(34))
                                    'Shortcut or File name
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                                Catch ex As Exception

                                    'Short Msg
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                        "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()

                                End Try

                            Case Else
                                Try
                                    ' 指定されたフォルダ（あるいはファイル）をエクスプローラーで開く
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    'Shortcut or File name
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                                Catch ex As Exception

                                    'Short Msg
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                                        "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()

                                End Try
                        End Select
                End Select
            ' Deleted records are never launched; a narrower 300-pixel warning is shown instead.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) &
                    "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()

        End Select

    End Sub
    ''' <summary>
    ''' A left click toggles the entry's Check between "C" and a space, then redraws, so the icon
    ''' switches between the check icon and the status or kind icon.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        History_Image_SetUP()
    End Sub

    ''' <summary>
    ''' A right click on the icon asks History_Menu_Form for its index menu; left clicks go to the
    ''' Click handler instead.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub
    ''' <summary>
    ''' A right click on a text button hands this entry to dtIndex_Property and shows the property
    ''' dialog modally. Disposing the default instance afterwards means the next right click builds
    ''' a fresh dialog; the other three text buttons repeat this.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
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
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
