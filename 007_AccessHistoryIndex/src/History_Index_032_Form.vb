''' <summary>
''' Shows one history record as four text buttons (date, access kind, status, title) plus an icon
''' button, and turns clicks on them into opening the recorded folder, shortcut or file. The caller
''' chooses the record by setting the shared dtIndex_Form_032_Entry and dtIndex_Form_032_Mode before
''' it loads the form or calls History_Index_032_Control. Both paths copy that 1-based entry number,
''' take the form's bounds from the dtIndex entry and fetch the matching dtHistory_Data record.
''' History_Image_SetUP then draws text, fonts, colors and icon from the record and the index entry.
''' Left clicks on the text buttons open the target, the icon button toggles a check mark and
''' redraws, and right clicks open the property dialog or the menu form.
''' </summary>
Public Class History_Index_032_Form
    ''' <summary>
    ''' 1-based position of this window's entry in dtIndex. Every use subtracts 1, so entry 5 reads
    ''' dtIndex(4).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' One-character request copied from dtIndex_Form_032_Mode. History_Index_032_Control
    ''' dispatches on it.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based position of the shown record in dtHistory_Data, taken from the index entry's
    ''' History_Entry.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    Private pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' 1-based position in dtExtension_Data. It is set only when a file is about to be opened
    ''' through its associated program.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data
    ''' <summary>
    ''' Stays False until History_Image_SetUP has replaced the button fonts once. After that, the
    ''' fonts being replaced are ones this form created itself, so they can be disposed.
    ''' </summary>
    Private pvFont_Created As Boolean

    Private Sub History_Index_032_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The entry and mode are read from shared variables, so the caller must set them before
        ' the form loads.
        pvIndex_Entry = dtIndex_Form_032_Entry
        pvIndex_Mode = dtIndex_Form_032_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Position and size come from the stored index entry, so the window reappears where that
        ' entry says.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The caption carries dtProgram_Process_ID, which tells apart windows of different running
        ' instances.
        Me.Text = "Access_History_Index_032(" & dtProgram_Process_ID & ")"
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' Drawing below reads only pvHistry_Data_Edit, so the record has to be fetched before
        ' History_Image_SetUP runs.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        History_Image_SetUP()
        ' "O" marks the index entry as open once it is drawn.
        dtIndex(pvIndex_Entry - 1).Mode = "O"
    End Sub
    ''' <summary>
    ''' Re-reads the shared entry and mode, so one form instance can be retargeted and driven by the
    ''' caller without reloading. Bounds and the record are refreshed on every call before the mode
    ''' is acted on.
    ''' </summary>
    Public Sub History_Index_032_Control()
        pvIndex_Entry = dtIndex_Form_032_Entry
        pvIndex_Mode = dtIndex_Form_032_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        ' Modes that are not listed, and "Q", do nothing beyond that refresh.
        Select Case pvIndex_Mode
            Case "O"            'Open
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' Only recolors the four text buttons with the selection colors. Text and icon are
            ' kept, and the next redraw replaces these colors.
            Case "S"            '選択
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"            'ReDraw
                History_Image_SetUP()
            ' Simulates a click on the icon button, which toggles the check mark and redraws.
            Case "P"            'Push
                History_Index_Image_Button.PerformClick()
            ' Marks the entry open first and then clicks the date button. That opens the recorded
            ' target exactly as a user's left click would.
            Case "E"            'select on,OpenとPerform
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            Case "T"

                ' Closes and disposes this instance. The caller has to set up and show a new one
                ' to display the entry again.
                Close()
                MyBase.Dispose()
            Case "Q"

        End Select
    End Sub

    ''' <summary>
    ''' Builds fonts, texts, colors and icon from pvHistry_Data_Edit and the dtIndex entry. It is
    ''' called on load, on a redraw request and after each check toggle.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim wrkImg_No As Integer
        Dim wrkFont As Font
        Dim wrkMessageFont As Font
        Dim wrkAccess_Mode As String
        wrkFont = History_Date_Button.Font
        wrkMessageFont = History_Index_Image_Button.Font
        ' The current fonts are captured before they are replaced, so they can be disposed
        ' afterwards.
        Dim wrkOld_Fonts() As Font = {History_Date_Button.Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, History_Index_Image_Button.Font}
        ' dtOption_Select_25 picks the bold size of the four text buttons: 0 gives 9, 1 gives 9.5
        ' and 2 gives 10 points.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(wrkFont.FontFamily, 9.0, FontStyle.Bold)
                History_History_Button.Font = New Font(wrkFont.FontFamily, 9.0, FontStyle.Bold)
                History_Status_Button.Font = New Font(wrkFont.FontFamily, 9.0, FontStyle.Bold)
                History_File_Button.Font = New Font(wrkFont.FontFamily, 9.0, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(wrkFont.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(wrkFont.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(wrkFont.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(wrkFont.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(wrkFont.FontFamily, 10.0, FontStyle.Bold)
                History_History_Button.Font = New Font(wrkFont.FontFamily, 10.0, FontStyle.Bold)
                History_Status_Button.Font = New Font(wrkFont.FontFamily, 10.0, FontStyle.Bold)
                History_File_Button.Font = New Font(wrkFont.FontFamily, 10.0, FontStyle.Bold)
            ' Any other value, such as 7, is written back to the shared option as 0 and drawn at 9
            ' points.
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(wrkFont.FontFamily, 9.0, FontStyle.Bold)
                History_History_Button.Font = New Font(wrkFont.FontFamily, 9.0, FontStyle.Bold)
                History_Status_Button.Font = New Font(wrkFont.FontFamily, 9.0, FontStyle.Bold)
                History_File_Button.Font = New Font(wrkFont.FontFamily, 9.0, FontStyle.Bold)
        End Select
        ' The icon button keeps its own font family at a regular 7.25 points.
        History_Index_Image_Button.Font = New Font(wrkMessageFont.FontFamily, 7.25)
        ' Fonts from the first call still belong to the designer, so they are left alone. On later
        ' calls the fonts made by the previous call are disposed.
        If pvFont_Created Then
            For Each wrkOld_Font As Font In wrkOld_Fonts
                wrkOld_Font.Dispose()
            Next
        End If
        pvFont_Created = True
        'タイトル
        History_File_Button.Text = pvHistry_Data_Edit.Button
        'ファイル変更日時
        wrkAccess_Mode = pvHistry_Data_Edit.Access_Mode
        ' The two combined access kinds are split over two lines, so "<Created+Changed>" shows
        ' "<Created>" above "<Changed>". Every other value is shown unchanged.
        Select Case wrkAccess_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' Date and time go on separate lines, for example a time shown as "13:05:09" below the
        ' "yyyy/MM/dd" date.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Texts, colors and icon are set only for statuses A, D and H. Any other status leaves the
        ' buttons as they were.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"                '<Active状態> 
                        History_Status_Button.Text = "Active"
                        ' For an active record, the index entry's Color_Mode decides the colors.
                        ' Any mode other than "N" or "S" keeps the current colors.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"                '<裏面色優先> 
                                ' The record ID picks the color pair: "F" takes the folder colors,
                                ' "L" the shortcut colors and anything else the file colors.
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
                            Case "S"                    '<指定色優先> 
                                ' The index entry stores 1-based palette numbers for back and fore
                                ' color, so Colro_B_No 3 reads dtColor(2).
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    Case "H"                        '<Hold状態> 
                        History_Status_Button.Text = "Hold"
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case "D"                        '<Del状態> 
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
                wrkImg_No = dtIndex(pvIndex_Entry - 1).Image_Number
                ' A checked entry always shows the check icon and skips the rest. So the check
                ' mark hides the delete, hold and type icons until it is cleared.
                If dtIndex(pvIndex_Entry - 1).Check = "C" Then
                    '<Cehck状態> 
                    History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                    Exit Sub
                End If
                ' The icon follows the index entry's own Status, not the history record's status
                ' used above.
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"                        '<Del状態> 
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                    Case "H"                        '<Hold状態> 
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                    Case Else
                        ' Image_ID picks the icon source. "A" and "P" use the entry's 1-based
                        ' Image_Number into dtIcon_ABC or dtExe_Program_Image, and any other ID
                        ' clears the image.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "F"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                            Case "A"
                                History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wrkImg_No - 1).Image
                            Case "P"
                                History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wrkImg_No - 1)
                            Case Else
                                History_Index_Image_Button.BackgroundImage = Nothing
                        End Select
                End Select

            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' All four text buttons share one left-click action, so it does not matter which part of the
    ''' record is clicked.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) _
        Handles History_File_Button.Click, History_Status_Button.Click, History_History_Button.Click, History_Date_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Opens the target of the record. Only statuses A and H open anything, D shows a notice, and
    ''' any other status or ID does nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            ' Folders are opened by passing the path to Explorer.
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' dtHistory_Index_Access_Path is updated only after the start call
                            ' returns without an exception.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As System.Exception
                            ' On failure a short message window is placed 100 pixels right of this
                            ' form at the same top, 350 wide, through the shared message
                            ' variables.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"                            'シャートカット
                        Try
                            ' Shortcuts are started directly from their path, so the shell
                            ' resolves the link.
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As System.Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    Case "D"                            'EXEとファイル
                        ' For files, the index entry's Image_ID decides whether a registered
                        ' program is used or Explorer opens the file.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"                            'プログラムの場合
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' The history record's Ext_Entry is 1-based and picks the program
                                ' whose Path becomes the executable.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The file path is wrapped in double quotes, so a path
                                    ' containing spaces reaches the program as one argument.
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As System.Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else                               'それ以外
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As System.Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted record is never opened. It only gets a 300-wide notice at the same offset
            ' as the failure messages.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select
    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a single space, then redraws so the check icon appears or the
    ''' normal icon returns.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) _
        Handles History_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        History_Image_SetUP()
    End Sub
    ''' <summary>
    ''' A right click on the icon opens the menu instead of toggling the check mark. A left click
    ''' still raises Click as well.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub
    ''' <summary>
    ''' A right click on any text button copies this index entry into dtIndex_Property. The property
    ''' form then runs modally and is disposed once it closes.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Asks the menu form to show its index menu. Which entry it acts on is left to the menu form's
    ''' own shared state.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
