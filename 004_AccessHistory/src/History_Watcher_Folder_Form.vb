''' <summary>
''' Lets the user view and edit the shared table of watched folders held in dtWatcher_Folder, whose
''' live length is dtWatcher_Folder_Use_Entry and whose capacity is dtWatcher_Folder_Max_Entry.
''' History_Watcher_Folder_Table_Setup rebuilds the checkbox ListView from that array, so row i
''' always stands for array slot i. The delete, move and option handlers mark the selected rows by
''' setting their Check field to "S", change the array, clear the marks and then call the rebuild.
''' Ticking or unticking a row switches an entry's Status between "A" and "S", while "H" entries are
''' kept unticked. The Term button writes the master through History_Module_Watcher_Master_Write,
''' copies the live entries into dtWatcher_Folder_Save and closes the form.
''' </summary>
Public Class History_Watcher_Folder_Form
    Dim ptTime As Date
    Dim psYYYY As String
    Dim psMM As String
    Dim psDD As String
    Dim psTime_HH As String
    Dim psTime_MM As String
    Dim psTime_SS As String
    '
    Private Sub History_Watcher_Folder_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Font and back colors come from the shared option settings, and each group box and the
        ' message box are painted the same form color so they match the form rather than their
        ' designer colors.
        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        Me.Text = "Access_History_Folder" & "(" & dtProgram_Process_ID & ")"
        With History_Watcher_GroupBox
            .BackColor = dtOption_Color_Form_Color
        End With
        With History_Option_Folder_GroupBox
            .BackColor = dtOption_Color_Form_Color
        End With
        With History_Option_Buff_GroupBox
            .BackColor = dtOption_Color_Form_Color
        End With
        With History_Watcher_Msg_TextBox
            .BackColor = dtOption_Color_Form_Color
        End With
        '
        With History_Watcher_Folder_ListView
            ' The list uses the menu-button color. Checkboxes are needed because a ticked row
            ' means Status "A" and an unticked one "S" or "H". Details view is needed so the
            ' sub-item columns for buffer, sub-folder, file mode and status label are shown.
            .BackColor = dtOption_Color_Menu_Button
            .CheckBoxes = True
            .View = View.Details
        End With
        '
        Call History_Watcher_Folder_Table_Setup()
        '
        dtWatcher_Folder_Form_Top = dtHistory_Form_Etc_Top
        dtWatcher_Folder_Form_Width = Me.Width
        dtWatcher_Folder_Form_Height = Me.Height
        dtWatcher_Folder_Form_Left = dtHistory_Form_Etc_Left
        ' Keeps the right edge inside the screen width. For example, with a left of 1500, a width
        ' of 600 and a dcWindows_Max_Width of 1920, 2100 >= 1920, so the left becomes 1920 - 600 =
        ' 1320. Top is used as stored, without a similar check.
        If dtWatcher_Folder_Form_Left + dtWatcher_Folder_Form_Width >= dcWindows_Max_Width Then
            dtWatcher_Folder_Form_Left = dcWindows_Max_Width - dtWatcher_Folder_Form_Width
        End If

        Me.Top = dtWatcher_Folder_Form_Top
        Me.Left = dtWatcher_Folder_Form_Left
        '
    End Sub
    ''' <summary>
    ''' Shows the small popup message. Callers must first set dtShort_Mag, dtShort_Msg_Width,
    ''' dtShort_Mag_Top and dtShort_Msg_Left, which the popup form reads.
    ''' </summary>
    Private Sub History_Short_Msg()
        History_Short_Msg_Form.History_Short_Msg_Control()
    End Sub
    ''' <summary>
    ''' Ends editing. It persists the table, takes a copy of it and closes the form.
    ''' </summary>
    Private Sub History_Option_Watcher_Term_Button_Click(sender As Object, e As EventArgs) Handles History_Watcher_Folder_Term_Button.Click
        '
        Call History_Module_Watcher_Master_Write()
        ' Copies slots 0 to Use_Entry - 1 into the save array. With zero entries the loop body
        ' never runs, and slots past the count in dtWatcher_Folder_Save keep their earlier
        ' contents.
        For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
            dtWatcher_Folder_Save(dtWatcher_Folder_Entry - 1) = dtWatcher_Folder(dtWatcher_Folder_Entry - 1)
        Next dtWatcher_Folder_Entry
        '
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the add dialog unless the table is already at capacity.
    ''' </summary>
    Private Sub History_Watcher_Folder_Add_Button_Click(sender As Object, e As EventArgs) Handles History_Watcher_Folder_Add_Button.Click
        ' Full table: the warning goes both to the message box and to a 350-wide popup, and the
        ' dialog is not opened.
        If dtWatcher_Folder_Use_Entry >= dtWatcher_Folder_Max_Entry Then
            History_Watcher_Msg_TextBox.Text = "*W アクセス履歴フォルダ情報が満杯です。"
            dtShort_Msg_Width = 350
            ' Popup coordinates are built by adding the form offset, the group box offset and the
            ' button offset. Left adds the button width so the popup appears just to the right of
            ' the Add button, level with its top.
            dtShort_Mag_Top = Me.Top + History_Watcher_GroupBox.Top + History_Watcher_Folder_Add_Button.Top
            dtShort_Msg_Left = Me.Left + History_Watcher_GroupBox.Left + History_Watcher_Folder_Add_Button.Left + History_Watcher_Folder_Add_Button.Width
            dtShort_Mag = "*W アクセス監視フォルダ追加" & vbCrLf &
                            "アクセス履歴フォルダ情報が満杯です。"
            Call History_Short_Msg()
            Exit Sub
        End If
        '
        dtWatcher_Add_Form_Top = dtWatcher_Folder_Form_Top
        dtWatcher_Add_Form_Left = dtWatcher_Folder_Form_Left
        ' The form is shrunk to 50 by 50 while the modal dialog is open. ShowDialog blocks until
        ' the dialog closes, and then the size saved in Load is put back.
        Me.Width = 50
        Me.Height = 50
        ' The dialog's mode is handed over through the shared variable, because ShowDialog takes
        ' no arguments here.
        dtWatcher_Add_Form_Mode = "INIT"
        History_Watcher_Add_Folder_Form.ShowDialog()
        Me.Width = dtWatcher_Folder_Form_Width
        Me.Height = dtWatcher_Folder_Form_Height
        '
        If dtWatcher_Add_Form_Return = "U" Then
            Call History_Watcher_Folder_Table_Setup()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds every ListView row from the first dtWatcher_Folder_Use_Entry array slots and
    ''' refreshes the count label. It also normalises each entry's Buffer. Every editing handler
    ''' calls it after changing the array.
    ''' </summary>
    Private Sub History_Watcher_Folder_Table_Setup()
        ' Clearing first keeps rows from doubling up on a rebuild. With zero entries the list
        ' stays empty, but the label below is still updated.
        History_Watcher_Folder_ListView.Items.Clear()

        If dtWatcher_Folder_Use_Entry > 0 Then

            With History_Watcher_Folder_ListView

                ' While the mode is "Make", the ItemChecked handler does nothing. Without this,
                ' setting Checked on each new row would run that handler and rewrite statuses
                ' partway through the build.
                dtWatcher_Folder_Update_Mode = "Make"
                For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                    dtWatcher_Folder_Edit = dtWatcher_Folder(dtWatcher_Folder_Entry - 1)
                    ' A drive root stays unchanged under GetDirectoryRoot. For example, "C:\"
                    ' gives "C:\" and is shown as "C:\(Root)", while "C:\Data" gives "C:\", which
                    ' differs, so "C:\Data" is shown as it is.
                    Dim ptRoot As String = System.IO.Directory.GetDirectoryRoot(dtWatcher_Folder_Edit.Path)
                    If ptRoot = dtWatcher_Folder_Edit.Path Then
                        ptRoot = dtWatcher_Folder_Edit.Path & "(Root)"
                    Else
                        ptRoot = dtWatcher_Folder_Edit.Path
                    End If

                    ' A zero or negative buffer defaults to 4096. The display routine therefore
                    ' also changes data, because the defaulted value is stored back into the array
                    ' on the next line.
                    If dtWatcher_Folder_Edit.Buffer <= 0 Then
                        dtWatcher_Folder_Edit.Buffer = 4096
                    End If
                    ' Stores the possibly defaulted record back into its slot, so the array and
                    ' the list agree on the buffer shown.
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1) = dtWatcher_Folder_Edit
                    Dim pcBuff As Integer = dtWatcher_Folder_Edit.Buffer
                    ' Status chooses the tick and the last column. "A" is ticked and shows "-",
                    ' "H" is unticked and shows "Hold", and "S" is unticked and shows "Skip". Any
                    ' other status adds no row.
                    Select Case dtWatcher_Folder_Edit.Status
                        Case "A"
                            ' The second argument of Items.Add is an image index, and the slot
                            ' number is passed there. Afterwards the row is reached by that same
                            ' slot number, which relies on one row being added per slot, in order.
                            .Items.Add(ptRoot, dtWatcher_Folder_Entry - 1)
                            .Items(dtWatcher_Folder_Entry - 1).Checked = True
                            ' Column 1 is the buffer with thousands separators. For example, 4096
                            ' gives "4,096" and 32768 gives "32,768".
                            .Items(dtWatcher_Folder_Entry - 1).SubItems.Add(Format(pcBuff, "#,###"))
                            ' Column 2 shows "Sub" only for Sub_Folder "S", and column 3 shows
                            ' "All" only for File_Mode "A". Any other value shows "-" and "Ext"
                            ' respectively.
                            Select Case dtWatcher_Folder_Edit.Sub_Folder
                                Case "S"
                                    .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("Sub")
                                Case Else
                                    .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("-")
                            End Select
                            Select Case dtWatcher_Folder_Edit.File_Mode
                                Case "A"
                                    .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("All")
                                Case Else
                                    .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("Ext")
                            End Select
                            .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("-")
                        ' Held entries build the same columns as active ones, but the row is
                        ' unticked and labelled "Hold".
                        Case "H"
                            .Items.Add(ptRoot, dtWatcher_Folder_Entry - 1)
                            .Items(dtWatcher_Folder_Entry - 1).Checked = False
                            .Items(dtWatcher_Folder_Entry - 1).SubItems.Add(Format(pcBuff, "#,###"))
                            Select Case dtWatcher_Folder_Edit.Sub_Folder
                                Case "S"
                                    .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("Sub")
                                Case Else
                                    .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("-")
                            End Select
                            Select Case dtWatcher_Folder_Edit.File_Mode
                                Case "A"
                                    .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("All")
                                Case Else
                                    .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("Ext")
                            End Select
                            .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("Hold")
                        ' Skipped entries are unticked and labelled "Skip". They can be switched
                        ' back to active by ticking.
                        Case "S"
                            .Items.Add(ptRoot, dtWatcher_Folder_Entry - 1)
                            .Items(dtWatcher_Folder_Entry - 1).Checked = False
                            .Items(dtWatcher_Folder_Entry - 1).SubItems.Add(Format(pcBuff, "#,###"))
                            Select Case dtWatcher_Folder_Edit.Sub_Folder
                                Case "S"
                                    .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("Sub")
                                Case Else
                                    .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("-")
                            End Select
                            Select Case dtWatcher_Folder_Edit.File_Mode
                                Case "A"
                                    .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("All")
                                Case Else
                                    .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("Ext")
                            End Select
                            .Items(dtWatcher_Folder_Entry - 1).SubItems.Add("Skip")
                        Case Else
                    End Select
                Next
                ' Clearing the mode lets later user ticks reach the ItemChecked handler.
                dtWatcher_Folder_Update_Mode = ""
            End With
        End If

        ' Shows used entries against capacity, for example "3 / 10 Entry".
        History_Watcher_Folder_Entry_Label.Text = CStr(dtWatcher_Folder_Use_Entry) & " / " _
                & CStr(dtWatcher_Folder_Max_Entry) & " Entry"

    End Sub

    ''' <summary>
    ''' Runs on every tick change once the build is finished. It ignores which item changed and
    ''' rescans all rows, making each entry's Status follow its checkbox and rewriting columns 1 to
    ''' 4 for "A" and "S" entries.
    ''' </summary>
    Private Sub History_Watcher_Folder_ListView_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles History_Watcher_Folder_ListView.ItemChecked
        If dtWatcher_Folder_Update_Mode = "" Then
            With History_Watcher_Folder_ListView
                Dim pcBuff As Integer
                For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                    pcBuff = dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer
                    Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Status
                        Case "A"
                            ' An active entry that is still ticked keeps "A". Its columns are
                            ' rewritten from the array, so they come out the same as after a
                            ' rebuild.
                            If .Items(dtWatcher_Folder_Entry - 1).Checked = True Then
                                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Status = "A"
                                .Items(dtWatcher_Folder_Entry - 1).SubItems(1).Text = Format(pcBuff, "#,###")
                                Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Sub_Folder
                                    Case "S"
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(2).Text = "Sub"
                                    Case Else
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(2).Text = "-"
                                End Select
                                Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).File_Mode
                                    Case "A"
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(3).Text = "All"
                                    Case Else
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(3).Text = "Ext"
                                End Select
                                .Items(dtWatcher_Folder_Entry - 1).SubItems(4).Text = "-"
                            Else
                                ' An active entry that was unticked becomes "S" and its last
                                ' column changes to "Skip". The array is updated at once, so the
                                ' next master write saves it.
                                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Status = "S"
                                .Items(dtWatcher_Folder_Entry - 1).SubItems(1).Text = Format(pcBuff, "#,###")
                                Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Sub_Folder
                                    Case "S"
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(2).Text = "Sub"
                                    Case Else
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(2).Text = "-"
                                End Select
                                Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).File_Mode
                                    Case "A"
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(3).Text = "All"
                                    Case Else
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(3).Text = "Ext"
                                End Select
                                .Items(dtWatcher_Folder_Entry - 1).SubItems(4).Text = "Skip"
                            End If

                        ' Held entries cannot be ticked. A tick is undone straight away, which
                        ' raises ItemChecked again, and that nested scan finds the row unticked
                        ' and changes nothing.
                        Case "H"
                            If .Items(dtWatcher_Folder_Entry - 1).Checked = True Then
                                .Items(dtWatcher_Folder_Entry - 1).Checked = False
                            End If
                        ' A skipped entry that was ticked becomes "A" and shows "-". If it is
                        ' still unticked it stays "S" with its columns refreshed.
                        Case "S"
                            If .Items(dtWatcher_Folder_Entry - 1).Checked = True Then
                                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Status = "A"
                                .Items(dtWatcher_Folder_Entry - 1).SubItems(1).Text = Format(pcBuff, "#,###")
                                Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Sub_Folder
                                    Case "S"
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(2).Text = "Sub"
                                    Case Else
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(2).Text = "-"
                                End Select
                                Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).File_Mode
                                    Case "A"
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(3).Text = "All"
                                    Case Else
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(3).Text = "Ext"
                                End Select
                                .Items(dtWatcher_Folder_Entry - 1).SubItems(4).Text = "-"
                            Else
                                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Status = "S"
                                .Items(dtWatcher_Folder_Entry - 1).SubItems(1).Text = Format(pcBuff, "#,###")
                                Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Sub_Folder
                                    Case "S"
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(2).Text = "Sub"
                                    Case Else
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(2).Text = "-"
                                End Select
                                Select Case dtWatcher_Folder(dtWatcher_Folder_Entry - 1).File_Mode
                                    Case "A"
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(3).Text = "All"
                                    Case Else
                                        .Items(dtWatcher_Folder_Entry - 1).SubItems(3).Text = "Ext"
                                End Select
                                .Items(dtWatcher_Folder_Entry - 1).SubItems(4).Text = "Skip"
                            End If
                        Case Else
                    End Select
                Next
            End With
        End If
    End Sub
    ''' <summary>
    ''' Removes the selected rows from the table by compacting the array.
    ''' </summary>
    Private Sub History_Watcher_Folder_Delete_Button_Click(sender As Object, e As EventArgs) Handles History_Watcher_Folder_Delete_Button.Click
        Dim pcCount As Short = 0

        With History_Watcher_Folder_ListView

            ' Each selected row's slot is marked "S" in its Check field. The loop runs over the
            ' list's rows, which are one-to-one with the array slots.
            For dtWatcher_Folder_Entry = 1 To .Items.Count
                If .Items(dtWatcher_Folder_Entry - 1).Selected = True Then
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S"
                    pcCount += 1
                End If
            Next
        End With
        ' With nothing selected, only a warning is shown and the array is left unchanged.
        If pcCount <= 0 Then
            History_Watcher_Msg_TextBox.Text = "*W 削除するエントリが選択されてません。"
            Exit Sub
        End If

        ' Unmarked slots are packed in order into dtWatcher_Folder_Save. For example, with four
        ' entries and the second selected, slots 1, 3 and 4 land in save slots 0, 1 and 2, and the
        ' counter ends at 3.
        dtWatcher_Folder_Entry = 0
        For dtWatcher_Folder_Entry_SV As Short = 1 To dtWatcher_Folder_Use_Entry
            If dtWatcher_Folder(dtWatcher_Folder_Entry_SV - 1).Check <> "S" Then
                dtWatcher_Folder_Entry += 1
                dtWatcher_Folder_Save(dtWatcher_Folder_Entry - 1) = dtWatcher_Folder(dtWatcher_Folder_Entry_SV - 1)
            End If
        Next

        ' The new count is the number of kept entries. Slots past it in dtWatcher_Folder are not
        ' cleared, and only the first Use_Entry slots are read by this form.
        dtWatcher_Folder_Use_Entry = dtWatcher_Folder_Entry

        ' Copies the packed records back into the live array. If every row was deleted, nothing is
        ' copied and the count stays at zero.
        If dtWatcher_Folder_Use_Entry > 0 Then
            For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                dtWatcher_Folder(dtWatcher_Folder_Entry - 1) = dtWatcher_Folder_Save(dtWatcher_Folder_Entry - 1)
            Next
        End If
        ' The rebuild shows the shortened list, and the label drops to the new count.
        Call History_Watcher_Folder_Table_Setup()

        History_Watcher_Msg_TextBox.Text = ""

    End Sub

    ''' <summary>
    ''' Moves each selected row up by one place, and refuses the move if the top row is among them.
    ''' </summary>
    Private Sub History_Watcher_Folder_Up_Button_Click(sender As Object, e As EventArgs) Handles History_Watcher_Folder_Up_Button.Click
        Dim pcCount As Short = 0

        ' With an empty table there are no rows, so the item lookups below would have nothing to
        ' read.
        If dtWatcher_Folder_Use_Entry <= 0 Then
            Exit Sub
        End If

        With History_Watcher_Folder_ListView
            ' If the first row is selected the whole move is refused, even when other rows are
            ' selected as well.
            If .Items(0).Selected = True Then
                History_Watcher_Msg_TextBox.Text = "*W 移動できないエントリが選択されてます。"
                Exit Sub
            End If
            ' Marking starts from row 2, because row 1 was already ruled out.
            For dtWatcher_Folder_Entry = 2 To .Items.Count
                If .Items(dtWatcher_Folder_Entry - 1).Selected = True Then
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S"
                    pcCount += 1
                End If
            Next
        End With
        If pcCount <= 0 Then
            History_Watcher_Msg_TextBox.Text = "*W リストを更新するエントリが選択されてません。"
            Exit Sub
        End If

        ' Ascending swaps move a block of adjacent selected rows up together. For example, with
        ' rows A, B, C and B and C selected, B swaps with A to give B, A, C, then C swaps with A
        ' to give B, C, A.
        For dtWatcher_Folder_Entry = 2 To dtWatcher_Folder_Use_Entry
            If dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S" Then
                ' The mark is cleared before the swap, so the record carries "N" to its new slot
                ' and no marks are left behind.
                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "N"
                dtWatcher_Folder_Edit = dtWatcher_Folder(dtWatcher_Folder_Entry - 1)
                dtWatcher_Folder(dtWatcher_Folder_Entry - 1) = dtWatcher_Folder(dtWatcher_Folder_Entry - 2)
                dtWatcher_Folder(dtWatcher_Folder_Entry - 2) = dtWatcher_Folder_Edit
            End If
        Next

        Call History_Watcher_Folder_Table_Setup()

        History_Watcher_Msg_TextBox.Text = ""
    End Sub

    ''' <summary>
    ''' Moves each selected row down by one place, and refuses the move if the bottom row is among
    ''' them.
    ''' </summary>
    Private Sub History_Watcher_Folder_Down_Button_Click(sender As Object, e As EventArgs) Handles History_Watcher_Folder_Down_Button.Click
        Dim pcCount As Short = 0

        If dtWatcher_Folder_Use_Entry <= 0 Then
            Exit Sub
        End If

        With History_Watcher_Folder_ListView
            ' The last live row cannot move down, so selecting it refuses the whole move.
            If .Items(dtWatcher_Folder_Use_Entry - 1).Selected = True Then
                History_Watcher_Msg_TextBox.Text = "*W 移動できないエントリが選択されてます。"
                Exit Sub
            End If
            ' Marking stops one row short of the end, because the last row was already ruled out.
            For dtWatcher_Folder_Entry = 1 To .Items.Count - 1
                If .Items(dtWatcher_Folder_Entry - 1).Selected = True Then
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S"
                    pcCount += 1
                End If
            Next
        End With
        If pcCount <= 0 Then
            History_Watcher_Msg_TextBox.Text = "*W リストを更新するエントリが選択されてません。"
            Exit Sub
        End If
        ' Descending swaps from the second-to-last slot move a block of adjacent selected rows
        ' down together. For example, with A, B, C and A and B selected, B swaps with C to give A,
        ' C, B, then A swaps with C to give C, A, B.
        For dtWatcher_Folder_Entry = dtWatcher_Folder_Use_Entry - 1 To 1 Step -1
            If dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S" Then
                dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "N"
                ' The record below is held in dtWatcher_Folder_Edit during the three-step swap,
                ' and the marked record then moves into its place.
                dtWatcher_Folder_Edit = dtWatcher_Folder(dtWatcher_Folder_Entry)
                dtWatcher_Folder(dtWatcher_Folder_Entry) = dtWatcher_Folder(dtWatcher_Folder_Entry - 1)
                dtWatcher_Folder(dtWatcher_Folder_Entry - 1) = dtWatcher_Folder_Edit
            End If
        Next

        Call History_Watcher_Folder_Table_Setup()

        History_Watcher_Msg_TextBox.Text = ""
    End Sub

    ''' <summary>
    ''' The radio button works as a one-shot action. It sets Buffer to 4096 on every selected entry
    ''' and then unchecks itself so that it can be clicked again. That uncheck raises CheckedChanged
    ''' once more with Checked False, and the outer If ignores it.
    ''' </summary>
    Private Sub History_Watcher_Buff_4096_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Watcher_Buff_4096_RadioButton.CheckedChanged
        If History_Watcher_Buff_4096_RadioButton.Checked = True Then
            ' With no entries the button is simply reset, and no message is shown.
            If dtWatcher_Folder_Use_Entry <= 0 Then
                History_Watcher_Buff_4096_RadioButton.Checked = False
                Exit Sub
            End If
            Dim pcCount As Short = 0
            With History_Watcher_Folder_ListView
                ' Selected rows are marked through the Check field, and the marks are applied in a
                ' second pass.
                For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                    If .Items(dtWatcher_Folder_Entry - 1).Selected = True Then
                        dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S"
                        pcCount += 1
                    End If
                Next
            End With
            ' If no row is selected the button is reset and a warning is shown, without changing
            ' any buffer.
            If pcCount <= 0 Then
                History_Watcher_Msg_TextBox.Text = "*W バッファを更新するエントリが選択されてません。"
                History_Watcher_Buff_4096_RadioButton.Checked = False
                Exit Sub
            End If

            ' Applies the size and clears each mark in the same pass, so a later action does not
            ' see stale "S" flags.
            For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                If dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S" Then
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "N"
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer = 4096
                End If
            Next
            ' Reset before the rebuild, so that the next click raises CheckedChanged again.
            History_Watcher_Buff_4096_RadioButton.Checked = False
            Call History_Watcher_Folder_Table_Setup()
            History_Watcher_Msg_TextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same one-shot pattern as the 4096 button, but it sets Buffer to 8192, which is shown as
    ''' "8,192".
    ''' </summary>
    Private Sub History_Watcher_Buff_8192_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Watcher_Buff_8192_RadioButton.CheckedChanged
        If History_Watcher_Buff_8192_RadioButton.Checked = True Then
            If dtWatcher_Folder_Use_Entry <= 0 Then
                History_Watcher_Buff_8192_RadioButton.Checked = False
                Exit Sub
            End If
            Dim pcCount As Short = 0
            With History_Watcher_Folder_ListView
                For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                    If .Items(dtWatcher_Folder_Entry - 1).Selected = True Then
                        dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S"
                        pcCount += 1
                    End If
                Next
            End With
            If pcCount <= 0 Then
                History_Watcher_Msg_TextBox.Text = "*W バッファを更新するエントリが選択されてません。"
                History_Watcher_Buff_8192_RadioButton.Checked = False
                Exit Sub
            End If

            For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                If dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S" Then
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "N"
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer = 8192
                End If
            Next
            History_Watcher_Buff_8192_RadioButton.Checked = False
            Call History_Watcher_Folder_Table_Setup()
            History_Watcher_Msg_TextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same one-shot pattern, but it sets Buffer to 12288, which is shown as "12,288".
    ''' </summary>
    Private Sub History_Watcher_Buff_12288_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Watcher_Buff_12288_RadioButton.CheckedChanged
        If History_Watcher_Buff_12288_RadioButton.Checked = True Then
            If dtWatcher_Folder_Use_Entry <= 0 Then
                History_Watcher_Buff_12288_RadioButton.Checked = False
                Exit Sub
            End If
            Dim pcCount As Short = 0
            With History_Watcher_Folder_ListView
                For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                    If .Items(dtWatcher_Folder_Entry - 1).Selected = True Then
                        dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S"
                        pcCount += 1
                    End If
                Next
            End With
            If pcCount <= 0 Then
                History_Watcher_Msg_TextBox.Text = "*W バッファを更新するエントリが選択されてません。"
                History_Watcher_Buff_12288_RadioButton.Checked = False
                Exit Sub
            End If

            For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                If dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S" Then
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "N"
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer = 12288
                End If
            Next
            History_Watcher_Buff_12288_RadioButton.Checked = False
            Call History_Watcher_Folder_Table_Setup()
            History_Watcher_Msg_TextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same one-shot pattern, but it sets Buffer to 32768, which is shown as "32,768".
    ''' </summary>
    Private Sub History_Watcher_Buff_32768_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Watcher_Buff_32768_RadioButton.CheckedChanged
        If History_Watcher_Buff_32768_RadioButton.Checked = True Then
            If dtWatcher_Folder_Use_Entry <= 0 Then
                History_Watcher_Buff_32768_RadioButton.Checked = False
                Exit Sub
            End If
            Dim pcCount As Short = 0
            With History_Watcher_Folder_ListView
                For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                    If .Items(dtWatcher_Folder_Entry - 1).Selected = True Then
                        dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S"
                        pcCount += 1
                    End If
                Next
            End With
            If pcCount <= 0 Then
                History_Watcher_Msg_TextBox.Text = "*W バッファを更新するエントリが選択されてません。"
                History_Watcher_Buff_32768_RadioButton.Checked = False
                Exit Sub
            End If

            For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                If dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S" Then
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "N"
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Buffer = 32768
                End If
            Next
            History_Watcher_Buff_32768_RadioButton.Checked = False
            Call History_Watcher_Folder_Table_Setup()
            History_Watcher_Msg_TextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' One-shot action that sets Sub_Folder to "N" on the selected entries. Any value other than
    ''' "S" shows as "-" in column 2.
    ''' </summary>
    Private Sub History_Watcher_Folder_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Watcher_Folder_RadioButton.CheckedChanged
        If History_Watcher_Folder_RadioButton.Checked = True Then
            If dtWatcher_Folder_Use_Entry <= 0 Then
                History_Watcher_Folder_RadioButton.Checked = False
                Exit Sub
            End If

            Dim pcCount As Short = 0
            With History_Watcher_Folder_ListView
                For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                    If .Items(dtWatcher_Folder_Entry - 1).Selected = True Then
                        dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S"
                        pcCount += 1
                    End If
                Next
            End With
            If pcCount <= 0 Then
                History_Watcher_Msg_TextBox.Text = "*W 監視フォルダを更新するエントリが選択されてません。"
                History_Watcher_Folder_RadioButton.Checked = False
                Exit Sub
            End If
            For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                If dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S" Then
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "N"
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Sub_Folder = "N"
                End If
            Next
            History_Watcher_Folder_RadioButton.Checked = False
            Call History_Watcher_Folder_Table_Setup()
            History_Watcher_Msg_TextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' One-shot action that sets Sub_Folder to "S" on the selected entries, which makes column 2
    ''' show "Sub".
    ''' </summary>
    Private Sub History_Watcher_Folder_All_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Watcher_Folder_All_RadioButton.CheckedChanged
        If History_Watcher_Folder_All_RadioButton.Checked = True Then
            If dtWatcher_Folder_Use_Entry <= 0 Then
                History_Watcher_Folder_All_RadioButton.Checked = False
                Exit Sub
            End If

            Dim pcCount As Short = 0
            With History_Watcher_Folder_ListView
                For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                    If .Items(dtWatcher_Folder_Entry - 1).Selected = True Then
                        dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S"
                        pcCount += 1
                    End If
                Next
            End With
            If pcCount <= 0 Then
                History_Watcher_Msg_TextBox.Text = "*W 監視フォルダを更新するエントリが選択されてません。"
                History_Watcher_Folder_All_RadioButton.Checked = False
                Exit Sub
            End If

            For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                If dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S" Then
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "N"
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Sub_Folder = "S"
                End If
            Next
            History_Watcher_Folder_All_RadioButton.Checked = False
            Call History_Watcher_Folder_Table_Setup()
            History_Watcher_Msg_TextBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' One-shot action that sets File_Mode to "A" on the selected entries, which makes column 3
    ''' show "All".
    ''' </summary>
    Private Sub History_Watcher_File_All_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Watcher_File_All_RadioButton.CheckedChanged
        If History_Watcher_File_All_RadioButton.Checked = True Then
            If dtWatcher_Folder_Use_Entry <= 0 Then
                History_Watcher_File_All_RadioButton.Checked = False
                Exit Sub
            End If

            Dim pcCount As Short = 0
            With History_Watcher_Folder_ListView
                For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                    If .Items(dtWatcher_Folder_Entry - 1).Selected = True Then
                        dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S"
                        pcCount += 1
                    End If
                Next
            End With
            If pcCount <= 0 Then
                History_Watcher_Msg_TextBox.Text = "*W 監視フォルダを更新するエントリが選択されてません。"
                History_Watcher_File_All_RadioButton.Checked = False
                Exit Sub
            End If

            For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                If dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S" Then
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "N"
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).File_Mode = "A"
                End If
            Next
            History_Watcher_File_All_RadioButton.Checked = False
            Call History_Watcher_Folder_Table_Setup()
            History_Watcher_Msg_TextBox.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' One-shot action that sets File_Mode to "N" on the selected entries. Any value other than "A"
    ''' shows as "Ext" in column 3.
    ''' </summary>
    Private Sub History_Watcher_File_Ext_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Watcher_File_Ext_RadioButton.CheckedChanged
        If History_Watcher_File_Ext_RadioButton.Checked = True Then
            If dtWatcher_Folder_Use_Entry <= 0 Then
                History_Watcher_File_Ext_RadioButton.Checked = False
                Exit Sub
            End If

            Dim pcCount As Short = 0
            With History_Watcher_Folder_ListView
                For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                    If .Items(dtWatcher_Folder_Entry - 1).Selected = True Then
                        dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S"
                        pcCount += 1
                    End If
                Next
            End With
            If pcCount <= 0 Then
                History_Watcher_Msg_TextBox.Text = "*W 監視フォルダを更新するエントリが選択されてません。"
                History_Watcher_File_Ext_RadioButton.Checked = False
                Exit Sub
            End If

            For dtWatcher_Folder_Entry = 1 To dtWatcher_Folder_Use_Entry
                If dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "S" Then
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).Check = "N"
                    dtWatcher_Folder(dtWatcher_Folder_Entry - 1).File_Mode = "N"
                End If
            Next
            History_Watcher_File_Ext_RadioButton.Checked = False
            Call History_Watcher_Folder_Table_Setup()
            History_Watcher_Msg_TextBox.Text = ""
        End If
    End Sub
End Class
