''' <summary>
''' Shows one access-history record as a row of four data buttons (date, access kind, status, file)
''' and an icon button, sized and placed from an entry in the shared dtIndex table. Both the Load
''' handler and History_Index_028_Control read the entry number and mode from dtIndex_Form_028_Entry
''' and dtIndex_Form_028_Mode, so a caller must set those two values before showing the form or
''' calling the control method. History_Image_SetUP builds the texts, fonts, colours and icon from
''' the matching dtHistory_Data record and the index entry. Left clicks on the data buttons open the
''' recorded path, left clicks on the icon toggle the entry's Check mark, and right clicks open the
''' property dialog or the menu. The form writes back to the index entry's Mode and Check fields.
''' </summary>
Public Class History_Index_028_Form

    'pvIndexes
    Dim pvIndex_Entry As Integer
    Dim pvIndex_Mode As Char

    'pvHistory_Datas
    Dim pvHistry_Data_Entry As Short
    Dim pvHistry_Data_Edit As Dummy_History_Data

    'pvExtension_Data
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data


#Region "イベント"
#Region "History_Index_028_Form(Form)"
    'Form Load
    Private Sub History_Index_028_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        'Form初期設定
        pvIndex_Entry = dtIndex_Form_028_Entry
        ' Entry numbers are 1-based, so every dtIndex, dtHistory_Data and dtColor lookup below
        ' subtracts 1; entry 1 reads element 0, and an entry of 0 would index -1.
        pvIndex_Mode = dtIndex_Form_028_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        ' Position and size come from the index entry, so each form instance takes its own slot on
        ' screen.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The caption carries dtProgram_Process_ID, so windows of different program instances show
        ' different titles.
        Me.Text = "Access_History_Index_028(" & dtProgram_Process_ID & ")"

        'History_Data
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        'Form Image 設定
        History_Image_SetUP()

        'MODE Up
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub

    ''' <summary>
    ''' Public entry point for commands sent to an already loaded form. It rereads the entry and
    ''' mode from the shared globals on every call, repositions the form, reloads the history
    ''' record, then acts on the mode character. Modes without a Case, and "Q", do nothing beyond
    ''' that refresh of position and record.
    ''' </summary>
    Public Sub History_Index_028_Control()

        'Form初期設定
        pvIndex_Entry = dtIndex_Form_028_Entry
        pvIndex_Mode = dtIndex_Form_028_Mode


        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        'History_Data
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' The record is reloaded before the mode switch, so "R", "P" and "E" below all work on the
        ' current dtHistory_Data contents rather than on what was read at load time.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' pvIndex_Mode is a Char compared with one-character string literals; each Case is a
        ' single command letter.
        Select Case pvIndex_Mode

            'ＭＯＤＥ Override
            Case "O"

                'Form Size　設定
                Me.Width = dtIndex(pvIndex_Entry - 1).Width

                dtIndex(pvIndex_Entry - 1).Mode = "O"
            Case "S"

                ' "S" only recolours the four data buttons with the selection colours; texts and
                ' the icon stay as they were. A later "R" or any History_Image_SetUP call repaints
                ' them with status colours, which clears the selection look.
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"
                'Form Image 設定
                History_Image_SetUP()

            Case "P"
                ' Simulates a click on the icon button, so History_Index_Image_Button_Click runs
                ' and toggles the entry's Check mark, then redraws.
                History_Index_Image_Button.PerformClick()

            Case "E"
                ' Mode is set to "O" before the simulated click, so the entry is already marked
                ' when the click opens the path through History_Index_Button_Click_Proc_Menu.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

            Case "T"
                ' Close is followed by Dispose, so the form object cannot be shown again after a
                ' "T" command.
                Me.Close()
                Me.Dispose()

            Case "Q"

        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the whole appearance from pvHistry_Data_Edit and the index entry. The four data
    ''' buttons get a bold font whose family is taken from the date button's current font; only the
    ''' size changes with the option.
    ''' </summary>
    Private Sub History_Image_SetUP()

        'フォントの取得
        Dim pfntHistoryData As Font = History_Date_Button.Font
        Dim pfntHistoryImageButton As Font = History_Index_Image_Button.Font

        'フォントサイズの設定
        Select Case dtOption_Select_25
            Case 0
                '　小
                History_Date_Button.Font = New Font(pfntHistoryData.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pfntHistoryData.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pfntHistoryData.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pfntHistoryData.FontFamily, 9, FontStyle.Bold)
            Case 1
                '　中
                History_Date_Button.Font = New Font(pfntHistoryData.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pfntHistoryData.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pfntHistoryData.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pfntHistoryData.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                '　大
                History_Date_Button.Font = New Font(pfntHistoryData.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pfntHistoryData.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pfntHistoryData.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pfntHistoryData.FontFamily, 10, FontStyle.Bold)

            Case Else
                dtOption_Select_25 = 0
                '　小
                History_Date_Button.Font = New Font(pfntHistoryData.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pfntHistoryData.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pfntHistoryData.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pfntHistoryData.FontFamily, 9, FontStyle.Bold)
        End Select

        ' The icon button keeps its own font family and gets 7.25 pt with no style argument, so it
        ' is never bold.
        History_Index_Image_Button.Font = New Font(pfntHistoryImageButton.FontFamily, 7.25)

        'データ（ファイル）
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' Two combined access kinds are split over two lines with CR LF, so "<Created+Changed>"
        ' shows as "<Created>" above "<Changed>"; every other value is shown as stored.
        Select Case pvHistry_Data_Edit.Access_Mode

            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & Chr(13) & Chr(10) & "<Changed>"

            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & Chr(13) & Chr(10) & "<Changed>"

            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode

        End Select

        ' The access timestamp is split over two lines: the date as yyyy/MM/dd on the first, the
        ' time as 24-hour HH:mm:ss on the second.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & Chr(13) & Chr(10) & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")


        ' Only statuses "A", "D" and "H" get a status text, colours and an icon. Any other status
        ' leaves the status text, colours and icon as they were before this call.
        Select Case pvHistry_Data_Edit.Status

            Case "A", "D", "H"

                Select Case pvHistry_Data_Edit.Status

                    Case "A"

                        History_Status_Button.Text = "Active"

                        ' Colour mode "N" uses the program-wide palettes chosen by the record ID,
                        ' and "S" uses colours chosen for this entry. Any other colour mode leaves
                        ' the colours of an Active record unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"

                                ' ID "F" gets the folder colours, "L" the shortcut colours, and
                                ' every other ID the file colours.
                                Select Case pvHistry_Data_Edit.ID
                                    Case "F"
                                        'Data Button
                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font

                                    Case "L"
                                        'Data Button
                                        History_Date_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Date_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_History_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_History_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_Status_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Status_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_File_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_File_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                                    Case Else
                                        'Data Button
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

                                'Data Button
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                        End Select

                    Case "H"

                        History_Status_Button.Text = "Hold"

                        'Data Button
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

                        'Data Button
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

                        'Data Button
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font

                End Select

                'Control Image 設定
                Dim pintImage As Integer = dtIndex(pvIndex_Entry - 1).Image_Number
                ' Icons are chosen in priority order: a Check of "C" wins over everything, then
                ' the index entry's own Status "D" or "H", then Image_ID. This Status is the index
                ' entry's field, not the history record's Status tested above.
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
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pintImage - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pintImage - 1)
                                    Case Else
                                        ' An unknown Image_ID clears the icon instead of keeping
                                        ' the previous one.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select

                End Select


            Case Else

        End Select


    End Sub

    ''' <summary>
    ''' All four data buttons share one handler, so a click anywhere on the row has the same effect.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_Date_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Opens what the record points at. Records with status "A" or "H" are opened according to
    ''' their ID, status "D" only shows a warning, and other statuses do nothing. On each successful
    ''' start the path is stored in dtHistory_Index_Access_Path. That assignment comes after
    ''' Process.Start, so a failed start leaves the previous path in place.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        Select Case pvHistry_Data_Edit.Status

            Case "A", "H"

                Select Case pvHistry_Data_Edit.ID

                    Case "F"
                        Try
                            ' ID "F" hands the path to Explorer, which opens the folder.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)  'ファイルを開く
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' On failure the short message is positioned from this form (same top,
                            ' 100 pixels to the right, 350 wide). All four shared values must be
                            ' set before History_Short_Msg_Control is called.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたフォルダにアクセスできません。"
                            'ショートメッセージ
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' ID "L" starts the path itself, so the shell opens it with whatever
                            ' is associated with it.
                            Process.Start(pvHistry_Data_Edit.Path)  'ファイルを開く
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたショートカットにアクセスできません。"
                            'ショートメッセージ
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"

                        ' For ID "D" the choice depends on the index entry's Image_ID. "P" starts
                        ' the program from the record's extension entry, and anything else falls
                        ' back to Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Ext_Entry is a 1-based pointer into dtExtension_Data, so entry 2
                                ' reads dtExtension_Data(1).
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' Chr(34) wraps the file path in double quotes, so a path such
                                    ' as C:\My Files\a.txt reaches the program as one argument
                                    ' instead of being split at the space.
                                    Process.Start(pvExtension_Data_Edit.Path, Chr(34) & pvHistry_Data_Edit.Path & Chr(34))  'ファイルを開く
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
                                    'ショートメッセージ
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)  'ファイルを開く
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "登録されたファイルにアクセスできません。"
                                    'ショートメッセージ
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select

                    Case Else

                End Select

            ' Deleted records are never opened; the warning is 300 wide instead of 350.
            Case "D"

                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & "削除されたショートカットです。"
                'ショートメッセージ
                History_Short_Msg_Form.History_Short_Msg_Control()

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Toggles the entry's Check between "C" and a single space, then redraws so the check icon
    ''' appears or disappears at once.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        History_Image_SetUP()
    End Sub

    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only the right button acts here; a left press is left to the Click handler, which
        ' toggles the check.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Select Case 0 always matches Case 0, so the block runs on every right press.
            Select Case 0
                Case 0
                    'ボタンが右クリックされた場合の処理
                    History_Index_Image_Button_MouseDown_Proc()
            End Select
        End If
    End Sub

#End Region
#Region "History_Index_028_Form_Property"
    ''' <summary>
    ''' A right press on the date button opens the property dialog for this entry. The file, history
    ''' and status buttons below do exactly the same.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case 0
                Case 0
                    ' The entry is handed over through the shared dtIndex_Property, assigned
                    ' before the modal dialog opens. Dispose runs only after ShowDialog returns,
                    ' when the user has closed the dialog.
                    dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                    History_Index_Property_Form.ShowDialog()
                    History_Index_Property_Form.Dispose()
            End Select
        End If
    End Sub

    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case 0
                Case 0
                    dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                    History_Index_Property_Form.ShowDialog()
                    History_Index_Property_Form.Dispose()
            End Select
        End If
    End Sub
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case 0
                Case 0
                    dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                    History_Index_Property_Form.ShowDialog()
                    History_Index_Property_Form.Dispose()
            End Select
        End If
    End Sub

    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Select Case 0
                Case 0
                    dtIndex_Property = dtIndex(pvIndex_Entry - 1)
                    History_Index_Property_Form.ShowDialog()
                    History_Index_Property_Form.Dispose()
            End Select
        End If
    End Sub

#End Region
#Region "History_Index_028_Form_Menu"
    ''' <summary>
    ''' A right click on the icon button leads here, and the request goes to History_Menu_Form. This
    ''' form passes no entry number with it.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        History_Menu_Form.History_Index_Menu_Request()

    End Sub
#End Region

#End Region

End Class
