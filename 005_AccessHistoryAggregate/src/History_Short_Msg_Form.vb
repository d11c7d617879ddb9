''' <summary>
''' Shows short messages in a small top-most window whose button carries the text, queuing any that
''' arrive while one is on screen. Callers fill the shared History_Module_Table fields (dtShort_Mag,
''' dtShort_Mag_Top, dtShort_Msg_Left, dtShort_Msg_Width, dtShort_Msg_Call_Proc) and then call
''' History_Short_Msg_Control. That call either shows the message at once or appends it to
''' dtShort_Data. The timer tick then shows queued entries one by one, each for dtShort_Mag_Time ms,
''' and parks the window when none remain. The dtShort_Wait flag ("W" free, "M" in Control, "T" in
''' Tick) keeps Control and Tick from changing the queue at the same time, and
''' History_Short_Msg_Form_Close ends everything through a second timer.
''' </summary>
Public Class History_Short_Msg_Form
    '    Windowの左上原点の座標・幅の取得
    'Top          上（ピクセル）
    'Left         左（ピクセル）
    'Width        幅（ピクセル）
    Private Sub History_Short_Msg_Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' dtShort_Mag_Mode moves from INIT during setup to OPEN once the queue is cleared, and to
        ' TERM in the close timer tick.
        History_Module_Table.dtShort_Mag_Mode = "INIT"
        Visible = False
        ' Values 0 to 5 each pick a form colour; any other value leaves dtOption_Color_Form_Color
        ' as it already was.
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

        ' Top 0, Left -1, Width 1 with button text " " is the idle state; Tick restores it when
        ' the queue empties, and Control tests for the " " text to decide whether it can show a
        ' message at once.
        Me.Top = 0
        Me.Left = -1
        Me.Width = 1
        Me.Text = "Access_History_Aggregate_Message(" &
                     History_Module_Table.dtProgram_Process_ID & ")"
        Me.History_Msg_Button.Text = " "
        ' Values below 3 are raised to 5, so the display time is at least 3 seconds; for example 4
        ' gives 4000 ms and 1 gives 5000 ms.
        If History_Module_Table.dtOption_Select_20 < 3 Then
            History_Module_Table.dtOption_Select_20 = 5
        End If
        History_Module_Table.dtShort_Mag_Time = History_Module_Table.dtOption_Select_20 * 1000
        ' Milliseconds slept per round while Control or Tick wait for dtShort_Wait to return to
        ' "W".
        History_Module_Table.dtShort_Mag_Wait_Timer = 300
        History_Short_Msg_Timer.Enabled = False
        ' The shared loop field is also used by Tick; slots 0 to dtShort_Msg_Max_Entry - 1 are
        ' marked empty.
        For History_Module_Table.dtShort_Msg_Loop = 1 To _
                History_Module_Table.dtShort_Msg_Max_Entry
            History_Module_Table.dtShort_Data(
                      History_Module_Table.dtShort_Msg_Loop - 1).Status = "N"
            History_Module_Table.dtShort_Data(
                      History_Module_Table.dtShort_Msg_Loop - 1).Top = 0
            History_Module_Table.dtShort_Data(
                      History_Module_Table.dtShort_Msg_Loop - 1).Left = 0
            History_Module_Table.dtShort_Data(
                      History_Module_Table.dtShort_Msg_Loop - 1).Width = 0
            History_Module_Table.dtShort_Data(
                      History_Module_Table.dtShort_Msg_Loop - 1).Msg = ""
        Next
        History_Module_Table.dtShort_Mag_Mode = "OPEN"
        History_Module_Table.dtShort_Mag_Entry = 0
        ' With nothing queued, the first tick after 60 s only re-parks the window and sets a
        ' 2-minute interval.
        History_Short_Msg_Timer.Interval = 60000
        History_Short_Msg_Timer.Enabled = True
        History_Module_Table.dtShort_Wait = "W"
        Visible = True
    End Sub

    '    Windowの左上原点の座標・幅の取得
    'Top          上（ピクセル）
    'Left         左（ピクセル）
    'Width        幅（ピクセル）

    Public Sub History_Short_Msg_Control()
        ' Spins until the flag is "W", then claims it with "M" so a tick waits until the queue
        ' update is finished.
        Do Until History_Module_Table.dtShort_Wait = "W"
            System.Threading.Thread.Sleep(History_Module_Table.dtShort_Mag_Wait_Timer)
        Loop
        History_Module_Table.dtShort_Wait = "M"
        History_Msg_Button.BackColor = History_Module_Color.dtOption_Color_Form_Color
        History_Msg_Button.ForeColor = History_Module_Color.dtOption_Color_Form_Font
        ' The timer is stopped before any change; re-enabling it at the end restarts the countdown
        ' with whichever interval was set.
        History_Short_Msg_Timer.Stop()
        History_Short_Msg_Timer.Enabled = False
        ' With no queued entries and no message on screen the message is shown at once; otherwise
        ' it is appended to the queue, or not stored at all when the queue already holds
        ' dtShort_Msg_Max_Entry items.
        If History_Module_Table.dtShort_Mag_Entry = 0 And History_Msg_Button.Text = " " Then
            Me.Top = History_Module_Table.dtShort_Mag_Top
            Me.Left = History_Module_Table.dtShort_Msg_Left
            ' 50 pixels are added to the caller's width, the same margin Tick adds for queued
            ' entries.
            Me.Width = History_Module_Table.dtShort_Msg_Width + 50
            History_Msg_Button.Text = History_Module_Table.dtShort_Mag
            History_Short_Msg_Timer.Interval = History_Module_Table.dtShort_Mag_Time
            Me.TopMost = True
        Else
            If History_Module_Table.dtShort_Mag_Entry < History_Module_Table.dtShort_Msg_Max_Entry Then
                History_Module_Table.dtShort_Mag_Entry = History_Module_Table.dtShort_Mag_Entry + 1
                History_Module_Table.dtShort_Data(
                    History_Module_Table.dtShort_Mag_Entry - 1).Top = History_Module_Table.dtShort_Mag_Top
                History_Module_Table.dtShort_Data(
                    History_Module_Table.dtShort_Mag_Entry - 1).Left = History_Module_Table.dtShort_Msg_Left
                History_Module_Table.dtShort_Data(
                    History_Module_Table.dtShort_Mag_Entry - 1).Width = History_Module_Table.dtShort_Msg_Width
                History_Module_Table.dtShort_Data(
                    History_Module_Table.dtShort_Mag_Entry - 1).Coll_Proc = History_Module_Table.dtShort_Msg_Call_Proc
                History_Module_Table.dtShort_Data(
                    History_Module_Table.dtShort_Mag_Entry - 1).Msg = History_Module_Table.dtShort_Mag
                ' The message on screen keeps its full display time before the tick shows the next one.
                History_Short_Msg_Timer.Interval = History_Module_Table.dtShort_Mag_Time
            End If
        End If
        ' The call-proc value is cleared after every call, so each message needs it set again.
        History_Module_Table.dtShort_Msg_Call_Proc = ""
        History_Module_Table.dtShort_Wait = "W"
        History_Short_Msg_Timer.Enabled = True
    End Sub


    ''' <summary>
    ''' Claims the same dtShort_Wait flag with "T" so Control cannot append while the queue is
    ''' shifted.
    ''' </summary>
    Private Sub History_Short_Msg_Timer_Tick(sender As Object, e As EventArgs) Handles History_Short_Msg_Timer.Tick
        Do Until History_Module_Table.dtShort_Wait = "W"
            System.Threading.Thread.Sleep(History_Module_Table.dtShort_Mag_Wait_Timer)
        Loop

        History_Module_Table.dtShort_Wait = "T"
        History_Short_Msg_Timer.Stop()
        History_Short_Msg_Timer.Enabled = False
        History_Msg_Button.BackColor = History_Module_Color.dtOption_Color_Form_Color
        History_Msg_Button.ForeColor = History_Module_Color.dtOption_Color_Form_Font

        ' The queue is first-in first-out: slot 0 is shown, then every later slot moves down one.
        ' With 3 entries, slot 0 is displayed, slots 1, 2 and 3 are copied into 0, 1 and 2, and
        ' the count drops to 2.
        If History_Module_Table.dtShort_Mag_Entry > 0 Then
            Me.TopMost = True
            History_Module_Table.dtShort_Msg_Loop = 1
            Me.Top = History_Module_Table.dtShort_Data(
                 History_Module_Table.dtShort_Msg_Loop - 1).Top
            Me.Left = History_Module_Table.dtShort_Data(
                 History_Module_Table.dtShort_Msg_Loop - 1).Left
            Me.Width = History_Module_Table.dtShort_Data(
                 History_Module_Table.dtShort_Msg_Loop - 1).Width + 50
            Me.History_Msg_Button.Text = History_Module_Table.dtShort_Data(
                 History_Module_Table.dtShort_Msg_Loop - 1).Msg
            For History_Module_Table.dtShort_Msg_Loop = 1 To History_Module_Table.dtShort_Mag_Entry
                History_Module_Table.dtShort_Data(
                      History_Module_Table.dtShort_Msg_Loop - 1) =
                            History_Module_Table.dtShort_Data(History_Module_Table.dtShort_Msg_Loop)
            Next
            History_Module_Table.dtShort_Mag_Entry = History_Module_Table.dtShort_Mag_Entry - 1
            History_Module_Table.dtShort_Wait = "W"
            History_Short_Msg_Timer.Interval = History_Module_Table.dtShort_Mag_Time
            History_Short_Msg_Timer.Enabled = True
        Else
            ' With the queue empty, the window is parked and the text reset to " ", so the next
            ' Control call displays immediately; the timer then only wakes every 2 minutes.
            Me.Top = 0
            Me.Left = -1
            Me.Width = 1
            History_Msg_Button.Text = " "
            History_Module_Table.dtShort_Wait = "W"
            History_Short_Msg_Timer.Interval = 2 * 60 * 1000
            History_Short_Msg_Timer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Closing is deferred through a 300 ms timer rather than done in the caller's call; the tick
    ''' does the actual close.
    ''' </summary>
    Public Sub History_Short_Msg_Form_Close()
        History_Short_Msg_Close_Timer.Interval = 300
        History_Short_Msg_Close_Timer.Enabled = True
    End Sub

    Private Sub History_Short_Msg_Close_Timer_Tick(sender As Object, e As EventArgs) Handles History_Short_Msg_Close_Timer.Tick
        ' TERM is set before the timer is disposed; a 100 ms pause then precedes Close and
        ' Dispose.
        History_Module_Table.dtShort_Mag_Mode = "TERM"
        History_Short_Msg_Close_Timer.Stop()
        History_Short_Msg_Close_Timer.Enabled = False
        History_Short_Msg_Close_Timer.Dispose()
        System.Threading.Thread.Sleep(100)
        Me.Close()
        MyBase.Dispose()
    End Sub

End Class
