' Shows one row of an access-history index as a form with four text buttons (date, event, status,
' file) and an image button, all filled from one dtHistory_Data record. The record is reached
' through the dtIndex slot that dtIndex_Form_042_Entry names. Load and History_Index_042_Control
' both read the slot number and mode from shared globals, take the slot's position and size, and
' fetch the record. History_Image_SetUP then sets fonts, texts, colors and the icon. A left click
' on a text button opens the recorded folder, shortcut or file, a click on the image button
' toggles the slot's check mark, and right clicks open the property dialog or the menu form. Every
' stored number is 1-based, so each lookup subtracts one.
Option Explicit On
Public Class History_Index_042_Form

    ''' <summary>
    ''' Slot number into dtIndex, 1-based: entry 1 reads dtIndex(0). It is refreshed from
    ''' dtIndex_Form_042_Entry on Load and on every History_Index_042_Control call.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode letter taken from dtIndex_Form_042_Mode; History_Index_042_Control branches on it, and
    ''' Load only stores it.
    ''' </summary>
    Dim pvIndex_Mode As Char

    ''' <summary>
    ''' 1-based number of the history record, read from the slot's History_Entry field.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' Record this row displays; every text, color and click action in the form reads from it, so
    ''' it is re-fetched whenever the slot is re-read.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' 1-based number into dtExtension_Data, set only when a record with ID "D" is clicked and the
    ''' slot's Image_ID is "P".
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is used as the program that opens the clicked file.
    ''' </summary>
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

    '   ***** 起動時処理 *****
    Private Sub History_Index_042_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        '   ***** 画面PGMの原点 *****
        pvIndex_Entry = dtIndex_Form_042_Entry
        pvIndex_Mode = dtIndex_Form_042_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Position and size come from the slot, so the slot must already hold valid values before
        ' the form is shown; a slot number of 0 would index -1 and throw.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The window title carries dtProgram_Process_ID.
        Me.Text = "Access_History_Index_042(" & dtProgram_Process_ID & ")"

        '   ***** 操作対象の指定 *****

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' History_Entry must be at least 1, or this lookup goes out of range before anything is
        ' drawn.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        '   ***** 初期画面の作成 *****
        Call History_Image_SetUP()

        ' The slot is marked "O" only after the first drawing has finished; the "O" and "E"
        ' branches of History_Index_042_Control leave the same mark.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub
    '   ******** 再表示処理 ***********
    Sub History_Index_042_Control()
        '   ***** 画面PGMの原点 *****
        pvIndex_Entry = dtIndex_Form_042_Entry
        ' Entry and mode are re-read on each call, so the caller must set dtIndex_Form_042_Entry
        ' and dtIndex_Form_042_Mode before calling. The same form can then be pointed at a
        ' different slot.
        pvIndex_Mode = dtIndex_Form_042_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        '   ***** 操作対象の指定 *****

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' The record is re-fetched before the mode branch, so a slot whose History_Entry has
        ' changed shows and opens the new record.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' ********** 画面の表示機能 **********

        Select Case pvIndex_Mode
            ' Mode "O" reapplies the width and keeps the slot at "O". Texts, colors and icon stay
            ' as the last History_Image_SetUP left them.
            Case "O"
                '   ***** Moniterの幅が変わった時の処理 ******
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' Selection colors go on the four text buttons only. The normal colors come back only
            ' when History_Image_SetUP runs again, for example through mode "R" or an image-button
            ' click.
            Case "S"    ' カーソルアップ/ダウン
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back     '   背景色
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font     '   前景色（文字色）
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back     '   背景色
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font     '   前景色（文字色）
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back     '   背景色
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font     '   前景色（文字色）
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back     '   背景色
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font     '   前景色（文字色）
            ' "R" rebuilds fonts, texts, colors and icon from the current slot and record.
            Case "R"    '   *** Resize control ***
                Call History_Image_SetUP()
            Case "P"    ' カット＆ペースト（イメージカーソル表示用）
                ' PerformClick runs History_Index_Image_Button_Click, which flips the slot's Check
                ' flag and redraws.
                History_Index_Image_Button.PerformClick()   '   エンターキーの代行処理
            Case "E"    '   ***** 年月日・時分秒 表示トグル *****
                ' The slot is set back to "O" before the simulated click. The date button's click
                ' goes to History_Index_Button_Click_Proc_Menu, which opens the record's target
                ' according to status and ID.
                dtIndex(pvIndex_Entry - 1).Mode = "O"

                History_Date_Button.PerformClick()   '   エンターキーの代行処理
            Case "T"
                ' After Close and Dispose this instance cannot be shown again, so a later request
                ' needs a new form.
                Me.Close()      '   このフォームをクローズする
                Me.Dispose()    '     〃
            ' "Q" and any letter not listed fall through without changing the form.
            Case "Q"
                '   ◆ 何もしない ◆
        End Select
    End Sub

    '   ******** Histolyイメージの設定 ***********
    Private Sub History_Image_SetUP()

        Dim FontBase As Font
        Dim FontIndexBase As Font
        Dim wInt_Index As Integer

        '   ***** オプション設定の取得 *****
        FontBase = History_Date_Button.Font         ' Option_History_Line_Fontの代わり
        FontIndexBase = History_Index_Image_Button.Font
        ' dtOption_Select_25 picks the text-button size, always bold: 0 gives 9 pt, 1 gives 9.5 pt
        ' and 2 gives 10 pt. Any other value, for example 5, is treated as 0.
        Select Case dtOption_Select_25
            Case 0
                Me.History_Date_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 9.0!, FontStyle.Bold)
                Me.History_History_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 9.0!, FontStyle.Bold)
                Me.History_Status_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 9.0!, FontStyle.Bold)
                Me.History_File_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 9.0!, FontStyle.Bold)
            Case 1
                Me.History_Date_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 9.5!, FontStyle.Bold)
                Me.History_History_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 9.5!, FontStyle.Bold)
                Me.History_Status_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 9.5!, FontStyle.Bold)
                Me.History_File_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 9.5!, FontStyle.Bold)
            Case 2
                Me.History_Date_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 10.0!, FontStyle.Bold)
                Me.History_History_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 10.0!, FontStyle.Bold)
                Me.History_Status_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 10.0!, FontStyle.Bold)
                Me.History_File_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 10.0!, FontStyle.Bold)
            Case Else
                ' The shared option itself is reset to 0, so later readers of dtOption_Select_25
                ' also see a valid value.
                dtOption_Select_25 = 0
                Me.History_Date_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 9.0!, FontStyle.Bold)
                Me.History_History_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 9.0!, FontStyle.Bold)
                Me.History_Status_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 9.0!, FontStyle.Bold)
                Me.History_File_Button.Font = New System.Drawing.Font(FontBase.FontFamily, 9.0!, FontStyle.Bold)
        End Select
        ' The image button always uses 7.25 pt regular, whatever the option is.
        Me.History_Index_Image_Button.Font = New System.Drawing.Font(FontIndexBase.FontFamily, 7.25!)

        '   ******** ヒストリーファイル・フォルダ名の設定 ********
        History_File_Button.Text = pvHistry_Data_Edit.Button
        '   ******** ヒストリーイベントの設定 ********
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        '   ******** 年月日時分秒の設定 **********
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        '   ******** ステータスの設定 **********
        '   ******** 行の色の設定 ***********


        Select Case pvHistry_Data_Edit.Status

            '   **************** ステータス：の設定 ******************
            Case "A", "D", "H"    '    1:Active (1) 2:Hold  3:Delete
                '   **************** ステータス：の設定 ******************
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        '    1:Active (1) 2:Hold  3:Delete
                        '   *********** Indexフォームのヘッダーと行の色を採取 **********
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
                                ' ID "F" gets folder colors, "L" gets shortcut colors, and every
                                ' other ID gets file colors.
                                Select Case pvHistry_Data_Edit.ID
                                    Case "F"
                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back '   背景色
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font '   前景色（文字色）
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back '   背景色
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font '   前景色（文字色）
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back '   背景色
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font '   前景色（文字色）
                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back ' 背景色
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font ' 前景色（文字色）
                                    Case "L"
                                        History_Date_Button.BackColor = dtOption_Color_Shcat_Button '   背景色
                                        History_Date_Button.ForeColor = dtOption_Color_Shcat_Button_Font '   前景色（文字色）
                                        History_History_Button.BackColor = dtOption_Color_Shcat_Button '   背景色
                                        History_History_Button.ForeColor = dtOption_Color_Shcat_Button_Font '   前景色（文字色）
                                        History_Status_Button.BackColor = dtOption_Color_Shcat_Button '   背景色
                                        History_Status_Button.ForeColor = dtOption_Color_Shcat_Button_Font '   前景色（文字色）
                                        History_File_Button.BackColor = dtOption_Color_Shcat_Button '   背景色
                                        History_File_Button.ForeColor = dtOption_Color_Shcat_Button_Font '   前景色（文字色）
                                    Case Else
                                        History_Date_Button.BackColor = dtOption_Color_Index_File_Back '   背景色
                                        History_Date_Button.ForeColor = dtOption_Color_Index_File_Font '   前景色（文字色）
                                        History_History_Button.BackColor = dtOption_Color_Index_File_Back '   背景色
                                        History_History_Button.ForeColor = dtOption_Color_Index_File_Font '   前景色（文字色）
                                        History_Status_Button.BackColor = dtOption_Color_Index_File_Back '   背景色
                                        History_Status_Button.ForeColor = dtOption_Color_Index_File_Font '   前景色（文字色）
                                        History_File_Button.BackColor = dtOption_Color_Index_File_Back '   背景色
                                        History_File_Button.ForeColor = dtOption_Color_Index_File_Font '   前景色（文字色）
                                End Select
                            Case "S"
                                ' Colro_B_No and Colro_F_No are 1-based palette numbers: a
                                ' Colro_B_No of 3 reads dtColor(2) for the background.
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1) '   背景色
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1) '   前景色（文字色）
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1) '   背景色
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1) '   前景色（文字色）
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1) '   背景色
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1) '   前景色（文字色）
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1) '   背景色
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1) '   前景色（文字色）
                        End Select
                    Case "H"
                        ' Hold and Delete use fixed option colors whatever the slot's Color_Mode
                        ' is.
                        History_Status_Button.Text = "Hold"
                        '    1:Active (1) 2:Hold  3:Delete
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back '   背景色
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font '   前景色（文字色）
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back '   背景色
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font '   前景色（文字色）
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back '   背景色
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font '   前景色（文字色）
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back ' 背景色
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font ' 前景色（文字色）
                    Case "D"
                        History_Status_Button.Text = "Delete"
                        History_Date_Button.BackColor = dtOption_Color_Index_Delete_Back '   背景色
                        History_Date_Button.ForeColor = dtOption_Color_Index_Delete_Font '   前景色（文字色）
                        History_History_Button.BackColor = dtOption_Color_Index_Delete_Back '   背景色
                        History_History_Button.ForeColor = dtOption_Color_Index_Delete_Font '   前景色（文字色）
                        History_Status_Button.BackColor = dtOption_Color_Index_Delete_Back '   背景色
                        History_Status_Button.ForeColor = dtOption_Color_Index_Delete_Font '   前景色（文字色）
                        History_File_Button.BackColor = dtOption_Color_Index_Delete_Back ' 背景色
                        History_File_Button.ForeColor = dtOption_Color_Index_Delete_Font ' 前景色（文字色）
                    Case Else
                        History_Status_Button.Text = "------"
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back '   背景色
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font '   前景色（文字色）
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back '   背景色
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font '   前景色（文字色）
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back '   背景色
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font '   前景色（文字色）
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back ' 背景色
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font ' 前景色（文字色）
                End Select

                '   ******** 行の色の設定 ***********
                '   *** イメージ番号の選択 （見出行のイメージはアクセス方法と異なる） ***
                wInt_Index = dtIndex(pvIndex_Entry - 1).Image_Number
                '   ******************************************
                If dtIndex(pvIndex_Entry - 1).Check = "C" Then
                    History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                Else
                    Select Case dtIndex(pvIndex_Entry - 1).Status
                        Case "D"
                            History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                        Case "H"
                            History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                        Case Else
                            ' "F" shows the folder icon, "A" the dtIcon_ABC entry, "P" the program
                            ' image, and any other Image_ID clears the icon.
                            Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                Case "F"
                                    History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                Case "A"
                                    History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wInt_Index - 1).Image
                                Case "P"
                                    History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wInt_Index - 1)
                                Case Else ' Default, Useless etc
                                    History_Index_Image_Button.BackgroundImage = Nothing
                            End Select
                    End Select
                End If
            ' Records with other statuses are skipped entirely, including the icon step.
            Case Else '   ***** Userd Nonで設定されていない時 *****
        End Select

    End Sub

    ' ******************** ファイル名・フォルダ選択（PC機能）の実行 *******************
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_File_Button.Click, History_History_Button.Click, History_Status_Button.Click
        ' The four text buttons share this handler, so a click on any of them opens the same
        ' target.
        History_Index_Button_Click_Proc_Menu()
    End Sub
    Private Sub History_Index_Button_Click_Proc_Menu()

        ' Deleted records only raise a warning, Active and Hold records are opened, and any other
        ' status does nothing.
        Select Case pvHistry_Data_Edit.Status
            Case "D"  '    1:Active (1) 2:Hold  3:Delete
                ' The message form reads its placement and text from these globals: top aligned
                ' with this form, 100 pixels to the right, and 300 wide here (350 in the error
                ' cases below).
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
            Case "A", "H"  '    1:Active (1) 2:Hold  3:Delete
                ' The record ID picks how to open: "F" opens the folder in Explorer, "L" passes
                ' the path as the file to start, and "D" treats it as a file. Other IDs do
                ' nothing.
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' The access path is stored only when Process.Start returns without an
                            ' exception, so a failed start keeps the previous value.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' The path itself is started, with no program named, unlike the "F"
                            ' and "D" branches.
                            Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"   '   ****** プログラムの実行（ファイルオープン)の操作 *****
                        ' For files, the slot's Image_ID decides: "P" opens the file with the
                        ' program held in dtExtension_Data, and anything else hands the path to
                        ' Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is 1-based; a value of 0 would index -1 and throw
                                ' here, outside the Try block.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' Chr(34) wraps the path in double quotes so a path with
                                    ' spaces, such as My Docs\a.txt, reaches the program as one
                                    ' argument.
                                    Process.Start(pvExtension_Data_Edit.Path, Chr(34) & pvHistry_Data_Edit.Path & Chr(34))
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception     '   ***** File名：file の形式で設定されていた時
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
                                Catch ex As Exception     '   ***** File名：file の形式で設定されていた時
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                    Case Else
                End Select
            Case Else
        End Select

    End Sub
    '   *********** イメージボタンのClickイベントのイベントプロシジャ ********
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        ' Check flips between "C" and a space. The redraw then switches the icon between the check
        ' mark and the status or Image_ID icon.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Call History_Image_SetUP()
    End Sub
    '   *********** イメージボタンのMouseDownのイベントプロシジャ ********
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown      '   マウスボタンプレス
        ' Only the right button acts here; a left click reaches the Click handler instead.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right-clicking the image button hands control to History_Menu_Form's
            ' History_Index_Menu_Request; nothing from this form is passed as an argument.
            Call History_Index_Image_Button_MouseDown_Proc()
        End If

    End Sub

    '   ********************************************************************
    '   *********** 年月日時分秒（History_Date_Button）のMouseDownのイベントプロシジャ ********
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown      '   マウスボタンプレス
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The selected slot is placed in dtIndex_Property before the dialog opens, so the
            ' dialog reads this row's slot.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            ' ShowDialog blocks until the dialog closes, so the Dispose below runs only after the
            ' user is done.
            History_Index_Property_Form.ShowDialog()
            '   ***** ShowDialogの為、必要となる。 *****
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    '   ********************************************************************
    '   *********** ファイルボタン（History_File_Button）のMouseDownのイベントプロシジャ ********
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown      '   マウスボタンプレス
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Same right-click path as the date button: the slot goes into dtIndex_Property, then
            ' the modal property dialog opens.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            '   ***** ShowDialogの為、必要となる。 *****
            History_Index_Property_Form.Dispose()
        End If

    End Sub
    '   ********************************************************************
    '   *********** アクセス方法（History_History_Button）のMouseDownのイベントプロシジャ ********
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown      '   マウスボタンプレス
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Same right-click path as the date and file buttons, so any text button opens the
            ' same dialog for this slot.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            '   ***** ShowDialogの為、必要となる。 *****
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    '   ********************************************************************
    '   *********** Statusボタン（History_Status_Button）のMouseDownのイベントプロシジャ ********
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown      '   マウスボタンプレス
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The status button follows the same right-click path, putting the current slot into
            ' dtIndex_Property before the dialog opens.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            '   ***** ShowDialogの為、必要となる。 *****
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    '   *********** イメージボタンのMouseDownのイベントプロシジャ ********
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        '   *********** Menuフォームの表示 ********
        History_Menu_Form.History_Index_Menu_Request()

    End Sub
End Class
