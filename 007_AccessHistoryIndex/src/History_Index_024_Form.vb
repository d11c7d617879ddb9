''' <summary>
''' Access_History フォーム 024(070)
''' </summary>
Public Class History_Index_024_Form
    ''' <summary>
    ''' 1-based position of this form's entry in the shared dtIndex table. Every access subtracts 1,
    ''' so entry 1 reads dtIndex(0), and a value of 0 would fall outside the array.
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' One-letter command copied from dtIndex_Form_024_Mode. Only History_Index_024_Control
    ''' dispatches on it; Load copies it but never acts on it.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based position in History_Module_Table.dtHistory_Data, taken from the index entry's
    ''' History_Entry field. It is re-read on Load and on every Control call.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record this form displays and acts on. It supplies the button captions, the Status
    ''' and ID that choose colours and click behaviour, and the Path that gets launched.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' 1-based position in dtExtension_Data, taken from the record's Ext_Entry. It is set only when
    ''' a "D" record whose index Image_ID is "P" is clicked.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is used as the program that opens the history file.
    ''' </summary>
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' History_Index_024_Form Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub History_Index_024_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Load takes its entry number and mode from shared globals, so the caller must set
        ' dtIndex_Form_024_Entry and dtIndex_Form_024_Mode before the form is first shown.
        pvIndex_Entry = dtIndex_Form_024_Entry
        pvIndex_Mode = dtIndex_Form_024_Mode

        ' カラー設定
        Me.ForeColor = History_Module_Color.dtOption_Color_Form_Font
        Me.BackColor = History_Module_Color.dtOption_Color_Form_Color

        ' Position and size come straight from the index entry, so the form occupies the cell that
        ' dtIndex assigns to it.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The caption carries the value of dtProgram_Process_ID in parentheses after the fixed
        ' form name.
        Me.Text = "Access_History_Index_024(" & dtProgram_Process_ID & ")"

        ' The index entry points into the history table with a 1-based number. For example,
        ' History_Entry 5 loads dtHistory_Data(4).
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = History_Module_Table.dtHistory_Data(pvHistry_Data_Entry - 1)

        ' イメージセットアップ
        History_Image_SetUP()

        ' After the first full image setup the entry is marked "O", whatever mode the globals
        ' requested.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub

    ''' <summary>
    ''' History_Index_024_Form Control
    ''' </summary>
    Public Sub History_Index_024_Control()

        ' Control re-reads the same globals as Load, so one form instance can be pointed at
        ' another index entry or given a new command. The caller sets both globals before each
        ' call.
        pvIndex_Entry = dtIndex_Form_024_Entry
        pvIndex_Mode = dtIndex_Form_024_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The record is reloaded here, but captions, colours and icon are rebuilt only by the "R"
        ' path and the "P" path (through the image button click). After "O", "S", "E" or "Q" the
        ' display still shows the previous record's image.
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = History_Module_Table.dtHistory_Data(pvHistry_Data_Entry - 1)

        ' モード判定
        Select Case pvIndex_Mode

            ' O(Open)：オープン
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width

                ' "O" only re-applies the width and marks the entry as Open. Nothing is redrawn.
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' S(Select)：指定指標選択操作モード
            Case "S"
                ' 表示色設定
                History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                ' "S" paints all four data buttons in the selection colours and leaves the image
                ' button alone. These colours stay until History_Image_SetUP repaints, which
                ' happens on "R", on "P" or on an image-button click.
                History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

                History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

                History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

                History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Select_Font

            ' "R" rebuilds fonts, captions, colours and icon from the record that was just
            ' reloaded.
            Case "R"
                ' フォームイメージセットアップ
                History_Image_SetUP()

            ' P(Property)：指標プロパティ表示モード
            Case "P"
                ' "P" goes through the image button's Click handler. Each "P" therefore toggles
                ' the entry's Check flag and then rebuilds the image.
                History_Index_Image_Button.PerformClick()

            ' E(Execute)：実行
            Case "E"
                ' "E" marks the entry Open first. It then triggers the date button's Click, which
                ' runs the same launch logic as a user left-click on any data button.
                dtIndex(pvIndex_Entry - 1).Mode = "O"

                ' Button.PerformClick raises Click only when the button can be selected, so "E"
                ' has no effect while the form or the button is hidden or disabled.
                History_Date_Button.PerformClick()

            ' T(Terminate)：ターミネイト
            Case "T"
                ' "T" closes and disposes this instance. Its controls are released afterwards, so
                ' no further Control call may target this same object.
                Me.Close()
                Me.Dispose()

            ' "Q" is accepted and ignored. Any letter not listed also falls through with no
            ' effect.
            Case "Q"

        End Select

    End Sub

    ''' <summary>
    ''' イメージセットアップ
    ''' </summary>
    Private Sub History_Image_SetUP()
        ' Holds the entry's Image_Number, a 1-based index into dtIcon_ABC or dtExe_Program_Image
        ' depending on Image_ID.
        Dim pvCheck_No As Integer

        ' The current fonts are captured before any replacement. All four data buttons then take
        ' the date button's font family, and the image button keeps its own family.
        Dim d_Font As System.Drawing.Font = History_Date_Button.Font ' 日付ボタン
        Dim o_Font As System.Drawing.Font = History_Index_Image_Button.Font ' オプションボタン

        ' The shared option selects the bold size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt.
        ' Any other value is handled by Case Else.
        Select Case dtOption_Select_25

            Case 0

                History_Date_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 9, System.Drawing.FontStyle.Bold) ' 日付ボタン設定
                History_History_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 9, System.Drawing.FontStyle.Bold) ' 処理ボタン設定
                History_Status_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 9, System.Drawing.FontStyle.Bold) ' ステータスボタン設定
                History_File_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 9, System.Drawing.FontStyle.Bold) ' ファイルボタン設定

            Case 1

                History_Date_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 9.5, System.Drawing.FontStyle.Bold) ' 日付ボタン設定
                History_History_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 9.5, System.Drawing.FontStyle.Bold) ' 処理ボタン設定
                History_Status_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 9.5, System.Drawing.FontStyle.Bold) ' ステータスボタン設定
                History_File_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 9.5, System.Drawing.FontStyle.Bold) ' ファイルボタン設定

            Case 2

                History_Date_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 10, System.Drawing.FontStyle.Bold) ' 日付ボタン設定
                History_History_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 10, System.Drawing.FontStyle.Bold) ' 処理ボタン設定
                History_Status_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 10, System.Drawing.FontStyle.Bold) ' ステータスボタン設定
                History_File_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 10, System.Drawing.FontStyle.Bold) ' ファイルボタン設定

            Case Else

                ' An out-of-range option is written back as 0, so the shared setting is normalised
                ' for every later reader, as well as falling back to 9 pt here.
                dtOption_Select_25 = 0

                History_Date_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 9, System.Drawing.FontStyle.Bold) ' 日付ボタン設定
                History_History_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 9, System.Drawing.FontStyle.Bold) ' 処理ボタン設定
                History_Status_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 9, System.Drawing.FontStyle.Bold) ' ステータスボタン設定
                History_File_Button.Font = New System.Drawing.Font(d_Font.FontFamily, 9, System.Drawing.FontStyle.Bold) ' ファイルボタン設定

        End Select

        ' The image button always gets 7.25 pt in its original family with regular style,
        ' independent of the size option.
        History_Index_Image_Button.Font = New System.Drawing.Font(o_Font.FontFamily, 7.25)

        ' The file button caption is the record's Button field as stored.
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' Two combined access modes are split over two lines, for example "<Created+Changed>"
        ' becomes "<Created>" above "<Changed>". Every other mode is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf &
                                              "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf &
                                              "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' The date button shows the access date on one line and the time on a second line, using
        ' the "yyyy/MM/dd" and "HH:mm:ss" patterns.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Only statuses "A", "D" and "H" reach the status caption, colour and icon code. For any
        ' other status these keep whatever they showed before.
        Select Case pvHistry_Data_Edit.Status

            Case "A", "D", "H"

                ' ステータス
                Select Case pvHistry_Data_Edit.Status

                    ' Active(有効)
                    Case "A"

                        History_Status_Button.Text = "Active"

                        ' Colour choice for an Active record depends on the index entry's
                        ' Color_Mode. "N" colours by record type, "S" uses the entry's own palette
                        ' numbers, and any other value leaves the colours unchanged.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode

                            ' SUCCESS(正)
                            Case "N"

                                ' Record type picks the scheme: "F" uses the folder colours, "L"
                                ' the shortcut colours, and every other ID the file colours.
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

                            ' Colro_B_No and Colro_F_No are 1-based palette numbers into dtColor.
                            ' For example, Colro_B_No 3 with Colro_F_No 1 gives background
                            ' dtColor(2) and text dtColor(0).
                            Case "S"
                                ' 表示色設定
                                History_Date_Button.BackColor = History_Module_Color.dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = History_Module_Color.dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_History_Button.BackColor = History_Module_Color.dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = History_Module_Color.dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_Status_Button.BackColor = History_Module_Color.dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = History_Module_Color.dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                                History_File_Button.BackColor = History_Module_Color.dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = History_Module_Color.dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)

                        End Select

                    ' Hold(保留)
                    Case "H"

                        ' Hold overrides Color_Mode: all four buttons take the hold colours.
                        History_Status_Button.Text = "Hold"

                        History_Date_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_History_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_Status_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                        History_File_Button.BackColor = History_Module_Color.dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = History_Module_Color.dtOption_Color_Index_Hold_Font

                    ' Delete(削除)
                    Case "D"

                        ' Delete also overrides Color_Mode, using the delete colours on all four
                        ' buttons.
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

                ' Read before the branches below, although only the "A" and "P" icon cases use it.
                pvCheck_No = dtIndex(pvIndex_Entry - 1).Image_Number

                ' 選択(Chek)
                If dtIndex(pvIndex_Entry - 1).Check = "C"c Then

                    History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Check

                Else

                    ' The icon follows the index entry's Status, whereas the colours and status
                    ' caption above follow the history record's Status.
                    Select Case dtIndex(pvIndex_Entry - 1).Status
                        ' 削除(Delete)
                        Case "D"
                            History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Delete

                        ' 保留(Hold)
                        Case "H"
                            History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Hold

                        Case Else
                            ' Image_ID selects the icon source. "F" gives the fixed folder icon.
                            ' "A" with Image_Number 2 gives dtIcon_ABC(1).Image. "P" gives the
                            ' matching dtExe_Program_Image slot. Any other ID clears the image.
                            Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                Case "F"
                                    History_Index_Image_Button.BackgroundImage = History_Module_Table.dtControl_Icon_Folder
                                Case "A"
                                    History_Index_Image_Button.BackgroundImage = History_Module_Table.dtIcon_ABC(pvCheck_No - 1).Image
                                Case "P"
                                    History_Index_Image_Button.BackgroundImage = History_Module_Table.dtExe_Program_Image(pvCheck_No - 1)
                                Case Else
                                    History_Index_Image_Button.BackgroundImage = Nothing
                            End Select
                    End Select
                End If

        End Select

    End Sub

    ' イベント処理
    ''' <summary>
    ''' History_Data_Button_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click,
                                                                                    History_History_Button.Click,
                                                                                    History_Status_Button.Click,
                                                                                    History_File_Button.Click
        ' 選択Button処理
        History_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' History_Index_Button_Click_Proc_Menu
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        ' Left-click behaviour depends on the record's Status. "A" and "H" launch the target, "D"
        ' only shows a message, and any other status does nothing.
        Select Case pvHistry_Data_Edit.Status

            ' Active(有効) / Hold(保留)
            Case "A", "H"

                ' The record ID chooses how Path is launched. "F" opens it in Explorer, "L" starts
                ' it directly, "D" opens it as a file, and any other ID does nothing.
                Select Case pvHistry_Data_Edit.ID

                    ' Folder Processing
                    Case "F"
                        Try
                            ' The path is wrapped in double quotes so that a folder name
                            ' containing spaces reaches Explorer as one argument.
                            Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")

                            ' dtHistory_Index_Access_Path is updated only when Process.Start
                            ' returns without throwing.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path

                        Catch ex As Exception
                            ' On failure the shared message globals are filled first (top aligned
                            ' with this form, 100 px to the right, 350 px wide), and then the
                            ' message form is invoked.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350

                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                          "登録されたフォルダにアクセスできません。"

                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    ' Short cut Processing
                    Case "L"
                        Try
                            ' A shortcut's path is passed unquoted as the file to start, without
                            ' Explorer.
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

                    ' File Processing
                    Case "D"
                        ' For file records the index entry's Image_ID decides the launcher. "P"
                        ' uses the registered extension program, and anything else hands the file
                        ' to Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Ext_Entry is 1-based, so Ext_Entry 1 selects
                                ' dtExtension_Data(0).
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry

                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)

                                Try
                                    ' The extension's Path is the executable, and the quoted
                                    ' history path is its single argument.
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
                                    Process.Start("EXPLORER.EXE", """" & pvHistry_Data_Edit.Path & """")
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

            ' Delete(削除)
            Case "D"

                ' A deleted record is never launched. It only produces a warning, with a narrower
                ' width of 300.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300

                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                          "削除されたショートカットです。"

                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select

    End Sub

    ''' <summary>
    ''' History_Index_Image_Button_Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        ' Toggles the entry's Check between "C" and a space. Any value other than "C" becomes "C",
        ' so a first click checks the entry.
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "c
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        ' Rebuilds the image so the check icon appears or disappears. The icon changes only for
        ' records whose Status is "A", "D" or "H".
        History_Image_SetUP()

    End Sub

    ''' <summary>
    ''' History_Index_Image_Button_MouseDown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only a right press is handled here. A left click on the image button goes to the Click
        ' handler and toggles the check.
        If e.Button = MouseButtons.Right Then

            ' A right press on the image button opens the index menu through History_Menu_Form.
            History_Index_Image_Button_MouseDown_Proc()

        End If
    End Sub

    ''' <summary>
    ''' History_Data_Button_MouseDown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown

        ' A right press opens the property dialog, while a left click still reaches
        ' History_Data_Button_Click through the Click event.
        If e.Button = MouseButtons.Right Then

            ' The entry is published through dtIndex_Property before the dialog opens, so the
            ' dialog reads the entry belonging to this form.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            ' ShowDialog blocks until the dialog closes. Disposing it afterwards makes the next
            ' reference to the default instance create a fresh form.
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' History_File_Button_MouseDown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown

        ' Same right-press handling as the date button, applied to the file button.
        If e.Button = MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' History_History_Button_MouseDown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown

        ' Same right-press handling as the date button, applied to the history button.
        If e.Button = MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' History_Status_Button_MouseDown
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown

        ' Same right-press handling as the date button, applied to the status button.
        If e.Button = MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)

            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()

        End If
    End Sub

    ' 処理
    ''' <summary>
    ''' History_Index_Image_Button_MouseDown_Proc
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        ' Passes the right-press on the image button to the shared menu form, which handles the
        ' index menu request.
        History_Menu_Form.History_Index_Menu_Request()

    End Sub

End Class
