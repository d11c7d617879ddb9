''' <summary>
''' Edits a shared table of watcher skip entries, held in dtWatcher_Skip and counted by
''' dtWatcher_Skip_Use_Entry up to dtWatcher_Skip_Max_Entry, through a checkbox ListView. Load
''' positions the form and calls the initializer, which presets the inputs and has
''' History_Option_Deterrence_Setup build the list from the table. The add, delete, up and down
''' handlers each change the table first and then call Setup again, so the list follows array order.
''' Ticking a row sets that entry's Status to "A" or "S", and the Check field marks selected rows
''' for a moment. The term button writes the table through History_Module_Watcher_Skip_Write and
''' closes the form.
''' </summary>
Public Class History_Option_Deterrence_Form

    ''' <summary>
    ''' Scratch date parts used by the initializer, Setup and the add handler; each sets them before
    ''' use, so they carry nothing from one event to the next.
    ''' </summary>
    Private ptTime As DateTime
    Private psYYYY As String
    Private psMM As String
    Private psDD As String
    Private psTime_HH As String
    Private psTime_MM As String
    Private psTime_SS As String

    Private Sub History_Option_Deterrence_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The shared status reads "OPEN" only between the end of loading and the term button,
        ' which sets it back to "INIT".
        dtOption_Form_Status = "INIT"

        dtOption_Form_Top = dtHistory_Form_Etc_Top
        dtOption_Form_Width = CType(Me, Form).Width
        dtOption_Form_Height = CType(Me, Form).Height
        ' Keeps the right edge within dcWindows_Max_Width. For example, left 1500 and width 600
        ' give 2100, which exceeds a maximum of 1920, so left becomes 1320.
        If dtHistory_Form_Etc_Left + CType(Me, Form).Width > dcWindows_Max_Width Then
            dtOption_Form_Left = dcWindows_Max_Width - CType(Me, Form).Width
        Else
            dtOption_Form_Left = dtHistory_Form_Etc_Left
        End If
        Me.Text = "History_Option_Deterrence(" & dtProgram_Process_ID & ")"

        History_Option_Deterrence_Initilaize()
        Me.Top = dtOption_Form_Top
        Me.Left = dtOption_Form_Left
        History_Deterrence_Msg_TextBox.Text = ""

        dtOption_Form_Status = "OPEN"

    End Sub

    Private Sub History_Option_Deterrence_Initilaize()

        ' Both pickers start at midnight today; the add handler reads only their time of day.
        ptTime = Now()
        psYYYY = Format(ptTime, "yyyy")
        psMM = Format(ptTime, "MM")
        psDD = Format(ptTime, "dd")

        History_Deterrence_Form_DateTimePicker.Value = psYYYY & "/" & psMM & "/" & psDD & " 0:0:0"
        History_Deterrence_To_DateTimePicker.Value = psYYYY & "/" & psMM & "/" & psDD & " 0:0:0"

        ' The checkboxes set each entry's active or suspended state through the ItemChecked
        ' handler.
        With CType(History_Deterrence_ListView, ListView)
            .CheckBoxes = True
            .View = View.Details
        End With

        History_Option_Deterrence_Setup()

        ' Item order matches Day_Date 0 to 6 (Sunday to Saturday), the same mapping used by Setup
        ' and the add handler.
        With CType(History_Deterrence_Week_ComboBox, ComboBox)
            .Items.Clear()
            .Items.Add("日曜日")
            .Items.Add("月曜日")
            .Items.Add("火曜日")
            .Items.Add("水曜日")
            .Items.Add("木曜日")
            .Items.Add("金曜日")
            .Items.Add("土曜日")
            .Text = "日曜日"
        End With
        ' Day mode is the default; the week combo is enabled only while the week radio button is
        ' checked.
        History_Deterrence_Day_RadioButton.Checked = True

    End Sub

    ''' <summary>
    ''' Adds one row per used slot, in array order, so row i matches slot i; the check, delete and
    ''' move handlers depend on this. Each row has type, day, from, to and status columns, and the
    ''' status column is SubItems(4).
    ''' </summary>
    Private Sub History_Option_Deterrence_Setup()

        ' This local ptTime hides the field of the same name.
        Dim ptTime As DateTime
        Dim ptSpan As New TimeSpan(0, 0, 0, 0)

        History_Deterrence_ListView.Items.Clear()

        ' Setting Checked below raises ItemChecked. The "Make" mode tells that handler to skip its
        ' work while rows are being added, and clearing the mode afterwards turns the handler back
        ' on.
        If dtWatcher_Skip_Use_Entry > 0 Then
            dtWatcher_Skip_Update_Mode = "Make"
            With CType(History_Deterrence_ListView, ListView)
                For dtWatcher_Skip_Entry = 1 To dtWatcher_Skip_Use_Entry
                    ' Each slot is copied into the shared dtWatcher_Skip_Edit buffer to be read,
                    ' which overwrites the buffer's earlier contents.
                    dtWatcher_Skip_Edit = dtWatcher_Skip(dtWatcher_Skip_Entry - 1)
                    Select Case dtWatcher_Skip_Edit.Type
                        Case "0"
                            .Items.Add("毎日", dtWatcher_Skip_Entry - 1)
                            .Items(dtWatcher_Skip_Entry - 1).SubItems.Add("-")

                        Case "1"
                            .Items.Add("毎週", dtWatcher_Skip_Entry - 1)
                            ' Day_Date 0 to 6 maps to Sunday to Saturday. Any other value adds no
                            ' day sub-item, so the later columns move one place left.
                            Select Case dtWatcher_Skip_Edit.Day_Date
                                Case 0
                                    .Items(dtWatcher_Skip_Entry - 1).SubItems.Add("日曜日")
                                Case 1
                                    .Items(dtWatcher_Skip_Entry - 1).SubItems.Add("月曜日")
                                Case 2
                                    .Items(dtWatcher_Skip_Entry - 1).SubItems.Add("火曜日")
                                Case 3
                                    .Items(dtWatcher_Skip_Entry - 1).SubItems.Add("水曜日")
                                Case 4
                                    .Items(dtWatcher_Skip_Entry - 1).SubItems.Add("木曜日")
                                Case 5
                                    .Items(dtWatcher_Skip_Entry - 1).SubItems.Add("金曜日")
                                Case 6
                                    .Items(dtWatcher_Skip_Entry - 1).SubItems.Add("土曜日")
                            End Select
                        Case "2"
                            .Items.Add("毎月", dtWatcher_Skip_Entry - 1)
                            ' Monthly rows show Day_Date itself in the day column, e.g. 15.
                            .Items(dtWatcher_Skip_Entry - 1).SubItems.Add(dtWatcher_Skip(dtWatcher_Skip_Entry - 1).Day_Date)
                        ' An entry whose Type is not "0", "1" or "2" gets a row showing its raw Type.
                        Case Else
                            .Items.Add(dtWatcher_Skip_Edit.Type, dtWatcher_Skip_Entry - 1)
                            .Items(dtWatcher_Skip_Entry - 1).SubItems.Add("-")
                    End Select

                    ' Only the time of day is shown; the stored date part, which the add handler
                    ' takes from the day of entry, is dropped.
                    ptTime = dtWatcher_Skip_Edit.Time_From
                    psTime_HH = Format(ptTime, "HH")
                    psTime_MM = Format(ptTime, "mm")
                    psTime_SS = Format(ptTime, "ss")
                    .Items(dtWatcher_Skip_Entry - 1).SubItems.Add(psTime_HH & ":" & psTime_MM & ":" & psTime_SS)

                    ptTime = dtWatcher_Skip_Edit.Time_To
                    psTime_HH = Format(ptTime, "HH")
                    psTime_MM = Format(ptTime, "mm")
                    psTime_SS = Format(ptTime, "ss")
                    .Items(dtWatcher_Skip_Entry - 1).SubItems.Add(psTime_HH & ":" & psTime_MM & ":" & psTime_SS)

                    ' Status "S" shows unchecked as suspended; any other status, "A" included,
                    ' shows checked.
                    Select Case dtWatcher_Skip_Edit.Status
                        Case "S"
                            .Items(dtWatcher_Skip_Entry - 1).Checked = False
                            .Items(dtWatcher_Skip_Entry - 1).SubItems.Add("休止")

                        Case Else
                            .Items(dtWatcher_Skip_Entry - 1).Checked = True
                            .Items(dtWatcher_Skip_Entry - 1).SubItems.Add("-")

                    End Select

                Next
            End With
            dtWatcher_Skip_Update_Mode = ""
        End If
        ' Shows usage such as "3 / 10 Entry", and "0 / max" when the table is empty.
        History_Deterrence_Entry_Label.Text = dtWatcher_Skip_Use_Entry & " / " & dtWatcher_Skip_Max_Entry & " Entry"

    End Sub

    ''' <summary>
    ''' The day and monthly handlers do nothing; only the week handler changes a control.
    ''' </summary>
    Private Sub History_Watcher_Skip_Day_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Deterrence_Day_RadioButton.CheckedChanged

        Select Case History_Deterrence_Day_RadioButton.Checked
            Case True
                ' NOP
            Case Else
                ' NOP
        End Select

    End Sub

    Private Sub History_Watcher_Skip_Week_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Deterrence_Week_RadioButton.CheckedChanged

        Select Case History_Deterrence_Week_RadioButton.Checked
            Case True
                History_Deterrence_Week_ComboBox.Enabled = True

            Case Else
                History_Deterrence_Week_ComboBox.Enabled = False
        End Select

    End Sub

    Private Sub History_Watcher_Skip_Monthly_RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles History_Deterrence_Monthly_RadioButton.CheckedChanged

        Select Case History_Deterrence_Monthly_RadioButton.Checked
            Case True
                ' NOP
            Case Else
                ' NOP
        End Select

    End Sub

    ''' <summary>
    ''' Fills the shared dtWatcher_Skip_Edit buffer from the inputs. The entry is appended only if
    ''' its two times differ and the table has room; otherwise a warning is shown and the table
    ''' stays as it was.
    ''' </summary>
    Private Sub History_Watcher_Skip_Add_Button_Click(sender As Object, e As EventArgs) Handles History_Deterrence_Add_Button.Click

        Dim ptFrom As DateTime
        Dim ptTo As DateTime
        Dim psDayWeek As String

        ' New entries start active, so they appear checked.
        dtWatcher_Skip_Edit.Status = "A"

        If History_Deterrence_Day_RadioButton.Checked Then
            dtWatcher_Skip_Edit.Type = "0"
            dtWatcher_Skip_Edit.Day_Date = 0

        ElseIf History_Deterrence_Week_RadioButton.Checked Then
            dtWatcher_Skip_Edit.Type = "1"
            psDayWeek = History_Deterrence_Week_ComboBox.Text
            Select Case psDayWeek
                Case "日曜日"
                    dtWatcher_Skip_Edit.Day_Date = 0
                Case "月曜日"
                    dtWatcher_Skip_Edit.Day_Date = 1
                Case "火曜日"
                    dtWatcher_Skip_Edit.Day_Date = 2
                Case "水曜日"
                    dtWatcher_Skip_Edit.Day_Date = 3
                Case "木曜日"
                    dtWatcher_Skip_Edit.Day_Date = 4
                Case "金曜日"
                    dtWatcher_Skip_Edit.Day_Date = 5
                Case "土曜日"
                    dtWatcher_Skip_Edit.Day_Date = 6
            End Select

        ElseIf History_Deterrence_Monthly_RadioButton.Checked Then
            dtWatcher_Skip_Edit.Type = "2"
            ' The numeric selector's value becomes Day_Date as an Int16.
            dtWatcher_Skip_Edit.Day_Date = Convert.ToInt16(History_Deterrence_Monthly_NumericUpDown.Value)

        End If

        ' Both bounds are rebuilt on today's date with each picker's hour, minute and second, so
        ' only the time of day matters; VB converts the strings to numbers for the DateTime
        ' constructor.
        ptTime = Now()
        psYYYY = Format(ptTime, "yyyy")
        psMM = Format(ptTime, "MM")
        psDD = Format(ptTime, "dd")
        psTime_HH = Format(History_Deterrence_Form_DateTimePicker.Value, "HH")
        psTime_MM = Format(History_Deterrence_Form_DateTimePicker.Value, "mm")
        psTime_SS = Format(History_Deterrence_Form_DateTimePicker.Value, "ss")
        ptFrom = New DateTime(psYYYY, psMM, psDD, psTime_HH, psTime_MM, psTime_SS)
        dtWatcher_Skip_Edit.Time_From = ptFrom
        psTime_HH = Format(History_Deterrence_To_DateTimePicker.Value, "HH")
        psTime_MM = Format(History_Deterrence_To_DateTimePicker.Value, "mm")
        psTime_SS = Format(History_Deterrence_To_DateTimePicker.Value, "ss")
        ptTo = New DateTime(psYYYY, psMM, psDD, psTime_HH, psTime_MM, psTime_SS)
        dtWatcher_Skip_Edit.Time_To = ptTo

        ' "N" means unmarked. Delete, up and down set Check to "S" for a while on the selected
        ' entries.
        dtWatcher_Skip_Edit.Check = "N"

        ' Mode records which time comes first. From 08:00 and To 17:00 gives -1 and "F"; from
        ' 22:00 and to 06:00 gives 1 and "B". Equal times are refused before anything is stored.
        Select Case DateTime.Compare(ptFrom, ptTo)
            Case -1
                dtWatcher_Skip_Edit.Mode = "F"
            Case 1
                dtWatcher_Skip_Edit.Mode = "B"
            Case 0
                History_Deterrence_Msg_TextBox.Text = "*W 抑止時間の設定が不正です。"
                Exit Sub
        End Select

        ' Stores the entry at index Use_Entry and rebuilds the list. When the table is full, the
        ' buffer is filled but nothing is stored.
        If dtWatcher_Skip_Use_Entry < dtWatcher_Skip_Max_Entry Then
            dtWatcher_Skip_Use_Entry += 1
            dtWatcher_Skip(dtWatcher_Skip_Use_Entry - 1) = dtWatcher_Skip_Edit

            History_Option_Deterrence_Setup()

            History_Deterrence_Msg_TextBox.Text = "*I 抑止情報を登録しました。"
        Else
            History_Deterrence_Msg_TextBox.Text = "*W 抑止情報が満杯のため登録できません。"
        End If

    End Sub

    ''' <summary>
    ''' Rather than read e.Item, this rescans every row and sets each slot's Status from that row's
    ''' check state, relying on row i matching slot i.
    ''' </summary>
    Private Sub History_Watcher_Skip_ListView_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles History_Deterrence_ListView.ItemChecked

        ' Skipped while Setup is adding rows, because Setup already sets both the check state and
        ' the status text.
        If dtWatcher_Skip_Update_Mode = "" Then
            With CType(History_Deterrence_ListView, ListView)
                For dtWatcher_Skip_Entry = 1 To .Items.Count
                    If .Items(dtWatcher_Skip_Entry - 1).Checked Then
                        dtWatcher_Skip(dtWatcher_Skip_Entry - 1).Status = "A"
                        .Items(dtWatcher_Skip_Entry - 1).SubItems(4).Text = "-"
                    Else
                        dtWatcher_Skip(dtWatcher_Skip_Entry - 1).Status = "S"
                        .Items(dtWatcher_Skip_Entry - 1).SubItems(4).Text = "無効"
                    End If
                Next
            End With
        End If

    End Sub

    ''' <summary>
    ''' Marks the selected entries with Check "S", then copies the unmarked ones in order through
    ''' dtWatcher_Skip_Save and back. For example, A, B, C, D with B and D selected leaves A, C and
    ''' a count of 2.
    ''' </summary>
    Private Sub History_Watcher_Skip_Delete_Button_Click(sender As Object, e As EventArgs) Handles History_Deterrence_Delete_Button.Click

        Dim ix As Integer
        Dim pi As Integer = 0

        With CType(History_Deterrence_ListView, ListView)
            For dtWatcher_Skip_Entry = 1 To .Items.Count
                If .Items(dtWatcher_Skip_Entry - 1).Selected Then
                    dtWatcher_Skip(dtWatcher_Skip_Entry - 1).Check = "S"
                    pi += 1
                End If
            Next
        End With

        ' With nothing selected, the table is not changed.
        If pi <= 0 Then
            History_Deterrence_Msg_TextBox.Text = "*w 削除するエントリが選択されてません。"
            Exit Sub
        End If

        dtWatcher_Skip_Entry = 0
        For ix = 1 To dtWatcher_Skip_Use_Entry
            If dtWatcher_Skip(ix - 1).Check <> "S" Then
                dtWatcher_Skip_Entry += 1
                dtWatcher_Skip_Save(dtWatcher_Skip_Entry - 1) = dtWatcher_Skip(ix - 1)
            End If
        Next
        ' If every entry was deleted, the count becomes 0, nothing is copied back, and Setup shows
        ' an empty list.
        dtWatcher_Skip_Use_Entry = dtWatcher_Skip_Entry
        If dtWatcher_Skip_Use_Entry > 0 Then
            For dtWatcher_Skip_Entry = 1 To dtWatcher_Skip_Use_Entry
                dtWatcher_Skip(dtWatcher_Skip_Entry - 1) = dtWatcher_Skip_Save(dtWatcher_Skip_Entry - 1)
            Next
        End If

        History_Option_Deterrence_Setup()
        History_Deterrence_Msg_TextBox.Text = ""

    End Sub

    ''' <summary>
    ''' Moves the selected entries one place earlier. A forward pass swaps each marked entry with
    ''' the one before it. With A, B, C and B, C selected, step 2 gives B, A, C and step 3 gives B,
    ''' C, A, so a selected block moves up together.
    ''' </summary>
    Private Sub History_Watcher_Skip_Up_Button_Click(sender As Object, e As EventArgs) Handles History_Deterrence_Up_Button.Click

        Dim pi As Integer = 0

        ' With zero or one entry, nothing can move.
        If dtWatcher_Skip_Use_Entry <= 1 Then
            Exit Sub
        End If

        With CType(History_Deterrence_ListView, ListView)
            ' Selecting the first row cancels the whole move.
            If .Items(0).Selected Then
                History_Deterrence_Msg_TextBox.Text = "*W 移動できないエントリが選択されてます。"
                Exit Sub
            End If

            For dtWatcher_Skip_Entry = 2 To .Items.Count
                If .Items(dtWatcher_Skip_Entry - 1).Selected Then
                    dtWatcher_Skip(dtWatcher_Skip_Entry - 1).Check = "S"
                    pi += 1
                End If
            Next
        End With

        If pi <= 0 Then
            History_Deterrence_Msg_TextBox.Text = "*W リストを更新するエントリが選択されてません。"
            Exit Sub
        End If

        ' The pass starts at slot 2 because slot 1 has nothing before it; dtWatcher_Skip_Edit
        ' holds the value during each swap, and the mark is cleared back to "N".
        For dtWatcher_Skip_Entry = 2 To dtWatcher_Skip_Use_Entry
            If dtWatcher_Skip(dtWatcher_Skip_Entry - 1).Check = "S" Then
                dtWatcher_Skip(dtWatcher_Skip_Entry - 1).Check = "N"
                dtWatcher_Skip_Edit = dtWatcher_Skip(dtWatcher_Skip_Entry - 1)
                dtWatcher_Skip(dtWatcher_Skip_Entry - 1) = dtWatcher_Skip(dtWatcher_Skip_Entry - 2)
                dtWatcher_Skip(dtWatcher_Skip_Entry - 2) = dtWatcher_Skip_Edit
            End If
        Next

        History_Option_Deterrence_Setup()
        History_Deterrence_Msg_TextBox.Text = ""

    End Sub

    ''' <summary>
    ''' Works like Up in reverse. A backward pass swaps each marked entry with the one after it, so
    ''' A, B, C with A, B selected gives A, C, B at step 2 and C, A, B at step 1.
    ''' </summary>
    Private Sub History_Watcher_Skip_Down_Button_Click(sender As Object, e As EventArgs) Handles History_Deterrence_Down_Button.Click

        Dim pi As Integer = 0

        If dtWatcher_Skip_Use_Entry <= 1 Then
            Exit Sub
        End If

        With CType(History_Deterrence_ListView, ListView)
            ' The last row is found from the table count, which equals the row count after Setup;
            ' selecting it cancels the move.
            If .Items(dtWatcher_Skip_Use_Entry - 1).Selected Then
                History_Deterrence_Msg_TextBox.Text = "*W 移動できないエントリが選択されてます。"
                Exit Sub
            End If

            For dtWatcher_Skip_Entry = 1 To .Items.Count - 1
                If .Items(dtWatcher_Skip_Entry - 1).Selected Then
                    dtWatcher_Skip(dtWatcher_Skip_Entry - 1).Check = "S"
                    pi += 1
                End If
            Next
        End With

        If pi <= 0 Then
            History_Deterrence_Msg_TextBox.Text = "*W リストを更新するエントリが選択されてません。"
            Exit Sub
        End If

        For dtWatcher_Skip_Entry = dtWatcher_Skip_Use_Entry - 1 To 1 Step -1
            If dtWatcher_Skip(dtWatcher_Skip_Entry - 1).Check = "S" Then
                dtWatcher_Skip(dtWatcher_Skip_Entry - 1).Check = "N"
                dtWatcher_Skip_Edit = dtWatcher_Skip(dtWatcher_Skip_Entry)
                dtWatcher_Skip(dtWatcher_Skip_Entry) = dtWatcher_Skip(dtWatcher_Skip_Entry - 1)
                dtWatcher_Skip(dtWatcher_Skip_Entry - 1) = dtWatcher_Skip_Edit
            End If
        Next

        History_Option_Deterrence_Setup()
        History_Deterrence_Msg_TextBox.Text = ""

    End Sub

    ''' <summary>
    ''' The table is written out before the status is reset and the form closes.
    ''' </summary>
    Private Sub History_Menu_Term_Button_Click(sender As Object, e As EventArgs) Handles History_Menu_Term_Button.Click

        History_Module_Watcher_Skip_Write()

        dtOption_Form_Status = "INIT"

        Me.Close()
        Me.Dispose()

    End Sub


End Class
