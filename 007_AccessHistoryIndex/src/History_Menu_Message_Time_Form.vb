''' <summary>
''' Borderless notice that closes itself after a timed interval, but stays open for up to three more
''' intervals while the pointer is over it.
''' </summary>
Public Class History_Menu_Message_Time_Form

    Dim pvHistory_Mouse As Char
    Dim pvHistory_Check_Count As Short

    Private Sub History_Message_Time_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True
        BackColor = dtOption_Color_Form_Color
        Me.Text = "Access_History_Message(" & dtProgram_Process_ID & ")"
        History_Msg_Label.BackColor = dtOption_Color_Form_Color
        History_Msg_Copyright_Label.BackColor = dtOption_Color_Form_Color
        History_Vergion_Label.BackColor = dtOption_Color_Form_Color
        ForeColor = dtOption_Color_Form_Font
        History_Msg_Label.ForeColor = dtOption_Color_Menu_Button_Font
        History_Msg_Copyright_Label.ForeColor = dtOption_Color_Menu_Button_Font
        History_Vergion_Label.ForeColor = dtOption_Color_Menu_Button_Font

        '  インフォメーション
        History_Vergion_Label.Text = dcProgram_Msg_Version
        History_Msg_Copyright_Label.Text = dcProgram_Copyright & dcProgram_Mail
        History_Msg_Label.Text = dsMsgDialog_Msg

        ' The interval doubles when dtOption_Select_00 is 0. For example, dtOption_Select_20 = 5
        ' gives 10000 ms, otherwise 5000 ms. A result below 1 makes the Interval setter throw.
        Select Case dtOption_Select_00
            Case 0
                History_Message_Timer.Interval = (dtOption_Select_20 * 2 * 1000)
            Case Else
                History_Message_Timer.Interval = (dtOption_Select_20 * 1000)
        End Select
        pvHistory_Mouse = "N"c
        pvHistory_Check_Count = 3
        History_Message_Timer.Enabled = True
    End Sub

    Private Sub History_Message_Timer_Tick(sender As Object, e As EventArgs) Handles History_Message_Timer.Tick
        Dim y As New Rectangle(Location, Size)
        ' Stopped first so no further tick can arrive while the hover check runs.
        History_Message_Timer.Enabled = False
        ' Location and Size are screen coordinates, matching Cursor.Position. Each hovering tick
        ' uses one of three retries, so the notice closes after four intervals at most.
        If y.Contains(Cursor.Position.X, Cursor.Position.Y) And pvHistory_Check_Count > 0 Then
            pvHistory_Check_Count -= 1S
            Select Case dtOption_Select_00
                Case 0
                    History_Message_Timer.Interval = (dtOption_Select_20 * 2 * 1000)
                Case Else
                    History_Message_Timer.Interval = (dtOption_Select_20 * 1000)
            End Select
            History_Message_Timer.Enabled = True
            Return
        End If
        History_Message_Timer.Dispose()
        Close()
        Dispose()
    End Sub

End Class
