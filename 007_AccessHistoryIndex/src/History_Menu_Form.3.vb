Partial Public Class History_Menu_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Branches on dtHistory_Menu_Form_Menu; any other value only resets the counters and collapses
    ''' both panels.
    ''' </summary>
    Private Sub History_Menu_Index_Data_Setup()

        ' Both panels start collapsed, so neither the page controls nor the file picker show until
        ' a branch chooses a layout.
        History_Menu_Page_Panel.Width = 2
        History_Menu_File_Panel.Width = 1


        ' Page and range counters start at zero, so a branch that finds nothing leaves an empty
        ' selection; successful branches overwrite these values later.
        dtIndex_Select_Mode = "D"
        dtIndex_Select_Entry = 0
        dtPage_Proc_Entry = 0
        dtHistory_Data_Start_Entry = 0
        dtHistory_Data_Ended_Entry = 0
        dtHistory_Data_Use_Count = 0

        ' Shows the busy text during the read; the no-data branches for a missing folder list and
        ' an empty filter result blank it again.
        History_Menu_Msg_Button.Text = "≪ファイルの展開中≫"

        Dim i As Short

        Select Case dtHistory_Menu_Form_Menu
            Case "Master"
                ' Fills dtHistory_Folder; only the first folder found, index 0, is read in Master
                ' mode.
                Call History_Module_Menu_Folder_List_Master()
                If dtHistory_Folder_Use_Entry > 0 Then
                    dtHistory_Folder_Read = dtHistory_Folder(0)
                    Call History_Module_Menu_History_Data_Read()

                    ' dtHistory_Data_Use_Entry is the number of records the read produced; zero
                    ' sends control to the warning path.
                    If dtHistory_Data_Use_Entry > 0 Then

                        ' The temporary CSV save and the extension check run on the freshly read
                        ' records before any layout or image work.
                        Call History_Menu_Module_Data_Csv_Temp_Save()
                        Call History_Module_Program_Ext_List_Check()

                        ' Switches to the page layout: page panel 294 wide, message button 140,
                        ' file panel collapsed to 1.
                        History_Menu_Page_Panel.Width = 294
                        History_Menu_Msg_Button.Width = 140
                        History_Menu_File_Panel.Width = 1

                        ' Images are built before the page split; History_Index_Page_Makr then
                        ' fills dtPage_Proc, whose element 0 describes the first page read just
                        ' below.
                        Call History_Menu_Index_Image_Make()

                        Call History_Index_Page_Makr()

                        ' dtPage_Proc_Entry is 1-based, so page 1 reads dtPage_Proc(0) for its
                        ' start index, end index and record count.
                        dtPage_Proc_Entry = 1
                        dtHistory_Data_Start_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry
                        dtHistory_Data_Ended_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry
                        dtHistory_Data_Use_Count = dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry
                        ' Ksy_Mode "Start" with the page button enabled marks a loaded list; the
                        ' empty paths set "Ended" and disable page, up and down.
                        dtHistory_Menu_Form_Ksy_Mode = "Start"
                        History_Menu_Page_Button.Enabled = True

                        ' Status "O" is set before the index form opens; the empty paths set "C"
                        ' instead.
                        dtIndex_Open_Status = "O"

                        Call History_Menu_Index_Form_Open()

                        Call History_Menu_Page_Data_Messsage()

                        ' Only when dtOption_Select_113 is 1 is a process-access entry written
                        ' with this title; other values skip it.
                        Select Case dtOption_Select_113

                            Case 1
                                dtProcess_Data_Title = "History_Form History Open"
                                Call History_Form_Get_Processes_Access_History()

                        End Select

                        ' The title carries the record count with thousands separators, e.g. 12345
                        ' becomes "12,345"; the log body is the folder path that was read.
                        dcLog_Save_Title = "アクセス履歴Filer(Master)  " & Format(dtHistory_Data_Use_Entry, "#,##0")
                        dcLog_Save_Log = dtHistory_Folder_Read.Path
                        ' Status memory is recorded before the log save in this path and in both
                        ' combo-selection paths.
                        Call Hustory_Index_Status_Log_Memory()
                        Call History_Module_Log_Data_Save()
                    Else
                        ' Records were zero: mark the list ended, close the index status and
                        ' disable navigation so the wheel and buttons have nothing to page
                        ' through.
                        dtHistory_Menu_Form_Ksy_Mode = "Ended"

                        dtIndex_Open_Status = "C"

                        History_Menu_Page_Button.Enabled = False
                        History_Menu_UP_Button.Enabled = False
                        History_Menu_DOWN_Button.Enabled = False

                        ' History_Menu_Short_Msg reads width, top, left and text from these shared
                        ' variables, so all four must be set before each call.
                        dtShort_Msg_Width = 300
                        dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
                        dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
                        dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "アクセス履歴が蓄積されてません。"
                        Call History_Menu_Short_Msg()
                    End If
                Else
                    ' No folder list at all: only the busy text is cleared here; the counters keep
                    ' the zeros set above.
                    History_Menu_Msg_Button.Text = ""

                    dtShort_Msg_Width = 300
                    dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
                    dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "アクセス履歴が蓄積されてません。"
                    Call History_Menu_Short_Msg()

                End If

            ' Sum_Master reads no records here; it lists folders and waits for the user to pick
            ' one in the combo box.
            Case "Sum_Master"
                Call History_Module_Menu_Folder_List_Sum_Master()
                If dtHistory_Folder_Use_Entry > 0 Then

                    ' File-picker layout: file panel 410 wide, message button and page panel
                    ' hidden.
                    History_Menu_File_Panel.Width = 410
                    History_Menu_Msg_Button.Width = 1
                    History_Menu_Page_Panel.Width = 2

                    Call History_Menu_History_Folder_ComboBox()

                    ' The prompt asks the user to choose a past history entry from the combo just
                    ' filled.
                    dtShort_Msg_Width = 300
                    dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
                    dtShort_Mag = "*I アクセス履歴Filer" & vbCrLf & "表示するアクセス履歴(過去)を選択してください。"
                    Call History_Menu_Short_Msg()
                Else
                    dtShort_Msg_Width = 300
                    dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
                    dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "アクセス履歴(過去)が蓄積されてません。"
                    Call History_Menu_Short_Msg()
                End If

            ' Filter first asks for criteria in a modal dialog, then reads master data and tops it
            ' up from sum-master data.
            Case "Filter"

                ' The selection dialog is placed at the message top and the menu's left edge, and
                ' told to start in "Init" mode.
                dtHistory_Select_Form_Top = dtHistory_Menu_Form_Msg_Top
                dtHistory_Select_Form_Left = dtHistory_Menu_Form_Left
                dtHistory_Select_Form_Mode = "Init"

                Select Case dtHistory_Menu_Form_Type

                    Case "Folder", "File"

                        ' ShowDialog blocks until the dialog closes; its answer comes back through
                        ' dtHistory_Select_Form_Return, where only "U" lets the filter continue.
                        History_Menu_Select_Folder_Form.ShowDialog()
                        ' Restores this form to the front after the modal dialog closes.
                        Me.TopMost = True
                        If dtHistory_Select_Form_Return <> "U" Then
                            dtShort_Msg_Width = 400
                            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
                            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
                            dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "検索するフォルダ・ファイルが選択されませんでした。"
                            Call History_Menu_Short_Msg()
                            Exit Sub
                        End If

                        ' The chosen path, file, file directory and sub-folder flag are copied so
                        ' the log text below can use them.
                        dtHistory_Menu_Form_Path = dtHistory_Select_Form_Path
                        dtHistory_Menu_Form_File = dtHistory_Select_Form_File
                        dtHistory_Menu_Form_File_Dir = dtHistory_Select_Form_File_Dir
                        dtHistory_Menu_Form_Sub_File = dtHistory_Select_Form_Sub_File

                    Case "Extension"
                        ' For extensions, only a return of "S" continues; any other answer
                        ' restores the page layout, warns and leaves with the zeroed counters.
                        History_Menu_Extension_Form.ShowDialog()
                        Me.TopMost = True

                        If dtHistory_Extension_Return <> "S" Then
                            History_Menu_Page_Panel.Width = 294
                            History_Menu_Msg_Button.Width = 140
                            History_Menu_File_Panel.Width = 1

                            dtShort_Msg_Width = 400
                            dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
                            dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
                            dtShort_Mag = "*W アクセス履歴Filter" & vbCrLf & "検索する拡張子が選択されませんでした。"
                            Call History_Menu_Short_Msg()
                            Exit Sub
                        End If

                End Select

                ' The busy text is set again because the dialogs ran after the first one was
                ' shown.
                History_Menu_Msg_Button.Text = "≪ファイルの展開中≫"

                Call History_Module_Menu_Folder_List_Master()
                If dtHistory_Folder_Use_Entry > 0 Then
                    dtHistory_Folder_Read = dtHistory_Folder(0)
                    ' The count is zeroed and the data area initialised before the two select
                    ' reads, so they append to an empty list.
                    dtHistory_Data_Use_Entry = 0
                    Call History_Module_dtHistory_Data_Initilaize()
                    Call History_Module_Folder_Search_New_Old()
                    Call History_Module_History_Data_Select_Master_Read()
                    ' The sum-master read runs only while room remains, e.g. with a maximum of
                    ' 1000 and 400 master hits it runs, but with 1000 hits it is skipped.
                    If dtHistory_Data_Use_Entry < dtHistory_Data_Max_Entry Then
                        Call History_Module_History_Data_Select_Sum_Master_Read()
                    End If

                    If dtHistory_Data_Use_Entry > 0 Then


                        ' From here on the successful filter path runs the same chain as Master
                        ' mode.
                        Call History_Menu_Module_Data_Csv_Temp_Save()
                        Call History_Module_Program_Ext_List_Check()


                        History_Menu_Page_Panel.Width = 294
                        History_Menu_Msg_Button.Width = 140
                        History_Menu_File_Panel.Width = 1

                        Call History_Menu_Index_Image_Make()

                        Call History_Index_Page_Makr()

                        dtPage_Proc_Entry = 1
                        dtHistory_Data_Start_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry
                        dtHistory_Data_Ended_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry
                        dtHistory_Data_Use_Count = dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry
                        dtHistory_Menu_Form_Ksy_Mode = "Start"
                        History_Menu_Page_Button.Enabled = True

                        dtIndex_Open_Status = "O"

                        Call History_Menu_Index_Form_Open()

                        Call History_Menu_Page_Data_Messsage()

                        Select Case dtOption_Select_113

                            Case 1
                                dtProcess_Data_Title = "History_Form History Open"
                                Call History_Form_Get_Processes_Access_History()

                        End Select

                        ' The log body depends on the filter type; Folder and File log the
                        ' selections copied from the dialog.
                        Select Case dtHistory_Menu_Form_Type

                            Case "Folder"
                                dcLog_Save_Title = "アクセス履歴Filer(Folder_Master)  " & Format(dtHistory_Data_Use_Entry, "#,##0")
                                dcLog_Save_Log = "Folder  " & dtHistory_Menu_Form_Path & " Sub Folder : " & dtHistory_Menu_Form_Sub_File
                                Call History_Module_Log_Data_Save()

                            Case "File"
                                dcLog_Save_Title = "アクセス履歴Filer(File_Master)  " & Format(dtHistory_Data_Use_Entry, "#,##0")
                                dcLog_Save_Log = "File  " & dtHistory_Menu_Form_File
                                Call History_Module_Log_Data_Save()

                            Case "Extension"
                                dcLog_Save_Title = "アクセス履歴Filer(Extension)  " & Format(dtHistory_Data_Use_Entry, "#,##0")
                                dcLog_Save_Log = ""
                                ' Extensions are numbered from 1 while the array is read from 0
                                ' and appended with no separator, e.g. two entries give "Entry 1
                                ' aEntry 2  b".
                                For i = 1 To dtHistory_Extension_Entry
                                    dcLog_Save_Log = dcLog_Save_Log & "Entry " & i & "  " & dtHistory_Extension_Kaku(i - 1)
                                Next
                                Call History_Module_Log_Data_Save()

                        End Select
                    Else
                        History_Menu_Msg_Button.Text = ""
                        dtHistory_Menu_Form_Ksy_Mode = "Ended"

                        dtIndex_Open_Status = "C"

                        History_Menu_Page_Button.Enabled = False
                        History_Menu_UP_Button.Enabled = False
                        History_Menu_DOWN_Button.Enabled = False

                        ' The message is wider, 450, to fit the longer text about no history for
                        ' this filter.
                        dtShort_Msg_Width = 450
                        dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
                        dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
                        dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "該当フィルタのアクセス履歴が蓄積されてません。"
                        Call History_Menu_Short_Msg()
                    End If

                Else
                    History_Menu_Msg_Button.Text = ""

                    dtShort_Msg_Width = 300
                    dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
                    dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "アクセス履歴が蓄積されてません。"
                    Call History_Menu_Short_Msg()
                End If

            ' Same flow as Sum_Master, but over the saved-history folder list and with a 350-wide
            ' message.
            Case "Save_Master"

                Call History_Module_Menu_Folder_List_Save_Master()
                If dtHistory_Folder_Use_Entry > 0 Then

                    History_Menu_File_Panel.Width = 410
                    History_Menu_Page_Panel.Width = 2
                    History_Menu_Msg_Button.Width = 1

                    Call History_Menu_History_Folder_ComboBox()

                    dtShort_Msg_Width = 350
                    dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
                    dtShort_Mag = "*I アクセス履歴Filer" & vbCrLf & "保存したアクセス履歴(Save)を選択してください。"
                    Call History_Menu_Short_Msg()
                Else
                    dtShort_Msg_Width = 350
                    dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
                    dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "保存したアクセス履歴(Save)が蓄積されてません。"
                    Call History_Menu_Short_Msg()
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the picker: item 0 is a prompt and item i is dtHistory_Folder(i-1); the selection
    ''' handler depends on this offset. BeginUpdate and EndUpdate hold repainting until the list is
    ''' complete.
    ''' </summary>
    Private Sub History_Menu_History_Folder_ComboBox()

        History_Menu_Folder_ComboBox.BeginUpdate()
        History_Menu_Folder_ComboBox.Items.Clear()

        History_Menu_Folder_ComboBox.Items.Add("<表示するアクセス履歴を選択します。>")

        If dtHistory_Folder_Use_Entry > 0 Then
            ' The shared dtHistory_Folder_Entry serves as a 1-based loop counter and is left at
            ' Use_Entry + 1 afterwards.
            Dim Entry As Short = dtHistory_Folder_Use_Entry
            Dim Disp_File_Text, File_Text As String
            Dim File_Size As Long
            dtHistory_Folder_Entry = 1
            Do While dtHistory_Folder_Entry <= Entry
                File_Text = dtHistory_Folder(dtHistory_Folder_Entry - 1).File_Name
                File_Size = dtHistory_Folder(dtHistory_Folder_Entry - 1).Size
                ' Sizes below 1024 show as bytes, below 1048576 as kilobytes, otherwise as
                ' megabytes, rounded by "#0", e.g. 5000 gives "5k" and 3145728 gives "3m".
                If File_Size < 1024 Then
                    Disp_File_Text = Format(File_Size, "#0") & "b"
                Else
                    If File_Size < 1048576 Then
                        Disp_File_Text = Format(File_Size / 1024, "#0") & "k"
                    Else
                        Disp_File_Text = Format(File_Size / 1024 / 1024, "#0") & "m"
                    End If
                End If
                History_Menu_Folder_ComboBox.Items.Add(File_Text & " " & Disp_File_Text)
                dtHistory_Folder_Entry += 1
            Loop

        End If

        History_Menu_Page_Panel.Width = 2
        History_Menu_File_Panel.Width = 410
        ' The text is reset to the prompt; the handler treats index 0 as no choice.
        History_Menu_Folder_ComboBox.Text = "<表示するアクセス履歴を選択します。>"

        History_Menu_Folder_ComboBox.EndUpdate()

    End Sub


    ''' <summary>
    ''' Loads the history chosen in the picker and rebuilds the index view for it.
    ''' </summary>
    Private Sub History_Menu_Folder_ComboBox_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles History_Menu_Folder_ComboBox.SelectedIndexChanged

        Dim i As Short

        ' Clearing or repopulating the list can raise this event with nothing selected, so that
        ' case is ignored.
        If History_Menu_Folder_ComboBox.SelectedItem Is Nothing Then Exit Sub
        i = History_Menu_Folder_ComboBox.SelectedIndex
        Select Case i
            Case 0
                Exit Sub

            Case Else
                History_Menu_Msg_Button.Text = "≪ファイルの展開中≫"

                ' Index i maps to dtHistory_Folder(i-1) because item 0 is the prompt.
                dtHistory_Folder_Read = dtHistory_Folder(i - 1)

                Call History_Module_Menu_History_Data_Read()
                ' Here the temporary CSV save runs before the count test, so it also runs for an
                ' empty read.
                Call History_Menu_Module_Data_Csv_Temp_Save()

                If dtHistory_Data_Use_Entry > 0 Then

                    ' Any index form opened by an earlier selection is closed before new images
                    ' and pages are built.
                    Call History_Menu_Index_Form_Term()

                    Call History_Module_Program_Ext_List_Check()

                    History_Menu_Page_Panel.Width = 294
                    History_Menu_Msg_Button.Width = 140
                    History_Menu_File_Panel.Width = 1


                    Call History_Menu_Index_Image_Make()

                    Call History_Index_Page_Makr()

                    dtPage_Proc_Entry = 1
                    dtHistory_Data_Start_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry
                    dtHistory_Data_Ended_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry
                    dtHistory_Data_Use_Count = dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry
                    dtHistory_Menu_Form_Ksy_Mode = "Start"
                    History_Menu_Page_Button.Enabled = True

                    dtIndex_Open_Status = "O"

                    Call History_Menu_Index_Form_Open()


                    ' In this path the process-access entry is written before the page message,
                    ' the reverse of the setup order.
                    Select Case dtOption_Select_113

                        Case 1
                            dtProcess_Data_Title = "History_Form History Open"
                            Call History_Form_Get_Processes_Access_History()

                    End Select

                    Call History_Menu_Page_Data_Messsage()

                    Select Case dtHistory_Menu_Form_Menu
                        Case "Sum_Master"
                            dcLog_Save_Title = "アクセス履歴Filer(Sum_Master) : " & Format(dtHistory_Data_Use_Entry, "#,##0")
                            dcLog_Save_Log = dtHistory_Folder_Read.Path
                            Call Hustory_Index_Status_Log_Memory()
                            Call History_Module_Log_Data_Save()

                        Case "Save_Master"

                            ' Save_Master also remembers the chosen path in
                            ' dcProgram_History_Master_Save_Path before logging it.
                            dcProgram_History_Master_Save_Path = dtHistory_Folder_Read.Path
                            dcLog_Save_Title = "アクセス履歴Filer(Save_Master) : " & Format(dtHistory_Data_Use_Entry, "#,##0")
                            dcLog_Save_Log = dtHistory_Folder_Read.Path
                            Call Hustory_Index_Status_Log_Memory()
                            Call History_Module_Log_Data_Save()

                    End Select

                Else
                    ' An empty file clears the busy text and disables navigation, like the other
                    ' empty paths.
                    History_Menu_Msg_Button.Text = ""

                    dtHistory_Menu_Form_Ksy_Mode = "Ended"

                    dtIndex_Open_Status = "C"

                    History_Menu_Page_Button.Enabled = False
                    History_Menu_UP_Button.Enabled = False
                    History_Menu_DOWN_Button.Enabled = False

                    dtShort_Msg_Width = 300
                    dtShort_Mag_Top = dtHistory_Menu_Form_Msg_Top
                    dtShort_Msg_Left = dtHistory_Menu_Form_Msg_Left
                    dtShort_Mag = "*W アクセス履歴Filer" & vbCrLf & "アクセス履歴が蓄積されてません。"
                    Call History_Menu_Short_Msg()
                End If

        End Select

    End Sub


    ''' <summary>
    ''' Turning TopMost on and then off raises the form to the front without keeping it above other
    ''' windows.
    ''' </summary>
    Public Sub Hisyory_Menu_Form_Topmost()

        Me.TopMost = True
        Me.TopMost = False

    End Sub


    ''' <summary>
    ''' Font_Text_Count turns dtETC_Text_Width into dtETC_Text_Count; that count is stored as the
    ''' characters per index line before the file images are made.
    ''' </summary>
    Private Sub History_Menu_Index_Image_Make()

        dtETC_Text_Width = dtHistory_Index_File_Width
        Call History_Module_Etc_Font_Text_Count()
        dtHistory_Index_Text_Count = dtETC_Text_Count

        Call History_Module_History_File_Image_Make()

    End Sub

    Private Sub History_Index_Page_Makr()

        ' The index is placed under the menu form, e.g. a form top of 100 and a menu height of 60
        ' give 160.
        dtHistory_Index_Top = dtHistory_Form_Top + dtHistory_Menu_Form_Height

        Call History_Module_Index_Page()

        ' Counters are zeroed first, so an empty data set leaves no page selected; otherwise page
        ' 1's range is copied from dtPage_Proc(0).
        dtPage_Proc_Entry = 0
        dtHistory_Data_Start_Entry = 0
        dtHistory_Data_Ended_Entry = 0
        dtHistory_Data_Use_Count = 0

        If dtHistory_Data_Use_Entry > 0 Then
            dtPage_Proc_Entry = 1
            dtHistory_Data_Start_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Start_Entry
            dtHistory_Data_Ended_Entry = dtPage_Proc(dtPage_Proc_Entry - 1).History_Ended_Entry
            dtHistory_Data_Use_Count = dtPage_Proc(dtPage_Proc_Entry - 1).History_Use_Entry
        Else
            dtHistory_Data_Start_Entry = 0
            dtHistory_Data_Ended_Entry = 0
            dtHistory_Data_Use_Count = 0
        End If

    End Sub

    ''' <summary>
    ''' Also handles the wheel on the up and down buttons, so scrolling works while either one has
    ''' focus.
    ''' </summary>
    Private Sub History_Menu_Form_MouseWheel(sender As Object, e As MouseEventArgs) Handles MyBase.MouseWheel, History_Menu_UP_Button.MouseWheel, History_Menu_DOWN_Button.MouseWheel

        ' A positive Delta (wheel away from the user) clicks up; zero or negative clicks down.
        ' PerformClick does nothing on a disabled button, so the wheel is inert after an empty
        ' load.
        If e.Delta > 0 Then
            History_Menu_UP_Button.PerformClick()
        Else
            History_Menu_DOWN_Button.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Closes the index form, logs a process close when dtOption_Select_113 is 1, then writes the
    ''' buffered log.
    ''' </summary>
    Private Sub History_Menu_Term_Button_Click_1(sender As Object, e As EventArgs) Handles History_Menu_Term_Button.Click

        Call History_Menu_Index_Form_Term()

        Select Case dtOption_Select_113

            Case 1
                dtProcess_Data_Title = "History_Form History Close"
                Call History_Form_Get_Processes_Access_History()

        End Select

        Call History_Module_Log_Data_Output()

        ' The select mode is cleared before Application.Exit ends the message loop and closes
        ' every open form.
        dtHistory_Form_Select_Mode = ""

        Application.Exit()

    End Sub

End Class
