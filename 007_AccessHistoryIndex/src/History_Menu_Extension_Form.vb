''' <summary>
''' Lets the user pick up to four file extensions for a history search, either typed as "*.xxx" or
''' chosen from a list built from the shared extension table. Everything is passed back through
''' History_Module_Table. Each extension goes into the next free slot of dtHistory_Extension_Kaku,
''' with its lower-case form in dtHistory_Extension_Data. dtHistory_Extension_Entry counts the slots
''' in use. The caller reads dtHistory_Extension_Return, which is "S" after a confirmed selection
''' and "N" otherwise, and the mode moves from "Init" to "Start" once loading finishes.
''' </summary>
Public Class History_Menu_Extension_Form
    Private Sub History_Menu_Extension_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        History_Module_Table.dtHistory_Extension_Form_Mode = "Init"

        ' Keeps the form inside the screen width by moving it left when its right edge would pass
        ' dcWindows_Max_Width. For example, with a maximum of 1920, a width of 400 and a left of
        ' 1700, the form is placed at 1520.
        If (dtHistory_Select_Form_Left + Me.Width) >= dcWindows_Max_Width Then
            dtHistory_Select_Form_Left = dcWindows_Max_Width - Me.Width
        End If
        Me.Top = dtHistory_Select_Form_Top
        Me.Left = dtHistory_Select_Form_Left

        Me.ForeColor = dtOption_Color_Form_Font
        Me.BackColor = dtOption_Color_Form_Color
        History_Select_Extension_Msg_TextBox.BackColor = dtOption_Color_Form_Color
        History_Select_Extension_ListBox.BackColor = dtOption_Color_Menu_Button
        History_Select_Extension_Cancel_Button.BackColor = dtOption_Color_Form_Color
        History_Select_Extension_Button.BackColor = dtOption_Color_Form_Color

        Me.Text = "Access_History_Extension(" & History_Module_Table.dtProgram_Process_ID & ")"

        ' The list rows are filled in the same order as dtExtension_Data, so a list index maps
        ' straight to an array index when an item is selected.
        History_Select_Extension_ListBox_SetUp()
        History_Module_Table.dtHistory_Extension_Entry = 0

        History_Select_Extension_Msg_TextBox.Text = "[*.xxx]の拡張子を直接入力するか、下記のリストから拡張子を選択ください。"

        ' Defaults the result to "N", so closing the form without confirming counts as no
        ' selection.
        History_Module_Table.dtHistory_Extension_Return = "N"

        History_Select_Extension_TextBox.Text = "*."

        ' Calls the clear handler directly to empty all four slots and their text boxes, so no
        ' selection left from an earlier use of the form carries over.
        History_Select_Extension_Clear_Button_Click(History_Select_Extension_Clear_Button, EventArgs.Empty)

        History_Extension_Entry_Label.Text = "[" & History_Module_Table.dtHistory_Extension_Entry & "]"

        History_Module_Table.dtHistory_Extension_Form_Mode = "Start"

    End Sub

    Private Sub History_Select_Extension_Cancel_Button_Click(sender As Object, e As EventArgs) Handles History_Select_Extension_Cancel_Button.Click

        '処理選択
        History_Module_Table.dtHistory_Extension_Return = "N"

        '中止終了
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub History_Select_Extension_Button_Click(sender As Object, e As EventArgs) Handles History_Select_Extension_Button.Click

        ' Confirms only when at least one slot is filled; otherwise it shows a warning and the
        ' form stays open.
        If History_Module_Table.dtHistory_Extension_Entry > 0 Then
            '処理選択
            History_Module_Table.dtHistory_Extension_Return = "S"

            '作業終了
            Me.Close()
            Me.Dispose()
        Else
            History_Select_Extension_Msg_TextBox.Text = "*W 検索する拡張子が選択されていません。"
        End If

    End Sub

    Private Sub History_Select_Extension_ListBox_SetUp()
        Dim Kaku_Work As String
        Dim Work_Disp_Count As Int16

        History_Select_Extension_ListBox.Items.Clear()

        ' The shared dtExtension_Data_Entry is used as the loop counter here, so its value after
        ' setup is one past the last row listed.
        Work_Disp_Count = dtExtension_Data_Use_Entry
        dtExtension_Data_Entry = 1
        Do Until dtExtension_Data_Entry > Work_Disp_Count
            dtExtension_Data_Edit = dtExtension_Data(dtExtension_Data_Entry - 1)
            Kaku_Work = ""

            ' Builds each row as an optional status tag, then the extension and program (or "Non
            ' Program"), then the comment. For example, status "A" with mode "K" gives
            ' "(A),ext,Non Program,comment". Any other status or mode adds nothing for that part.
            Select Case dtExtension_Data_Edit.Status
                Case "A"
                    Kaku_Work = "(A),"
                Case "H"
                    Kaku_Work = "(H),"
                Case Else
            End Select
            Select Case dtExtension_Data_Edit.Mode
                Case "K"
                    Kaku_Work = Kaku_Work & dtExtension_Data_Edit.Kaku & "," & "Non Program" & ","
                Case "P"
                    Kaku_Work = Kaku_Work & dtExtension_Data_Edit.Kaku & "," & dtExtension_Data_Edit.Program & ","
                Case Else
            End Select
            Kaku_Work = Kaku_Work & dtExtension_Data_Edit.Comment
            History_Select_Extension_ListBox.Items.Add(Kaku_Work)

            dtExtension_Data_Entry = dtExtension_Data_Entry + 1
        Loop
    End Sub

    Private Sub History_Select_Extension_ListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles History_Select_Extension_ListBox.SelectedIndexChanged

        Dim WkIndex As Int16

        If Me.History_Select_Extension_ListBox.SelectedIndex = -1 Then
            Return
        End If

        ' Adding one and then subtracting one leaves the same zero-based index into
        ' dtExtension_Data.
        WkIndex = Me.History_Select_Extension_ListBox.SelectedIndex + 1

        History_Module_Table.dtHistory_Extension_Add = History_Module_Table.dtExtension_Data(WkIndex - 1).Kaku

        ' Each change of selection adds another slot, so picking different rows in turn fills the
        ' slots until the limit of four is reached.
        History_Select_Extension_Add_Proc()
    End Sub

    Private Sub History_Select_Extension_Add_Button_Click(sender As Object, e As EventArgs) Handles History_Select_Extension_Add_Button.Click

        Dim WkExt As String
        Dim WkExtLen As Int16

        WkExt = History_Select_Extension_TextBox.Text
        WkExtLen = Len(WkExt)

        ' Accepts text only if it starts with "*." and has at least one more character, as in
        ' "*.txt". Just "*." gets a message that no extension was entered, and anything else gets
        ' a message that the input is malformed.
        If WkExtLen > 2 And Strings.Left(WkExt, 2) = "*." Then
            History_Module_Table.dtHistory_Extension_Add = WkExt

            History_Select_Extension_Add_Proc()
        ElseIf WkExtLen = 2 And Strings.Left(WkExt, 2) = "*." Then
            History_Select_Extension_Msg_TextBox.Text = "*W 拡張子が入力されていません。"
        Else
            History_Select_Extension_Msg_TextBox.Text = "*W 拡張子が正しく入力されていません。"
        End If

    End Sub

    Private Sub History_Select_Extension_Add_Proc()
        Dim WkEntryLength As Int16


        ' There are four slots; once all are used, further adds are refused with a warning.
        If dtHistory_Extension_Entry >= 4 Then
            History_Select_Extension_Msg_TextBox.Text = "*W 検索する拡張子情報が満杯です。"
            Return
        End If

        WkEntryLength = Len(dtHistory_Extension_Add)
        dtHistory_Extension_Entry = dtHistory_Extension_Entry + 1

        History_Module_Table.dtHistory_Extension_Kaku(dtHistory_Extension_Entry - 1) = History_Module_Table.dtHistory_Extension_Add
        ' Drops the first character and lower-cases the rest. For example, "*.TXT" (length 5)
        ' becomes Mid(…, 2, 4) = ".TXT", stored as ".txt". The slot in Kaku keeps the text exactly
        ' as entered.
        History_Module_Table.dtHistory_Extension_Data(dtHistory_Extension_Entry - 1) = LCase(Mid(History_Module_Table.dtHistory_Extension_Add, 2, WkEntryLength - 1))

        ' The new count picks which of the four display boxes shows the entry just added.
        Select Case dtHistory_Extension_Entry
            Case 1
                History_Select_Extension_1_TextBox.Text = History_Module_Table.dtHistory_Extension_Kaku(dtHistory_Extension_Entry - 1)
            Case 2
                History_Select_Extension_2_TextBox.Text = History_Module_Table.dtHistory_Extension_Kaku(dtHistory_Extension_Entry - 1)
            Case 3
                History_Select_Extension_3_TextBox.Text = History_Module_Table.dtHistory_Extension_Kaku(dtHistory_Extension_Entry - 1)
            Case 4
                History_Select_Extension_4_TextBox.Text = History_Module_Table.dtHistory_Extension_Kaku(dtHistory_Extension_Entry - 1)

            Case Else
        End Select
        History_Extension_Entry_Label.Text = "[" & History_Module_Table.dtHistory_Extension_Entry & "]"

    End Sub

    Private Sub History_Select_Extension_Clear_Button_Click(sender As Object, e As EventArgs) Handles History_Select_Extension_Clear_Button.Click

        History_Select_Extension_1_TextBox.Text = ""
        History_Select_Extension_2_TextBox.Text = ""
        History_Select_Extension_3_TextBox.Text = ""
        History_Select_Extension_4_TextBox.Text = ""
        ' Reuses the shared slot counter as the loop index across all four slots, which is why it
        ' must be reset to zero after the loop.
        dtHistory_Extension_Entry = 1
        Do Until dtHistory_Extension_Entry > 4
            History_Module_Table.dtHistory_Extension_Kaku(dtHistory_Extension_Entry - 1) = ""
            History_Module_Table.dtHistory_Extension_Data(dtHistory_Extension_Entry - 1) = ""

            dtHistory_Extension_Entry = dtHistory_Extension_Entry + 1
        Loop
        dtHistory_Extension_Entry = 0
        History_Extension_Entry_Label.Text = "[" & History_Module_Table.dtHistory_Extension_Entry & "]"

    End Sub

End Class
