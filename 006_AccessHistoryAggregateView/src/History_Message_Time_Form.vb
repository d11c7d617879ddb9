''' <summary>
''' Shows a message window on top of other windows, coloured from the option settings, and closes it
''' after a timed interval. Load fills the labels from shared program values and starts the timer.
''' Each tick restarts the timer while the pointer is over the window and hover checks remain;
''' otherwise it closes the form.
''' </summary>
Public Class History_Message_Time_Form
    Private pvHistory_Mouse As Char
    ''' <summary>
    ''' Hover checks left. Load sets it to 3 and each tick that finds the pointer inside uses one,
    ''' so the window stays open for at most four intervals.
    ''' </summary>
    Private pvHistory_Check_Count As Int16

    Private Sub History_Message_Time_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'フォーム要素　設定
        Me.TopMost = True                                                 '常に最前面に表示
        Me.BackColor = dtOption_Color_Form_Color                          '全体のフォームの色
        Me.Text = "Access_History_View_Message" & "(" & dtProgram_Process_ID & ")"

        History_Msg_Label.BackColor = dtOption_Color_Form_Color
        History_Msg_Copyright_Label.BackColor = dtOption_Color_Form_Color
        History_Vergion_Label.BackColor = dtOption_Color_Form_Color
        Me.ForeColor = dtOption_Color_Form_Font

        History_Msg_Label.ForeColor = dtOption_Color_Menu_Button_Font
        History_Msg_Copyright_Label.ForeColor = dtOption_Color_Menu_Button_Font
        History_Vergion_Label.ForeColor = dtOption_Color_Menu_Button_Font

        History_Vergion_Label.Text = dcProgram_Msg_Title
        History_Msg_Copyright_Label.Text = dcProgram_Copyright & dcProgram_Mail
        History_Msg_Label.Text = dsMsgDialog_Msg

        ' Interval is dtOption_Select_20 seconds, doubled when dtOption_Select_00 is 0: a setting
        ' of 5 gives 10000 ms in that case and 5000 ms otherwise.
        Select Case dtOption_Select_00
            Case 0          '半日透過
                History_Message_Timer.Interval = dtOption_Select_20 * 2 * 1000
            Case Else       '即時表示
                History_Message_Timer.Interval = dtOption_Select_20 * 1000
        End Select

        pvHistory_Mouse = "N"
        pvHistory_Check_Count = 3
        History_Message_Timer.Enabled = True

    End Sub

    Private Sub History_Message_Timer_Tick(sender As Object, e As EventArgs) Handles History_Message_Timer.Tick

        Dim formRect As Rectangle = New Rectangle(Me.Location, Me.Size)
        ' Stopping the timer first means no further tick arrives while the form closes or the
        ' interval is reset.
        History_Message_Timer.Enabled = False

        If formRect.Contains(Cursor.Position.X, Cursor.Position.Y) And pvHistory_Check_Count > 0 Then
            '「マウスポインタがフォーム内」ならば
            pvHistory_Check_Count -= 1
            Select Case dtOption_Select_00
                Case 0          '半日透過
                    History_Message_Timer.Interval = dtOption_Select_20 * 2 * 1000
                Case Else       '即時表示
                    History_Message_Timer.Interval = dtOption_Select_20 * 1000
            End Select
            History_Message_Timer.Enabled = True
            Exit Sub

        Else
            History_Message_Timer.Dispose()
            Me.Close()
            Me.Dispose()
        End If


    End Sub

End Class
