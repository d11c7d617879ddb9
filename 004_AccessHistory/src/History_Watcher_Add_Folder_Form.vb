' Lets the user pick a folder from drive and directory lists, previews what is in it, and appends
' it as a new entry to the shared watched-folder table in History_Module_Table. Load places and
' colors the form, resets the pending path to "" and the return flag to "N", then sets the mode to
' "OPEN", which the drive and directory handlers check before acting. A drive change, a directory
' change or a toggle of either checkbox runs the directory handler, which recomputes the pending
' path, rejects OS folders as the options direct, and rebuilds the preview. The Add button checks
' the pending path, stores a filled staging record in the next free table slot, and sets the
' return flag to "U".
Imports System.IO
Public Class History_Watcher_Add_Folder_Form
    Private Sub History_Watcher_Folder_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Keeps the form's right edge inside the screen width, and saves the corrected left back
        ' to the shared field. For example, a stored left of 1800 with a width of 400 and a
        ' maximum of 2000 gives 2200 >= 2000, so left becomes 1600.
        If (History_Module_Table.dtWatcher_Add_Form_Left + Me.Width) >= History_Module_Table.dcWindows_Max_Width Then
            History_Module_Table.dtWatcher_Add_Form_Left = History_Module_Table.dcWindows_Max_Width - Me.Width
        End If
        Me.Top = History_Module_Table.dtWatcher_Add_Form_Top
        Me.Left = History_Module_Table.dtWatcher_Add_Form_Left

        Me.ForeColor = History_Module_Color.dtOption_Color_Form_Font
        Me.BackColor = History_Module_Color.dtOption_Color_Form_Color
        Me.History_Watcher_GroupBox.BackColor = History_Module_Color.dtOption_Color_Form_Color
        Me.History_Watcher_Add_Folder_TextBox.BackColor = History_Module_Color.dtOption_Color_Form_Color
        Me.History_Wotcher_Folder_Add_Msg_TextBox.BackColor = History_Module_Color.dtOption_Color_Form_Color
        Me.History_Watcher_Folder_Add_DriveListBox.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        Me.History_Watcher_Folder_Add_DirListBox.BackColor = History_Module_Color.dtOption_Color_Menu_Button
        Me.History_Watcher_Folder_Add_ListBox.BackColor = History_Module_Color.dtOption_Color_Menu_Button

        Me.Text = "Access_History_Folder(" & History_Module_Table.dtProgram_Process_ID & ")"

        Me.History_Watcher_Folder_Add_DirListBox.ClearSelected()
        Me.History_Watcher_Folder_Add_ListBox.Items.Clear()
        Me.History_Wotcher_Folder_Add_Msg_TextBox.Text = ""

        ' The pending path starts empty, so Add refuses until a folder is chosen. The mode is set
        ' to "OPEN" only after the path and return flag are reset.
        History_Module_Table.dtWatcher_Add_Form_Add_Path = ""
        History_Module_Table.dtWatcher_Add_Form_Return = "N"
        Me.History_Watcher_Folder_Add_Label.Text = "登録 " & History_Module_Table.dtWatcher_Folder_Use_Entry & " / " & History_Module_Table.dtWatcher_Folder_Max_Entry
        History_Module_Table.dtWatcher_Add_Form_Mode = "OPEN"

    End Sub
    Private Sub History_Watcher_Folder_Add_Button_Click(sender As Object, e As EventArgs) Handles History_Watcher_Folder_Add_Button.Click

        ' The checks run in this order: nothing chosen, table full, path already registered. Each
        ' one shows its message and leaves the table unchanged.
        If History_Module_Table.dtWatcher_Add_Form_Add_Path = "" Then
            Me.History_Wotcher_Folder_Add_Msg_TextBox.Text = "*W 登録フォルダが選択されていません。"
            Exit Sub
        End If

        If History_Module_Table.dtWatcher_Folder_Use_Entry >= History_Module_Table.dtWatcher_Folder_Max_Entry Then
            Me.History_Wotcher_Folder_Add_Msg_TextBox.Text = "*w アクセス履歴フォルダ情報が満杯のため登録できません。"
            Exit Sub
        End If

        If History_Module_Table.dtWatcher_Folder_Use_Entry > 0 Then
            ' The loop counter is the shared field dtWatcher_Folder_Entry, so the loop leaves it
            ' at the last index it checked. Paths are compared as whole strings against every used
            ' slot.
            For History_Module_Table.dtWatcher_Folder_Entry = 1 To History_Module_Table.dtWatcher_Folder_Use_Entry
                If History_Module_Table.dtWatcher_Folder(History_Module_Table.dtWatcher_Folder_Entry - 1).Path = History_Module_Table.dtWatcher_Add_Form_Add_Path Then
                    Me.History_Wotcher_Folder_Add_Msg_TextBox.Text = "*W 登録済フォルダのため、登録できません。"
                    Exit Sub
                End If
            Next
        End If

        ' Every new entry starts as status "A" and check "N", with all counters at zero and a
        ' buffer of 4096. The two checkbox states are saved here as codes: "S" or "N" for
        ' subfolders, "A" or "N" for file mode.
        History_Module_Table.dtWatcher_Folder_Edit.Check = "N"
        History_Module_Table.dtWatcher_Folder_Edit.Status = "A"

        If History_Watcher_Folder_Add_Sub_CheckBox.Checked = True Then
            History_Module_Table.dtWatcher_Folder_Edit.Sub_Folder = "S"
        Else
            History_Module_Table.dtWatcher_Folder_Edit.Sub_Folder = "N"
        End If

        If History_Watcher_Folder_Add_File_CheckBox.Checked = True Then
            History_Module_Table.dtWatcher_Folder_Edit.File_Mode = "A"
        Else
            History_Module_Table.dtWatcher_Folder_Edit.File_Mode = "N"
        End If

        History_Module_Table.dtWatcher_Folder_Edit.Access_Count = 0
        History_Module_Table.dtWatcher_Folder_Edit.Output_Count = 0
        History_Module_Table.dtWatcher_Folder_Edit.Changed_Count = 0
        History_Module_Table.dtWatcher_Folder_Edit.Created_Count = 0
        History_Module_Table.dtWatcher_Folder_Edit.Renamed_Count = 0
        History_Module_Table.dtWatcher_Folder_Edit.Deleted_Count = 0
        History_Module_Table.dtWatcher_Folder_Edit.Error_Count = 0
        History_Module_Table.dtWatcher_Folder_Edit.Buffer = 4096
        History_Module_Table.dtWatcher_Folder_Edit.Path = History_Module_Table.dtWatcher_Add_Form_Add_Path

        ' The count is raised first, so the new entry goes to index count - 1. With 3 entries in
        ' use, the record goes to index 3 and the count becomes 4. The full check above keeps the
        ' count no greater than dtWatcher_Folder_Max_Entry.
        History_Module_Table.dtWatcher_Folder_Use_Entry = History_Module_Table.dtWatcher_Folder_Use_Entry + 1
        History_Module_Table.dtWatcher_Folder(History_Module_Table.dtWatcher_Folder_Use_Entry - 1) = History_Module_Table.dtWatcher_Folder_Edit

        ' "U" replaces the "N" set at Load once any entry is added. The form stays open, so more
        ' folders can be added, and the label shows the new count.
        History_Module_Table.dtWatcher_Add_Form_Return = "U"
        Me.History_Watcher_Folder_Add_Label.Text = "登録 " & History_Module_Table.dtWatcher_Folder_Use_Entry & " / " & History_Module_Table.dtWatcher_Folder_Max_Entry

    End Sub
    Private Sub History_Watcher_Folder_Close_Button_Click(sender As Object, e As EventArgs) Handles History_Watcher_Folder_Add_Close_Button.Click

        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub History_Watcher_Folder_Add_DriveListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles History_Watcher_Folder_Add_DriveListBox.SelectedIndexChanged

        ' The event is ignored unless the mode is "OPEN".
        If History_Module_Table.dtWatcher_Add_Form_Mode = "OPEN" Then
            Try
                ' Any exception, such as a drive that is not ready, clears the path and preview and
                ' shows a message.
                Me.History_Watcher_Folder_Add_DirListBox.Path = Me.History_Watcher_Folder_Add_DriveListBox.Drive
                ' Runs the directory handler directly, so the pending path and preview follow the
                ' new drive's path.
                Me.History_Watcher_DirListBox_SelectedValueChanged(sender, Nothing)

            Catch
                Me.History_Watcher_Folder_Add_ListBox.Items.Clear()
                History_Module_Table.dtWatcher_Add_Form_Add_Path = ""
                Me.History_Watcher_Add_Folder_TextBox.Text = ""
                Me.History_Wotcher_Folder_Add_Msg_TextBox.Text = "*W ドライブが使用できません。"
            End Try
        End If
    End Sub
    Private Sub History_Watcher_DirListBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles History_Watcher_Folder_Add_DirListBox.SelectedValueChanged

        If History_Module_Table.dtWatcher_Add_Form_Mode = "OPEN" Then
            Try
                ' The path comes from the entry at DirListIndex in the directory list. Any
                ' exception in this block goes to the empty Catch, which leaves the path, text box
                ' and preview in whatever state they had reached.
                History_Module_Table.dtWatcher_Add_Form_Add_Path = Me.History_Watcher_Folder_Add_DirListBox.DirList(Me.History_Watcher_Folder_Add_DirListBox.DirListIndex)

                ' Options 31, 32 and 33 govern the OS root, users and user profile folders in
                ' turn. A value of 0 allows the folder, and any other value clears the pending
                ' path so Add reports that nothing is selected. The check is an exact string
                ' match, so a subfolder of these paths is always allowed.
                If History_Module_Table.dtWatcher_Add_Form_Add_Path = History_Module_Table.dtWindows_File_Root_Path Then
                    If History_Module_Table.dtOption_Select_31 = 0 Then
                        Me.History_Watcher_Add_Folder_TextBox.Text = History_Module_Table.dtWatcher_Add_Form_Add_Path
                        Call History_Watcher_File_List_Make()
                    Else
                        Me.History_Watcher_Folder_Add_ListBox.Items.Clear()
                        History_Module_Table.dtWatcher_Add_Form_Add_Path = ""
                        Me.History_Watcher_Add_Folder_TextBox.Text = ""
                        Me.History_Wotcher_Folder_Add_Msg_TextBox.Text = "*W OSのルートフォルダは登録できません。"
                    End If

                ElseIf History_Module_Table.dtWatcher_Add_Form_Add_Path = History_Module_Table.dtWindows_File_User_Path Then
                    If History_Module_Table.dtOption_Select_32 = 0 Then
                        Me.History_Watcher_Add_Folder_TextBox.Text = History_Module_Table.dtWatcher_Add_Form_Add_Path
                        Call History_Watcher_File_List_Make()
                    Else
                        Me.History_Watcher_Folder_Add_ListBox.Items.Clear()
                        History_Module_Table.dtWatcher_Add_Form_Add_Path = ""
                        Me.History_Watcher_Add_Folder_TextBox.Text = ""
                        Me.History_Wotcher_Folder_Add_Msg_TextBox.Text = "*W OS配下のユーザフォルダは登録できません。"
                    End If

                ElseIf History_Module_Table.dtWatcher_Add_Form_Add_Path = History_Module_Table.dtWindows_File_UserProfile Then
                    If History_Module_Table.dtOption_Select_33 = 0 Then
                        Me.History_Watcher_Add_Folder_TextBox.Text = History_Module_Table.dtWatcher_Add_Form_Add_Path
                        Call History_Watcher_File_List_Make()
                    Else
                        Me.History_Watcher_Folder_Add_ListBox.Items.Clear()
                        History_Module_Table.dtWatcher_Add_Form_Add_Path = ""
                        Me.History_Watcher_Add_Folder_TextBox.Text = ""
                        Me.History_Wotcher_Folder_Add_Msg_TextBox.Text = "*W OS配下のユーザプロファイルフォルダは登録できません。"
                    End If
                Else
                    Me.History_Watcher_Add_Folder_TextBox.Text = History_Module_Table.dtWatcher_Add_Form_Add_Path
                    Call History_Watcher_File_List_Make()
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the preview as one header line, then "S:\" lines for the top-level subfolders when
    ''' the subfolder box is ticked, then one "F:" line for each top-level file. The subfolder
    ''' listing swallows its own errors. An error from GetFiles instead reaches the caller's Catch
    ''' and leaves the preview partly filled.
    ''' </summary>
    Private Sub History_Watcher_File_List_Make()

        Dim ciFile_Info As FileAttributes
        Dim csLine As String
        Dim csDir_Path As String
        Dim csFile_Path As String
        Dim xsFiles() As String

        Me.History_Watcher_Folder_Add_ListBox.Items.Clear()
        ' "C:\" gives "" and is shown as a root line. A name with a dot is shown whole, so
        ' "C:\Work\a.b" shows as "\a.b".
        csDir_Path = Path.GetFileName(History_Module_Table.dtWatcher_Add_Form_Add_Path)

        ' For example, "C:\" gives the header "監視:C:\(Root)", while "C:\Work" gives "監視:\Work".
        If csDir_Path = "" Then
            csDir_Path = "監視:" & History_Module_Table.dtWatcher_Add_Form_Add_Path & "(Root)"
        Else
            csDir_Path = "監視:\" & csDir_Path
        End If

        Me.History_Watcher_Folder_Add_ListBox.Items.Add(csDir_Path)

        If Me.History_Watcher_Folder_Add_Sub_CheckBox.Checked = True Then
            Try
                For Each csDir_Path In My.Computer.FileSystem.GetDirectories(History_Module_Table.dtWatcher_Add_Form_Add_Path, FileIO.SearchOption.SearchTopLevelOnly, "*")
                    ciFile_Info = File.GetAttributes(csDir_Path)

                    ' Subfolders that are hidden, system or temporary are left out of the preview.
                    ' The Exists test drops anything that is no longer there.
                    If (ciFile_Info And FileAttributes.Hidden) <> FileAttributes.Hidden _
                    AndAlso (ciFile_Info And FileAttributes.System) <> FileAttributes.System _
                    AndAlso (ciFile_Info And FileAttributes.Temporary) <> FileAttributes.Temporary _
                    AndAlso System.IO.Directory.Exists(csDir_Path) = True Then

                        csLine = "S:\" & Path.GetFileName(csDir_Path)
                        Me.History_Watcher_Folder_Add_ListBox.Items.Add(csLine)
                    End If
                Next
            Catch ex As Exception

            End Try
        End If

        ' Files are not filtered by attribute, so hidden and system files are listed too. This
        ' listing does not depend on either checkbox.
        xsFiles = Directory.GetFiles(History_Module_Table.dtWatcher_Add_Form_Add_Path)

        For Each csFile_Path In xsFiles
            csLine = "F:" & Path.GetFileName(csFile_Path)
            Me.History_Watcher_Folder_Add_ListBox.Items.Add(csLine)
        Next
    End Sub

    ''' <summary>
    ''' Clearing and recomputing makes the preview show or hide the subfolder lines to match the
    ''' box. Nothing is passed as the event argument, which the directory handler does not read.
    ''' </summary>
    Private Sub History_Watcher_Folder_Add_Sub_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Watcher_Folder_Add_Sub_CheckBox.CheckedChanged

        Me.History_Watcher_Folder_Add_ListBox.Items.Clear()
        History_Module_Table.dtWatcher_Add_Form_Add_Path = ""
        Me.History_Watcher_Add_Folder_TextBox.Text = ""
        Call History_Watcher_DirListBox_SelectedValueChanged(sender, Nothing)

    End Sub

    ''' <summary>
    ''' The file box does not change the preview, which is rebuilt the same way here. Its state is
    ''' read only when Add stores File_Mode.
    ''' </summary>
    Private Sub History_Watcher_Folder_Add_File_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Watcher_Folder_Add_File_CheckBox.CheckedChanged
        Me.History_Watcher_Folder_Add_ListBox.Items.Clear()
        History_Module_Table.dtWatcher_Add_Form_Add_Path = ""
        Me.History_Watcher_Add_Folder_TextBox.Text = ""
        Call History_Watcher_DirListBox_SelectedValueChanged(sender, Nothing)
    End Sub

End Class
