''' <summary>
''' Shows one history record as four text buttons (date, access mode, status, file) plus an icon
''' button, using the dtIndex row chosen by the shared dtIndex_Form_015_Entry and
''' dtIndex_Form_015_Mode variables. The Load handler and History_Index_015_Control both copy that
''' row's position and size onto the form and fetch the record through the row's 1-based
''' History_Entry, so every array access subtracts 1. History_Image_SetUP then sets fonts, texts,
''' colors and the icon from that record and row. Control afterwards branches on the mode character.
''' Left clicks on the data buttons launch the record's path by its ID; right clicks open the
''' property dialog or the menu form; clicking the icon toggles the delete check and repaints.
''' </summary>
Public Class History_Index_015_Form
    ''' <summary>
    ''' 1-based position in dtIndex, so row N is dtIndex(N - 1). It is reloaded from
    ''' dtIndex_Form_015_Entry on load and on each Control call, so callers must set that shared
    ''' variable before either runs.
    ''' </summary>
    Private pvIndex_Entry As Integer     'Friend_Index ｴﾝﾄﾘ(current Form)
    ''' <summary>
    ''' Copied from dtIndex_Form_015_Mode; only History_Index_015_Control branches on it.
    ''' </summary>
    Private pvIndex_Mode As Char           'Friend_Index ﾓｰﾄﾞ

    ''' <summary>
    ''' 1-based History_Entry taken from the index row; it selects dtHistory_Data(entry - 1).
    ''' </summary>
    Private pvHistry_Data_Entry As Short          'Data ｴﾝﾄﾘ
    ''' <summary>
    ''' All display and launch code reads the record through this field rather than from
    ''' dtHistory_Data. It is filled on load and on every Control call, and must be filled before
    ''' History_Image_SetUP or any click handler runs.
    ''' </summary>
    Private pvHistry_Data_Edit As History_Module_Table.Dummy_History_Data  'Data 編集 ｴﾘｱ

    ''' <summary>
    ''' 1-based Ext_Entry from the record; it is set only when a data record whose index row has
    ''' Image_ID "P" is launched.
    ''' </summary>
    Private pvExtension_Data_Entry As Short          'Extension_Data ｴﾝﾄﾘ
    Private pvExtension_Data_Edit As History_Module_Table.Dummy_dtExtension_Data  'dtExtension_Data 編集 ｴﾘｱ

    ''' <summary>
    ''' The entry and mode are read first because the geometry and the record lookup need them. The
    ''' record must be loaded before History_Image_SetUP, which reads it. Mode "O" is written last
    ''' to mark that loading has finished. For example, entry 3 reads dtIndex(2).
    ''' </summary>
    Private Sub History_Index_015_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The form is sized and placed from the shared index row, not from designer values.
        pvIndex_Entry = dtIndex_Form_015_Entry     'Friend_Index ｴﾝﾄﾘ(current Form)
        pvIndex_Mode = dtIndex_Form_015_Mode       'Friend_Index ﾓｰﾄﾞ

        Me.ForeColor = dtOption_Color_Form_Font    'ﾌｫｰﾑ文字色
        Me.BackColor = dtOption_Color_Form_Color   'ﾌｫｰﾑﾊﾞｯｸｶﾗｰ

        'History_Form表示位置
        Me.Top = dtIndex(pvIndex_Entry - 1).Top      'Form 表示位置 TOP  
        Me.Left = dtIndex(pvIndex_Entry - 1).Left    'Form 表示位置 Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width  'Form 横巾
        Me.Height = dtIndex(pvIndex_Entry - 1).Height 'Form 縦方向

        ' The window title carries the process ID held in dtProgram_Process_ID.
        Me.Text = "Access_History_Index_015(" & dtProgram_Process_ID & ")"   'プロセスIDをタイトル表示

        'Data ｴﾝﾄﾘ&編集ｴﾘｱ Setup
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry   'History_Data ｴﾝﾄﾘ
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)   'History_Data 編集 ｴﾘｱ

        'Image_Setup(Button_Image R/W OR READ)
        History_Image_SetUP()

        ' Other code can test this row's Mode for "O" to tell that this form is loaded.
        dtIndex(pvIndex_Entry - 1).Mode = "O"   'Open_Mode(Form LOAD完了)

    End Sub

    ''' <summary>
    ''' Public entry point that steers an already created form. It re-reads the entry and mode on
    ''' every call, so one instance follows whatever the shared variables hold at call time. The
    ''' position, size and record are refreshed before the mode switch, so every mode works on
    ''' current dtIndex and dtHistory_Data values.
    ''' </summary>
    Public Sub History_Index_015_Control()

        pvIndex_Entry = dtIndex_Form_015_Entry                        'Friend_Index ｴﾝﾄﾘ(current Form)
        pvIndex_Mode = dtIndex_Form_015_Mode                          'Friend_Index ﾓｰﾄﾞ

        'History_Form表示位置
        Me.Top = dtIndex(pvIndex_Entry - 1).Top      'Form 表示位置 TOP  
        Me.Left = dtIndex(pvIndex_Entry - 1).Left    'Form 表示位置 Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width  'Form 横巾
        Me.Height = dtIndex(pvIndex_Entry - 1).Height 'Form 縦方向

        'Data ｴﾝﾄﾘ&編集ｴﾘｱ Setup
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry   'History_Data ｴﾝﾄﾘ
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)   'History_Data 編集 ｴﾘｱ

        ' "Q" and any character not listed do nothing beyond the geometry and record refresh
        ' above.
        Select Case pvIndex_Mode 'Friend_Index ﾓｰﾄﾞ

            ' Already open: the row's Mode is written back as "O" and the row's width is applied
            ' to the form.
            Case "O"                                                  'Open_Mode(既にOPEN中)

                Me.Width = dtIndex(pvIndex_Entry - 1).Width          'Form 横巾

                'Index_Modeの設定
                dtIndex(pvIndex_Entry - 1).Mode = "O"   'Open_Mode

            ' Gives the four data buttons the selection colors and leaves the icon button alone.
            ' The colors stay until a later History_Image_SetUP call repaints them, for example
            ' through mode "R".
            Case "S"                                              'SELECT_Mode(ﾏｳｽｶｰｿﾙ Index_Form上)

                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back       'Active Date
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_History_Button.BackColor = dtOption_Color_Index_Select_Back    'Active History
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back     'Active Status
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_File_Button.BackColor = dtOption_Color_Index_Select_Back     'Active Folder
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' Reapplies fonts, texts, colors and the icon after the options have changed.
            Case "R"                                               'Option_Change（色・Mode)

                'Image_Setup(Button_Image R/W OR READ)
                History_Image_SetUP()

            ' PerformClick raises the icon button's Click event, so this runs
            ' History_Index_Image_Button_Click. That toggles the row's delete-check flag and
            ' repaints; it does not open the property dialog, which is reached only by a right
            ' mouse button press.
            Case "P"                                               'PROPERTY設定 Mode依頼

                History_Index_Image_Button.PerformClick()         'Property設定

            ' The row is marked open first; then a simulated click on the date button runs
            ' History_Data_Button_Click, which launches the record's path through
            ' History_Index_Button_Click_Proc_Menu.
            Case "E"                                               'Entry_Mode(Menu選択）

                'Index_Modeの設定
                dtIndex(pvIndex_Entry - 1).Mode = "O"   'Open_Mode(Form LOAD完了)
                History_Date_Button.PerformClick()                'Property設定

            ' Close followed by Dispose ends this instance, so nothing should call into it after
            ' mode "T".
            Case "T"                                              'CLOSE　Mode

                Me.Close()   'History_Index_Form CLOSE
                Me.Dispose()

            Case "Q"                                              'Query_Mode

        End Select

    End Sub

    ''' <summary>
    ''' The font size for the four data buttons follows dtOption_Select_25: 0 gives 9 pt bold, 1
    ''' gives 9.5 pt bold and 2 gives 10 pt bold. All four take the font family of the date button's
    ''' current font. The steps that follow set the texts, then the colors by status, then the icon.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim History_Font As Font
        Dim History_Index_Font As Font

        Dim I As Integer

        History_Font = History_Date_Button.Font
        History_Index_Font = History_Index_Image_Button.Font

        'Image 文字の拡大depth設定
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(History_Font.FontFamily, 9, FontStyle.Bold)          'Date
                History_History_Button.Font = New Font(History_Font.FontFamily, 9, FontStyle.Bold)      'History
                History_Status_Button.Font = New Font(History_Font.FontFamily, 9, FontStyle.Bold)        'Status
                History_File_Button.Font = New Font(History_Font.FontFamily, 9, FontStyle.Bold)          'Filename
            Case 1
                History_Date_Button.Font = New Font(History_Font.FontFamily, 9.5, FontStyle.Bold)          'Date
                History_History_Button.Font = New Font(History_Font.FontFamily, 9.5, FontStyle.Bold)      'History
                History_Status_Button.Font = New Font(History_Font.FontFamily, 9.5, FontStyle.Bold)        'Status
                History_File_Button.Font = New Font(History_Font.FontFamily, 9.5, FontStyle.Bold)          'Filename
            Case 2
                History_Date_Button.Font = New Font(History_Font.FontFamily, 10, FontStyle.Bold)          'Date
                History_History_Button.Font = New Font(History_Font.FontFamily, 10, FontStyle.Bold)      'History
                History_Status_Button.Font = New Font(History_Font.FontFamily, 10, FontStyle.Bold)        'Status
                History_File_Button.Font = New Font(History_Font.FontFamily, 10, FontStyle.Bold)          'Filename
            ' Any other value is written back to the shared option as 0, so this form and any
            ' later reader see 0, and the 9 pt size is used.
            Case Else
                dtOption_Select_25 = 0     '未定義
                History_Date_Button.Font = New Font(History_Font.FontFamily, 9, FontStyle.Bold)          'Date
                History_History_Button.Font = New Font(History_Font.FontFamily, 9, FontStyle.Bold)      'History
                History_Status_Button.Font = New Font(History_Font.FontFamily, 9, FontStyle.Bold)        'Status
                History_File_Button.Font = New Font(History_Font.FontFamily, 9, FontStyle.Bold)          'Filename
        End Select

        ' The icon button always gets 7.25 pt in its own font family, with the regular style.
        History_Index_Image_Button.Font = New Font(History_Index_Font.FontFamily, 7.25)            'Menu_Item_Font

        'MemoのDateを設定
        History_File_Button.Text = pvHistry_Data_Edit.Button

        'History_Button_Textの設定
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & Chr(13) & Chr(10) & "<Changed>"    'Created / Changed 作成モード
    
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & Chr(13) & Chr(10) & "<Changed>"    'Created / Changed 改名モード

            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode                  'Read w,e,d 編集モード

        End Select

        'MemoのDateを設定
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & Chr(13) & Chr(10) & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        'STATUS設定
        Select Case pvHistry_Data_Edit.Status
            Case "A"                                             'Active Status

            Case "H"                                             'Hold Status

            Case "D"                                             'Delete Status

            Case Else                                               'Hold

                Exit Sub                                           ' 未使用Status Memoは表示しない

        End Select

        ' Active records take their colors from the index row's Color_Mode. "N" picks option
        ' colors by the record ID: folder "F", link "L", or file for anything else. "S" picks
        ' palette entries. Any other Color_Mode leaves the previous colors unchanged.
        Select Case pvHistry_Data_Edit.Status
            Case "A"                                             'Active Status

                History_Status_Button.Text = "Active"
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case "N"   'Color_Mode(Normal Drive_Color)

                        Select Case pvHistry_Data_Edit.ID
                            Case "F"    'Folder_Setup

                                History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back       'Active Date
                                History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font

                                History_History_Button.BackColor = dtOption_Color_Index_Folder_Back    'Active History
                                History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font

                                History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back     'Active Status
                                History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font

                                History_File_Button.BackColor = dtOption_Color_Index_Folder_Back     'Active Folder
                                History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font

                            Case "L"   'SHCut Setup

                                History_Date_Button.BackColor = dtOption_Color_Shcat_Button       'Active Date
                                History_Date_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                                History_History_Button.BackColor = dtOption_Color_Shcat_Button    'Active History
                                History_History_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                                History_Status_Button.BackColor = dtOption_Color_Shcat_Button     'Active Status
                                History_Status_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                                History_File_Button.BackColor = dtOption_Color_Shcat_Button     'Active Folder
                                History_File_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                            Case Else   'Etc(Setup)

                                'App Normal ALL-状態(Exe or Other)
                                History_Date_Button.BackColor = dtOption_Color_Index_File_Back       'Active Date
                                History_Date_Button.ForeColor = dtOption_Color_Index_File_Font

                                History_History_Button.BackColor = dtOption_Color_Index_File_Back    'Active History
                                History_History_Button.ForeColor = dtOption_Color_Index_File_Font

                                History_Status_Button.BackColor = dtOption_Color_Index_File_Back     'Active Status
                                History_Status_Button.ForeColor = dtOption_Color_Index_File_Font

                                History_File_Button.BackColor = dtOption_Color_Index_File_Back     'Active Folder
                                History_File_Button.ForeColor = dtOption_Color_Index_File_Font

                        End Select

                    ' The palette numbers are 1-based: for example, Colro_B_No 4 and Colro_F_No 1
                    ' give a back color of dtColor(3) and a fore color of dtColor(0). Both numbers
                    ' must be 1 or more.
                    Case "S" 'Individual    'Color_Mode(SELECT_COLOR(No)-随意色指定）

                        History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)     'Active Date
                        History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                        History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)    'Active History
                        History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                        History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)     'Active Status
                        History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                        History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)      'Active Folder
                        History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                End Select

            ' Hold records use the hold colors whatever the Color_Mode is.
            Case "H"                                             'Hold Status

                History_Status_Button.Text = "Hold"

                History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back       'Active Date
                History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font

                History_History_Button.BackColor = dtOption_Color_Index_Hold_Back    'Active History
                History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font

                History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back     'Active Status
                History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font

                History_File_Button.BackColor = dtOption_Color_Index_Hold_Back     'Active Folder
                History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font

            ' Deleted records use the delete colors whatever the Color_Mode is.
            Case "D"                                             'Delete Status

                History_Status_Button.Text = "Delete"

                History_Date_Button.BackColor = dtOption_Color_Index_Delete_Back       'Active Date
                History_Date_Button.ForeColor = dtOption_Color_Index_Delete_Font

                History_History_Button.BackColor = dtOption_Color_Index_Delete_Back    'Active History
                History_History_Button.ForeColor = dtOption_Color_Index_Delete_Font

                History_Status_Button.BackColor = dtOption_Color_Index_Delete_Back     'Active Status
                History_Status_Button.ForeColor = dtOption_Color_Index_Delete_Font

                History_File_Button.BackColor = dtOption_Color_Index_Delete_Back     'Active Folder
                History_File_Button.ForeColor = dtOption_Color_Index_Delete_Font

            Case Else                                               'Hold

                History_Status_Button.Text = "------"

                History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back       'Active Date
                History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font

                History_History_Button.BackColor = dtOption_Color_Index_Hold_Back    'Active History
                History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font

                History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back     'Active Status
                History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font

                History_File_Button.BackColor = dtOption_Color_Index_Hold_Back     'Active Folder
                History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font

        End Select

        'Icon_Image_Setup
        I = dtIndex(pvIndex_Entry - 1).Image_Number                 'Image_Number(0=none)

        ' The icon is chosen in this order: the delete-check flag, then the index row's Status
        ' "D", then "H", then the Image_ID. The statuses tested here come from the index row, not
        ' from the history record used for the colors above.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then              'Delete(check)

            History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check

        ElseIf dtIndex(pvIndex_Entry - 1).Status = "D" Then         'Delete_Status

            History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete

        ElseIf dtIndex(pvIndex_Entry - 1).Status = "H" Then         'Hold_Status

            History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold

        Else
            ' "F" uses the shared folder icon, "A" an entry of dtIcon_ABC, and "P" an entry of
            ' dtExe_Program_Image; anything else clears the image.
            Select Case dtIndex(pvIndex_Entry - 1).Image_ID            'Image_Select(file型)

                Case "F"        'Folder

                    History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder

                Case "A"      'Icon(file)

                    History_Index_Image_Button.BackgroundImage = dtIcon_ABC(I - 1).Image

                Case "P"        'Program(dtExe_Program_Image)

                    History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(I - 1)

                Case Else       'Normal(None)

                    History_Index_Image_Button.BackgroundImage = Nothing   'set normal (no image)

            End Select
        End If

    End Sub

    ''' <summary>
    ''' A left click on any of the four data buttons runs the same launch procedure; right presses
    ''' are handled separately by the MouseDown handlers.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Status_Button.Click, History_File_Button.Click, History_Date_Button.Click, History_History_Button.Click

        'Menu_Item選択  MemoにPath Access_Mode(edcなし)==ファイル実行 S_Path
        History_Index_Button_Click_Proc_Menu()  ' Memo Menu実行

    End Sub

    ''' <summary>
    ''' Only records with status "A" or "H" are launched. A "D" record shows a warning and stops,
    ''' and any other status stops silently. The record ID then chooses how the path is opened. A
    ''' successful start stores the path in dtHistory_Index_Access_Path. A failed start shows a
    ''' message form, and the path is not stored.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        'Menu_Item選択  MemoにPath Access_Mode(edcなし)==ファイル実行 S_Path

        Select Case pvHistry_Data_Edit.Status ' Status判定

            Case "A" 'Memo(A)or(H)==ファイル実行

            Case "H" 'Memo(A)or(H)==ファイル実行


            Case "D" 'Memo(D)==削除Memoは実行しない

                'SHORT_MSG_Form起動設定
                dtShort_Mag_Top = Me.Top                          'Top位置
                dtShort_Msg_Left = CShort(Me.Left + 100)         'Left位置
                dtShort_Msg_Width = 300                           '枠巾
                dtShort_Mag = "*W ショートカットの実行" + Chr(13) + Chr(10) + "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()

                Exit Sub

            Case Else

                Exit Sub

        End Select

        Select Case pvHistry_Data_Edit.ID ' Memo Type Check

            Case "F"                                                 'Folder Type
                Try
                    ' Folder records are opened by passing the path as an argument to Explorer.
                    System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path) 'ファイルパス指定

                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path              'Memo_Path 退避

                Catch ex As Exception

                    'SHORT_MSG_Form起動設定
                    dtShort_Mag_Top = Me.Top                          'Top位置
                    dtShort_Msg_Left = CShort(Me.Left + 100)         'Left位置
                    dtShort_Msg_Width = 350                           '枠巾
                    dtShort_Mag = "*W ショートカットの実行" + Chr(13) + Chr(10) + "登録されたフォルダにアクセスできません。"
                    History_Short_Msg_Form.History_Short_Msg_Control()

                End Try

            Case "L"                                                'Link Type
                Try
                    ' Link records pass the path itself to Process.Start, with no explicit
                    ' program.
                    System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)               'ファイルパス指定

                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path              'Memo_Path 退避

                Catch ex As Exception

                    'SHORT_MSG_Form起動設定
                    dtShort_Mag_Top = Me.Top                          'Top位置
                    dtShort_Msg_Left = CShort(Me.Left + 100)         'Left位置
                    dtShort_Msg_Width = 350                           '枠巾
                    dtShort_Mag = "*W ショートカットの実行" + Chr(13) + Chr(10) + "登録されたショートカットにアクセスできません。"
                    History_Short_Msg_Form.History_Short_Msg_Control()

                End Try

            ' For data records the index row's Image_ID decides the method: "P" runs the
            ' extension's registered program on the file, and anything else hands the path to
            ' Explorer.
            Case "D"                                         'Data(Pgm, file) Type
                Select Case dtIndex(pvIndex_Entry - 1).Image_ID            'Image_Select(file型) 

                    Case "P"        'Program(dtExe_Program_Image/icon_abuserのicon file）

                        ' Ext_Entry is 1-based, so an entry of 2 reads dtExtension_Data(1).
                        pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry                    'dtExtension_Data Entry 退避
                        pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)    'パス＆実行ﾌﾟﾛｸﾞﾗﾑ退避 

                        Try
                            ' Chr(34) wraps the path in double quotes so that a path containing
                            ' spaces reaches the program as a single argument, for example "C:\My
                            ' Docs\a.txt".
                            System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, Chr(34) & pvHistry_Data_Edit.Path & Chr(34)) 'ファイルパス指定

                            ' This line runs only if Start returned without an exception, so the
                            ' stored path is always one that was launched.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path              'Memo_Path 退避

                        Catch ex As Exception

                            'SHORT_MSG_Form起動設定
                            dtShort_Mag_Top = Me.Top                          'Top位置
                            dtShort_Msg_Left = CShort(Me.Left + 100)         'Left位置
                            dtShort_Msg_Width = 350                           '枠巾
                            dtShort_Mag = "*W ショートカットの実行" + Chr(13) + Chr(10) + "登録されたファイルにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try
                    Case Else       'Normal(None)

                        Try
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path) 'ファイルパス指定

                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path              'Memo_Path 退避

                        Catch ex As Exception

                            'SHORT_MSG_Form起動設定
                            dtShort_Mag_Top = Me.Top                          'Top位置
                            dtShort_Msg_Left = CShort(Me.Left + 100)         'Left位置
                            dtShort_Msg_Width = 350                           '枠巾
                            dtShort_Mag = "*W ショートカットの実行" + Chr(13) + Chr(10) + "登録されたファイルにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()

                        End Try

                End Select

            ' Records with any other ID are not launched, and the stored access path is unchanged.
            Case Else                                       '未実行

        End Select

    End Sub

    ''' <summary>
    ''' The row's Check flag flips between "C" and a space; any value other than "C" becomes "C".
    ''' The repaint then shows the check icon or the normal icon. Only the flag changes here; the
    ''' status is changed through the menu.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click

        'Icon_Image(EXE) click=削除(check)==Statusの変更は Menu選択
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then               '削除 Check中

            dtIndex(pvIndex_Entry - 1).Check = " "                                       '削除 Check Reset

        Else                                                                 '削除 Check Off

            dtIndex(pvIndex_Entry - 1).Check = "C"                                       '削除 Check Resetし

        End If
        'Button Image-Setup(Active)
        History_Image_SetUP()

    End Sub

    ''' <summary>
    ''' Only the right button acts here. A left click reaches the Click handler instead.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then   'Right_Button click

            History_Index_Image_Button_MouseDown_Proc() 'Icon_Image(EXE) click==右Menuの表示

        End If

    End Sub

    ''' <summary>
    ''' A right press copies the current index row into dtIndex_Property, which the property dialog
    ''' reads, and then shows the dialog modally. Dispose after it closes means the default instance
    ''' is rebuilt on its next use, so it opens fresh each time.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            'Index_Form Option_Change
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' The same as the date button: a right press opens the property dialog for this form's index
    ''' row.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            'Index_Form Option_Change
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' The same as the date button: a right press opens the property dialog for this form's index
    ''' row.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            'Index_Form Option_Change
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' The same as the date button: a right press opens the property dialog for this form's index
    ''' row.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            'Index_Form Option_Change
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Hands the right-click menu request to History_Menu_Form.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        'Icon_Image(EXE) click==右Menuの表示

        History_Menu_Form.History_Index_Menu_Request()

    End Sub

End Class
