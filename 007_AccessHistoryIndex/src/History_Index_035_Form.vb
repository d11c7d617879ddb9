''' <summary>
''' Displays one access-history entry as four text buttons (date, kind of access, status, file) and
''' an image button, then launches the recorded path when a text button is clicked. The caller picks
''' the entry through the shared globals dtIndex_Form_035_Entry and dtIndex_Form_035_Mode; both Load
''' and History_Index_035_Control read them and follow the chain form entry → dtIndex record →
''' History_Entry → dtHistory_Data record. History_Image_SetUP draws texts, colors and the icon from
''' that record and the index record, and is re-run on mode "R" and on each image click. Left clicks
''' launch through Process.Start. Right clicks open a property dialog or a menu request. All shared
''' arrays are used 1-based, with every lookup subtracting 1.
''' </summary>
Public Class History_Index_035_Form
    '
    Private pvIndex_Entry As Integer                    ' Index Entry
    ''' <summary>
    ''' Copied from dtIndex_Form_035_Mode. Only History_Index_035_Control branches on it; Load reads
    ''' it but does not act on it.
    ''' </summary>
    Private pvIndex_Mode As Char                        ' Index Mode
    '
    Private pvHistry_Data_Entry As Short                ' Histry Data Entry
    ''' <summary>
    ''' The history record being shown. History_Image_SetUP reads it for texts and colors, and the
    ''' click handler reads its ID, Status and Path to decide what to launch.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data    ' Histry Data Edit
    '
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' The extension record whose Path is used as the program that opens the document.
    ''' </summary>
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data
    '
    Private Sub History_Index_035_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        ' **************************
        ' *  Global definition     *
        ' **************************
        ' 
        ' Index
        pvIndex_Entry = dtIndex_Form_035_Entry
        ' Load reads the same shared globals as History_Index_035_Control, so the caller must set
        ' dtIndex_Form_035_Entry before the form is first shown.
        pvIndex_Mode = dtIndex_Form_035_Mode        ' O:Open S:Select I:Insert/update
        ' 
        Me.ForeColor = dtOption_Color_Form_Font     ' Form Font Color
        Me.BackColor = dtOption_Color_Form_Color    ' Form Back Color
        '
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The title carries dtProgram_Process_ID in parentheses, e.g.
        ' "Access_History_Index_035(1234)" when the ID is 1234.
        Me.Text = "Access_History_Index_035" & "(" & dtProgram_Process_ID & ")"
        '
        ' Folder Access History
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' This must run before History_Image_SetUP, which reads pvHistry_Data_Edit and
        ' pvIndex_Entry for all its text, colors and icon.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        '
        ' Shortcut_Menu_Image_SetUP
        History_Image_SetUP()
        '
        dtIndex(pvIndex_Entry - 1).Mode = "O"
        '
    End Sub
    '
    Public Sub History_Index_035_Control()
        '
        ' Index
        pvIndex_Entry = dtIndex_Form_035_Entry
        ' Public entry point for an already loaded form. It re-reads the globals on every call, so
        ' the same instance can be pointed at a different index entry before the mode is
        ' dispatched.
        pvIndex_Mode = dtIndex_Form_035_Mode        ' O:Open S:Select I:Insert/update R:Reload
        '
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' Folder Access History
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' The history reference is refreshed on every call, but only mode "R" redraws. Under other
        ' modes the buttons keep the texts and colors from the last History_Image_SetUP run.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        '
        Select Case (pvIndex_Mode)
            ' Mode "O" reapplies the width already set above and stores "O" back into the index
            ' record.
            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                '
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                '
            Case "S"
                ' SELECT
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                ' The select colors go onto all four text buttons but not onto the image button.
                ' They stay until History_Image_SetUP next assigns colors, which it does only for
                ' status "A" (Color_Mode "N" or "S"), "H" or "D".
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                '
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                '
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                '
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
                '
            Case "R"
                ' Image Set Up
                History_Image_SetUP()
            '
            Case "P"
                ' PopUp_Menu
                History_Index_Image_Button.PerformClick()
                '
            Case "E"
                ' Execute
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                ' Mode "O" is stored before the simulated click. PerformClick raises the date
                ' button's Click event, so the entry is launched exactly as by a user's left
                ' click.
                History_Date_Button.PerformClick()
                '
            Case "T"
                ' Terminate
                Me.Close()
                ' After Dispose the form's controls can no longer be used, so this instance cannot
                ' serve later modes.
                Me.Dispose()
                '
            Case "Q"
                '
        End Select
        '
    End Sub
    '
    ' Image Set UP
    Private Sub History_Image_SetUP()
        ' 1-based image number from the index record, used only for Image_ID "A" and "P".
        Dim wkIndex_Pat As Integer
        '
        Dim wkOriginal_Date_Font = History_Date_Button.Font
        Dim wkOriginal_Image_Font = History_Index_Image_Button.Font
        '
        Select Case (dtOption_Select_25)
            ' dtOption_Select_25 picks the bold size for the four text buttons: 0 gives 9, 1 gives
            ' 9.5 and 2 gives 10 points.
            Case 0
                History_Date_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                ' Any other value is written back to the shared option as 0, so later readers see
                ' the corrected setting, and 9 points is used.
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkOriginal_Date_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The image button keeps its family but gets a fixed 7.25-point regular font whatever the
        ' size option is.
        History_Index_Image_Button.Font = New Font(wkOriginal_Image_Font.FontFamily, 7.25)
        '
        History_File_Button.Text = pvHistry_Data_Edit.Button
        Select Case (pvHistry_Data_Edit.Access_Mode)
            ' The two combined access modes are split over two lines. For example,
            ' "<Created+Changed>" becomes "<Created>" and "<Changed>". Every other value is shown
            ' as stored.
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        '
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        '
        Select Case (pvHistry_Data_Edit.Status)
            ' Only statuses "A", "D" and "H" set the status text, colors and icon. Any other
            ' status leaves those three as they were; only the date, access and file texts above
            ' are refreshed.
            Case "A", "D", "H"
                Select Case (pvHistry_Data_Edit.Status)
                    Case "A"
                        ' A:Active
                        History_Status_Button.Text = "Active"
                        ' For an active entry, the index record's Color_Mode chooses the palette.
                        ' "N" colors by the history ID, "S" uses the record's own palette numbers,
                        ' and any other value leaves the colors unchanged.
                        Select Case (dtIndex(pvIndex_Entry - 1).Color_Mode)
                            Case "N"       ' Normal
                                ' ID "F" takes the folder colors, "L" takes the shortcut colors,
                                ' and every other ID takes the file colors.
                                Select Case (pvHistry_Data_Edit.ID)
                                    Case "F"
                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        '
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        '
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        '
                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        '
                                    Case "L"
                                        History_Date_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Date_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        '
                                        History_History_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_History_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        '
                                        History_Status_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Status_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        '
                                        History_File_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_File_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        '
                                    Case Else
                                        History_Date_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_File_Font
                                        '
                                        History_History_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_File_Font
                                        '
                                        History_Status_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_File_Font
                                        '
                                        History_File_Button.BackColor = dtOption_Color_Index_File_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_File_Font
                                        '
                                End Select
                            Case "S"       ' Setup
                                ' Colro_B_No and Colro_F_No are 1-based into dtColor. For example,
                                ' Colro_B_No = 3 paints dtColor(2); a value of 0 would throw.
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                '
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                '
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                '
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                        '
                    Case "H"
                        ' H:Hold
                        History_Status_Button.Text = "Hold"
                        '
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        ' Hold uses one color pair for all four buttons, whatever the Color_Mode
                        ' or ID.
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                    Case "D"
                        ' D:Delete
                        History_Status_Button.Text = "Delete"
                        '
                        History_Date_Button.BackColor = dtOption_Color_Index_Delete_Back
                        ' Delete likewise overrides Color_Mode and ID with one fixed color pair.
                        History_Date_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        '
                        History_History_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        '
                        History_Status_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        '
                        History_File_Button.BackColor = dtOption_Color_Index_Delete_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Delete_Font
                        '
                    Case Else
                        History_Status_Button.Text = "------"
                        '
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        '
                End Select
                '
                wkIndex_Pat = dtIndex(pvIndex_Entry - 1).Image_Number
                Select Case (dtIndex(pvIndex_Entry - 1).Check)
                    Case "C"
                        ' A "C" check shows the check icon even for deleted or held entries,
                        ' because it is tested first.
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                    Case Else
                        Select Case (dtIndex(pvIndex_Entry - 1).Status)
                            Case "D"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                            Case "H"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                            Case Else
                                Select Case (dtIndex(pvIndex_Entry - 1).Image_ID)
                                    Case "F"
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case "A"
                                        ' wkIndex_Pat is 1-based. For example, Image_Number 5
                                        ' shows dtIcon_ABC(4).Image; an Image_Number of 0 would
                                        ' throw here and for "P".
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkIndex_Pat - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wkIndex_Pat - 1)
                                    Case Else
                                        ' An unknown Image_ID clears the icon instead of keeping
                                        ' the previous one.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' One handler serves all four text buttons, so a left click anywhere on the entry's text
    ''' launches it.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_Status_Button.Click, History_File_Button.Click, History_History_Button.Click
        '
        ' Shortcut Button CLick (Extension)
        History_Index_Button_Click_Proc_Menu()
        '
    End Sub
    '
    ' Index Button_Click (Execute)
    Private Sub History_Index_Button_Click_Proc_Menu()
        '
        ' ID
        ' F=Folder,L=Link,P=Program,D=Document,U=URL,#=Past Dummy
        '
        Select Case (pvHistry_Data_Edit.Status)
            ' Statuses "A" and "H" both launch. "D" only shows a message, and any other status
            ' does nothing.
            Case "A", "H"
                ' Only IDs "F", "L" and "D" have a launch action. Any other ID falls through
                ' without launching or showing a message.
                Select Case (pvHistry_Data_Edit.ID)
                    Case "F"
                        Try
                            ' Explorer opens the folder with the path as its argument.
                            ' dtHistory_Index_Access_Path is updated only when Process.Start
                            ' returns without throwing.
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' Index Path
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            '
                            'プラグラム起動中にエラーが発生したら、メッセージを表示
                            '
                            dtShort_Mag_Top = Me.Top
                            ' The warning is placed at the form's top, 100 pixels right of its
                            ' left edge and 350 wide. These shared values must be set before
                            ' History_Short_Msg_Control is called, which shows the message.
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                          "登録されたフォルダにアクセスできません。"
                            '
                            Call History_Short_Msg_Form.History_Short_Msg_Control()
                            '
                        End Try
                    Case "L"
                        ' ShellExecuteではなくProcess.Startを使う
                        Try
                            ' The path itself is the file to start, with no separate program or
                            ' arguments.
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            ' Index Path
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            '
                            'プラグラム起動中にエラーが発生したら、メッセージを表示
                            '
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                          "登録されたショートカットにアクセスできません。"
                            '
                            Call History_Short_Msg_Form.History_Short_Msg_Control()
                            '
                        End Try
                    Case "D"
                        ' The branch is decided by the index record's Image_ID, not by the history
                        ' record.
                        Select Case (dtIndex(pvIndex_Entry - 1).Image_ID)
                            Case "P"
                                ' Extension Data Load
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' The document's Ext_Entry chooses the extension record; a value
                                ' of 0 would make this lookup throw before the Try block.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                '
                                ' ShellExecuteではなくProcess.Startを使う
                                Try
                                    ' The document path is wrapped in double quotes so a path with
                                    ' spaces reaches the program as one argument. For example,
                                    ' C:\My Docs\a.txt is passed as "C:\My Docs\a.txt".
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    ' Index Path
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    '
                                    'プラグラム起動中にエラーが発生したら、メッセージを表示
                                    '
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                                  "登録されたファイルにアクセスできません。"
                                    '
                                    Call History_Short_Msg_Form.History_Short_Msg_Control()
                                    '
                                End Try
                            Case Else
                                Try
                                    ' Any other Image_ID hands the document path to Explorer,
                                    ' unquoted, instead of to an extension program.
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    ' Index Path
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    '
                                    'プラグラム起動中にエラーが発生したら、メッセージを表示
                                    '
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                                                  "登録されたファイルにアクセスできません。"
                                    '
                                    Call History_Short_Msg_Form.History_Short_Msg_Control()
                                    '
                                End Try
                                '
                        End Select
                        '
                End Select
                '
            Case "D"

                ' A deleted entry is never launched. Only a 300-wide message is shown at the same
                ' offset as the launch errors.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf & _
                              "削除されたショートカットです。"
                '
                Call History_Short_Msg_Form.History_Short_Msg_Control()
                '
        End Select
        '
    End Sub
    '
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        ' Toggles the check mark between "C" and a single space; any other stored value becomes
        ' "C". This handler also runs when mode "P" calls PerformClick on this button.
        If (dtIndex(pvIndex_Entry - 1).Check = "C") Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            ' The redraw that follows makes the new check state visible at once, since the check
            ' icon takes precedence in History_Image_SetUP.
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        '
        History_Image_SetUP()
        '
    End Sub
    '
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        '
        If (e.Button = MouseButtons.Right) Then
            ' Only the right button requests the menu; a left click is handled by the Click
            ' handler instead.
            History_Index_Image_Button_MouseDown_Proc()
        End If
        '
    End Sub
    '
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        '
        ' Mouse Right Button = Access History Button MouseDown
        '
        If (e.Button = MouseButtons.Right) Then
            ' The index record is placed in dtIndex_Property before the dialog opens, so the
            ' dialog works on the entry this form shows.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            ' ShowDialog blocks until the dialog closes, so Dispose runs only afterwards.
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
        '
    End Sub

    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        '
        ' Mouse Right Button = Access History Button MouseDown
        '
        If (e.Button = MouseButtons.Right) Then
            ' Same property path as the date button, wired to the file button's right click.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
        '
    End Sub

    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        '
        ' Mouse Right Button = Access History Button MouseDown
        '
        If (e.Button = MouseButtons.Right) Then
            ' Same property path, wired to the access-mode button's right click.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
        '
    End Sub

    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        '
        ' Mouse Right Button = Access History Button MouseDown
        '
        If (e.Button = MouseButtons.Right) Then
            ' Same property path, wired to the status button's right click.
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
        '
    End Sub
    '
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        ' The menu request takes no arguments, and this handler sets no shared value before
        ' calling it.
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
    '
End Class
