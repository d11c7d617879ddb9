''' <summary>
''' Shows one access-history index entry as a row of buttons and acts on it. On load, and on each
''' call of History_Index_041_Control, it reads its 1-based entry number and a mode letter from
''' shared globals. It takes its position and size from that dtIndex record, binds to the matching
''' dtHistory_Data record, and lets History_Image_SetUP fill in the button texts, fonts, colours and
''' icon. A click on a data button opens the stored path through Process.Start. A left click on the
''' image button toggles the check mark, a right click on it opens the index menu, and a right click
''' on a data button opens the property dialog for the entry.
''' </summary>
Public Class History_Index_041_Form
    ''' <summary>
    ''' 1-based number of this form's record in dtIndex; every lookup subtracts 1, so entry 1 reads
    ''' dtIndex(0).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Single-letter command taken from dtIndex_Form_041_Mode; History_Index_041_Control branches
    ''' on it.
    ''' </summary>
    Private pvIndex_Mode As Char

    ''' <summary>
    ''' 1-based number of the history record shown, copied from the index record's History_Entry.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' The history record whose Path, ID, Status, Access_Mode and Access_Date drive both the
    ''' display and the launch.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data

    ''' <summary>
    ''' 1-based number into dtExtension_Data; set only when launching an index entry whose Image_ID
    ''' is "P".
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' Reads the entry number and mode from the shared globals, so the caller must set
    ''' dtIndex_Form_041_Entry and dtIndex_Form_041_Mode before the form loads.
    ''' </summary>
    Private Sub History_Index_041_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_041_Entry
        pvIndex_Mode = dtIndex_Form_041_Mode

        ' フォームの設定（位置・サイズ）
        ' コントロールの色変更
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Geometry comes from the index record, which lets the caller place each entry form from
        ' stored values.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The title carries the running process ID from dtProgram_Process_ID.
        Me.Text = "Access_History_Index_041(" & dtProgram_Process_ID & ")"

        ' データーの設定
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' History_Entry is also 1-based: a value of 5 reads dtHistory_Data(4).
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' イメージコントロールの設定
        History_Image_SetUP()

        ' Writes mode "O" back to the index record once setup is done; the "O" and "E" branches of
        ' the Control method write the same value.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub

    ''' <summary>
    ''' Called on an already loaded form; it re-reads both globals on every call, so the caller sets
    ''' them first, then the form is repositioned, rebound to its history record and handled by
    ''' mode.
    ''' </summary>
    Public Sub History_Index_041_Control()
        pvIndex_Entry = dtIndex_Form_041_Entry
        pvIndex_Mode = dtIndex_Form_041_Mode

        ' フォームの設定（位置・サイズ）
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' データーの設定
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)


        ' "O" resizes and records "O"; "S" paints the four data buttons in the selection colours;
        ' "R" redraws everything; "P" toggles the check mark; "E" runs the launch path; "T" closes
        ' the form; "Q" and any other letter leave it as it is.
        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                Exit Sub
            ' Only the four data buttons get the selection colours; the image button and the texts
            ' keep what History_Image_SetUP gave them.
            Case "S"
                ' コントロールの色変更
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' Rebuilds texts, colours and icon from the record just rebound above, so changes to
            ' dtIndex or dtHistory_Data become visible.
            Case "R"
                ' イメージコントロールの設定
                History_Image_SetUP()
            ' PerformClick goes through History_Index_Image_Button_Click, which flips the check
            ' flag and redraws.
            Case "P"
                History_Index_Image_Button.PerformClick()
            ' Sets the index record's mode to "O" before the simulated click, which then reaches
            ' History_Index_Button_Click_Proc_Menu and may start a process.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            ' Close is followed by Dispose on the base form, so the instance is not reused after a
            ' "T" request.
            Case "T"
                Me.Close()
                MyBase.Dispose()
            Case "Q"
        End Select


    End Sub

    ''' <summary>
    ''' Fills the display from pvHistry_Data_Edit and the index record in a fixed order: fonts, file
    ''' and history texts, date text, then status text and colours, then the icon. The early exits
    ''' skip only the later steps.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim pvDate_Item_Font As Font = History_Date_Button.Font
        Dim pvIndex_Font As Font = History_Index_Image_Button.Font

        ' dtOption_Select_25 picks the bold size of the four data buttons: 0 gives 9.0 pt, 1 gives
        ' 9.5 pt, 2 gives 10.0 pt, keeping the current font family.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(pvDate_Item_Font.FontFamily, 9.0, FontStyle.Bold)
                History_History_Button.Font = New Font(pvDate_Item_Font.FontFamily, 9.0, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvDate_Item_Font.FontFamily, 9.0, FontStyle.Bold)
                History_File_Button.Font = New Font(pvDate_Item_Font.FontFamily, 9.0, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(pvDate_Item_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvDate_Item_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvDate_Item_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvDate_Item_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(pvDate_Item_Font.FontFamily, 10.0, FontStyle.Bold)
                History_History_Button.Font = New Font(pvDate_Item_Font.FontFamily, 10.0, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvDate_Item_Font.FontFamily, 10.0, FontStyle.Bold)
                History_File_Button.Font = New Font(pvDate_Item_Font.FontFamily, 10.0, FontStyle.Bold)
            ' Any other value is written back as 0 in the shared option, so later calls see a
            ' valid setting, and the 9.0 pt size is used.
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvDate_Item_Font.FontFamily, 9.0, FontStyle.Bold)
                History_History_Button.Font = New Font(pvDate_Item_Font.FontFamily, 9.0, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvDate_Item_Font.FontFamily, 9.0, FontStyle.Bold)
                History_File_Button.Font = New Font(pvDate_Item_Font.FontFamily, 9.0, FontStyle.Bold)

        End Select

        ' The image button always gets a regular 7.25 pt font in its current family, whatever the
        ' size option.
        History_Index_Image_Button.Font = New Font(pvIndex_Font.FontFamily, 7.25)

        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' The two combined access modes are split over two lines with CR LF; any other value is
        ' shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & Chr(13) & Chr(10) & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & Chr(13) & Chr(10) & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' The date button shows the access time on two lines, first "yyyy/MM/dd" and then
        ' "HH:mm:ss".
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & Chr(13) & Chr(10) & _
                                   Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")


        ' Only statuses "A", "D" and "H" go on; for any other status the routine returns here, so
        ' the status text, colours and icon keep their previous values.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
            Case Else
                Exit Sub
        End Select

        Select Case pvHistry_Data_Edit.Status
            Case "A"
                History_Status_Button.Text = "Active"
                ' For active records the index record's Color_Mode chooses the scheme: "N" uses
                ' the option colours by record type, "S" uses the entry's own palette numbers.
                Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                    Case "N"
                        ' ID "F" takes the folder colours, "L" the shortcut colours, and any other
                        ' ID the file colours.
                        Select Case pvHistry_Data_Edit.ID
                            Case "F"
                                ' コントロールの色変更
                                History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                History_History_Button.BackColor = dtOption_Color_Index_Folder_Back   '#1320
                                History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font

                            Case "L"
                                ' コントロールの色変更
                                History_Date_Button.BackColor = dtOption_Color_Shcat_Button
                                History_Date_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                History_History_Button.BackColor = dtOption_Color_Shcat_Button    '#1320
                                History_History_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                History_Status_Button.BackColor = dtOption_Color_Shcat_Button
                                History_Status_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                History_File_Button.BackColor = dtOption_Color_Shcat_Button
                                History_File_Button.ForeColor = dtOption_Color_Shcat_Button_Font

                            Case Else
                                ' コントロールの色変更
                                History_Date_Button.BackColor = dtOption_Color_Index_File_Back
                                History_Date_Button.ForeColor = dtOption_Color_Index_File_Font
                                History_History_Button.BackColor = dtOption_Color_Index_File_Back     '#1320
                                History_History_Button.ForeColor = dtOption_Color_Index_File_Font
                                History_Status_Button.BackColor = dtOption_Color_Index_File_Back
                                History_Status_Button.ForeColor = dtOption_Color_Index_File_Font
                                History_File_Button.BackColor = dtOption_Color_Index_File_Back
                                History_File_Button.ForeColor = dtOption_Color_Index_File_Font
                        End Select

                    ' Colro_B_No and Colro_F_No are 1-based into dtColor: background number 4 and
                    ' font number 1 give dtColor(3) on dtColor(0).
                    Case "S"
                        ' コントロールの色変更
                        History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                        History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)   '#1320
                        History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                        History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                        History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                End Select

            ' Held records always use the hold colours, whatever Color_Mode is.
            Case "H"
                History_Status_Button.Text = "Hold"
                ' コントロールの色変更
                History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                History_History_Button.BackColor = dtOption_Color_Index_Hold_Back   '#1320
                History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font

            ' Deleted records always use the delete colours, whatever Color_Mode is.
            Case "D"
                History_Status_Button.Text = "Delete"
                ' コントロールの色変更
                History_Date_Button.BackColor = dtOption_Color_Index_Delete_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Delete_Font
                History_History_Button.BackColor = dtOption_Color_Index_Delete_Back     '#1320
                History_History_Button.ForeColor = dtOption_Color_Index_Delete_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Delete_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Delete_Font
                History_File_Button.BackColor = dtOption_Color_Index_Delete_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Delete_Font
            Case Else
                History_Status_Button.Text = "------"
                ' コントロールの色変更
                History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
        End Select

        ' アイコン・イメージの番号取得
        Dim pvImage_No As Integer
        ' Image_Number is 1-based and is used only by the "A" and "P" image cases below.
        pvImage_No = dtIndex(pvIndex_Entry - 1).Image_Number

        ' A set check flag shows the check icon in place of every other icon, whatever the status
        ' or Image_ID.
        If dtIndex(pvIndex_Entry - 1).Check = "C"c Then
            History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
        Else
            ' This test uses the index record's Status, not the history record's; "D" or "H" there
            ' shows its icon and skips the Image_ID lookup.
            Select Case dtIndex(pvIndex_Entry - 1).Status
                Case "D"
                    History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                    Exit Sub
                Case "H"
                    History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                    Exit Sub
                Case Else
            End Select
            ' "F" shows the folder icon, "A" a registered icon, "P" a registered program image,
            ' and any other ID clears the image.
            Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                Case "F"
                    History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder

                Case "A"
                    ' 登録されたアイコン
                    History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvImage_No - 1).Image

                Case "P"
                    ' 登録されたイメージ
                    History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvImage_No - 1)

                Case Else
                    History_Index_Image_Button.BackgroundImage = Nothing

            End Select

        End If
    End Sub

    ''' <summary>
    ''' All four data buttons share one left-click handler, so each launches the same entry.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, _
                                                                              History_File_Button.Click, _
                                                                              History_Status_Button.Click, _
                                                                              History_History_Button.Click

        History_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Decides from the history record whether and how to open its Path. The outcome goes into
    ''' dtHistory_Index_Access_Path on success, or into a short message through the dtShort_*
    ''' globals and History_Short_Msg_Form on failure.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        ' Active and held records go on to launch; a deleted record shows a warning; any other
        ' status returns with no message.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
            Case "D"
                ' エラーメッセージの表示
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & _
                              "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
                Exit Sub
            Case Else
                Exit Sub
        End Select

        ' The history ID chooses the launch: "F" opens the folder in Explorer, "L" hands the path
        ' to the shell, "D" opens it in a registered program or Explorer; other IDs do nothing.
        Select Case pvHistry_Data_Edit.ID
            Case "F"
                ' エクスプローラの実行
                Try
                    ' The path is wrapped in double quotes so that Explorer receives a path with
                    ' spaces as one argument.
                    Process.Start("EXPLORER.EXE", Chr(34) & pvHistry_Data_Edit.Path & Chr(34))
                    ' Because it comes after Process.Start, the access path is recorded only when
                    ' the start did not throw.
                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                Catch ex As Exception
                    ' エラーメッセージの表示
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & _
                                  "登録されたフォルダにアクセスできません。"
                    History_Short_Msg_Form.History_Short_Msg_Control()
                End Try

            Case "L"
                ' ショートカットの実行
                Try
                    ' Without arguments, Process.Start lets the shell open the path by its file
                    ' type, which is how a shortcut is run.
                    Process.Start(pvHistry_Data_Edit.Path)
                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                Catch ex As Exception
                    ' エラーメッセージの表示
                    dtShort_Mag_Top = Me.Top
                    dtShort_Msg_Left = Me.Left + 100
                    dtShort_Msg_Width = 350
                    dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & _
                                  "登録されたショートカットにアクセスできません。"
                    History_Short_Msg_Form.History_Short_Msg_Control()
                End Try

            Case "D"
                ' The choice follows the index record's Image_ID, not the history ID: "P" uses the
                ' program registered for the extension.
                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                    Case "P"
                        ' データーの設定
                        pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                        ' Ext_Entry is 1-based into dtExtension_Data; its Path is the program
                        ' started with the quoted file path as its argument.
                        pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)

                        ' 登録されているエクスプローラの実行
                        Try

                            Process.Start(pvExtension_Data_Edit.Path, Chr(34) & pvHistry_Data_Edit.Path & Chr(34))
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' エラーメッセージの表示
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & _
                                          "登録されたファイルにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    ' Without a registered program the file path goes to Explorer, quoted the same
                    ' way.
                    Case Else

                        ' 登録されたデータの実行
                        Try
                            Process.Start("EXPLORER.EXE", Chr(34) & pvHistry_Data_Edit.Path & Chr(34))
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' エラーメッセージの表示
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & Chr(13) & Chr(10) & _
                                          "登録されたファイルにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                End Select
        End Select


    End Sub

    ''' <summary>
    ''' Flips the index record's check flag between "C" and a space, then redraws so the icon
    ''' switches to or from the check icon.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        Dim Image_Check_Mode As String
        Image_Check_Mode = dtIndex(pvIndex_Entry - 1).Check

        If Image_Check_Mode = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        ' イメージコントロールの設定
        History_Image_SetUP()

    End Sub

    ''' <summary>
    ''' Only the right button opens the menu; the left button is handled by the Click event.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    ''' <summary>
    ''' A right press copies this entry's index record into dtIndex_Property, then shows the
    ''' property dialog modally and disposes it once it closes; the other three data buttons do the
    ''' same.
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

    ''' <summary>
    ''' Passes the menu request to History_Menu_Form; this form keeps no state for it.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()

    End Sub
End Class
