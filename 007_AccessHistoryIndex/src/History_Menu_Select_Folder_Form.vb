''' <summary>
''' Lets the user pick either a folder or a single file for the access-history search, and hands the
''' choice back through shared module-level variables rather than a return value. Load resets those
''' shared values and sets its labels from dtHistory_Menu_Form_Type ("Folder" or "File"). Picking a
''' drive or directory rebuilds the ListBox and the parallel psFolder_Data array in the same order.
''' In Folder mode the directory itself becomes the choice; in File mode a click on a list entry
''' does. dtHistory_Select_Form_Return is "U" once something is chosen and "N" otherwise, and OK
''' closes the form only when it is not "N".
''' </summary>
Public Class History_Menu_Select_Folder_Form

    ''' <summary>
    ''' One list entry: Type is "P" for folder entries and "F" for files, List_Name is the text
    ''' built for the list, and Path is the full path handed back on selection.
    ''' </summary>
    Public Structure Dummy_History_View_Folder
        Dim Type As Char
        Dim File_Name As String
        Dim File_Dir As String
        Dim List_Name As String
        Dim Path As String
    End Structure

    ''' <summary>
    ''' Bounds 0 to 4001 give 4002 slots, but the list makers stop at psFolder_Data_Max_Entry, so
    ''' the highest slot written is 3999. Slot i matches ListBox item i because both are filled in
    ''' the same loop.
    ''' </summary>
    Dim psFolder_Data(4000 + 1) As Dummy_History_View_Folder
    ''' <summary>
    ''' Scratch record filled field by field and then assigned into the array; a Structure
    ''' assignment copies the value, so reusing it for the next entry does not change stored ones.
    ''' </summary>
    Dim psFolder_Edit As Dummy_History_View_Folder
    ''' <summary>
    ''' Number of filled slots; each list maker resets it to 0 before filling.
    ''' </summary>
    Dim psFolder_Data_Entry As Integer = 0
    Dim psFolder_Data_Max_Entry As Integer = 4000

    Private Sub History_Watcher_Folder_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Keeps only the right edge on screen and also updates the shared position, e.g. Left
        ' 1800, Width 300, max 1920 gives 2100 >= 1920, so Left becomes 1620.
        If dtHistory_Select_Form_Left + Me.Width >= dcWindows_Max_Width Then
            dtHistory_Select_Form_Left = dcWindows_Max_Width - Me.Width
        End If

        Me.Top = dtHistory_Select_Form_Top
        Me.Left = dtHistory_Select_Form_Left


        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color

        History_Select_Folder_TextBox.BackColor = dtOption_Color_Form_Color
        History_Select_Folder_Msg_TextBox.BackColor = dtOption_Color_Form_Color
        History_Select_Folder_DriveListBox.BackColor = dtOption_Color_Menu_Button
        History_Select_Folder_DirListBox.BackColor = dtOption_Color_Menu_Button
        History_Select_Folder_ListBox.BackColor = dtOption_Color_Menu_Button

        Me.Text = "Access_History_Folder" & "(" & dtProgram_Process_ID & ")"

        ' While the mode is "Init", the DirListBox handler ignores events raised by resetting the
        ' controls; "Start" at the end of Load turns it back on.
        dtHistory_Select_Form_Mode = "Init"
        History_Select_Folder_DirListBox.ClearSelected()
        History_Select_Folder_ListBox.Items.Clear()
        History_Select_Folder_Msg_TextBox.Text = ""

        ' Clears every shared result so no value from an earlier use of the form is left behind.
        dtHistory_Select_Form_Type = "N"
        dtHistory_Select_Form_Sub_File = "N"
        History_Watcher_Sub_Folder_CheckBox.Enabled = False

        dtHistory_Select_Form_Path = ""
        dtHistory_Select_Form_File = ""
        dtHistory_Select_Form_Return = "N"

        Select Case dtHistory_Menu_Form_Type
            Case "Folder"
                History_Watcher_Form_Label.Text = "＜アクセス履歴Filer 検索フォルダを選択＞"
                History_Watcher_GroupBox.Text = "＜アクセス履歴検索のフォルダを選択＞"
                History_Watcher_List_Label.Text = "＜アクセス履歴検索対象のファイル＞"
                History_Select_Folder_Msg_TextBox.Text = "検索するフォルダをディレクトリから選択します。"
                History_Watcher_Sub_Folder_CheckBox.Enabled = True

            Case "File"
                History_Watcher_Form_Label.Text = "＜アクセス履歴Filer 検索ファイルを選択＞"
                History_Watcher_GroupBox.Text = "＜アクセス履歴の検索ファイルを選択＞"
                History_Select_Folder_Msg_TextBox.Text = "検索するファイルをファイルのリストから選択します。"
                History_Watcher_Sub_Folder_CheckBox.Enabled = False
        End Select

        dtHistory_Select_Form_Mode = "Start"
    End Sub

    Private Sub History_Select_Folder_Button_Click(sender As Object, e As EventArgs) Handles History_Select_Folder_Button.Click
        ' "N" means nothing is chosen yet, so the form shows a warning and stays open.
        If dtHistory_Select_Form_Return = "N" Then
            Select Case dtHistory_Menu_Form_Type
                Case "Folder"
                    History_Select_Folder_Msg_TextBox.Text = "*W 検索するフォルダが選択されていません。"
                Case "File"
                    History_Select_Folder_Msg_TextBox.Text = "*W 検索するファイルが選択されていません。"
                Case Else
            End Select
            Exit Sub
        Else
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub History_Select_Folder_Cancel_Button_Click(sender As Object, e As EventArgs) Handles History_Select_Folder_Cancel_Button.Click
        ' Forces "N" so that any choice made before cancelling is reported as no choice.
        dtHistory_Select_Form_Return = "N"
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub History_Select_Folder_DriveListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles History_Select_Folder_DriveListBox.SelectedIndexChanged

        Try
            ' Moves the directory list to the new drive, then calls its handler directly so the
            ' file list follows. Any exception is ignored, leaving the previous path and list in
            ' place.
            History_Select_Folder_DirListBox.Path = History_Select_Folder_DriveListBox.Drive
            History_Select_Folder_DirListBox_SelectedValueChanged(sender, Nothing)

        Catch ex As Exception
        End Try

    End Sub

    Private Sub History_Select_Folder_DirListBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles History_Select_Folder_DirListBox.SelectedValueChanged

        If dtHistory_Select_Form_Mode <> "Init" Then
            Try
                ' The entry at DirListIndex is taken as the selected path. Exceptions from the
                ' list makers also land in this Catch, which can leave the list partly filled.
                dtHistory_Select_Form_DriveList = History_Select_Folder_DirListBox.DirList(History_Select_Folder_DirListBox.DirListIndex)
                History_Select_List_Makr()
            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub History_Select_List_Makr()
        History_Select_Folder_ListBox.Items.Clear()
        ' In Folder mode the directory is the choice at once (Return "U"); sub-folders are listed
        ' before files only when the checkbox is set.
        Select Case dtHistory_Menu_Form_Type
            Case "Folder"
                History_Select_Folder_TextBox.Text = dtHistory_Select_Form_DriveList
                dtHistory_Select_Form_Return = "U"
                dtHistory_Select_Form_Path = dtHistory_Select_Form_DriveList
                If History_Watcher_Sub_Folder_CheckBox.Checked Then
                    History_Watcher_Folder_List_Make()
                End If

                ' The file list maker resets psFolder_Data_Entry to 0, so its entries are written
                ' from slot 0 onward. The array is read back only in File mode, where no folder
                ' entries are made.
                History_Watcher_File_List_Make()

            Case "File"
                History_Watcher_File_List_Make()
            Case Else
        End Select
    End Sub

    'サブフォルダのリスト作成
    Private Sub History_Watcher_Folder_List_Make()
        Dim lsFolder_List_Name As String

        psFolder_Data_Entry = 0

        ' Any failure ends the enumeration but keeps the entries already added.
        Try
            lsFolder_List_Name = System.IO.Path.GetFileNameWithoutExtension(dtHistory_Select_Form_DriveList)
            ' A root path such as "C:\" has no file name, so it gets a root entry whose Path is
            ' the first two characters, "C:". Its ListBox text "監視:C:\(Root)" differs from its
            ' stored List_Name "R>\".
            If lsFolder_List_Name = "" Then
                lsFolder_List_Name = "監視:" & dtHistory_Select_Form_DriveList & "(Root)"
                History_Select_Folder_ListBox.Items.Add(lsFolder_List_Name)
                psFolder_Edit.Type = "P"
                psFolder_Edit.Path = Microsoft.VisualBasic.Left(dtHistory_Select_Form_DriveList, 2)
                psFolder_Edit.File_Name = System.IO.Path.GetFileName(dtHistory_Select_Form_DriveList)
                psFolder_Edit.File_Dir = System.IO.Path.GetDirectoryName(dtHistory_Select_Form_DriveList)
                psFolder_Edit.List_Name = "R>\" & psFolder_Edit.File_Name
                psFolder_Data_Entry = psFolder_Data_Entry + 1
                psFolder_Data(psFolder_Data_Entry - 1) = psFolder_Edit
            End If

            For Each SubDir As String In My.Computer.FileSystem.
                GetDirectories(dtHistory_Select_Form_DriveList, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*")

                Dim attr = System.IO.File.GetAttributes(SubDir)

                ' A sub-folder is listed only when none of the Hidden, System and Temporary flags
                ' is set.
                If (attr And System.IO.FileAttributes.Hidden) <> System.IO.FileAttributes.Hidden Then
                    If (attr And System.IO.FileAttributes.System) <> System.IO.FileAttributes.System Then
                        If (attr And System.IO.FileAttributes.Temporary) <> System.IO.FileAttributes.Temporary Then
                            ' SubDirはディレクトリか(属性)
                            If System.IO.Directory.Exists(SubDir) Then
                                psFolder_Edit.Type = "P"
                                psFolder_Edit.Path = SubDir
                                psFolder_Edit.File_Name = System.IO.Path.GetFileName(SubDir)
                                psFolder_Edit.File_Dir = System.IO.Path.GetDirectoryName(SubDir)
                                psFolder_Edit.List_Name = "S>\" & psFolder_Edit.File_Name
                                History_Select_Folder_ListBox.Items.Add(psFolder_Edit.List_Name)
                                psFolder_Data_Entry = psFolder_Data_Entry + 1
                                psFolder_Data(psFolder_Data_Entry - 1) = psFolder_Edit
                                ' Stops at 4000 entries so the array bounds are never exceeded.
                                If psFolder_Data_Entry >= psFolder_Data_Max_Entry Then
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


    Private Sub History_Watcher_File_List_Make()
        ' Top-level files only. There is no Try here, so errors reach the Try in the DirListBox
        ' handler.
        Dim x() As String = System.IO.Directory.GetFiles(dtHistory_Select_Form_DriveList)
        psFolder_Data_Entry = 0

        For Each f As String In x
            psFolder_Edit.Type = "F"
            psFolder_Edit.Path = f
            psFolder_Edit.File_Name = System.IO.Path.GetFileName(f)
            psFolder_Edit.File_Dir = System.IO.Path.GetDirectoryName(f)
            psFolder_Edit.List_Name = "F>" & psFolder_Edit.File_Name
            History_Select_Folder_ListBox.Items.Add(psFolder_Edit.List_Name)
            psFolder_Data_Entry = psFolder_Data_Entry + 1
            psFolder_Data(psFolder_Data_Entry - 1) = psFolder_Edit
            ' Same 4000-entry limit as the folder list.
            If psFolder_Data_Entry >= psFolder_Data_Max_Entry Then
                Exit For
            End If
        Next
    End Sub

    Private Sub History_Select_Folder_ListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles History_Select_Folder_ListBox.SelectedIndexChanged
        Dim Fldidx As Short

        ' Only File mode reacts to clicks; in Folder mode the directory already is the choice.
        If dtHistory_Menu_Form_Type = "File" Then
            ' Reset first, so a click that leaves no item selected reports no choice.
            dtHistory_Select_Form_Type = "N"
            dtHistory_Select_Form_Return = "N"
            If History_Select_Folder_ListBox.SelectedItem Is Nothing = False Then
                ' The index is turned into a string and then added to 1, which depends on implicit
                ' conversion back to a number. For example, the third item has index 2, "2" + 1
                ' gives 3, and slot 3 - 1 = 2 is read.
                Fldidx = History_Select_Folder_ListBox.SelectedIndex.ToString + 1
                dtHistory_Select_Form_Type = psFolder_Data(Fldidx - 1).Type
                dtHistory_Select_Form_File = psFolder_Data(Fldidx - 1).File_Name
                dtHistory_Select_Form_File_Dir = psFolder_Data(Fldidx - 1).File_Dir
                dtHistory_Select_Form_Path = psFolder_Data(Fldidx - 1).Path
                History_Select_Folder_TextBox.Text = dtHistory_Select_Form_File
                dtHistory_Select_Form_Return = "U"
            End If
        End If
    End Sub

    Private Sub History_Watcher_Sub_Folder_CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles History_Watcher_Sub_Folder_CheckBox.CheckedChanged
        ' Clears the list and any choice; the list is rebuilt only when the directory selection
        ' changes again.
        History_Select_Folder_ListBox.Items.Clear()
        History_Select_Folder_TextBox.Text = ""
        dtHistory_Select_Form_Return = "N"

        Select Case History_Watcher_Sub_Folder_CheckBox.Checked
            Case True
                ' "S" records that sub-folders were requested and "N" that they were not, for
                ' whoever reads dtHistory_Select_Form_Sub_File.
                dtHistory_Select_Form_Sub_File = "S"
            Case False
                dtHistory_Select_Form_Sub_File = "N"
        End Select

        Select Case dtHistory_Menu_Form_Type
            Case "Folder"
                History_Select_Folder_Msg_TextBox.Text = "検索するフォルダをディレクトリから選択します。"
            Case "File"
                History_Select_Folder_Msg_TextBox.Text = "検索するファイルをファイルのリストから選択します。"
            Case Else
        End Select
    End Sub

End Class
