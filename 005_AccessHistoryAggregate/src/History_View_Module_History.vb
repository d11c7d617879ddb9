' Resets the shared table area: form position and size, the folder, data, save, master and
' aggregate counters with their maximum sizes, and two blank template records. It must run before
' the folder routines, which read dtHistory_Folder_Max_Entry. The conditional block holds a view
' routine that sets SUM_VIEW mode, a find/replace over the master record's file name or path that
' logs each change, and a descending sort of the master table by file name or path.
Imports Access_History_Aggregate.History_Module_Table

Imports Microsoft.VisualBasic.FileSystem

Module History_View_Module_History

    '**************************************
    '*    Table Area Reset                *
    '**************************************
    Public Sub History_Aggregate_Module_Table_Initilaize()
        'Form Location & Size -------------------------------
        dtHistory_Aggregate_Form_Menu = ""
        dtHistory_Aggregate_Form_Mode = Nothing
        ' Top is half the working-area height plus 100, and Left is half its width, so a 1920x1040
        ' area gives Top 620 and Left 960. CShort rounds a half to even, so a height of 1041 also
        ' gives 520 before the 100 is added.
        dtHistory_Aggregate_Form_Top = CShort(Screen.PrimaryScreen.WorkingArea.Height / 2) + 100
        dtHistory_Aggregate_Form_Left = CShort(Screen.PrimaryScreen.WorkingArea.Width / 2)
        dtHistory_Aggregate_Form_Width = 1150
        dtHistory_Aggregate_Form_Height = 720
        dtHistory_Aggregate_Form_Msg_Top = 5
        dtHistory_Aggregate_Form_Msg_Left = 5

        dtHistory_Aggregate_Form_Shrink_Top = CShort(Screen.PrimaryScreen.WorkingArea.Height / 2) + 100
        dtHistory_Aggregate_Form_Shrink_Left = CShort(Screen.PrimaryScreen.WorkingArea.Width / 2)

        dtHistory_Aggregate_Form_Init_Mode = Nothing

        'History File Infomation ---------------------------
        dtHistory_Folder_Entry = 0                          'Table Entry
        dtHistory_Folder_Use_Entry = 0                      'Table Entry
        dtHistory_Folder_Sort_Entry = 0                     'Table Entry
        ' This cap is used by the *.Sum_Master listing, which stops once this many entries are
        ' stored.
        dtHistory_Folder_Max_Entry = 700                    'Table Max

        dtHistory_Folder_Extension = Nothing
        dtHistory_Folder_Path = Nothing
        ' "N" is the same not-found value that the master check sets before it looks for the file.
        dtHistory_Folder_Master_Status = "N"

        dtHistory_Data_Entry = 0
        dtHistory_Data_Use_Entry = 0
        dtHistory_Data_Sort_Entry = 0
        dtHistory_Data_Proc_Entry = 0
        dtHistory_Data_Max_Entry = 320
        dtHistory_Data_Check = Nothing

        dtHistory_Save_Entry = 0
        dtHistory_Save_Use_Entry = 0
        dtHistory_Save_Sort_Entry = 0
        dtHistory_Save_Proc_Entry = 0

        'Master File Resd Write Save Area ------------------
        dtHistory_Aggregate_Master_Entry = 0
        dtHistory_Aggregate_Master_Max_Entry = 2000
        dtHistory_Aggregate_Master_Use_Entry = 0

        dtHistory_Aggregate_Master_View_Max_Entry = 99999

        'Aggregate History Data Control area  -------------
        dtHistory_Aggregate_Data_Entry = 0
        dtHistory_Aggregate_Data_Max_Entry = 300
        dtHistory_Aggregate_Data_Use_Entry = 0
        dtHistory_Aggregate_Data_Save_Entry = 0
        dtHistory_Aggregate_Data_Save_Use_Entry = 0

        dtHistory_Aggregate_Data_Proc_Entry = 0
        dtHistory_Aggregate_Write_Entry = 0

        'Short Call and Disply Area------------------------
        dtHistory_Menu_Form_Top = 0
        dtHistory_Menu_Form_Left = 0
        dtHistory_Menu_Form_Height = 0
        dtHistory_Menu_Form_Width = 0

        dtHistory_Menu_Ksy_Mode = Nothing


        dtHistory_Data_Init.Entry = Nothing
        dtHistory_Data_Init.Ext_Entry = Nothing
        dtHistory_Data_Init.Access_Date = Nothing
        ' Blank template record: its type, ID and status flags are "N" and every other field is
        ' Nothing.
        dtHistory_Data_Init.Type = "N"
        dtHistory_Data_Init.ID = "N"
        dtHistory_Data_Init.Status = "N"
        dtHistory_Data_Init.Status_Old = "N"
        dtHistory_Data_Init.Access_Mode = Nothing
        dtHistory_Data_Init.Path = Nothing
        dtHistory_Data_Init.File_Name = Nothing
        dtHistory_Data_Init.File_Kaku = Nothing

        dtHistory_Aggregate_Data_Init.Entry = Nothing
        dtHistory_Aggregate_Data_Init.Access_Date = Nothing
        dtHistory_Aggregate_Data_Init.Data_Entry = Nothing
        dtHistory_Aggregate_Data_Init.Changed = Nothing
        dtHistory_Aggregate_Data_Init.Created = Nothing
        dtHistory_Aggregate_Data_Init.Deleted = Nothing
        dtHistory_Aggregate_Data_Init.Renamed = Nothing
        ' Same "N" flags as the history data template. The change counters and dates are left as
        ' Nothing.
        dtHistory_Aggregate_Data_Init.Type = "N"
        dtHistory_Aggregate_Data_Init.ID = "N"
        dtHistory_Aggregate_Data_Init.Status = "N"
        dtHistory_Aggregate_Data_Init.Status_Old = "N"
        dtHistory_Aggregate_Data_Init.Access_Mode = Nothing
        dtHistory_Aggregate_Data_Init.Path = Nothing
        dtHistory_Aggregate_Data_Init.File_Name = Nothing
        dtHistory_Aggregate_Data_Init.File_Kaku = Nothing

    End Sub

#If False Then ' Out of the build: nothing calls these, and the controls they name are on no form.
    ''' <summary>
    ''' Sets SUM_VIEW mode, which the find/replace routine checks before it runs, and shows a wait
    ''' cursor while the form builds the view.
    ''' </summary>
    Public Sub History_View_Module_View_Aggregate_Master(f_Data_Selct As String)
        '*******************************************
        '*  Warning Control Data Disply            *
        '*Warning/Highlight/Info/Error             *
        '*******************************************
        History_Aggregate_Form.Cursor = Cursors.WaitCursor

        '------------------------------------
        dtHistory_Menu_Ksy_Mode = "SUM_VIEW"
        History_Aggregate_Form.Sh_History_Aggregate_Control(dtHistory_Menu_Ksy_Mode, f_Data_Selct)

        History_Aggregate_Form.Cursor = Cursors.Default

    End Sub

    Public Sub History_View_Module_Find_Change_Aggregate_Master(f_Select_Data As String, f_Find_Change_Mode As String)
        '*******************************************
        '*  Find String Change                     *
        '*                                         *
        '*******************************************
        Dim wx_Return_File As String = ""
        Dim wx_Find As Boolean = False
        Dim wx_Tx As String = ""
        Dim wx_Cal As Integer
        Dim wx_Change_Keta As Integer = 0

        Dim wx_Save_File As String = ""
        Dim wx_Save_Entry As Integer = 0

        ' Each rejection below shows a message box and returns before any record or log entry
        ' changes.
        If dtHistory_Menu_Ksy_Mode <> "SUM_VIEW" Then
            MessageBox.Show("Entry error", "Program_Code", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If History_Aggregate_Form.ListBox_File_Name.Items.Count = 0 Then
            MessageBox.Show("File_Data non exist", "Program_Code", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' FIND needs a search string. CHANGE also needs the replacement text box filled. Any other
        ' mode is rejected.
        Select Case f_Find_Change_Mode
            Case "FIND"
                If f_Select_Data = "" Then
                    MessageBox.Show("find data Non string", "History_View Find Change", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

            Case "CHANGE"
                If f_Select_Data = "" Then
                    MessageBox.Show("Change data Non string", "History_View Find Change", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                ElseIf History_Aggregate_Form.TextBox_Find_Change_String.Text = "" Then
                    MessageBox.Show("Char data Non string", "History_View Find Change", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

            Case Else
                MessageBox.Show("find_Change mode error", "History_View Find Change", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

        End Select

        ' The log ring is cleared so the list filled at the end shows only this run's lines.
        Sb_Log_Save_Table_Clear()

        For u_Sub = 1 To dtHistory_Aggregate_Master_Use_Entry
            dtHistory_Aggregate_Data_Entry = u_Sub

            ' Combo value F searches the file name, and D searches the path.
            Select Case History_Aggregate_Form.ComboBox_Cmb_Type.Text
                Case "F"
                    wx_Tx = dtHistory_Aggregate_Master_Data.File_Name
                Case "D"
                    wx_Tx = dtHistory_Aggregate_Master_Data.Path
            End Select

            ' InStr is 1-based and returns 0 when the text is absent, so any value of 1 or more is
            ' a hit. A miss jumps to the next record.
            wx_Cal = InStr(wx_Tx, f_Select_Data)

            If wx_Cal >= 1 Then
                wx_Find = True
            Else
                wx_Find = False
                GoTo u_NextLoop
            End If

            Select Case f_Find_Change_Mode
                Case "FIND"
                    Sb_Log_Save_Load("FIND", dtHistory_Aggregate_Master_Data.Path + "\" + dtHistory_Aggregate_Master_Data.File_Name)

                Case "CHANGE"
                    wx_Change_Keta = 0
                    Dim wx_Pos As Integer = 1
                    ' Replaces every occurrence. Each pass searches from just after the
                    ' previous replacement.
                    While wx_Find = True
                        ' For "a_x_x" with x replaced by yy: the first match at 3 gives "a_yy_x"
                        ' and the next search starts at 5. The match at 6 gives "a_yy_yy" and the
                        ' search resumes at 8. InStr then returns 0 and the loop ends.
                        wx_Cal = InStr(wx_Pos, wx_Tx, f_Select_Data)

                        If wx_Cal <= 0 Then
                            wx_Find = False
                        Else
                            ' The new text is the part before the match, then the replacement,
                            ' then the rest after the matched text.
                            wx_Tx = Mid(wx_Tx, 1, wx_Cal - 1) + History_Aggregate_Form.TextBox_Find_Change_String.Text +
                                    Mid(wx_Tx, wx_Cal + Len(f_Select_Data))
                            wx_Pos = wx_Cal + History_Aggregate_Form.TextBox_Find_Change_String.Text.Length

                            ' Running length change: two replacements of x by yy add 2.
                            wx_Change_Keta = wx_Change_Keta + History_Aggregate_Form.TextBox_Find_Change_String.Text.Length - f_Select_Data.Length

                            ' The before line is logged while the record field still holds the old
                            ' value. The after line is logged after the assignment below.
                            Sb_Log_Save_Load("CHAGE-BF", dtHistory_Aggregate_Master_Data.Path + "\" + dtHistory_Aggregate_Master_Data.File_Name)

                            Select Case History_Aggregate_Form.ComboBox_Cmb_Type.Text
                                Case "F"
                                    dtHistory_Aggregate_Master_Data.File_Name = wx_Tx

                                Case "D"
                                    dtHistory_Aggregate_Master_Data.Path = wx_Tx

                            End Select

                            Sb_Log_Save_Load("CHAGE_AF", dtHistory_Aggregate_Master_Data.Path + "\" + dtHistory_Aggregate_Master_Data.File_Name)

                        End If

                    End While
            End Select

u_NextLoop:
        Next

        If dcLog_Save_Entry <> 0 Then
            For u_Sub = 0 To dcLog_Save_Entry - 1
                History_Aggregate_Form.ListBox_Log_Save.Items.Add(dcLog_Save_Data(u_Sub).Log)
            Next
        End If

    End Sub

    Public Sub History_View_Module_Sort_Aggregate_Master_Change_File()
        '*******************************************
        '*  history_View Command File Resord Sort  *
        '*                                         *
        '*******************************************
        Dim wx_Command_Temp() As Dummy_History_Aggregate_Data
        Dim wx_str As String, wx_xx As String
        Dim wx_Entry As Integer, wx_Enw_Entry As Integer

        ' Zero or one record needs no sorting.
        If dtHistory_Aggregate_Master_Use_Entry = 0 Or _
            dtHistory_Aggregate_Master_Use_Entry = 1 Then
            Exit Sub
        End If

        Try
            ' The temp array is 1-based like the master table, with slot 0 used as swap scratch.
            ' If the allocation fails, a message is shown and the table is left unchanged.
            ReDim wx_Command_Temp(dtHistory_Aggregate_Master_Use_Entry)
        Catch
            MessageBox.Show("不正な内部Dimension指示です アプリケーション解析必要",
             "Program_Code", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        For wx_Entry = 1 To dtHistory_Aggregate_Master_Use_Entry
            wx_Command_Temp(wx_Entry) = dtHistory_Aggregate_Master(wx_Entry)
        Next

        ' Combo text File_Name sorts by file name. Any other text sorts by path.
        wx_str = History_Aggregate_Form.ComboBox_Sort_Change.Text

        For wx_Entry = 1 To dtHistory_Aggregate_Master_Use_Entry - 1
            For wx_Enw_Entry = wx_Entry + 1 To dtHistory_Aggregate_Master_Use_Entry

                ' Slot i is saved to slot 0 and takes slot j's record. If the saved key is
                ' smaller, j gets the saved record; otherwise i gets it back. Keys B at i and C at
                ' j therefore end as C, B, giving descending order.
                wx_Command_Temp(0) = wx_Command_Temp(wx_Entry)
                If wx_str = "File_Name" Then
                    ' LSet pads or cuts the key to 512 characters, so only the first 512
                    ' characters take part in the comparison.
                    wx_xx = LSet(wx_Command_Temp(0).File_Name, 512)
                Else
                    wx_xx = LSet(wx_Command_Temp(0).Path, 512)
                End If

                wx_Command_Temp(wx_Entry) = wx_Command_Temp(wx_Enw_Entry)
                If wx_str = "File_Name" Then
                    If wx_xx < LSet(wx_Command_Temp(wx_Enw_Entry).File_Name, 512) Then

                        wx_Command_Temp(wx_Enw_Entry) = wx_Command_Temp(0)
                    Else
                        wx_Command_Temp(wx_Entry) = wx_Command_Temp(0)

                    End If
                Else
                    If wx_xx < LSet(wx_Command_Temp(wx_Enw_Entry).Path, 512) Then

                        wx_Command_Temp(wx_Enw_Entry) = wx_Command_Temp(0)
                    Else
                        wx_Command_Temp(wx_Entry) = wx_Command_Temp(0)

                    End If

                End If
            Next
        Next

        ' The sorted records are written back to slots 1 to N, and slot 0 of the master table is
        ' not touched.
        For wx_Entry = 1 To dtHistory_Aggregate_Master_Use_Entry
            dtHistory_Aggregate_Master(wx_Entry) = wx_Command_Temp(wx_Entry)
        Next

    End Sub

#End If
End Module
