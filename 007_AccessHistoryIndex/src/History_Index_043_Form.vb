' Shows one entry of a shared history index as a small window tile, with four text buttons for
' date, access mode, status and name, and one image button for the icon. Load and
' History_Index_043_Control both read the entry number and mode from the globals
' dtIndex_Form_043_Entry and dtIndex_Form_043_Mode. They place the window from the matching
' dtIndex item and pick its record from dtHistory_Data, so other code must set those globals
' before calling Control. History_Image_SetUP repaints the tile from that record and index item. A
' left click on a text button launches the record's path, a click on the image toggles a check
' mark, and right clicks open the property dialog or the index menu.
Partial Public Class History_Index_043_Form
#Region "início Declaração de Variáveis Locais"
    ''' <summary>
    ''' A 1-based position in dtIndex: every access subtracts one, so entry 3 reads dtIndex(2), and
    ''' a value of 0 would index -1.
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' A mode character copied from dtIndex_Form_043_Mode; History_Index_043_Control chooses its
    ''' action from it.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' A 1-based record number into dtHistory_Data, taken from the index item's History_Entry.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' The history record on show, read again on Load and on every Control call;
    ''' History_Image_SetUP and the launch code read it.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' A 1-based record number into dtExtension_Data; only the launch path for data records with
    ''' image ID "P" sets it.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data
#End Region
#Region "início Load and Control Event" '────────────────────────────────────────────────────
    ''' <summary>
    ''' The order matters here: pvIndex_Entry must be set before the geometry lines, and
    ''' pvHistry_Data_Edit must be loaded before History_Image_SetUP, which reads both.
    ''' </summary>
    Private Sub History_Index_043_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pvIndex_Entry = dtIndex_Form_043_Entry
        pvIndex_Mode = dtIndex_Form_043_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        ' The caption carries dtProgram_Process_ID, so windows from different program processes
        ' can be told apart.
        Me.Text = "Access_History_Index_043(" & dtProgram_Process_ID & ")"
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        History_Image_SetUP()
        ' The index item is marked open only after the tile has been fully drawn.
        dtIndex(pvIndex_Entry - 1).Mode = "O"       'Window Open Mode
    End Sub
    ''' <summary>
    ''' The entry point used by other code. It reads the globals again on each call, so the same
    ''' form can be moved to another index item or record before the mode action runs.
    ''' </summary>
    Sub History_Index_043_Control()
        pvIndex_Entry = dtIndex_Form_043_Entry
        pvIndex_Mode = dtIndex_Form_043_Mode
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        ' "S" paints the four text buttons with selection colors, "R" rebuilds the tile, "P"
        ' toggles the check mark, "E" launches the record and "T" closes the form. "Q" and unknown
        ' modes only keep the refresh of position and record done above.
        Select Case pvIndex_Mode
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"       'Window Open Mode
            ' The selection colors are not stored anywhere, so the next History_Image_SetUP call
            ' through "R", "P" or an image click brings back the record's colors. The icon is left
            ' as it is.
            Case "S"        'Icon Select
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            Case "R"        'Image Re-Set
                History_Image_SetUP()
            Case "P"
                ' PerformClick runs History_Index_Image_Button_Click, which flips dtIndex().Check
                ' and repaints the tile.
                History_Index_Image_Button.PerformClick()
            Case "E"
                ' The item is marked open before the launch, so it stays "O" even when the launch
                ' fails and only a message is shown.
                dtIndex(pvIndex_Entry - 1).Mode = "O"       'Window Open Mode
                ' Clicking the date button goes through History_Data_Button_Click, so the launch
                ' follows the same status and ID rules as a user click.
                History_Date_Button.PerformClick()
            Case "T"
                ' Close comes first so the usual closing events run; Dispose then releases the
                ' window's handles.
                Me.Close()
                Me.Dispose()
            Case "Q"
        End Select
        Exit Sub
    End Sub
#End Region
    '
#Region "Image and Window Control"
    ''' <summary>
    ''' Works in three stages: the text-button font size comes from a global option, the button
    ''' texts come from the record, and then colors and the icon are set by the record's status.
    ''' </summary>
    Private Sub History_Image_SetUP()
        Dim ProcData_Entry As Integer
        '────────────────────────────────────────────────────────────────────
        Dim Control_Font As Font = History_Date_Button.Font
        Dim Image_Font As Font = History_Index_Image_Button.Font
        ' A value of 0 gives 9 pt, 1 gives 9.5 pt and 2 gives 10 pt, all bold. Any other value,
        ' for example 5, is written back to the shared option as 0 and drawn at 9 pt, so later
        ' tiles see the corrected value.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(Control_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(Control_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(Control_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(Control_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(Control_Font.FontFamily, 9.5!, FontStyle.Bold)
                History_History_Button.Font = New Font(Control_Font.FontFamily, 9.5!, FontStyle.Bold)
                History_Status_Button.Font = New Font(Control_Font.FontFamily, 9.5!, FontStyle.Bold)
                History_File_Button.Font = New Font(Control_Font.FontFamily, 9.5!, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(Control_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(Control_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(Control_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(Control_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(Control_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(Control_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(Control_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(Control_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button keeps its own font family at a fixed 7.25 pt, whatever the option is.
        History_Index_Image_Button.Font = New Font(Image_Font.FontFamily, 7.25!)
        '────────────────────────────────────────────────────────────────────
        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' The two combined access modes are split over two lines, so "<Renamed+Changed>" shows
        ' "<Renamed>" above "<Changed>". Any other mode is shown as stored.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' The date goes on the first line and the 24-hour time on the second, each built by Format
        ' from the same Access_Date.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Only statuses "A", "D" and "H" get a status text, colors and an icon. For any other
        ' status the buttons keep the colors, status text and icon they had before.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' For an active record, Color_Mode "N" picks a palette by the record ID:
                        ' "F" uses folder colors, "L" uses shortcut colors and anything else uses
                        ' file colors. "S" uses the item's own color numbers, and other modes
                        ' leave the colors as they were.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"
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
                            Case "S"
                                ' The color numbers are 1-based indexes into dtColor, so
                                ' Colro_B_No 4 reads dtColor(3) for the background and Colro_F_No
                                ' does the same for the text.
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
                        ' Hold and Delete use fixed option colors and ignore Color_Mode and the
                        ' record ID.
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
                ' A 1-based index into dtIcon_ABC or dtExe_Program_Image, depending on which
                ' Image_ID branch uses it; it must be at least 1 for those two branches.
                ProcData_Entry = dtIndex(pvIndex_Entry - 1).Image_Number
                ' The check mark has priority over everything else, then the index item's own
                ' status (not the record's) for delete or hold, and only then the image type. An
                ' unknown Image_ID clears the icon.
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
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(ProcData_Entry - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(ProcData_Entry - 1)
                                    Case Else
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            Case Else
        End Select
    End Sub
#End Region
    ''' <summary>
    ''' One handler serves all four text buttons, so a left click anywhere on the text launches the
    ''' record. Right clicks are handled separately in the MouseDown handlers.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_File_Button.Click, History_Status_Button.Click, History_History_Button.Click, History_Date_Button.Click
        History_Index_Button_Click_Proc_Menu()
    End Sub

    ''' <summary>
    ''' Launches by record status: "A" and "H" may launch, "D" only shows a message, and other
    ''' statuses do nothing. Inside, the record ID picks how the path is opened, and an unknown ID
    ''' also does nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()
        Select Case pvHistry_Data_Edit.Status
            Case "A", "H"
                '────────────────────────────────────────────────────────────────────
                Select Case pvHistry_Data_Edit.ID
                    ' Folders are opened by passing the path to EXPLORER.EXE; if Start throws, a
                    ' message that the registered folder cannot be reached is shown.
                    Case "F"
                        Try
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' The shared last-accessed path is set only after Start returns
                            ' without an exception, so a failed launch leaves the previous value.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The message form reads these globals, so they must be set before
                            ' History_Short_Msg_Control is called. The message is placed at the
                            ' tile's top, 100 pixels to the right of its left edge, and 350 wide.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' A shortcut path is handed to Process.Start by itself, so the shell
                            ' opens it with its associated handler.
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    ' Data records open with a registered program when the index item's image type
                    ' is "P", and otherwise through EXPLORER.EXE.
                    Case "D"
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is 1-based, so 2 reads dtExtension_Data(1). That
                                ' record's Path is the program to run.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The file path is wrapped in double quotes, so a path
                                    ' containing spaces reaches the program as a single argument.
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                    Case Else
                End Select
            ' A deleted record is never launched; the message is made narrower (300) because its
            ' text is shorter.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a single space, then repaints, because the check icon
    ''' overrides the status and type icons in History_Image_SetUP.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        History_Image_SetUP()
    End Sub

    ''' <summary>
    ''' Only the right button opens the index menu here; a left press ends in the Click handler,
    ''' which toggles the check mark.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub

    ''' <summary>
    ''' The handler name says Data, but it is wired to the date button. On a right click the index
    ''' item is copied into dtIndex_Property before the dialog opens, and the dialog is disposed
    ''' once ShowDialog returns.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same property dialog flow as the date button, for the name button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same property dialog flow, for the access-mode button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Same property dialog flow, for the status button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Passes the right click to History_Menu_Form, which shows the index menu; no entry number is
    ''' passed from here.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
    End Sub

End Class
