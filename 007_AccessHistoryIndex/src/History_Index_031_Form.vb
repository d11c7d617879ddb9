''' <summary>
''' Shows one history entry as a small window of four data buttons (date, access kind, status, file)
''' plus an icon button, placed and sized from the shared index table. The caller chooses the entry
''' and a one-letter request through History_Module_Table.dtIndex_Form_031_Entry and
''' dtIndex_Form_031_Mode, then loads the form or calls History_Index_031_Control. Both paths reread
''' those two globals, so the caller must set them first. History_Image_SetUP turns the history
''' record and index entry into fonts, captions, colors and an icon, and runs again whenever the
''' check flag or the data changes. Left clicks open the recorded path, and right clicks open a
''' property dialog or a menu.
''' </summary>
Public Class History_Index_031_Form
    '
    '   プライベート変数の定義
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter request copied from dtIndex_Form_031_Mode; History_Index_031_Control dispatches
    ''' on it.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based position in dtHistory_Data, taken from the index entry's History_Entry field; the
    ''' record read from that position is kept in pvHistry_Data_Edit and drives the captions, colors
    ''' and open action.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    Private pvHistry_Data_Edit As History_Module_Table.Dummy_History_Data
    ''' <summary>
    ''' 1-based position in dtExtension_Data and the record read from it; both are filled only when
    ''' a file is opened through its registered program.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    Private pvExtension_Data_Edit As History_Module_Table.Dummy_dtExtension_Data
    ''' <summary>
    ''' Starts False and becomes True after the first History_Image_SetUP pass; it decides whether
    ''' the fonts being replaced are disposed.
    ''' </summary>
    Private pvFont_SetUP_Done As Boolean
    '
    '   フォームのロード
    Private Sub History_Index_031_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index entries are 1-based, and every dtIndex access below subtracts 1, so entry 1 is
        ' dtIndex(0).
        pvIndex_Entry = History_Module_Table.dtIndex_Form_031_Entry
        pvIndex_Mode = History_Module_Table.dtIndex_Form_031_Mode
        '
        Me.ForeColor = History_Module_Color.dtOption_Color_Form_Font
        Me.BackColor = History_Module_Color.dtOption_Color_Form_Color
        '
        Me.Top = History_Module_Table.dtIndex(pvIndex_Entry - 1).Top
        Me.Left = History_Module_Table.dtIndex(pvIndex_Entry - 1).Left
        Me.Width = History_Module_Table.dtIndex(pvIndex_Entry - 1).Width
        Me.Height = History_Module_Table.dtIndex(pvIndex_Entry - 1).Height
        '
        Me.Text = "Access_History_Index_031" & "(" & History_Module_Table.dtProgram_Process_ID & ")"
        '
        pvHistry_Data_Entry = History_Module_Table.dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = History_Module_Table.dtHistory_Data(pvHistry_Data_Entry - 1)
        '
        Call History_Image_SetUP()
        '
        History_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub
    '
    Public Sub History_Index_031_Control()
        ' Reads the globals again on every call, so each request acts on whatever entry and letter
        ' the caller set last.
        pvIndex_Entry = History_Module_Table.dtIndex_Form_031_Entry
        pvIndex_Mode = History_Module_Table.dtIndex_Form_031_Mode
        '
        Me.Top = History_Module_Table.dtIndex(pvIndex_Entry - 1).Top
        Me.Left = History_Module_Table.dtIndex(pvIndex_Entry - 1).Left
        Me.Width = History_Module_Table.dtIndex(pvIndex_Entry - 1).Width
        Me.Height = History_Module_Table.dtIndex(pvIndex_Entry - 1).Height
        '
        pvHistry_Data_Entry = History_Module_Table.dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = History_Module_Table.dtHistory_Data(pvHistry_Data_Entry - 1)
        '
        Select Case pvIndex_Mode
            ' "O" only records the open state in the table; captions, colors and icon stay as they
            ' are.
            Case "O"
                Me.Width = History_Module_Table.dtIndex(pvIndex_Entry - 1).Width
                History_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "O"
                Exit Sub
            Case "S"
                ' "S" repaints the four data buttons with the selection colors and leaves the icon
                ' and the texts alone. Only a later History_Image_SetUP (request "R") restores the
                ' status colors.
                History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font
                '
                History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font
                '
                History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font
                '
                History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font
                Exit Sub
            Case "R"
                ' "R" runs the full redraw of fonts, texts, colors and icon.
                Call History_Image_SetUP()
                Exit Sub
            Case "P"
                ' "P" acts like a user click on the icon button, which toggles the entry's check
                ' flag and redraws.
                History_Index_Image_Button.PerformClick()
                Exit Sub
            Case "E"
                ' "E" marks the entry as open and then acts like a user click on the date button,
                ' which runs the same open action as a left click on any data button.
                History_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
                Exit Sub
            Case "T"
                ' "T" closes the form and releases it; the Select ends after this case, so nothing
                ' else runs.
                Me.Close()
                Me.Dispose()
            Case "Q"
                '
        End Select
    End Sub
    '
    Private Sub History_Image_SetUP()
        ' Holds the entry's Image_Number, a 1-based position into the icon tables used for
        ' Image_ID "A" and "P".
        Dim wk_Z_Order As Integer
        '
        Dim wkHistory_Date_Button_Font As System.Drawing.Font
        Dim wkHistory_Index_Image_Button_Font As System.Drawing.Font
        Dim wkHistory_History_Button_Font As System.Drawing.Font
        Dim wkHistory_Status_Button_Font As System.Drawing.Font
        Dim wkHistory_File_Button_Font As System.Drawing.Font
        '
        wkHistory_Date_Button_Font = History_Date_Button.Font
        wkHistory_Index_Image_Button_Font = History_Index_Image_Button.Font
        wkHistory_History_Button_Font = History_History_Button.Font
        wkHistory_Status_Button_Font = History_Status_Button.Font
        wkHistory_File_Button_Font = History_File_Button.Font
        '
        Select Case History_Module_Table.dtOption_Select_25
            Case 0
                ' All four data buttons take the date button's font family, whatever family each
                ' had before.
                History_Date_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 9, System.Drawing.FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 9, System.Drawing.FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 9, System.Drawing.FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 9, System.Drawing.FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 9.5, System.Drawing.FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 10, System.Drawing.FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 10, System.Drawing.FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 10, System.Drawing.FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 10, System.Drawing.FontStyle.Bold)
            Case Else
                ' An out-of-range option is written back to 0 in the shared table. For example, a
                ' stored 7 becomes 0, so this and every later call use the 9-point size.
                History_Module_Table.dtOption_Select_25 = 0
                History_Date_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 9, System.Drawing.FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 9, System.Drawing.FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 9, System.Drawing.FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(wkHistory_Date_Button_Font.FontFamily, 9, System.Drawing.FontStyle.Bold)
        End Select
        ' The icon button keeps its own family at a fixed 7.25 size with the regular style.
        History_Index_Image_Button.Font = New System.Drawing.Font(wkHistory_Index_Image_Button_Font.FontFamily, 7.25)
        ' On the first pass the replaced fonts are the ones the buttons started with, not ones
        ' made here, so they are left alone. From the second pass on, the replaced fonts are the
        ' ones created by the previous call, and disposing them frees their handles.
        If pvFont_SetUP_Done Then
            wkHistory_Date_Button_Font.Dispose()
            wkHistory_History_Button_Font.Dispose()
            wkHistory_Status_Button_Font.Dispose()
            wkHistory_File_Button_Font.Dispose()
            wkHistory_Index_Image_Button_Font.Dispose()
        End If
        pvFont_SetUP_Done = True
        '
        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' The two combined access kinds are split into two lines on the history button; any other
        ' access kind is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' The date button shows the access date on the first line and the time on the second,
        ' using the yyyy/MM/dd and HH:mm:ss patterns.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Only statuses A, D and H get a status text, colors and an icon. For any other status
        ' this block is skipped, and those parts keep whatever the previous pass set.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' For an active record the entry's Color_Mode picks the scheme: "N" uses
                        ' the standard colors by record kind, and "S" uses the entry's own palette
                        ' numbers. With any other value the colors are not changed.
                        Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                ' Record ID "F" gets the folder colors, "L" gets the shortcut
                                ' colors, and every other ID gets the file colors.
                                Select Case pvHistry_Data_Edit.ID
                                    Case "F"
                                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font
                                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font
                                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font
                                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font
                                    Case "L"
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
                            Case "S"
                                ' Palette numbers are 1-based into dtColor. For example,
                                ' Colro_B_No 3 and Colro_F_No 1 give a back color of dtColor(2)
                                ' and a text color of dtColor(0), applied to all four buttons.
                                History_Date_Button.BackColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    Case "H"
                        ' Held records ignore Color_Mode and the record kind; all four buttons
                        ' take the hold colors.
                        History_Status_Button.Text = "Hold"
                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                    Case "D"
                        ' Deleted records also ignore Color_Mode; all four buttons take the delete
                        ' colors.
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
                '
                wk_Z_Order = History_Module_Table.dtIndex(pvIndex_Entry - 1).Image_Number
                '
                Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Check
                    Case "C"
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Check
                        Exit Sub
                End Select
                '
                Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Status
                    Case "D"
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Delete
                        Exit Sub
                    Case "H"
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Hold
                        Exit Sub
                    Case Else
                        '
                        Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "F"
                                History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Folder
                            Case "A"
                                ' For example, Image_Number 4 takes dtIcon_ABC(3).Image here, or
                                ' dtExe_Program_Image(3) in the "P" case.
                                History_Index_Image_Button.BackgroundImage = History_Module_Table.dtIcon_ABC(wk_Z_Order - 1).Image
                            Case "P"
                                History_Index_Image_Button.BackgroundImage = History_Module_Table.dtExe_Program_Image(wk_Z_Order - 1)
                            Case Else
                                History_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select
        End Select
    End Sub
    '
    '   データボタンのクリック
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_File_Button.Click, History_History_Button.Click, History_Date_Button.Click, History_Status_Button.Click
        ' All four data buttons share one click action, so clicking the date, access kind, status
        ' or file button opens the same target.
        Call History_Index_Button_Click_Proc_Menu()
    End Sub
    '
    '       インデックスボタンの押下処理（左クリック）
    Private Sub History_Index_Button_Click_Proc_Menu()
        ' Active and held records are opened according to their ID, deleted records only show a
        ' warning, and any other status does nothing.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            ' Folders open in Explorer. The path is wrapped in double quotes so
                            ' that a path with spaces reaches Explorer as one argument.
                            Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
                            ' The last accessed path is recorded only when Process.Start returns
                            ' without throwing, because this line follows it inside the Try.
                            History_Module_Table.dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' On failure, the short-message position, width and text are placed in
                            ' the shared table first; History_Short_Msg_Control is called after
                            ' them, and the text starts with the "*W" prefix.
                            History_Module_Table.dtShort_Mag_Top = Me.Top
                            History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                            History_Module_Table.dtShort_Msg_Width = 350
                            History_Module_Table.dtShort_Mag = "*W" & " " &
                                                               "ショートカットの実行" & vbCrLf &
                                                               "登録されたフォルダにアクセスできません。"
                            Call History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' Shortcuts ("L") are passed straight to Process.Start, so the shell
                            ' opens them with their own association.
                            Process.Start(pvHistry_Data_Edit.Path)
                            History_Module_Table.dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            History_Module_Table.dtShort_Mag_Top = Me.Top
                            History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                            History_Module_Table.dtShort_Msg_Width = 350
                            History_Module_Table.dtShort_Mag = "*W" & " " &
                                                               "ショートカットの実行" & vbCrLf &
                                                               "登録されたショートカットにアクセスできません。"
                            Call History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"
                        ' For a file record, an entry whose Image_ID is "P" is opened by the
                        ' program registered in the extension table; any other file is handed to
                        ' Explorer.
                        Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Ext_Entry is 1-based like the other table positions. For
                                ' example, Ext_Entry 2 selects dtExtension_Data(1), whose Path is
                                ' the program that is started.
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = History_Module_Table.dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The program's path is the executable, and the quoted file
                                    ' path is its only argument.
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    History_Module_Table.dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    History_Module_Table.dtShort_Mag_Top = Me.Top
                                    History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                                    History_Module_Table.dtShort_Msg_Width = 350
                                    History_Module_Table.dtShort_Mag = "*W" & " " &
                                                                       "ショートカットの実行" & vbCrLf &
                                                                       "登録されたファイルにアクセスできません。"
                                    Call History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
                                    History_Module_Table.dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    History_Module_Table.dtShort_Mag_Top = Me.Top
                                    History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                                    History_Module_Table.dtShort_Msg_Width = 350
                                    History_Module_Table.dtShort_Mag = "*W" & " " &
                                                                       "ショートカットの実行" & vbCrLf &
                                                                       "登録されたファイルにアクセスできません。"
                                    Call History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            Case "D"
                ' A deleted record is not opened. Only the warning is shown, using a 300 width
                ' instead of the 350 used for access failures.
                History_Module_Table.dtShort_Mag_Top = Me.Top
                History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                History_Module_Table.dtShort_Msg_Width = 300
                History_Module_Table.dtShort_Mag = "*W" & " " &
                                                   "ショートカットの実行" & vbCrLf &
                                                   "削除されたショートカットです。"
                Call History_Short_Msg_Form.History_Short_Msg_Control()
        End Select
    End Sub
    '
    '   内容非表示ボタンのクリック
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        ' Toggles the entry's check flag between "C" and a single space in the shared table. The
        ' redraw that follows then shows the check icon or brings back the status or type icon.
        If History_Module_Table.dtIndex(pvIndex_Entry - 1).Check = "C" Then
            History_Module_Table.dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            History_Module_Table.dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        '
        Call History_Image_SetUP()
    End Sub
    '
    '   内容非表示ボタンのマウスダウン
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only the right button acts here. A left click on this button reaches the Click handler
        ' above instead.
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Right
                Call History_Index_Image_Button_MouseDown_Proc()
        End Select
    End Sub
    '
    '   データボタンのマウスダウン処理
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Right
                ' The whole index entry is copied into dtIndex_Property before the dialog opens,
                ' so the property form works on that shared slot rather than on this form's
                ' fields.
                History_Module_Table.dtIndex_Property = History_Module_Table.dtIndex(pvIndex_Entry - 1)
                ' The dialog is modal, so Dispose runs only after the user closes it.
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select
    End Sub
    '
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Right
                ' Same right-click property dialog as on the date button.
                History_Module_Table.dtIndex_Property = History_Module_Table.dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select
    End Sub
    '
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Right
                ' Same right-click property dialog as on the date button.
                History_Module_Table.dtIndex_Property = History_Module_Table.dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select
    End Sub
    '
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Right
                ' Same right-click property dialog as on the date button.
                History_Module_Table.dtIndex_Property = History_Module_Table.dtIndex(pvIndex_Entry - 1)
                History_Index_Property_Form.ShowDialog()
                History_Index_Property_Form.Dispose()
        End Select
    End Sub
    '
    '   内容非表示ボタン右クリック処理
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        ' A right click on the icon button hands off to History_Menu_Form's index menu request;
        ' this form passes no entry number with the call.
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
