''' <summary>
''' Lets the user pick either a search folder or a single file, depending on whether
''' dtHistory_Aggregate_Form_Type is "Folder" or "File", and leaves the choice in shared dt*
''' variables after the form closes. Picking a drive points the directory box at it. The directory
''' handler then rebuilds the list box: optional top-level subfolders first, then files, each
''' mirrored into psFolder_Data in the same order. dtFolder_Select_Form_Return tracks whether a
''' choice exists: "N" means none and "U" means chosen. Select closes the form only once it is not
''' "N". Dragging the image button moves the form, kept within the screen bounds.
''' </summary>
Public Class History_Select_Folder_Form
    ''' <summary>
    ''' One list entry: Type is "P" for a subfolder or "F" for a file, and List_Name is the text
    ''' shown in the list box.
    ''' </summary>
    Public Structure Dummy_History_View_Folder
        Dim Type As Char
        Dim File_Name As String
        Dim List_Name As String
        Dim Path As String
    End Structure
    '
    Private psFolder_Data(0 To 4000 + 1) As Dummy_History_View_Folder
    ''' <summary>
    ''' Scratch entry filled for each item, then copied into psFolder_Data; a structure assignment
    ''' copies the value, so reusing it does not alter stored entries.
    ''' </summary>
    Dim psFolder_Edit As Dummy_History_View_Folder
    ''' <summary>
    ''' Count of filled slots, reset to 0 at the start of each listing pass; slot n-1 matches list
    ''' box row n-1.
    ''' </summary>
    Dim psFolder_Data_Entry As Integer
    ''' <summary>
    ''' Cap on file entries per pass, which stays inside the array's 4002 slots.
    ''' </summary>
    Dim psFolder_Data_Max_Entry As Integer = 4000
    '
    Private Sub History_Select_Folder_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Centers the form with integer division: a max height of 1080 and a form height of 400
        ' give 540 - 200 = 340.
        dtFolder_Select_Form_Top = dcWindows_Max_Height \ 2 - Me.Height \ 2
        dtFolder_Select_Form_Left = dcWindows_Max_Width \ 2 - Me.Width \ 2
        '
        Me.Top = dtFolder_Select_Form_Top
        Me.Left = dtFolder_Select_Form_Left
        '
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        '
        Me.History_Select_Group_GroupBox.BackColor = dtOption_Color_Form_Color
        '
        Me.History_Select_Folder_TextBox.BackColor = dtOption_Color_Form_Color
        Me.History_Select_Folder_Msg_TextBox.BackColor = dtOption_Color_Form_Color
        Me.History_Select_Folder_DriveListBox.BackColor = dtOption_Color_Menu_Button
        Me.History_Select_Folder_DirListBox.BackColor = dtOption_Color_Menu_Button
        Me.History_Select_Folder_ListBox.BackColor = dtOption_Color_Menu_Button
        '
        Me.History_Folder_Candel_Button.BackColor = dtOption_Color_Menu_Button
        Me.History_Folder_Select_Button.BackColor = dtOption_Color_Menu_Button
        '
        Me.Text = "Access_History_Aggregate_Select(" & dtProgram_Process_ID & ")"
        '
        Me.History_Select_Folder_DirListBox.ClearSelected()
        ' Starts with no choice: empty path and name, both flags "N", and Return "N", so Select
        ' warns until something is picked.
        Me.History_Select_Folder_ListBox.Items.Clear()
        Me.History_Select_Folder_Msg_TextBox.Text = ""
        dtFolder_View_File_Path = ""
        dtFolder_View_File_Name = ""
        dtFolder_View_File_Type = "N"
        dtFolder_View_Sub_File = "N"

        dtFolder_Select_Form_Return = "N"
        '
        Select Case dtHistory_Aggregate_Form_Type
            Case "Folder"
                Me.History_Select_Fome_Label.Text = "＜アクセス履歴月次集計の検索フォルダを選択＞"
                Me.History_Select_Group_GroupBox.Text = "＜アクセス履歴月次集計の検索フォルダを選択＞"
                Me.History_Select_List_Label.Text = "＜アクセス履歴月次集計の検索対象ファイル＞"
                Me.History_Select_Folder_Msg_TextBox.Text = "検索するフォルダをディレクトリから選択します。"
                Me.History_Select_File_Label.Text = "アクセス履歴検索フォルダ："
                ' The subfolder option applies only to folder searches, so it is disabled in file
                ' mode.
                Me.History_Select_Sub_Folder_CheckBox.Enabled = True

            Case "File"
                Me.History_Select_Fome_Label.Text = "＜アクセス履歴月次集計の検索ファイルを選択＞"
                Me.History_Select_Group_GroupBox.Text = "＜アクセス履歴月次集計検索のファイルを選択＞"
                Me.History_Select_List_Label.Text = "＜アクセス履歴月次集計の検索対象ファイル＞"
                Me.History_Select_Folder_Msg_TextBox.Text = "検索するファイルをファイルのリストから選択します。"
                Me.History_Select_File_Label.Text = "アクセス履歴検索ファイル："
                Me.History_Select_Sub_Folder_CheckBox.Enabled = False
        End Select
        '
        dtFolder_Select_Form_Mode = "Open"
        '
        Me.TopMost = True
    End Sub
    Private Sub History_Folder_Candel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Folder_Candel_Button.Click
        '
        dtFolder_Select_Form_Return = "N"
        '
        Me.Close()
        ' Cancel always reports no choice, whatever was selected before.
        Me.Dispose()
        '
    End Sub
    ''' <summary>
    ''' Closes only when a folder or file has been chosen; otherwise it shows a warning for the
    ''' current mode and keeps the form open.
    ''' </summary>
    Private Sub History_Folder_Select_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Folder_Select_Button.Click
        '
        If dtFolder_Select_Form_Return = "N" Then
            '
            Select Case dtHistory_Aggregate_Form_Type
                Case "Folder"
                    Me.History_Select_Folder_Msg_TextBox.Text = "*W 検索するフォルダが選択されていません。"
                    Exit Sub

                Case "File"
                    Me.History_Select_Folder_Msg_TextBox.Text = "*W 検索するファイルが選択されていません。"
                    Exit Sub

                Case Else
                    Exit Sub
            End Select
        End If
        '
        Me.Close()
        Me.Dispose()
        '
    End Sub
    Private Sub History_Select_Folder_DriveListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Select_Folder_DriveListBox.SelectedIndexChanged
        '
        Try
            ' Points the directory box at the newly chosen drive. The handler is then called
            ' directly so the list follows at once; any exception is discarded and the previous
            ' list remains.
            Me.History_Select_Folder_DirListBox.Path = Me.History_Select_Folder_DriveListBox.Drive
            Me.History_Select_Folder_DirListBox_SelectedValueChanged(sender, Nothing)
            '
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Acts only once the mode is not "Init". DirList(DirListIndex) is the full path of the current
    ''' directory. Any error clears the choice, so the Select button asks for another directory.
    ''' </summary>
    Private Sub History_Select_Folder_DirListBox_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Select_Folder_DirListBox.SelectedValueChanged
        '
        If dtFolder_Select_Form_Mode <> "Init" Then

            Try
                dtFolder_View_DriveList = Me.History_Select_Folder_DirListBox.DirList(Me.History_Select_Folder_DirListBox.DirListIndex)
                Call History_Select_Folder_File_List_Make()
            Catch
                dtFolder_Select_Form_Return = "N"
                dtFolder_View_File_Path = ""
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Clears the list box and refills it for the current directory. In folder mode, the directory
    ''' itself becomes the choice ("U") as soon as it is listed, so Select works without choosing a
    ''' list item. Any other form type leaves the list empty.
    ''' </summary>
    Private Sub History_Select_Folder_File_List_Make()
        '
        Me.History_Select_Folder_ListBox.Items.Clear()
        '
        Select Case dtHistory_Aggregate_Form_Type
            Case "Folder"
                Me.History_Select_Folder_TextBox.Text = dtFolder_View_DriveList
                dtFolder_Select_Form_Return = "U"
                dtFolder_View_File_Path = dtFolder_View_DriveList
                '
                If Me.History_Select_Sub_Folder_CheckBox.Checked = True Then
                    ' Subfolder rows are added before file rows.
                    Call History_Folder_List_Make()
                End If
                Call History_File_List_Make()
            Case "File"
                Call History_File_List_Make()
            Case Else
                Exit Sub
        End Select
        '
    End Sub
    ''' <summary>
    ''' Lists only the top level of dtFolder_View_DriveList and skips hidden, system and temporary
    ''' folders. Rows are shown with an "S&gt;\" prefix. Any exception ends the pass quietly and
    ''' keeps the rows already added.
    ''' </summary>
    Private Sub History_Folder_List_Make()
        '
        Dim Folder_Attributes As System.IO.FileAttributes
        '
        psFolder_Data_Entry = 0
        '
        Try
            For Each foldername In My.Computer.FileSystem.GetDirectories(dtFolder_View_DriveList, FileIO.SearchOption.SearchTopLevelOnly, "*")
                '
                Folder_Attributes = System.IO.File.GetAttributes(foldername)
                If (Folder_Attributes And System.IO.FileAttributes.Hidden) <> System.IO.FileAttributes.Hidden Then
                    If (Folder_Attributes And System.IO.FileAttributes.System) <> System.IO.FileAttributes.System Then
                        If (Folder_Attributes And System.IO.FileAttributes.Temporary) <> System.IO.FileAttributes.Temporary Then
                            If System.IO.Directory.Exists(foldername) Then
                                psFolder_Edit.Type = "P"
                                psFolder_Edit.Path = foldername
                                psFolder_Edit.File_Name = System.IO.Path.GetFileName(foldername)
                                psFolder_Edit.List_Name = "S>\" & psFolder_Edit.File_Name
                                Me.History_Select_Folder_ListBox.Items.Add(psFolder_Edit.List_Name)
                                '
                                psFolder_Data_Entry += 1
                                psFolder_Data(psFolder_Data_Entry - 1) = psFolder_Edit
                                ' The pass stops once dtHistory_Folder_Max_Entry rows have been
                                ' stored.
                                If psFolder_Data_Entry >= dtHistory_Folder_Max_Entry Then
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Lists every file directly in dtFolder_View_DriveList, with no attribute filter, using an
    ''' "F&gt;" prefix. Nothing is listed when the path is empty. This routine has no Try, so a
    ''' failure reaches the caller; the directory handler catches it.
    ''' </summary>
    Private Sub History_File_List_Make()
        '
        psFolder_Data_Entry = 0
        '
        If dtFolder_View_DriveList <> "" Then
            For Each filename In System.IO.Directory.GetFiles(dtFolder_View_DriveList)
                psFolder_Edit.Type = "F"
                psFolder_Edit.Path = filename
                psFolder_Edit.File_Name = System.IO.Path.GetFileName(filename)
                psFolder_Edit.List_Name = "F>" & psFolder_Edit.File_Name

                Me.History_Select_Folder_ListBox.Items.Add(psFolder_Edit.List_Name)
                '
                psFolder_Data_Entry += 1
                psFolder_Data(psFolder_Data_Entry - 1) = psFolder_Edit
                ' After 4000 files, slots 0 to 3999 are filled and the loop ends.
                If psFolder_Data_Entry >= psFolder_Data_Max_Entry Then
                    Exit For
                End If
                '
            Next
        End If
    End Sub
    ''' <summary>
    ''' Only file mode uses the list selection. Return drops to "N" first, so when nothing is
    ''' selected, no choice remains.
    ''' </summary>
    Private Sub History_Select_Folder_ListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Select_Folder_ListBox.SelectedIndexChanged
        '
        If dtHistory_Aggregate_Form_Type = "File" Then
            '
            dtFolder_Select_Form_Return = "N"
            If Me.History_Select_Folder_ListBox.SelectedItem IsNot Nothing Then
                ' Rows and psFolder_Data share one order in file mode, because only the file pass
                ' fills them. For example, selecting the third row gives SelectedIndex 2, Index 3,
                ' and reads psFolder_Data(2).
                Dim Index As Short = Me.History_Select_Folder_ListBox.SelectedIndex.ToString() + 1
                dtHistory_View_File_Type = psFolder_Data(Index - 1).Type
                dtHistory_View_File_Name = psFolder_Data(Index - 1).File_Name
                ' The choice goes into the dtHistory_View_* variables, not the dtFolder_View_*
                ' ones used for folders.
                dtHistory_View_File_Path = psFolder_Data(Index - 1).Path
                Me.History_Select_Folder_TextBox.Text = dtHistory_View_File_Name
                dtFolder_Select_Form_Return = "U"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Records the choice as "S" or "N" and rebuilds the list, in folder mode only once a directory
    ''' has been listed. This also replaces any warning with
    ''' the prompt.
    ''' </summary>
    Private Sub History_Select_Sub_Folder_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles History_Select_Sub_Folder_CheckBox.CheckedChanged
        Select Case Me.History_Select_Sub_Folder_CheckBox.Checked
            Case True
                dtFolder_View_Sub_File = "S"
            Case Else
                dtFolder_View_Sub_File = "N"
        End Select
        '
        Me.History_Select_Folder_ListBox.Items.Clear()
        '
        Select Case dtHistory_Aggregate_Form_Type
            Case "Folder"
                ' An empty path means no directory has been listed yet, so the list stays clear.
                If dtFolder_View_File_Path <> "" Then
                    Call History_Select_Folder_File_List_Make()
                End If
                Me.History_Select_Folder_Msg_TextBox.Text = "検索するフォルダをディレクトリから選択します。"
            Case "File"
                ' In file mode the list is rebuilt without a check; an empty directory path simply
                ' yields an empty list.
                Call History_Select_Folder_File_List_Make()
                Me.History_Select_Folder_Msg_TextBox.Text = "検索するファイルをファイルのリストから選択します。"
            Case Else
                Exit Sub
        End Select

    End Sub
    Private Sub History_Image_Button_MouseDown(sender As Object, e As MouseEventArgs) Handles History_Image_Button.MouseDown
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then
            ' Remembers the grab point inside the button so MouseMove can shift the form by the
            ' pointer's offset from it.
            dtMousePoint = New Point(e.X, e.Y)
        End If
    End Sub
    Private Sub History_Image_Button_MouseMove(sender As Object, e As MouseEventArgs) Handles History_Image_Button.MouseMove
        '
        Dim Now_Left As Short = Me.Left
        Dim Now_Top As Short = Me.Top
        '
        If (e.Button And Windows.Forms.MouseButtons.Left) = Windows.Forms.MouseButtons.Left Then
            ' Adds the pointer's movement to the form position. For example, Left 100, a grab at
            ' X=10 and a move to X=25 give 115.
            Now_Left += e.X - dtMousePoint.X
            Now_Top += e.Y - dtMousePoint.Y
            '
            If Now_Left < 0 Then
                Me.Left = 0
            ElseIf Now_Left < dcWindows_Max_Width - Me.Width Then
                Me.Left = Now_Left
            Else
                Me.Left = dcWindows_Max_Width - Me.Width
            End If
            '
            If Now_Top < 0 Then
                Me.Top = 0
            ElseIf Now_Top < dcWindows_Max_Height - Me.Height Then
                Me.Top = Now_Top
            Else
                Me.Top = dcWindows_Max_Height - Me.Height
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the right and bottom limits once more when the drag ends.
    ''' </summary>
    Private Sub History_Image_Button_MouseUp(sender As Object, e As MouseEventArgs) Handles History_Image_Button.MouseUp
        '
        If Me.Left >= dcWindows_Max_Width - Me.Width Then
            Me.Left = dcWindows_Max_Width - Me.Width
        End If
        '
        If Me.Top >= dcWindows_Max_Height - Me.Height Then
            Me.Top = dcWindows_Max_Height - Me.Height
        End If
    End Sub
End Class
