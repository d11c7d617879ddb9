''' <summary>
''' Shows one access-history record as a tile of four data buttons and an image button, driven by
''' shared tables in History_Module_Table and colors in History_Module_Color. Load and
''' History_Index_014_Control both read the 1-based entry number and the mode char from
''' dtIndex_Form_014_Entry and dtIndex_Form_014_Mode. They take position and size from that dtIndex
''' row and fetch the history record it links to, so a caller must set those two shared fields
''' before showing or driving the form. History_Image_SetUP rebuilds fonts, texts, colors and the
''' icon from the record and the index row, and runs again on load, on mode "R" and after each check
''' toggle. Left clicks on the data buttons open the recorded folder, shortcut or file; right clicks
''' open the property dialog or the index menu; a left click on the image button toggles the row's
''' check flag.
''' </summary>
Public Class History_Index_014_Form

#Region "Control Table SetUp"

#Region "Index データー"
    ''' <summary>
    ''' 1-based position of this form's row in dtIndex; every lookup subtracts 1, so entry 1 reads
    ''' element 0.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Mode char copied from dtIndex_Form_014_Mode; only History_Index_014_Control branches on it.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' Stays False until History_Image_SetUP has replaced the button fonts once, so the fonts the
    ''' form started with are never disposed there, only fonts that method created itself.
    ''' </summary>
    Private pvFont_Created As Boolean

#End Region

#Region "History_Data_Table 定義"
    ''' <summary>
    ''' 1-based number of the history record shown, taken from the History_Entry of this form's
    ''' dtIndex row.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' Record the buttons display and the click handlers open; it is fetched again on load and on
    ''' every control call.
    ''' </summary>
    Private pvHistry_Data_Edit As History_Module_Table.Dummy_History_Data
#End Region

#Region "Extension_Data_Table 定義"
    ''' <summary>
    ''' 1-based extension entry taken from the record's Ext_Entry; it is set only when a
    ''' program-type file is opened.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is the program used to open a program-type file.
    ''' </summary>
    Private pvExtension_Data_Edit As History_Module_Table.Dummy_dtExtension_Data

#End Region

#End Region

    ''' <summary>
    ''' Runs when the form loads: it reads entry and mode, applies the form colors and the row's
    ''' geometry, sets the caption, builds the display and finally marks the row as displayed.
    ''' </summary>
    Private Sub History_Index_014_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        '       Index のEntry 取得
        pvIndex_Entry = History_Module_Table.dtIndex_Form_014_Entry
        ' The mode is stored but Load does not branch on it.
        pvIndex_Mode = History_Module_Table.dtIndex_Form_014_Mode

        '       Index データー 再定義
        Me.ForeColor = History_Module_Color.dtOption_Color_Form_Font
        Me.BackColor = History_Module_Color.dtOption_Color_Form_Color
        ' Position and size come from the index row, so whoever fills dtIndex decides where each
        ' tile sits.
        Me.Top = History_Module_Table.dtIndex(pvIndex_Entry - 1).Top
        Me.Left = History_Module_Table.dtIndex(pvIndex_Entry - 1).Left
        Me.Width = History_Module_Table.dtIndex(pvIndex_Entry - 1).Width
        Me.Height = History_Module_Table.dtIndex(pvIndex_Entry - 1).Height
        ' For example, a dtProgram_Process_ID of 1234 gives the caption
        ' "Access_History_Index_014(1234)".
        Me.Text = "Access_History_Index_014(" & History_Module_Table.dtProgram_Process_ID & ")"

        '       処理Entry,データー 取得
        pvHistry_Data_Entry = History_Module_Table.dtIndex(pvIndex_Entry - 1).History_Entry
        ' The record must be fetched before History_Image_SetUP, which reads pvHistry_Data_Edit
        ' for every text, color and the open actions.
        pvHistry_Data_Edit = History_Module_Table.dtHistory_Data(pvHistry_Data_Entry - 1)

        '       Image start up
        Call History_Image_SetUP()

        '       Open 時にOpen.でsetupする
        History_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "O"c
    End Sub

    ''' <summary>
    ''' Public entry point for driving a form that already exists; it re-reads entry and mode from
    ''' the shared fields on each call, so the form can be moved and pointed at another history
    ''' record before the mode action runs.
    ''' </summary>
    Public Sub History_Index_014_Control()
        '       生成時の処理

        '       Index のEntry 取得
        pvIndex_Entry = History_Module_Table.dtIndex_Form_014_Entry
        pvIndex_Mode = History_Module_Table.dtIndex_Form_014_Mode

        '       表示位置の定義
        Me.Top = History_Module_Table.dtIndex(pvIndex_Entry - 1).Top
        Me.Left = History_Module_Table.dtIndex(pvIndex_Entry - 1).Left
        Me.Width = History_Module_Table.dtIndex(pvIndex_Entry - 1).Width
        Me.Height = History_Module_Table.dtIndex(pvIndex_Entry - 1).Height

        '       処理Entry,データー 取得
        pvHistry_Data_Entry = History_Module_Table.dtIndex(pvIndex_Entry - 1).History_Entry
        ' Fetched again here so modes "R", "P" and "E" act on the record the index row points to
        ' now.
        pvHistry_Data_Edit = History_Module_Table.dtHistory_Data(pvHistry_Data_Entry - 1)

        '       Index を編集する
        Select Case pvIndex_Mode
            ' "O" reapplies the width and marks the row displayed, without redrawing texts or
            ' colors.
            Case "O"c
                Me.Width = History_Module_Table.dtIndex(pvIndex_Entry - 1).Width

                '               Mode を表示中にする
                History_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "O"c
            ' "S" paints all four data buttons in the selection colors; texts and the image button
            ' are left as they are.
            Case "S"c
                '               Verか、日付を選択された時
                History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

            ' "R" rebuilds fonts, texts, colors and icon from the current record.
            Case "R"c
                Call History_Image_SetUP()

            ' "P" clicks the image button in code, which toggles the row's check flag and redraws,
            ' then returns.
            Case "P"c
                Me.History_Index_Image_Button.PerformClick()
                Return

            ' "E" marks the row displayed first, then clicks the date button in code, which runs
            ' the same open action as a user click on any data button.
            Case "E"c
                '               Index 設定後すぐにすること。
                '               内容を編集する
                '               編集後、表示中に変更する
                History_Module_Table.dtIndex(pvIndex_Entry - 1).Mode = "O"c
                History_Date_Button.PerformClick()
                Return

            ' "T" jumps to the label that closes and disposes the form.
            Case "T"c
                '                running program から終了指示 
                GoTo End_Terminate

            ' "Q" returns without closing or disposing; any other mode does nothing beyond the
            ' geometry and record refresh above.
            Case "Q"c
                '               破棄を行わず、終了させる
                GoTo Quit_Terminate


        End Select


        ' Exit for "O", "S", "R" and unknown modes, so the labels below are reached only by GoTo.
        Return
End_Terminate:
        '       自爆
        Me.Close()
        ' After Close the base Dispose is called, then execution runs on into Quit_Terminate and
        ' returns.
        MyBase.Dispose()
Quit_Terminate:
        Return
    End Sub

    ''' <summary>
    ''' Rebuilds the tile in a fixed order: fonts sized by dtOption_Select_25, button texts, colors
    ''' by record status and color mode, then the icon by check flag, index status and image kind.
    ''' pvIndex_Entry and pvHistry_Data_Edit must already be set.
    ''' </summary>
    Private Sub History_Image_SetUP()
        '       Font のサイズ変更
        Dim pvFont As Font
        Dim pvFont_Bold As Font

        ' The current fonts are kept so the new fonts reuse their families at the new size.
        pvFont = History_Date_Button.Font
        pvFont_Bold = History_Index_Image_Button.Font

        ' The old fonts are captured before replacement and released only after the new ones are
        ' assigned, so no button still refers to a font when it is disposed.
        Dim pvOld_Fonts() As Font = {History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font}

        ' Options 0, 1 and 2 select 9, 9.5 and 10 point bold for the four data buttons.
        Select Case History_Module_Table.dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(pvFont.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(pvFont.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 10, FontStyle.Bold)
            ' Any other value, for example 5, is reset to 0 in the shared option and shown at 9
            ' point.
            Case Else
                History_Module_Table.dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvFont.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button gets 7.25 point regular in its previous family, whatever the size
        ' option.
        History_Index_Image_Button.Font = New Font(pvFont_Bold.FontFamily, 7.25)

        '       前回このFormで作成したFontを解放する
        If pvFont_Created Then
            ' On the first call this loop is skipped, so the form's initial fonts survive; from
            ' the second call on, the captured fonts are the ones this method created on its
            ' previous run.
            For Each pvOld_Font As Font In pvOld_Fonts
                pvOld_Font.Dispose()
            Next
        End If
        ' Set after the check, so the first call never disposes anything.
        pvFont_Created = True

        '       Data の再設定
        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' The two combined access modes are split over two lines, for example "<Created+Changed>"
        ' shows "<Created>" above "<Changed>"; any other mode is shown as stored.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' The access timestamp is shown as year/month/day on the first line and 24-hour
        ' hours:minutes:seconds on the second.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Status text, colors and icon are set only for status A, D or H; for any other status
        ' only the texts above change and the rest keeps its previous values.
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "D"c, "H"c

                '               Status index set  のFormは、0:最新 の場合なので個別にここでも色設定していい　2022/02/16
                Select Case pvHistry_Data_Edit.Status
                    ' Active records get their status text here; their colors then depend on the
                    ' index row's Color_Mode.
                    Case "A"c
                        History_Status_Button.Text = "Active"

                        '                       Active mode の色設定
                        Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Color_Mode
                            ' "N" colors by the record's ID: F uses folder colors, L uses shortcut
                            ' colors and anything else uses file colors.
                            Case "N"c
                                '               Active / Normal の色設定を行うのはこのControl のみ 2021/10/03
                                '               Active 時,Folder、Shortcut、File で異なる色にする。2022/02/16
                                Select Case pvHistry_Data_Edit.ID
                                    Case "F"c
                                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font

                                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font
                                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font
                                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Folder_Font
                                    Case "L"c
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
                            ' "S" takes both colors from the dtColor palette by the row's 1-based
                            ' numbers, e.g. Colro_B_No 3 and Colro_F_No 1 give back color
                            ' dtColor(2) and fore color dtColor(0); any other Color_Mode leaves
                            ' the colors unchanged.
                            Case "S"c
                                '               Name order
                                History_Date_Button.BackColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_History_Button.BackColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = History_Module_Color.dtColor(History_Module_Table.dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                        End Select

                    ' Hold and Delete ignore the color mode and always use their own status
                    ' colors.
                    Case "H"c
                        History_Status_Button.Text = "Hold"
                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                    Case "D"c
                        History_Status_Button.Text = "Delete"
                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Delete_Back
                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Delete_Font

                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Delete_Back
                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Delete_Font
                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Delete_Back
                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Delete_Font
                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Delete_Back
                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Delete_Font


                        '                   Case Else は Entry 0 の時しかもとおこないので、RED で表示する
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

                '               Image と Check を設定
                Dim pvImage_Entry As Integer

                ' 1-based index into dtIcon_ABC or dtExe_Program_Image, used only for image kinds
                ' A and P.
                pvImage_Entry = History_Module_Table.dtIndex(pvIndex_Entry - 1).Image_Number
                '               Check がOn のとき
                Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Check
                    ' A checked row shows the check icon and returns at once, so the check mark
                    ' hides the status and kind icons.
                    Case "C"c
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Check
                        Return
                End Select

                'Status が非アクテイヴ の時
                Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Status
                    ' The icon status is read from the index row's Status, not the record's, and
                    ' these returns skip the kind icon.
                    Case "D"c
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Delete
                        Return
                    Case "H"c
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Hold
                        Return
                End Select

                ' Kind icon: F gives the folder icon, A an entry of dtIcon_ABC, P a program image,
                ' and anything else clears the icon.
                Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Image_ID
                    Case "F"c
                        '                   Folder Image の設定
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Folder

                    Case "A"c

                        '                   File,Shortcut Image の設定
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtIcon_ABC(pvImage_Entry - 1).Image

                    Case "P"c

                        '                   Program Image の設定
                        History_Index_Image_Button.BackgroundImage = History_Module_Table.dtExe_Program_Image(pvImage_Entry - 1)
                    Case Else
                        History_Index_Image_Button.BackgroundImage = Nothing
                End Select

            ' Records with other statuses get no status text, colors or icon here.
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' All four data buttons share one open action, so a click on the date, history, status or file
    ''' button does the same thing.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_Status_Button.Click, History_History_Button.Click, History_File_Button.Click
        Call History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Opens what the record points to, chosen by record status and then by record ID. On success
    ''' the path is stored in dtHistory_Index_Access_Path; on failure a short message is positioned
    ''' near the form and shown. Statuses other than A, H and D do nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        '      Verか、日付を選択された時
        Select Case pvHistry_Data_Edit.Status
            ' Active and Hold records may both be opened.
            Case "A"c, "H"c
                Select Case pvHistry_Data_Edit.ID
                    ' ID "F" opens the folder path in Explorer.
                    Case "F"c

                        '                   Folder を開く
                        Try
                            Call Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            '                       Control 関数に渡すAccess Event Path を設定する 
                            History_Module_Table.dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            '                       表示 Position 変更
                            History_Module_Table.dtShort_Mag_Top = Me.Top
                            ' Each failure places the message at the form's top, 100 pixels right
                            ' of its left edge and 350 wide, then hands it to
                            ' History_Short_Msg_Form.
                            History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                            History_Module_Table.dtShort_Msg_Width = 350
                            History_Module_Table.dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                        "登録されたフォルダにアクセスできません。"
                            Call History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    ' ID "L" starts the path itself, so the shell opens the shortcut.
                    Case "L"c
                        '                   "*W"の確認
                        'ショートカットの処理
                        Try
                            ' The access path is recorded only after Process.Start returns without
                            ' throwing, so a failed launch never records an access.
                            Process.Start(pvHistry_Data_Edit.Path)

                            '                       Control 関数に渡すAccess Event Path を設定する 
                            History_Module_Table.dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            '                       表示 Position 変更
                            History_Module_Table.dtShort_Mag_Top = Me.Top
                            History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                            History_Module_Table.dtShort_Msg_Width = 350
                            History_Module_Table.dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                "登録されたショートカットにアクセスできません。"

                            Call History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    ' ID "D": index rows of image kind P open through the program registered in
                    ' the extension data, all others through Explorer.
                    Case "D"c

                        Select Case History_Module_Table.dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"c

                                '                   Program file の設定
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is 1-based, so Ext_Entry 2 reads dtExtension_Data(1).
                                pvExtension_Data_Edit = History_Module_Table.dtExtension_Data(pvExtension_Data_Entry - 1)

                                '                   Program を開く
                                Try
                                    ' The file path is wrapped in double quotes so a path with
                                    ' spaces reaches the program as one argument, e.g. C:\My
                                    ' Files\a.txt is passed as "C:\My Files\a.txt".
                                    Call Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")

                                    '                       Control 関数に渡すAccess Event Path を設定する 
                                    History_Module_Table.dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    '                       表示 Position 変更
                                    History_Module_Table.dtShort_Mag_Top = Me.Top
                                    History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                                    History_Module_Table.dtShort_Msg_Width = 350
                                    History_Module_Table.dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                            "登録されたファイルにアクセスできません。"

                                    Call History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try

                            Case Else
                                '                       "*W"の確認()
                                Try
                                    ' Files of other image kinds are handed to Explorer with their
                                    ' path.
                                    Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)

                                    '                       Control 関数に渡すAccess Event Path を設定する 
                                    History_Module_Table.dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    '                       表示 Position 変更
                                    History_Module_Table.dtShort_Mag_Top = Me.Top
                                    History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                                    History_Module_Table.dtShort_Msg_Width = 350
                                    History_Module_Table.dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                            "登録されたファイルにアクセスできません。"

                                    Call History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                End Select

            ' Deleted records are never launched; only a warning is shown, 300 wide instead of
            ' 350.
            Case "D"c
                '                   Delete file の file open は禁止

                '                       表示 Position 変更
                History_Module_Table.dtShort_Mag_Top = Me.Top
                History_Module_Table.dtShort_Msg_Left = Me.Left + 100
                History_Module_Table.dtShort_Msg_Width = 300
                History_Module_Table.dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                    "削除されたショートカットです。"

                Call History_Short_Msg_Form.History_Short_Msg_Control()
                Return

        End Select
    End Sub

    ''' <summary>
    ''' Flips the row's check flag: "C" becomes a space and any other value becomes "C", then
    ''' redraws so the check icon appears or the normal icon returns. Mode "P" reaches this same
    ''' handler.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        '      check 入れ替え

        If History_Module_Table.dtIndex(pvIndex_Entry - 1).Check = "C" Then
            History_Module_Table.dtIndex(pvIndex_Entry - 1).Check = " "c
        Else
            History_Module_Table.dtIndex(pvIndex_Entry - 1).Check = "C"c
        End If

        Call History_Image_SetUP()
        Return
    End Sub


    ''' <summary>
    ''' Only a right press asks for the index menu; left clicks go to the Click handler.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            Call History_Index_Image_Button_MouseDown_Proc()
        End If

    End Sub
    ''' <summary>
    ''' A right press on the date button puts this form's index row into dtIndex_Property, shows the
    ''' property dialog modally and disposes it once it closes.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            '               Property 設定
            History_Module_Table.dtIndex_Property = History_Module_Table.dtIndex(pvIndex_Entry - 1)

            '               Proprty 表示
            History_Index_Property_Form.ShowDialog()
            ' Disposing the default instance means the next right click works with a new dialog
            ' instance.
            History_Index_Property_Form.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Same property dialog for the file button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            '               Property 設定
            History_Module_Table.dtIndex_Property = History_Module_Table.dtIndex(pvIndex_Entry - 1)

            '               Proprty 表示
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same property dialog for the history button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            '               Property 設定
            History_Module_Table.dtIndex_Property = History_Module_Table.dtIndex(pvIndex_Entry - 1)

            '               Proprty 表示
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same property dialog for the status button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            '               Property 設定
            History_Module_Table.dtIndex_Property = History_Module_Table.dtIndex(pvIndex_Entry - 1)

            '               Proprty 表示
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Asks History_Menu_Form for the index menu; nothing from this form is passed with the
    ''' request.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        '               Menu On 要求
        Call History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
