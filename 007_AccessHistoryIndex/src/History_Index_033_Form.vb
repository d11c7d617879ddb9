''' <summary>
''' Shows one history record as a row of four data buttons plus an icon button, and turns clicks on
''' them into opening the recorded folder, shortcut or file. The form's slot and requested action
''' come from the shared globals dtIndex_Form_033_Entry and dtIndex_Form_033_Mode, which must be set
''' before Load or History_Index_033_Control runs. Both copy the slot's geometry from dtIndex and
''' its record from dtHistory_Data using 1-based numbers. History_Image_SetUP then paints fonts,
''' texts, colours and the icon from that record and slot, and runs again whenever the check flag
''' changes or a refresh is requested. Right-clicks hand the slot to the property dialog or the
''' shared menu form, and launch failures are reported through History_Short_Msg_Form.
''' </summary>
Public Class History_Index_033_Form

    ''' <summary>
    ''' 1-based position of this form's slot in dtIndex; every dtIndex lookup subtracts one, so a
    ''' value of 3 reads dtIndex(2).
    ''' </summary>
    Private pvIndex_Entry As Integer
    ''' <summary>
    ''' Command character copied from dtIndex_Form_033_Mode; History_Index_033_Control dispatches on
    ''' it.
    ''' </summary>
    Private pvIndex_Mode As Char
    ''' <summary>
    ''' 1-based number of the history record, taken from the slot's History_Entry.
    ''' </summary>
    Private pvHistry_Data_Entry As Short
    ''' <summary>
    ''' Record from dtHistory_Data that every button text, colour choice and launch reads.
    ''' </summary>
    Private pvHistry_Data_Edit As Dummy_History_Data
    ''' <summary>
    ''' 1-based number into dtExtension_Data, filled only when an ID D record whose slot Image_ID is
    ''' P is opened.
    ''' </summary>
    Private pvExtension_Data_Entry As Short
    ''' <summary>
    ''' Extension record whose Path is the program used to open such a file.
    ''' </summary>
    Private pvExtension_Data_Edit As Dummy_dtExtension_Data


    Private Sub History_Index_033_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The slot and mode come from shared globals rather than parameters, so the caller must
        ' set both before the form is shown.
        pvIndex_Entry = dtIndex_Form_033_Entry
        pvIndex_Mode = dtIndex_Form_033_Mode

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        ' Position and size mirror the slot, so the form sits where the slot entry says.
        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height
        Me.Text = "Access_History_Index_033(" & dtProgram_Process_ID & ")"

        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        ' The record must be fetched before History_Image_SetUP, which reads it for every label
        ' and colour.
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Call History_Image_SetUP()

        ' Sets the slot's Mode to O after painting, the same value the O and E commands of
        ' History_Index_033_Control write.
        dtIndex(pvIndex_Entry - 1).Mode = "O"

    End Sub
    ''' <summary>
    ''' Lets other code re-sync the loaded form: it rereads the slot and mode globals, reapplies
    ''' geometry and record, then acts on the mode character. Q and any unlisted character cause no
    ''' action beyond this resync.
    ''' </summary>
    Public Sub History_Index_033_Control()

        pvIndex_Entry = dtIndex_Form_033_Entry
        pvIndex_Mode = dtIndex_Form_033_Mode


        Me.Top = dtIndex(pvIndex_Entry - 1).Top
        Me.Left = dtIndex(pvIndex_Entry - 1).Left
        Me.Width = dtIndex(pvIndex_Entry - 1).Width
        Me.Height = dtIndex(pvIndex_Entry - 1).Height

        ' The record is refetched on every call, so later clicks use the current record even
        ' though only R repaints the labels.
        pvHistry_Data_Entry = dtIndex(pvIndex_Entry - 1).History_Entry
        pvHistry_Data_Edit = dtHistory_Data(pvHistry_Data_Entry - 1)

        Select Case pvIndex_Mode

            Case "O"
                Me.Width = dtIndex(pvIndex_Entry - 1).Width
                dtIndex(pvIndex_Entry - 1).Mode = "O"

            ' S paints all four data buttons in the selection colours. The next repaint restores
            ' status colours, except for an active record whose Color_Mode is neither N nor S,
            ' where History_Image_SetUP leaves colours as they are.
            Case "S"
                History_Date_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Date_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_History_Button.BackColor = dtOption_Color_Index_Select_Back
                History_History_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_Status_Button.BackColor = dtOption_Color_Index_Select_Back
                History_Status_Button.ForeColor = dtOption_Color_Index_Select_Font

                History_File_Button.BackColor = dtOption_Color_Index_Select_Back
                History_File_Button.ForeColor = dtOption_Color_Index_Select_Font

            ' R repaints everything from the freshly fetched record.
            Case "R"
                Call History_Image_SetUP()

            ' P goes through the image button's Click handler, so it toggles the check mark and
            ' repaints exactly as a user click would.
            Case "P"
                History_Index_Image_Button.PerformClick()

            ' E resets the slot mode first, then simulates a click on the date button, which runs
            ' the open and launch logic for the record.
            Case "E"
                dtIndex(pvIndex_Entry - 1).Mode = "O"
                History_Date_Button.PerformClick()

            ' T closes and disposes the form; no member of it should be used afterwards.
            Case "T"
                Me.Close()
                Me.Dispose()


            ' Q is accepted with no action.
            Case "Q"

        End Select

    End Sub
#Region "Image Set UP"
    ''' <summary>
    ''' Repaints every button from pvHistry_Data_Edit and the dtIndex slot in the order fonts,
    ''' texts, colours, icon. pvIndex_Entry and pvHistry_Data_Edit must already be set, which Load
    ''' and History_Index_033_Control both do.
    ''' </summary>
    Private Sub History_Image_SetUP()

        Dim wkButton_no As Integer
        Dim wkFont_a As System.Drawing.Font
        Dim wkFont_b As System.Drawing.Font

        ' Only the current font families are kept; sizes and styles are replaced below.
        wkFont_a = History_Date_Button.Font
        wkFont_b = History_Index_Image_Button.Font

        ' The shared option picks the bold data font size: 0 gives 9pt, 1 gives 9.5pt, 2 gives
        ' 10pt.
        Select Case dtOption_Select_25

            Case = 0
                History_Date_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 9, FontStyle.Bold)

            Case = 1
                History_Date_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 9.5, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 9.5, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 9.5, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 9.5, FontStyle.Bold)

            Case = 2
                History_Date_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 10, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 10, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 10, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 10, FontStyle.Bold)

            ' Any other value is written back as 0 into the shared option, so a value of 5 becomes
            ' 0 and 9pt for this form and every later reader.
            Case Else
                dtOption_Select_25 = 0
                History_Date_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 9, FontStyle.Bold)
                History_History_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 9, FontStyle.Bold)
                History_Status_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 9, FontStyle.Bold)
                History_File_Button.Font = New System.Drawing.Font(wkFont_a.FontFamily, 9, FontStyle.Bold)

        End Select

        ' The icon button always gets a regular 7.25pt font in its own family, whatever the
        ' option.
        History_Index_Image_Button.Font = New System.Drawing.Font(wkFont_b.FontFamily, 7.25)
        History_File_Button.Text = pvHistry_Data_Edit.Button


        ' Combined access modes are split onto two lines, so <Renamed+Changed> shows <Renamed>
        ' above <Changed>; any other mode is shown as stored.
        Select Case pvHistry_Data_Edit.Access_Mode
            Case "<Created+Changed>"
                History_History_Button.Text = "<Created>" & vbCrLf & "<Changed>"
            Case "<Renamed+Changed>"
                History_History_Button.Text = "<Renamed>" & vbCrLf & "<Changed>"
            Case Else
                History_History_Button.Text = pvHistry_Data_Edit.Access_Mode
        End Select

        ' Date above time, formatted yyyy/MM/dd and HH:mm:ss, from the same Access_Date value.
        History_Date_Button.Text = Format(pvHistry_Data_Edit.Access_Date, "yyyy/MM/dd") & vbCrLf & Format(pvHistry_Data_Edit.Access_Date, "HH:mm:ss")


        ' The record's Status sets the status label and the colour scheme of all four data
        ' buttons; the outer case admits only A, D and H, so any other value, blank included, gets
        ' the ------ label and hold colours.
        Select Case pvHistry_Data_Edit.Status

            Case "A", "D", "H"
                Select Case pvHistry_Data_Edit.Status
                    Case "A"
                        History_Status_Button.Text = "Active"

                        ' For an active record Color_Mode chooses between option colours by record
                        ' kind (N) and the slot's own palette entries (S); any other value changes
                        ' no colours.
                        Select Case dtIndex(pvIndex_Entry - 1).Color_Mode

                            Case "N"

                                ' ID F uses folder colours, L the shortcut colours, and anything
                                ' else the file colours.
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
                                ' Colro_B_No and Colro_F_No are 1-based indexes into dtColor, so
                                ' Colro_B_No = 1 reads dtColor(0).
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
                End Select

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


        ' The icon is chosen by priority: check mark first, then the slot's Status D or H, then
        ' Image_ID. This Status is read from the dtIndex slot, separately from the record Status
        ' used for colours above.
        wkButton_no = dtIndex(pvIndex_Entry - 1).Image_Number
        Select Case dtIndex(pvIndex_Entry - 1).Check
            Case "C"
                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Check
                Exit Sub

            Case Else
                Select Case dtIndex(pvIndex_Entry - 1).Status
                    Case "D"
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Delete
                        Exit Sub

                    Case "H"
                        History_Index_Image_Button.BackgroundImage = dtControl_Icon_Hold
                        Exit Sub

                    Case Else
                        ' F shows the folder icon; A and P use Image_Number as a 1-based index
                        ' into dtIcon_ABC or dtExe_Program_Image; any other id clears the icon.
                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID
                            Case "F"
                                History_Index_Image_Button.BackgroundImage = dtControl_Icon_Folder
                                Exit Sub

                            Case "A"
                                History_Index_Image_Button.BackgroundImage = dtIcon_ABC(wkButton_no - 1).Image
                                Exit Sub

                            Case "P"
                                History_Index_Image_Button.BackgroundImage = dtExe_Program_Image(wkButton_no - 1)
                                Exit Sub

                            Case Else
                                History_Index_Image_Button.BackgroundImage = Nothing

                        End Select
                End Select
        End Select

    End Sub
#End Region
#Region "Index Button Control"
    ''' <summary>
    ''' All four data buttons share one left-click action, opening the record.
    ''' </summary>
    Private Sub History_Data_Button_Click(sender As Object, e As EventArgs) Handles History_Date_Button.Click, History_History_Button.Click, History_Status_Button.Click, History_File_Button.Click
        Call History_Index_Button_Click_Proc_Menu()
    End Sub
    ''' <summary>
    ''' Opens what the record points to. Records with status A or H are launched, status D only
    ''' shows a deleted-shortcut warning, and any other status does nothing. On success the path is
    ''' stored in dtHistory_Index_Access_Path; on failure the message globals are filled and
    ''' History_Short_Msg_Form shows them.
    ''' </summary>
    Private Sub History_Index_Button_Click_Proc_Menu()

        Select Case pvHistry_Data_Edit.Status

            Case "A", "H"

                Select Case pvHistry_Data_Edit.ID

                    ' A folder record is opened in Explorer with its path as the argument.
                    Case "F"
                        Try
                            System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            ' The warning is placed at the form's top, 100 pixels right of its
                            ' left edge, 350 wide; these globals must be set before
                            ' History_Short_Msg_Control reads them.
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                "登録されたフォルダにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    ' A shortcut record's path is started directly, so the shell opens it with its
                    ' associated handler.
                    Case "L"
                        Try
                            System.Diagnostics.Process.Start(pvHistry_Data_Edit.Path)
                            dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                        Catch ex As Exception
                            dtShort_Mag_Top = Me.Top
                            dtShort_Msg_Left = Me.Left + 100
                            dtShort_Msg_Width = 350
                            dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                                    "登録されたショートカットにアクセスできません。"
                            History_Short_Msg_Form.History_Short_Msg_Control()
                        End Try

                    ' ID D records are opened either with a registered program or through
                    ' Explorer, depending on the slot's Image_ID.
                    Case "D"


                        Select Case dtIndex(pvIndex_Entry - 1).Image_ID

                            Case "P"
                                ' Ext_Entry is 1-based into dtExtension_Data; the extension's Path
                                ' is the program to run.
                                pvExtension_Data_Entry = pvHistry_Data_Edit.Ext_Entry
                                pvExtension_Data_Edit = dtExtension_Data(pvExtension_Data_Entry - 1)
                                Try
                                    ' The file path is wrapped in double quotes so a path
                                    ' containing spaces reaches the program as a single argument.
                                    System.Diagnostics.Process.Start(pvExtension_Data_Edit.Path, """" & pvHistry_Data_Edit.Path & """")
                                    dtHistory_Index_Access_Path = pvHistry_Data_Edit.Path
                                Catch ex As Exception
                                    dtShort_Mag_Top = Me.Top
                                    dtShort_Msg_Left = Me.Left + 100
                                    dtShort_Msg_Width = 350
                                    dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                        "登録されたファイルにアクセスできません。"
                                    History_Short_Msg_Form.History_Short_Msg_Control()
                                End Try


                            ' Any other Image_ID falls back to Explorer with the file path.
                            Case Else
                                Try
                                    System.Diagnostics.Process.Start("EXPLORER.EXE", pvHistry_Data_Edit.Path)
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


            ' Deleted records never launch; this message is narrower at 300 wide and says the
            ' shortcut was deleted.
            Case "D"
                dtShort_Mag_Top = Me.Top
                dtShort_Msg_Left = Me.Left + 100
                dtShort_Msg_Width = 300
                dtShort_Mag = "*W ショートカットの実行" & vbCrLf &
                                "削除されたショートカットです。"
                History_Short_Msg_Form.History_Short_Msg_Control()

        End Select

    End Sub
#End Region

    ''' <summary>
    ''' Toggles the slot's Check flag between C and a single space and repaints, which swaps the
    ''' icon between the check mark and the status or type icon. Mode P of History_Index_033_Control
    ''' also reaches here through PerformClick.
    ''' </summary>
    Private Sub History_Index_Image_Button_Click(sender As Object, e As EventArgs) Handles History_Index_Image_Button.Click

        If dtIndex(pvIndex_Entry - 1).Check = "C" Then
            dtIndex(pvIndex_Entry - 1).Check = " "
        Else
            dtIndex(pvIndex_Entry - 1).Check = "C"
        End If
        Call History_Image_SetUP()
    End Sub

    ''' <summary>
    ''' Only a right-click on the icon opens the shared index menu; left-clicks go to the Click
    ''' toggle.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Index_Image_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Call History_Index_Image_Button_MouseDown_Proc()
        End If

    End Sub
    ''' <summary>
    ''' A right-click publishes this slot in dtIndex_Property, shows the property dialog modally,
    ''' then disposes it, so the next use creates a new default instance of the dialog.
    ''' </summary>
    Private Sub History_Data_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Date_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Same right-click action as the date button.
    ''' </summary>
    Private Sub History_File_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_File_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Same right-click action as the date button.
    ''' </summary>
    Private Sub History_History_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_History_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Same right-click action as the date button.
    ''' </summary>
    Private Sub History_Status_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Status_Button.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Right Then
            dtIndex_Property = dtIndex(pvIndex_Entry - 1)
            History_Index_Property_Form.ShowDialog()
            History_Index_Property_Form.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Forwards the icon right-click to History_Menu_Form, which handles the index menu request.
    ''' </summary>
    Private Sub History_Index_Image_Button_MouseDown_Proc()

        History_Menu_Form.History_Index_Menu_Request()


    End Sub

End Class
