''' <summary>
''' Shows one history entry as a small window with four text buttons (date, access kind, status,
''' file) and an image button, placed and coloured from the shared index table. The form takes the
''' index entry and mode from the shared values dtIndex_Form_045_Entry and dtIndex_Form_045_Mode,
''' both on Load and on each call to History_Index_045_Control, so a caller sets those first. The
''' index entry points to a history record, and History_Image_SetUP turns that record into button
''' text, colours and an icon. A left click on a text button opens the record's folder, shortcut or
''' file, and a left click on the image button toggles the entry's check mark. Right clicks open the
''' property form or the history menu.
''' </summary>
Public Class History_Index_045_Form
    '
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Command letter copied from dtIndex_Form_045_Mode. Only History_Index_045_Control acts on it,
    ''' choosing among O, S, R, P, E, T and Q.
    ''' </summary>
    Dim pvIndex_Mode As Char
    ''' <summary>
    ''' One-based position of the shown record in dtHistory_Data, taken from the index entry's
    ''' History_Entry. The array slot used is this value minus one.
    ''' </summary>
    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' Record fetched from dtHistory_Data for the current entry. Button text, status colours and
    ''' click actions read their values from it.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' One-based position in dtExtension_Data, taken from the record's Ext_Entry only when a file
    ''' is opened by its registered program.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path names the program that opens the file in that case.
    ''' </summary>
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data
    '
    Private Sub History_Index_045_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        '  Set Index Data Entery
        pvIndex_Entry = dtIndex_Form_045_Entry
        ' The index entry is one-based, so entry 1 reads dtIndex(0). The shared entry must be 1 or
        ' more.
        pvIndex_Mode = dtIndex_Form_045_Mode
        ' Form Color
        ForeColor = dtOption_Color_Form_Font
        ' Only the form body gets these option colours here. The buttons get their own colours
        ' later in History_Image_SetUP.
        BackColor = dtOption_Color_Form_Color
        'Set Position
        Top = dtIndex(pvIndex_Entry - 1).Top
        ' Position and size are copied from the index entry, so the form sits where the index
        ' table places it.
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        ' Set Form Caption
        Me.Text = "Access_History_Index_045(" & dtProgram_Process_ID & ")"
        ' Set History Data Entry
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' The record must be loaded before History_Image_SetUP runs, because that method reads the
        ' record's text, status and ID.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        ' Show Image
        History_Image_SetUP()
        ' Index Mode Set "O / Open"
        dtIndex(pvIndex_Entry - 1).Mode = "O"
        '
    End Sub
    '
    Public Sub History_Index_045_Control()
        ' Set Friend Index Data Entery
        pvIndex_Entry = dtIndex_Form_045_Entry
        ' The shared entry and mode are read again on each call, so one form instance can be moved
        ' to a different index entry. The caller sets dtIndex_Form_045_Entry and
        ' dtIndex_Form_045_Mode before calling.
        pvIndex_Mode = dtIndex_Form_045_Mode
        ' set Friend Data Size / Position
        Top = dtIndex(pvIndex_Entry - 1).Top
        ' Geometry and record are refreshed before the mode is handled, so every case below works
        ' on the current entry.
        Left = dtIndex(pvIndex_Entry - 1).Left
        Width = dtIndex(pvIndex_Entry - 1).Width
        Height = dtIndex(pvIndex_Entry - 1).Height
        ' Get Friend Targat Data
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' Text and colours are not repainted at this point. Only mode R, or mode P through the
        ' image button click, calls History_Image_SetUP to show the newly loaded record.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        '
        Select Case pvIndex_Mode
            ' O applies the stored width again and marks the index entry open, as Load does.
            Case "O"
                'Set Open
                Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' S paints all four text buttons with the selection colours. History_Image_SetUP later
            ' replaces those colours for H and D records, and for A records whose Color_Mode is N
            ' or S.
            Case "S"
                ' Selwct Color
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' R rebuilds the text, colours and icon from the record just loaded.
            Case "R"
                ' History
                History_Image_SetUP()
            ' P acts as a left click on the image button. It toggles the entry's check mark and
            ' repaints.
            Case "P"
                History_Index_Image_Button.PerformClick()
            ' E marks the entry open, then acts as a left click on the date button. That click
            ' runs the open action for the record's folder, shortcut or file.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            ' T closes the form and then disposes it, so this instance cannot be shown again.
            Case "T"
                ' TIme
                Close()
                MyBase.Dispose()
            ' Q is accepted but does nothing, and so does any letter not listed.
            Case "Q"
        End Select
        '
    End Sub
    '
    Private Sub History_Image_SetUP()
        ' One-based image number from the index entry. It is used only for the A and P image
        ' kinds.
        Dim pvAns As Integer
        Dim pvIndex_Font As Font
        Dim pvIndex_Image_Font As Font
        '
        pvIndex_Font = History_Date_Button.Font
        pvIndex_Image_Font = History_Index_Image_Button.Font
        '
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(pvIndex_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvIndex_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvIndex_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvIndex_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(pvIndex_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvIndex_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvIndex_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvIndex_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(pvIndex_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pvIndex_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvIndex_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pvIndex_Font.FontFamily, 10, FontStyle.Bold)
            ' Any other value, such as 3, is written back to the shared option as 0 and gets the
            ' 9-point size, so later calls take Case 0.
            Case Else
                '
                'Set Font Default
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvIndex_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvIndex_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvIndex_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvIndex_Font.FontFamily, 9, FontStyle.Bold)
            '
        End Select
        '
        '  Set Index Image Font
        History_Index_Image_Button.Font = New Font(pvIndex_Image_Font.FontFamily, 7.25)
        '
        History_File_Button.Text = pvHistry_Data_Edit.Button
        ' The two combined access modes are split over two lines of the button. Any other mode is
        ' shown as stored.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' The date and the 24-hour time go on separate lines of the date button.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf &
            Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")
        ' Status here comes from the history record, while the icon below uses the index entry's
        ' own Status. A record status other than A, D or H leaves the status text, colours and
        ' icon as they were.
        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        '
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            ' With Color_Mode N, colours follow the record kind from the options.
                            ' With S, the entry's own colour numbers are used. Any other value
                            ' keeps the current colours.
                            Case "N"
                                ' Record ID F gets the folder colours, L gets the shortcut
                                ' colours, and every other ID gets the file colours.
                                Select Case pvHistry_Data_Edit.ID
                                    Case "F"
                                        '  Folder Color Set
                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "L"
                                        ' Shcat Color Set
                                        History_Date_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Date_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_History_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_History_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_Status_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_Status_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                        History_File_Button.BackColor = dtOption_Color_Shcat_Button
                                        History_File_Button.ForeColor = dtOption_Color_Shcat_Button_Font
                                    Case Else
                                        '  File Color Set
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
                                '  Set Index Color
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    ' Held records get the fixed hold colours whatever Color_Mode says, and
                    ' deleted records get the delete colours in the same way.
                    Case "H"
                        '  Status History
                        History_Status_Button.Text = "Hold"
                        '  Hold Color Set
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case "D"
                        '  Status Delete
                        History_Status_Button.Text = "Delete"
                        '  Delete Color Set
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
                        '  Hold Color Set
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                End Select
                '
                ' Index Image Set
                pvAns = dtIndex(pvIndex_Entry - 1).Image_Number
                ' A check mark C takes priority over the status icons, so a checked entry shows
                ' the check icon even when it is deleted or held.
                Select Case dtIndex(pvIndex_Entry - 1).Check
                    Case "C"
                        '  Check Icon
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                    Case Else
                        ' The delete and hold icons follow the index entry's Status, which is
                        ' separate from the record status used for the text above.
                        Select Case dtIndex(pvIndex_Entry - 1).Status
                            Case "D"  '"D" Delete
                                '  Delete Icon
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                            Case "H"  '"H" Hold
                                '  Status History
                                '  Hold Icon
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                            Case Else
                                ' Image_ID chooses the icon source. A and P index by Image_Number,
                                ' so image number 4 reads element 3 of dtIcon_ABC or
                                ' dtExe_Program_Image.
                                Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                                    Case "F"  '  "F" Index Image is Folder Icon
                                        '  Folder Icon
                                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                    Case "A"  '  "A" Index Image is ABC Icon
                                        '  File Icon
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvAns - 1).Image
                                    Case "P"  '  "P" Index Image is Program Icon
                                        '  Shhcut  Exe Icon
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvAns - 1)
                                    ' An unknown image kind clears the icon rather than keeping
                                    ' the previous one.
                                    Case Else
                                        '  Blank Icon
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                                '
                        End Select
                        '
                End Select
                '
        End Select
        '
    End Sub
    ''' <summary>
    ''' All four text buttons share this handler, so a left click on any of them runs the same open
    ''' action.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_File_Button.Click
        'button Click Proc
        Call History_Index_Button_Click_Proc_Menu()
    End Sub
    ' History Index Button Menu (Help Mode)
    Private Sub History_Index_Button_Click_Proc_Menu()
        '
        Select Case pvHistry_Data_Edit.Status
            ' Active and held records can be opened, while deleted ones only get a message. A
            ' record status outside A, H and D does nothing.
            Case "A", "H"
                ' The record ID decides how the record is opened: F opens as a folder in Explorer,
                ' L starts the stored path, and D opens as a file.
                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        '  Folder
                        Try
                            ' The access path is recorded only after Start returns without an
                            ' exception. A failure leaves dtHistory_Index_Access_Path unchanged.
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            ' set Acccess History For File Access
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' History Short Message
                            dtShort_Mag_Top = Top
                            ' The warning is placed at the form's top edge, 100 pixels right of
                            ' its left edge, and 350 wide. These shared values are set before
                            ' History_Short_Msg_Control is called, so they are ready when it runs.
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                            "登録されたフォルダにアクセスできません。"
                            '
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            ' The stored path itself is passed to Process.Start, with no separate
                            ' program named.
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            ' set Acccess History For File Access
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' History Short Message
                            dtShort_Mag_Top = Top
                            dtShort_Msg_Left = Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                            "登録されたショートカットにアクセスできません。"
                            '
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    ' A file record opens with its registered program when the index entry's
                    ' Image_ID is P, and in Explorer otherwise. The choice reads the index entry's
                    ' Image_ID, not a field of the record.
                    Case "D"
                        '
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' File
                                ' Search ExeProgram
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is one-based, so a value of 2 selects
                                ' dtExtension_Data(1).
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                '
                                Try
                                    ' The file path is wrapped in double quotes so that a path
                                    ' containing spaces reaches the program as a single argument.
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    ' set Acccess History For File Access
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    ' History Short Message
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                    "登録されたファイルにアクセスできません。"
                                    '
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                                '
                            Case Else
                                ' File
                                ' open Exploler
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                                    ' set Acccess History For File Access
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    ' History Short Message
                                    dtShort_Mag_Top = Top
                                    dtShort_Msg_Left = Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                    "登録されたファイルにアクセスできません。"
                                    '
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                                '
                        End Select
                        '
                End Select
            ' A deleted record is not opened. Only a warning 300 wide is shown, placed as in the
            ' cases above.
            Case "D"
                '  Delete
                ' History Short Message
                dtShort_Mag_Top = Top
                dtShort_Msg_Left = Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                "削除されたショートカットです。"
                '
                History_Short_Msg_Form.History_Short_Msg_Control()

        End Select
        '
    End Sub
    ''' <summary>
    ''' A left click flips Check between C and a single space, then repaints so the icon changes at
    ''' once. Any value other than C becomes C.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click
        ' Select Check True/False Setting
        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        '  Show Image
        History_Image_SetUP()
    End Sub

    ''' <summary>
    ''' Only the right button acts here. A Button raises Click only for the left button, so a right
    ''' click never toggles the check.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            '  Show History Menu Form
            Call History_Index_Image_Button_MouseDown_Proc()
        End If
    End Sub
    ' History Data Button Mouse Metod
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        ' The index entry is passed through dtIndex_Property before the modal property form opens.
        If e.Button = MouseButtons.Right Then
            ' Data Button is Data View(Data Access Code 0)
            '  Show Index Property Form
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
            ' disposed here. The default instance then builds a new form the next time it is used.
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    ' History File Button Mouse Metod
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        ' Same right-click action as the date button: the property form for this index entry.
        If e.Button = MouseButtons.Right Then
            ' Data Button is Data View(Data Access Code 0)
            '  Show Index Property Form
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    ' History History Button Mouse Metod
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        ' Same right-click action as the date button: the property form for this index entry.
        If e.Button = MouseButtons.Right Then
            ' Data Button is Data View(Data Access Code 0)
            '  Show Index Property Form
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    ' History Status Button Mouse Metod
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        ' Same right-click action as the date button: the property form for this index entry.
        If e.Button = MouseButtons.Right Then
            ' Data Button is Data View(Data Access Code 0)
            '  Show Index Property Form
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    '
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        '  Index Menu Mode
        History_Menu_Form.History_Index_Menu_Request()
    End Sub
End Class
