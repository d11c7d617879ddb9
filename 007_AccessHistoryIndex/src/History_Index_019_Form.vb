''' <summary>
''' Shows one access-history record as a small window with four text buttons (date, access kind,
''' status, file) and an icon button, placed and sized from its entry in the shared dtIndex table.
''' The caller picks the entry and the command through the shared dtIndex_Form_019_Entry and
''' dtIndex_Form_019_Mode values. Load reads them once, and History_Index_019_Control reads them on
''' every call, so they must be set before either runs. Both paths turn the index entry into its
''' dtHistory_Data record, and History_Image_SetUP builds the fonts, texts, colors and icon from
''' that record. Left clicks on the text buttons open the recorded folder, shortcut or file, a click
''' on the icon button toggles the entry's check mark, and right clicks open the property dialog or
''' the shared menu.
''' </summary>
Public Class History_Index_019_Form

    ''' <summary>
    ''' 1-based position of this window's entry in dtIndex; every access subtracts 1, so entry 3
    ''' reads dtIndex(2).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Command letter copied from dtIndex_Form_019_Mode; only History_Index_019_Control dispatches
    ''' on it, Load just stores it.
    ''' </summary>
    Private pvIndex_Mode As Char

    ''' <summary>
    ''' 1-based position in dtHistory_Data, taken from the index entry's History_Entry field.
    ''' </summary>
    Private pvHistry_Data_Entry As Short                        'アクセス履歴データ
    ''' <summary>
    ''' The record that is drawn and launched; it is read again on each Load and Control call, so a
    ''' redraw shows the table as it is at that moment.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' Filled only when a file record whose index entry has image kind "P" is launched; 1-based
    ''' into dtExtension_Data.
    ''' </summary>
    Private pvExtension_Data_Entry As Short                     'データ拡張子登録データ
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data
    ''' <summary>
    ''' Stays False until the first font setup finishes, so the first setup leaves the designer's
    ''' fonts undisposed.
    ''' </summary>
    Private pvFont_SetUP_Done As Boolean                        'フォント作成済み

    ''' <summary>
    ''' Runs once when the window is first shown: reads the parameters, applies the window colors
    ''' and the entry's bounds, draws the record, and then marks the entry open with "O".
    ''' </summary>
    Private Sub History_Index_019_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '処理パラメータの取得・設定
        pvIndex_Entry = dtIndex_Form_019_Entry
        pvIndex_Mode = dtIndex_Form_019_Mode
        '個別表示色の取得と設定
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        '項目位置の設定
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        'タイトル
        Me.Text = "Access_History_Index_019(" & dtProgram_Process_ID & ")"
        'データ登録位置の取得
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' A History_Entry of 0, or one past the end of dtHistory_Data, makes this indexing throw
        ' before anything is drawn.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        'インデックスの表示
        History_Image_SetUP()
        ' The entry is marked open only after drawing has finished.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub

    ''' <summary>
    ''' Command entry point for a window that is already loaded. Bounds and record are reloaded
    ''' before the dispatch, so even commands that don't redraw pick up a moved entry or a changed
    ''' history position.
    ''' </summary>
    Public Sub History_Index_019_Control()
        '処理パラメータの取得・設定
        pvIndex_Entry = dtIndex_Form_019_Entry
        pvIndex_Mode = dtIndex_Form_019_Mode
        '項目位置の設定
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        'データ登録位置の取得
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Select Case pvIndex_Mode
            ' "O" applies the width again and marks the entry open without redrawing.
            Case "O"                                                        'Open
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' "S" paints the four text buttons in the selection colors and leaves the icon alone;
            ' a later "R" restores the normal colors because History_Image_SetUP sets them again.
            Case "S"
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
                Exit Select
            ' "R" redraws from the reloaded record, which also swaps in new fonts.
            Case "R"

                '追加
                History_Image_SetUP()
                Exit Select
            ' "P" goes through the icon button's click handler, so the check mark toggles and the
            ' window redraws exactly as for a user click.
            Case "P"
                History_Index_Image_Button.PerformClick()
            ' "E" marks the entry open and then runs the date button's click, which launches the
            ' record just like a left click; "Q" falls through and does nothing.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            Case "T"
                ' "T" closes and disposes this window, which ends its use for the entry.
                Me.Close()
                Me.Dispose()
            Case "Q"
        End Select
    End Sub

    ''' <summary>
    ''' Draws the current record: it replaces the fonts, sets the texts, and then, only for a known
    ''' status, sets the colors and the icon. Control "R", Load and the icon click all depend on it
    ''' to bring the window in line with dtIndex and the record.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim pvIcon_No As Integer
        'フォント設定

            Dim pvFont As Font = History_Date_Button.Font
            Dim pvNum_Font As Font = History_Index_Image_Button.Font
            ' Snapshot of the fonts in place before this call, including the icon button's, so
            ' that each one can be released after it has been replaced.
            Dim pvOld_Fonts() As Font = {History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font}
        ' The shared option picks the bold size of the four text buttons: 0 gives 9 pt, 1 gives
        ' 9.5 pt and 2 gives 10 pt.
        Select Case dtOption_Select_25
            Case 0
                 History_Date_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                Exit Select
            Case 1
                 History_Date_Button.Font = New Font(pvFont.FontFamily, 9 + 0.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9 + 0.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9 + 0.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9 + 0.5, FontStyle.Bold)
                Exit Select
            Case 2
                History_Date_Button.Font = New Font(pvFont.FontFamily, 9 + 1, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9 + 1, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9 + 1, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9 + 1, FontStyle.Bold)
                Exit Select
            Case Else
                ' Any other value is written back to the shared option as 0 and drawn at 9 pt; for
                ' example, 5 becomes 0.
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                Exit Select
        End Select
            ' The icon button always gets 7.25 pt regular, whatever the option is.
            History_Index_Image_Button.Font = New Font(pvNum_Font.FontFamily, 7.25)
            ' Fonts made by an earlier call are released once replaced; the designer fonts are kept.
            If pvFont_SetUP_Done Then
                For Each pvOld_Font As Font In pvOld_Fonts
                    pvOld_Font.Dispose()
                Next
            End If
            ' From here on, every later setup disposes the fonts it replaces.
            pvFont_SetUP_Done = True

        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' The two combined access kinds are split over two lines so that each part fits the button
        ' width.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbNewLine & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbNewLine & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' Date on the first line and 24-hour time on the second, both from the same Access_Date.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbNewLine & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Status text, colors and icon are set only for "A", "D" or "H"; any other status leaves
        ' the text, colors and image from the last draw in place.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                '表示色
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' Active records are colored by the index entry's Color_Mode. "N" colors
                        ' by record ID: folder for "F", shortcut for "L", file colors for anything
                        ' else. "S" uses the entry's own palette numbers. Any other mode keeps the
                        ' current colors.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                Select Case pvHistry_Data_Edit.ID
                                    Case Is = "F"
                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case Is = "L"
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
                                ' Palette numbers are 1-based, so a Colro_B_No of 4 reads
                                ' dtColor(3); foreground and background are looked up separately.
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
                'アイコンの設定
                pvIcon_No = dtIndex(pvIndex_Entry - 1).Image_Number
                ' The order of priority is check mark, then the entry's status, then its image
                ' kind. The status here comes from the index entry, not from the history record
                ' used above.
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
                                    Case Is = "F"
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case Is = "A"
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvIcon_No - 1).Image
                                    Case Is = "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvIcon_No - 1)
                                    Case Else
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            Case Else
        End Select
    End Sub
    'ボタン関連（左クリック）
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_File_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Launches the record based on its status and ID. On failure it shows a short warning placed
    ''' relative to this window.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            ' Only Active or Hold records are launched. An ID other than "F", "L" or "D" does
            ' nothing.
            Case "A", "H"
                'ディレクトリ登録以降はチェックが入る。（拡張機能）ただし、ディレクトリの実体がない
                Select Case pvHistry_Data_Edit.ID
                    Case Is = "F"
                        Try
                            ' The path is wrapped in double quotes so that a folder path
                            ' containing spaces reaches Explorer as one argument.
                            System.Diagnostics.Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
                            ' The last-accessed path is recorded only after Start returns without
                            ' an exception.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                        Catch ex As Exception
                            ' The warning is placed level with this window's top, 100 pixels to
                            ' its right and 350 wide; these shared values are set before
                            ' History_Short_Msg_Control is called.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case Is = "L"
                        Try
                            ' A shortcut is started from its path alone, with no arguments.
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case Is = "D"
                        ' For file records, the index entry's image kind decides how the file is
                        ' opened.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case Is = "P"                                               'ファイル拡張子プログラムの実行
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry selects the registered program; that program's path is
                                ' the executable, and the quoted file path is its argument.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                ' Any other file record is handed to Explorer with its quoted
                                ' path.
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                End Select

            ' Deleted records are never launched; the warning uses a narrower width of 300.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbNewLine & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select

    End Sub
    ''' <summary>
    ''' Toggles Check between "C" and a single space, then redraws so that the icon switches between
    ''' the check image and the status or kind image.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        History_Image_SetUP()
    End Sub

    'マウスイベントプロシージャ（イメージボタン）
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only the right button opens the shared menu; left clicks reach the Click handler
        ' instead.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The entry is handed to the property dialog through dtIndex_Property. The dialog is
            ' shown modally and disposed after it closes, so the next right click starts from a
            ' fresh dialog.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        ' Same right-click behavior as on the date button.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        ' Same right-click behavior as on the date button.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        ' Same right-click behavior as on the date button.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Asks the shared menu form to show the index menu; nothing about this entry is passed
    ''' directly.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
