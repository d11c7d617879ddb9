''' <summary>
''' Displays one history-index tile as a small form of four text buttons (date, access kind, status,
''' file label) plus an icon button, and opens or launches the recorded path when a text button is
''' clicked. Its position, size, colours and icon come from the shared dtIndex table entry named by
''' dtIndex_Form_040_Entry, and its texts come from the dtHistory_Data record that entry points to;
''' both indexes are 1-based, so each lookup subtracts one. Load and History_Index_040_Control both
''' copy the current entry and mode into private fields first, and History_Image_SetUP then paints
''' only from those fields, so a caller must set dtIndex_Form_040_Entry and dtIndex_Form_040_Mode
''' before showing or controlling the form. Right presses hand off to the property dialog or the
''' index menu form, and launch failures are reported by filling the shared dtShort_* fields and
''' calling the short-message form.
''' </summary>
Public Class History_Index_040_Form
    ''========================================================
    ''       History_Index_040_Form
    ''========================================================
    ''指標処理

    Private pvIndex_Entry As Integer        ''自インデックスエントリー
    ''' <summary>
    ''' Together with pvIndex_Entry (a 1-based index into dtIndex) this is a private copy of the
    ''' global entry and mode, refreshed on Load and on each History_Index_040_Control call; every
    ''' handler below reads these copies rather than the globals at event time.
    ''' </summary>
    Private pvIndex_Mode As Char            ''自インデックスモード

    ''履歴データ                                                              'ADD Ver1_040
    Private pvHistry_Data_Entry As Short      ''     History Item エントリー  'ADD Ver1_040
    ''' <summary>
    ''' The history record for this tile, fetched from dtHistory_Data with pvHistry_Data_Entry (also
    ''' 1-based); the drawing and launching code only reads it and never writes it back.
    ''' </summary>
    Private pvHistry_Data_Edit As History_Module_Table.Dummy_History_Data         ''     History Item     Buffer               'ADD Ver1_040

    ''拡張データ                                                              'ADD Ver1_040
    Private pvExtension_Data_Entry As Short      ''Extension        エントリー 'ADD Ver1_040
    ''' <summary>
    ''' Looked up only when an ID D record with Image_ID P is launched; pvExtension_Data_Entry is
    ''' the 1-based index into dtExtension_Data taken from the record's Ext_Entry.
    ''' </summary>
    Private pvExtension_Data_Edit As History_Module_Table.Dummy_dtExtension_Data  ''Extension              Buffer      'ADD Ver1_040

    ''' <summary>
    ''' Runs when the form first loads: it snapshots the shared entry and mode, sizes the form to
    ''' the rectangle stored in dtIndex, fetches the history record and paints everything; unlike
    ''' History_Index_040_Control, the mode letter is not dispatched here.
    ''' </summary>
    Private Sub History_Index_040_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ''   インデックスイメージ定義
        pvIndex_Entry = dtIndex_Form_040_Entry
        pvIndex_Mode = dtIndex_Form_040_Mode
        Me.ForeColor = History_Module_Color.dtOption_Color_Form_Font
        Me.BackColor = History_Module_Color.dtOption_Color_Form_Color
        ''   フォーム定義
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The caption carries dtProgram_Process_ID, so windows from different processes can be
        ' told apart by title.
        Me.Text = "Access_History_Index_040(" & dtProgram_Process_ID & ")" ''目印
        ''   データテーブル抽出
        ''履歴データ                                                          'ADD Ver1_040
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry    ''   'ADD Ver1_040
        ' Two-level lookup: the index entry holds History_Entry, itself 1-based, so index entry 3
        ' whose History_Entry is 7 reads dtIndex(2) and then dtHistory_Data(6).
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)        ' 'ADD Ver1_040

        '---------------------------------------------------------------------
        '   History_Index_040_Form     Image_SetUP()
        '---------------------------------------------------------------------

        Call History_Image_SetUP()

        ' After the first paint the entry is marked open ("O"), the same mode
        ' History_Index_040_Control uses for a plain resize.
        dtIndex(pvIndex_Entry - 1).Mode = "O"c

    End Sub

    '======================================================================
    '   History_Index_040_Form     History_Index_040_Control()
    '======================================================================
    '   Frame Work & Image SetUp & Object SetUp
    Sub History_Index_040_Control()

        ''   インデックスイメージ定義
        pvIndex_Entry = dtIndex_Form_040_Entry      ' 該当インデックスエントリー
        ' History_Index_040_Control is the command entry point for an existing form: the caller
        ' sets dtIndex_Form_040_Entry and dtIndex_Form_040_Mode, and this method re-snapshots
        ' them, re-applies the stored rectangle, re-fetches the history record, then acts on the
        ' one-letter mode.
        pvIndex_Mode = dtIndex_Form_040_Mode        ' Mode

        ''   イメージサイズの変更
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ''   データテーブル抽出
        ''履歴データ                                                          'ADD Ver1_040
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry    ''   'ADD Ver1_040
        ' The record is re-read on every command, so a following R or P repaint shows whatever
        ' dtHistory_Data holds now rather than what it held at the last paint.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)        ' 'ADD Ver1_040


        ' Mode letters: O resize and mark open, S selection colours, R full repaint, P simulated
        ' icon click, E reopen and launch, T close, Q no action; any other letter leaves only the
        ' resize and record refresh done above.
        Select Case pvIndex_Mode
            Case "O"c         ''  O) オープン   ADD Ver1_002
                ''   イメージサイズの変更
                Me.Width = dtIndex(pvIndex_Entry - 1).Width

                ' The width was already set above; this case mainly re-stamps the entry's Mode as
                ' open.
                dtIndex(pvIndex_Entry - 1).Mode = "O"c

            ' Only the four text buttons' colours change; texts and icon stay as painted, and a
            ' later R repaint puts the status-based colours back.
            Case "S"c              ''  S)選択イメージ表示  'UPD Ver1_018
                ''   タイトルの表示枠
                History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

            ' Rebuilds fonts, texts, colours and icon from the record fetched just above.
            Case "R"c              ''  R)再イメージ     'UPD Ver1_019 
                ''   タイトルの表示枠
                Call History_Image_SetUP()


            ' PerformClick runs History_Index_Image_Button_Click, which toggles the entry's check
            ' mark and repaints; nothing is launched by this mode.
            Case "P"c              ''  P)実行イメージ   UPD Ver1_019
                ''    アクセスの実行
                Call History_Index_Image_Button.PerformClick()

            Case "E"c                 ''  E) オーバーフロー　'ADD Ver1_002
                ' The mode is reset to O before the click so the entry does not stay in E;
                ' clicking the date button runs History_Index_Button_Click_Proc_Menu, which opens
                ' or launches the recorded path.
                dtIndex(pvIndex_Entry - 1).Mode = "O"c
                Call History_Date_Button.PerformClick()                 ''    操作メニュー項目表示

            ' Close ends the form and the Dispose that follows releases it at once, so nothing on
            ' this instance should be touched after a T command.
            Case "T"c
                ''T)クローズ
                Me.Close()
                MyBase.Dispose()

            ' Q is accepted with no action beyond the resize and record refresh above.
            Case "Q"c
                ''Q)問い合わせ中   'ADD Ver1_027

        End Select

    End Sub

    '======================================================================
    '   History_Index_040_Form     Image_SetUP()
    '       01.   Frame Work &  History_Index_040_Form_Load()
    '       06.   History_Index_040_Control()
    Private Sub History_Image_SetUP()
        ''    タイトルの表示枠の初期化 'UPD Ver1_018
        Dim TitleStyle_Save As Font
        Dim Image_TitleStyle_Save As Font

        ' The current fonts are read only for their FontFamily, so the family stays as it is while
        ' size and style are replaced.
        TitleStyle_Save = History_Date_Button.Font
        Image_TitleStyle_Save = History_Index_Image_Button.Font
        ' dtOption_Select_25 picks the title font size: 0 gives 9 point, 1 gives 9.5, 2 gives 10,
        ' all bold; any other value is written back to the shared option as 0 and drawn at 9
        ' point, so the setting is also corrected for every tile painted afterwards.
        Select Case dtOption_Select_25
            Case 0      ''    a) 標準    'UPD Ver1_031
                History_Date_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 9, FontStyle.Bold)

            Case 1         ''    b) 大　    'UPD Ver1_031
                History_Date_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 9.5, FontStyle.Bold)

            Case 2         ''    c) 特大　   'UPD Ver1_031
                History_Date_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 10, FontStyle.Bold)

            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(TitleStyle_Save.FontFamily, 9, FontStyle.Bold)


        End Select
        ' The icon button's font is reset to 7.25 point regular in its own family on every paint,
        ' whatever the size option says.
        History_Index_Image_Button.Font = New System.Drawing.Font(Image_TitleStyle_Save.FontFamily, 7.25)


        ''********************************************************************************
        ''    ボタンの表示情報
        ''  インデックス文字列のアレンジ
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' Combined access modes are split so each part sits on its own line of the button; every
        ' other Access_Mode string is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode

        End Select         ''履歴データ

        ' Access_Date is shown on two lines, date first as yyyy/MM/dd and then the 24-hour time as
        ' HH:mm:ss, e.g. five past two in the afternoon plus 9 seconds appears as 14:05:09.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf &
                                            Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")        ''履歴データ 'UPD Ver1_030

        ' Only statuses A, D and H are painted; for any other status letter the status text, the
        ' colours and the icon are all left as they were, because the whole colour and icon
        ' section sits inside this case.
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "D"c, "H"c      'UPD Ver1_003
                Select Case pvHistry_Data_Edit.Status
                    Case "A"c
                        History_Status_Button.Text = "Active"
                        'インデックスカラーの選択                    'UPD Ver1_040
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            ' Active records are coloured by the index entry's Color_Mode: N uses
                            ' fixed option colours chosen by the record's ID, S uses the entry's
                            ' own palette numbers, and any other Color_Mode keeps the buttons'
                            ' current colours.
                            Case "N"c            ' 一般色                     

                                Select Case pvHistry_Data_Edit.ID                           ''履歴データ

                                    ' ID F and ID L each get their own colour pair; every other
                                    ' ID, D included, falls through to the file colours.
                                    Case "F"c                  'フォルダー ID  'UPD Ver1_035
                                        ''    背景色、前景色の定義
                                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font
                                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font
                                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font
                                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font

                                    Case "L"c        'ショートカット ID    'ADD Ver1_027
                                        ''    背景色、前景色の定義
                                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Shcat_Button
                                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Shcat_Button_Font
                                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Shcat_Button
                                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Shcat_Button_Font
                                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Shcat_Button
                                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Shcat_Button_Font
                                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Shcat_Button
                                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Shcat_Button_Font

                                    Case Else
                                        ''    背景色、前景色の定義
                                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_File_Back
                                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_File_Font
                                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_File_Back
                                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_File_Font
                                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_File_Back
                                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_File_Font
                                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_File_Back
                                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_File_Font

                                End Select

                            Case "S"c                  '拡張色

                                ' Colro_B_No and Colro_F_No are 1-based indexes into the dtColor
                                ' palette, so a background number of 1 reads dtColor(0); both must
                                ' fall inside the palette or this line throws.
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                        End Select                            ' case(Color_Mode) 終わり
                    ' Hold and Delete colours apply whatever the entry's Color_Mode and the
                    ' record's ID are.
                    Case "H"c                'UPD Ver1_003
                        History_Status_Button.Text = "Hold"
                        ''    背景色、前景色の定義
                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                    Case "D"c              'UPD Ver1_003
                        History_Status_Button.Text = "Delete"
                        ''    背景色、前景色の定義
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
                        ''    背景色、前景色の定義
                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                End Select                                    ' Select Case pvHistry_Data_Edit.Status 終わり

                ''********************************************************************************
                ''    イメージのサイズ

                Dim pvImage_No As Integer                           ' イメージフアイル番号

                ''   アイコン画像の選択
                pvImage_No = dtIndex(pvIndex_Entry - 1).Image_Number

                ' The icon is chosen in priority order: a set check mark wins, then the index
                ' entry's own Status D or H, then Image_ID; this reads dtIndex Status, not the
                ' history record's Status that drove the texts and colours above.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case "C"c            ''   C) チェックボックス  'ADD Ver1_009
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check 'ADD Ver1_009

                    Case Else
                        Select Case dtIndex(pvIndex_Entry - 1).Status                           ''履歴データ
                            Case "D"c, "H"c                 ' ステータス
                                Select Case dtIndex(pvIndex_Entry - 1).Status                           ''履歴データ
                                    Case "D"c                  ' ステータス 'UPD Ver1_003
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete

                                    Case "H"c                     ' ステータス 'UPD Ver1_003

                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold

                                End Select                            ' Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case Else

                                ''********************************************************************************
                                ''00.   履歴データ

                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    ' Image_ID F uses the fixed folder icon; A and P read 1-based
                                    ' image lists through Image_Number, e.g. Image_Number 4 with
                                    ' Image_ID P shows dtExe_Program_Image(3); any other Image_ID
                                    ' clears the icon.
                                    Case "F"c
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder

                                    Case "A"c
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_No - 1).Image
                                    Case "P"c
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvImage_No - 1)

                                    Case Else
                                        ' Setting Nothing removes any image left from an earlier
                                        ' paint, so a changed Image_ID never keeps a stale icon.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select

                        End Select                                        ' Select Case dtIndex(pvIndex_Entry - 1).Status 終わり
                End Select  '########UPD Ver1_009
        End Select                                        ' Select Case pvHistry_Data_Edit.Status 終わり
        ''********************************************************************************

    End Sub

    ''********************************************************************************
    ''   Click Event( One Click )
    ''********************************************************************************
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_Status_Button.Click, History_History_Button.Click, History_File_Button.Click
        ''  Button 
        Call History_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Opens the recorded path according to the history Status and ID; Active and Hold records both
    ''' launch. ID F opens in Explorer, ID L is started directly, and ID D goes to the program
    ''' registered for its extension when Image_ID is P and to Explorer otherwise. Each success
    ''' stores the path in dtHistory_Index_Access_Path, each failure fills the shared dtShort_*
    ''' fields before calling History_Short_Msg_Control, and statuses other than A, H and D or IDs
    ''' other than F, L and D do nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Dim pvStatus As Char

        ''    アクセス区分 -> プロセスの実行

        ''履歴データ
        pvStatus = pvHistry_Data_Edit.Status              ''履歴データ     'ADD Ver1_003
        Select Case pvStatus
            Case "A"c, "H"c
                Select Case pvHistry_Data_Edit.ID
                    Case "F"c              '  A) ブラウザ実行
                        '-------------------------------------------------------------------------
                        '  フォルダーの開く
                        '-------------------------------------------------------------------------
                        Try
                            ' The access path is recorded only after Process.Start returns without
                            ' throwing; a throw skips straight to the message.
                            Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The message is placed relative to this tile: same top, 100 pixels to
                            ' the right, 350 wide; these globals are set before
                            ' History_Short_Msg_Control is called.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                           "登録されたフォルダにアクセスできません。"

                            Call History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    Case "L"c          'ショートカット選択処理  'ADD Ver1_027

                        '-------------------------------------------------------------------------
                        '  ショートカットの起動
                        '-------------------------------------------------------------------------
                        Try
                            ' The path itself is passed to Process.Start with no program or
                            ' argument, unlike the Explorer cases.
                            Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                           "登録されたショートカットにアクセスできません。"

                            Call History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    ' Also reached for Hold records, because the outer case groups A and H
                    ' together.
                    Case "D"c
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            ' Case File
                            Case "P"c
                                '-------------------------------------------------------------------------
                                '  拡張子にあったアプリケーションの取得
                                '-------------------------------------------------------------------------

                                ''履歴データ        拡張データテーブルのアクセス
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is 1-based, so 1 reads dtExtension_Data(0); the Path
                                ' of that extension record is the program that gets started.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)    '取得出来たら、アプリを起動する

                                Try
                                    ' The file path is wrapped in double quotes so a path with
                                    ' spaces, e.g. C:\My Files\a.txt, reaches the program as a
                                    ' single argument.
                                    Process.Start(pvExtension_Data_Edit.Path, ControlChars.Quote & pvHistry_Data_Edit.Path & ControlChars.Quote)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                   "登録されたファイルにアクセスできません。"

                                    Call History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try

                            ' Any Image_ID other than P opens the record's path in Explorer.
                            Case Else       ' Case Folder
                                '-------------------------------------------------------------------------
                                '  フォルダーOPEN
                                '-------------------------------------------------------------------------
                                Try
                                    Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                   "登録されたファイルにアクセスできません。"

                                    Call History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try


                        End Select        ' Case(dtIndex(pvIndex_Entry - 1).Image_ID)

                End Select                                        ' Select Case pvHistry_Data_Edit.ID  終わり

            ' Deleted records are never launched; only a narrower, 300-wide warning is shown at
            ' the same position.
            Case "D"c
                ''削除処理
                '-----------------------------------------------------
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                               "削除されたショートカットです。"

                Call History_Short_Msg_Form.History_Short_Msg_Control()

        End Select                                        ' Select Case pvStatus

    End Sub

    ''********************************************************************************
    ''   Click Event( ImageButton )
    ''********************************************************************************
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click

        ''   チェックボックスの切替
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            ' The check mark alternates: when it holds C it becomes a space, and any other value,
            ' a space included, becomes C; the repaint below then shows the check icon or the
            ' status/Image_ID icon.
            dtIndex(pvIndex_Entry - 1).Check = " "c 'ADD Ver1_009
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"c 'ADD Ver1_009
        End If
        ''   イメージの再表示

        Call History_Image_SetUP()

    End Sub


    ''' <summary>
    ''' Only the right button acts here, passing the request on to History_Menu_Form through
    ''' History_Index_Image_Button_MouseDown_Proc.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then

            Call History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    ''' <summary>
    ''' A right press on any of the four text buttons opens the property dialog for this tile; the
    ''' index entry is first placed in the shared dtIndex_Property.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ''   インデックスプロパティ
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            ' ShowDialog blocks until the dialog closes, so Dispose runs only afterwards and the
            ' next right press works with a new dialog instance.
            History_Index_Property_Form.ShowDialog()
            Call History_Index_Property_Form.Dispose()

        End If
    End Sub
    ''' <summary>
    ''' Same right-press handling as the date button, for the file button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ''   インデックスプロパティ
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            Call History_Index_Property_Form.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Same right-press handling as the date button, for the access-kind button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ''   インデックスプロパティ
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            Call History_Index_Property_Form.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Same right-press handling as the date button, for the status button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ''   インデックスプロパティ
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            Call History_Index_Property_Form.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Called only from the icon button's right press; the menu request itself is made on
    ''' History_Menu_Form.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        Call History_Menu_Form.History_Index_Menu_Request()
    End Sub

End Class
