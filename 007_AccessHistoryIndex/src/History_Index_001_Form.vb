''' <summary>
''' Shows one access-history row as a panel of four data buttons (date, access kind, status, file)
''' and an icon button, sized and coloured from a shared index table. Load and
''' History_Index_001_Control both read the row number and request mode from shared variables, look
''' up the index row in dtIndex and the history record in dtHistory_Data, and then call
''' History_Image_SetUP to redraw text, colours, fonts and the icon. Left clicks on the data buttons
''' open the recorded folder, link or file through Process.Start, and report failures through
''' History_Short_Msg_Form. A right click opens either the property dialog or the history menu, and
''' the icon button toggles the row's check mark.
''' </summary>
Public Class History_Index_001_Form
    ''' <summary>
    ''' 1-based position of this form's row in dtIndex, copied from dtIndex_Form_001_Entry; every
    ''' lookup subtracts 1, so entry 1 reads dtIndex(0).
    ''' </summary>
    Dim pvIndex_Entry As Integer
    ''' <summary>
    ''' Request code taken from dtIndex_Form_001_Mode; History_Index_001_Control branches on it
    ''' ("O", "S", "R", "P", "E", "T", "Q").
    ''' </summary>
    Dim pvIndex_Mode As Char

    '#########################################################################
    '# form work area
    '#########################################################################

    Dim pvHistry_Data_Entry As Short
    ''' <summary>
    ''' History record for this row, looked up through the index row's 1-based History_Entry;
    ''' History_Image_SetUP and the launch menu read its Status, ID, Path, Access_Mode, Access_Date,
    ''' Button and Ext_Entry.
    ''' </summary>
    Dim pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' Used only in the program-launch branch: a 1-based position in dtExtension_Data taken from
    ''' the history record's Ext_Entry.
    ''' </summary>
    Dim pvExtension_Data_Entry As Short
    Dim pvExtension_Data_Edit As Dummy_dtExtension_Data

    '#########################################################################
    '# form load
    '#########################################################################
    Private Sub History_Index_001_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '###################################################################
        '# Index entry
        '###################################################################
        pvIndex_Entry = dtIndex_Form_001_Entry
        ' The entry and mode are read from shared variables, not from parameters, so they must
        ' already hold this row's values when Load runs.
        pvIndex_Mode = dtIndex_Form_001_Mode

        '###################################################################
        '# form
        '###################################################################

        '###################################################################
        '# Form Color
        '###################################################################
        Me.ForeColor = dtOption_Color_Form_Font
        ' The form itself takes the global option colours; the buttons get their own colours later
        ' in History_Image_SetUP.
        Me.BackColor = dtOption_Color_Form_Color

        '###################################################################
        '# Form Size
        '###################################################################
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        ' Position and size come from the stored index row, so each row's form appears where its
        ' index entry places it.
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The title carries the running program's process ID, which tells apart the windows of
        ' separate program instances.
        Me.Text = "Access_History_Index_001(" & dtProgram_Process_ID & ")"

        '###################################################################
        '# History data
        '###################################################################
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' Two-step lookup: an index row whose History_Entry is 5 shows dtHistory_Data(4).
        ' History_Image_SetUP, called next, needs both pvIndex_Entry and this record to be set
        ' first.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        '###################################################################
        '# Image set up
        '###################################################################
        History_Image_SetUP()

        '###################################################################
        '# mode change
        '###################################################################
        dtIndex(pvIndex_Entry - 1).Mode = "O"

        Exit Sub
    End Sub

    '#########################################################################
    '# Form Contoral
    '#########################################################################
    Public Sub History_Index_001_Control()

        '###################################################################
        '# Index entry
        '###################################################################
        pvIndex_Entry = dtIndex_Form_001_Entry
        ' Re-reads the shared entry and mode on every call, so one form method serves whatever
        ' request the caller staged in those variables.
        pvIndex_Mode = dtIndex_Form_001_Mode

        '###################################################################
        '# Form Size
        '###################################################################
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        ' Geometry is re-applied before the mode is handled, so every request also picks up any
        ' change to the row's stored position or size.
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        '###################################################################
        '# History data
        '###################################################################
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' The history record is looked up again, so a Reload ("R") draws the current contents of
        ' dtHistory_Data rather than the record seen at load time.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        '+--------+---------+---------------------------------+--------+
        '! Entry  ! Mode    ! Meaning                         ! Return !
        '+--------+---------+---------------------------------+--------+
        '! 001    ! Open    ! Form Open                       !   No   !
        '! 002    ! Select  ! Form Select color               !   No   !
        '! 003    ! Reload  ! Reload                          !   No   !
        '! 004    ! Push    ! Button Push                     !   No   !
        '! 005    ! Edit    ! Data open                       !   YES  !
        '! 006    ! Quit    ! Form Close                      !   No   !
        '! 007    ! Quit    ! Form Close                      !   YES  !
        '+--------+---------+---------------------------------+--------+

        Select Case pvIndex_Mode
            ' "O" re-applies the stored width and marks the row as open; nothing else is redrawn.
            Case "O"c
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"
            ' "S" paints the four data buttons in the selection colours but leaves the icon button
            ' as it is; the normal colours come back only when History_Image_SetUP runs again, for
            ' example on "R".
            Case "S"c
                'select 
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font
            ' "R" rebuilds fonts, texts, colours and the icon from the record fetched just above.
            Case "R"c
                History_Image_SetUP()
            ' "P" simulates a click on the icon button, which toggles the row's check mark and
            ' redraws.
            Case "P"c
                History_Index_Image_Button.PerformClick()
            ' "E" first marks the row as open and then simulates a date-button click, which goes
            ' through the same launch path as a user's left click.
            Case "E"c
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()
            ' "T" closes the form and then also disposes it through the base class.
            Case "T"c
                Me.Close()
                MyBase.Dispose()
            Case "Q"c
        End Select
    End Sub

    '+--------+------------+------+-------------------------------------+
    '! PG-ID ! Function   ! Type ! Meaning                             !
    '+--------+------------+------+-------------------------------------+
    '! 004002 ! Setup      ! Proc ! 
    Private Sub History_Image_SetUP()

        ' Holds the index row's Image_Number, a 1-based position in dtIcon_ABC or
        ' dtExe_Program_Image, depending on Image_ID.
        Dim wkImage_Color As Integer

        '###################################################################
        '# font change
        '###################################################################
        Dim wkFont1 As Font, wkFont2 As Font
        ' The current fonts are captured first so that the replacement fonts keep the designer's
        ' font family and change only size and style.
        wkFont1 = History_Date_Button.Font
        wkFont2 = History_Index_Image_Button.Font

        ' Option 25 selects the data-button size: 0 gives 9 pt, 1 gives 9.5 pt, 2 gives 10 pt, all
        ' bold. Any other value is written back as 0 and drawn at 9 pt, so later calls see a valid
        ' setting.
        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(wkFont1.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont1.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont1.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont1.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(wkFont1.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont1.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont1.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont1.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(wkFont1.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont1.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont1.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont1.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(wkFont1.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(wkFont1.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(wkFont1.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(wkFont1.FontFamily, 9, FontStyle.Bold)
        End Select

        ' The icon button always gets 7.25 pt in its own font family, whatever option 25 holds.
        History_Index_Image_Button.Font = New Font(wkFont2.FontFamily, 7.25)

        '###################################################################
        '# text base color code
        '###################################################################
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' The two combined access kinds are split over two lines; "<Created+Changed>" shows
        ' "<Created>" above "<Changed>". Every other value is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbNewLine & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbNewLine & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' The date and time go on separate lines, for example "2021/03/04" above "13:05:09" (HH is
        ' the 24-hour clock).
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbNewLine &
                                   Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        ' Only the statuses "A", "H" and "D" are drawn. Any other status leaves by the Case Else
        ' below, before the icon section, so the buttons keep their earlier colours and icon.
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "D"c, "H"c
                Select Case pvHistry_Data_Edit.Status
                    Case "A"c
                        History_Status_Button.Text = "Active"
                        ' Active rows are coloured by the index row's Color_Mode: "N" uses the
                        ' option colours chosen by the record's ID, and "S" uses the row's own
                        ' palette numbers. Any other Color_Mode leaves the existing colours, while
                        ' the status text is still updated.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode
                            Case "N"c
                                ' ID "F" takes the folder colours and "L" the shortcut colours;
                                ' every other ID, including "D", takes the file colours.
                                Select Case pvHistry_Data_Edit.ID
                                    Case "F"c
                                        History_Date_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Date_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_History_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_History_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_Status_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_Status_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                        History_File_Button.BackColor = dtOption_Color_Index_Folder_Back
                                        History_File_Button.ForeColor = dtOption_Color_Index_Folder_Font
                                    Case "L"c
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
                            Case "S"c
                                ' Colro_B_No and Colro_F_No are 1-based positions in dtColor, so
                                ' Colro_B_No 3 paints the background with dtColor(2). A value of 0
                                ' would read dtColor(-1).
                                History_Date_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Date_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_History_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_History_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_Status_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_Status_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                                History_File_Button.BackColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_B_No - 1)
                                History_File_Button.ForeColor = dtColor(dtIndex(pvIndex_Entry - 1).Colro_F_No - 1)
                        End Select
                    ' Hold and Delete colours come from fixed options and ignore the row's
                    ' Color_Mode.
                    Case "H"c
                        History_Status_Button.Text = "Hold"
                        History_Date_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Date_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_History_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_History_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_Status_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_Status_Button.ForeColor = dtOption_Color_Index_Hold_Font
                        History_File_Button.BackColor = dtOption_Color_Index_Hold_Back
                        History_File_Button.ForeColor = dtOption_Color_Index_Hold_Font
                    Case "D"c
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
            ' Statuses other than A, D and H leave the routine here, so the icon below is not
            ' refreshed for them.
            Case Else
                Exit Sub
        End Select

        '###################################################################
        '# image setup
        '###################################################################

        wkImage_Color = dtIndex(pvIndex_Entry - 1).Image_Number

        '###################################################################
        '# Image select for Backgraound image
        '###################################################################
        If dtIndex(pvIndex_Entry - 1).Check = "C"c Then
            ' The check mark takes precedence. The icon choice below uses the index row's own
            ' Status and Image_ID, not the history record's Status used for the colours above.
            History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
        Else
            Select Case dtIndex(pvIndex_Entry - 1).Status
                Case "D"c
                    History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                Case "H"c
                    History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                Case Else
                    ' For rows not deleted or held: "F" shows the folder icon, and "A" and "P"
                    ' pick an image by Image_Number - 1 (Image_Number 2 reads element 1). Any
                    ' other Image_ID clears the background image.
                    Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                        Case "F"c
                            History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                        Case "A"c
                            History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkImage_Color - 1).Image
                        Case "P"c
                            History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wkImage_Color - 1)
                        Case Else
                            History_Index_Image_Button.BackgroundImage = Nothing
                    End Select
            End Select
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' A single handler serves the left click on all four data buttons; right clicks go to the
    ''' MouseDown handlers instead.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_File_Button.Click

        '*************************************************************************
        '* Menu display
        '*************************************************************************
        History_Index_Button_Click_Proc_Menu()

        Exit Sub

    End Sub

    Private Sub History_Index_Button_Click_Proc_Menu()
        ' Active and held records can be launched, and deleted records only produce a warning. Any
        ' other status does nothing.
        Select Case pvHistry_Data_Edit.Status
            Case "A"c, "H"c
                '*************************************************************************
                ' Case ID
                '*************************************************************************
                Select Case pvHistry_Data_Edit.ID
                    ' Folders are opened with Explorer, and the path is wrapped in quotes so that
                    ' spaces do not split it into several arguments.
                    Case "F"c        '続けて処理する
                        '###################################################################
                        '# Folder execute
                        '###################################################################
                        Try
                            System.Diagnostics.Process.Start(
                                "EXPLORER.EXE",
                                ControlChars.Quote & pvHistry_Data_Edit.Path & ControlChars.Quote)
                            ' The shared access path is updated only when Process.Start returned
                            ' without an exception, so it always names something that was actually
                            ' launched.
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The warning form is set up through shared variables (top, left
                            ' offset of 100 px, width 350, text) before its control method is
                            ' called, so all four must be assigned first.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                          "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"c
                        '###################################################################
                        '# Link execute
                        '###################################################################
                        Try
                            ' Links are handed straight to Process.Start, so the shell opens the
                            ' target with whatever is registered for it.
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                          "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    Case "D"c       '続けて処理する
                        ' For ID "D" the index row's Image_ID decides the launch: "P" runs the
                        ' file through its registered extension program, and anything else goes
                        ' through Explorer.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"c
                                '###################################################################
                                '# Program execute
                                '###################################################################
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                ' Ext_Entry is 1-based, so Ext_Entry 4 reads dtExtension_Data(3).
                                ' That entry's Path is the executable, and the record's quoted
                                ' path becomes its argument.
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, ControlChars.Quote & pvHistry_Data_Edit.Path & ControlChars.Quote)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                                  "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                            Case Else
                                '###################################################################
                                '# File execute
                                '###################################################################
                                Try
                                    ' Same quoting as the folder case; Explorer opens the file
                                    ' with its default association.
                                    System.Diagnostics.Process.Start(
                                        "EXPLORER.EXE",
                                        ControlChars.Quote & pvHistry_Data_Edit.Path & ControlChars.Quote)
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                                                  "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                End Select
            ' A deleted record is never launched; only the narrower (300 px) warning is shown.
            Case "D"c
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbNewLine &
                              "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()
        End Select
    End Sub

    ''' <summary>
    ''' Flips the row's Check flag between "C" and a single space, then redraws so the icon changes
    ''' between the check icon and the status or type icon.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        History_Image_SetUP()
        Exit Sub

    End Sub
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown
        ' Only the right button is handled here; a left click raises Click and toggles the check
        ' mark instead.
        If e.Button = MouseButtons.Right Then

            History_Index_Image_Button_MouseDown_Proc()
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Right-clicking a data button passes this index row to the property dialog through
    ''' dtIndex_Property and shows the dialog modally. Disposing it afterwards means the next access
    ''' to the default form instance builds a fresh dialog.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Same property hand-off as the date button, so a right click anywhere on the row's data
    ''' buttons opens the same dialog.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
        Exit Sub
    End Sub

    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
        Exit Sub
    End Sub

    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' The history menu is requested through the menu form's own method; nothing about this row is
    ''' passed as an argument.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()
        History_Menu_Form.History_Index_Menu_Request()
        Exit Sub
    End Sub

End Class
