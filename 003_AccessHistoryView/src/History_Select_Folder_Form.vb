''' <summary>
''' Lets the user pick either a folder or a single file to search for access history, depending on
''' the shared mode dtHistory_View_Form_Mode. Choosing a drive sets the directory list's path and
''' then runs the directory handler. That handler rebuilds the list box from the selected directory
''' and stores each entry in psFolder_Data at the same index as its list item. Results go back
''' through shared dt* variables: dtFolder_Select_Form_Return is "U" once a choice exists and "N"
''' otherwise, and the select button closes the form only on "U". Load must run first, because it
''' resets these outputs and changes dtFolder_Select_Form_Mode from "Init" to "Open".
''' </summary>
Public Class History_Select_Folder_Form
    ''' <summary>
    ''' One list entry: Type is "P" for a subfolder or "F" for a file, Path is the full path,
    ''' File_Name is its last segment, and List_Name is the text shown in the list box.
    ''' </summary>
    Public Structure Dummy_History_View_Folder
        Public Type As Char
        Public File_Name As String
        Public List_Name As String
        Public Path As String
    End Structure
    ''' <summary>
    ''' Entries are kept in list box order, so list item n is element n. The bounds 0 to 4001 hold
    ''' the 4000 entries allowed by psFolder_Data_Max_Entry.
    ''' </summary>
    Private psFolder_Data(4000 + 1) As Dummy_History_View_Folder
    Private psFolder_Edit As Dummy_History_View_Folder
    ''' <summary>
    ''' Number of entries written by the most recent list builder; each builder resets it to zero
    ''' before filling.
    ''' </summary>
    Private psFolder_Data_Entry As Integer
    Private psFolder_Data_Max_Entry As Integer = 4000
    Private Sub History_Select_Folder_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Pulls the form back so its right and bottom edges stay inside the screen limits. For
        ' example, left 1800, width 300 and max 1920 give 2100 >= 1920, so left becomes 1620.
        If (dtFolder_Select_Form_Left + Me.Width) >= dcWindows_Max_Width Then
            dtFolder_Select_Form_Left = dcWindows_Max_Width - Me.Width
        End If
        If (dtFolder_Select_Form_Top + Me.Height) >= dcWindows_Max_Height Then
            dtFolder_Select_Form_Top = dcWindows_Max_Height - Me.Height
        End If
        Me.Top = dtFolder_Select_Form_Top
        Me.Left = dtFolder_Select_Form_Left

        Me.ForeColor = dtOption_Color_Form_Font
        BackColor = dtOption_Color_Form_Color
        History_Select_Group_GroupBox.BackColor = dtOption_Color_Form_Color
        History_Select_Folder_TextBox.BackColor = dtOption_Color_Form_Color
        History_Select_Folder_Msg_TextBox.BackColor = dtOption_Color_Form_Color
        History_Select_Folder_DriveListBox.BackColor = dtOption_Color_Menu_Button
        History_Select_Folder_DirListBox.BackColor = dtOption_Color_Menu_Button
        History_Select_Folder_ListBox.BackColor = dtOption_Color_Menu_Button
        History_Folder_Select_Button.BackColor = dtOption_Color_Menu_Button
        History_Folder_Candel_Button.BackColor = dtOption_Color_Menu_Button

        Me.Text = "Access_History_View_Select(" & dtProgram_Process_ID & ")"

        History_Select_Folder_DirListBox.ClearSelected()
        History_Select_Folder_ListBox.Items.Clear()
        History_Select_Folder_Msg_TextBox.Text = ""

        ' Clears the outputs so that closing without a choice reports nothing selected.
        dtFolder_View_File_Path = ""
        dtFolder_View_File_Name = ""
        dtFolder_View_File_Type = "N"
        dtFolder_View_Sub_File = "N"
        dtFolder_Select_Form_Return = "N"
        ' Sets the labels and prompt for each mode; only Folder mode enables the subfolder
        ' checkbox.
        Select Case dtHistory_View_Form_Mode
            Case "Folder"
                History_Select_Fome_Label.Text = "＜アクセス履歴の検索フォルダを選択＞"
                History_Select_Group_GroupBox.Text = "＜アクセス履歴検索のフォルダを選択＞"
                History_Select_List_Label.Text = "＜アクセス履歴検索対象のファイル＞"
                History_Select_Folder_Msg_TextBox.Text = "検索するフォルダをディレクトリから選択します。"
                History_Select_Type_Label.Text = "アクセス履歴検索フォルダ："
                History_Select_Sub_Folder_CheckBox.Enabled = True
            Case "File"
                History_Select_Fome_Label.Text = "＜アクセス履歴の検索ファイルを選択＞"
                History_Select_Group_GroupBox.Text = "＜アクセス履歴検索のファイルを選択＞"
                History_Select_List_Label.Text = "＜アクセス履歴検索対象のファイル＞"
                History_Select_Folder_Msg_TextBox.Text = "検索するファイルをファイルのリストから選択します。"
                History_Select_Type_Label.Text = "アクセス履歴検索ファイル："
                History_Select_Sub_Folder_CheckBox.Enabled = False
        End Select
        ' The directory handler ignores changes until this point, so events raised while the form
        ' is being set up do not build lists.
        dtFolder_Select_Form_Mode = "Open"
    End Sub

    Private Sub History_Folder_Candel_Button_Click(sender As Object, e As EventArgs) Handles History_Folder_Candel_Button.Click
        ' Cancel always reports no selection, whatever was chosen earlier.
        dtFolder_Select_Form_Return = "N"
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub History_Folder_Select_Button_Click(sender As Object, e As EventArgs) Handles History_Folder_Select_Button.Click
        ' Keeps the form open and shows a per-mode warning until a selection has set the return
        ' flag to "U".
        If dtFolder_Select_Form_Return = "N" Then
            Select Case dtHistory_View_Form_Mode
                Case "Folder"
                    History_Select_Folder_Msg_TextBox.Text = "*W 検索するフォルダが選択されていません。"
                    Exit Sub
                Case "File"
                    History_Select_Folder_Msg_TextBox.Text = "*W 検索するファイルが選択されていません。"
                    Exit Sub
            End Select
            Exit Sub
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub History_Select_Folder_DriveListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles History_Select_Folder_DriveListBox.SelectedIndexChanged
        Try
            ' Pointing the directory list at the drive root may not raise its own selection event,
            ' so the handler is called directly to rebuild the list. An unreadable drive, such as
            ' one that is not ready, reports its error in the message box.
            History_Select_Folder_DirListBox.Path = History_Select_Folder_DriveListBox.Drive
            History_Select_Folder_DirListBox_SelectedValueChanged(sender, Nothing)
        Catch ex As Exception
            History_Select_Folder_Msg_TextBox.Text = "*E ドライブを読み込めません。" & ex.Message
        End Try
    End Sub

    Private Sub History_Select_Folder_DirListBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles History_Select_Folder_DirListBox.SelectedValueChanged
        ' Ignored while the form is still in "Init" mode.
        If dtFolder_Select_Form_Mode = "Init" Then
            Exit Sub
        End If

        Try
            ' DirList at DirListIndex gives the full path of the highlighted directory. Both list
            ' builders read it from dtFolder_View_DriveList. Any error is swallowed, leaving the
            ' previous list in place.
            dtFolder_View_DriveList = History_Select_Folder_DirListBox.DirList(History_Select_Folder_DirListBox.DirListIndex)
            History_Select_Folder_File_List_Make()
        Catch
        End Try
    End Sub
    Private Sub History_Select_Folder_File_List_Make()
        History_Select_Folder_ListBox.Items.Clear()
        ' In Folder mode the directory itself is the answer, so the return flag becomes "U" at
        ' once. Subfolders are listed only when the checkbox is ticked. In File mode the user must
        ' still pick a list item.
        Select Case dtHistory_View_Form_Mode
            Case "Folder"
                History_Select_Folder_TextBox.Text = dtFolder_View_DriveList
                dtFolder_Select_Form_Return = "U"
                dtFolder_View_File_Path = dtFolder_View_DriveList
                If History_Select_Sub_Folder_CheckBox.Checked = True Then
                    History_Folder_List_Make()
                End If
                History_File_List_Make()
            Case "File"
                History_File_List_Make()
        End Select

    End Sub

    Private Sub History_Folder_List_Make()
        Dim Get_Folder_Name As String
        Dim Attr As System.IO.FileAttributes
        ' Walks only the top-level subfolders and skips hidden, system and temporary ones.
        ' Directory.Exists keeps only real directories. Each kept folder is shown with an "S>\"
        ' prefix.
        psFolder_Data_Entry = 0
        Try
            For Each address As String In My.Computer.FileSystem.GetDirectories _
(dtFolder_View_DriveList, FileIO.SearchOption.SearchTopLevelOnly, "*")
                Get_Folder_Name = address
                Attr = System.IO.File.GetAttributes(Get_Folder_Name)
                ' Hidden or System or Temporary or ディレクトリではないものは対象外
                If (Attr And System.IO.FileAttributes.Hidden) <> System.IO.FileAttributes.Hidden Then
                    If (Attr And System.IO.FileAttributes.System) <> System.IO.FileAttributes.System Then
                        If (Attr And System.IO.FileAttributes.Temporary) <> System.IO.FileAttributes.Temporary Then
                            If System.IO.Directory.Exists(Get_Folder_Name) = True Then
                                psFolder_Edit.Type = "P"
                                psFolder_Edit.Path = Get_Folder_Name
                                psFolder_Edit.File_Name = System.IO.Path.GetFileName(Get_Folder_Name)
                                psFolder_Edit.List_Name = "S>\" & psFolder_Edit.File_Name
                                History_Select_Folder_ListBox.Items.Add(psFolder_Edit.List_Name)

                                ' The count is raised before storing, so the entry at index
                                ' count-1 matches the list item just added.
                                psFolder_Data_Entry = psFolder_Data_Entry + 1
                                psFolder_Data(psFolder_Data_Entry - 1) = psFolder_Edit
                                ' This limit is the shared dtHistory_Folder_Max_Entry, not
                                ' psFolder_Data_Max_Entry. Any exception silently ends the walk
                                ' and keeps the folders already added.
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

    Private Sub History_File_List_Make()
        Dim Get_File_Name As String
        psFolder_Data_Entry = 0
        ' Lists only the files directly in the directory, shown with an "F>" prefix. There is no
        ' try here, so errors go to the caller: the directory handler swallows them and the
        ' checkbox handler shows them.
        For Each Get_File_Name In System.IO.Directory.GetFiles(dtFolder_View_DriveList)
            psFolder_Edit.Type = "F"
            psFolder_Edit.Path = Get_File_Name
            psFolder_Edit.File_Name = System.IO.Path.GetFileName(Get_File_Name)
            psFolder_Edit.List_Name = "F>" & psFolder_Edit.File_Name
            History_Select_Folder_ListBox.Items.Add(psFolder_Edit.List_Name)

            psFolder_Data_Entry = psFolder_Data_Entry + 1
            psFolder_Data(psFolder_Data_Entry - 1) = psFolder_Edit
            ' Stops at 4000 entries, which fits inside psFolder_Data.
            If psFolder_Data_Entry >= psFolder_Data_Max_Entry Then
                Exit For
            End If
        Next
    End Sub

    Private Sub History_Select_Folder_ListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles History_Select_Folder_ListBox.SelectedIndexChanged
        Dim Detail_Index As Short

        ' Only File mode treats a list click as a choice; in Folder mode the list is for display
        ' only.
        If dtHistory_View_Form_Mode <> "File" Then
            Exit Sub
        End If

        ' Resets to "N" first, so a cleared selection leaves nothing chosen.
        dtFolder_Select_Form_Return = "N"
        If History_Select_Folder_ListBox.SelectedItem IsNot Nothing Then
            ' SelectedIndex passes through String and Double into Short and gains 1, which the
            ' next lines subtract again. For example, the third item has index 2, so Detail_Index
            ' is 3 and element 2 is read.
            Detail_Index = CDbl((History_Select_Folder_ListBox.SelectedIndex.ToString)) + 1
            ' The file choice is returned in the dtHistory_View_* variables, while a folder choice
            ' uses dtFolder_View_File_Path.
            dtHistory_View_File_Type = psFolder_Data(Detail_Index - 1).Type
            dtHistory_View_File_Name = psFolder_Data(Detail_Index - 1).File_Name
            dtHistory_View_File_Path = psFolder_Data(Detail_Index - 1).Path
            History_Select_Folder_TextBox.Text = dtHistory_View_File_Name

            dtFolder_Select_Form_Return = "U"
        End If
    End Sub

    Private Sub History_Select_Sub_Folder_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Select_Sub_Folder_CheckBox.CheckedChanged

        ' Records "S" when subfolders are included and "N" otherwise.
        Select Case History_Select_Sub_Folder_CheckBox.Checked
            Case True
                dtFolder_View_Sub_File = "S"
            Case Else
                dtFolder_View_Sub_File = "N"
        End Select
        Try
            ' Rebuilds the list for the new setting. On failure the error text stays visible and
            ' the prompt is not restored.
            History_Select_Folder_File_List_Make()
        Catch ex As Exception
            History_Select_Folder_Msg_TextBox.Text = "*E フォルダを読み込めません。" & ex.Message
            Exit Sub
        End Try
        ' After a successful rebuild, restores the mode's instruction text in place of any earlier
        ' error.
        Select Case dtHistory_View_Form_Mode
            Case "Folder"
                History_Select_Folder_Msg_TextBox.Text = "検索するフォルダをディレクトリから選択します。"
            Case "File"
                History_Select_Folder_Msg_TextBox.Text = "検索するファイルをファイルのリストから選択します。"
        End Select
    End Sub
End Class
