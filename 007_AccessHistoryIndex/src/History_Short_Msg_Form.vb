''' <summary>
''' Shows short notices one at a time in a small strip window and queues any that arrive while
''' another is on screen. Callers fill the History_Module_Table fields for position, width, text,
''' type and call proc, then call History_Short_Msg_Control, which either shows the notice at once
''' or appends it to dtShort_Data. History_Short_Msg_Timer_Tick later shows the front queued entry,
''' or hides the window when the queue is empty. Both methods use dtShort_Wait as a busy flag ("W"
''' idle, "M" adding, "T" ticking) and sleep until it reads "W" before touching the queue.
''' History_Short_Msg_Form_Close ends the form through a separate short timer.
''' </summary>
Public Class History_Short_Msg_Form

    Private Sub History_Short_Msg_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' dtShort_Mag_Mode goes from INIT here to OPEN once the queue is cleared, and to TERM when
        ' the close timer fires.
        History_Module_Table.dtShort_Mag_Mode = "INIT"

        ' The window starts minimized and hidden, and History_Short_Msg_Control restores and shows
        ' it when a notice arrives.
        Me.WindowState = FormWindowState.Minimized
        Me.Visible = False

        ' Picks the button background from option 60, and a value outside 0 to 5 leaves
        ' dtOption_Color_Form_Color as it was.
        Select Case History_Module_Table.dtOption_Select_60
            Case 0
                History_Module_Color.dtOption_Color_Form_Color = Color.Black
            Case 1
                History_Module_Color.dtOption_Color_Form_Color = Color.DimGray
            Case 2
                History_Module_Color.dtOption_Color_Form_Color = Color.Indigo
            Case 3
                History_Module_Color.dtOption_Color_Form_Color = Color.Navy
            Case 4
                History_Module_Color.dtOption_Color_Form_Color = Color.Peru
            Case 5
                History_Module_Color.dtOption_Color_Form_Color = Color.SlateGray
        End Select
        History_Msg_Button.BackColor = History_Module_Color.dtOption_Color_Form_Color
        History_Msg_Button.ForeColor = History_Module_Color.dtOption_Color_Form_Font
        Me.Top = History_Module_Table.dtHistory_Menu_Form_Msg_Top
        Me.Left = History_Module_Table.dtHistory_Menu_Form_Msg_Left
        ' Width 1 keeps the strip empty until a notice sets its width to the notice width plus 50.
        Me.Width = 1
        Me.Height = 35
        Me.Text = "Access_History_Index_Message(" & History_Module_Table.dtProgram_Process_ID & ")"
        History_Msg_Button.Text = " "

        ' Display time is option 20 in seconds, and values below 2 are replaced by 5, so 1 gives
        ' 5000 ms while 3 gives 3000 ms.
        If History_Module_Table.dtOption_Select_20 < 2 Then
            History_Module_Table.dtOption_Select_20 = 5
        End If
        History_Module_Table.dtShort_Mag_Time = History_Module_Table.dtOption_Select_20 * 1000
        ' Poll step in milliseconds for the busy-wait loops in the control and tick methods.
        History_Module_Table.dtShort_Mag_Wait_Timer = 300

        History_Short_Msg_Timer.Enabled = False
        ' Resets each queue slot from index 0 to dtShort_Msg_Max_Entry - 1 to an unused state with
        ' type "L".
        For History_Module_Table.dtShort_Msg_Loop = 1 To History_Module_Table.dtShort_Msg_Max_Entry
            History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop - 1).Status = "N"
            History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop - 1).Top = 0
            History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop - 1).Left = 0
            History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop - 1).Type = "L"
            History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop - 1).Width = 0
            History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop - 1).Msg = ""
        Next

        History_Module_Table.dtShort_Mag_Mode = "OPEN"
        History_Module_Table.dtShort_Mag_Entry = 0

        ' With the queue empty, the first tick after a minute only hides the window and switches
        ' to the two-minute idle interval.
        History_Short_Msg_Timer.Interval = 60000
        History_Short_Msg_Timer.Enabled = True
        ' Setting the flag to "W" last marks the form ready, and until then callers of
        ' History_Short_Msg_Control keep sleeping.
        History_Module_Table.dtShort_Wait = "W"

    End Sub

    ''' <summary>
    ''' Takes the notice described in the shared fields, shows it directly or queues it, and
    ''' restarts the timer so the tick handler replaces or hides it later.
    ''' </summary>
    Public Sub History_Short_Msg_Control()

        ' Waits until neither another call nor the tick handler is working on the queue, sleeping
        ' dtShort_Mag_Wait_Timer ms per pass.
        Do While History_Module_Table.dtShort_Wait <> "W"
            Threading.Thread.Sleep(History_Module_Table.dtShort_Mag_Wait_Timer)
        Loop

        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Visible = True

        History_Module_Table.dtShort_Wait = "M"
        History_Msg_Button.BackColor = History_Module_Color.dtOption_Color_Form_Color
        History_Msg_Button.ForeColor = History_Module_Color.dtOption_Color_Form_Font
        ' Stopping the timer keeps a tick from firing while the queue and interval are being
        ' changed.
        History_Short_Msg_Timer.Stop()
        History_Short_Msg_Timer.Enabled = False

        ' With an empty queue and nothing on screen the notice is shown directly and never enters dtShort_Data.
        If History_Module_Table.dtShort_Mag_Entry = 0 AndAlso History_Msg_Button.Text = " " Then
            Me.Top = History_Module_Table.dtShort_Mag_Top
            Me.Left = History_Module_Table.dtShort_Msg_Left
            Me.Width = History_Module_Table.dtShort_Msg_Width + 50
            History_Msg_Button.Text = History_Module_Table.dtShort_Mag
            ' Type "S" shows for 2 seconds and is reset to "L", so the next caller gets the
            ' configured time unless it sets "S" again; only this direct path resets the type.
            Select Case History_Module_Table.dtShort_Wait_Type
                Case "S"
                    History_Short_Msg_Timer.Interval = 2000
                    History_Module_Table.dtShort_Wait_Type = "L"
                Case Else
                    History_Short_Msg_Timer.Interval = History_Module_Table.dtShort_Mag_Time
            End Select
            Me.TopMost = True
        Else
            ' When dtShort_Mag_Entry already equals dtShort_Msg_Max_Entry, the notice is not
            ' stored anywhere.
            If History_Module_Table.dtShort_Mag_Entry < History_Module_Table.dtShort_Msg_Max_Entry Then
                History_Module_Table.dtShort_Mag_Entry += 1
                History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Mag_Entry - 1).Top = History_Module_Table.dtShort_Mag_Top
                History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Mag_Entry - 1).Left = History_Module_Table.dtShort_Msg_Left
                History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Mag_Entry - 1).Width = History_Module_Table.dtShort_Msg_Width
                History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Mag_Entry - 1).Type = History_Module_Table.dtShort_Wait_Type
                History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Mag_Entry - 1).Coll_Proc = History_Module_Table.dtShort_Msg_Call_Proc
                History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Mag_Entry - 1).Msg = History_Module_Table.dtShort_Mag
                ' When nothing is on screen, a 100 ms interval lets the tick pick up the queued notice almost at once.
                If History_Msg_Button.Text = " " Then
                    History_Short_Msg_Timer.Interval = 100
                End If
            End If
        End If
        ' The call proc is cleared after every call, so each notice must set it again.
        History_Module_Table.dtShort_Msg_Call_Proc = ""
        History_Module_Table.dtShort_Wait = "W"
        History_Short_Msg_Timer.Enabled = True

        ' Raises the menu form again after this window may have taken TopMost.
        History_Menu_Form.Hisyory_Menu_Form_Topmost()

    End Sub

    ''' <summary>
    ''' Each tick ends the current display: it shows the front queued notice and shifts the rest
    ''' forward, or hides the window when nothing is queued.
    ''' </summary>
    Private Sub History_Short_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles History_Short_Msg_Timer.Tick

        Do While History_Module_Table.dtShort_Wait <> "W"
            Threading.Thread.Sleep(History_Module_Table.dtShort_Mag_Wait_Timer)
        Loop
        ' "T" holds off History_Short_Msg_Control until the queue shift below is finished.
        History_Module_Table.dtShort_Wait = "T"
        History_Short_Msg_Timer.Stop()
        History_Short_Msg_Timer.Enabled = False

        History_Msg_Button.BackColor = History_Module_Color.dtOption_Color_Form_Color
        History_Msg_Button.ForeColor = History_Module_Color.dtOption_Color_Form_Font

        If History_Module_Table.dtShort_Mag_Entry > 0 Then
            Me.Visible = True
            Me.TopMost = True

            History_Module_Table.dtShort_Msg_Loop = 1
            Me.Top = History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop - 1).Top
            Me.Left = History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop - 1).Left
            ' The window is 50 pixels wider than the stored width, so 200 gives 250, matching the
            ' direct path.
            Me.Width = History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop - 1).Width + 50
            History_Msg_Button.Text = History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop - 1).Msg
            Dim Wk_Type As Char = History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop - 1).Type

            ' Moves each later entry one slot forward, so with 3 queued, slots 1 to 3 are copied
            ' into 0 to 2 and the count then drops to 2.
            For History_Module_Table.dtShort_Msg_Loop = 1 To History_Module_Table.dtShort_Mag_Entry
                History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop - 1) =
                            History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop)
            Next
            History_Module_Table.dtShort_Mag_Entry -= 1
            History_Module_Table.dtShort_Wait = "W"

            ' The interval uses the type of the notice just shown, which was read before the shift
            ' overwrote slot 0.
            Select Case Wk_Type
                Case "S"
                    History_Short_Msg_Timer.Interval = 2000
                Case Else
                    History_Short_Msg_Timer.Interval = History_Module_Table.dtShort_Mag_Time
            End Select
            History_Short_Msg_Timer.Enabled = True
        Else
            ' With nothing queued, the window is hidden at width 1 and its text is set back to "
            ' ", which History_Short_Msg_Control reads as nothing on screen.
            Me.Visible = False
            Me.Top = 0
            Me.Left = -1
            Me.Width = 1
            History_Msg_Button.Text = " "

            History_Module_Table.dtShort_Wait = "W"
            ' Idle ticks then come every two minutes and only repeat this reset.
            History_Short_Msg_Timer.Interval = 120000
            History_Short_Msg_Timer.Enabled = True
        End If

        History_Menu_Form.Hisyory_Menu_Form_Topmost()

    End Sub

    ''' <summary>
    ''' Closing is deferred to a 300 ms timer, so the form closes from its own tick rather than
    ''' inside the caller.
    ''' </summary>
    Public Sub History_Short_Msg_Form_Close()

        History_Short_Msg_Close_Timer.Interval = 300
        History_Short_Msg_Close_Timer.Enabled = True

    End Sub

    Private Sub History_Short_Msg_Close_Timer_Tick(sender As Object, e As EventArgs) Handles History_Short_Msg_Close_Timer.Tick

        ' TERM marks the form as ending before Close and Dispose run.
        History_Module_Table.dtShort_Mag_Mode = "TERM"
        History_Short_Msg_Close_Timer.Stop()
        History_Short_Msg_Close_Timer.Enabled = False
        ' The close timer is disposed so it cannot fire again.
        History_Short_Msg_Close_Timer.Dispose()

        Threading.Thread.Sleep(100)
        Me.Close()
        MyBase.Dispose()

    End Sub

End Class
