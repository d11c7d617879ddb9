''' <summary>
''' Shows one entry of the shared dtIndex array as a row of four text buttons (date, access kind,
''' status, name) plus an icon button, using the entry's position and size. Load and
''' History_Index_049_Control both read the entry number and command from dtIndex_Form_049_Entry and
''' dtIndex_Form_049_Mode, so callers set those globals before showing the form or calling the
''' control method. History_Image_SetUP draws fonts, text, colours and icon from the history record
''' the entry points to. A left-click on a text button opens that record's path. A click on the icon
''' toggles the entry's Check flag and redraws. Right-clicks open a property dialog or a menu.
''' </summary>
Public Class History_Index_049_Form
    ''' <summary>
    ''' One-based position in dtIndex: every access subtracts 1, so entry 1 reads dtIndex(0).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Command character copied from the shared mode global; History_Index_049_Control branches on
    ''' it.
    ''' </summary>
    Private pvIndex_Mode As Char

    ''' <summary>
    ''' One-based position in dtHistory_Data, taken from the index entry's History_Entry field.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' The history record that is drawn and acted on. It is reloaded at Load and at the start of
    ''' every Control call, before any mode branch runs.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' One-based position in dtExtension_Data. It is filled only when a record with ID "D" and
    ''' image ID "P" is opened.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is the program used to open the history file.
    ''' </summary>
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data

    ''' <summary>
    ''' Form colours and caption are set only here. Control later changes geometry and content but
    ''' not these.
    ''' </summary>
    Private Sub History_Index_049_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        pvIndex_Entry = dtIndex_Form_049_Entry
        pvIndex_Mode = dtIndex_Form_049_Mode
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Position and size come from the index entry, so each form sits where its dtIndex slot
        ' says.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        Me.Text = "Access_History_Index_049(" & dtProgram_Process_ID & ")"

        ' The record must be loaded before History_Image_SetUP, which reads pvHistry_Data_Edit
        ' throughout.
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)
        Call History_Image_SetUP()
        ' Marks the shared entry "O" after the first draw. The "O" and "E" commands in Control
        ' write the same value.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub

    ''' <summary>
    ''' Public entry point for driving an already open form. It re-reads entry and command from the
    ''' globals, then reloads geometry and record for every command, including "T" and "Q", before
    ''' dispatching.
    ''' </summary>
    Public Sub History_Index_049_Control()

        pvIndex_Entry = dtIndex_Form_049_Entry
        pvIndex_Mode = dtIndex_Form_049_Mode

        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        ' "O" re-applies width and marks the entry "O". "S" repaints the text buttons in selection
        ' colours. "R" redraws everything. "P" acts as an icon click. "E" marks "O" and then acts
        ' as a date button click. "T" closes the form. "Q" and any other character do nothing
        ' after the reload.
        Select Case pvIndex_Mode

            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            Case "S"
                ' Only the four text buttons change colour; texts and icon stay as they were. The
                ' selection colours remain until a later History_Image_SetUP pass for an A, D or H
                ' record repaints them.
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font
                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            Case "R"
                Call History_Image_SetUP()

            Case "P"
                ' PerformClick routes through History_Index_Image_Button_Click, so the Check
                ' toggle and redraw run exactly as for a mouse click.
                History_Index_Image_Button.PerformClick()

            Case "E"
                ' The shared mode is reset before the simulated click, which runs
                ' History_Index_Button_Click_Proc_Menu and may launch the record's path.
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

            Case "T"
                Me.Close()
                ' After Close, this branch also disposes the form through the base class, so the
                ' instance is not meant to be driven again.
                MyBase.Dispose()

            Case "Q"
        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the button fonts, sets the four texts and, only for record status A, D or H, picks
    ''' colours and the icon. Text size follows dtOption_Select_25: 0 gives 9pt bold, 1 gives 9.5pt,
    ''' 2 gives 10pt. Any other value is reset to 0 in the shared option and uses 9pt. For example,
    ''' 5 becomes 0 and all four buttons get 9pt bold.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim pvFolder_Yes_No As Integer
        Dim pvInx_Yo_Font As Font
        Dim pvButton_Font As Font

        pvButton_Font = History_Date_Button.Font
        pvInx_Yo_Font = History_Index_Image_Button.Font
        ' The current font objects are captured before replacement so they can be disposed
        ' afterwards. The date button's font and the icon button's font are read into locals first
        ' because their families are reused for the new fonts.
        Dim pvOld_Fonts() As Font = {pvButton_Font, History_History_Button.Font, History_Status_Button.Font, History_File_Button.Font, pvInx_Yo_Font}

        Select Case dtOption_Select_25
            Case 0
                History_Date_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
            Case 1
                History_Date_Button.Font = New Font(pvButton_Font.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New Font(pvButton_Font.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvButton_Font.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New Font(pvButton_Font.FontFamily, 9.5, FontStyle.Bold)
            Case 2
                History_Date_Button.Font = New Font(pvButton_Font.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New Font(pvButton_Font.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvButton_Font.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New Font(pvButton_Font.FontFamily, 10, FontStyle.Bold)
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New Font(pvButton_Font.FontFamily, 9, FontStyle.Bold)
        End Select
        ' The icon button always gets 7.25pt in its previous family with the default style,
        ' whatever the size option.
        History_Index_Image_Button.Font = New Font(pvInx_Yo_Font.FontFamily, 7.25)
        ' The form's own Font object is skipped. Controls that never had a font assigned return
        ' the form's font, and disposing it would affect the whole form.
        For Each pvOld_Font As Font In pvOld_Fonts
            If pvOld_Font IsNot Me.Font Then pvOld_Font.Dispose()
        Next

        ' The name, access kind and date texts are set before the status check. A record whose
        ' status is not A, D or H still shows current text, while its colours and icon keep their
        ' previous values.
        History_File_Button.Text = pvHistry_Data_Edit.Button

        ' Combined access kinds are split over two lines. For example, "<Created+Changed>" shows
        ' "<Created>" above "<Changed>". Any other value is shown unchanged.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & ControlChars.CrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & ControlChars.CrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select
        ' The date goes on the first line as year/month/day, and the 24-hour time goes on the
        ' second line.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & ControlChars.CrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")

        Select Case pvHistry_Data_Edit.Status
            Case "A", "D", "H"

                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"
                        ' For an active record, Color_Mode "N" chooses a palette by record ID: "F"
                        ' uses the folder colours, "L" the Shcat button colours, and anything else
                        ' the file colours. "S" uses the entry's own colour numbers. Any other
                        ' Color_Mode leaves the previous colours.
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
                                ' Colro_B_No and Colro_F_No are one-based positions in dtColor.
                                ' For example, Colro_B_No 3 reads dtColor(2) for the background.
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
                ' Image_Number is a one-based position in dtIcon_ABC or dtExe_Program_Image,
                ' depending on Image_ID.
                pvFolder_Yes_No = dtIndex(pvIndex_Entry - 1).Image_Number

                ' Icon priority: a Check of "C" wins, then the index entry's own Status ("D" or
                ' "H"), then Image_ID. These tests read the dtIndex entry, not the history record
                ' whose status chose the colours.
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
                                        History_Index_Image_Button.BackgroundImage = dtIcon_ABC(pvFolder_Yes_No - 1).Image
                                    Case "P"
                                        History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(pvFolder_Yes_No - 1)
                                    Case Else
                                        ' An unknown Image_ID clears the icon rather than keeping
                                        ' the previous one.
                                        History_Index_Image_Button.BackgroundImage = Nothing
                                End Select
                        End Select
                End Select

            Case Else
                ' Other statuses leave here with fonts and texts updated but colours and icon
                ' untouched.
                Return
        End Select

    End Sub

    ''' <summary>
    ''' A single handler serves all four text buttons, so which button was clicked makes no
    ''' difference.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_File_Button.Click
        Call History_Index_Button_Click_Proc_Menu()

    End Sub

    ''' <summary>
    ''' Opens the record's target only for status A or H. ID "F" opens the path in Explorer. "L"
    ''' starts the path itself. "D" with image ID "P" runs the extension's program on the path. Any
    ''' other "D" uses Explorer. On success the path is stored in dtHistory_Index_Access_Path. On
    ''' failure a warning is shown through the short message form. Other IDs do nothing.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        Select Case pvHistry_Data_Edit.Status

            Case "A", "H"

                Select Case pvHistry_Data_Edit.ID
                    Case "F"
                        Try
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception

                            ' The message form's top, left, width and text go through shared
                            ' globals, which must be set before History_Short_Msg_Control is
                            ' called. Here the message appears 100 pixels right of this row and
                            ' 350 wide.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                                    "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "L"
                        Try
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception

                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                                    "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try
                    Case "D"

                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "P"
                                ' Ext_Entry is one-based like the other entry numbers, so entry 1
                                ' reads dtExtension_Data(0).
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' Wrapping the path in double quotes passes it as one argument
                                    ' even when it contains spaces.
                                    Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    ' The access path is recorded only after Process.Start returns
                                    ' without throwing. A failed launch leaves the previous value.
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception

                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                                    "登録されたファイルにアクセスできません。"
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
                                    dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                                    "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try
                        End Select
                End Select

            Case "D"
                ' A deleted record is never launched; the user only gets a warning, 300 pixels
                ' wide.
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & ControlChars.CrLf &
                        "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()

            ' Any status other than A, H or D is ignored with no message.
            Case Else

        End Select

    End Sub

    ''' <summary>
    ''' Toggles Check between "C" and a single space, then redraws so the icon shows the check
    ''' state. Any value other than "C" becomes "C".
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then

            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If

        Call History_Image_SetUP()

    End Sub

    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown

        ' Only the right button is handled here; left clicks reach the Click handler.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call History_Index_Image_Button_MouseDown_Proc()
        End If

    End Sub

    ''' <summary>
    ''' A right-click on a text button publishes this entry to dtIndex_Property and shows the
    ''' property dialog modally. Dispose follows because a form shown with ShowDialog is hidden, not
    ''' disposed, when it closes.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Same property dialog path as the date button, for the name button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Same property dialog path as the date button, for the access kind button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Same property dialog path as the date button, for the status button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Calls the menu form's request method with no arguments. This form sets no shared state
    ''' before the call.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        History_Menu_Form.History_Index_Menu_Request()

    End Sub

End Class
