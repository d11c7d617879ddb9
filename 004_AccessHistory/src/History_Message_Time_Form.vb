''' <summary>
''' Shows a topmost message window with the text from dsMsgDialog_Msg, colored from the shared
''' option colors, and closes it on its own after a timer delay. Load sets the delay and starts the
''' timer. Each tick either restarts the timer while the mouse rests over the window, up to three
''' times, or closes and disposes the form. Clicking the form or the message label closes it at
''' once.
''' </summary>
Public Class History_Message_Time_Form
    Private pvHistory_Mouse As Char
    Private pvHistory_Check_Count As Short

    Private Sub History_Message_Time_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.TopMost = True

        Me.BackColor = dtOption_Color_Form_Color

        Me.Text = "Access_History_Message(" & dtProgram_Process_ID & ")"

        History_Msg_Label.BackColor = dtOption_Color_Form_Color
        History_Msg_Copyright_Label.BackColor = dtOption_Color_Form_Color
        History_Vergion_Label.BackColor = dtOption_Color_Form_Color

        Me.ForeColor = dtOption_Color_Form_Font

        History_Msg_Label.ForeColor = dtOption_Color_Menu_Button_Font
        History_Msg_Copyright_Label.ForeColor = dtOption_Color_Menu_Button_Font
        History_Vergion_Label.ForeColor = dtOption_Color_Menu_Button_Font

        History_Vergion_Label.Text = dcProgram_Msg_Version

        History_Msg_Copyright_Label.Text = dcProgram_Copyright & dcProgram_Mail

        History_Msg_Label.Text = dsMsgDialog_Msg

        ' The interval is in milliseconds: dtOption_Select_20 seconds, doubled when
        ' dtOption_Select_00 is 0. For example, a value of 5 gives 10000 ms with option 0 and 5000
        ' ms otherwise.
        Select Case dtOption_Select_00
            Case = 0
                History_Message_Timer.Interval = dtOption_Select_20 * 2 * 1000
            Case Else
                History_Message_Timer.Interval = dtOption_Select_20 * 1000
        End Select

        pvHistory_Mouse = "N"c

        ' This is the number of extra delays granted while the mouse hovers; with 3, a window kept
        ' under the cursor stays open for at most four intervals.
        pvHistory_Check_Count = 3

        History_Message_Timer.Enabled = True

    End Sub

    Private Sub History_Message_Timer_Tick(sender As Object, e As EventArgs) Handles History_Message_Timer.Tick

        Dim wsHistory_Location_Size_Rect As New Rectangle(Me.Location, Me.Size)

        ' The timer is stopped first so that no further tick fires while this one decides whether
        ' to close.
        History_Message_Timer.Enabled = False

        ' Location and Size are screen coordinates for this top-level window, the same space as
        ' Cursor.Position, so this tests whether the pointer is over the window.
        If wsHistory_Location_Size_Rect.Contains(Cursor.Position.X, Cursor.Position.Y) And pvHistory_Check_Count > 0 Then

            pvHistory_Check_Count -= 1

            Select Case dtOption_Select_00
                Case = 0
                    History_Message_Timer.Interval = dtOption_Select_20 * 2 * 1000
                Case Else
                    History_Message_Timer.Interval = dtOption_Select_20 * 1000
            End Select

            History_Message_Timer.Enabled = True

        Else

            History_Message_Timer.Dispose()

            Me.Close()

            Me.Dispose()

        End If

    End Sub

    Private Sub History_Message_Time_Form_Click(sender As Object, e As EventArgs) Handles Me.Click, History_Msg_Label.Click

        History_Message_Timer.Dispose()

        Me.Close()

        Me.Dispose()

    End Sub

End Class
